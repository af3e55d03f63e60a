Imports Microsoft.Win32
Imports System.Xml
Imports System.IO
Imports System.Text


Public Class NumLockOn

    ''' <summary>
    ''' Flag for keybd_event that marks the event as a key release; without it, a call reports a key
    ''' press.
    ''' </summary>
    Private Const KEYEVENTF_KEYUP As Long = 2

    ''' <summary>
    ''' Injects one keyboard event for the virtual key bVk. Each toggle routine calls it twice,
    ''' press and then release, so the system sees a full keystroke and flips that lock state.
    ''' </summary>
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)

    ''' <summary>
    ''' Number of timer ticks at startup during which the lock states are only read and never
    ''' changed. It counts down once per tick in Timer1_Elapsed.
    ''' </summary>
    Dim TimerCnt As Integer = 10
    ''' <summary>
    ''' Per-key cool-down in ticks. Toggling for a key is allowed only when its counter is 0. The
    ''' counter is reloaded from the key's text box whenever the key changes state or is toggled.
    ''' </summary>
    Dim TimerCntNumLock As Integer = 5
    Dim TimerCntCapsLock As Integer = 5
    Dim TimerCntScrollLock As Integer = 5
    Dim WebURL As String = "https://vb.renvenor.de"
    ''' <summary>
    ''' Folder of the running program. The settings file Dateiname is read from and written to this
    ''' folder.
    ''' </summary>
    Public Verzeichnis As String = My.Application.Info.DirectoryPath
    Public Dateiname As String = "NLOSettings.xml"
    ''' <summary>
    ''' Shows only major and minor, for example "V.1.3". The build number is kept separately in
    ''' Build.
    ''' </summary>
    Public Version As String = "V." & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString
    Public Build As String = " (Build: " & My.Application.Info.Version.Build.ToString & ")"

    ' FileUpdate Variablen
    Dim UpdateWebURL As String = If(Environment.GetEnvironmentVariable("NUMLOCKON_UPDATE_URL"), "https://update.renvenor.de/numlockon/")
    ''' <summary>
    ''' Smallest size in bytes that the downloaded program file must reach. Func_DateiDownload
    ''' treats a smaller file as an incomplete download.
    ''' </summary>
    Dim UpdateFileSizeEXE As Integer = 160000





    ''' <summary>
    ''' Sets the title and labels, loads the saved settings or falls back to the defaults, then runs
    ''' the post-update check. The check runs in UpdateDone mode, so nothing is downloaded here.
    ''' </summary>
    Private Sub NumLockOn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LBL_Info.Text = Version & Build & " - " & My.Application.Info.Copyright & " 2020 - " & DateTime.Now.Year.ToString
        Me.Text = My.Application.Info.ProductName & " " & Version & Build
        LBL_Info.Text = "NumLockOn by Renvenor -- www.renvenor.de (c) 2020 - " & DateTime.Now.Year.ToString
        NotifyIcon1.Text = "NumlockON"

        ' Without a settings file, Sub_Standard_Settings fills the controls. A damaged file also
        ' ends in the defaults, through the Catch in XML_Reader_settings.
        If File.Exists(Verzeichnis & "\" & Dateiname) Then
            XML_Reader_settings()
        Else
            Sub_Standard_Settings()
        End If

        ' A Nothing URL and a size of 0 do not matter here. With UpdateDone True, only the
        ' leftover-file check runs: it reports a finished update or warns about an unfinished one.
        Func_PRGUpdate(Nothing, True, True, 0)
    End Sub

    ''' <summary>
    ''' Only closing by the user is questioned. Application.Exit and other close reasons end the
    ''' program without a prompt.
    ''' </summary>
    Private Sub NumLockOn_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            ' MsgBoxStyle.OkCancel (1) plus AbortRetryIgnore (2) gives 3, the YesNoCancel style,
            ' so the user sees Yes, No and Cancel. Yes matches no Case, so the form closes.
            Select Case MsgBox("Soll NumLockOn beendet werden?" & vbNewLine & vbNewLine &
                               "Die Lock Funktionen können dann nicht mehr automatisch umgeschaltet werden!" & vbNewLine & vbNewLine &
                               "<Ja> beenden     <Nein> minimieren", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, "NumLockOn beenden?")
                Case = MsgBoxResult.Cancel
                    e.Cancel = True
                ' No keeps the program running in the tray: the close is cancelled and the window
                ' is hidden, much as BTN_min does.
                Case = MsgBoxResult.No
                    e.Cancel = True
                    Me.WindowState = FormWindowState.Minimized
                    Me.Hide()
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Unlike at startup, a missing file here only shows a message. The controls keep their current
    ''' values.
    ''' </summary>
    Private Sub BTN_laden_Click(sender As Object, e As EventArgs) Handles BTN_laden.Click
        If File.Exists(Verzeichnis & "\" & Dateiname) Then
            XML_Reader_settings()
        Else
            MsgBox("Keine Datei mit Einstellungen gefunden!" & vbNewLine & vbNewLine & Verzeichnis & "\" & Dateiname, MsgBoxStyle.Critical, "NumLockOn Settings Datei nicht gefunden!")
        End If
    End Sub

    Private Sub BTN_speichern_Click(sender As Object, e As EventArgs) Handles BTN_speichern.Click
        XML_Writer_settings()
    End Sub

    Private Sub BTN_Info_Click(sender As Object, e As EventArgs) Handles BTN_Info.Click
        AboutBox.Show()
    End Sub

    ''' <summary>
    ''' Manual update check: messages are shown for every outcome, including when no update is
    ''' available.
    ''' </summary>
    Private Sub BTN_Update_Click(sender As Object, e As EventArgs) Handles BTN_Update.Click
        Func_PRGUpdate(UpdateWebURL, True, False, UpdateFileSizeEXE)
    End Sub

    Private Sub BTN_beenden_Click(sender As Object, e As EventArgs) Handles BTN_beenden.Click
        Sub_Close()
    End Sub

    Private Sub BTN_NumLock_umschalten_Click(sender As Object, e As EventArgs) Handles BTN_NumLock_umschalten.Click
        Sub_NumLock_umschalten()

    End Sub

    Private Sub BTN_CapsLock_umschalten_Click(sender As Object, e As EventArgs) Handles BTN_CapsLock_umschalten.Click
        Sub_CapsLock_umschalten()

    End Sub

    Private Sub BTN_ScrollLock_umschalten_Click(sender As Object, e As EventArgs) Handles BTN_ScrollLock_umschalten.Click
        Sub_ScrollLock_umschalten()
    End Sub

    ''' <summary>
    ''' Hiding the form leaves only the tray icon. NotifyIcon1 or the TSMI_show menu item brings the
    ''' window back.
    ''' </summary>
    Private Sub BTN_min_Click(sender As Object, e As EventArgs) Handles BTN_min.Click
        Me.WindowState = FormWindowState.Minimized
        Me.Hide()

    End Sub

    ''' <summary>
    ''' The On/Off pair for each key acts like exclusive options, except that both may be unchecked.
    ''' In that case the timer leaves that key alone. Checking Off while On is checked clears On.
    ''' </summary>
    Private Sub CBTN_NumLockOff_CheckedChanged(sender As Object, e As EventArgs) Handles CBTN_NumLockOff.CheckedChanged

        If CBTN_NumLockOn.Checked = True And CBTN_NumLockOff.Checked = True Then
            If CBTN_NumLockOn.Checked = True Then
                CBTN_NumLockOn.Checked = False
                CBTN_NumLockOff.Checked = True
            End If
        End If
    End Sub

    Private Sub CBTN_CapsLockOff_CheckedChanged(sender As Object, e As EventArgs) Handles CBTN_CapsLockOff.CheckedChanged

        If CBTN_CapsLockOn.Checked = True And CBTN_CapsLockOff.Checked = True Then
            If CBTN_CapsLockOn.Checked = True Then
                CBTN_CapsLockOn.Checked = False
                CBTN_CapsLockOff.Checked = True
            End If
        End If
    End Sub

    Private Sub CBTN_ScrollLockOff_CheckedChanged(sender As Object, e As EventArgs) Handles CBTN_ScrollLockOff.CheckedChanged

        If CBTN_ScrollLockOn.Checked = True And CBTN_ScrollLockOff.Checked = True Then
            If CBTN_ScrollLockOn.Checked = True Then
                CBTN_ScrollLockOn.Checked = False
                CBTN_ScrollLockOff.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the Off handler: checking On clears Off. Clearing the partner raises its own
    ''' CheckedChanged, but there both boxes are no longer checked, so nothing more happens.
    ''' </summary>
    Private Sub CBTN_ScrollLockOn_CheckedChanged(sender As Object, e As EventArgs) Handles CBTN_ScrollLockOn.CheckedChanged

        If CBTN_ScrollLockOff.Checked = True And CBTN_ScrollLockOn.Checked = True Then
            If CBTN_ScrollLockOff.Checked = True Then
                CBTN_ScrollLockOff.Checked = False
                CBTN_ScrollLockOn.Checked = True
            End If
        End If
    End Sub

    Private Sub CBTN_CapsLockOn_CheckedChanged(sender As Object, e As EventArgs) Handles CBTN_CapsLockOn.CheckedChanged

        If CBTN_CapsLockOff.Checked = True And CBTN_CapsLockOn.Checked = True Then
            If CBTN_CapsLockOff.Checked = True Then
                CBTN_CapsLockOff.Checked = False
                CBTN_CapsLockOn.Checked = True
            End If
        End If
    End Sub

    Private Sub CBTN_NumLockOn_CheckedChanged(sender As Object, e As EventArgs) Handles CBTN_NumLockOn.CheckedChanged

        If CBTN_NumLockOff.Checked = True And CBTN_NumLockOn.Checked = True Then
            If CBTN_NumLockOff.Checked = True Then
                CBTN_NumLockOff.Checked = False
                CBTN_NumLockOn.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the Num Lock state is shown in the tray tooltip and icon. CB_NumLock is set by
    ''' Sub_NumLock_auslesen on every timer tick.
    ''' </summary>
    Private Sub CB_NumLock_CheckStateChanged(sender As Object, e As EventArgs) Handles CB_NumLock.CheckStateChanged
        If CB_NumLock.Checked = True Then
            NotifyIcon1.Text = "NumlockON Status: An"
            NotifyIcon1.Icon = My.Resources.NumLockON
        Else
            NotifyIcon1.Text = "NumlockON Status: Aus"
            NotifyIcon1.Icon = My.Resources.NumLockOFF
        End If

    End Sub

    Private Sub LBL_Info_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles LBL_Info.MouseDoubleClick
        System.Diagnostics.Process.Start(WebURL)
    End Sub


    ''' <summary>
    ''' Val reads the leading number from the text, and anything outside 1 to 100 becomes 3. For
    ''' example, "abc" gives 0 and is reset to 3, while "12abc" gives 12 and is kept as it is.
    ''' </summary>
    Private Sub TB_Numlock_Leave(sender As Object, e As EventArgs) Handles TB_Numlock.Leave
        If Val(TB_Numlock.Text) < 1 Or Val(TB_Numlock.Text) > 100 Then
            TB_Numlock.Text = 3
        End If

    End Sub

    Private Sub TB_CapsLock_Leave(sender As Object, e As EventArgs) Handles TB_CapsLock.Leave
        If Val(TB_CapsLock.Text) < 1 Or Val(TB_CapsLock.Text) > 100 Then
            TB_CapsLock.Text = 3
        End If

    End Sub

    Private Sub TB_ScrollLock_Leave(sender As Object, e As EventArgs) Handles TB_ScrollLock.Leave
        If Val(TB_ScrollLock.Text) < 1 Or Val(TB_ScrollLock.Text) > 100 Then
            TB_ScrollLock.Text = 3
        End If

    End Sub

    ''' <summary>
    ''' Setting TopMost to True and then back to False brings the window to the front without
    ''' leaving it always on top.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.Focus()
        Me.TopMost = True
        Me.TopMost = False
    End Sub

    Private Sub TSMI_show_Click(sender As Object, e As EventArgs) Handles TSMI_show.Click
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.Focus()
        Me.TopMost = True
        Me.TopMost = False

    End Sub

    Private Sub TSMI_hide_Click(sender As Object, e As EventArgs) Handles TSMI_hide.Click
        Me.WindowState = FormWindowState.Minimized
        Me.Hide()

    End Sub

    Private Sub TSMI_Close_Click(sender As Object, e As EventArgs) Handles TSMI_Close.Click
        Sub_Close()
    End Sub

    ''' <summary>
    ''' Mirrors the physical Caps Lock state into CB_CapsLock. A mismatch before the update means
    ''' the key changed since the last tick, whether by the user or by a toggle. The cool-down then
    ''' restarts from TB_CapsLock.
    ''' </summary>
    Private Sub Sub_CapsLock_auslesen()

        If My.Computer.Keyboard.CapsLock <> CB_CapsLock.Checked Then
            TimerCntCapsLock = Val(TB_CapsLock.Text)
        End If

        If My.Computer.Keyboard.CapsLock = True Then
            CB_CapsLock.Checked = True
        Else
            CB_CapsLock.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Sends a press and a release of Caps Lock. No pause follows, unlike the Num Lock version.
    ''' </summary>
    Private Sub Sub_CapsLock_umschalten()
        keybd_event(System.Windows.Forms.Keys.CapsLock, 0, 0, 0)
        keybd_event(System.Windows.Forms.Keys.CapsLock, 0, KEYEVENTF_KEYUP, 0)

    End Sub

    Private Sub Sub_Close()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Same as Sub_CapsLock_auslesen, for Num Lock. Because CB_NumLock changes here, the tray icon
    ''' follows through CB_NumLock_CheckStateChanged.
    ''' </summary>
    Private Sub Sub_NumLock_auslesen()

        If My.Computer.Keyboard.NumLock <> CB_NumLock.Checked Then
            TimerCntNumLock = Val(TB_Numlock.Text)
        End If

        If My.Computer.Keyboard.NumLock = True Then
            CB_NumLock.Checked = True
        Else
            CB_NumLock.Checked = False
        End If

    End Sub

    Private Sub Sub_NumLock_umschalten()
        keybd_event(System.Windows.Forms.Keys.NumLock, 0, 0, 0)
        keybd_event(System.Windows.Forms.Keys.NumLock, 0, KEYEVENTF_KEYUP, 0)
        ' Blocks the calling thread for one second. That thread is the timer's thread or the UI
        ' thread when the button is used. The Caps Lock and Scroll Lock toggles do not pause.
        System.Threading.Thread.Sleep(1000)

    End Sub

    ''' <summary>
    ''' Same as Sub_CapsLock_auslesen, for Scroll Lock.
    ''' </summary>
    Private Sub Sub_ScrollLock_auslesen()

        If My.Computer.Keyboard.ScrollLock <> CB_ScrollLock.Checked Then
            TimerCntScrollLock = Val(TB_ScrollLock.Text)
        End If

        If My.Computer.Keyboard.ScrollLock = True Then
            CB_ScrollLock.Checked = True
        Else
            CB_ScrollLock.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Keys.Scroll is the Scroll Lock key. A press and a release are sent just as for the other
    ''' keys.
    ''' </summary>
    Private Sub Sub_ScrollLock_umschalten()
        keybd_event(System.Windows.Forms.Keys.Scroll, 0, 0, 0)
        keybd_event(System.Windows.Forms.Keys.Scroll, 0, KEYEVENTF_KEYUP, 0)

    End Sub

    ''' <summary>
    ''' The defaults are Num Lock kept on, Caps Lock and Scroll Lock kept off, and a cool-down of 5
    ''' ticks each. The three boxes are cleared before their partners are checked, so the
    ''' exclusivity handlers never have to flip anything.
    ''' </summary>
    Private Sub Sub_Standard_Settings()
        CBTN_NumLockOff.Checked = False
        CBTN_ScrollLockOn.Checked = False
        CBTN_CapsLockOn.Checked = False
        CBTN_CapsLockOff.Checked = True
        CBTN_ScrollLockOff.Checked = True
        CBTN_NumLockOn.Checked = True
        TB_Numlock.Text = "5"
        TB_CapsLock.Text = "5"
        TB_ScrollLock.Text = "5"

    End Sub

    ''' <summary>
    ''' Runs once per timer interval. It reads all three lock states, waits out the start delay,
    ''' then for each key whose cool-down is 0 toggles it if its state differs from the checked
    ''' On/Off choice.
    ''' </summary>
    Private Sub Timer1_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Timer1.Elapsed

        ' The states are read before the start-delay check, so the check boxes and counters stay
        ' current during the first TimerCnt ticks as well.
        Sub_NumLock_auslesen()

        Sub_CapsLock_auslesen()

        Sub_ScrollLock_auslesen()

        ' Timer Start Delay
        If TimerCnt > 0 Then
            TimerCnt -= 1
            Exit Sub
        End If

        ' Example with TB_Numlock "5" and NumLockOn checked. The user switches Num Lock off, and
        ' on the next tick the read sets the counter to 5, which this tick then lowers to 4. Four
        ' more ticks bring it to 0, and on the sixth tick Num Lock is switched back on.
        If TimerCntNumLock > 0 Then
            TimerCntNumLock -= 1

        Else
            ' CB_NumLock was just set from the keyboard, so the outer and inner conditions both
            ' test that Num Lock is currently off. After a toggle, the counter is reloaded so no
            ' further toggle happens for TB_Numlock ticks.
            If CBTN_NumLockOn.Checked And CB_NumLock.Checked = False Then
                If My.Computer.Keyboard.NumLock = False And CB_NumLock.Checked = False Then
                    Sub_NumLock_umschalten()
                    TimerCntNumLock = Val(TB_Numlock.Text)
                End If

            ElseIf CBTN_NumLockOff.Checked And CB_NumLock.Checked = True Then

                If My.Computer.Keyboard.NumLock = True And CB_NumLock.Checked = True Then
                    Sub_NumLock_umschalten()
                    TimerCntNumLock = Val(TB_Numlock.Text)
                End If

            End If

        End If


        ' Same countdown and toggle logic as for Num Lock, using the Caps Lock controls and
        ' counter.
        If TimerCntCapsLock > 0 Then
            TimerCntCapsLock -= 1
        Else
            If CBTN_CapsLockOn.Checked And CB_CapsLock.Checked = False Then
                If My.Computer.Keyboard.CapsLock = False And CB_CapsLock.Checked = False Then
                    Sub_CapsLock_umschalten()
                    TimerCntCapsLock = Val(TB_CapsLock.Text)
                End If

            ElseIf CBTN_CapsLockOff.Checked And CB_CapsLock.Checked = True Then

                If My.Computer.Keyboard.CapsLock = True And CB_CapsLock.Checked = True Then
                    Sub_CapsLock_umschalten()
                    TimerCntCapsLock = Val(TB_CapsLock.Text)
                End If

            End If


        End If

        ' Same countdown and toggle logic as for Num Lock, using the Scroll Lock controls and
        ' counter.
        If TimerCntScrollLock > 0 Then
            TimerCntScrollLock -= 1
        Else
            If CBTN_ScrollLockOn.Checked And CB_ScrollLock.Checked = False Then
                If My.Computer.Keyboard.ScrollLock = False And CB_ScrollLock.Checked = False Then
                    Sub_ScrollLock_umschalten()
                    TimerCntScrollLock = Val(TB_ScrollLock.Text)
                End If

            ElseIf CBTN_ScrollLockOff.Checked And CB_ScrollLock.Checked = True Then

                If My.Computer.Keyboard.ScrollLock = True And CB_ScrollLock.Checked = True Then
                    Sub_ScrollLock_umschalten()
                    TimerCntScrollLock = Val(TB_ScrollLock.Text)
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Downloads DownloadWebUrl &amp; WebDateiname to DownloadVerzeichnis &amp; LokalDateiname in
    ''' up to three attempts. The result is True only if the file reaches at least Dateigröße bytes.
    ''' The declared return type is Object, holding a Boolean.
    ''' </summary>
    Function Func_DateiDownload(DownloadVerzeichnis As String, LokalDateiname As String, DownloadWebUrl As String, WebDateiname As String, UpdateManual As Boolean, Dateigröße As Integer)
        Dim Datei_downloaded As Object = False
        Try

            ' A short file lets the user retry (Yes) or open the update page and stop (No). An
            ' exception leaves the loop entirely, because the Try surrounds all attempts.
            For x As Integer = 0 To 2

                ' An older copy is deleted first, so the size check below always sees the new
                ' download.
                If File.Exists(DownloadVerzeichnis & LokalDateiname) Then File.Delete(DownloadVerzeichnis & LokalDateiname)

                If File.Exists(DownloadVerzeichnis & LokalDateiname) = False Then
                    My.Computer.Network.DownloadFile(DownloadWebUrl & WebDateiname, DownloadVerzeichnis & LokalDateiname)
                    Dim fi As New FileInfo(DownloadVerzeichnis & LokalDateiname)

                    If fi.Exists Then
                        If fi.Length < Dateigröße Then
                            Select Case MsgBox("Achtung, die Datei: " & fi.Name & " wurde nicht vollständig heruntergeladen!" & vbNewLine &
                                                   vbNewLine & "Sollte das Problem auch weiterhin auftreten laden Sie das Update bitte manuell" & vbNewLine &
                                                   "Möchten Sie es noch einmal Versuchen? <Ja>" & vbNewLine & "oder möchten Sie jetzt die Update Seite aufrufen" & vbNewLine & "und das Update manuell downloaden? <Nein>",
                                                   MsgBoxStyle.YesNo, "Fehler bei Update Download")
                                ' The page opened is DownloadWebUrl, which is the folder URL
                                ' without the file name.
                                Case Is = MsgBoxResult.No
                                    Try
                                        System.Diagnostics.Process.Start(DownloadWebUrl)
                                    Catch
                                    End Try
                                    Me.Show()
                                    Exit For

                                ' Any answer other than No starts the next pass, until the three
                                ' attempts are used up. After the third short file, the result
                                ' stays False.
                                Case Else
                                    ' Neuversuch

                            End Select
                        Else

                            Datei_downloaded = True

                            Exit For
                        End If

                    End If
                Else

                    MsgBox("Achtung " & DownloadVerzeichnis & LokalDateiname & " konnte nicht gelöscht werden!", MsgBoxStyle.Exclamation, "FehlerNr.1026")

                End If
            Next

        Catch ex As Exception
            ' For automatic checks the exception is swallowed, and the function returns False.
            If UpdateManual = True Then
                If MessageBox.Show(ex.Message & vbNewLine & vbNewLine & "Möchten Sie jetzt die Update Seite aufrufen", "FehlerNr.1027", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = vbOK Then
                    Try
                        System.Diagnostics.Process.Start(DownloadWebUrl)
                    Catch
                    End Try
                    Me.Show()
                    Exit Try
                Else
                    Me.Show()
                    Exit Try
                End If

            End If

        End Try

        Return Datei_downloaded
    End Function

    ''' <summary>
    ''' Checks for a newer version or confirms a finished one. With UpdateDone, it only inspects
    ''' leftover files from a previous update. Otherwise it reads version.txt from UpdateWebURL,
    ''' compares versions, and on consent downloads the new program. A generated batch file then
    ''' swaps the program file after this program exits.
    ''' </summary>
    Function Func_PRGUpdate(UpdateWebURL As String, UpdateManual As Boolean, UpdateDone As Boolean, Filesize As Integer)

        'Variablen: 
        Dim Update_Verfügbar As Boolean
        Dim Verzeichnis As String = My.Application.Info.DirectoryPath & "\"
        Dim Exe_Dateiname As String = System.Windows.Forms.Application.ExecutablePath()
        ' Removes the folder from the full path. For example, "C:\Tools\NumLockOn.EXE" with folder
        ' "C:\Tools\" (9 characters) leaves "NumLockOn.EXE".
        Exe_Dateiname = Exe_Dateiname.Remove(0, Verzeichnis.Length)
        Dim Programm_Dateiname As String = My.Application.Info.AssemblyName
        Dim DateiArray() As String
        DateiArray = Exe_Dateiname.Split(".")
        Dim UpdateMsgBoxStr As String = Nothing
        Dim Exe_Datei As String = My.Application.Info.AssemblyName & ".exe"
        Dim Akktuelle_Version() As String = {"V", My.Application.Info.Version.Major.ToString, My.Application.Info.Version.Minor.ToString, My.Application.Info.Version.Build.ToString}
        ' Cuts the last extension and its dot, then appends "-update." and the lowercased
        ' extension. From "NumLockOn.EXE" (split into "NumLockOn" and "EXE"), it drops the last 4
        ' characters and builds "NumLockOn-update.exe".
        Dim UpdateDateiStr As String = Exe_Dateiname.Remove(Exe_Dateiname.Length - DateiArray(DateiArray.Length - 1).Length - 1, DateiArray(DateiArray.Length - 1).Length + 1) & "-update." & DateiArray(DateiArray.Length - 1).ToLower
        ' Rebuilds the program file name with a lowercased extension, for example "NumLockOn.exe".
        ' The batch file uses this name for its renames.
        Exe_Dateiname = Exe_Dateiname.Remove(Exe_Dateiname.Length - DateiArray(DateiArray.Length - 1).Length - 1, DateiArray(DateiArray.Length - 1).Length + 1) & "." & DateiArray(DateiArray.Length - 1).ToLower

        ' The result stays False except when a completed update is confirmed below. Both callers
        ' ignore it.
        Func_PRGUpdate = False
        Try

            If UpdateDone Then
                ' Update.done is the old program file, which the batch renamed. Its presence means
                ' the swap ran and this is the new version starting.
                If File.Exists(Verzeichnis & "Update.done") Then
                    File.Delete(Verzeichnis & "Update.done")
                    If File.Exists(Verzeichnis & UpdateDateiStr) = False And File.Exists(Verzeichnis & "Update.done") = False Then
                        MsgBox("Update auf neue Version " & Version & " Build: " & Akktuelle_Version(3) & " erfolgreich beendet", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Func_PRGUpdate = True
                    End If

                Else
                    ' If the update file or batch is still there without Update.done, the swap
                    ' never happened.
                    If File.Exists(Verzeichnis & UpdateDateiStr) = True Or File.Exists(Verzeichnis & "Update.bat") = True Then
                        MsgBox("Achtung! Das letzte Update wurde leider nicht erfolgreich abgeschlossen!" & vbNewLine & _
                               "Bitte beenden Sie das " & Programm_Dateiname & " und starten die Update.bat im Ordner:" & vbNewLine _
                               & Verzeichnis, MsgBoxStyle.Critical, "FehlerNr.1028")
                    End If
                End If

            Else

                ' Without a URL or an expected size there is nothing to check. Exit Try skips to
                ' the cleanup at the end.
                If UpdateWebURL = Nothing Or Filesize = 0 Then Exit Try

                ' version.txt must be at least 5 bytes to count as complete.
                If Func_DateiDownload(Verzeichnis, "version.txt", UpdateWebURL, "version.txt", UpdateManual, 5) Then

                    ' Expected format is a prefix, major, minor, build and an optional message,
                    ' separated by dots, for example "V.1.3.42.Text". Element 0 is never compared.
                    Dim Versions_Arry As String() = My.Computer.FileSystem.ReadAllText(Verzeichnis & "version.txt").Split(".")
                    ' With five or more parts, the message is added to the prompt. With four, it
                    ' is left out. With fewer, only major and minor are compared. A text with
                    ' fewer than three parts throws on the index and ends in the Catch below.
                    Select Case Versions_Arry.Length
                        Case Is > 4
                            ' And binds tighter than Or, so this reads: a newer major, or the same
                            ' major with either a newer minor or the same minor and a newer build.
                            ' Remote "V.1.3.42" against local 1.3.40 is an update. Val also
                            ' ignores a trailing line break after the build.
                            If Val(Versions_Arry(1)) > Val(Akktuelle_Version(1)) Or Val(Versions_Arry(1)) = Val(Akktuelle_Version(1)) And (Val(Versions_Arry(2)) > Val(Akktuelle_Version(2)) Or Val(Versions_Arry(2)) = Val(Akktuelle_Version(2)) And Val(Versions_Arry(3)) > Val(Akktuelle_Version(3))) Then
                                Update_Verfügbar = True
                                UpdateMsgBoxStr = "Es steht eine neue Version zum Download bereit!" & vbNewLine & " " & vbNewLine & "Aktuelle Version: V." & Versions_Arry(1) & "." & Versions_Arry(2) &
                                    " Build: " & Versions_Arry(3) & vbNewLine & "Ihre Version: V." & Akktuelle_Version(1) & "." & Akktuelle_Version(2) &
                                    " Build: " & Akktuelle_Version(3) & vbNewLine & " " & vbNewLine & Versions_Arry(4) & vbNewLine & " " & vbNewLine & "Möchten Sie jetzt ein Update durchführen?"

                            End If

                        Case Is > 3
                            If Val(Versions_Arry(1)) > Val(Akktuelle_Version(1)) Or Val(Versions_Arry(1)) = Val(Akktuelle_Version(1)) And (Val(Versions_Arry(2)) > Val(Akktuelle_Version(2)) Or Val(Versions_Arry(2)) = Val(Akktuelle_Version(2)) And Val(Versions_Arry(3)) > Val(Akktuelle_Version(3))) Then
                                Update_Verfügbar = True
                                UpdateMsgBoxStr = "Es steht eine neue Version zum Download bereit!" & vbNewLine & " " & vbNewLine & "Aktuelle Version: V." & Versions_Arry(1) & "." & Versions_Arry(2) &
                                    " Build: " & Versions_Arry(3) & vbNewLine & "Ihre Version: V." & Akktuelle_Version(1) & "." & Akktuelle_Version(2) &
                                    " Build: " & Akktuelle_Version(3) & vbNewLine & " " & vbNewLine & "Möchten Sie jetzt ein Update durchführen?"

                            End If
                        Case Else
                            If Val(Versions_Arry(1)) > Val(Akktuelle_Version(1)) Or Val(Versions_Arry(1)) = Val(Akktuelle_Version(1)) And Val(Versions_Arry(2)) > Val(Akktuelle_Version(2)) Then
                                Update_Verfügbar = True
                                UpdateMsgBoxStr = "Es steht eine neue Version zum Download bereit!" & vbNewLine & " " & vbNewLine & "Aktuelle Version: V." & Versions_Arry(1) & "." & Versions_Arry(2) & vbNewLine & "Ihre Version: V." & Akktuelle_Version(1) & "." & Akktuelle_Version(2) & vbNewLine & " " & vbNewLine & "Möchten Sie jetzt ein Update durchführen?"

                            End If
                    End Select

                    If Update_Verfügbar Then
                        ' Only a Yes answer downloads the new program. Any other answer falls
                        ' through to the cleanup.
                        Select Case MsgBox(UpdateMsgBoxStr, MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                            Case MsgBoxResult.Yes
                                ' The new program is saved beside the running one under
                                ' UpdateDateiStr and must reach Filesize bytes.
                                If Func_DateiDownload(Verzeichnis, UpdateDateiStr, UpdateWebURL, Exe_Datei, UpdateManual, Filesize) Then
                                    If File.Exists(Verzeichnis & "Update.bat") Then File.Delete(Verzeichnis & "Update.bat")
                                    ' Splits the folder into the first three characters, such as
                                    ' "C:\", and the rest, such as "Tools\". The batch lines quote
                                    ' only the rest, as in C:\"Tools\"NumLockOn.exe, so folder
                                    ' names with spaces still work.
                                    Dim VerzeichnisTeil1 As String = Verzeichnis.Remove(3, Verzeichnis.Length - 3)
                                    Dim VerzeichnisTeil2 As String = Verzeichnis.Remove(0, 3)
                                    Dim oWrite As New StreamWriter(VerzeichnisTeil1 & VerzeichnisTeil2 & "update.bat", False)
                                    oWrite.WriteLine("@echo off")
                                    oWrite.WriteLine("echo starte Update bitte warten...")
                                    ' Pings localhost five times as a pause of about four seconds,
                                    ' which passes while this program exits.
                                    oWrite.WriteLine("ping localhost -n 5 >nul")
                                    ' Renames the running program file to Update.done, renames the
                                    ' download to the program's name, and starts it. On that
                                    ' start, NumLockOn_Load finds Update.done and reports success.
                                    oWrite.WriteLine("ren " & VerzeichnisTeil1 & Chr(34) & VerzeichnisTeil2 & Chr(34) & Exe_Dateiname & " Update.done")
                                    oWrite.WriteLine("ren " & VerzeichnisTeil1 & Chr(34) & VerzeichnisTeil2 & Chr(34) & UpdateDateiStr & " " & Exe_Dateiname)
                                    oWrite.WriteLine("start " & VerzeichnisTeil1 & Chr(34) & VerzeichnisTeil2 & Chr(34) & Exe_Dateiname)
                                    oWrite.WriteLine("del " & VerzeichnisTeil1 & Chr(34) & VerzeichnisTeil2 & Chr(34) & "update.bat")
                                    oWrite.Close()
                                    ' The batch runs minimized, and this program then exits, which
                                    ' lets the batch's renames proceed after its pause.
                                    Shell(VerzeichnisTeil1 & VerzeichnisTeil2 & "update.bat", AppWinStyle.MinimizedFocus)
                                    Application.Exit()
                                    ' Leaving here skips the cleanup at the end of the function.
                                    ' That cleanup would delete the downloaded update and the
                                    ' batch file that the swap depends on.
                                    Exit Function
                                '********************* EndUpdate by New Version ************************

                                Else
                                    ' After a failed download, the partial update file and
                                    ' version.txt are removed before the error is shown.
                                    If File.Exists(Verzeichnis & UpdateDateiStr) Then File.Delete(Verzeichnis & UpdateDateiStr)
                                    If File.Exists(Verzeichnis & "version.txt") Then File.Delete(Verzeichnis & "version.txt")
                                    MsgBox("Achtung Fehler bei Update!", MsgBoxStyle.Critical, "FehlerNr.1029")
                                End If

                            Case Else
                                'Kein Update

                        End Select


                    Else

                        If UpdateManual Then
                            MsgBox("Sie besitzen die aktuelle Version: " & Version & " Build: " & Akktuelle_Version(3) & vbNewLine & "Es ist kein Update für das " & Programm_Dateiname & " verfügbar!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Kein Update verfügbar")
                        End If

                    End If

                Else
                    If UpdateManual Then
                        MsgBox("Laden der Update Informationen fehlgeschlagen", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Update Fehler")

                    End If

                End If
            End If

        Catch ex As Exception
            Func_PRGUpdate = False
            If UpdateManual Then
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "FehlerNr.1030")
            End If

        End Try

        ' Runs on every path except a launched update. It removes version.txt, any downloaded
        ' update and the batch file, including leftovers found at startup.
        If File.Exists(Verzeichnis & "version.txt") Then File.Delete(Verzeichnis & "version.txt")
        If File.Exists(Verzeichnis & UpdateDateiStr) Then File.Delete(Verzeichnis & UpdateDateiStr)
        If File.Exists(Verzeichnis & "Update.bat") Then File.Delete(Verzeichnis & "Update.bat")


    End Function

    ''' <summary>
    ''' Walks every element of the settings file. Each attribute whose name matches a control sets
    ''' that control. Unknown names are ignored, and controls without an attribute keep their
    ''' current values.
    ''' </summary>
    Private Sub XML_Reader_settings()

        Dim xmlr As XmlReader = Nothing
        Try
            ' With XmlResolver set to Nothing, no external resources referenced by the document
            ' are loaded.
            xmlr = New XmlTextReader(Verzeichnis & "\" & Dateiname) With {
                .XmlResolver = Nothing
            }
            While (xmlr.Read())

                If (xmlr.NodeType = XmlNodeType.Element) Then
                    If (xmlr.AttributeCount > 0) Then

                        ' Attributes are applied in file order, so the exclusivity handlers decide
                        ' conflicts. If both CBTN_NumLockOn and CBTN_NumLockOff are "True", the
                        ' later Off clears On.
                        While xmlr.MoveToNextAttribute()
                            Try
                                ' Names are compared case-sensitively. The attribute for Num Lock
                                ' is "TB_NumLock", matching what XML_Writer_settings writes,
                                ' though the control is named TB_Numlock.
                                Select Case xmlr.Name
                                    Case Is = "CBTN_NumLockOn"
                                        CBTN_NumLockOn.Checked = CBool(xmlr.Value)

                                    Case Is = "CBTN_NumLockOff"
                                        CBTN_NumLockOff.Checked = CBool(xmlr.Value)

                                    Case Is = "CBTN_CapsLockOn"
                                        CBTN_CapsLockOn.Checked = CBool(xmlr.Value)

                                    Case Is = "CBTN_CapsLockOff"
                                        CBTN_CapsLockOff.Checked = CBool(xmlr.Value)

                                    Case Is = "CBTN_ScrollLockOn"
                                        CBTN_ScrollLockOn.Checked = CBool(xmlr.Value)

                                    Case Is = "CBTN_ScrollLockOff"
                                        CBTN_ScrollLockOff.Checked = CBool(xmlr.Value)

                                    Case Is = "TB_NumLock"
                                        TB_Numlock.Text = xmlr.Value

                                    Case Is = "TB_CapsLock"
                                        TB_CapsLock.Text = xmlr.Value

                                    Case Is = "TB_ScrollLock"
                                        TB_ScrollLock.Text = xmlr.Value

                                End Select

                            Catch ex As Exception
                                ' A value that CBool cannot read reports an error for that
                                ' attribute alone, and reading continues with the next one.
                                MsgBox(ex.Message, MsgBoxStyle.Exclamation)

                            End Try

                        End While

                    End If

                End If

            End While
            xmlr.Close()
            xmlr = Nothing

        Catch
            ' A read failure, such as malformed XML, closes the reader and replaces all values
            ' with the defaults. Values applied before the failure are overwritten.
            If xmlr IsNot Nothing Then xmlr.Close()
            Sub_Standard_Settings()
        End Try

    End Sub

    ''' <summary>
    ''' Writes a single NumLockOn-Settings element whose nine attributes are named like the controls
    ''' XML_Reader_settings sets. Booleans are written through CStr as "True" or "False", which
    ''' CBool reads back.
    ''' </summary>
    Private Sub XML_Writer_settings()

        Try
            ' UnicodeEncoding writes the file as UTF-16. The XML declaration from
            ' WriteStartDocument records this encoding for the reader.
            Dim UnicodEncoding As New UnicodeEncoding()
            Dim Writer As New XmlTextWriter(Verzeichnis & "\" & Dateiname, UnicodEncoding) With {
                .Formatting = Formatting.Indented,
                .Indentation = 4
            }
            Writer.WriteStartDocument()
            Writer.WriteStartElement("NumLockOn-Settings")

            Writer.WriteAttributeString("CBTN_NumLockOn", CStr(CBTN_NumLockOn.Checked))
            Writer.WriteAttributeString("CBTN_NumLockOff", CStr(CBTN_NumLockOff.Checked))
            Writer.WriteAttributeString("CBTN_CapsLockOn", CStr(CBTN_CapsLockOn.Checked))
            Writer.WriteAttributeString("CBTN_CapsLockOff", CStr(CBTN_CapsLockOff.Checked))
            Writer.WriteAttributeString("CBTN_ScrollLockOn", CStr(CBTN_ScrollLockOn.Checked))
            Writer.WriteAttributeString("CBTN_ScrollLockOff", CStr(CBTN_ScrollLockOff.Checked))
            Writer.WriteAttributeString("TB_NumLock", TB_Numlock.Text)
            Writer.WriteAttributeString("TB_CapsLock", TB_CapsLock.Text)
            Writer.WriteAttributeString("TB_ScrollLock", TB_ScrollLock.Text)

            Writer.WriteEndElement()
            Writer.Close()
            ' This checks only that a file exists at the path, which is also true for a file left
            ' from an earlier save.
            If File.Exists(Verzeichnis & "\" & Dateiname) Then
                MsgBox("Einstellungen wurden gespeichert", MsgBoxStyle.Information)
            Else
                MsgBox("Einstellungen wurden nicht gespeichert!" & vbNewLine & "Evtl. benötigen Sie Administratoren Rechte", MsgBoxStyle.Critical)
            End If

        Catch
            ' Any exception while creating or writing the file, such as missing write access to
            ' the program folder, ends here.
            MsgBox("Einstellungen wurden nicht gespeichert", MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub LBL_Info_Click(sender As Object, e As EventArgs) Handles LBL_Info.Click

    End Sub
End Class
