Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility
''' <summary>
''' Borderless topmost window cut to a hollow frame that tracks the window under the mouse. Timer2
''' polls every 100 ms: a left click picks the window to record, and Escape cancels.
''' </summary>
Friend Class Selector
	Inherits System.Windows.Forms.Form
    Private Structure RECT
        Dim Left_Renamed As Integer
        Dim Top_Renamed As Integer
        Dim Right_Renamed As Integer
        Dim Bottom_Renamed As Integer
    End Structure

    Private Structure PointAPI
        Dim X As Integer
        Dim Y As Integer
    End Structure

    Private Declare Function CombineRgn Lib "gdi32" (ByVal hDestRgn As Integer, ByVal hSrcRgn1 As Integer, ByVal hSrcRgn2 As Integer, ByVal nCombineMode As Integer) As Integer
    Const RGN_DIFF As Short = 4
    Private Declare Function CreateRectRgnIndirect Lib "gdi32" (ByRef lpRect As RECT) As Integer
    Private Declare Function DeleteObject Lib "gdi32" (ByVal hObject As Integer) As Integer
    Private Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As PointAPI) As Integer

    Private Declare Function GetWindowRect Lib "user32" (ByVal hWnd As Integer, ByRef lpRect As RECT) As Integer
    Private Declare Function SetWindowRgn Lib "user32" (ByVal hWnd As Integer, ByVal hRgn As Integer, ByVal bRedraw As Boolean) As Integer
    Private Declare Function WindowFromPoint Lib "user32" (ByVal xPoint As Integer, ByVal yPoint As Integer) As Integer
    Private Declare Function GetKeyState Lib "user32" (ByVal nVirtKey As Integer) As Short

    Public Declare Function SetWindowPos Lib "user32" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Boolean

    Dim Time1 As Integer, Time2 As Integer
    Dim SavedStatus As Integer, SavedStatus2 As Integer
    Const HWND_TOPMOST As Short = -1
    Const SWP_NOACTIVATE As Short = 16
    Const SWP_SHOWWINDOW As Short = 64
    Public Const SWP_NOSIZE As Integer = 1
    Public Const SWP_NOMOVE As Integer = 2
    Const MOUSEEVENTF_LEFTDOWN As Short = &H2S
    Const MOUSEEVENTF_LEFTUP As Short = &H4S
    Const MOUSEEVENTF_RIGHTDOWN As Short = &H8S
    Const MOUSEEVENTF_RIGHTUP As Short = &H10S
    Const MOUSEEVENTF_MIDDLEDOWN As Short = &H20S
    Const MOUSEEVENTF_MIDDLEUP As Short = &H40S

    ''' <summary>
    ''' Shapes this form into a frame SelectorSize pixels thick around the given screen rectangle.
    ''' Example: 100 by 50 with size 3 keeps (0,0)-(100,50) minus the inner (3,3)-(97,47).
    ''' </summary>
    Public Sub MontreCadre(ByRef Top_Renamed As Integer, ByRef Left_Renamed As Integer, ByRef Width_Renamed As Integer, ByRef Height_Renamed As Integer, Optional ByVal SelectorSize As Integer = 3)
        Dim rct As RECT
        Dim hr1 As Integer, hr2 As Integer
        ' Region coordinates are relative to this window's own corner, so the outer rectangle
        ' starts at 0,0 whatever Left and Top are.
        rct.Right_Renamed = Width_Renamed
        rct.Bottom_Renamed = Height_Renamed
        rct.Left_Renamed = 0
        rct.Top_Renamed = 0
        hr1 = CreateRectRgnIndirect(rct)
        'Agrandissement du Rect :
        rct.Left_Renamed = SelectorSize
        rct.Top_Renamed = SelectorSize
        rct.Right_Renamed = rct.Right_Renamed - SelectorSize
        rct.Bottom_Renamed = rct.Bottom_Renamed - SelectorSize
        ' When the area is thinner than two borders, the inner rectangle collapses to zero width
        ' or height, so the whole area stays filled instead of becoming an inverted rectangle.
        If rct.Right_Renamed < rct.Left_Renamed Then rct.Right_Renamed = rct.Left_Renamed
        If rct.Bottom_Renamed < rct.Top_Renamed Then rct.Bottom_Renamed = rct.Top_Renamed
        hr2 = CreateRectRgnIndirect(rct)
        CombineRgn(hr1, hr1, hr2, RGN_DIFF)
        ' Once set, the window's region is owned by the system, so it is deleted only on failure.
        If SetWindowRgn(Me.Handle.ToInt32(), hr1, True) = 0 Then DeleteObject(hr1)
        ' Topmost without activation, so the frame floats over the target without taking focus
        ' from it.
        SetWindowPos(Me.Handle.ToInt32(), HWND_TOPMOST, Left_Renamed, Top_Renamed, Width_Renamed, Height_Renamed, SWP_NOACTIVATE Or SWP_SHOWWINDOW)
        DeleteObject(hr2)
        RendreFormTjsVisible(Me)
    End Sub


    Private Sub Selector_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Starting from 1 means a first poll that already returns 1 is not seen as a change, so it
        ' counts as no click. Escape starts from its state now, so any change of it is a press.
        SavedStatus = 1
        SavedStatus2 = GetKeyState(Keys.Escape)

        'UPGRADE_WARNING: DateAndTime.Timer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADB-D8FE-4819-A36C-6DEDAF088CC7"'
        Time1 = DateAndTime.Timer

    End Sub

    ''' <summary>
    ''' Keeps corner markers 1, 2 and 3 on the right and bottom edges after a size change, while
    ''' marker 0 stays at 0,0.
    ''' </summary>
    Private Sub Selector_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        'UPGRADE_WARNING: Couldn't resolve default property of object _Shape1(1).Left. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        _Shape1_1.Left = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Me.Width) - Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(_Shape1_1.Width))
        'UPGRADE_WARNING: Couldn't resolve default property of object _Shape1(2).Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        _Shape1_2.Top = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(Me.Height) - Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(_Shape1_2.Height))
        'UPGRADE_WARNING: Couldn't resolve default property of object _Shape1(3).Left. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        _Shape1_3.Left = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(Me.Width) - Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(_Shape1_3.Width))
        'UPGRADE_WARNING: Couldn't resolve default property of object _Shape1(3).Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        _Shape1_3.Top = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(Me.Height) - Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(_Shape1_3.Height))
    End Sub

    ''' <summary>
    ''' Swaps between the light blue of the corner markers (OLE &amp;HFFC0C0 is RGB 192,192,255) and
    ''' red (&amp;HFF), so the frame blinks at the 800 ms interval.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        If ColorTranslator.ToOle(Me.BackColor) = &HFFC0C0 Then
            'UPGRADE_WARNING: System color/Palette values were resolved. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="3B203FD1-C962-47C6-8E8A-A8A3030B007A"'
            Me.BackColor = ColorTranslator.FromOle(&HFFS)
        Else
            'UPGRADE_WARNING: System color/Palette values were resolved. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="3B203FD1-C962-47C6-8E8A-A8A3030B007A"'
            Me.BackColor = ColorTranslator.FromOle(&HFFC0C0)
        End If
    End Sub

    ''' <summary>
    ''' Returns the deepest window under the cursor, which may be a child control or this frame
    ''' itself rather than a top-level window.
    ''' </summary>
    Public Function WindowFromMouse() As Integer
        Dim pt As PointAPI
        Dim FoundHwnd As Integer
        Call GetCursorPos(pt)
        FoundHwnd = WindowFromPoint(pt.X, pt.Y)
        WindowFromMouse = FoundHwnd
    End Function
    Dim TheHwnd As Integer
    Sub SelectWindow(ByVal TargethWnd As Integer, Optional ByVal SelectorSize As Integer = 4)
        ' Called on every tick. Skipping an unchanged target avoids reshaping and moving the frame
        ' ten times a second.
        If Me.Visible And TargethWnd = TheHwnd Then Exit Sub
        TheHwnd = TargethWnd
        Dim rct As RECT
        Dim hr1 As Integer, hr2 As Integer
        Dim WinRect As RECT

        ' GetWindowRect gives screen coordinates, so the position comes from WinRect and the size
        ' from its differences.
        GetWindowRect(TargethWnd, WinRect)
        rct.Right_Renamed = WinRect.Right_Renamed - WinRect.Left_Renamed
        rct.Bottom_Renamed = WinRect.Bottom_Renamed - WinRect.Top_Renamed
        rct.Left_Renamed = 0
        rct.Top_Renamed = 0
        hr1 = CreateRectRgnIndirect(rct)
        'Agrandissement du Rect :
        rct.Left_Renamed = SelectorSize
        rct.Top_Renamed = SelectorSize
        rct.Right_Renamed = rct.Right_Renamed - SelectorSize
        rct.Bottom_Renamed = rct.Bottom_Renamed - SelectorSize
        If rct.Right_Renamed < rct.Left_Renamed Then rct.Right_Renamed = rct.Left_Renamed
        If rct.Bottom_Renamed < rct.Top_Renamed Then rct.Bottom_Renamed = rct.Top_Renamed
        hr2 = CreateRectRgnIndirect(rct)
        CombineRgn(hr1, hr1, hr2, RGN_DIFF)
        If SetWindowRgn(Me.Handle.ToInt32(), hr1, True) = 0 Then DeleteObject(hr1)
        SetWindowPos(Me.Handle.ToInt32(), HWND_TOPMOST, WinRect.Left_Renamed, WinRect.Top_Renamed, WinRect.Right_Renamed - WinRect.Left_Renamed, WinRect.Bottom_Renamed - WinRect.Top_Renamed, SWP_NOACTIVATE Or SWP_SHOWWINDOW)
        DeleteObject(hr2)
    End Sub

    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
        ' This local hides the field of the same name, so the target remembered by SelectWindow is
        ' not changed here.
        Dim TheHwnd As Integer

        'UPGRADE_WARNING: DateAndTime.Timer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADB-D8FE-4819-A36C-6DEDAF088CC7"'
        Time2 = DateAndTime.Timer
        Call SelectWindow(WindowFromMouse())

        ' Both times are rounded to whole seconds, so clicks are ignored for somewhere between 1
        ' and 2 seconds after loading. The Timer goes back to 0 at midnight, hence the wrap.
        If (Time2 - Time1 + 86400) Mod 86400 < 2 Then Exit Sub ' Pour eviter les effets de bord
        ' UPGRADE_WARNING: GetKeyState has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        If GetKeyState(Keys.LButton) <> SavedStatus Then
            SavedStatus = GetKeyState(Keys.LButton)
            If SavedStatus = 1 Or SavedStatus = -128 Then
                TheHwnd = WindowFromMouse()
                System.Windows.Forms.Application.DoEvents()
                ' A click on the frame border finds this form, which cannot be recorded.
                If Me.Handle.ToInt32 <> TheHwnd Then

                    ' Polling stops first, because a later SelectWindow would show the frame
                    ' again.
                    Timer2.Enabled = False
                    Dim RectTop As New Selector.RECT
                    Call GetWindowRect(TheHwnd, RectTop)
                    ' The frame is hidden and pending messages processed before the rectangle is
                    ' read and capture starts.
                    Me.Visible = False
                    System.Windows.Forms.Application.DoEvents()
                    Dim RectBottom As New Selector.RECT
                    Call GetWindowRect(TheHwnd, RectBottom)
                    ' Screen rectangle to left, top, width, height: (100,50)-(740,530) gives 100,
                    ' 50, 640, 480.
                    If main.StartCapture(TheHwnd, RectBottom.Left_Renamed, RectBottom.Top_Renamed, RectBottom.Right_Renamed - RectBottom.Left_Renamed, RectBottom.Bottom_Renamed - RectBottom.Top_Renamed) <> False Then
                        Call main.showNotifyinfo()
                    Else
                        MsgBox("Error: Can't record with this configuration. Try another settings.", MsgBoxStyle.Information, "Free Screen To Video")
                        ' Every path that does not start recording shows the main window again.
                        main.Visible = True
                    End If
                Else
                    MsgBox("Error: Can't record this part of the screen.", MsgBoxStyle.Information, "Free Screen To Video")
                    main.Visible = True
                End If
                Me.Close()
            End If
        End If

        ' UPGRADE_WARNING: GetKeyState has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        If GetKeyState(Keys.Escape) <> SavedStatus2 Then
            ' Each press flips the toggle bit, so any change from the state at loading is a press,
            ' and it cancels.
            SavedStatus2 = GetKeyState(Keys.Escape)
            main.Visible = True
            Me.Close()
        End If
    End Sub
End Class
