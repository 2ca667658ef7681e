' Lets the user drag a rectangle over a full-screen form that shows a supplied picture, then
' starts a capture of that area. ShowPicture displays the image. MouseDown records the anchor
' point and opens Zoom. While the left button is held, MouseMove redraws four red edges from the
' anchor to the pointer. MouseUp turns the last edge positions into a rectangle, hands it to Main
' and closes the form. The Line1 to Line4 objects carry the edge geometry from MouseMove to
' MouseUp, and myGraphics, created on each press, is the surface they are drawn on.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmCaptureRectangle
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' True only while a left-button drag is in progress; MouseMove draws nothing when it is False.
	''' </summary>
	Private mbDown As Boolean
	''' <summary>
	''' Anchor of the drag in form pixels, set on button press and kept as the fixed corner while
	''' the pointer moves.
	''' </summary>
	Private nOldX As Short
	Private nOldY As Short
	Private i As Short

    ''' <summary>
    ''' MouseUp fills this with left, top, width and height, not right and bottom edges, whatever
    ''' the field names say.
    ''' </summary>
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
	Private Const RGN_DIFF As Short = 4
	Private Const HWND_TOPMOST As Short = -1
	Private Const SWP_NOACTIVATE As Short = &H10
	Private Const SWP_SHOWWINDOW As Short = &H40
    Private myGraphics As Drawing.Graphics
    Private Declare Function CombineRgn Lib "gdi32" (ByVal hDestRgn As Integer, ByVal hSrcRgn1 As Integer, ByVal hSrcRgn2 As Integer, ByVal nCombineMode As Integer) As Integer
    Private Declare Function CreateRectRgnIndirect Lib "gdi32" (ByRef lpRect As RECT) As Integer
    Private Declare Function DeleteObject Lib "gdi32" (ByVal hObject As Integer) As Integer
    Private Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As PointAPI) As Integer
    Private Declare Function GetWindowRect Lib "user32" (ByVal hWnd As Integer, ByRef lpRect As RECT) As Integer
    Private Declare Function SetWindowPos Lib "user32" (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Private Declare Function SetWindowRgn Lib "user32" (ByVal hWnd As Integer, ByVal hRgn As Integer, ByVal bRedraw As Boolean) As Integer
    Private Declare Function WindowFromPoint Lib "user32" (ByVal xPoint As Integer, ByVal yPoint As Integer) As Integer

    Private Sub frmCaptureRectangle_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.DoubleClick
        Me.Close()
    End Sub

    Private Sub frmCaptureRectangle_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        With Me
            ' Places the form two twips up and left of the screen origin and makes it two twips
            ' larger than the primary screen in each direction, so the picture covers the whole
            ' display.
            .Left = VB6.TwipsToPixelsX(-2)
            .Top = VB6.TwipsToPixelsY(-2)
            .Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) + 2)
            .Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) + 2)
        End With
    End Sub

    Public Sub ShowPicture(ByRef picBitmap As Object)
        ' Double buffering keeps the Refresh calls in MouseMove from flickering over the
        ' background picture.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
        Application.DoEvents()
        ' None draws the image at its own size from the top-left corner, so form pixels line up
        ' with picture pixels.
        Me.BackgroundImageLayout = ImageLayout.None
        Me.BackgroundImage = picBitmap
        Me.Show()
        mbDown = False
    End Sub

    Private Sub frmCaptureRectangle_MouseDown(ByVal sender As System.Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' MouseButtons.Left is &H100000, so integer division gives 1 for the left button and 2 for
        ' the right; only 1 starts a drag.
        Dim Button As Short = EventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = EventArgs.X
        Dim Y As Single = EventArgs.Y
        mbDown = Button = 1
        ' Disposes the surface from the previous press before making a new one, so only one is
        ' held at a time.
        If myGraphics IsNot Nothing Then myGraphics.Dispose()
        myGraphics = CreateGraphics()
        Zoom.Show()
        ' Collapses all four edges onto the press point until the first move gives them size.
        Line1.Left = X
        Line1.Top = Y
        Line2.Left = X
        Line2.Top = Y
        Line3.Left = X
        Line3.Top = Y
        Line4.Left = X
        Line4.Top = Y
        nOldX = X
        nOldY = Y
    End Sub

    Private Sub frmCaptureRectangle_MouseUp(ByVal sender As System.Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        Dim Button As Short = EventArgs.Button \ &H100000
        Dim lRect As RECT
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = EventArgs.X
        Dim rgn1, rgn2 As Integer
        Dim Y As Single = EventArgs.Y
        On Error Resume Next
        Zoom.Close()

        ' The rectangle comes from the edge positions last set by MouseMove, not from the release
        ' point. Example: dragging from (100,50) to (40,120) leaves Line1.Left 100, Line3.Left 40,
        ' Line1.Width -60, Line1.Top 50 and Line4.Top 120, giving left 40, top 50, width 60,
        ' height 70.
        lRect.Left_Renamed = Line1.Left
        If Line2.Left < lRect.Left_Renamed Then lRect.Left_Renamed = Line2.Left
        If Line3.Left < lRect.Left_Renamed Then lRect.Left_Renamed = Line3.Left
        lRect.Top_Renamed = Line1.Top
        If Line4.Top < lRect.Top_Renamed Then
            lRect.Top_Renamed = Line4.Top
            lRect.Bottom_Renamed = Line1.Top
        End If

        lRect.Right_Renamed = CShort(System.Math.Abs(Line1.Width))
        ' Height is the gap between the top and bottom edges; the next test flips the subtraction
        ' when the drag went upward.
        lRect.Bottom_Renamed = Line4.Top - Line1.Top

        If Line1.Top > Line4.Top Then
            lRect.Bottom_Renamed = Line1.Top - Line4.Top
        End If
        If rgn1 = rgn2 Then
            rgn1 = rgn1 + 1
        End If
        If rgn1 = rgn2 Then
            rgn1 = rgn1 + 1
        End If

        ' With the example above, ShowRegionFrm receives 40, 100, 50, 120, that is left, right,
        ' top and bottom in that order.
        Main.ShowRegionFrm(lRect.Left_Renamed, lRect.Left_Renamed + lRect.Right_Renamed, lRect.Top_Renamed, lRect.Top_Renamed + lRect.Bottom_Renamed)
        ' Hides this form and lets pending window messages run, so the overlay is off screen
        ' before capture begins.
        Me.Visible = False
        Application.DoEvents()
        If Main.StartCapture(0, lRect.Left_Renamed, lRect.Top_Renamed, lRect.Right_Renamed, lRect.Bottom_Renamed) Then
            'recording
            Main.showNotifyinfo()
            Application.DoEvents()
        Else
            ' On failure the region display is closed and Main is shown again so the user can
            ' change settings.
            ShowRegion.Close()
            MsgBox("Error: Can't record with this configuration. Try another settings.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Free Screen To Video")
            Main.Visible = True
        End If
        Me.Close()
    End Sub

    Private Sub frmCaptureRectangle_MouseMove(ByVal sender As System.Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        Dim Button As Short
        Dim p As Drawing.Pen
        Dim Shift As Short
        Dim X As Single
        Dim Y As Single
        ' A new pen is made on every move event and disposed at the end of the handler.
        p = New Drawing.Pen(System.Drawing.Color.Red, 1)
        ' Repaints the background first, erasing the edges drawn on the previous move, since
        ' drawing through CreateGraphics is not kept by the form.
        Me.Refresh()
        Button = EventArgs.Button \ &H100000
        Shift = System.Windows.Forms.Control.ModifierKeys \ &H10000
        X = EventArgs.X
        Y = EventArgs.Y
        If mbDown Then
            Line1.Left = nOldX
            ' Width and height go negative when dragging left or up; MouseUp compensates with Abs
            ' and by comparing the tops.
            Line1.Width = X - nOldX
            Line1.Top = nOldY
            Line1.Height = 1
            myGraphics.DrawLine(p, Line1.Left, Line1.Top, Line1.Width + nOldX, Line1.Top)
            Line2.Left = nOldX
            Line2.Width = 1
            Line2.Top = nOldY
            Line2.Height = Y - nOldY
            myGraphics.DrawLine(p, Line2.Left, Line2.Top, Line2.Left, Line2.Height + nOldY)
            Line3.Left = X
            Line3.Width = 1
            Line3.Top = nOldY
            Line3.Height = Y - nOldY
            myGraphics.DrawLine(p, Line3.Left, Line3.Top, Line3.Left, Line3.Height + nOldY)
            Line4.Left = nOldX
            Line4.Width = X - nOldX
            Line4.Top = Y
            Line4.Height = 1
            myGraphics.DrawLine(p, Line4.Left, Line4.Top, Line4.Width + nOldX, Line4.Top)

        End If
        p.Dispose()
    End Sub
End Class
