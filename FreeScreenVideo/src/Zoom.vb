Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class Zoom
    Inherits System.Windows.Forms.Form

    Private Structure PointAPI
        Dim X As Integer
        Dim Y As Integer
    End Structure

    ''' <summary>
    ''' Fields are in Win32 RECT order so GetWindowRect can fill this structure.
    ''' </summary>
    Private Structure RectAPI
        Dim Left_Renamed As Integer
        Dim Top_Renamed As Integer
        Dim Right_Renamed As Integer
        Dim Bottom_Renamed As Integer
    End Structure

    ''' <summary>
    ''' Unlike RectAPI, this holds a width and height rather than right and bottom edges.
    ''' </summary>
    Private Structure SizeRect
        Dim Left_Renamed As Integer
        Dim Top_Renamed As Integer
        Dim Width_Renamed As Integer
        Dim Height_Renamed As Integer
    End Structure

    Public Enum TernaryRasterOperations
        SRCCOPY = &HCC0020 'dest = source
        SRCPAINT = &HEE0086 'dest = source OR dest
        SRCAND = &H8800C6 'dest = source AND dest
        SRCINVERT = &H660046 'dest = source XOR dest
        SRCERASE = &H440328 'dest = source AND (NOT dest )
        NOTSRCCOPY = &H330008 'dest = (NOT source)
        NOTSRCERASE = &H1100A6 'dest = (NOT src) AND (NOT dest) 
        MERGECOPY = &HC000CA 'dest = (source AND pattern) 
        MERGEPAINT = &HBB0226 'dest = (NOT source) OR dest 
        PATCOPY = &HF00021 'dest = pattern 
        PATPAINT = &HFB0A09 'dest = DPSnoo 
        PATINVERT = &H5A0049 'dest = pattern XOR dest 
        DSTINVERT = &H550009 'dest = (NOT dest) 
        BLACKNESS = &H42 'dest = BLACK 
        WHITENESS = &HFF0062 'dest = WHITE 
    End Enum
    '
    ' Constants used with API
    '
    Const SRCCOPY As Integer = &HCC0020
    Const PATCOPY As Integer = &HF00021
    Const SWP_NOMOVE As Integer = &H2
    Const SWP_NOSIZE As Integer = &H1
    Const SWP_NOACTIVATE As Integer = &H10
    ''' <summary>
    ''' With these flags only the z-order changes: no move, no resize, no activation.
    ''' </summary>
    Const SWP_FLAGS As Integer = SWP_NOMOVE Or SWP_NOSIZE Or SWP_NOACTIVATE
    Const HWND_TOPMOST As Integer = -1
    Const HWND_NOTOPMOST As Integer = -2
    '
    ' API functions in this zoom's code.
    '
    Private Declare Function CreateCompatibleBitmap Lib "gdi32" (ByVal hDC As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
    Private Declare Function CreateCompatibleDC Lib "gdi32" (ByVal hDC As Integer) As Integer
    Private Declare Function CreatePatternBrush Lib "gdi32" (ByVal hBitmap As Integer) As Integer
    Private Declare Function DeleteDC Lib "gdi32" (ByVal hDC As Integer) As Integer
    Private Declare Function DeleteObject Lib "gdi32" (ByVal hObject As Integer) As Integer
    Private Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As PointAPI) As Integer
    Private Declare Function GetDC Lib "user32" (ByVal hWnd As IntPtr) As IntPtr
    Private Declare Function GetDesktopWindow Lib "user32.dll" () As IntPtr
    Private Declare Function GetSysColor Lib "user32" (ByVal nIndex As Integer) As Integer
    Private Declare Function GetWindowRect Lib "user32" (ByVal hWnd As Integer, ByRef lpRect As RectAPI) As Integer
    Private Declare Function PatBlt Lib "gdi32" (ByVal hDC As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal dwRop As Integer) As Integer
    Private Declare Function ReleaseDC Lib "user32" (ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
    Private Declare Function SelectObject Lib "gdi32" (ByVal hDC As Integer, ByVal hObject As Integer) As Integer
    Private Declare Function SetPixelV Lib "gdi32" (ByVal hDC As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal crColor As Integer) As Integer
    Declare Function StretchBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXOriginDest As Integer, ByVal nYOriginDest As Integer, ByVal nWidthDest As Integer, ByVal nHeightDest As Integer, ByVal hdcSrc As IntPtr, ByVal nXOriginSrc As Integer, ByVal nYOriginSrc As Integer, ByVal nWidthSrc As Integer, ByVal nHeightSrc As Integer, ByVal dwRop As TernaryRasterOperations) As Boolean
    Private Declare Function SetWindowPos Lib "user32" (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    '
    ' Zoom magnification factor (same for X and Y)
    '
    Dim mfScale As Single '-- real for multiplication
    Dim myGraphics As Graphics
    '
    ' Zoom's old cursor position.
    '
    Dim mlOldX As Integer
    Dim mlOldY As Integer
    ''' <summary>
    ''' Milliseconds since the last redraw.
    ''' </summary>
    Dim msSinceRedraw As Integer
    ' **************************************************************************
    ' Name:            CreateCheckeredBrush
    ' Description:     Creates a two-color checkered brush and returns the
    '                  brush handle.
    '
    ' Parameters:      * hdc - Device context
    '                  * lColor1 - Color value
    '                  * lColor2 - Color value
    '
    ' Returns:         (Integer) brush handle
    '
    ' Notes:           lColor2 is drawn as the checkered color.
    '                  lColor1 fills in the spots between lColor2 pixels.
    '                  These pattern brushes are 8x8 pixels in size.
    '
    Private Function CreateCheckeredBrush _
                (ByVal hDC As Integer, _
                       ByVal lColor1 As Integer, _
                       ByVal lColor2 As Integer) As Integer
        ' *************************************************************************

        Dim hCMemDC As Integer
        Dim hBrush As Integer
        Dim hBrushOld As Integer
        Dim hRetVal As Integer
        Dim hBmpCheck As Integer
        Dim hBmpOld As Integer
        Dim nX As Integer
        Dim iY As Integer

        '
        ' Check that lColor1 is valid
        '
        If lColor1 < 0 Then
            ' A negative value is a VB6 system colour: the low byte is the GetSysColor index.
            lColor1 = GetSysColor(lColor1 And &HFF)
        End If

        '
        ' Check that lColor2 is valid
        '
        If (lColor2 < 0) Then
            lColor2 = GetSysColor(lColor2 And &HFF)
        End If

        hCMemDC = CreateCompatibleDC(hDC)

        '-- Create memory bitmap
        hBmpCheck = CreateCompatibleBitmap(hDC, 8, 8)

        '-- Select memory bitmap
        hBmpOld = SelectObject(hCMemDC, hBmpCheck)

        '----------------------------------------------------------------------
        '-- Draw 8x8 checkered pattern in memory DC.
        '----------------------------------------------------------------------

        For iY = 0 To 6 Step 2
            ' Each 2x2 cell puts lColor1 on one diagonal and lColor2 on the other, so four by four
            ' cells fill the 8x8 tile as a checkerboard.
            For nX = 0 To 6 Step 2
                hRetVal = SetPixelV(hCMemDC, nX, iY, lColor1)
                hRetVal = SetPixelV(hCMemDC, nX + 1, iY, lColor2)
                hRetVal = SetPixelV(hCMemDC, nX, iY + 1, lColor2)
                hRetVal = SetPixelV(hCMemDC, nX + 1, iY + 1, lColor1)
            Next nX

        Next iY

        '-- Un-"select" hBmpCheck from the memory DC
        hBmpCheck = SelectObject(hCMemDC, hBmpOld)
        '-- Now that the bitmap is created, "create" a brush from it
        hBrush = CreatePatternBrush(hBmpCheck)

        '-- Remove the memory bitmap object
        hRetVal = DeleteDC(hCMemDC)
        ' Once the brush exists, the bitmap is deleted; the brush keeps its own copy of the
        ' pattern.
        hRetVal = DeleteObject(hBmpCheck)

        ' The caller owns this brush and must delete it with DeleteObject.
        CreateCheckeredBrush = hBrush

    End Function
    '
    ' Private function to actually do a zoom.
    '
    Private Sub DoZoom(ByRef ptMouse As PointAPI)
        Dim rc As RectAPI
        Dim hWndTmp As IntPtr
        Dim hDCTmp As IntPtr
        Dim fResult As Boolean
        Dim iWidth As Integer
        Dim hDCZoom As IntPtr

        Dim rcZDest As SizeRect
        Dim rcZSource As SizeRect
        Dim hBrush As Integer
        '
        ' Z Source is a region of the screen centered at the current
        ' mouse coordinates and is magnified by some scale factor
        '
        ' Z Dest is the viewable of the image zoom.
        ' 
        ' Determine the size of the Zoom image.
        ' Compute the size of the source rect to grab.
        ' Convert the size to a floating point number (definitely don't want an
        ' integer value here). Multiply this value by the scale factor and this
        ' is the size of the Dest rect.
        '
        ' Get the device context of the desktop.
        '
        hWndTmp = GetDesktopWindow()
        ' Every GetDC here must be paired with the ReleaseDC below, or a desktop DC is held on
        ' each tick.
        hDCTmp = GetDC(hWndTmp)

        With rcZDest
            .Left_Renamed = 0
            .Top_Renamed = 0
            .Width_Renamed = picZoom.ClientRectangle.Width
            .Height_Renamed = picZoom.ClientRectangle.Height
        End With

        With rcZSource
            ' The source is centred on the pointer. Int rounds down, so with a 163-pixel width and
            ' a scale of 6 the left edge is X - 13.
            .Left_Renamed = ptMouse.X - Int(rcZDest.Width_Renamed / 2 / mfScale)
            .Top_Renamed = ptMouse.Y - Int(rcZDest.Height_Renamed / 2 / mfScale)
            .Width_Renamed = Int(rcZDest.Width_Renamed / mfScale)
            .Height_Renamed = Int(rcZDest.Height_Renamed / mfScale)
        End With

        iWidth = Int(rcZSource.Width_Renamed * mfScale) '-- integer for VB

        ' A rounded-down source width times the scale can only equal or fall short of the box. The
        ' first branch only guards against rounding.
        If iWidth > rcZDest.Width_Renamed Then
            rcZDest.Width_Renamed = iWidth
        ElseIf iWidth < rcZDest.Width_Renamed Then
            ' Grab one more source column so the last partial block is still drawn. With width
            ' 163: the source is Int(163/6) = 27, which gives 162 pixels, short of 163. So the
            ' source becomes 28 and the destination 162 + 6 = 168.
            rcZSource.Width_Renamed = rcZSource.Width_Renamed + 1
            rcZDest.Width_Renamed = iWidth + mfScale
        End If

        iWidth = Int(rcZSource.Height_Renamed * mfScale)

        ' Height uses the same rule. For 180 / 6 = 30 the result is exactly 180, so nothing
        ' changes.
        If iWidth > rcZDest.Height_Renamed Then
            rcZDest.Height_Renamed = iWidth
        ElseIf iWidth < rcZDest.Height_Renamed Then
            rcZSource.Height_Renamed = rcZSource.Height_Renamed + 1
            rcZDest.Height_Renamed = iWidth + mfScale
        End If

        '
        ' Stretch the image
        '

        'hdcDest, nXOriginDest, nYOriginDest, nWidthDest, nHeightDest, hdcSrc, 
        'nXOriginSrc, nYOriginSrc, nWidthSrc, nHeightSrc, dwRop
        hDCZoom = myGraphics.GetHdc()

        ' Stretch the grabbed screen area onto picZoom so each screen pixel becomes an
        ' mfScale-sized block. The destination may reach past the box by up to one block; that
        ' part is clipped, so the box is always filled.
        fResult = StretchBlt(hDCZoom, rcZDest.Left_Renamed, rcZDest.Top_Renamed, _
        rcZDest.Width_Renamed, rcZDest.Height_Renamed, hDCTmp, _
                rcZSource.Left_Renamed, rcZSource.Top_Renamed, _
        rcZSource.Width_Renamed, rcZSource.Height_Renamed, TernaryRasterOperations.SRCCOPY)

        '
        ' Release the device context of the desktop.
        '
        fResult = ReleaseDC(hWndTmp, hDCTmp) <> 0
        ' GetHdc locks myGraphics. It must be released before that Graphics is used again.
        myGraphics.ReleaseHdc()
    End Sub
    '
    ' Handle zoom form load.
    '
    Private Sub Zoom_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' mfScale and myGraphics must be set before DoZoom runs. A zero scale would divide by zero
        ' there.
        mfScale = 6
        Me.SetStyle(ControlStyles.DoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        ' This draws straight onto picZoom without being kept. Any repaint of the box wipes it
        ' until the next redraw.
        myGraphics = picZoom.CreateGraphics
        Label2.Text = language.Langue(72)
        Label1.Text = language.Langue(73)
    End Sub
    '
    ' Handle a mouse move event.
    '
    Private Sub Zoom_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' Turns the .NET button value into the VB6 code: Left &H100000 gives 1, Right 2, Middle 4.
        Dim Button As Short = eventArgs.Button \ &H100000
        ' Shift gives 1, Control 2, Alt 4, as in VB6.
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y

        Ha_On_me_Passe_Dessus()

    End Sub
    '
    ' Handle a mouse move
    '
    Private Sub Label2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        Ha_On_me_Passe_Dessus()


    End Sub
    '
    ' Handle a timer tick.
    '
    Private Sub tmrZoom_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrZoom.Tick


        Dim ptMouse As PointAPI
        Dim fResult As Integer


        If (Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized) Then
            ' Abs keeps the shown size from being negative.
            Me.Label2.Text = language.Langue(72) & " " & Math.Abs(frmCaptureRectangle.Line1.Width) & " x " & Math.Abs(frmCaptureRectangle.Line2.Height) & " pixels"

            ' Milliseconds since the last redraw. It goes up 40 per tick and is reset only when
            ' DoZoom runs.
            msSinceRedraw = msSinceRedraw + tmrZoom.Interval

            fResult = GetCursorPos(ptMouse)

            ' The pointer is over the window's top-left area, so move the window to the
            ' bottom-right corner to keep it out of the way.
            If ptMouse.X < Me.Left + Me.ClientRectangle.Width + 8 And ptMouse.Y < Me.Top + Me.ClientRectangle.Height Then
                '-- En haut à gauche est il on? — -- Yes On crée une fenêtre de zoom de l'autre coté de l'écran
                Me.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) - VB6.PixelsToTwipsX(Me.Width))

                ' 500 twips is about 33 pixels at 96 DPI above the bottom of the primary screen.
                Me.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) - VB6.PixelsToTwipsY(Me.Height) - 500)
            ElseIf VB6.PixelsToTwipsX(Me.Left) <> 0 And VB6.PixelsToTwipsY(Me.Top) <> 0 Then
                '-- If Zoom not in default position
                ' Then position top left.
                Me.Left = 0
                Me.Top = 0
            End If

            ' Redraw when the pointer moved, or at least every 250 ms, so screen changes under a
            ' still pointer still show.
            If ptMouse.X <> mlOldX Or ptMouse.Y <> mlOldY Or msSinceRedraw >= 250 Then

                Call DoZoom(ptMouse)

                If msSinceRedraw >= 250 Then
                End If


                ' Start the next 250 ms wait from this redraw.
                msSinceRedraw = 0
            End If

            ' Store the position on every tick, whether or not a redraw happened.
            mlOldX = ptMouse.X
            mlOldY = ptMouse.Y
        End If
    End Sub

    ''' <summary>
    ''' Swap between the top-left corner and the bottom-right corner. This moves the window away
    ''' from the pointer resting on it.
    ''' </summary>
    Private Sub Ha_On_me_Passe_Dessus()
        If VB6.PixelsToTwipsY(Me.Top) = 0 Then
            Me.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) - VB6.PixelsToTwipsX(Me.Width))

            Me.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) - VB6.PixelsToTwipsY(Me.Height) - 500)

        Else

            Me.Left = 0
            Me.Top = 0
        End If

    End Sub
    Private Sub picZoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picZoom.Click

    End Sub
    Private Sub picZoom_MouseMove(ByVal sender As Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles picZoom.MouseMove
        Dim Button As Short = EventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = EventArgs.X
        Dim Y As Single = EventArgs.Y

        Ha_On_me_Passe_Dessus()

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
End Class
