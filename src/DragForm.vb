''' <summary>
''' Borderless preview of a card that follows the cursor while the card is dragged.
''' </summary>
Public Class DragForm
    Inherits Form

    Public Sub New(slika As Bitmap)
        FormBorderStyle = FormBorderStyle.None
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        TopMost = True
        Opacity = 0.7
        ClientSize = slika.Size
        BackgroundImage = slika
    End Sub
End Class
