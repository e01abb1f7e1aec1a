' Holds the program's shared state and its low-level mouse handling: settings with defaults,
' storing them in the per-user registry, and a DirectInput polling loop. ImpostaVariabili must run
' before CaricaImpostazioni, or the defaults would overwrite the stored values. creaMouse must run
' before MainLoop, because the loop reads through topoX. MainLoop zeroes the idle counter Tempo
' whenever the mouse moves and turns frmMain's timer on unless Stato is 0. Reset and
' SalvaImpostazioni read and write frmMain directly.
Option Explicit On

Imports System.Math
Imports System.Runtime.InteropServices


Module modMain

    ''' <summary>
    ''' Win32 call that synthesizes mouse input. dwFlags takes the MOUSEEVENTF_ values below
    ''' combined with Or. dx and dy are absolute coordinates only when MOUSEEVENTF_ABSOLUTE is
    ''' included, and relative motion otherwise.
    ''' </summary>
    Public Declare Sub mouse_event Lib "user32" (ByVal dwFlags As Int32, ByVal dx As Int32, ByVal dy As Int32, ByVal cButtons As Int32, ByVal dwExtraInfo As Int32)
    ''' <summary>
    ''' Created when the module is first used; creaMouse builds the DirectInput object from it.
    ''' </summary>
    Public dx As DxVBLibA.DirectX8 = New DxVBLibA.DirectX8Class
    Public DI As DxVBLibA.DirectInput8
    Public topoX As DxVBLibA.DirectInputDevice8
    ''' <summary>
    ''' Refilled by each GetDeviceStateMouse call. lX and lY hold the movement since the previous
    ''' poll, not a screen position.
    ''' </summary>
    Public mouseX As DxVBLibA.DIMOUSESTATE
    Public Const MOUSEEVENTF_LEFTDOWN = &H2
    Public Const MOUSEEVENTF_LEFTUP = &H4
    Public Const MOUSEEVENTF_MIDDLEDOWN = &H20
    Public Const MOUSEEVENTF_MIDDLEUP = &H40
    Public Const MOUSEEVENTF_RIGHTDOWN = &H8
    Public Const MOUSEEVENTF_RIGHTUP = &H10
    Public Const MOUSEEVENTF_ABSOLUTE = &H8000
    Public FormText As String
    Public cmdOperante As Integer
    Public Tempo As Integer
    Public AttivaStart As Boolean
    Public JustStop As Boolean
    Public ShowInfo As Boolean
    Public ClickTime As Integer
    Public TempoButton As Integer
    Public xForm As Long
    Public yForm As Long
    Public xFormMove As Long
    Public yFormMove As Long
    Public Sound As Boolean
    Public AutoMove As Boolean
    Public AutoMoveTime As Integer
    Public AutoMoveTimer As Integer
    Public Email As String
    Public User As String
    Public WebSite As String
    Public StartWithWin As Boolean
    Public Const RegPath As String = "HKEY_CURRENT_USER\Software\NoClick"

    ''' <summary>
    ''' Status texts indexed by Stato, twelve entries from 0 to 11. Reset sets Stato to 1, whose
    ''' text matches the label it writes, and MainLoop treats Stato 0, the paused entry, specially.
    ''' </summary>
    Public StatoInfo(11) As String
    Public Stato As Integer

    Public Sub ImpostaVariabili()
        Tempo = 0
        AttivaStart = False
        JustStop = False
        ShowInfo = True
        FormText = "Pinco"
        yForm = 0
        xForm = 0
        xFormMove = 100
        yFormMove = 300
        AutoMove = True
        AutoMoveTime = 10
        ClickTime = 10
        Sound = True
        WebSite = "http://www.noclick.example"
        Email = "info@noclick.example"
        StatoInfo(0) = "Programma in pausa"
        StatoInfo(1) = "Attivo"
        StatoInfo(2) = "Tasto Destro Attivo"
        StatoInfo(3) = "Doppio click Attivo"
        StatoInfo(4) = "Selezionare il form su cui lavorare"
        StatoInfo(5) = "Posizionarsi sul punto di INIZIO della selezione"
        StatoInfo(6) = "Posizionarsi sul punto di FINE della selezione"
        StatoInfo(7) = "Selezionare il form su cui lavorare"
        StatoInfo(8) = "Posizionarsi sull'oggetto da spostare"
        StatoInfo(9) = "Posizionarsi sulla posizione finale dello spostamento"
        StatoInfo(10) = "Rimani fermo qui per spostare NoClick"
        StatoInfo(11) = "Spostare NoClick"
    End Sub

    ''' <summary>
    ''' Each value found replaces its default, while a missing value leaves the default untouched. A
    ''' stored string that CLng, CInt or CBool cannot convert throws InvalidCastException and stops
    ''' the remaining reads.
    ''' </summary>
    Public Sub CaricaImpostazioni()
        Dim val As String
        val = My.Computer.Registry.GetValue(RegPath, "yForm", Nothing)
        If Not val Is Nothing Then yForm = CLng(val)
        val = My.Computer.Registry.GetValue(RegPath, "xForm", Nothing)
        If Not val Is Nothing Then xForm = CLng(val)
        val = My.Computer.Registry.GetValue(RegPath, "ClickTime", Nothing)
        If Not val Is Nothing Then ClickTime = CInt(val)
        val = My.Computer.Registry.GetValue(RegPath, "xFormMove", Nothing)
        If Not val Is Nothing Then xFormMove = CLng(val)
        val = My.Computer.Registry.GetValue(RegPath, "yFormMove", Nothing)
        If Not val Is Nothing Then yFormMove = CLng(val)
        val = My.Computer.Registry.GetValue(RegPath, "AutoMoveTime", Nothing)
        If Not val Is Nothing Then AutoMoveTime = CInt(val)
        val = My.Computer.Registry.GetValue(RegPath, "AutoMove", Nothing)
        If Not val Is Nothing Then AutoMove = CBool(val)
        val = My.Computer.Registry.GetValue(RegPath, "Sound", Nothing)
        If Not val Is Nothing Then Sound = CBool(val)
        val = My.Computer.Registry.GetValue(RegPath, "Email", Nothing)
        If Not val Is Nothing Then
            Email = val
        End If
        val = My.Computer.Registry.GetValue(RegPath, "WebSite", Nothing)
        If Not val Is Nothing Then
            WebSite = val
        End If
    End Sub

    Public Sub SalvaImpostazioni()
        ' Captures the form's current position first, so the stored xForm and yForm reflect where
        ' the window is now rather than where it was loaded.
        xForm = frmMain.Left
        yForm = frmMain.Top
        With My.Computer.Registry
            .SetValue(RegPath, "yForm", yForm)
            .SetValue(RegPath, "xForm", xForm)
            .SetValue(RegPath, "ClickTime", ClickTime)
            .SetValue(RegPath, "xFormMove", xFormMove)
            .SetValue(RegPath, "yFormMove", yFormMove)
            .SetValue(RegPath, "AutoMoveTime", AutoMoveTime)
            .SetValue(RegPath, "AutoMove", AutoMove)
            .SetValue(RegPath, "Sound", Sound)
            .SetValue(RegPath, "Email", Email)
            .SetValue(RegPath, "WebSite", WebSite)
        End With
    End Sub

    ''' <summary>
    ''' Returns to the active state: the idle count is cleared and the timer stays off until
    ''' MainLoop sees the next movement.
    ''' </summary>
    Public Sub Reset()
        Tempo = 0
        Stato = 1
        ShowInfo = True
        frmMain.tmrMain.Enabled = False
        frmMain.lblInfo.Text = "Attivo"
    End Sub

    ''' <summary>
    ''' Polls the mouse on every pass. For example, lX 3 and lY 0 set Tempo to 0 and enable the
    ''' timer when Stato is 1; both 0 change nothing.
    ''' </summary>
    Public Sub MainLoop()
        Do
            topoX.GetDeviceStateMouse(mouseX)
            If (mouseX.lX <> 0) Or (mouseX.lY <> 0) Then
                Tempo = 0
                If Stato <> 0 Then frmMain.tmrMain.Enabled = True
            End If
            ' DoEvents lets frmMain's timer ticks and UI events run on this same thread; without
            ' it, the form would stop responding.
            Application.DoEvents()
        Loop
    End Sub

    Public Sub creaMouse(ByVal Fhwnd As Long)
        DI = dx.DirectInputCreate
        ' The string "guid_SysMouse" selects the system mouse, which combines all attached mice.
        topoX = DI.CreateDevice("guid_SysMouse")
        topoX.SetCommonDataFormat(DxVBLibA.CONST_DICOMMONDATAFORMATS.DIFORMAT_MOUSE)
        ' Background mode reads movement even while another window has focus, and non-exclusive
        ' mode leaves the mouse usable by other programs.
        topoX.SetCooperativeLevel(CInt(Fhwnd), DxVBLibA.CONST_DISCLFLAGS.DISCL_BACKGROUND Or DxVBLibA.CONST_DISCLFLAGS.DISCL_NONEXCLUSIVE)
        ' Acquire must succeed before GetDeviceStateMouse can return state.
        topoX.Acquire()
    End Sub

End Module
