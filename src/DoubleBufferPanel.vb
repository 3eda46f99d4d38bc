''' <summary>
''' A panel drawn through a back buffer, so that its Paint handlers do not flicker.
''' </summary>
Public Class DoubleBufferPanel
    Inherits Panel
    Public Sub New()
        Me.DoubleBuffered = True
    End Sub
End Class
