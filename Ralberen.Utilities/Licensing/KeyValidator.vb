' A license-key activation dialog. Initialize stores the Activator and sets the warning label. The
' activate button then checks for an Internet connection and non-empty key and email fields before
' passing the trimmed values to Activator.GetLicense. It reads Activator.LicenseInfo to pick a
' message by ProcessResult, FailureType and LicenseType, and closes the form only on success.
' Error and log events from the Activator are re-raised from this class with its own method
' prefix, so listeners subscribe here rather than to the Activator.
Namespace Licensing
Public Class KeyValidator
#Region " Events "
    'standard error and log events
    Friend Event ErrorEvent(ByVal e As Ralberen.Utilities.Objects.CustomEventArgs)
    Friend Event LogEvent(ByVal e As Ralberen.Utilities.Objects.CustomEventArgs)
    ''' <summary>
    ''' Wraps the Activator's exception in a new argument that carries this handler's prefix, so the
    ''' original exception travels on to this class's listeners.
    ''' </summary>
    Private Sub Activator_ErrorEvent(ByVal e As Ralberen.Utilities.Objects.CustomEventArgs) Handles Activator.ErrorEvent
        RaiseEvent ErrorEvent(New Ralberen.Utilities.Objects.CustomEventArgs("Ralberen.Utilities.KeyValidator.Activator_ErrorEvent():", e.Exception))
    End Sub
    Private Sub Activator_LogEvent(ByVal e As Ralberen.Utilities.Objects.CustomEventArgs) Handles Activator.LogEvent
        ' Raises LogEvent with an argument built from this handler's name only; no field of the
        ' incoming argument is copied into it.
        RaiseEvent LogEvent(New Ralberen.Utilities.Objects.CustomEventArgs("Ralberen.Utilities.KeyValidator.Activator_LogEvent():"))
    End Sub
#End Region

#Region " Class Instance Variables/Properties "
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses above bind to it; assigning a different instance
    ''' in Initialize moves both handlers to that instance.
    ''' </summary>
    Friend WithEvents Activator As Activator
    Private m_TalrelinActivated As Boolean
    Public Property TalrelinActivated() As Boolean
        Get
            Return m_TalrelinActivated
        End Get
        Set(ByVal value As Boolean)
            m_TalrelinActivated = value
        End Set
    End Property
#End Region

