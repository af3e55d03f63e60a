''' <summary>
''' Fills an about dialog from the assembly's metadata when it loads, closes it from its OK button,
''' and opens the address shown on the link label in the default browser when that label is clicked.
''' </summary>
Public NotInheritable Class AboutBox

    Private Sub AboutBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strTitle As String

        If My.Application.Info.Title <> "" Then
            strTitle = My.Application.Info.Title
        Else
            ' An empty assembly title falls back to the assembly name without its extension.
            strTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.TopMost = True
        Me.Text = String.Format("Info: {0}", strTitle)
        Me.LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & " " &
                                          "(Build: " & My.Application.Info.Version.Build.ToString & ")")
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        LinkLabel.Text = "http://vb.toolsite.example"
        TextBoxDescription.Text = My.Resources.AboutBoxText
    End Sub

    Private Sub BTN_OK_Click(sender As Object, e As EventArgs) Handles BTN_OK.Click
        ' BTN_OK's DialogResult closes only a modal dialog; Close also covers the box shown
        ' non-modally.
        Me.Close()
    End Sub

    Private Sub LabelLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel.Click
        ' Any exception from starting the browser is caught and ignored, so a failed launch leaves
        ' the dialog open with no message.
        Try
            System.Diagnostics.Process.Start("http://vb.toolsite.example")
        Catch ex As Exception

        End Try

    End Sub
End Class
