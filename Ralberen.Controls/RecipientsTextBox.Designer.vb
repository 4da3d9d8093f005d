<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecipientsTextBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblRecipientLabel = New System.Windows.Forms.Label()
        Me.txtRecipients = New System.Windows.Forms.TextBox()
        Me.cmdResolveNames = New System.Windows.Forms.Button()
        Me.cmdAddressBook = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblRecipientLabel
        '
        Me.lblRecipientLabel.Location = New System.Drawing.Point(0, 1)
        Me.lblRecipientLabel.Name = "lblRecipientLabel"
        Me.lblRecipientLabel.Size = New System.Drawing.Size(34, 20)
        Me.lblRecipientLabel.TabIndex = 0
        Me.lblRecipientLabel.Text = "To:"
        '
        'txtRecipients
        '
        Me.txtRecipients.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRecipients.Location = New System.Drawing.Point(31, 1)
        Me.txtRecipients.Name = "txtRecipients"
        Me.txtRecipients.Size = New System.Drawing.Size(100, 22)
        Me.txtRecipients.TabIndex = 2
        Me.txtRecipients.Visible = False
        '
        'cmdResolveNames
        '
        Me.cmdResolveNames.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdResolveNames.Image = My.Resources.Resources.tick
        Me.cmdResolveNames.Location = New System.Drawing.Point(166, 0)
        Me.cmdResolveNames.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdResolveNames.Name = "cmdResolveNames"
        Me.cmdResolveNames.Size = New System.Drawing.Size(29, 23)
        Me.cmdResolveNames.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmdResolveNames, "Resolves all names to addresses in your Address Book, and validates SMTP addresse" &
        "s for the correct format.")
        Me.cmdResolveNames.UseVisualStyleBackColor = True
        '
        'cmdAddressBook
        '
        Me.cmdAddressBook.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddressBook.Image = My.Resources.Resources.book_open
        Me.cmdAddressBook.Location = New System.Drawing.Point(137, 0)
        Me.cmdAddressBook.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdAddressBook.Name = "cmdAddressBook"
        Me.cmdAddressBook.Size = New System.Drawing.Size(29, 23)
        Me.cmdAddressBook.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmdAddressBook, "Display the Select Names dialog.")
        Me.cmdAddressBook.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.Location = New System.Drawing.Point(31, 1)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(100, 22)
        Me.RichTextBox1.TabIndex = 1
        Me.RichTextBox1.Text = ""
        '
        'RecipientsTextBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.cmdResolveNames)
        Me.Controls.Add(Me.cmdAddressBook)
        Me.Controls.Add(Me.txtRecipients)
        Me.Controls.Add(Me.lblRecipientLabel)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "RecipientsTextBox"
        Me.Size = New System.Drawing.Size(199, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblRecipientLabel As System.Windows.Forms.Label
    Friend WithEvents cmdAddressBook As System.Windows.Forms.Button
    Friend WithEvents cmdResolveNames As System.Windows.Forms.Button
    Public WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtRecipients As System.Windows.Forms.TextBox
End Class
