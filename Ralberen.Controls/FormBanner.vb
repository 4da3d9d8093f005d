''' <summary>
''' An empty placeholder class with no members of its own.
''' </summary>
Public Class FormBanner

End Class
