Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class ShowRegion
	Inherits System.Windows.Forms.Form
	Private Structure PointAPI
		Dim X As Integer
		Dim Y As Integer
	End Structure

	''' <summary>
	''' Field order must stay left, top, right, bottom, because the structure is passed by reference
	''' to gdi32 and read in that layout.
	''' </summary>
	Private Structure RECT
		Dim Left_Renamed As Integer
		Dim Top_Renamed As Integer
		Dim Right_Renamed As Integer
		Dim Bottom_Renamed As Integer
	End Structure

	Private Declare Function CombineRgn Lib "gdi32" (ByVal hDestRgn As Integer, ByVal hSrcRgn1 As Integer, ByVal hSrcRgn2 As Integer, ByVal nCombineMode As Integer) As Integer
	Private Declare Function CreateRectRgnIndirect Lib "gdi32" (ByRef lpRect As RECT) As Integer
	Private Declare Function DeleteObject Lib "gdi32" (ByVal hObject As Integer) As Integer
	Private Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As PointAPI) As Integer
	Private Declare Function GetWindowRect Lib "user32" (ByVal hWnd As Integer, ByRef lpRect As RECT) As Integer
	Private Declare Function SetWindowRgn Lib "user32" (ByVal hWnd As Integer, ByVal hRgn As Integer, ByVal bRedraw As Boolean) As Integer
	Private Declare Function WindowFromPoint Lib "user32" (ByVal xPoint As Integer, ByVal yPoint As Integer) As Integer
	Private Declare Function GetKeyState Lib "user32" (ByVal nVirtKey As Integer) As Short
	Private mLeft, mRight, mTop, mBottom As Long
	''' <summary>
	''' With this mode CombineRgn keeps the parts of the first region that lie outside the second,
	''' which leaves only the border.
	''' </summary>
	Private Const RGN_DIFF As Short = 4
	Private Const HWND_TOPMOST As Short = - 1
	Private Const SWP_NOACTIVATE As Short = &H10s

	Private Const SWP_SHOWWINDOW As Short = &H40s
	Public Declare Function SetWindowPos Lib "user32" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Boolean
	
	Public Const SWP_NOSIZE As Integer = &H1
	Public Const SWP_NOMOVE As Integer = &H2
	Private Const MOUSEEVENTF_LEFTDOWN As Short = &H2s
	Private Const MOUSEEVENTF_LEFTUP As Short = &H4s
	Private Const MOUSEEVENTF_RIGHTDOWN As Short = &H8s
	Private Const MOUSEEVENTF_RIGHTUP As Short = &H10s
	Private Const MOUSEEVENTF_MIDDLEDOWN As Short = &H20s
	Private Const MOUSEEVENTF_MIDDLEUP As Short = &H40s
	Dim Time1 As Integer
	Dim Time2 As Integer
	Dim SavedStatus As Integer
	Dim SavedStatus2 As Integer
	' Sub MontreCadre1 permet d'afficher un cadre autour de la region d'enregistrement
	Sub MontreCadre1(ByRef Top_Renamed As Integer, ByRef Left_Renamed As Integer, ByRef Width_Renamed As Integer, ByRef Height_Renamed As Integer, Optional ByVal SelectorSize As Integer = 3)
		Dim SelectRect As RECT
		Dim hRgnInside As Integer
		Dim hRgnSelect As Integer
		' Window regions are relative to the window's own top-left corner, so the outer rectangle
		' starts at 0,0 whatever the screen position.
		SelectRect.Right_Renamed = Width_Renamed
		SelectRect.Bottom_Renamed = Height_Renamed
		SelectRect.Left_Renamed = 0
		SelectRect.Top_Renamed = 0
		hRgnSelect = CreateRectRgnIndirect(SelectRect)
		' Prepare the RECT for the internal hole.
		SelectRect.Left_Renamed = SelectorSize
		SelectRect.Top_Renamed = SelectorSize
		SelectRect.Right_Renamed = SelectRect.Right_Renamed - SelectorSize
		SelectRect.Bottom_Renamed = SelectRect.Bottom_Renamed - SelectorSize
        ' Make sure the RECT is properly normalized.
		If SelectRect.Right_Renamed < SelectRect.Left_Renamed Then
			SelectRect.Right_Renamed = SelectRect.Left_Renamed
		End If
		If SelectRect.Bottom_Renamed < SelectRect.Top_Renamed Then
			SelectRect.Bottom_Renamed = SelectRect.Top_Renamed
		End If
		hRgnInside = CreateRectRgnIndirect(SelectRect)
		' Combine the outer RECT with the inner RECT to form the frame region.
		CombineRgn(hRgnSelect, hRgnSelect, hRgnInside, RGN_DIFF)
		' Set the window region of this form to the frame region. Once set, the system owns it, so
		' it is deleted here only when the call fails.
		If SetWindowRgn(Me.Handle.ToInt32, hRgnSelect, True) = 0 Then DeleteObject(hRgnSelect)
		' The form is placed topmost and shown without being activated, so it does not take focus.
		SetWindowPos(Me.Handle.ToInt32, HWND_TOPMOST, Left_Renamed, Top_Renamed, Width_Renamed, Height_Renamed, SWP_NOACTIVATE Or SWP_SHOWWINDOW)
		DeleteObject(hRgnInside)
		RendreFormTjsVisible(Me)
	End Sub
	Private Sub ShowRegion_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		SavedStatus = 1
		SavedStatus2 = 1
		Time1 = VB.Timer()
	End Sub
	Private Sub ShowRegion_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		' These moves keep labels 1, 2 and 3 pinned to the right and bottom corners. For example,
		' Width 200 with a 10-pixel label gives Left 190.
		_Shape1_1.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - VB6.PixelsToTwipsX(_Shape1_1.Width))
		_Shape1_2.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - VB6.PixelsToTwipsY(_Shape1_2.Height))
		_Shape1_3.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) - VB6.PixelsToTwipsX(_Shape1_3.Width))
		_Shape1_3.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - VB6.PixelsToTwipsY(_Shape1_3.Height))
	End Sub
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		' Each tick flips between the two OLE colors, so the frame blinks. Any other current color
		' switches to 16761024 first.
		If System.Drawing.ColorTranslator.ToOle(Me.BackColor) = 16761024 Then
			Me.BackColor = System.Drawing.ColorTranslator.FromOle(255)
		Else
			Me.BackColor = System.Drawing.ColorTranslator.FromOle(16761024)
		End If
	End Sub
	Sub SelectWindow(ByVal left As Long, ByVal right As Long, ByVal top As Long, ByVal bottom As Long, Optional ByVal SelectorSize As Integer = 4)
		Dim SelectRect As RECT
		Dim hRgnInside As Integer
		Dim hRgnSelect As Integer
		' The Long values are narrowed to Integer here. With Option Strict Off, a value outside
		' the Integer range throws OverflowException.
		SelectRect.Left_Renamed = left
		SelectRect.Right_Renamed = right
		SelectRect.Top_Renamed = top
		SelectRect.Bottom_Renamed = bottom
        ' Save the RECT for repositioning.
        Dim RepositionRect As RECT = SelectRect

        ' Prepare the RECT for the client region.
        SelectRect.Right_Renamed = SelectRect.Right_Renamed - SelectRect.Left_Renamed
        SelectRect.Bottom_Renamed = SelectRect.Bottom_Renamed - SelectRect.Top_Renamed
        SelectRect.Left_Renamed = 0
        SelectRect.Top_Renamed = 0
        hRgnSelect = CreateRectRgnIndirect(SelectRect)
        ' Prepare the RECT for the internal hole.
        SelectRect.Left_Renamed = SelectorSize
        SelectRect.Top_Renamed = SelectorSize
        SelectRect.Right_Renamed = SelectRect.Right_Renamed - SelectorSize
        SelectRect.Bottom_Renamed = SelectRect.Bottom_Renamed - SelectorSize
        ' Make sure the RECT is properly normalized.
        If SelectRect.Right_Renamed < SelectRect.Left_Renamed Then
            SelectRect.Right_Renamed = SelectRect.Left_Renamed
        End If
        If SelectRect.Bottom_Renamed < SelectRect.Top_Renamed Then
            SelectRect.Bottom_Renamed = SelectRect.Top_Renamed
        End If
        hRgnInside = CreateRectRgnIndirect(SelectRect)
        ' Combine the outer RECT with the inner RECT to form the frame region.
        CombineRgn(hRgnSelect, hRgnSelect, hRgnInside, RGN_DIFF)
        ' Set the window region of this form to the frame region. Once set, the system owns it
        ' (and deletes the region it replaces), so it is deleted here only when the call fails.
        If SetWindowRgn(Me.Handle.ToInt32, hRgnSelect, True) = 0 Then DeleteObject(hRgnSelect)
        SetWindowPos(Me.Handle.ToInt32, HWND_TOPMOST, RepositionRect.Left_Renamed, RepositionRect.Top_Renamed, RepositionRect.Right_Renamed - RepositionRect.Left_Renamed, RepositionRect.Bottom_Renamed - RepositionRect.Top_Renamed, SWP_NOACTIVATE Or SWP_SHOWWINDOW)
        ' Delete the inner region, which the frame no longer needs. Not doing so is a resource leak.
        DeleteObject(hRgnInside)

    End Sub
	Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
		Time2 = VB.Timer()
		' The frame is rebuilt on every tick from the last edges stored by MontreCadre.
		SelectWindow(mLeft, mRight, mTop, mBottom, 4)
	End Sub
	''' <summary>
	''' Arguments arrive as left, right, bottom, top. They are stored by name, so SelectWindow gets
	''' them in its own order.
	''' </summary>
	Sub MontreCadre(ByVal left As Long, ByVal right As Long, ByVal bottom As Long, ByVal top As Long)
		mLeft = left
		mRight = right
		mBottom = bottom
		mTop = top
		Timer2.Enabled = True
	End Sub
End Class
