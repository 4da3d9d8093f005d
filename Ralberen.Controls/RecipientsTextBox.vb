Imports Ralberen.Controls.Objects

''' <summary>
''' RichTextBox1 holds the typed text, and LoadRecipients turns it into RecipientsCollection by
''' splitting on AddressDelimiter.
''' </summary>
Public Class RecipientsTextBox

#Region "Custom Events"

    ''' <summary>
    ''' Both events only notify, with this control as sender; the handler does the lookup.
    ''' </summary>
    Public Event OnShowAddressBook As EventHandler

    Public Event OnResolveNames As EventHandler
#End Region

#Region "Properties"
    Private _recipientsText As String
    Private _addressDelimiter As String
    Private _addressDilimiterType As AddressDelimiterTypes
    Private _recipients As String()

    ''' <summary>
    ''' Stays Nothing until AddressDilimiterType is set or Load runs, and Load overwrites any
    ''' value set here directly.
    ''' </summary>
    Public Property AddressDelimiter() As String
        Get
            Return _addressDelimiter
        End Get
        Set(ByVal value As String)
            _addressDelimiter = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(AddressDelimiterTypes.SemiColon),
     System.ComponentModel.Category("Custom"),
     System.ComponentModel.Description("The type of address delimiter.")> _
    Public Property AddressDilimiterType As AddressDelimiterTypes
        Get
            Return _addressDilimiterType
        End Get
        Set(ByVal value As AddressDelimiterTypes)
            _addressDilimiterType = value
            ' Comma is the only other type, so anything but SemiColon maps to ",".
            If value = AddressDelimiterTypes.SemiColon Then
                Me.AddressDelimiter = ";"
            Else
                Me.AddressDelimiter = ","
            End If
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' True from Load until the first text change, which takes that text as already resolved.
    ''' </summary>
    Private Property Loading() As Boolean

    ''' <summary>
    ''' Contains old values. If old values are not empty and new values are there, it indicates an edit is in progress.
    ''' </summary>
    Public Property OldValue As String

    ''' <summary>
    ''' Contains values to load.
    ''' </summary>
    <System.ComponentModel.Description("A list of recipient names or emails."),
    System.ComponentModel.Category("Custom")>
    Public Property Recipients() As String()
        Get
            Return _recipients
        End Get
        Set(ByVal value As String())
            _recipients = value
            ' Nothing leaves the text as it is but clears OldValue, so any non-empty text
            ' counts as edited at the next validation.
            If value Is Nothing Then
                OldValue = ""
                Exit Property
            End If
            ' An empty array leaves the text unchanged; two or more entries are joined with
            ' AddressDelimiter, which stays Nothing only while the type is the default SemiColon.
            Dim delimiter As String = If(AddressDelimiter, ";")
            If value.Length <> 0 Then
                If value.Length = 1 Then
                    RecipientsText = value(0)
                Else
                    RichTextBox1.Text = Join(value, delimiter)
                End If
            End If
            ' Snapshot taken after setting the text, so validation sees no edit until the user
            ' changes it.
            OldValue = RichTextBox1.Text
            Me.Invalidate()
        End Set
    End Property

    Public Property RecipientsCollection As Collection

    ''' <summary>
    ''' Reads the rich text box, not the stored field.
    ''' </summary>
    Public Property RecipientsText() As String
        Get
            Return RichTextBox1.Text
        End Get
        Set(ByVal value As String)
            _recipientsText = value
            RichTextBox1.Text = value
        End Set
    End Property

    Dim _recipientType As RecipientTypes

    <System.ComponentModel.Category("Custom"), System.ComponentModel.DefaultValue(RecipientTypes.ToField), System.ComponentModel.Description("The recipient type.")> _
    Property RecipientType() As RecipientTypes
        Get
            Return _recipientType
        End Get
        Set(ByVal value As RecipientTypes)

            _recipientType = value

            Select Case value
                Case RecipientTypes.Cc
                    Me.lblRecipientLabel.Text = "Cc:"
                Case RecipientTypes.Bcc
                    Me.lblRecipientLabel.Text = "Bcc:"
                Case RecipientTypes.ToField
                    Me.lblRecipientLabel.Text = "To:"
                ' Unknown values fall back to the "To:" label.
                Case Else
                    Me.lblRecipientLabel.Text = "To:"
            End Select
            Me.Invalidate()
        End Set
    End Property

    Dim _Resolved As Boolean

    ''' <summary>
    ''' Flags the value as resolved or not. False is unresolved.
    ''' </summary>
    Public Property Resolved As Boolean
        Get
            Return _Resolved
        End Get
        Set(value As Boolean)
            _Resolved = value
        End Set
    End Property

    Dim _showAddressResolverButton As Boolean

    ''' <summary>
    ''' Shows the address resolver button.
    ''' </summary>
    <System.ComponentModel.Category("Custom"),
     System.ComponentModel.Description("Displays the resolve names button."),
     System.ComponentModel.DefaultValue(True)>
    Public Property ShowAddressResolverButton As Boolean
        Get
            Return _showAddressResolverButton
        End Get
        Set(value As Boolean)
            _showAddressResolverButton = value
            Me.cmdResolveNames.Visible = value
            Me.Invalidate()
        End Set
    End Property

    Dim _showAddressBookButton As Boolean

    ''' <summary>
    ''' Shows the address book button.
    ''' </summary>
    <System.ComponentModel.Description("Displays the address book button."),
    System.ComponentModel.Category("Custom"),
    System.ComponentModel.DefaultValue(True)>
    Public Property ShowAddressBookButton As Boolean
        Get
            Return _showAddressBookButton
        End Get
        Set(value As Boolean)
            _showAddressBookButton = value
            Me.cmdAddressBook.Visible = value
        End Set
    End Property

