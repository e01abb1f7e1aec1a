''' <summary>
''' Checks single rules of the toolbar by setting its shared state directly: Stato, Tempo and
''' ClickTime are written on the toolbar's thread through Run, and the settings loader and the
''' settings boxes are driven on their own, with the same App helpers and Fresh start as the
''' end-to-end tests.
''' </summary>
Public Class RuleTests

    <Fact> Public Sub SelectionClicksThenPressesThenReleasesAfterRestsInARow()
        Fresh()
        Run(Sub()
                ClickTime = 6
                ' Entering state 4 directly with ClickTime 6: the 2.5 s rest gives a click, then a
                ' press and release at the same spot, and the state returns to 1.
                Stato = 4
            End Sub)
        Assert.Equal("down Left1 30,20 | up Left 30,20 | down Left1 30,20 | up Left 30,20", RestAt(30, 20, 2500))
        Assert.Equal(1, Stato)
    End Sub

    <Fact> Public Sub RestCountGoesBackTo100At3000()
        Fresh()
        MoveTo(InTarget(30, 20))
        Run(Sub()
                ClickTime = 200
                ' Tempo one short of 3000 must wrap to 100 and go on counting; the range allows a
                ' few ticks within 350 ms, and ClickTime 200 keeps the rest from clicking
                ' meanwhile.
                Tempo = 2999
            End Sub)
        Thread.Sleep(350)
        Assert.InRange(Tempo, 100, 104)
        Assert.Equal("", Seen())
    End Sub

    <Fact> Public Sub LoadingKeepsDefaultsForMissingValuesAndRejectsTextForNumbers()
        Fresh()
        ' With the key deleted, ImpostaVariabili sets the defaults and CaricaImpostazioni finds
        ' only ClickTime; its string "7" becomes 7, while "abc" for xForm throws
        ' InvalidCastException.
        Registry.CurrentUser.DeleteSubKeyTree("Software\NoClick", False)
        Registry.SetValue(RegPath, "ClickTime", "7")
        ImpostaVariabili()
        CaricaImpostazioni()
        Assert.Equal(New Long() {7, 100, 300, 10, 0}, New Long() {ClickTime, xFormMove, yFormMove, AutoMoveTime, xForm})
        Assert.True(Sound And AutoMove)
        Registry.SetValue(RegPath, "xForm", "abc")
        Assert.Throws(Of InvalidCastException)(AddressOf CaricaImpostazioni)
    End Sub

    <Fact> Public Sub SettingsBoxesTakeDigitsAndBackspaceOnly()
        Fresh()
        Dim dialog = OpenSettings()
        Dim boxes = {dialog.txtClickTime, dialog.txtAutoMove, dialog.txtMargineX, dialog.txtMargineY}
        For Each box In boxes
            Run(Sub()
                    box.Text = ""
                    box.Focus()
                End Sub)
            ' With no window manager, the keys go to the window under the pointer.
            MoveTo(Centre(box))
            ' Types 7, a, ., -, 9 and 8: only the digits are kept, giving 798, and BackSpace
            ' leaves 79.
            Process.Start("xdotool", "type --delay 30 7a.-98").WaitForExit()
            Process.Start("xdotool", "key BackSpace").WaitForExit()
            Thread.Sleep(200)
        Next
        Dim texts = Run(Function() boxes.Select(Function(b) b.Text).ToArray())
        Run(Sub() dialog.Cancel_Button.PerformClick())
        Assert.Equal({"79", "79", "79", "79"}, texts)
    End Sub

    <Fact> Public Sub QuickMoveComesBackByItselfAfterAutoMoveTime()
        Fresh()
        Dim home = QuickMoveAway(True)
        ' AutoMoveTime 1 with AutoMove on brings the toolbar back within the 1.2 s wait, and Tag
        ' goes back to 0.
        Thread.Sleep(1200)
        Assert.Equal(home, Run(Function() Main.Location))
        Assert.Equal(0, Run(Function() Main.picVia.Tag))
    End Sub

End Class
