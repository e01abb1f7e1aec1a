' Starts NoClick once for all the tests as its own start does (My.Application: the splash
' screen, then frmMain), on a thread of its own, and runs the tests' steps on that thread.
Friend Module App
    Public Main As frmMain
    Public Splash As SplashScreen
    Public AtStart As Long()
    ' A window of the tests' own, where the clicks land: each press and release is noted.
    Public Target As Form
    Public Events As New List(Of String)
    Public ReadOnly Neutral As New Point(20, 1000)

    Sub Start()
        If Main IsNot Nothing Then Return
        Registry.SetValue(RegPath, "xForm", 100000)
        Registry.SetValue(RegPath, "yForm", -1)
        Registry.SetValue(RegPath, "ClickTime", 4)
        Dim ui As New Thread(Sub() MyProject.Application.Run(New String() {}))
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        ' The toolbar is shown once the splash screen has gone.
        WaitFor(Function()
                    If Splash Is Nothing Then Splash = Application.OpenForms.OfType(Of SplashScreen).FirstOrDefault()
                    Main = Application.OpenForms.OfType(Of frmMain).FirstOrDefault()
                    Return Main IsNot Nothing AndAlso Main.Visible AndAlso Splash IsNot Nothing AndAlso Not Splash.Visible
                End Function)
        Thread.Sleep(500)
        AtStart = Run(Function() New Long() {Main.Left, Main.Top, ClickTime})
        Run(Sub()
                Target = New Form With {.StartPosition = FormStartPosition.Manual, .Bounds = New Rectangle(200, 200, 400, 300)}
                AddHandler Target.MouseDown, Sub(s, e) Events.Add(String.Format("down {0}{1} {2},{3}", e.Button, e.Clicks, e.X, e.Y))
                AddHandler Target.MouseUp, Sub(s, e) Events.Add(String.Format("up {0} {1},{2}", e.Button, e.X, e.Y))
                Target.Show()
            End Sub)
    End Sub

    ' Each test starts from here: the toolbar in view, the pointer out of the way, state 1 and
    ' a short rest.
    Sub Fresh()
        Start()
        MoveTo(Neutral)
        Run(Sub()
                Main.Location = New Point(700, 600)
                modMain.Reset()
                ClickTime = 3
                Events.Clear()
            End Sub)
    End Sub

    Function Run(Of T)(ByVal f As Func(Of T)) As T
        Return Main.Invoke(f)
    End Function

    Sub Run(ByVal a As Action)
        Main.Invoke(a)
    End Sub

    ' The pointer goes to p as a user's move takes it there (xdotool's motion, which raises
    ' MouseEnter where a warp doesn't); tmrMove sees it within 50 ms.
    Sub MoveTo(ByVal p As Point)
        Process.Start("xdotool", String.Format("mousemove {0} {1}", p.X, p.Y)).WaitForExit()
        Thread.Sleep(150)
    End Sub

    Function Centre(ByVal c As Control) As Point
        Return Run(Function() c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2)))
    End Function

    ' A point of the target window, x and y from its client area's corner.
    Function InTarget(ByVal x As Integer, ByVal y As Integer) As Point
        Return Run(Function() Target.PointToScreen(New Point(x, y)))
    End Function

    ' cmdOpzioni opens the dialog modally, so the click is posted and the dialog waited for. A
    ' dialog closed just before leaves its modal loop only at a later message: that comes first.
    Function OpenSettings() As frmSettings
        Dim dialog = Run(Function() MyProject.Forms.frmSettings)
        WaitFor(Function() Not Run(Function() dialog.Modal))
        Main.BeginInvoke(New Action(Sub() Main.cmdOpzioni.PerformClick()))
        WaitFor(Function() Run(Function() dialog.Visible))
        Return dialog
    End Function

    ' Sets the quick-move margins to (700, 40), with or without the return after a second, and
    ' rests on the arrow, which clicks it: the toolbar goes there. Gives the place it left.
    Function QuickMoveAway(ByVal comesBack As Boolean) As Point
        Run(Sub()
                xFormMove = 700
                yFormMove = 40
                AutoMove = comesBack
                AutoMoveTime = 1
            End Sub)
        Dim home = Run(Function() Main.Location)
        MoveTo(Centre(Main.picVia))
        Thread.Sleep(800)
        Assert.Equal(New Point(700, 40), Run(Function() Main.Location))
        Return home
    End Function

    ' Waits at most 20 s, so that a broken job fails the test instead of stopping the run.
    Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit = Date.Now.AddSeconds(20)
        Do Until condition()
            Assert.True(Date.Now < limit, "Waited in vain")
            Thread.Sleep(50)
        Loop
    End Sub

    ' The pointer moves to (x, y) of the target window and rests there: what the target saw.
    Function RestAt(ByVal x As Integer, ByVal y As Integer, Optional ByVal ms As Integer = 800) As String
        MoveTo(InTarget(x, y))
        Thread.Sleep(ms)
        Return Seen()
    End Function

    Function Seen() As String
        Return Run(Function() String.Join(" | ", Events))
    End Function
End Module
