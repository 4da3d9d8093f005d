''' <summary>
''' Tests how RecipientsTextBox turns recipients, given as an array or as delimited text, into its
''' RecipientsCollection, and how validation sets Resolved. It also tests how ResolveRecipient
''' colours text and how the label and buttons follow RecipientType and raise events. Each box is
''' added to a form that is shown, because recipients are set in the form's Load handler or after
''' showing, and ValidateChildren only validates shown controls. Listed turns the collection into
''' address, Resolved and TextToResolve per recipient joined by "|", so one assertion checks the
''' whole collection.
''' </summary>
Public Class RecipientsTextBoxTests
    Private Shared Function Listed(box As RecipientsTextBox) As String
        Return String.Join("|", box.RecipientsCollection.Cast(Of Objects.Recipient)().
            Select(Function(r) $"{r.EmailAddress} {r.Resolved} {r.TextToResolve}"))
    End Function

    <Theory>
    <InlineData(RecipientsTextBox.AddressDelimiterTypes.SemiColon, ";")>
    <InlineData(RecipientsTextBox.AddressDelimiterTypes.Comma, ",")>
    Public Sub TextBecomesRecipientsOnLoadAndAfterAnEdit(type As RecipientsTextBox.AddressDelimiterTypes, d As String)
        Using f As New Form, box As New RecipientsTextBox With {.AddressDilimiterType = type}
            f.Controls.Add(box)
            ' A box never placed on a form is expected to join the Recipients array at once, using
            ' the chosen delimiter and no space.
            Assert.Equal($"ann@x.com{d}Bob", New RecipientsTextBox With {.AddressDilimiterType = type, .Recipients = {"ann@x.com", "Bob"}}.RecipientsText)
            ' Set in Load, so both entries are expected as loaded recipients: resolved, with no
            ' text left to resolve, and the padded name trimmed.
            AddHandler f.Load, Sub() box.Recipients = {"ann@x.com", " Bob "}
            f.Show()
            Assert.Equal("ann@x.com True |Bob True ", Listed(box))
            f.ValidateChildren()
            Assert.True(box.Resolved)
            ' Replacing the text after loading is expected to make both entries unresolved, each
            ' keeping its typed text as TextToResolve, so Resolved turns False.
            box.RecipientsText = $"cy@z.com{d}Dee"
            f.ValidateChildren()
            Assert.False(box.Resolved)
            Assert.Equal("cy@z.com False cy@z.com|Dee False Dee", Listed(box))
        End Using
    End Sub

    <Fact>
    Public Sub RecipientsBecomeTextThatValidatesAsResolved()
        Using f As New Form, box As New RecipientsTextBox, early As New RecipientsTextBox With {.Recipients = {"ann@x.com", "Bob"}}
            f.Controls.AddRange({box, early})
            f.Show()
            ' Set after showing, so the text follows at once; setting Recipients again replaces
            ' the entries rather than adding to them.
            box.Recipients = {"ann@x.com", "Bob"}
            Assert.Equal("ann@x.com;Bob", box.RecipientsText)
            box.Recipients = {"cy@z.com"}
            f.ValidateChildren()
            Assert.Equal("cy@z.com", box.RecipientsText)
            Assert.True(box.Resolved)
            Assert.Equal("cy@z.com True ", Listed(box))
            ' Set before Load: loaded then, so the user's first edit is not taken as loaded.
            Assert.Equal("ann@x.com True |Bob True ", Listed(early))
            ' Typing other text unresolves the box. Retyping the exact loaded text resolves both
            ' entries again, so loaded entries are expected to be matched back by their text.
            early.RichTextBox1.Text = "cy@z.com"
            f.ValidateChildren()
            Assert.False(early.Resolved)
            early.RichTextBox1.Text = "ann@x.com;Bob"
            f.ValidateChildren()
            Assert.True(early.Resolved)
            Assert.Equal("ann@x.com True |Bob True ", Listed(early))
        End Using
    End Sub

    <Fact>
    Public Sub AnEmptyTextLoadsNoRecipients()
        ' Text set before Load is cleared in Load. With nothing loaded, the collection is expected
        ' to stay Nothing while Resolved is still True.
        Using f As New Form, box As New RecipientsTextBox With {.RecipientsText = "old"}
            f.Controls.Add(box)
            AddHandler f.Load, Sub() box.RecipientsText = ""
            f.Show()
            f.ValidateChildren()
            Assert.Null(box.RecipientsCollection)
            Assert.True(box.Resolved)
            ' Once recipients have been loaded, clearing the text is expected to leave an empty
            ' collection instead of Nothing.
            box.Recipients = {"Bob"}
            box.RecipientsText = ""
            f.ValidateChildren()
            Assert.Empty(box.RecipientsCollection)
        End Using
    End Sub

    <Fact>
    Public Sub ResolvingColoursTheFirstMatchRedOrBlack()
        ' In "Bob; bobby" the second name starts at index 5 and is 5 characters long, after "Bob",
        ' the semicolon and the space.
        Using f As New Form, box As New RecipientsTextBox With {.RecipientsText = "Bob; bobby"}
            f.Controls.Add(box)
            f.Show()
            Dim rtb = box.RichTextBox1
            ' "BOBBY" matches "bobby" whatever the case, and only that span is expected red; the
            ' first five characters keep their colour.
            box.ResolveRecipient("BOBBY", False)
            rtb.Select(5, 5)
            Assert.Equal(Color.Red, rtb.SelectionColor)
            rtb.Select(0, 5)
            Assert.NotEqual(Color.Red, rtb.SelectionColor)
            box.ResolveRecipient("bobby", True)
            rtb.Select(5, 5)
            Assert.Equal(Color.Black, rtb.SelectionColor)
            ' "cy" matches no entry, so no red is expected to appear at the current selection.
            box.ResolveRecipient("cy", False)
            Assert.False(rtb.SelectionColor = Color.Red)
        End Using
    End Sub

    <Fact>
    Public Sub LabelFollowsTheTypeAndButtonsRaiseTheirEvents()
        Using f As New Form, box As New RecipientsTextBox
            f.Controls.Add(box)
            f.Show()
            ' Labels and buttons are found by control name, so lblRecipientLabel, cmdAddressBook
            ' and cmdResolveNames must keep these names for the tests to run.
            Dim labels = {RecipientsTextBox.RecipientTypes.Cc, RecipientsTextBox.RecipientTypes.Bcc, RecipientsTextBox.RecipientTypes.ToField}.
                Select(Function(t)
                           box.RecipientType = t
                           Return box.Controls("lblRecipientLabel").Text
                       End Function).ToArray()
            Assert.Equal({"Cc:", "Bcc:", "To:"}, labels)
            Dim hits As New List(Of String)
            AddHandler box.OnShowAddressBook, Sub(s, e) hits.Add("Book " & (s Is box))
            AddHandler box.OnResolveNames, Sub(s, e) hits.Add("Resolve " & (s Is box))
            ' The string indexer of Controls returns Nothing for an unknown name, so a renamed
            ' button makes this line throw.
            CType(box.Controls("cmdAddressBook"), Button).PerformClick()
            CType(box.Controls("cmdResolveNames"), Button).PerformClick()
            Assert.Equal({"Book True", "Resolve True"}, hits)
        End Using
    End Sub
End Class
