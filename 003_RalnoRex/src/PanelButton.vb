''' <summary>
''' A panel that works as a button on the touch screens: the designers place it, the code handles
''' its Click. It paints double-buffered, so its background image doesn't flicker.
''' </summary>
Public Class PanelButton
    Inherits Panel

    Public Sub New()
        Me.DoubleBuffered = True
    End Sub
End Class
