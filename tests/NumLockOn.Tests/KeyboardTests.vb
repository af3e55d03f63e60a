''' <summary>
''' Drives the form's lock-key buttons and its timer against the key states that GetKeyState
''' reports. Each test first brings the keys it needs to a known state with SetLock, because a new
''' form does not reset the keyboard. Tick replaces the stopped timer, so every step runs at an
''' exact tick count. The tests check three things: that each umschalten button toggles its key,
''' that a tick copies the key states into the check boxes and the tray text, and that the auto
''' on/off choices switch keys after their delays.
''' </summary>
Public Class KeyboardTests
    Inherits ProgramFolderTest

    ' The keyboard the program reads and switches: user32, here the stand-in stubs/user32.c.
    Private Declare Function GetKeyState Lib "user32" (ByVal nVirtKey As Integer) As Short

    ''' <summary>
    ''' Bit 0 of GetKeyState is a lock key's toggle state, and the mask drops the higher bits that
    ''' report whether the key is held down.
    ''' </summary>
    Private Shared Function IsOn(key As Keys) As Boolean
        Return (GetKeyState(key) And 1) = 1
    End Function

    ''' <summary>
    ''' The button is clicked only when the key differs from the wanted state, so calling this again
    ''' costs nothing.
    ''' </summary>
    Private Shared Sub SetLock(key As Keys, wanted As Boolean, umschalten As Button)
        If IsOn(key) <> wanted Then umschalten.PerformClick()
    End Sub

    <Fact>
    Public Sub StatusAndTrayTextFollowNumLock()
        Using form = StartForm()
            SetLock(Keys.NumLock, True, form.BTN_NumLock_umschalten)
            Tick(form)
            Assert.True(form.CB_NumLock.Checked)
            Assert.Equal("NumlockON Status: An", form.NotifyIcon1.Text)
            form.BTN_NumLock_umschalten.PerformClick()
            Tick(form)
            Assert.False(form.CB_NumLock.Checked)
            Assert.Equal("NumlockON Status: Aus", form.NotifyIcon1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UmschaltenTogglesItsLockKeyAndTheNextTickShowsIt()
        Using form = StartForm()
            For Each key In {(Keys.NumLock, form.BTN_NumLock_umschalten, form.CB_NumLock),
                              (Keys.CapsLock, form.BTN_CapsLock_umschalten, form.CB_CapsLock),
                              (Keys.Scroll, form.BTN_ScrollLock_umschalten, form.CB_ScrollLock)}
                ' Starting from off means that one click followed by one tick must show the box as
                ' checked.
                SetLock(key.Item1, False, key.Item2)
                key.Item2.PerformClick()
                Tick(form)
                Assert.True(key.Item3.Checked)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AutoAnAndAutoAusSwitchAfterTheStartDelayAndTheKeysDelay()
        Using form = StartForm()
            SetLock(Keys.NumLock, False, form.BTN_NumLock_umschalten)
            SetLock(Keys.CapsLock, True, form.BTN_CapsLock_umschalten)
            form.TB_Numlock.Text = "2"
            ' 10 ticks of start delay, then 5 of each key's own delay.
            Tick(form, 15)
            Assert.False(IsOn(Keys.NumLock))
            Assert.True(IsOn(Keys.CapsLock))
            ' No key changes during the first 15 ticks. On the 16th tick, NumLock (auto-on) goes
            ' on and CapsLock (auto-off, its default) goes off.
            Tick(form)
            Assert.True(IsOn(Keys.NumLock))
            Assert.False(IsOn(Keys.CapsLock))

            ' Switched off by hand, NumLock is switched on again after its "sec." field's 2 ticks.
            form.BTN_NumLock_umschalten.PerformClick()
            Tick(form, 2)
            Assert.False(IsOn(Keys.NumLock))
            ' The key is still off after 2 ticks, and the third tick switches it on.
            Tick(form)
            Assert.True(IsOn(Keys.NumLock))
        End Using
    End Sub
End Class
