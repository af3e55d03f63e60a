Imports System.IO
Imports System.Net

''' <summary>Python's own http.server on 127.0.0.1 stands in for the update server.</summary>
Public NotInheritable Class UpdateServer
    Implements IDisposable

    ''' <summary>
    ''' URL paths under numlockon/ map to files in this folder's numlockon subfolder.
    ''' </summary>
    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "NumLockOn.Tests.update")
    Private ReadOnly Server As Process
    Public ReadOnly Url As String

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Root, "numlockon"))
        Dim port = FreePort()
        Url = $"http://127.0.0.1:{port}/numlockon/"
        ' http.server logs every request on standard error. Reading that stream asynchronously
        ' keeps a full pipe from stalling the server.
        Server = Process.Start(New ProcessStartInfo("python3", $"-m http.server {port} --bind 127.0.0.1 --directory ""{Root}""") With {
            .UseShellExecute = False, .RedirectStandardError = True})
        Server.BeginErrorReadLine()
        ' The loop waits up to 100 × 100 ms for the server to accept a connection. If it never
        ' does, the loop ends and the tests fail on their own.
        For wait = 1 To 100
            Try
                Using New Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Shared Function FreePort() As Integer
        ' Port 0 lets the operating system pick an unused port. Stopping the listener frees that
        ' port again.
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    ''' <summary>Serves version.txt and the new exe, named as the running exe that asks for it.</summary>
    Public Sub Serve(version As String)
        File.WriteAllText(Path.Combine(Root, "numlockon", "version.txt"), version)
        ' The download's content is not checked: New Byte(199999) gives 200000 zero bytes. The
        ' file takes the running exe's name because that name is what the program requests.
        File.WriteAllBytes(Path.Combine(Root, "numlockon", Path.GetFileName(Application.ExecutablePath)), New Byte(199999) {})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' http.server runs until it is stopped, so the fixture ends it.
        Server.Kill()
    End Sub
End Class

''' <summary>
''' The class fixture starts one server for all tests in this class and disposes it after the last
''' test.
''' </summary>
Public Class UpdateTests
    Inherits ProgramFolderTest
    Implements IClassFixture(Of UpdateServer)

    Private ReadOnly Server As UpdateServer

    Public Sub New(server As UpdateServer)
        Me.Server = server
        ' The environment variable points the program's update check at this server before each
        ' test's form starts.
        Environment.SetEnvironmentVariable("NUMLOCKON_UPDATE_URL", server.Url)
    End Sub

    <Fact>
    Public Sub NewerVersionIsOfferedAndJaDownloadsItAndWritesUpdateBat()
        ' V.1.0.1 is newer than the running build 0. The message shows it as V.1.0 Build: 1, so
        ' the fourth number is the build.
        Server.Serve("V.1.0.1.Neu")
        Using answers As New MsgBoxAnswer(DialogResult.Yes), form = StartForm()
            form.BTN_Update.PerformClick()
            Assert.Contains("Aktuelle Version: V.1.0 Build: 1" & vbNewLine & "Ihre Version: V.1.0 Build: 0", answers.Texts(0))
            ' Windows' command interpreter is not here: the code reports that update.bat can't be started.
            Assert.Equal("FehlerNr.1030", answers.Captions(1))
        End Using
        ' Indexes 3 to 5 are the batch file's fourth to sixth lines. The exe names are the test
        ' runner's, since the program runs inside it.
        Dim bat = File.ReadAllLines(Path.Combine(Folder, "update.bat"))
        Assert.EndsWith("NumLockOn.Tests.exe Update.done", bat(3))
        Assert.EndsWith("NumLockOn.Tests-update.exe NumLockOn.Tests.exe", bat(4))
        Assert.StartsWith("start ", bat(5))
    End Sub

    <Fact>
    Public Sub EqualVersionAndNoServerAreReported()
        ' When the version is equal, the program only reports it. There is no question and no
        ' download.
        Server.Serve("V.1.0.0.Neu")
        Using answers As New MsgBoxAnswer(), form = StartForm()
            form.BTN_Update.PerformClick()
            Assert.StartsWith("Sie besitzen die aktuelle Version: V.1.0 Build: 0", answers.Texts.Single())
        End Using
        ' Nothing listens on a freshly freed port, so fetching the update information fails.
        ' Cancel answers the first error box, and a second box then reports the failure.
        Environment.SetEnvironmentVariable("NUMLOCKON_UPDATE_URL", $"http://127.0.0.1:{UpdateServer.FreePort()}/numlockon/")
        Using answers As New MsgBoxAnswer(DialogResult.Cancel), form = StartForm()
            form.BTN_Update.PerformClick()
            Assert.Equal({"FehlerNr.1027", "Update Fehler"}, answers.Captions)
            Assert.Equal("Laden der Update Informationen fehlgeschlagen", answers.Texts(1))
        End Using
    End Sub

    <Fact>
    Public Sub StartAfterAnUpdateRemovesUpdateDoneAndReportsLeftOverFiles()
        ' An Update.done file in the folder marks a finished update. The start reports success and
        ' deletes the file.
        File.WriteAllText(Path.Combine(Folder, "Update.done"), "")
        Using answers As New MsgBoxAnswer(), form = StartForm()
            Assert.Equal("Update auf neue Version V.1.0 Build: 0 erfolgreich beendet", answers.Texts.Single())
        End Using
        Assert.False(File.Exists(Path.Combine(Folder, "Update.done")))

        ' A leftover Update.bat is reported at start with its own error number.
        File.WriteAllText(Path.Combine(Folder, "Update.bat"), "")
        Using answers As New MsgBoxAnswer(), form = StartForm()
            Assert.Equal("FehlerNr.1028", answers.Captions.Single())
        End Using
    End Sub
End Class
