''' <summary>
''' Drives the running toolbar end to end through the shared App helpers. Each test calls Fresh (or
''' Start) to get the toolbar at (700, 600), the pointer at Neutral and the state at 1, then moves
''' the real pointer with xdotool. It then reads what the target window saw, the toolbar's label, or
''' the shared module variables on the toolbar's thread through Run. All tests share one toolbar,
''' one target window and the registry, and the rests they wait follow from ClickTime and tmrMove's
''' 50 ms look at the pointer.
''' </summary>
Public Class JobTests

    <Fact> Public Sub StartShowsSplashThenToolbarWithSavedSettings()
        Start()
        Assert.Equal("NoClick", Splash.ApplicationTitle.Text)
        Assert.Equal("Versione 2.00", Splash.Version.Text)
        ' AtStart was captured once, by the first Start of the run, before Fresh moved the toolbar
        ' or set ClickTime to 3, so this holds whichever test runs first.
        Dim area = Screen.PrimaryScreen.WorkingArea
        ' xForm past the right edge is clamped, a negative yForm centres, ClickTime is read.
        Assert.Equal(New Long() {area.Width - 270, CLng((area.Height - 51) / 2), 4}, AtStart)
    End Sub

    <Fact> Public Sub RestAfterMoveClicksLeftOnce()
        Fresh()
        ' Moving into the target and resting 800 ms gives one left press and release at the
        ' resting point, in the target's client coordinates.
        Assert.Equal("down Left1 30,20 | up Left 30,20", RestAt(30, 20))
        Assert.Equal("Attivo", Run(Function() Main.lblInfo.Text))
    End Sub

    <Fact> Public Sub RightClickModeClicksRightThenGoesBackToLeft()
        Fresh()
        ' cmdDx makes only the next click a right click: after it the state is back at 1, so a
        ' later rest would click left again.
        Run(Sub() Main.cmdDx.PerformClick())
        Assert.Equal("down Right1 30,20 | up Right 30,20", RestAt(30, 20))
        Assert.Equal(1, Stato)
    End Sub

    <Fact> Public Sub DoubleClickModeClicksTwiceThenGoesBackToLeft()
        Fresh()
        ' The second press reports Clicks 2 because both presses fall at the same spot within the
        ' double-click time.
        Run(Sub() Main.cmdDoppio.PerformClick())
        Assert.Equal("down Left1 30,20 | up Left 30,20 | down Left2 30,20 | up Left 30,20", RestAt(30, 20))
        Assert.Equal(1, Stato)
    End Sub

    <Fact> Public Sub MoveModeClicksThenPressesAndReleasesAfterRests()
        Fresh()
        Run(Sub()
                ' ClickTime 8 goes with the 0.8 s rests that the comments below count on.
                ClickTime = 8
                Main.cmdMove.PerformClick()
            End Sub)
        MoveTo(InTarget(10, 10))
        Thread.Sleep(1000)
        ' State 7 clicked and switched tmrMain off: nothing more until the pointer moves.
        Thread.Sleep(1000)
        ' The click lands at (10, 10), and state 5 then waits for the next rest to press.
        Assert.Equal("down Left1 10,10 | up Left 10,10", Seen())
        Assert.Equal(5, Stato)
        ' The press comes after 0.8 s of rest; a move before the next 0.8 s drags.
        MoveTo(InTarget(50, 40))
        Thread.Sleep(1000)
        ' The press is at (50, 40), the pointer reaches (150, 90) before the next rest ends, and
        ' the release there makes a drag across the target; RestAt's 1200 ms covers that last
        ' rest.
        Assert.Equal("down Left1 10,10 | up Left 10,10 | down Left1 50,40 | up Left 150,90", RestAt(150, 90, 1200))
        Assert.Equal(1, Stato)
    End Sub

    <Fact> Public Sub PauseSendsNothingAndRestingOnStartThenLeavingStarts()
        Fresh()
        ' A rest on Pausa clicks it; cmdStart then stands under the pointer, and staying there
        ' well past a second arms nothing.
        MoveTo(Centre(Main.cmdStop))
        ' Stato is read from the test thread without Run; WaitFor polls it every 50 ms for up to
        ' 20 s.
        WaitFor(Function() Stato = 0)
        Assert.Equal("Programma in pausa", Run(Function() Main.lblInfo.Text))
        Thread.Sleep(2500)
        ' Passing over the label keeps the pause.
        MoveTo(Centre(Main.lblInfo))
        ' Resting in the target during the pause must send nothing, so Events stays empty.
        Assert.Equal("", RestAt(30, 20))
        Assert.Equal(0, Stato)
        MoveTo(Centre(Main.cmdStart))
        ' 1.3 s on cmdStart only shows its hint; leaving it for the target is what restarts, and
        ' the state is already 1 after MoveTo's 150 ms.
        Thread.Sleep(1300)
        Assert.Equal("Spostare il mouse per avviare NoClick", Run(Function() Main.lblInfo.Text))
        MoveTo(InTarget(30, 20))
        Assert.Equal(1, Stato)
        Assert.True(Run(Function() Main.cmdStop.Visible))
        Thread.Sleep(800)
        ' After the restart, the 800 ms rest in the target clicks once, as in state 1.
        Assert.Equal("down Left1 30,20 | up Left 30,20", Seen())
    End Sub

    <Fact> Public Sub EachButtonAndIconShowsItsTextWhileThePointerIsOnIt()
        Fresh()
        ' ClickTime 100 keeps any rest from clicking while the pointer visits each control.
        Run(Sub() ClickTime = 100)
        Dim texts As New Dictionary(Of Control, String) From {
            {Main.cmdStop, "Pausa"}, {Main.cmdDx, "Tasto destro"}, {Main.cmdDoppio, "Doppio click"},
            {Main.cmdMove, "Sposta / Seleziona"}, {Main.cmdOpzioni, "Opzioni"}, {Main.picInfo, "Informazioni"},
            {Main.picHelp, "Help"}, {Main.picEnd, "Chiudi NoClick"}, {Main.picVia, "Sposta rapidamente NoClick"}}
        For Each pair In texts
            MoveTo(Centre(pair.Key))
            Thread.Sleep(700)
            Assert.Equal(pair.Value, Run(Function() Main.lblInfo.Text))
            ' Each picture box must also have an image while the pointer is on it.
            If TypeOf pair.Key Is PictureBox Then Assert.NotNull(Run(Function() DirectCast(pair.Key, PictureBox).Image))
        Next
        MoveTo(Neutral)
        Thread.Sleep(300)
        ' Back at Neutral, off the toolbar, the label shows Attivo again within 300 ms.
        Assert.Equal("Attivo", Run(Function() Main.lblInfo.Text))
    End Sub

    <Fact> Public Sub QuickMoveGoesToTheMarginsAndBack()
        Fresh()
        Dim home = QuickMoveAway(False)
        ' Tag 1 marks the toolbar as moved away; resting on the arrow again brings it back home
        ' and sets Tag to 0.
        Assert.Equal(1, Run(Function() Main.picVia.Tag))
        MoveTo(Centre(Main.picVia))
        Thread.Sleep(800)
        Assert.Equal(home, Run(Function() Main.Location))
        Assert.Equal(0, Run(Function() Main.picVia.Tag))
    End Sub

    <Fact> Public Sub RestingOnTheLabelDragsTheToolbar()
        Fresh()
        Dim before = Run(Function() Main.Location)
        Dim p = Centre(Main.lblInfo)
        MoveTo(p)
        Thread.Sleep(700)
        ' After 700 ms on the label the state is 11; the next move drags the toolbar by the
        ' pointer's offset, (40, 30), and the state goes back to 1.
        Assert.Equal(11, Stato)
        MoveTo(p + New Size(40, 30))
        Thread.Sleep(700)
        Assert.Equal(before + New Size(40, 30), Run(Function() Main.Location))
        Assert.Equal(1, Stato)
    End Sub

    <Fact> Public Sub SettingsShowAndStoreTheValuesAndCancelKeepsThem()
        Fresh()
        Run(Sub()
                AutoMoveTime = 10
                xFormMove = 100
            End Sub)
        Dim dialog = OpenSettings()
        ' The dialog shows ClickTime 3 from Fresh and the two values just set.
        Assert.Equal({"3", "10", "100"}, Run(Function() {dialog.txtClickTime.Text, dialog.txtAutoMove.Text, dialog.txtMargineX.Text}))
        Run(Sub()
                dialog.txtClickTime.Text = "7"
                dialog.txtAutoMove.Text = ""
                dialog.txtMargineX.Text = "50"
                dialog.chkTop.Checked = True
                dialog.chkStartWithWin.Checked = True
                dialog.OK_Button.PerformClick()
            End Sub)
        ' An empty txtAutoMove keeps AutoMoveTime at 10, and chkTop checked puts the toolbar at
        ' Top 0.
        Assert.Equal(New Long() {7, 10, 50, 0}, Run(Function() New Long() {ClickTime, AutoMoveTime, xFormMove, Main.Top}))
        Dim runKey = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
        ' Ticking chkStartWithWin adds a Run value under HKEY_LOCAL_MACHINE ending in the
        ' executable's name; unticking it removes the value.
        Assert.EndsWith("\NoClick.exe", Registry.GetValue(runKey, "NoClick", Nothing))
        dialog = OpenSettings()
        Run(Sub()
                dialog.txtClickTime.Text = "9"
                dialog.Cancel_Button.PerformClick()
            End Sub)
        ' Cancel discards the 9 typed in, so ClickTime stays 7.
        Assert.Equal(7, ClickTime)
        dialog = OpenSettings()
        Run(Sub()
                dialog.chkStartWithWin.Checked = False
                dialog.OK_Button.PerformClick()
            End Sub)
        Assert.Null(Registry.GetValue(runKey, "NoClick", Nothing))
        ' A user who may not write HKEY_LOCAL_MACHINE (here nobody, 65534) unticks it: OK still
        ' closes the dialog.
        Registry.SetValue(runKey, "NoClick", "NoClick.exe")
        dialog = OpenSettings()
        Run(Sub()
                dialog.chkStartWithWin.Checked = False
                ' seteuid(65534) switches the effective user on the toolbar's thread for the click
                ' only; Finally sets it back to 0 even if the click throws, so later registry
                ' writes run as before.
                Assert.Equal(0, seteuid(65534))
                Try
                    dialog.OK_Button.PerformClick()
                Finally
                    seteuid(0)
                End Try
            End Sub)
        ' The write to HKEY_LOCAL_MACHINE fails for that user, yet the dialog must still be
        ' hidden.
        Assert.False(Run(Function() dialog.Visible))
    End Sub

    ''' <summary>
    ''' Calls libc's seteuid through P/Invoke; 0 means the switch took place.
    ''' </summary>
    Declare Function seteuid Lib "libc" (ByVal uid As Integer) As Integer

    <Fact> Public Sub InformationSaysWhenTheSiteCannotBeOpened()
        Fresh()
        MoveTo(Centre(Main.picInfo))
        Dim box As Form = Nothing
        WaitFor(Function()
                    ' The message box is found among the open forms by its type name, and its text
                    ' is read by reflection from the non-public field msgbox_text.
                    box = Run(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm"))
                    Return box IsNot Nothing
                End Function)
        Dim text = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
        Run(Sub() box.Close())
        ' Resting on picInfo tries to open the site; where that fails, the message box names the
        ' site.
        Assert.Equal("Impossibile accedere al sito http://noclick.example", text)
    End Sub

    <Fact> Public Sub CloseSavesTheSettingsAndTheNextStartRestoresThem()
        Fresh()
        ' The toolbar of the tests pauses, so that it sends nothing while another NoClick runs.
        Run(Sub() Main.cmdStop.PerformClick())
        ' Flushed at once: Mono writes a changed key to disk only some seconds later.
        Using key = Registry.CurrentUser.CreateSubKey("Software\NoClick")
            key.SetValue("xForm", 300)
            key.SetValue("yForm", 800)
            key.SetValue("ClickTime", 200)
            key.Flush()
        End Using
        ' The assembly path is quoted so that a path with spaces reaches mono as one argument.
        Dim exe = """" & GetType(frmMain).Assembly.Location & """"
        Dim other = Process.Start("mono", exe)
        Try
            ' 7 s lets the second instance's splash screen go and its toolbar appear before the
            ' pointer moves.
            Thread.Sleep(7000)
            ' Dragged by its label from (300, 800) to (350, 840), then closed by picEnd.
            MoveTo(New Point(320, 810))
            ' mouse_event is called through Run on the toolbar's thread: the press is 20 by 10
            ' into the window at (300, 800), the release 50 by 40 further, which moves the window
            ' to (350, 840).
            Run(Sub() mouse_event(MOUSEEVENTF_LEFTDOWN, 0, 0, 0, 0))
            MoveTo(New Point(370, 850))
            Run(Sub() mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0))
            ' The close point is worked from the window's new corner: 350 + 2 + 249 + 7 = 608
            ' across and 840 + 2 + 1 + 7 = 850 down.
            Dim closeAt = New Point(350 + 2 + 249 + 7, 840 + 2 + 1 + 7)
            MoveTo(closeAt)
            Run(Sub() mouse_event(MOUSEEVENTF_LEFTDOWN Or MOUSEEVENTF_LEFTUP, 0, 0, 0, 0))
            Assert.True(other.WaitForExit(10000))
            ' Started again, it stands where it was closed (this process keeps its own copy of the
            ' registry): the same click closes it.
            other = Process.Start("mono", exe)
            Thread.Sleep(7000)
            ' One pixel further on still falls on picEnd.
            MoveTo(closeAt + New Size(1, 1))
            Run(Sub() mouse_event(MOUSEEVENTF_LEFTDOWN Or MOUSEEVENTF_LEFTUP, 0, 0, 0, 0))
            Assert.True(other.WaitForExit(10000))
        Finally
            If Not other.HasExited Then other.Kill()
            ' Unpauses the test toolbar whether or not the other instance closed.
            Run(Sub() Main.cmdStart.PerformClick())
        End Try
    End Sub

End Class
