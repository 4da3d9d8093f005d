''' <summary>
''' One window with the Ralberen.Controls parts; the list beside the AboutBox shows what their events report
''' (after validation, "?" marks a recipient still to resolve).
''' </summary>
Public Class MainForm
    Inherits Form

    Private ReadOnly Log As New ListBox With {.Dock = DockStyle.Fill}
    Private ReadOnly About As New AboutBox With {.ProductName = "Controls Example", .Version = "1.0", .UserInfo = "ann@example.com",
        .DaysRemainingInTrial = 14, .ActivationState = AboutBox.ActivationStates.Trial}
    Private ReadOnly Box As New RecipientsTextBox With {.Dock = DockStyle.Top}

    Public Sub New()
        Text = "Ralberen.Controls example"
        ClientSize = New Size(1000, 600)
        Dim side As New Panel With {.Dock = DockStyle.Left, .AutoSize = True}
        side.Controls.Add(About)
        ' Dock layout runs from the last control in the collection to the first. The two banners
        ' take the top first, then the recipients box and then the side panel. Log, listed first,
        ' fills what is left.
        Controls.AddRange({Log, side, Box, New FormBannerB With {.Dock = DockStyle.Top}, New FormBanner With {.Dock = DockStyle.Top}})
        ' Each AboutBox handler goes through Report, which writes a state back into the box.
        ' Activate moves it to Registered and Deauthorize to Unregistered, while the support-log
        ' and close handlers keep the current state and only log it.
        AddHandler About.OnActivate, Sub(s, e) Report("AboutBox.OnActivate", AboutBox.ActivationStates.Registered)
        AddHandler About.OnDeauthorize, Sub(s, e) Report("AboutBox.OnDeauthorize", AboutBox.ActivationStates.Unregistered)
        AddHandler About.OnSendSupportLog, Sub(s, e) Report("AboutBox.OnSendSupportLog", About.ActivationState)
        AddHandler About.OnClose, Sub(s, e) Report("AboutBox.OnClose", About.ActivationState)
        AddHandler Box.OnShowAddressBook, Sub(s, e) Log.Items.Add("RecipientsTextBox.OnShowAddressBook")
        AddHandler Box.OnResolveNames, AddressOf ResolveNames
        AddHandler Box.RichTextBox1.Validated, Sub(s, e) Log.Items.Add($"Validated: Resolved={Box.Resolved}, " &
            String.Join(", ", Box.RecipientsCollection.Cast(Of Objects.Recipient)().Select(Function(r) r.EmailAddress & If(r.Resolved, "", "?"))))
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' Set after the base OnLoad, so the log reports two recipients and the text they were
        ' joined into, with the default semicolon between them.
        Box.Recipients = {"ann@example.com", "Bob"}
        Log.Items.Add("Loaded: " & Box.RecipientsCollection.Count & " recipients from " & Box.RecipientsText)
    End Sub

    ''' <summary>
    ''' The state is written into the AboutBox before logging, so its captions and buttons change
    ''' with each press, as the AboutBox tests check for every state.
    ''' </summary>
    Private Sub Report(what As String, state As AboutBox.ActivationStates)
        About.ActivationState = state
        Log.Items.Add($"{what}: now {state}")
    End Sub

    ' Marks each name with an "@" as resolved (black) and any other as not (red).
    Private Sub ResolveNames(sender As Object, e As EventArgs)
        ' Each recipient's own address text is passed as the text to find; the tests expect a
        ' case-insensitive search that colours only the first match.
        For Each r As Objects.Recipient In Box.RecipientsCollection
            Box.ResolveRecipient(r.EmailAddress, r.EmailAddress.Contains("@"))
        Next
        Log.Items.Add("RecipientsTextBox.OnResolveNames")
    End Sub

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on its UI thread, for the clipboard and
    ''' common dialogs among others.
    ''' </summary>
    <STAThread>
    Public Shared Sub Main()
        Application.Run(New MainForm())
    End Sub
End Class
