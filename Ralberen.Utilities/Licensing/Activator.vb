Imports System.Security.Cryptography
Imports System.Text
Imports Ralberen.Utilities.LicensingWS

Namespace Licensing
''' <summary>
''' Holds the license state for one product in one folder. A DPAPI-protected file named
''' appindata.dat in AppinDirectory stores "key|email" or "key|email|AppinTrial", and a
''' LicenseManager web service supplies LicenseInfo. ActivateProduct and IsValidLicenseFile turn
''' these into ActivationState, and Deauthorize releases the license remotely and deletes the file.
''' Progress goes out through LogEvent and failures through ErrorEvent, often with a MessageBox as
''' well, so most methods return a default value instead of throwing.
''' </summary>
Public Class Activator
    ''' <summary>
    ''' Drops one trailing backslash because every file path is built as AppinDirectory &amp;
    ''' "\appindata.dat"; for example "C:\Appin\" becomes "C:\Appin", giving
    ''' "C:\Appin\appindata.dat". Only one backslash is removed, and a Nothing folder fails at
    ''' EndsWith.
    ''' </summary>
    Public Sub New(ByVal AppinAssemblyFolder As String, ProductName As String)
        If AppinAssemblyFolder.EndsWith("\") Then
            AppinDirectory = Left(AppinAssemblyFolder, Len(AppinAssemblyFolder) - 1)
        Else
            AppinDirectory = AppinAssemblyFolder
        End If
        Me.ProductName = ProductName
    End Sub

    ''' <summary>
    ''' Stores the folder exactly as given, without the trailing-backslash trimming of the other
    ''' constructor. TestMode turns on the debug message boxes in EncryptLicense. A non-empty WSURL
    ''' replaces the LicenseManager endpoint in both web-service calls, and the empty default keeps
    ''' the endpoint LicenseManager starts with.
    ''' </summary>
    Public Sub New(appinAssemblyFolder As String, ProductName As String, TestMode As Boolean, Optional WSURL As String = "")
        AppinDirectory = appinAssemblyFolder
        ProductName = ProductName
        DebugMode = TestMode
        AlternateWSURL = WSURL
        Me.ProductName = ProductName
    End Sub

    ''' <summary>
    ''' Raised with a context string plus the caught exception; LogThisError lets other types in the
    ''' assembly raise it too.
    ''' </summary>
    Public Event ErrorEvent(e As Objects.CustomEventArgs)
    ''' <summary>
    ''' Raised for trace messages from nearly every step, and these messages include license keys
    ''' and customer emails.
    ''' </summary>
    Public Event LogEvent(e As Objects.CustomEventArgs)

#Region "Public Enums"
    ''' <summary>
    ''' Set by ActivateProduct, IsValidLicenseFile and Deauthorize; Unknown, the zero value, is what
    ''' ActivationState holds until one of them runs.
    ''' </summary>
    Public Enum ActivationStates
        Unknown = 0
        Registered
        Trial
        Unregistered
        UnregisteredTrial
        TrialExpired
        TamperedLicense
    End Enum

    ''' <summary>
    ''' This class's own failure categories, a separate enum from LicensingWS.FailureTypes, which is
    ''' what LicenseInfo.FailureType carries in ActivateProduct.
    ''' </summary>
    Public Enum FailureTypes
        Unknown = 0
        TrialExpired
        NoLicense
        TamperedLicense
        InvalidLicense
        ExceededActivationAttempts
        SubscriptionExpired
    End Enum
#End Region

#Region "Properties"
    ''' <summary>
    ''' Backing field for DebugMode; it only gates the informational message boxes in
    ''' EncryptLicense.
    ''' </summary>
    Private _DebugMode As Boolean
    Public Property ActivationState As ActivationStates
    ''' <summary>
    ''' Empty or Nothing keeps the default LicenseManager URL, since Visual Basic's comparison with
    ''' "" in the web-service calls treats Nothing the same as an empty string.
    ''' </summary>
    Private Property AlternateWSURL As String
    Friend Property AppinDirectory As String
    Friend Property CustomerEmail As String

    Private Property DebugMode As Boolean
        Get
            Return _DebugMode
        End Get
        Set(value As Boolean)
            _DebugMode = value
        End Set
    End Property
    Public Property FailureType As FailureTypes
    Public Property InternalErrorDescription As String
    Public Property IsInternalError As Boolean
    Public Property IsWSError As Boolean
    ''' <summary>
    ''' Result of the last web-service lookup: Nothing until GetLicense runs, and Nothing again
    ''' after a failed call, which ActivateProduct and IsValidLicenseFile both check before use.
    ''' </summary>
    Public Property LicenseInfo As LicenseInfo
    Private _licenseKeyEntered As String

    ''' <summary>
    ''' Stored upper-cased, so the key sent to the service and written into the license file is in
    ''' upper case whatever the user typed; assigning Nothing raises NullReferenceException from
    ''' ToUpper.
    ''' </summary>
    Friend Property LicenseKeyEntered As String
        Get
            Return _licenseKeyEntered
        End Get
        Set(value As String)
            _licenseKeyEntered = value.ToUpper
        End Set
    End Property

    Public Property ProductName As String
    Public Property WSErrorDescription As String

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Runs the interactive activation: shows the KeyValidator dialog, then maps LicenseInfo to
    ''' ActivationState and, after a successful lookup, writes the license file. Returns True only
    ''' when the lookup succeeded and the activation count was not exceeded; cancelling the dialog
    ''' gives False.
    ''' </summary>
    Public Function ActivateProduct() As Boolean
        Dim result, isTrial, noLicenseInfo As Boolean
        Try
            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.ActivateProduct(): Enter..."))

            Dim kv As New KeyValidator
            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.ActivateProduct(): KeyValidator created..."))

            If kv Is Nothing Then
                RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.ActivateProduct(): UNEXPECTED: KeyValidator is null"))
                Return False
            End If

            ' The dialog receives this instance before it is shown. LicenseInfo is only read after
            ' ShowDialog returns, and within this class GetLicense is what assigns it.
            kv.Initialize(Me)
            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.ActivateProduct(): KeyValidator initalized..."))

            kv.ShowDialog()
            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.ActivateProduct(): KeyValidator closed..."))

            ' A cancelled dialog returns False without touching ActivationState or the license
            ' file; the log records whether a lookup result was present.
            If kv.DialogResult = DialogResult.Cancel Then
                If LicenseInfo Is Nothing Then
                    noLicenseInfo = True
                    RaiseEvent LogEvent(New Objects.CustomEventArgs(String.Format("Ralberen.Licensing.Activator.ActivateProduct(): KeyValidator was cancelled; LicenseInfo null state: {0}", noLicenseInfo)))
                Else
                    RaiseEvent LogEvent(New Objects.CustomEventArgs(String.Format("Ralberen.Licensing.Activator.ActivateProduct(): KeyValidator was cancelled; LicenseInfo null state: {0}; ProcessResult = {1}", noLicenseInfo, LicenseInfo.ProcessResult)))
                End If

                Return False
            End If


            Try
                ' Without a lookup result the attempt falls through to result False below, and
                ' ActivationState becomes Unregistered.
                If LicenseInfo Is Nothing = False Then
                    Select Case LicenseInfo.ProcessResult
                        Case ProcessResults.Success
                            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.ActivateProduct(): LicenseInfo.ProcessResult = Success"))
                            ' Trial expiry is ActivationDate plus TrialLength days. For instance,
                            ' an activation 40 days ago with a 30-day trial gives an expiry 10
                            ' days in the past, so the state becomes TrialExpired.
                            If LicenseInfo.LicenseType = LicenseTypes.Trial Then
                                isTrial = True
                                ActivationState = ActivationStates.Trial
                                RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.ActivateProduct(): LicenseInfo.LicenseType = LicenseTypes.Trial; checking expiry date..."))
                                Dim expiry = LicenseInfo.ActivationDate.AddDays(LicenseInfo.TrialLength)
                                RaiseEvent LogEvent(New Objects.CustomEventArgs(String.Format("Ralberen.Utilities.Activator.ActivateProduct(): LicenseInfo.ActivationDate = {0}; LicenseInfo.TrialLength = {1}; Expiry: {2}", LicenseInfo.ActivationDate.ToLongDateString, LicenseInfo.TrialLength, expiry.ToLongDateString)))

                                ' The comparison includes time of day, so the trial ends at the
                                ' same clock time as the activation, not at midnight.
                                If expiry <= DateTime.Now Then
                                    ActivationState = ActivationStates.TrialExpired
                                    RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.ActivateProduct(): ActivationState = ActivationStates.TrialExpired"))
                                    result = False

                                Else
                                    RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.IsValidLicenseFile(): Trial still valid"))
                                    result = True
                                End If
                            ElseIf LicenseInfo.LicenseType = LicenseTypes.Full Then
                                ActivationState = ActivationStates.Registered
                                RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.ActivateProduct(): LicenseInfo.LicenseType = LicenseTypes.Full"))
                            End If

                            ' For either license type the return value is decided here from the
                            ' activation count: False only when the service reports
                            ' ActivationCountExceeded, otherwise True.
                            If LicenseInfo.FailureType = LicensingWS.FailureTypes.ActivationCountExceeded Then
                                RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.ActivateProduct(): LicenseInfo.FailureType = LicensingWS.FailureTypes.ActivationCountExceeded"))
                                result = False
                            Else
                                result = True
                            End If

                            ' The trial marker is written only when no license file exists yet.
                            ' When a file is already present it is written again with the trial
                            ' flag False, so IsTrial will afterwards read it as a full license.
                            ' EncryptLicense throws ArgumentException on an empty key or email,
                            ' which the inner Catch below reports.
                            If DoesLicenseFileExist() = False Then
                                RaiseEvent LogEvent(New Objects.CustomEventArgs(String.Format("Ralberen.Licensing.Activator.ActivateProduct(): EncryptLicense (LicenseKeyEntered = {0}; = {1}; Trial: {2}", LicenseKeyEntered, CustomerEmail, isTrial)))
                                EncryptLicense(LicenseKeyEntered, CustomerEmail, isTrial)
                            Else
                                RaiseEvent LogEvent(New Objects.CustomEventArgs(String.Format("Ralberen.Licensing.Activator.ActivateProduct(): EncryptLicense (LicenseKeyEntered = {0}; = {1}; Trial: {2}", LicenseKeyEntered, CustomerEmail, False)))
                                EncryptLicense(LicenseKeyEntered, CustomerEmail, False)
                            End If
                        Case ProcessResults.Failed
                            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.ActivateProduct(): LicenseInfo.ProcessResult = Failed"))
                            result = False

                        Case ProcessResults.Unknown
                            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.ActivateProduct(): LicenseInfo.ProcessResult = Unknown"))
                            result = False
                    End Select
                Else
                    result = False
                End If

                RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.ActivateProduct(): Result = " & result.ToString))
                ' A failure keeps TrialExpired if it is already set; other trial failures become
                ' UnregisteredTrial and non-trial ones Unregistered.
                If result = False Then
                    If isTrial Then
                        If ActivationState <> ActivationStates.TrialExpired Then
                            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.ActivateProduct(): Setting ActivationState = ActivationStates.UnregisteredTrial"))
                            ActivationState = ActivationStates.UnregisteredTrial
                        End If
                    Else
                        RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.ActivateProduct(): Setting ActivationState = ActivationStates.Unregistered"))
                        ActivationState = ActivationStates.Unregistered
                    End If
                End If

            Catch ex As Exception
                ' The inner handler both raises ErrorEvent and shows the exception, preferring the
                ' inner exception's text; result keeps whatever value it had when the exception
                ' occurred.
                RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.ActivateProduct():", ex))
                MessageBox.Show("Error at Activator.ActivateProduct: " & If(ex.InnerException, ex).ToString(), "Application Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            ' The outer handler only raises ErrorEvent, with no message box.
            RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.ActivateProduct(Root):", ex))
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Asks for confirmation and waits for a network connection. It then asks the LicenseManager
    ''' service to release the key and email read from the license file, and on success deletes the
    ''' file and sets Unregistered. Answering No returns Nothing, which is False for a Boolean.
    ''' </summary>
    Public Function Deauthorize() As Boolean
        Dim success As Boolean
        Dim l As New LicenseManager

        Dim msg As String = "Are you sure you want to deactivate your license on this computer? Doing so will immediately revert the Appin to an unregistered state and decrement your license usage count by 1. You can then use your license key on a different computer."

        If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Deactivate License?") = MsgBoxResult.No Then
            Return Nothing
        Else
            ' Loops while no connection is found: Retry checks again, Abort returns False, and
            ' Ignore or any other answer goes on to the service call without a confirmed
            ' connection.
            While True
                Cursor.Current = Cursors.WaitCursor
                If Functions.IsInternetConnectionAvailable() Then Exit While
                Cursor.Current = Cursors.Default
                Select Case MessageBox.Show("Your license cannot be deauthorized until you have an active Internet connection.", "Connection Error", MessageBoxButtons.AbortRetryIgnore)
                    Case MsgBoxResult.Retry
                    Case MsgBoxResult.Abort
                        Return False
                    Case MsgBoxResult.Ignore
                        Exit While
                    Case Else
                        Exit While
                End Select
            End While

            Cursor.Current = Cursors.WaitCursor
            Try
                ' Same endpoint override as CallWSGetLicenseInfo.
                If AlternateWSURL <> "" Then
                    RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.Deauthorize(): AlternateWSURL: " & AlternateWSURL))
                    l.Url = AlternateWSURL
                End If

                ' Both values come from decrypting the file; a missing or unreadable file gives
                ' empty strings, which are still sent to the service.
                Dim licenseKey = GetLicenseKey()
                Dim clientEmail = GetClientEmail()
                RaiseEvent LogEvent(New Objects.CustomEventArgs(String.Format("Ralberen.Licensing.Activator.Deauthorize(): LicenseKey: {0}; CustomerEmail: {1}; ProductName: {2}", licenseKey, clientEmail, ProductName)))

                success = l.DeauthorizeLicense(licenseKey, clientEmail, ProductName)
                RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.DoesLicenseFileExist(): Result = " & success.ToString))

            Catch ex As Exception
                ' A service exception leaves success False, so the file is kept and the user sees
                ' the error text.
                Cursor.Current = Cursors.Default
                IsWSError = True
                WSErrorDescription = If(ex.InnerException, ex).ToString()
                RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.Deauthorize():", ex))
                MessageBox.Show("Error at Activator.Deauthorize: " & If(ex.InnerException, ex).ToString(), "Application Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
            Cursor.Current = Cursors.Default

            ' The file is deleted only after the service confirms. If the file is already gone,
            ' the state is left unchanged and only a log entry is raised, while the method still
            ' returns True.
            If success Then
                If IO.File.Exists(AppinDirectory & "\appindata.dat") Then
                    Try
                        IO.File.Delete(AppinDirectory & "\appindata.dat")
                        ActivationState = ActivationStates.Unregistered
                        MsgBox("The Ralberen license on this computer has been successfully deauthorized. You may now install this Appin on another computer.", MsgBoxStyle.OkOnly, "Deauthorization Complete")
                    Catch ex As Exception
                        RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.Deauthorize(): Unable to delete license file in " & AppinDirectory, ex))
                    End Try
                Else
                    RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.Deauthorize(): Unexpected: License file doesn't exist in " & AppinDirectory))
                End If
            End If
            Return success
        End If
    End Function

    ''' <summary>
    ''' Reads the license file, decrypts it with DPAPI at machine scope, and returns the UTF-8 text.
    ''' An empty string means the file is missing or could not be read or decrypted, which callers
    ''' treat as no license.
    ''' </summary>
    Public Function DecryptLicense() As String
        ' Visual Basic array bounds are inclusive, so this buffer holds 513 bytes; one Read fills
        ' it from the start of the file, and the whole buffer is passed to Unprotect.
        Dim inBytes(512) As Byte
        Dim result As String = ""
        RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.DecryptLicense(): Enter..."))

        Try
            If IO.File.Exists(AppinDirectory & "\appindata.dat") = False Then
                RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.DecryptLicense(): No license file in directory '" & AppinDirectory & "'"))
                Return ""
            End If
        Catch ex As Exception
            RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.DecryptLicense():", ex))
            MessageBox.Show(If(ex.InnerException, ex).ToString(), "Application Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            Dim fs As New IO.FileStream(AppinDirectory & "\appindata.dat", IO.FileMode.Open)
            fs.Read(inBytes, 0, inBytes.Length)
            ' LocalMachine scope means only this computer can decrypt the file, so a copied file
            ' fails here. Unprotect throws on data it cannot decrypt, which lands in the Catch and
            ' leaves result empty.
            Dim outBytes As Byte() = ProtectedData.Unprotect(inBytes, Nothing, DataProtectionScope.LocalMachine)
            fs.Close()
            If outBytes Is Nothing Then
                RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.DecryptLicense(): Tampered license!"))
                Return result
            Else
                result = ConvertByteArrayToString(outBytes)
            End If
        Catch ex As Exception
            RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.DecryptLicense(2):", ex))
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Checks only for the presence of appindata.dat, not its contents; ActivateProduct uses it to
    ''' choose whether the trial flag is written.
    ''' </summary>
    Public Function DoesLicenseFileExist() As Boolean
        Dim result As Boolean = False
        Try
            RaiseEvent LogEvent(New Objects.CustomEventArgs(String.Format("Ralberen.Utilities.Activator.DoesLicenseFileExist(): Checking directory '{0}'", AppinDirectory)))
            If IO.File.Exists(AppinDirectory & "\appindata.dat") = False Then
                RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.DoesLicenseFileExist(): False"))
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.DoesLicenseFileExist():", ex))
            MessageBox.Show(If(ex.InnerException, ex).ToString(), "Ralberen.Utilities.Activator.DoesLicenseFileExist: Application Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns the second "|" field of the decrypted license, the customer email. Text with no
    ''' separator makes values(1) fail, and the Catch returns "".
    ''' </summary>
    Public Function GetClientEmail() As String
        Dim decrypted As String = DecryptLicense()
        If decrypted = "" Then
            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.GetClientEmail(): null"))
            Return ""
        End If

        Try
            ' A limit of -1 returns all fields; for "KEY|MAIL|AppinTrial" values is {"KEY",
            ' "MAIL", "AppinTrial"} and values(1) is "MAIL".
            Dim values() As String = Split(decrypted, "|", -1, CompareMethod.Text)
            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.GetClientEmail(): Result = " & values(1)))
            Return values(1)
        Catch ex As Exception
            RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.GetClientEmail():", ex))
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Days left are the whole days from now to ActivationDate, negative once the activation lies
    ''' in the past, plus TrialLength. For instance, 10 days after activation with a 30-day trial
    ''' gives -10 + 30 = 20. When LicenseInfo is Nothing the exception is caught and 0 is returned.
    ''' </summary>
    Public Function GetDaysRemainingInTrial() As Long
        Dim result As Long
        Try
            result = DateDiff(DateInterval.Day, Now, LicenseInfo.ActivationDate) + LicenseInfo.TrialLength
        Catch ex As Exception
            RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.GetDaysRemainingInTrial():", ex))
            MessageBox.Show("Error at Activator.GetDaysRemainingInTrial: " & If(ex.InnerException, ex).ToString(), "Application Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.GetDaysRemainingInTrial(): Result = " + result.ToString))
        Return result
    End Function

    ''' <summary>
    ''' Returns the first "|" field, the license key; an empty decryption result returns "" before
    ''' splitting, and the Catch covers any other failure.
    ''' </summary>
    Public Function GetLicenseKey() As String
        Dim decrypted As String = DecryptLicense()
        If decrypted = "" Then
            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.GetLicenseKey(): Result is null "))
            Return ""
        End If

        Try
            Dim values() As String = Split(decrypted, "|", -1, CompareMethod.Text)
            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.GetLicenseKey(): Result = " & values(0)))
            Return values(0)

        Catch ex As Exception
            RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.GetLicenseKey():", ex))
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Stores the email and key, upper-casing the key through LicenseKeyEntered, then replaces
    ''' LicenseInfo with the service result, which is Nothing when the call fails.
    ''' </summary>
    Public Sub GetLicense(ByVal ClientEmail As String, LicenseKey As String)
        RaiseEvent LogEvent(New Objects.CustomEventArgs(String.Format("Ralberen.Utilities.Activator.GetLicense: ClientEmail = {0}; LicenseKey = {1}", ClientEmail, LicenseKey)))
        Me.CustomerEmail = ClientEmail
        LicenseKeyEntered = LicenseKey
        LicenseInfo = CallWSGetLicenseInfo()
    End Sub

    ''' <summary>
    ''' Reports True whenever DecryptLicense returns an empty string, which covers a missing file as
    ''' well as one that cannot be decrypted.
    ''' </summary>
    Public Function IsLicenseKeyCompromised() As Boolean
        RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.IsLicenseKeyCompromised(): Enter..."))
        Dim licenseString As String = DecryptLicense()
        If licenseString = "" Then
            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.IsLicenseKeyCompromised(): True!"))
            Return True
        End If
        RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.IsLicenseKeyCompromised(): False"))
        Return False

    End Function

    ''' <summary>
    ''' A trial needs exactly three fields with the third equal to "AppinTrial".
    ''' </summary>
    Public Function IsTrial() As Boolean
        'First decrypt the license file; this is the concatenated format:
        'licenseKey|customerEmail|appinTrial
        'If AppinTrial is present, it's a trial key
        RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.IsTrial(): Enter..."))
        Dim licenseString As String = DecryptLicense()
        RaiseEvent LogEvent(New Objects.CustomEventArgs(String.Format("Ralberen.Utilities.Activator.IsTrial(): license data = {0}", licenseString)))

        Dim licenseValues() As String = Split(licenseString, "|", -1, CompareMethod.Text)
        ' "KEY|MAIL" has two fields and gives False here, as does an empty decryption result,
        ' which Split turns into a single empty field.
        If licenseValues.Length <> 3 Then
            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.IsTrial(): False 1..."))
            Return False
        End If

        If licenseValues(2) = "AppinTrial" Then
            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.IsTrial(): True..."))
            Return True
        End If

        RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.IsTrial(): False 2..."))
        Return False
    End Function

    ''' <summary>
    ''' Decides validity from the file alone for full licenses, and from the file plus a service
    ''' lookup for trials. Order matters: a missing or unreadable file is reported as
    ''' TamperedLicense before anything else, and a non-trial file is accepted as Registered without
    ''' contacting the service. Only trials call GetLicense, and on that path the file is decrypted
    ''' four times, once per helper call.
    ''' </summary>
    Public Function IsValidLicenseFile() As Boolean
        Dim result As Boolean = False

        Try
            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.IsValidLicenseFile(): Enter..."))

            'Test for license compromise
            If IsLicenseKeyCompromised() = False Then

                'First see if this is a trial license
                If IsTrial() = True Then
                    'Get the license info
                    GetLicense(GetClientEmail(), GetLicenseKey())
                    ' A failed service lookup leaves result False and ActivationState unchanged
                    ' from its previous value.
                    If Not LicenseInfo Is Nothing Then
                        'Get the trial expiration date
                        Dim expiry = LicenseInfo.ActivationDate.AddDays(LicenseInfo.TrialLength)
                        RaiseEvent LogEvent(New Objects.CustomEventArgs(String.Format("Ralberen.Utilities.Activator.IsValidLicenseFile(): LicenseInfo.ActivationDate = {0}; LicenseInfo.TrialLength = {1}; Expiry: {2}", LicenseInfo.ActivationDate.ToLongDateString, LicenseInfo.TrialLength, expiry.ToLongDateString)))
                        'Return false and change the license file state (to ActivationState = ActivationStates.TrialExpired) if expired
                        If expiry <= DateTime.Now Then
                            ' Expired trials return False; unexpired ones set Trial and return
                            ' True below.
                            ActivationState = ActivationStates.TrialExpired
                            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.IsValidLicenseFile(): ActivationState = ActivationStates.TrialExpired"))
                        Else
                            ActivationState = ActivationStates.Trial
                            result = True
                            RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.IsValidLicenseFile(): ActivationState = ActivationStates.Trial"))
                        End If
                    Else
                        RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.IsValidLicenseFile(): Unexpected: LicenseInfo is null"))
                    End If
                Else
                    result = True
                    ActivationState = ActivationStates.Registered
                    RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.IsValidLicenseFile(): ActivationState = ActivationStates.Registered"))
                End If
            Else
                ActivationState = ActivationStates.TamperedLicense
                RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.IsValidLicenseFile(): ActivationState = ActivationStates.TamperedLicense"))
            End If

        Catch ex As Exception
            RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.IsValidLicenseFile():", ex))
            MessageBox.Show("Error validating license: " & If(ex.InnerException, ex).ToString(), "Application Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return result
    End Function
#End Region

#Region "Internal Methods"

    ''' <summary>
    ''' Visual Basic only permits RaiseEvent inside the declaring class, so other types in the
    ''' assembly log through this method.
    ''' </summary>
    Friend Sub LogThis(e As Ralberen.Utilities.Objects.CustomEventArgs)
        RaiseEvent LogEvent(e)
    End Sub

    Friend Sub LogThisError(e As Ralberen.Utilities.Objects.CustomEventArgs)
        RaiseEvent ErrorEvent(e)
    End Sub

#End Region


#Region "Private Methods"
    ''' <summary>
    ''' Queries LicenseManager.GetLicenseInfo with the entered key, customer email and product name.
    ''' On any exception it sets IsWSError and WSErrorDescription, shows the error and returns
    ''' Nothing. This class only ever sets IsWSError to True, so the flag stays set after a later
    ''' successful call.
    ''' </summary>
    Private Function CallWSGetLicenseInfo() As LicenseInfo
        Dim l As New LicenseManager
        Dim result As LicenseInfo = Nothing
        Try
            If AlternateWSURL <> "" Then
                RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.CallWSGetLicenseInfo(): AlternateWSURL: " & AlternateWSURL))
                l.Url = AlternateWSURL
            End If
            RaiseEvent LogEvent(New Objects.CustomEventArgs(String.Format("Ralberen.Licensing.Activator.CallWSGetLicenseInfo():  LicenseKeyEntered: {0}; CustomerEmail: {1}; ProductName: {2}", LicenseKeyEntered, CustomerEmail, ProductName)))
            result = l.GetLicenseInfo(LicenseKeyEntered, CustomerEmail, ProductName)
        Catch ex As Exception
            IsWSError = True
            WSErrorDescription = If(ex.InnerException, ex).ToString()
            RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Licensing.Activator.CallWSGetLicenseInfo():", ex))
            MessageBox.Show("Error at Activator.CallWSGetLicenseInfo: " & If(ex.InnerException, ex).ToString(), "Application Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Decodes as UTF-8, mirroring the Encoding.UTF8.GetBytes call in EncryptLicense, so the text
    ''' read back matches what was written.
    ''' </summary>
    Private Shared Function ConvertByteArrayToString(ByVal byteArray() As Byte) As String
        Dim enc As Encoding = Encoding.UTF8
        Dim result As String = enc.GetString(byteArray)
        Return result
    End Function


    ''' <summary>
    ''' Validates before touching the file: an empty key or email throws ArgumentException rather
    ''' than returning False. It then writes the DPAPI-protected UTF-8 form of "key|email" or
    ''' "key|email|AppinTrial" to appindata.dat and returns True; open or write failures are
    ''' reported and return False.
    ''' </summary>
    Private Function EncryptLicense(ByVal LicenseKey As String, ByVal CustomerEmail As String, ByVal IsTrialKey As Boolean) As Boolean
        If CustomerEmail = "" Then
            Throw (New ArgumentException("No customer email data provided."))
        End If
        If LicenseKey = "" Then
            Throw (New ArgumentException("No license key data provided."))
        End If

        If DebugMode Then MessageBox.Show("Activator.EncryptLicense: Enter...", "Debug Mode", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Dim asEncryptedData As Byte()
        Dim asClearData As Byte()
        Dim fs As IO.FileStream
        Try
            ' OpenOrCreate reuses an existing file rather than replacing it, and the write below
            ' starts at its beginning.
            fs = New IO.FileStream(AppinDirectory & "\appindata.dat", IO.FileMode.OpenOrCreate)
        Catch ex As Exception
            RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.EncryptLicense():", ex))
            MessageBox.Show(If(ex.InnerException, ex).ToString(), "Application Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        'Concatenate the license key and email
        LicenseKey = String.Format("{0}|{1}", LicenseKey, CustomerEmail)
        ' Key "ABC" and email "MAIL" with the trial flag give "ABC|MAIL|AppinTrial", the
        ' three-field shape IsTrial looks for.
        If IsTrialKey Then
            LicenseKey &= "|AppinTrial"
        End If

        RaiseEvent LogEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.EncryptLicense(): LicenseKey = " & LicenseKey))

        Try
            asClearData = Encoding.UTF8.GetBytes(LicenseKey)
            ' Machine scope lets any account on this computer decrypt the data in DecryptLicense,
            ' but not another computer.
            asEncryptedData = ProtectedData.Protect(asClearData, Nothing, DataProtectionScope.LocalMachine)
            fs.Write(asEncryptedData, 0, asEncryptedData.Length)
            If DebugMode Then MessageBox.Show("Activator.EncryptLicense: Good!", "Debug Mode", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        Catch ex As Exception
            RaiseEvent ErrorEvent(New Objects.CustomEventArgs("Ralberen.Utilities.Activator.EncryptLicense(2):", ex))
            MessageBox.Show(If(ex.InnerException, ex).ToString(), "Application Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' Runs on both the success and failure paths of the write, so the file handle is
            ' released before the method returns.
            If fs IsNot Nothing Then fs.Close()
        End Try
    End Function

#End Region

End Class
End Namespace
