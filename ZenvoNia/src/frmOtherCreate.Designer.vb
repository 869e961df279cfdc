<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOtherCreate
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
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.gbFilename = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFilename = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFilename = New System.Windows.Forms.Label()
        Me.cmdFilename = New System.Windows.Forms.Button()
        Me.gbTitleLaunchSave = New System.Windows.Forms.GroupBox()
        Me.cmdLaunchNow = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.gbWindowOptions = New System.Windows.Forms.GroupBox()
        Me.optLaunchMaximized = New System.Windows.Forms.RadioButton()
        Me.optLaunchWindowedWithBorders = New System.Windows.Forms.RadioButton()
        Me.optLaunchWindowedWithoutBorders = New System.Windows.Forms.RadioButton()
        Me.gbSelectFeed = New System.Windows.Forms.GroupBox()
        Me.chkAutoOnOff = New System.Windows.Forms.CheckBox()
        Me.optNoFeed = New System.Windows.Forms.RadioButton()
        Me.optFeed5 = New System.Windows.Forms.RadioButton()
        Me.optFeed4 = New System.Windows.Forms.RadioButton()
        Me.optFeed3 = New System.Windows.Forms.RadioButton()
        Me.optFeed2 = New System.Windows.Forms.RadioButton()
        Me.optFeed1 = New System.Windows.Forms.RadioButton()
        Me.gbFilename.SuspendLayout()
        Me.gbTitleLaunchSave.SuspendLayout()
        Me.gbWindowOptions.SuspendLayout()
        Me.gbSelectFeed.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblInstructions
        '
        Me.lblInstructions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.Location = New System.Drawing.Point(12, 21)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(418, 69)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Text = "Instructions label"
        Me.lblInstructions.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.Location = New System.Drawing.Point(355, 226)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(75, 23)
        Me.cmdHelp.TabIndex = 1
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(274, 226)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNext.Enabled = False
        Me.cmdNext.Location = New System.Drawing.Point(183, 226)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 23)
        Me.cmdNext.TabIndex = 3
        Me.cmdNext.Text = "Next  >"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdBack
        '
        Me.cmdBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBack.Enabled = False
        Me.cmdBack.Location = New System.Drawing.Point(102, 226)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(75, 23)
        Me.cmdBack.TabIndex = 4
        Me.cmdBack.Text = "<  Back"
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'gbFilename
        '
        Me.gbFilename.Controls.Add(Me.Label2)
        Me.gbFilename.Controls.Add(Me.txtFilename)
        Me.gbFilename.Controls.Add(Me.Label1)
        Me.gbFilename.Controls.Add(Me.lblFilename)
        Me.gbFilename.Controls.Add(Me.cmdFilename)
        Me.gbFilename.Location = New System.Drawing.Point(12, 93)
        Me.gbFilename.Name = "gbFilename"
        Me.gbFilename.Size = New System.Drawing.Size(418, 110)
        Me.gbFilename.TabIndex = 5
        Me.gbFilename.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Current selected filename:"
        '
        'txtFilename
        '
        Me.txtFilename.BackColor = System.Drawing.Color.White
        Me.txtFilename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFilename.Location = New System.Drawing.Point(6, 84)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.ReadOnly = True
        Me.txtFilename.Size = New System.Drawing.Size(406, 20)
        Me.txtFilename.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(188, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "or,"
        '
        'lblFilename
        '
        Me.lblFilename.AllowDrop = True
        Me.lblFilename.Location = New System.Drawing.Point(6, 11)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(167, 40)
        Me.lblFilename.TabIndex = 1
        Me.lblFilename.Text = "Drag+Drop app/document here"
        Me.lblFilename.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdFilename
        '
        Me.cmdFilename.Location = New System.Drawing.Point(229, 17)
        Me.cmdFilename.Name = "cmdFilename"
        Me.cmdFilename.Size = New System.Drawing.Size(183, 23)
        Me.cmdFilename.TabIndex = 0
        Me.cmdFilename.Text = "Click to browse for filename..."
        Me.cmdFilename.UseVisualStyleBackColor = True
        '
        'gbTitleLaunchSave
        '
        Me.gbTitleLaunchSave.Controls.Add(Me.cmdLaunchNow)
        Me.gbTitleLaunchSave.Controls.Add(Me.cmdSave)
        Me.gbTitleLaunchSave.Controls.Add(Me.Label3)
        Me.gbTitleLaunchSave.Controls.Add(Me.txtTitle)
        Me.gbTitleLaunchSave.Location = New System.Drawing.Point(12, 93)
        Me.gbTitleLaunchSave.Name = "gbTitleLaunchSave"
        Me.gbTitleLaunchSave.Size = New System.Drawing.Size(418, 110)
        Me.gbTitleLaunchSave.TabIndex = 6
        Me.gbTitleLaunchSave.TabStop = False
        Me.gbTitleLaunchSave.Visible = False
        '
        'cmdLaunchNow
        '
        Me.cmdLaunchNow.Enabled = False
        Me.cmdLaunchNow.Location = New System.Drawing.Point(256, 66)
        Me.cmdLaunchNow.Name = "cmdLaunchNow"
        Me.cmdLaunchNow.Size = New System.Drawing.Size(75, 23)
        Me.cmdLaunchNow.TabIndex = 3
        Me.cmdLaunchNow.Text = "Launch now"
        Me.cmdLaunchNow.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(175, 66)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(406, 18)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Enter a title and click 'Save' and/or click 'Launch now'."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtTitle
        '
        Me.txtTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTitle.Location = New System.Drawing.Point(77, 39)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(254, 20)
        Me.txtTitle.TabIndex = 0
        '
        'gbWindowOptions
        '
        Me.gbWindowOptions.Controls.Add(Me.optLaunchMaximized)
        Me.gbWindowOptions.Controls.Add(Me.optLaunchWindowedWithBorders)
        Me.gbWindowOptions.Controls.Add(Me.optLaunchWindowedWithoutBorders)
        Me.gbWindowOptions.Location = New System.Drawing.Point(12, 93)
        Me.gbWindowOptions.Name = "gbWindowOptions"
        Me.gbWindowOptions.Size = New System.Drawing.Size(418, 110)
        Me.gbWindowOptions.TabIndex = 7
        Me.gbWindowOptions.TabStop = False
        Me.gbWindowOptions.Visible = False
        '
        'optLaunchMaximized
        '
        Me.optLaunchMaximized.AutoSize = True
        Me.optLaunchMaximized.Location = New System.Drawing.Point(126, 27)
        Me.optLaunchMaximized.Name = "optLaunchMaximized"
        Me.optLaunchMaximized.Size = New System.Drawing.Size(112, 17)
        Me.optLaunchMaximized.TabIndex = 2
        Me.optLaunchMaximized.TabStop = True
        Me.optLaunchMaximized.Text = "Launch maximized"
        Me.optLaunchMaximized.UseVisualStyleBackColor = True
        '
        'optLaunchWindowedWithBorders
        '
        Me.optLaunchWindowedWithBorders.AutoSize = True
        Me.optLaunchWindowedWithBorders.Location = New System.Drawing.Point(126, 49)
        Me.optLaunchWindowedWithBorders.Name = "optLaunchWindowedWithBorders"
        Me.optLaunchWindowedWithBorders.Size = New System.Drawing.Size(172, 17)
        Me.optLaunchWindowedWithBorders.TabIndex = 1
        Me.optLaunchWindowedWithBorders.TabStop = True
        Me.optLaunchWindowedWithBorders.Text = "Launch windowed with borders"
        Me.optLaunchWindowedWithBorders.UseVisualStyleBackColor = True
        '
        'optLaunchWindowedWithoutBorders
        '
        Me.optLaunchWindowedWithoutBorders.AutoSize = True
        Me.optLaunchWindowedWithoutBorders.Location = New System.Drawing.Point(126, 71)
        Me.optLaunchWindowedWithoutBorders.Name = "optLaunchWindowedWithoutBorders"
        Me.optLaunchWindowedWithoutBorders.Size = New System.Drawing.Size(187, 17)
        Me.optLaunchWindowedWithoutBorders.TabIndex = 0
        Me.optLaunchWindowedWithoutBorders.TabStop = True
        Me.optLaunchWindowedWithoutBorders.Text = "Launch windowed without borders"
        Me.optLaunchWindowedWithoutBorders.UseVisualStyleBackColor = True
        '
        'gbSelectFeed
        '
        Me.gbSelectFeed.Controls.Add(Me.optNoFeed)
        Me.gbSelectFeed.Controls.Add(Me.optFeed5)
        Me.gbSelectFeed.Controls.Add(Me.optFeed4)
        Me.gbSelectFeed.Controls.Add(Me.optFeed3)
        Me.gbSelectFeed.Controls.Add(Me.optFeed2)
        Me.gbSelectFeed.Controls.Add(Me.optFeed1)
        Me.gbSelectFeed.Controls.Add(Me.chkAutoOnOff)
        Me.gbSelectFeed.Location = New System.Drawing.Point(12, 93)
        Me.gbSelectFeed.Name = "gbSelectFeed"
        Me.gbSelectFeed.Size = New System.Drawing.Size(418, 106)
        Me.gbSelectFeed.TabIndex = 8
        Me.gbSelectFeed.TabStop = False
        Me.gbSelectFeed.Visible = False
        '
        'chkAutoOnOff
        '
        Me.chkAutoOnOff.AutoSize = True
        Me.chkAutoOnOff.Location = New System.Drawing.Point(82, 83)
        Me.chkAutoOnOff.Name = "chkAutoOnOff"
        Me.chkAutoOnOff.Size = New System.Drawing.Size(216, 17)
        Me.chkAutoOnOff.TabIndex = 6
        Me.chkAutoOnOff.Text = "Use this launched item as a background"
        Me.chkAutoOnOff.UseVisualStyleBackColor = True
        Me.chkAutoOnOff.Visible = False
        '
        'optNoFeed
        '
        Me.optNoFeed.AutoSize = True
        Me.optNoFeed.Location = New System.Drawing.Point(229, 72)
        Me.optNoFeed.Name = "optNoFeed"
        Me.optNoFeed.Size = New System.Drawing.Size(142, 17)
        Me.optNoFeed.TabIndex = 5
        Me.optNoFeed.TabStop = True
        Me.optNoFeed.Text = "Do not move to any feed"
        Me.optNoFeed.UseVisualStyleBackColor = True
        '
        'optFeed5
        '
        Me.optFeed5.AutoSize = True
        Me.optFeed5.Location = New System.Drawing.Point(229, 20)
        Me.optFeed5.Name = "optFeed5"
        Me.optFeed5.Size = New System.Drawing.Size(105, 17)
        Me.optFeed5.TabIndex = 4
        Me.optFeed5.TabStop = True
        Me.optFeed5.Text = "Launch in feed 5"
        Me.optFeed5.UseVisualStyleBackColor = True
        '
        'optFeed4
        '
        Me.optFeed4.AutoSize = True
        Me.optFeed4.Location = New System.Drawing.Point(229, 43)
        Me.optFeed4.Name = "optFeed4"
        Me.optFeed4.Size = New System.Drawing.Size(105, 17)
        Me.optFeed4.TabIndex = 3
        Me.optFeed4.TabStop = True
        Me.optFeed4.Text = "Launch in feed 4"
        Me.optFeed4.UseVisualStyleBackColor = True
        '
        'optFeed3
        '
        Me.optFeed3.AutoSize = True
        Me.optFeed3.Location = New System.Drawing.Point(50, 66)
        Me.optFeed3.Name = "optFeed3"
        Me.optFeed3.Size = New System.Drawing.Size(105, 17)
        Me.optFeed3.TabIndex = 2
        Me.optFeed3.TabStop = True
        Me.optFeed3.Text = "Launch in feed 3"
        Me.optFeed3.UseVisualStyleBackColor = True
        '
        'optFeed2
        '
        Me.optFeed2.AutoSize = True
        Me.optFeed2.Location = New System.Drawing.Point(50, 43)
        Me.optFeed2.Name = "optFeed2"
        Me.optFeed2.Size = New System.Drawing.Size(105, 17)
        Me.optFeed2.TabIndex = 1
        Me.optFeed2.TabStop = True
        Me.optFeed2.Text = "Launch in feed 2"
        Me.optFeed2.UseVisualStyleBackColor = True
        '
        'optFeed1
        '
        Me.optFeed1.AutoSize = True
        Me.optFeed1.Location = New System.Drawing.Point(50, 20)
        Me.optFeed1.Name = "optFeed1"
        Me.optFeed1.Size = New System.Drawing.Size(105, 17)
        Me.optFeed1.TabIndex = 0
        Me.optFeed1.Text = "Launch in feed 1"
        Me.optFeed1.UseVisualStyleBackColor = True
        '
        'frmOtherCreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 262)
        Me.Controls.Add(Me.gbSelectFeed)
        Me.Controls.Add(Me.gbWindowOptions)
        Me.Controls.Add(Me.gbTitleLaunchSave)
        Me.Controls.Add(Me.gbFilename)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.lblInstructions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOtherCreate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Launch other helper"
        Me.gbFilename.ResumeLayout(False)
        Me.gbFilename.PerformLayout()
        Me.gbTitleLaunchSave.ResumeLayout(False)
        Me.gbTitleLaunchSave.PerformLayout()
        Me.gbWindowOptions.ResumeLayout(False)
        Me.gbWindowOptions.PerformLayout()
        Me.gbSelectFeed.ResumeLayout(False)
        Me.gbSelectFeed.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents gbFilename As System.Windows.Forms.GroupBox
    Friend WithEvents gbTitleLaunchSave As System.Windows.Forms.GroupBox
    Friend WithEvents gbWindowOptions As System.Windows.Forms.GroupBox
    Friend WithEvents optLaunchMaximized As System.Windows.Forms.RadioButton
    Friend WithEvents optLaunchWindowedWithBorders As System.Windows.Forms.RadioButton
    Friend WithEvents optLaunchWindowedWithoutBorders As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents cmdFilename As System.Windows.Forms.Button
    Friend WithEvents gbSelectFeed As System.Windows.Forms.GroupBox
    Friend WithEvents optFeed5 As System.Windows.Forms.RadioButton
    Friend WithEvents optFeed4 As System.Windows.Forms.RadioButton
    Friend WithEvents optFeed3 As System.Windows.Forms.RadioButton
    Friend WithEvents optFeed2 As System.Windows.Forms.RadioButton
    Friend WithEvents optFeed1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdLaunchNow As System.Windows.Forms.Button
    Friend WithEvents optNoFeed As System.Windows.Forms.RadioButton
    Friend WithEvents chkAutoOnOff As System.Windows.Forms.CheckBox
End Class
