<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPPTOptions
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
        Me.gbLaunchOptions = New System.Windows.Forms.GroupBox()
        Me.optImport = New System.Windows.Forms.RadioButton()
        Me.optLaunchWithPPT = New System.Windows.Forms.RadioButton()
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.chkUse2003 = New System.Windows.Forms.CheckBox()
        Me.chkAutoStart = New System.Windows.Forms.CheckBox()
        Me.cmdShowNow = New System.Windows.Forms.Button()
        Me.cmdAddToCue = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.optFeedNone = New System.Windows.Forms.RadioButton()
        Me.optFeed1 = New System.Windows.Forms.RadioButton()
        Me.optFeed2 = New System.Windows.Forms.RadioButton()
        Me.optFeed3 = New System.Windows.Forms.RadioButton()
        Me.optFeed4 = New System.Windows.Forms.RadioButton()
        Me.optFeed5 = New System.Windows.Forms.RadioButton()
        Me.gbFeedToTurnOff = New System.Windows.Forms.GroupBox()
        Me.gbLaunchOptions.SuspendLayout()
        Me.gbFeedToTurnOff.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbLaunchOptions
        '
        Me.gbLaunchOptions.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.gbLaunchOptions.Controls.Add(Me.optImport)
        Me.gbLaunchOptions.Controls.Add(Me.optLaunchWithPPT)
        Me.gbLaunchOptions.Location = New System.Drawing.Point(95, 44)
        Me.gbLaunchOptions.Name = "gbLaunchOptions"
        Me.gbLaunchOptions.Size = New System.Drawing.Size(367, 100)
        Me.gbLaunchOptions.TabIndex = 0
        Me.gbLaunchOptions.TabStop = False
        Me.gbLaunchOptions.Text = "Launch options:"
        '
        'optImport
        '
        Me.optImport.AutoSize = True
        Me.optImport.Checked = True
        Me.optImport.Location = New System.Drawing.Point(56, 30)
        Me.optImport.Name = "optImport"
        Me.optImport.Size = New System.Drawing.Size(244, 17)
        Me.optImport.TabIndex = 1
        Me.optImport.TabStop = True
        Me.optImport.Text = "Import into PridaTia as a picture slideshow"
        Me.optImport.UseVisualStyleBackColor = True
        '
        'optLaunchWithPPT
        '
        Me.optLaunchWithPPT.AutoSize = True
        Me.optLaunchWithPPT.Location = New System.Drawing.Point(56, 63)
        Me.optLaunchWithPPT.Name = "optLaunchWithPPT"
        Me.optLaunchWithPPT.Size = New System.Drawing.Size(140, 17)
        Me.optLaunchWithPPT.TabIndex = 0
        Me.optLaunchWithPPT.Text = "Launch with PowerPoint"
        Me.optLaunchWithPPT.UseVisualStyleBackColor = True
        '
        'lblInstructions
        '
        Me.lblInstructions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInstructions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.Location = New System.Drawing.Point(12, 147)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(541, 106)
        Me.lblInstructions.TabIndex = 1
        Me.lblInstructions.Text = "Instructions:"
        Me.lblInstructions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkUse2003
        '
        Me.chkUse2003.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkUse2003.AutoSize = True
        Me.chkUse2003.Enabled = False
        Me.chkUse2003.Location = New System.Drawing.Point(177, 376)
        Me.chkUse2003.Name = "chkUse2003"
        Me.chkUse2003.Size = New System.Drawing.Size(202, 17)
        Me.chkUse2003.TabIndex = 2
        Me.chkUse2003.Text = "Use PowerPoint 2003 launch method"
        Me.chkUse2003.UseVisualStyleBackColor = True
        '
        'chkAutoStart
        '
        Me.chkAutoStart.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkAutoStart.AutoSize = True
        Me.chkAutoStart.Checked = True
        Me.chkAutoStart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoStart.Enabled = False
        Me.chkAutoStart.Location = New System.Drawing.Point(177, 353)
        Me.chkAutoStart.Name = "chkAutoStart"
        Me.chkAutoStart.Size = New System.Drawing.Size(132, 17)
        Me.chkAutoStart.TabIndex = 3
        Me.chkAutoStart.Text = "Auto-start presentation"
        Me.chkAutoStart.UseVisualStyleBackColor = True
        '
        'cmdShowNow
        '
        Me.cmdShowNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdShowNow.Location = New System.Drawing.Point(209, 445)
        Me.cmdShowNow.Name = "cmdShowNow"
        Me.cmdShowNow.Size = New System.Drawing.Size(75, 23)
        Me.cmdShowNow.TabIndex = 4
        Me.cmdShowNow.Text = "Show now"
        Me.cmdShowNow.UseVisualStyleBackColor = True
        '
        'cmdAddToCue
        '
        Me.cmdAddToCue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddToCue.Location = New System.Drawing.Point(304, 445)
        Me.cmdAddToCue.Name = "cmdAddToCue"
        Me.cmdAddToCue.Size = New System.Drawing.Size(75, 23)
        Me.cmdAddToCue.TabIndex = 5
        Me.cmdAddToCue.Text = "Add to cue"
        Me.cmdAddToCue.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(408, 445)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(65, 23)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Close"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.Location = New System.Drawing.Point(488, 445)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(65, 23)
        Me.cmdHelp.TabIndex = 7
        Me.cmdHelp.Text = "Help..."
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(316, 23)
        Me.lblTitle.TabIndex = 8
        Me.lblTitle.Text = "Label1"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'optFeedNone
        '
        Me.optFeedNone.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optFeedNone.AutoSize = True
        Me.optFeedNone.Location = New System.Drawing.Point(34, 28)
        Me.optFeedNone.Name = "optFeedNone"
        Me.optFeedNone.Size = New System.Drawing.Size(51, 17)
        Me.optFeedNone.TabIndex = 0
        Me.optFeedNone.TabStop = True
        Me.optFeedNone.Text = "None"
        Me.optFeedNone.UseVisualStyleBackColor = True
        '
        'optFeed1
        '
        Me.optFeed1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optFeed1.AutoSize = True
        Me.optFeed1.Location = New System.Drawing.Point(113, 28)
        Me.optFeed1.Name = "optFeed1"
        Me.optFeed1.Size = New System.Drawing.Size(58, 17)
        Me.optFeed1.TabIndex = 1
        Me.optFeed1.Text = "Feed 1"
        Me.optFeed1.UseVisualStyleBackColor = True
        '
        'optFeed2
        '
        Me.optFeed2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optFeed2.AutoSize = True
        Me.optFeed2.Location = New System.Drawing.Point(198, 28)
        Me.optFeed2.Name = "optFeed2"
        Me.optFeed2.Size = New System.Drawing.Size(58, 17)
        Me.optFeed2.TabIndex = 2
        Me.optFeed2.TabStop = True
        Me.optFeed2.Text = "Feed 2"
        Me.optFeed2.UseVisualStyleBackColor = True
        '
        'optFeed3
        '
        Me.optFeed3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optFeed3.AutoSize = True
        Me.optFeed3.Location = New System.Drawing.Point(281, 28)
        Me.optFeed3.Name = "optFeed3"
        Me.optFeed3.Size = New System.Drawing.Size(58, 17)
        Me.optFeed3.TabIndex = 3
        Me.optFeed3.TabStop = True
        Me.optFeed3.Text = "Feed 3"
        Me.optFeed3.UseVisualStyleBackColor = True
        '
        'optFeed4
        '
        Me.optFeed4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optFeed4.AutoSize = True
        Me.optFeed4.Location = New System.Drawing.Point(364, 28)
        Me.optFeed4.Name = "optFeed4"
        Me.optFeed4.Size = New System.Drawing.Size(58, 17)
        Me.optFeed4.TabIndex = 4
        Me.optFeed4.TabStop = True
        Me.optFeed4.Text = "Feed 4"
        Me.optFeed4.UseVisualStyleBackColor = True
        '
        'optFeed5
        '
        Me.optFeed5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optFeed5.AutoSize = True
        Me.optFeed5.Location = New System.Drawing.Point(450, 28)
        Me.optFeed5.Name = "optFeed5"
        Me.optFeed5.Size = New System.Drawing.Size(58, 17)
        Me.optFeed5.TabIndex = 5
        Me.optFeed5.TabStop = True
        Me.optFeed5.Text = "Feed 5"
        Me.optFeed5.UseVisualStyleBackColor = True
        '
        'gbFeedToTurnOff
        '
        Me.gbFeedToTurnOff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFeedToTurnOff.Controls.Add(Me.optFeed5)
        Me.gbFeedToTurnOff.Controls.Add(Me.optFeed4)
        Me.gbFeedToTurnOff.Controls.Add(Me.optFeed3)
        Me.gbFeedToTurnOff.Controls.Add(Me.optFeed2)
        Me.gbFeedToTurnOff.Controls.Add(Me.optFeed1)
        Me.gbFeedToTurnOff.Controls.Add(Me.optFeedNone)
        Me.gbFeedToTurnOff.Location = New System.Drawing.Point(12, 271)
        Me.gbFeedToTurnOff.Name = "gbFeedToTurnOff"
        Me.gbFeedToTurnOff.Size = New System.Drawing.Size(541, 51)
        Me.gbFeedToTurnOff.TabIndex = 9
        Me.gbFeedToTurnOff.TabStop = False
        Me.gbFeedToTurnOff.Text = "Projector feed to hide:"
        '
        'frmPPTOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(565, 480)
        Me.Controls.Add(Me.gbFeedToTurnOff)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdAddToCue)
        Me.Controls.Add(Me.cmdShowNow)
        Me.Controls.Add(Me.chkAutoStart)
        Me.Controls.Add(Me.chkUse2003)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.gbLaunchOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPPTOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PowerPoint launch options"
        Me.gbLaunchOptions.ResumeLayout(False)
        Me.gbLaunchOptions.PerformLayout()
        Me.gbFeedToTurnOff.ResumeLayout(False)
        Me.gbFeedToTurnOff.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbLaunchOptions As System.Windows.Forms.GroupBox
    Friend WithEvents optImport As System.Windows.Forms.RadioButton
    Friend WithEvents optLaunchWithPPT As System.Windows.Forms.RadioButton
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents chkUse2003 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoStart As System.Windows.Forms.CheckBox
    Friend WithEvents cmdShowNow As System.Windows.Forms.Button
    Friend WithEvents cmdAddToCue As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents optFeedNone As System.Windows.Forms.RadioButton
    Friend WithEvents optFeed1 As System.Windows.Forms.RadioButton
    Friend WithEvents optFeed2 As System.Windows.Forms.RadioButton
    Friend WithEvents optFeed3 As System.Windows.Forms.RadioButton
    Friend WithEvents optFeed4 As System.Windows.Forms.RadioButton
    Friend WithEvents optFeed5 As System.Windows.Forms.RadioButton
    Friend WithEvents gbFeedToTurnOff As System.Windows.Forms.GroupBox
End Class
