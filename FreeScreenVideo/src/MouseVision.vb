''' <summary>
''' Declares the MouseVision class, which has no members or code of its own.
''' </summary>
Public Class MouseVision

End Class
