''' <summary>
''' Sends mouse clicks for the user once the pointer stops moving. tmrMove polls relative motion
''' from topoX and zeroes Tempo on any motion, while tmrMain counts Tempo up to ClickTime, so the
''' action picked in Stato fires only after a still period. Buttons set Stato to a click kind and
''' start tmrMain, and multi-step kinds (selection, drag) advance Stato themselves between still
''' periods. Hover handlers take lblInfo over by clearing ShowInfo and hand it back to the StatoInfo
''' text on leave. xForm/yForm and xFormMove/yFormMove hold two window positions that picVia swaps
''' between.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Gap between the window's top-left and the pointer, captured when the left button goes down
    ''' on lblInfo and reapplied on every move while dragging.
    ''' </summary>
    Dim mouseOffset As Point
    ''' <summary>
    ''' True only between a left MouseDown and MouseUp on lblInfo, and gates lblInfo_MouseMove so
    ''' plain hovering never moves the window.
    ''' </summary>
    Dim isMouseDown As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' MouseDown is wired here, while the other lblInfo events use Handles clauses, so
        ' lblInfo_MouseDown has no Handles clause of its own.
        AddHandler lblInfo.MouseDown, AddressOf lblInfo_MouseDown
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Insets PanelMain by 2 pixels on every side, which is why 4 comes off the height and
        ' width.
        Me.PanelMain.Top = 2
        Me.PanelMain.Left = 2
        Me.PanelMain.Height = Me.Height - 4
        Me.PanelMain.Width = Me.Width - 4
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim ax As Integer = My.Computer.Screen.WorkingArea.Width
        Dim ay As Integer = My.Computer.Screen.WorkingArea.Height

        ' The width is fixed before clamping, so the limits below use the final width.
        Me.Width = 270

        ' Keeps the saved position inside the working area. With ax = 1920 and a width of 270, any
        ' xForm past 1650 becomes 1650.
        If xForm > (ax - Me.Width) Then xForm = ax - Me.Width
        If yForm > (ay - Me.Height) Then yForm = ay - Me.Height

        ' A negative saved coordinate means centre the window on that axis, so xForm = -1 with ax
        ' = 1920 gives (1920 - 270) / 2 = 825.
        If xForm < 0 Then xForm = (ax - Me.Width) / 2
        If yForm < 0 Then yForm = (ay - Me.Height) / 2

        Me.Left = xForm
        Me.Top = yForm

        ' Start and Stop share one spot, which is why JustStop is needed after Stop shows Start
        ' under the pointer.
        Me.cmdStop.Left = Me.cmdStart.Left

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears both objects before saving, and End then stops the whole application rather than
        ' just this form.
        DI = Nothing
        topoX = Nothing
        SalvaImpostazioni()
        End
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs with the form handle before settings are loaded, so the position read by
        ' frmMain_Shown comes from CaricaImpostazioni.
        creaMouse(Me.Handle)
        ImpostaVariabili()
        CaricaImpostazioni()
        Reset()
        Me.Show()
    End Sub

    Private Sub tmrMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMain.Tick
        ' Tempo counts ticks since the last motion seen by tmrMove, and the wrap at 3000 back to
        ' 100 keeps it bounded during long still periods.
        Tempo += 1
        If Tempo >= 3000 Then Tempo = 100

        ' Nothing fires until the pointer has been still for ClickTime ticks, because tmrMove sets
        ' Tempo back to 0 on any motion.
        If Tempo >= ClickTime Then
            Select Case Stato
                Case 0  '// Nessuna Azione
                    ' With no action chosen the timer stops itself; tmrMove turns it back on only
                    ' when Stato is nonzero.
                    tmrMain.Enabled = False
                Case 1  '// Is Click
                    mouse_event(MOUSEEVENTF_LEFTDOWN Or MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
                    mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
                    If Sound Then System.Media.SystemSounds.Beep.Play()
                    Reset()
                Case 2  '// Is Dx
                    mouse_event(MOUSEEVENTF_RIGHTDOWN, 0, 0, 0, 0)
                    mouse_event(MOUSEEVENTF_RIGHTUP, 0, 0, 0, 0)
                    If Sound Then System.Media.SystemSounds.Beep.Play()
                    Reset()
                Case 3  '// Is Dclick
                    mouse_event(MOUSEEVENTF_LEFTDOWN, 0, 0, 0, 0)
                    mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
                    mouse_event(MOUSEEVENTF_LEFTDOWN, 0, 0, 0, 0)
                    mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
                    If Sound Then System.Media.SystemSounds.Beep.Play()
                    Reset()
                ' Selection takes three still periods: a click, then a press in state 5, then a
                ' release in state 6. The timer stays on and Tempo goes back to 0, so each step
                ' waits a further ClickTime ticks.
                Case 4  '// Is Selection
                    mouse_event(MOUSEEVENTF_LEFTDOWN Or MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
                    mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
                    If Sound Then System.Media.SystemSounds.Beep.Play()
                    Stato = 5
                    Tempo = 0
                Case 5
                    mouse_event(MOUSEEVENTF_LEFTDOWN, 0, 0, 0, 0)
                    If Sound Then System.Media.SystemSounds.Beep.Play()
                    Stato = 6
                    Tempo = 0
                Case 6
                    mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
                    If Sound Then System.Media.SystemSounds.Beep.Play()
                    Reset()
                ' Like state 4, but the timer is switched off, so the press in state 5 waits until
                ' the pointer moves and then stops again.
                Case 7
                    mouse_event(MOUSEEVENTF_LEFTDOWN Or MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
                    mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
                    If Sound Then System.Media.SystemSounds.Beep.Play()
                    tmrMain.Enabled = False
                    Stato = 5
                    Tempo = 0
                ' Press now, then release in state 6 only after motion restarts tmrMain and the
                ' pointer rests again.
                Case 8  '// Selection Down
                    mouse_event(MOUSEEVENTF_LEFTDOWN, 0, 0, 0, 0)
                    If Sound Then System.Media.SystemSounds.Beep.Play()
                    tmrMain.Enabled = False
                    Stato = 6
                    Tempo = 0
                Case 9  '// Selection Up
                    mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
                    If Sound Then System.Media.SystemSounds.Beep.Play()
                    Reset()
                Case 10 '// Drag Down
                    mouse_event(MOUSEEVENTF_LEFTDOWN, 0, 0, 0, 0)
                    If Sound Then System.Media.SystemSounds.Beep.Play()
                    tmrMain.Enabled = False
                    Stato = 11
                    Tempo = 0
                Case 11 '// Drag Up
                    mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
                    If Sound Then System.Media.SystemSounds.Beep.Play()
                    Reset()
            End Select
        End If

        ' Hover hints clear ShowInfo, so this refresh never overwrites a hint while the pointer is
        ' over a control.
        If ShowInfo Then lblInfo.Text = StatoInfo(Stato)
    End Sub

    Private Sub tmrMove_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMove.Tick
        ' Reads relative movement since the last poll; lX and lY are deltas, not screen
        ' coordinates.
        topoX.GetDeviceStateMouse(mouseX)

        If mouseX.lX <> 0 Or mouseX.lY <> 0 Then
            Tempo = 0
            ' Motion restarts the click countdown, which is how states 7, 8 and 10 resume after
            ' switching tmrMain off.
            If Stato <> 0 Then tmrMain.Enabled = True
        End If

        ' Lets pending window messages run between polls.
        Application.DoEvents()
    End Sub

    Private Sub cmdDx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDx.Click
        cmdStart.Visible = False
        cmdStop.Visible = True
        Stato = 2
        tmrMain.Enabled = True
    End Sub

    Private Sub cmdDx_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDx.MouseHover
        ' Hover hints take the label by clearing ShowInfo, and the matching MouseLeave restores
        ' the state text and sets it back.
        ShowInfo = False
        lblInfo.Text = "Tasto destro"
    End Sub

    Private Sub cmdDx_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDx.MouseLeave
        lblInfo.Text = StatoInfo(Stato)
        ShowInfo = True
    End Sub

    Private Sub cmdDoppio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoppio.Click
        cmdStart.Visible = False
        cmdStop.Visible = True
        Stato = 3
        tmrMain.Enabled = True
    End Sub

    Private Sub cmdDoppio_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDoppio.MouseHover
        ShowInfo = False
        lblInfo.Text = "Doppio click"
    End Sub

    Private Sub cmdDoppio_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDoppio.MouseLeave
        lblInfo.Text = StatoInfo(Stato)
        ShowInfo = True
    End Sub

    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmdStart.Visible = False
        cmdStop.Visible = True
        Stato = 4
        tmrMain.Enabled = True
    End Sub

    Private Sub cmdMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMove.Click
        cmdStart.Visible = False
        cmdStop.Visible = True
        Stato = 7
        tmrMain.Enabled = True
    End Sub

    Private Sub cmdMove_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMove.MouseHover
        ShowInfo = False
        lblInfo.Text = "Sposta / Seleziona"
    End Sub

    Private Sub cmdMove_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMove.MouseLeave
        lblInfo.Text = StatoInfo(Stato)
        ShowInfo = True
    End Sub

    Private Sub cmdStart_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStart.MouseEnter
        ' After Stop, Start appears under the pointer, and JustStop keeps the dwell countdown from
        ' rearming until the pointer has left once.
        If Not JustStop Then
            TempoButton = 0
            tmrButton.Enabled = True
        End If
    End Sub

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        ' A direct click clears the armed flag so the next MouseLeave does not click again through
        ' PerformClick.
        AttivaStart = False
        cmdStart.Visible = False
        cmdStop.Visible = True
        Stato = 1
        tmrMain.Enabled = True

    End Sub

    Private Sub cmdStart_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStart.MouseLeave
        ' Mono raises a stray leave right after the pause, with the pointer still on the button:
        ' it counts for nothing.
        If cmdStart.ClientRectangle.Contains(cmdStart.PointToClient(MousePosition)) Then Exit Sub
        lblInfo.Text = StatoInfo(Stato)
        ShowInfo = True
        tmrButton.Enabled = False
        ' Starting by dwelling works in two steps: tmrButton arms AttivaStart after 10 ticks on
        ' the button, and moving off the button then performs the click.
        If AttivaStart Then cmdStart.PerformClick()
        ' Any real leave clears JustStop, so the next entry can start the dwell countdown again.
        JustStop = False
    End Sub

    Private Sub cmdStart_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.MouseHover
        ShowInfo = False
        If Not JustStop Then lblInfo.Text = "Rimani fermo sul pulsante per avviare NoClick"
    End Sub

    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        cmdStart.Visible = True
        cmdStop.Visible = False
        ' State 0 is shown at once, because tmrMain stops here and would not refresh the label.
        Stato = 0
        lblInfo.Text = StatoInfo(0)
        tmrMain.Enabled = False
        AttivaStart = False
        ' Blocks the dwell start that would otherwise begin with the pointer still resting where
        ' Stop was.
        JustStop = True

    End Sub

    Private Sub cmdStop_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.MouseHover
        ShowInfo = False
        lblInfo.Text = "Pausa"
    End Sub

    Private Sub cmdStop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStop.MouseLeave
        lblInfo.Text = StatoInfo(Stato)
        ShowInfo = True
    End Sub

    Private Sub tmrButton_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrButton.Tick
        TempoButton += 1

        ' After 10 ticks the dwell is armed and the timer stops, so AttivaStart stays set until
        ' MouseLeave or a click uses it.
        If TempoButton >= 10 Then
            tmrButton.Enabled = False
            AttivaStart = True
            lblInfo.Text = "Spostare il mouse per avviare NoClick"
        End If
    End Sub

    Private Sub cmdOpzioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpzioni.Click
        frmSettings.ShowDialog()
    End Sub

    Private Sub cmdOpzioni_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpzioni.MouseHover
        ShowInfo = False
        lblInfo.Text = "Opzioni"
    End Sub

    Private Sub cmdOpzioni_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOpzioni.MouseLeave
        lblInfo.Text = StatoInfo(Stato)
        ShowInfo = True
    End Sub

    Private Sub tmrAutoMove_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAutoMove.Tick
        AutoMoveTimer += 1

        ' Equality, not >=, so the return fires exactly once; picVia_Click resets AutoMoveTimer to
        ' 0 each time it arms this timer.
        If AutoMoveTimer = AutoMoveTime Then
            ' Unlike the manual return in picVia_Click, this one does not store the current spot
            ' in xFormMove, so the next move uses the old stored spot.
            Me.Left = xForm
            Me.Top = yForm
            picVia.Tag = 0
            picVia.Image = My.Resources.frecciaDown
            tmrAutoMove.Enabled = False
        End If
    End Sub

    Private Sub picVia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picVia.Click
        ' Tag 0 marks the normal position and 1 the moved one, and the hover and leave handlers
        ' pick their arrow images from it.
        If picVia.Tag = 0 Then
            'PASSAGGIO DALLA POSIZIONE NORMALE A QUELLA MOBILE
            xForm = Me.Left
            yForm = Me.Top
            Me.Top = yFormMove
            Me.Left = xFormMove
            picVia.Tag = 1
            picVia.Image = My.Resources.frecciaUp
            If AutoMove Then
                AutoMoveTimer = 0
                tmrAutoMove.Enabled = True
            End If
        Else
            'PASSAGGIO DALLA POSIZIONE MOBILE A QUELLA NORMALE
            xFormMove = Me.Left
            yFormMove = Me.Top
            Me.Left = xForm
            Me.Top = yForm
            picVia.Tag = 0
            picVia.Image = My.Resources.frecciaDown
            tmrAutoMove.Enabled = False
        End If
    End Sub

    Private Sub picVia_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picVia.MouseHover
        If picVia.Tag = 0 Then
            picVia.Image = My.Resources.frecciaDownHover
            lblInfo.Text = "Sposta rapidamente NoClick"
        Else
            picVia.Image = My.Resources.frecciaUpHover
            lblInfo.Text = "Riporta NoClick nella posizione iniziale"
        End If
        ShowInfo = False
    End Sub

    Private Sub picVia_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picVia.MouseLeave
        If picVia.Tag = 0 Then
            picVia.Image = My.Resources.frecciaDown
        Else
            picVia.Image = My.Resources.frecciaUp
        End If
        lblInfo.Text = StatoInfo(Stato)
        ShowInfo = True
    End Sub

    Private Sub picEnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEnd.Click
        Me.Close()
    End Sub

    Private Sub picEnd_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEnd.MouseHover
        picEnd.Image = My.Resources.xhover
        ShowInfo = False
        lblInfo.Text = "Chiudi NoClick"
    End Sub

    Private Sub picEnd_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEnd.MouseLeave
        picEnd.Image = My.Resources.x
        lblInfo.Text = StatoInfo(Stato)
        ShowInfo = True

    End Sub

    Private Sub picInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picInfo.Click
        ' Opens the link with the system's default handler, and any failure there only shows a
        ' message.
        Try
            System.Diagnostics.Process.Start("http://noclick.example")
        Catch ex As Exception
            MessageBox.Show("Impossibile accedere al sito http://noclick.example")
        End Try
    End Sub

    Private Sub picInfo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picInfo.MouseHover
        picInfo.Image = My.Resources.ihover
        ShowInfo = False
        lblInfo.Text = "Informazioni"
    End Sub

    Private Sub picInfo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picInfo.MouseLeave
        picInfo.Image = My.Resources.i
        lblInfo.Text = StatoInfo(Stato)
        ShowInfo = True
    End Sub

    Private Sub picHelp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHelp.MouseHover
        picHelp.Image = My.Resources.helphover
        ShowInfo = False
        lblInfo.Text = "Help"
    End Sub

    Private Sub picHelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHelp.MouseLeave
        picHelp.Image = My.Resources.help
        lblInfo.Text = StatoInfo(Stato)
        ShowInfo = True
    End Sub

    Private Sub lblInfo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblInfo.MouseEnter
        ' Resting on the label arms state 10. After the next still period the left button is
        ' pressed, and state 11 releases it after the following one. A pause (state 0) stays.
        If Stato <> 0 Then Stato = 10
    End Sub
    Private Sub lblInfo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblInfo.MouseLeave
        ' Leaving the label sets left click mode, whatever mode was active before, unless paused.
        If Stato <> 0 Then Stato = 1
    End Sub
    Private Sub lblInfo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The offset keeps the window where it is relative to the pointer; it takes off the 28
        ' that lblInfo_MouseMove adds.
        If (e.Button = System.Windows.Forms.MouseButtons.Left) Then
            ' Example: the window at (100, 50) and the pointer at (150, 60) give an offset of
            ' (-50, -38).
            mouseOffset = New Point(Me.Left - MousePosition.X, Me.Top - MousePosition.Y - 28)
            isMouseDown = True
        End If
    End Sub
    Private Sub lblInfo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblInfo.MouseMove
        If (isMouseDown = True) Then
            Dim currentPosition As Point = MousePosition
            ' Continuing the example, a pointer at (160, 70) puts the window at (110, 60), ten
            ' pixels down and right, matching the pointer's own move.
            currentPosition.Offset(mouseOffset.X, mouseOffset.Y + 28)
            Me.Location = currentPosition
        End If
    End Sub
    Private Sub lblInfo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblInfo.MouseUp
        If (e.Button = System.Windows.Forms.MouseButtons.Left) Then
            ' Ends the drag only for the left button, the same one that started it in
            ' lblInfo_MouseDown.
            isMouseDown = False
        End If
    End Sub

    Private Sub picHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
