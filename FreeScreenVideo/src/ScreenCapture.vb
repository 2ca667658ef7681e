Namespace ScreenShot
    ''' <summary>
    ''' Takes the picture of the screen that the selected-area mode draws its rectangle on.
    ''' </summary>
    Public Class ScreenCapture
        ''' <summary>
        ''' The whole primary screen as an image.
        ''' </summary>
        Public Function CaptureScreen() As Image
            Dim bounds As Rectangle = Screen.PrimaryScreen.Bounds
            Dim img As New Bitmap(bounds.Width, bounds.Height)
            Using g As Graphics = Graphics.FromImage(img)
                g.CopyFromScreen(bounds.Location, Point.Empty, bounds.Size)
            End Using
            Return img
        End Function
    End Class
End Namespace