#End Region


    Private Sub cmdAddressBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddressBook.Click
        RaiseEvent OnShowAddressBook(Me, e)
    End Sub

    Private Sub cmdResolveNames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResolveNames.Click
        RaiseEvent OnResolveNames(Me, e)

    End Sub

    Private Sub RecipientsText_TextChanged(sender As Object, e As EventArgs) Handles _
        txtRecipients.TextChanged,
        RichTextBox1.TextChanged
        ' Runs once after Load; empty text leaves RecipientsCollection unset.
        If Loading Then
            OldValue = RecipientsText
            If RecipientsText <> "" Then
                LoadRecipients(Loading)
            End If
            Loading = False
        End If
    End Sub

    Private Sub RecipientsText_Validated(sender As Object, e As EventArgs) Handles _
     txtRecipients.Validated,
     RichTextBox1.Validated

        ' OldValue is not updated here, so every later validation still compares against the
        ' text first loaded.
        If Not Loading Then
            ''Always load the addresses, in case the text has changed.
            If RecipientsText <> OldValue Then
                Resolved = False
                LoadRecipients(False)
            Else
                Me.Resolved = True
                ' The text is the loaded one again, so the collection is rebuilt from it.
                If RecipientsCollection IsNot Nothing Then LoadRecipients(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Repeats the delimiter mapping because the property setter never runs when the default
    ''' type is kept. Loading is set last so the next text change is treated as loaded data,
    ''' unless Recipients was set before Load.
    ''' </summary>
    Private Sub RecipientsTextBox_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.AddressDilimiterType = AddressDelimiterTypes.SemiColon Then
            Me.AddressDelimiter = ";"
        Else
            Me.AddressDelimiter = ","
        End If
        Resolved = False
        ' Recipients set before Load already gave the loaded text, so the next change is the user's.
        If String.IsNullOrEmpty(OldValue) Then
            Loading = True
        Else
            LoadRecipients(True)
        End If
    End Sub
    Private Sub LoadRecipients(ResolvedByDefault As Boolean)
        RecipientsCollection = New Collection
        ' An empty text loads no recipient.
        If RecipientsText = "" Then Exit Sub

        Dim RecipientsArray() As String = Split(RecipientsText, AddressDelimiter)
        Dim Recipient As Recipient
        For Each Name As String In RecipientsArray
            ''Load the collection.
            Recipient = New Recipient
            Recipient.EmailAddress = Trim(Name)
            If ResolvedByDefault Then
                Recipient.Resolved = True
            Else
                Recipient.TextToResolve = Trim(Name)
            End If
            RecipientsCollection.Add(Recipient)
        Next
    End Sub


    Enum RecipientTypes
        ToField
        Cc
        Bcc
    End Enum

    Enum AddressDelimiterTypes
        SemiColon
        Comma
    End Enum

    Public Sub ResolveRecipient(recipient As Recipient, resolved As Boolean)

    End Sub


    ''' <summary>
    ''' Colours the first case-insensitive match of name, black when resolved and red when not;
    ''' a name not in the text is left alone.
    ''' </summary>
    Public Sub ResolveRecipient(name As String, resolved As Boolean)
        SetRecipientIndicator(name, resolved)
    End Sub

    Private Sub SetRecipientIndicator(name As String, resolved As Boolean)

        Dim position As Integer = InStr(RecipientsText, name, CompareMethod.Text)
        ' A name that is no longer in the text has nothing to colour.
        If position = 0 Then Exit Sub
        ' InStr is one-based and SelectionStart zero-based, hence the minus one.
        RichTextBox1.SelectionStart = position - 1
        RichTextBox1.SelectionLength = Len(name)
        If resolved Then
            RichTextBox1.SelectionColor = System.Drawing.Color.Black
        Else
            RichTextBox1.SelectionColor = System.Drawing.Color.Red
        End If

    End Sub
End Class
