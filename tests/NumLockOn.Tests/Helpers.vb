Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Each test starts with the program's folder free of settings and update files.</summary>
Public MustInherit Class ProgramFolderTest

    Protected Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    Protected Sub New()
        For Each name In {"NLOSettings.xml", "Update.done", "Update.bat", "update.bat", "version.txt"}
            File.Delete(Path.Combine(Folder, name))
        Next
    End Sub

    ''' <summary>The form as the program's start shows it; its timer is driven by Tick instead.</summary>
    Protected Shared Function StartForm() As NumLockOn
        Dim form As New NumLockOn()
        form.Timer1.Stop()
        form.Show()
        Return form
    End Function

    Protected Shared Sub Tick(form As NumLockOn, Optional times As Integer = 1)
        For i = 1 To times
            Raise(form, "Timer1_Elapsed", Nothing)
        Next
    End Sub

    ''' <summary>Calls an event's non-public raiser or handler, as a user's action would.</summary>
    Protected Shared Sub Raise(target As Object, method As String, e As EventArgs)
        Dim info = target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance)
        info.Invoke(target, If(info.GetParameters().Length = 1, {e}, {target, e}))
    End Sub
End Class

''' <summary>Answers the program's modal message boxes in turn and keeps their captions and texts.</summary>
Public NotInheritable Class MsgBoxAnswer
    Implements IDisposable

    Public ReadOnly Captions As New List(Of String)
    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly Answers As Queue(Of DialogResult)
    Private ReadOnly Answered As New HashSet(Of Form)
    Private WithEvents Poll As New Timer With {.Interval = 50}

    Public Sub New(ParamArray answers As DialogResult())
        Me.Answers = New Queue(Of DialogResult)(answers)
        Poll.Start()
    End Sub

    Private Sub Poll_Tick(sender As Object, e As EventArgs) Handles Poll.Tick
        For Each box As Form In Application.OpenForms
            If box.GetType().Name = "MessageBoxForm" AndAlso box.Visible AndAlso Answered.Add(box) Then
                Captions.Add(box.Text)
                Texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                box.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Poll.Dispose()
    End Sub
End Class
