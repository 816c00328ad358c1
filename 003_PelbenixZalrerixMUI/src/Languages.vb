''' <summary>
''' The language files found in a mui folder (Texts.AvailableLanguages).
''' </summary>
Public Class Languages
    Inherits List(Of Language)
End Class
