<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class AboutBoxTests
    ' Each state is set after Registered, so what a state leaves out keeps Registered's value.
    <Theory>
    <InlineData(AboutBox.ActivationStates.Registered, "Registered|hidden|True|True")>
    <InlineData(AboutBox.ActivationStates.Trial, "Trial (12 days remaining)|Enable Full Version 116|True|True")>
    <InlineData(AboutBox.ActivationStates.TrialExpired, "Trial (EXPIRED)|Enable Full Version 116|True|True")>
    <InlineData(AboutBox.ActivationStates.Unregistered, "Unregistered|Activate 75|False|False")>
    <InlineData(AboutBox.ActivationStates.UnregisteredTrial, "Trial (UNACTIVATED)|Activate 75|True|False")>
    <InlineData(AboutBox.ActivationStates.TamperedLicense, "INVALID|Activate 75|True|True")>
    <InlineData(AboutBox.ActivationStates.Unknown, "(error; Please contact technical support)|hidden|True|False")>
    Public Sub CaptionsAndButtonsFollowTheActivationState(state As AboutBox.ActivationStates, expected As String)
        ' The form is shown because Control.Visible reads False while any parent is hidden.
        ' Without it the button and label visibility in the expected strings could not be checked.
        ' DaysRemainingInTrial of 12 is what the Trial row shows.
        Using f As New Form, box As New AboutBox With {.DaysRemainingInTrial = 12}
            f.Controls.Add(box)
            f.Show()
            box.ActivationState = AboutBox.ActivationStates.Registered
            box.ActivationState = state
            Dim a = box.cmdActivate
            ' The expected text joins four parts with "|": the registration label, then the
            ' activate button's caption and width (or "hidden"), then whether the deauthorize
            ' button and the user-info label are visible.
            Assert.Equal("License Type: " & expected, String.Join("|", box.lblRegistrationInformation.Text,
                If(a.Visible, a.Text & " " & a.Width, "hidden"), box.cmdDeauthorize.Visible, box.lblUserInfo.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub ShowsTheProductAndRaisesItsFourEventsAsItself()
        ' Each handler records whether the sender is the box itself, so the final list shows every
        ' event was raised with the AboutBox as sender.
        Using f As New Form, box As New AboutBox With {.ProductName = "Touch", .Version = "2.1", .UserInfo = "ann@x.com"}
            Dim hits As New List(Of String)
            AddHandler box.OnActivate, Sub(s, e) hits.Add("Activate " & (s Is box))
            AddHandler box.OnClose, Sub(s, e) hits.Add("Close " & (s Is box))
            AddHandler box.OnSendSupportLog, Sub(s, e) hits.Add("Log " & (s Is box))
            AddHandler box.OnDeauthorize, Sub(s, e) hits.Add("Deauthorize " & (s Is box))
            f.Controls.Add(box)
            f.Show()
            ' The version and user-info labels are expected to add their own "Version: " and
            ' "Registered to: " prefixes to the values set above.
            Assert.Equal("Touch|Version: 2.1|Registered to: ann@x.com",
                String.Join("|", box.lblProductName.Text, box.lblVersion.Text, box.lblUserInfo.Text))
            ' PerformClick raises Click only on a visible, enabled button, and the theory expects
            ' the activate button hidden when Registered, so Unregistered is set first.
            box.ActivationState = AboutBox.ActivationStates.Unregistered
            box.cmdActivate.PerformClick()
            box.cmdClose.PerformClick()
            box.cmdSendSupportLog.PerformClick()
            ' Registered again, because the theory expects the deauthorize button hidden in
            ' Unregistered, so its click would raise nothing.
            box.ActivationState = AboutBox.ActivationStates.Registered
            box.cmdDeauthorize.PerformClick()
            Assert.Equal({"Activate True", "Close True", "Log True", "Deauthorize True"}, hits)
        End Using
    End Sub
End Class
