''' <summary>
''' The screen for fly screens (komarnici), still to come. GlavniPanel shows it in its panel.
''' </summary>
Public Class KomarniciForm

End Class
