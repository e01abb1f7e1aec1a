Imports System.Threading
Imports NoClick_2._0b03.My

Public Class JobTests

    <Fact> Public Sub StartShowsSplashThenToolbarWithSavedSettings()
        Start()
        Assert.Equal("NoClick", Splash.ApplicationTitle.Text)
        Assert.Equal("Versione 2.00", Splash.Version.Text)
        Dim area = Screen.PrimaryScreen.WorkingArea
        ' xForm past the right edge is clamped, a negative yForm centres, ClickTime is read.
        Assert.Equal(New Long() {area.Width - 270, CLng((area.Height - 51) / 2), 4}, AtStart)
    End Sub

    <Fact> Public Sub RestAfterMoveClicksLeftOnce()
        Fresh()
        MoveTo(InTarget(10, 10))
        MoveTo(InTarget(30, 20))
        Thread.Sleep(800)
        Assert.Equal("down Left1 30,20 | up Left 30,20", Seen())
        Assert.Equal("Attivo", Run(Function() Main.lblInfo.Text))
    End Sub

End Class
