''' <summary>
''' Declares the public class FormBannerB; its body here defines no members.
''' </summary>
Public Class FormBannerB

End Class
