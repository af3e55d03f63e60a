' Stand-in for what Mono's Windows Forms lacks, for the NumLockOn form. Compiled in only
' when not building on Windows.
' - Setting CheckBox.Checked raises CheckedChanged but not CheckStateChanged, which Windows
'   Forms raises as well: CB_NumLock's CheckedChanged is handed on to the CheckStateChanged
'   handler, so the tray icon follows NumLock as on Windows.
' - NotifyIcon(IContainer) does not join the container, so the form's components do not
'   dispose the tray icon, and its finalizer ends the program with an error: it is disposed
'   with the form here.

Partial Class NumLockOn

    Private Sub CB_NumLock_CheckedChanged(sender As Object, e As EventArgs) Handles CB_NumLock.CheckedChanged
        CB_NumLock_CheckStateChanged(sender, e)
    End Sub

    Private Sub NumLockOn_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        NotifyIcon1.Dispose()
    End Sub
End Class
