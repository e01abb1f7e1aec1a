' Stand-in for DirectX 8 for Visual Basic's DirectInput (DxVBLibA), a Windows COM library that
' can't be had here. It holds only the members that modMain calls, and reads the mouse's movement
' from the real pointer position (Cursor.Position), so a move made by the user or by xdotool counts.

Namespace DxVBLibA

    Public Enum CONST_DICOMMONDATAFORMATS
        DIFORMAT_MOUSE = 2
    End Enum

    <Flags()> Public Enum CONST_DISCLFLAGS
        DISCL_NONEXCLUSIVE = 2
        DISCL_BACKGROUND = 8
    End Enum

    ''' <summary>lX and lY are the movement since the previous read, as DirectInput gives it.</summary>
    Public Structure DIMOUSESTATE
        Public lX As Integer
        Public lY As Integer
    End Structure

    Public Interface DirectX8
        Function DirectInputCreate() As DirectInput8
    End Interface

    Public Class DirectX8Class
        Implements DirectX8

        Public Function DirectInputCreate() As DirectInput8 Implements DirectX8.DirectInputCreate
            Return New DirectInput8()
        End Function
    End Class

    Public Class DirectInput8
        Public Function CreateDevice(ByVal guid As String) As DirectInputDevice8
            Return New DirectInputDevice8()
        End Function
    End Class

    Public Class DirectInputDevice8
        Private last As Point

        Public Sub SetCommonDataFormat(ByVal format As CONST_DICOMMONDATAFORMATS)
        End Sub

        Public Sub SetCooperativeLevel(ByVal hwnd As Integer, ByVal flags As CONST_DISCLFLAGS)
        End Sub

        Public Sub Acquire()
            last = Cursor.Position
        End Sub

        ''' <summary>Fills lX and lY with the pointer's movement since the previous read.</summary>
        Public Sub GetDeviceStateMouse(ByRef state As DIMOUSESTATE)
            Dim now As Point = Cursor.Position
            state.lX = now.X - last.X
            state.lY = now.Y - last.Y
            last = now
        End Sub
    End Class

End Namespace
