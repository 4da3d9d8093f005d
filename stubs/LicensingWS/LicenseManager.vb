' Stand-in for the vendor's licence web service client (LicenseManager): it grants no licence and deauthorizes none.
Namespace LicensingWS
    Public Class LicenseManager
        Public Property Url As String = ""

        Public Function GetLicenseInfo(ByVal licenseKey As String, ByVal customerEmail As String, ByVal productName As String) As LicenseInfo
            Return New LicenseInfo With {.ProcessResult = ProcessResults.Failed, .FailureType = FailureTypes.InvalidKey}
        End Function

        Public Function DeauthorizeLicense(ByVal licenseKey As String, ByVal customerEmail As String, ByVal productName As String) As Boolean
            Return False
        End Function
    End Class
End Namespace
