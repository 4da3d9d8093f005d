' Stand-in for the licence web service's answer types (LicenseInfo and its enums), with the members the licensing code reads.
Namespace LicensingWS
    Public Class LicenseInfo
        Public ProcessResult As ProcessResults
        Public FailureType As FailureTypes
        Public LicenseType As LicenseTypes
        Public ActivationDate As Date
        Public TrialLength As Integer
        Public ActivationsAllowed As Integer
        Public ActivationsUsed As Integer
    End Class

    Public Enum ProcessResults
        Unknown
        Success
        Failed
    End Enum

    Public Enum FailureTypes
        Unknown
        Internal
        InvalidEmail
        InvalidKey
        ActivationCountExceeded
    End Enum

    Public Enum LicenseTypes
        Full
        Subscription
        Trial
    End Enum
End Namespace
