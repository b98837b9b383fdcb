''' <summary>
''' Panel with user painting, double buffering and redraw on resize, which reduces flicker when its
''' contents are drawn or resized.
''' </summary>
Public Class MyPanel
    Inherits Panel

    Public Sub New()
        Me.DoubleBuffered = True
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer Or ControlStyles.ResizeRedraw, True)
        Me.UpdateStyles()
    End Sub
    Protected Overrides Sub Dispose(disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
End Class
