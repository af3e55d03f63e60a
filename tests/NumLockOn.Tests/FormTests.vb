Imports System.IO

Public Class FormTests
    Inherits ProgramFolderTest

    ''' <summary>
    ''' Run blocks in the application's message loop until the window closes. A 100 ms timer
    ''' therefore polls for the main form, reads its texts and check states, and clicks the quit
    ''' button. MsgBoxAnswer then answers the quit question with Yes, which lets Run return.
    ''' </summary>
    <Fact>
    Public Sub StartShowsTheMainWindowWithTheDefaultsAndJaQuits()
        Dim shown As NumLockOn = Nothing
        Dim title = "", info = "", tray = "", autoChoices = "", seconds = ""
        Using answers As New MsgBoxAnswer(DialogResult.Yes), watch As New Timer With {.Interval = 100}
            AddHandler watch.Tick,
                Sub()
                    shown = Application.OpenForms.OfType(Of NumLockOn)().FirstOrDefault()
                    ' Ticks that come before the form exists return here and keep polling. The
                    ' timer stops only once the form is found, so the values are read exactly
                    ' once.
                    If shown Is Nothing Then Return
                    watch.Stop()
                    title = shown.Text
                    info = shown.LBL_Info.Text
                    tray = shown.NotifyIcon1.Text
                    autoChoices = String.Join(" ", shown.CBTN_NumLockOn.Checked, shown.CBTN_NumLockOff.Checked, shown.CBTN_CapsLockOn.Checked,
                                              shown.CBTN_CapsLockOff.Checked, shown.CBTN_ScrollLockOn.Checked, shown.CBTN_ScrollLockOff.Checked)
                    seconds = String.Join(" ", shown.TB_Numlock.Text, shown.TB_CapsLock.Text, shown.TB_ScrollLock.Text)
                    ' The quit question is a modal box, so this click returns only after
                    ' MsgBoxAnswer's own timer answers it from inside that box's loop.
                    shown.BTN_beenden.PerformClick()
                End Sub
            watch.Start()
            ' Because ProgramFolderTest emptied the folder, the real start finds no settings file
            ' and shows the defaults.
            Call New Global.NumLockOn.My.MyApplication().Run({})
            Assert.Equal({"NumLockOn beenden?"}, answers.Captions)
        End Using
        Assert.Equal("NumLockOn V.1.0 (Build: 0)", title)
        ' The info line ends in the current year, so the expected text is built from the clock.
        Assert.Equal("NumLockOn by Renvenor -- www.renvenor.de (c) 2020 - " & DateTime.Now.Year, info)
        Assert.Equal("NumlockON", tray)
        ' The order is NumLock on/off, CapsLock on/off, ScrollLock on/off. The defaults select
        ' auto-on for NumLock and auto-off for the other two keys.
        Assert.Equal("True False False True False True", autoChoices)
        Assert.Equal("5 5 5", seconds)
        ' Run returns only after the window has closed, and answering Yes has disposed it.
        Assert.True(shown.IsDisposed)
    End Sub

    <Fact>
    Public Sub AutoAnAndAutoAusExcludeEachOther()
        Using form = StartForm()
            For Each pair In {(form.CBTN_NumLockOn, form.CBTN_NumLockOff), (form.CBTN_CapsLockOn, form.CBTN_CapsLockOff),
                              (form.CBTN_ScrollLockOn, form.CBTN_ScrollLockOff)}
                ' Checking either box of a pair clears the other, in both directions, so each pair
                ' behaves like a radio pair.
                pair.Item1.Checked = True
                Assert.False(pair.Item2.Checked)
                pair.Item2.Checked = True
                Assert.False(pair.Item1.Checked)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SecFieldLeftOutside1To100IsSetTo3()
        Using form = StartForm()
            For Each box In {form.TB_Numlock, form.TB_CapsLock, form.TB_ScrollLock}
                ' The values 0 and 101 lie just outside 1 to 100 and become 3 when the field is
                ' left. The upper edge, 100, stays.
                For Each entered In {"0", "101", "100"}
                    box.Text = entered
                    ' Focus does not move in a test, so the protected OnLeave is called directly.
                    Raise(box, "OnLeave", EventArgs.Empty)
                    Assert.Equal(If(entered = "100", "100", "3"), box.Text)
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SpeichernWritesTheSettingsThatLadenAndTheNextStartReadBack()
        Using answers As New MsgBoxAnswer(), form = StartForm()
            form.CBTN_NumLockOff.Checked = True
            form.TB_CapsLock.Text = "42"
            ' With no queued answers, MsgBoxAnswer confirms the save box with OK.
            form.BTN_speichern.PerformClick()
            Assert.Equal({"Einstellungen wurden gespeichert"}, answers.Texts)
            Assert.True(File.Exists(Path.Combine(Folder, "NLOSettings.xml")))

            ' The values are changed after saving so that loading has something visible to undo.
            form.CBTN_NumLockOn.Checked = True
            form.TB_CapsLock.Text = "7"
            form.BTN_laden.PerformClick()
            Assert.True(form.CBTN_NumLockOff.Checked)
            Assert.False(form.CBTN_NumLockOn.Checked)
            Assert.Equal("42", form.TB_CapsLock.Text)
        End Using
        ' A new form reads the saved file while it starts, just as a program start does.
        Using form = StartForm()
            Assert.True(form.CBTN_NumLockOff.Checked)
            Assert.Equal("42", form.TB_CapsLock.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LadenReportsAMissingFileWithItsPathAndGivesTheDefaultsForAnUnreadableOneThatSpeichernWrites()
        Using answers As New MsgBoxAnswer(), form = StartForm()
            form.BTN_laden.PerformClick()
            Assert.Equal({"NumLockOn Settings Datei nicht gefunden!"}, answers.Captions)
            ' The program joins the path with a backslash even off Windows, so the expected text
            ' is joined the same way.
            Assert.EndsWith(My.Application.Info.DirectoryPath & "\NLOSettings.xml", answers.Texts(0))

            File.WriteAllText(Path.Combine(Folder, "NLOSettings.xml"), "keine Einstellungen")
            form.CBTN_NumLockOff.Checked = True
            form.TB_Numlock.Text = "9"
            form.BTN_laden.PerformClick()
            ' A file that is not readable settings gives the defaults: NumLock auto-on and 5
            ' seconds.
            Assert.True(form.CBTN_NumLockOn.Checked)
            Assert.Equal("5", form.TB_Numlock.Text)
            ' The unreadable file added no message to the single one that reported the missing
            ' file.
            Assert.Single(answers.Texts)

            form.BTN_speichern.PerformClick()
            ' Saving over the unreadable file still succeeds.
            Assert.Equal("Einstellungen wurden gespeichert", answers.Texts(1))
        End Using
    End Sub

    <Fact>
    Public Sub InfoButtonShowsTheInfoBoxAndOkClosesIt()
        Using form = StartForm()
            form.BTN_Info.PerformClick()
            ' The box is found in OpenForms right after the click, which shows that it opens
            ' without a modal loop.
            Dim box = Application.OpenForms.OfType(Of AboutBox)().Single()
            Assert.Equal("Info: NumLockOn", box.Text)
            Assert.Equal("NumLockOn", box.LabelProductName.Text)
            Assert.Equal("Version 1.0 (Build: 0)", box.LabelVersion.Text)
            Assert.Equal("Copyright © Renvenor", box.LabelCopyright.Text)
            Assert.Equal("http://vb.toolsite.example", box.LinkLabel.Text)
            Assert.StartsWith("NumLockOn zeigt den Zustand der Tasten NumLock, CapsLock und ScrollLock", box.TextBoxDescription.Text)
            box.BTN_OK.PerformClick()
            Assert.True(box.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub WindowHidesToTheTrayAndShowsAgain()
        Using form = StartForm()
            ' This button hides the window instead of minimizing it. The tray menu's Show restores
            ' it in the Normal state.
            form.BTN_min.PerformClick()
            Assert.False(form.Visible)
            form.TSMI_show.PerformClick()
            Assert.True(form.Visible)
            Assert.Equal(FormWindowState.Normal, form.WindowState)
            form.TSMI_hide.PerformClick()
            Assert.False(form.Visible)
            ' There is no real mouse, so the icon's protected double-click raiser is called
            ' directly.
            Raise(form.NotifyIcon1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
            Assert.True(form.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub QuitQuestionNeinHidesToTheTrayAbbrechenStays()
        ' The first quit question gets No, which hides the form to the tray without disposing it.
        ' The second, asked from the tray menu, gets Cancel, which leaves the form visible.
        Using answers As New MsgBoxAnswer(DialogResult.No, DialogResult.Cancel), form = StartForm()
            form.BTN_beenden.PerformClick()
            Assert.False(form.Visible)
            Assert.False(form.IsDisposed)
            form.TSMI_show.PerformClick()
            form.TSMI_Close.PerformClick()
            Assert.True(form.Visible)
            Assert.Equal({"NumLockOn beenden?", "NumLockOn beenden?"}, answers.Captions)
        End Using
    End Sub

    <Fact>
    Public Sub InfoLineAndInfoBoxLinkOpenTheirPages()
        ' Mono's Process.Start first looks for a URL as a program on PATH: a script there stands
        ' in for the browser and notes the page it was started for.
        Dim browser = Path.Combine(Path.GetTempPath(), "NumLockOn.Tests.browser")
        Dim opened = Path.Combine(browser, "opened.txt")
        ' The script appends to this file, so lines left from an earlier run are removed first.
        File.Delete(opened)
        For Each page In {"https:/vb.renvenor.de", "http:/vb.toolsite.example"}
            ' Each page name contains a single slash. The part before it becomes a folder on the
            ' search path, and the rest becomes the script inside that folder.
            Directory.CreateDirectory(Path.Combine(browser, page.Split("/"c)(0)))
            File.WriteAllText(Path.Combine(browser, page), "#!/bin/sh" & vbLf & "echo ""$0"" >> " & opened & vbLf)
            ' The script must be executable before the process start can run it.
            Process.Start("chmod", "+x " & Path.Combine(browser, page)).WaitForExit()
        Next
        Dim searchPath = Environment.GetEnvironmentVariable("PATH")
        ' The folder is put first on PATH so it is searched first. Finally restores PATH even when
        ' an assertion fails.
        Environment.SetEnvironmentVariable("PATH", browser & ":" & searchPath)
        Try
            Using form = StartForm()
                ' A double click on the info line opens one page, and a click on the about box's
                ' link opens the other.
                Raise(form.LBL_Info, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                form.BTN_Info.PerformClick()
                Dim box = Application.OpenForms.OfType(Of AboutBox)().Single()
                Raise(box.LinkLabel, "OnClick", EventArgs.Empty)
                box.Close()
            End Using
            ' The scripts run as separate processes, so the test waits up to 50 × 100 ms = 5 s for
            ' both lines.
            For wait = 1 To 50
                If File.Exists(opened) AndAlso File.ReadAllLines(opened).Length = 2 Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ' Each script writes $0, the search folder joined with the page it was started for.
            Assert.Equal({browser & "/https://vb.renvenor.de", browser & "/http://vb.toolsite.example"}, File.ReadAllLines(opened))
        Finally
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
    End Sub
End Class
