' A user control for an About panel that shows the product name, version, image, licence status
' and registered user, and passes its four button clicks to the host as events. The host sets the
' public properties. Each setter stores its backing field, writes the matching label or picture
' box, and calls Invalidate. The ActivationState setter also chooses the status text and which
' buttons show. The trial text reads DaysRemainingInTrial at the moment ActivationState is
' assigned, so set the days first.
Imports System.ComponentModel

''' <summary>
''' Allows the display of an "About" dialog complete with the ability to register the product and/or to send the 
''' support log.
''' </summary>
Public Class AboutBox

    ''' <summary>
    ''' The possible activation states of the Appin
    ''' </summary>
    Public Enum ActivationStates As Integer
        Unknown = 0
        Registered = 1
        Trial = 2
        Unregistered = 3
        UnregisteredTrial = 4
        TrialExpired = 5
        TamperedLicense = 6
    End Enum

    ''' <summary>
    ''' Each event passes this control as sender along with the button's own EventArgs. The control
    ''' does no closing, activation or log sending itself; it leaves that to the host's handlers.
    ''' </summary>
    Public Event OnClose As EventHandler
    Public Event OnActivate As EventHandler
    Public Event OnDeauthorize As EventHandler
    Public Event OnSendSupportLog As EventHandler

    <DefaultValue(0), _
    Category("Custom"), _
    Description("The current activation state of the Appin")> _
    Public Property ActivationState() As ActivationStates
        Get
            Return _activationState
        End Get
        Set(value As ActivationStates)
            ' Each case below sets only some controls. Anything a case leaves alone keeps what an
            ' earlier assignment set. For example, going from Registered to TamperedLicense leaves
            ' cmdDeauthorize visible.
            _activationState = value

            Select Case value
                Case ActivationStates.Registered
                    lblRegistrationInformation.Text = "License Type: Registered"
                    lblUserInfo.Visible = True
                    cmdActivate.Visible = False
                    cmdDeauthorize.Visible = True
                Case ActivationStates.TamperedLicense
                    lblRegistrationInformation.Text = "License Type: INVALID"
                    lblUserInfo.Visible = True
                    cmdActivate.Text = "Activate"
                    cmdActivate.Visible = True
                    ' The width is 75 when the button reads "Activate" and 116 when it reads the
                    ' longer "Enable Full Version".
                    cmdActivate.Width = 75
                Case ActivationStates.Trial
                    ' The day count is read only here. With 12 days the label shows "License Type:
                    ' Trial (12 days remaining)". Changing DaysRemainingInTrial later does not
                    ' update the label until ActivationState is assigned again.
                    lblRegistrationInformation.Text = String.Format("License Type: Trial ({0} days remaining)", DaysRemainingInTrial)
                    lblUserInfo.Visible = True
                    cmdActivate.Text = "Enable Full Version"
                    cmdActivate.Visible = True
                    cmdActivate.Width = 116
                Case ActivationStates.TrialExpired
                    lblRegistrationInformation.Text = "License Type: Trial (EXPIRED)"
                    cmdActivate.Text = "Enable Full Version"
                    cmdActivate.Visible = True
                    cmdActivate.Width = 116
                Case ActivationStates.Unknown
                    lblRegistrationInformation.Text = "License Type: (error; Please contact technical support)"
                    lblUserInfo.Visible = False
                Case ActivationStates.Unregistered
                    lblRegistrationInformation.Text = "License Type: Unregistered"
                    lblUserInfo.Visible = False
                    cmdActivate.Visible = True
                    cmdActivate.Text = "Activate"
                    cmdActivate.Width = 75
                    cmdDeauthorize.Visible = False
                Case ActivationStates.UnregisteredTrial
                    lblRegistrationInformation.Text = "License Type: Trial (UNACTIVATED)"
                    lblUserInfo.Visible = False
                    cmdActivate.Visible = True
                    cmdActivate.Text = "Activate"
                    cmdActivate.Width = 75
            End Select

            ' Asks for a repaint so the new text and visibility show at once.
            Me.Invalidate()
        End Set
    End Property

    <DefaultValue(0), _
    Category("Custom"), _
    Description("Days left in the trial period.")> _
    Public Property DaysRemainingInTrial As Long
        Get
            Return _daysRemainingInTrial
        End Get
        Set(value As Long)
            ' Only stores the value and changes nothing on screen. It affects the label only
            ' through the Trial case of ActivationState.
            _daysRemainingInTrial = value
        End Set
    End Property

    <DefaultValue("Product Name"), _
    Category("Custom"), _
    Description("The name of the product.")> _
    Public Property ProductName() As String
        Get
            Return _productName
        End Get
        Set(value As String)
            _productName = value
            ' The label shows the name exactly as given, with no prefix, unlike Version and
            ' UserInfo.
            lblProductName.Text = value

            Me.Invalidate()
        End Set
    End Property

    <DefaultValue("1.0.0.0"), Description("The version number of the product."), Category("Custom")> _
    Public Property Version() As String
        Get
            Return _version
        End Get
        Set(value As String)
            _version = value
            ' A value of "2.1" is shown as "Version: 2.1".
            lblVersion.Text = "Version: " & value

            Me.Invalidate()
        End Set
    End Property

    <Category("Custom"), _
    Description("The product image.")> _
    Public Property ProductImage() As Bitmap
        Get
            Return _productImage
        End Get
        Set(value As Bitmap)
            _productImage = value
            PictureBoxProductImage.Image = value

            Me.Invalidate()
        End Set
    End Property

    <Category("Custom"), _
    Description("The name or email of the user."), _
    DefaultValue("Registered to")> _
    Public Property UserInfo As String
        Get
            Return _userInfo
        End Get
        Set(value As String)
            _userInfo = value
            ' lblUserInfo stays hidden in the Unknown, Unregistered and UnregisteredTrial states,
            ' even after this text is set.
            lblUserInfo.Text = "Registered to: " & value

            Me.Invalidate()
        End Set
    End Property


    Private _activationState As ActivationStates
    Private _daysRemainingInTrial As Long
    Private _productImage As Bitmap
    Private _productName As String
    Private _registrationInformation As String
    Private _userInfo As String
    ''' <summary>
    ''' This is the only backing field with an initial value. Until a setter runs, the labels keep
    ''' their designer text, even though _activationState starts at 0 (Unknown).
    ''' </summary>
    Private _version As String = "1.0.0.0"

    Private Sub cmdActivate_Click(sender As Object, e As EventArgs) Handles cmdActivate.Click
        ' Forwards the click unchanged. The same button is used for both "Activate" and "Enable
        ' Full Version".
        RaiseEvent OnActivate(Me, e)
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        RaiseEvent OnClose(Me, e)
    End Sub

    Private Sub cmdDeauthorize_Click(sender As Object, e As EventArgs) Handles cmdDeauthorize.Click
        ' cmdDeauthorize is shown only by the Registered case and hidden only by the Unregistered
        ' case.
        RaiseEvent OnDeauthorize(Me, e)
    End Sub

    Private Sub cmdSendSupportLog_Click(sender As Object, e As EventArgs) Handles cmdSendSupportLog.Click
        RaiseEvent OnSendSupportLog(Me, e)
    End Sub
End Class
