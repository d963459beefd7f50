''' <summary>
''' Holds the language code ("de", "en" or "es") that the add-in's buttons are shown in.
''' </summary>
Public Class clsLanguage
    Public myLanguage As String = "de"
End Class
