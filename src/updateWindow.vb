''' <summary>
''' A window class with no members or event handlers written here.
''' </summary>
Public Class updateWindow

End Class
