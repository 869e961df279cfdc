<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblDemoOrFull = New System.Windows.Forms.Label()
        Me.lblRegName = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.LabelCopyright = New System.Windows.Forms.Label()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.cmdCredits = New System.Windows.Forms.Button()
        Me.cmdBibleCopyright = New System.Windows.Forms.Button()
        Me.cmdLicenseInfo = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.txtDemoLicense = New System.Windows.Forms.TextBox()
        Me.txtFullLicense = New System.Windows.Forms.TextBox()
        Me.txtBeta1License = New System.Windows.Forms.TextBox()
        Me.txtCredits = New System.Windows.Forms.TextBox()
        Me.lblTimeRemaining = New System.Windows.Forms.Label()
        Me.LabelProductName = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(172, 45)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(171, 13)
        Me.lblDescription.TabIndex = 3
        Me.lblDescription.Text = "Presentation software for churches"
        '
        'lblDemoOrFull
        '
        Me.lblDemoOrFull.AutoSize = True
        Me.lblDemoOrFull.Location = New System.Drawing.Point(172, 184)
        Me.lblDemoOrFull.Name = "lblDemoOrFull"
        Me.lblDemoOrFull.Size = New System.Drawing.Size(88, 13)
        Me.lblDemoOrFull.TabIndex = 4
        Me.lblDemoOrFull.Text = "Trial/Full version:"
        '
        'lblRegName
        '
        Me.lblRegName.AutoSize = True
        Me.lblRegName.Location = New System.Drawing.Point(264, 184)
        Me.lblRegName.Name = "lblRegName"
        Me.lblRegName.Size = New System.Drawing.Size(35, 13)
        Me.lblRegName.TabIndex = 5
        Me.lblRegName.Text = "Demo"
        Me.lblRegName.Visible = False
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Location = New System.Drawing.Point(347, 267)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(80, 23)
        Me.OKButton.TabIndex = 6
        Me.OKButton.Text = "&OK"
        '
        'LabelCopyright
        '
        Me.LabelCopyright.AutoSize = True
        Me.LabelCopyright.BackColor = System.Drawing.Color.Transparent
        Me.LabelCopyright.Location = New System.Drawing.Point(172, 119)
        Me.LabelCopyright.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelCopyright.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(51, 13)
        Me.LabelCopyright.TabIndex = 8
        Me.LabelCopyright.Text = "Copyright"
        Me.LabelCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = True
        Me.LabelVersion.BackColor = System.Drawing.Color.Transparent
        Me.LabelVersion.Location = New System.Drawing.Point(172, 91)
        Me.LabelVersion.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelVersion.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(42, 13)
        Me.LabelVersion.TabIndex = 7
        Me.LabelVersion.Text = "Version"
        Me.LabelVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCredits
        '
        Me.cmdCredits.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCredits.Location = New System.Drawing.Point(239, 267)
        Me.cmdCredits.Name = "cmdCredits"
        Me.cmdCredits.Size = New System.Drawing.Size(83, 23)
        Me.cmdCredits.TabIndex = 11
        Me.cmdCredits.Text = "&Credits"
        '
        'cmdBibleCopyright
        '
        Me.cmdBibleCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBibleCopyright.Location = New System.Drawing.Point(130, 267)
        Me.cmdBibleCopyright.Name = "cmdBibleCopyright"
        Me.cmdBibleCopyright.Size = New System.Drawing.Size(103, 23)
        Me.cmdBibleCopyright.TabIndex = 12
        Me.cmdBibleCopyright.Text = "&Bible copyrights"
        '
        'cmdLicenseInfo
        '
        Me.cmdLicenseInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLicenseInfo.Location = New System.Drawing.Point(12, 267)
        Me.cmdLicenseInfo.Name = "cmdLicenseInfo"
        Me.cmdLicenseInfo.Size = New System.Drawing.Size(112, 23)
        Me.cmdLicenseInfo.TabIndex = 13
        Me.cmdLicenseInfo.Text = "&License information"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LogoPictureBox)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(154, 227)
        Me.Panel1.TabIndex = 14
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LogoPictureBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LogoPictureBox.BackgroundImage = CType(resources.GetObject("LogoPictureBox.BackgroundImage"), System.Drawing.Image)
        Me.LogoPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.LogoPictureBox.Location = New System.Drawing.Point(-1, 41)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(151, 101)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 2
        Me.LogoPictureBox.TabStop = False
        '
        'txtDemoLicense
        '
        Me.txtDemoLicense.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDemoLicense.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDemoLicense.Location = New System.Drawing.Point(12, 12)
        Me.txtDemoLicense.Multiline = True
        Me.txtDemoLicense.Name = "txtDemoLicense"
        Me.txtDemoLicense.ReadOnly = True
        Me.txtDemoLicense.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDemoLicense.Size = New System.Drawing.Size(415, 278)
        Me.txtDemoLicense.TabIndex = 15
        Me.txtDemoLicense.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDemoLicense.Visible = False
        Me.txtDemoLicense.WordWrap = False
        '
        'txtFullLicense
        '
        Me.txtFullLicense.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFullLicense.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFullLicense.Location = New System.Drawing.Point(12, 12)
        Me.txtFullLicense.Multiline = True
        Me.txtFullLicense.Name = "txtFullLicense"
        Me.txtFullLicense.ReadOnly = True
        Me.txtFullLicense.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFullLicense.Size = New System.Drawing.Size(415, 278)
        Me.txtFullLicense.TabIndex = 16
        Me.txtFullLicense.Visible = False
        '
        'txtBeta1License
        '
        Me.txtBeta1License.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBeta1License.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBeta1License.Location = New System.Drawing.Point(12, 12)
        Me.txtBeta1License.Multiline = True
        Me.txtBeta1License.Name = "txtBeta1License"
        Me.txtBeta1License.ReadOnly = True
        Me.txtBeta1License.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBeta1License.Size = New System.Drawing.Size(415, 278)
        Me.txtBeta1License.TabIndex = 17
        Me.txtBeta1License.Visible = False
        '
        'txtCredits
        '
        Me.txtCredits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCredits.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCredits.Location = New System.Drawing.Point(12, 12)
        Me.txtCredits.Multiline = True
        Me.txtCredits.Name = "txtCredits"
        Me.txtCredits.ReadOnly = True
        Me.txtCredits.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCredits.Size = New System.Drawing.Size(415, 278)
        Me.txtCredits.TabIndex = 18
        Me.txtCredits.Visible = False
        '
        'lblTimeRemaining
        '
        Me.lblTimeRemaining.AutoSize = True
        Me.lblTimeRemaining.Location = New System.Drawing.Point(172, 216)
        Me.lblTimeRemaining.Name = "lblTimeRemaining"
        Me.lblTimeRemaining.Size = New System.Drawing.Size(84, 13)
        Me.lblTimeRemaining.TabIndex = 19
        Me.lblTimeRemaining.Text = "Time remaining: "
        Me.lblTimeRemaining.Visible = False
        '
        'LabelProductName
        '
        Me.LabelProductName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProductName.Location = New System.Drawing.Point(169, 12)
        Me.LabelProductName.Name = "LabelProductName"
        Me.LabelProductName.Size = New System.Drawing.Size(268, 23)
        Me.LabelProductName.TabIndex = 20
        Me.LabelProductName.Text = "Product name"
        Me.LabelProductName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(439, 302)
        Me.Controls.Add(Me.txtCredits)
        Me.Controls.Add(Me.txtFullLicense)
        Me.Controls.Add(Me.txtBeta1License)
        Me.Controls.Add(Me.txtDemoLicense)
        Me.Controls.Add(Me.LabelProductName)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdLicenseInfo)
        Me.Controls.Add(Me.cmdBibleCopyright)
        Me.Controls.Add(Me.cmdCredits)
        Me.Controls.Add(Me.LabelCopyright)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.lblRegName)
        Me.Controls.Add(Me.lblDemoOrFull)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblTimeRemaining)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About PridaTia"
        Me.Panel1.ResumeLayout(False)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblDemoOrFull As System.Windows.Forms.Label
    Friend WithEvents lblRegName As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents LabelCopyright As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents cmdCredits As System.Windows.Forms.Button
    Friend WithEvents cmdBibleCopyright As System.Windows.Forms.Button
    Friend WithEvents cmdLicenseInfo As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents txtDemoLicense As System.Windows.Forms.TextBox
    Friend WithEvents txtFullLicense As System.Windows.Forms.TextBox
    Friend WithEvents txtBeta1License As System.Windows.Forms.TextBox
    Friend WithEvents txtCredits As System.Windows.Forms.TextBox
    Friend WithEvents lblTimeRemaining As System.Windows.Forms.Label
    Friend WithEvents LabelProductName As System.Windows.Forms.Label
End Class
