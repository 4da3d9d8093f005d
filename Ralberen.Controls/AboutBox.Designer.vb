<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox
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
        Me.lblProductName = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSendSupportLog = New System.Windows.Forms.Button()
        Me.lblRegistrationInformation = New System.Windows.Forms.Label()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxProductImage = New System.Windows.Forms.PictureBox()
        Me.cmdActivate = New System.Windows.Forms.Button()
        Me.lblUserInfo = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdDeauthorize = New System.Windows.Forms.Button()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxProductImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblProductName
        '
        Me.lblProductName.AutoSize = True
        Me.lblProductName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductName.Location = New System.Drawing.Point(6, 88)
        Me.lblProductName.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(96, 17)
        Me.lblProductName.TabIndex = 0
        Me.lblProductName.Text = "Product Name"
        Me.lblProductName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(6, 116)
        Me.lblVersion.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(52, 17)
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Text = "Version"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.Location = New System.Drawing.Point(6, 144)
        Me.lblCompanyName.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(194, 17)
        Me.lblCompanyName.TabIndex = 2
        Me.lblCompanyName.Text = "Ralnerex Computer Solutions Inc."
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cmdClose.Location = New System.Drawing.Point(344, 256)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "Close"
        '
        'cmdSendSupportLog
        '
        Me.cmdSendSupportLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSendSupportLog.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cmdSendSupportLog.Location = New System.Drawing.Point(211, 256)
        Me.cmdSendSupportLog.Name = "cmdSendSupportLog"
        Me.cmdSendSupportLog.Size = New System.Drawing.Size(127, 23)
        Me.cmdSendSupportLog.TabIndex = 6
        Me.cmdSendSupportLog.Text = "Send Support Log"
        Me.cmdSendSupportLog.UseVisualStyleBackColor = True
        '
        'lblRegistrationInformation
        '
        Me.lblRegistrationInformation.AutoSize = True
        Me.lblRegistrationInformation.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegistrationInformation.Location = New System.Drawing.Point(6, 172)
        Me.lblRegistrationInformation.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.lblRegistrationInformation.Name = "lblRegistrationInformation"
        Me.lblRegistrationInformation.Size = New System.Drawing.Size(132, 17)
        Me.lblRegistrationInformation.TabIndex = 4
        Me.lblRegistrationInformation.Text = "Unregistered Version"
        Me.lblRegistrationInformation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pictureBox1
        '
        Me.pictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.pictureBox1.Image = My.Resources.Resources.ralberenLogo_256x74_
        Me.pictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pictureBox1.Location = New System.Drawing.Point(12, -3)
        Me.pictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(276, 88)
        Me.pictureBox1.TabIndex = 26
        Me.pictureBox1.TabStop = False
        '
        'PictureBoxProductImage
        '
        Me.PictureBoxProductImage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxProductImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.PictureBoxProductImage.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBoxProductImage.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxProductImage.Name = "PictureBoxProductImage"
        Me.PictureBoxProductImage.Size = New System.Drawing.Size(144, 91)
        Me.PictureBoxProductImage.TabIndex = 28
        Me.PictureBoxProductImage.TabStop = False
        '
        'cmdActivate
        '
        Me.cmdActivate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdActivate.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.cmdActivate.Location = New System.Drawing.Point(9, 256)
        Me.cmdActivate.MinimumSize = New System.Drawing.Size(75, 23)
        Me.cmdActivate.Name = "cmdActivate"
        Me.cmdActivate.Size = New System.Drawing.Size(75, 23)
        Me.cmdActivate.TabIndex = 5
        Me.cmdActivate.Text = "Activate"
        Me.ToolTip1.SetToolTip(Me.cmdActivate, "Activate the Appin's license")
        Me.cmdActivate.UseVisualStyleBackColor = True
        '
        'lblUserInfo
        '
        Me.lblUserInfo.AutoSize = True
        Me.lblUserInfo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserInfo.Location = New System.Drawing.Point(6, 199)
        Me.lblUserInfo.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.lblUserInfo.Name = "lblUserInfo"
        Me.lblUserInfo.Size = New System.Drawing.Size(87, 17)
        Me.lblUserInfo.TabIndex = 29
        Me.lblUserInfo.Text = "Registered to"
        Me.lblUserInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBoxProductImage)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pictureBox1)
        Me.SplitContainer1.Size = New System.Drawing.Size(422, 85)
        Me.SplitContainer1.SplitterDistance = 147
        Me.SplitContainer1.TabIndex = 30
        '
        'cmdDeauthorize
        '
        Me.cmdDeauthorize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDeauthorize.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.cmdDeauthorize.Location = New System.Drawing.Point(9, 256)
        Me.cmdDeauthorize.MinimumSize = New System.Drawing.Size(75, 23)
        Me.cmdDeauthorize.Name = "cmdDeauthorize"
        Me.cmdDeauthorize.Size = New System.Drawing.Size(85, 23)
        Me.cmdDeauthorize.TabIndex = 31
        Me.cmdDeauthorize.Text = "Deauthorize"
        Me.ToolTip1.SetToolTip(Me.cmdDeauthorize, "Deauthorizes this computer and reduces your license usage count by 1")
        Me.cmdDeauthorize.UseVisualStyleBackColor = True
        Me.cmdDeauthorize.Visible = False
        '
        'AboutBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.lblUserInfo)
        Me.Controls.Add(Me.cmdActivate)
        Me.Controls.Add(Me.lblRegistrationInformation)
        Me.Controls.Add(Me.cmdSendSupportLog)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.cmdDeauthorize)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimumSize = New System.Drawing.Size(422, 282)
        Me.Name = "AboutBox"
        Me.Size = New System.Drawing.Size(422, 282)
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxProductImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private pictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxProductImage As System.Windows.Forms.PictureBox
    Public WithEvents cmdActivate As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdSendSupportLog As System.Windows.Forms.Button
    Public WithEvents lblProductName As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents lblCompanyName As System.Windows.Forms.Label
    Public WithEvents lblRegistrationInformation As System.Windows.Forms.Label
    Public WithEvents lblUserInfo As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdDeauthorize As System.Windows.Forms.Button
End Class