#Region " Sub Form Events and Control Events"

    ''' <summary>
    ''' Guard clauses run in a fixed order: connectivity, then key, then email. Only the first
    ''' problem found is reported, and no service call is made until all three pass.
    ''' </summary>
    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
        If Not Functions.IsInternetConnectionAvailable() Then
            Dim msg = "Your product cannot be activated until you have an active Internet connection."
            MessageBox.Show(msg, "Activation Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtLicenseKey.Text = "" Then
            MsgBox("Please enter a license key.", vbOKOnly, "Invalid License Key")
            Exit Sub
        End If
        If txtEmail.Text = "" Then
            MsgBox("Please enter an email address.", vbOKOnly, "Invalid Email")
            Exit Sub
        End If
        Try
            ' The AppStarting cursor is shown while GetLicense runs and is restored once it
            ' returns.
            Cursor.Current = Cursors.AppStarting
            ' LicenseKeyEntered receives the text as typed, while GetLicense receives trimmed
            ' copies of both fields.
            Activator.LicenseKeyEntered = txtLicenseKey.Text
            Activator.GetLicense(txtEmail.Text.Trim, txtLicenseKey.Text.Trim)
            Me.DialogResult = DialogResult.OK
            Cursor.Current = Cursors.Default
            ' A LicenseInfo of Nothing is treated as a check that did not complete, and it gets
            ' the same generic message as ProcessResults.Unknown.
            If Not Activator.LicenseInfo Is Nothing Then
                Select Case Activator.LicenseInfo.ProcessResult
                    ' Each Failed case shows its message and exits without closing, so the user
                    ' can correct the input and press Activate again.
                    Case LicensingWS.ProcessResults.Failed
                        Select Case Activator.LicenseInfo.FailureType
                            Case LicensingWS.FailureTypes.Unknown
                                'an unknown condition
                                Dim msg = "The licensing service returned an unknown error. Please try to validate your key again or visit http://www.vendor.example and contact technical support."
                                MessageBox.Show(msg, "Unknown Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            Case LicensingWS.FailureTypes.Internal
                                'there was an internal error with the license service
                                Dim msg = "The licensing service threw an internal error.  Please visit http://www.vendor.example and contact technical support."
                                MessageBox.Show(msg, "Licensing Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            Case LicensingWS.FailureTypes.InvalidEmail
                                'the email address they input was not valid
                                Dim msg As String = String.Format("Licensing error: {0}{0}{1}{0}{0}Please enter the email address that you used when you purchased the product.", vbCrLf, "Invalid email address")
                                MessageBox.Show(msg, "Licensing Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            Case LicensingWS.FailureTypes.InvalidKey
                                'the key entered was not valid for this customer
                                Dim msg As String = String.Format("Licensing error: {0}{0}{1}{0}{0}Please try to validate your key again.", vbCrLf, "Invalid license key")
                                MessageBox.Show(msg, "Licensing Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            ' Under Failed, ActivationCountExceeded gets the generic
                            ' unexpected-error text. The specific over-limit message is reached
                            ' only through the Success/Full branch below.
                            Case LicensingWS.FailureTypes.ActivationCountExceeded
                                'unexpected error here
                                Dim msg = "The licensing service returned an unexpected error. Please try to validate your key again or visit http://www.vendor.example and contact technical support."
                                MessageBox.Show(msg, "Unknown Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                        End Select
                    Case LicensingWS.ProcessResults.Success
                        Select Case Activator.LicenseInfo.LicenseType
                            Case LicensingWS.LicenseTypes.Full
                                ' A Success result with a Full license is still checked for
                                ' ActivationCountExceeded, and that case shows the over-limit
                                ' message instead of confirming activation.
                                If Activator.LicenseInfo.FailureType = LicensingWS.FailureTypes.ActivationCountExceeded Then
                                    'the number of licenses have been exhausted for this key
                                    Dim msg As String = String.Format("Licensing error: {0}{0}{1}{0}{0}You have exceeded the number of allowed activations for your license. Please visit http://www.vendor.example to purchase more licenses or to contact sales support.", vbCrLf, "License Limit Exceeded")
                                    MessageBox.Show(msg, "Licensing Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Else
                                    ' Counts are shown only when more than one activation is
                                    ' allowed. For example, ActivationsUsed 2 and
                                    ' ActivationsAllowed 3 give "You have used 2 activations out
                                    ' of 3 allowed." An allowance of 1 or less gets the plain
                                    ' confirmation.
                                    If Activator.LicenseInfo.ActivationsAllowed > 1 Then
                                        'they have more than 1 activation
                                        Dim msg As String = String.Format("Your license key has been accepted and your product has been activated. You have used {0} activations out of {1} allowed.", Activator.LicenseInfo.ActivationsUsed, Activator.LicenseInfo.ActivationsAllowed)
                                        MessageBox.Show(msg, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Else
                                        'they have only 1 activation
                                        Dim msg As String = "Your license key has been accepted and your product has been activated."
                                        MessageBox.Show(msg, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    End If
                                End If
                            Case LicensingWS.LicenseTypes.Subscription
                                Dim msg As String = "Your license key has been accepted and your product has been activated."
                                MessageBox.Show(msg, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Case LicensingWS.LicenseTypes.Trial
                                ' TrialLength fills the day count. For example, 30 gives "valid
                                ' for 30 days from the date of first activation."
                                Dim msg As String = String.Format("Your license key has been accepted and your product has been activated. This trial version is valid for {0} days from the date of first activation.", Activator.LicenseInfo.TrialLength)
                                MessageBox.Show(msg, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End Select
                        ' Reached for every Success result, including the over-limit case and any
                        ' LicenseType not matched above, which closes the form without showing a
                        ' message.
                        Me.Close()
                        Exit Sub
                    ' A ProcessResult that matches none of the three cases shows nothing and
                    ' leaves the form open.
                    Case LicensingWS.ProcessResults.Unknown
                        'generic error
                        Dim msg = "An unknown error has occurred. Please try to validate your key again or visit http://www.vendor.example and contact technical support."
                        MessageBox.Show(msg, "Unknown Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                End Select
            Else    'this tells me that the activator was not able to complete the check for some reason
                    'generic error
                Dim msg = "An unknown error has occurred. Please try to validate your key again or visit http://www.vendor.example and contact technical support."
                MessageBox.Show(msg, "Unknown Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Catch ex As Exception
            ' If(ex.InnerException, ex) shows the inner exception when there is one, otherwise the
            ' caught exception. This also covers GetLicense failures and a Nothing Activator.
            MessageBox.Show("Error at KeyValidator.cmdActivate_Click: " & If(ex.InnerException, ex).ToString, "Application Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Cancel tells the caller that activation was abandoned.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Process.Start hands the URL to the system's default handler. A failure there is
            ' shown in a message box rather than propagated.
            System.Diagnostics.Process.Start("http://www.vendor.example")
        Catch ex As Exception
            MessageBox.Show(If(ex.InnerException, ex).ToString, "Application Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            ' Same pattern as the first link, pointing at the orders and sales help page.
            System.Diagnostics.Process.Start("http://www.vendor.example/pges/orders-and-sales-faq")
        Catch ex As Exception
            MessageBox.Show(If(ex.InnerException, ex).ToString, "Application Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Expected to run before the dialog is used, because the click handler dereferences Activator
    ''' without checking it for Nothing.
    ''' </summary>
    Public Sub Initialize(ByVal licenseActivator As Activator)
        Try
            ' Assigned before the null check, so passing Nothing also clears any previous
            ' Activator and detaches its event handlers.
            Me.Activator = licenseActivator
            If Not licenseActivator Is Nothing Then
                Me.Activator.LogThis(New Ralberen.Utilities.Objects.CustomEventArgs("Ralberen.Utilities.Licensing.KeyValidator.Initialize(): Enter..."))
                ' The warning names the product through the Activator's ProductName, for example
                ' "This copy of X is not registered."
                lblWarning.Text = String.Format("This copy of {0} is not registered.", licenseActivator.ProductName)
            Else
                ' With no Activator there is nothing to log through, so the label is the only sign
                ' of the problem.
                lblWarning.Text = ("AN UNEXPECTED ERROR OCCURRED")
                Exit Sub
            End If
        Catch ex As Exception
            ' Errors are logged only when an Activator is present. Otherwise they are silently
            ' discarded.
            If Not Me.Activator Is Nothing Then
                Me.Activator.LogThisError(New Ralberen.Utilities.Objects.CustomEventArgs("Ralberen.Utilities.Licensing.KeyValidator.Initialize():", ex))
            End If
        End Try
    End Sub

#End Region

End Class
End Namespace
