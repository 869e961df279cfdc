<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWeb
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
        Me.txtUrl = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdAddToCue = New System.Windows.Forms.Button()
        Me.cmdShowNow = New System.Windows.Forms.Button()
        Me.gbMessageFeeds = New System.Windows.Forms.GroupBox()
        Me.chkWebFeed5 = New System.Windows.Forms.CheckBox()
        Me.chkWebFeed4 = New System.Windows.Forms.CheckBox()
        Me.chkWebFeed3 = New System.Windows.Forms.CheckBox()
        Me.chkWebFeed2 = New System.Windows.Forms.CheckBox()
        Me.chkWebFeed1 = New System.Windows.Forms.CheckBox()
        Me.cmdOptions = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdPrimary = New System.Windows.Forms.Button()
        Me.cmdBrowser = New System.Windows.Forms.Button()
        Me.gbMessageFeeds.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtUrl
        '
        Me.txtUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUrl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUrl.Location = New System.Drawing.Point(12, 65)
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Size = New System.Drawing.Size(411, 20)
        Me.txtUrl.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Type or copy/paste website address here:"
        '
        'cmdAddToCue
        '
        Me.cmdAddToCue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddToCue.Enabled = False
        Me.cmdAddToCue.Location = New System.Drawing.Point(267, 189)
        Me.cmdAddToCue.Name = "cmdAddToCue"
        Me.cmdAddToCue.Size = New System.Drawing.Size(75, 23)
        Me.cmdAddToCue.TabIndex = 2
        Me.cmdAddToCue.Text = "Add to cue"
        Me.cmdAddToCue.UseVisualStyleBackColor = True
        '
        'cmdShowNow
        '
        Me.cmdShowNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdShowNow.Enabled = False
        Me.cmdShowNow.Location = New System.Drawing.Point(186, 189)
        Me.cmdShowNow.Name = "cmdShowNow"
        Me.cmdShowNow.Size = New System.Drawing.Size(75, 23)
        Me.cmdShowNow.TabIndex = 3
        Me.cmdShowNow.Text = "Show now"
        Me.cmdShowNow.UseVisualStyleBackColor = True
        '
        'gbMessageFeeds
        '
        Me.gbMessageFeeds.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbMessageFeeds.Controls.Add(Me.chkWebFeed5)
        Me.gbMessageFeeds.Controls.Add(Me.chkWebFeed4)
        Me.gbMessageFeeds.Controls.Add(Me.chkWebFeed3)
        Me.gbMessageFeeds.Controls.Add(Me.chkWebFeed2)
        Me.gbMessageFeeds.Controls.Add(Me.chkWebFeed1)
        Me.gbMessageFeeds.Location = New System.Drawing.Point(305, 120)
        Me.gbMessageFeeds.Name = "gbMessageFeeds"
        Me.gbMessageFeeds.Size = New System.Drawing.Size(118, 42)
        Me.gbMessageFeeds.TabIndex = 23
        Me.gbMessageFeeds.TabStop = False
        Me.gbMessageFeeds.Text = "Show on feeds:"
        Me.gbMessageFeeds.Visible = False
        '
        'chkWebFeed5
        '
        Me.chkWebFeed5.AutoSize = True
        Me.chkWebFeed5.Enabled = False
        Me.chkWebFeed5.Location = New System.Drawing.Point(91, 19)
        Me.chkWebFeed5.Name = "chkWebFeed5"
        Me.chkWebFeed5.Size = New System.Drawing.Size(15, 14)
        Me.chkWebFeed5.TabIndex = 4
        Me.chkWebFeed5.UseVisualStyleBackColor = True
        '
        'chkWebFeed4
        '
        Me.chkWebFeed4.AutoSize = True
        Me.chkWebFeed4.Enabled = False
        Me.chkWebFeed4.Location = New System.Drawing.Point(70, 19)
        Me.chkWebFeed4.Name = "chkWebFeed4"
        Me.chkWebFeed4.Size = New System.Drawing.Size(15, 14)
        Me.chkWebFeed4.TabIndex = 3
        Me.chkWebFeed4.UseVisualStyleBackColor = True
        '
        'chkWebFeed3
        '
        Me.chkWebFeed3.AutoSize = True
        Me.chkWebFeed3.Enabled = False
        Me.chkWebFeed3.Location = New System.Drawing.Point(48, 19)
        Me.chkWebFeed3.Name = "chkWebFeed3"
        Me.chkWebFeed3.Size = New System.Drawing.Size(15, 14)
        Me.chkWebFeed3.TabIndex = 2
        Me.chkWebFeed3.UseVisualStyleBackColor = True
        '
        'chkWebFeed2
        '
        Me.chkWebFeed2.AutoSize = True
        Me.chkWebFeed2.Enabled = False
        Me.chkWebFeed2.Location = New System.Drawing.Point(27, 19)
        Me.chkWebFeed2.Name = "chkWebFeed2"
        Me.chkWebFeed2.Size = New System.Drawing.Size(15, 14)
        Me.chkWebFeed2.TabIndex = 1
        Me.chkWebFeed2.UseVisualStyleBackColor = True
        '
        'chkWebFeed1
        '
        Me.chkWebFeed1.AutoSize = True
        Me.chkWebFeed1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkWebFeed1.Enabled = False
        Me.chkWebFeed1.Location = New System.Drawing.Point(6, 19)
        Me.chkWebFeed1.Name = "chkWebFeed1"
        Me.chkWebFeed1.Size = New System.Drawing.Size(15, 14)
        Me.chkWebFeed1.TabIndex = 0
        Me.chkWebFeed1.UseVisualStyleBackColor = True
        '
        'cmdOptions
        '
        Me.cmdOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOptions.Location = New System.Drawing.Point(12, 160)
        Me.cmdOptions.Name = "cmdOptions"
        Me.cmdOptions.Size = New System.Drawing.Size(149, 23)
        Me.cmdOptions.TabIndex = 24
        Me.cmdOptions.Text = "Web options..."
        Me.cmdOptions.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(348, 189)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 25
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdPrimary
        '
        Me.cmdPrimary.Enabled = False
        Me.cmdPrimary.Location = New System.Drawing.Point(11, 189)
        Me.cmdPrimary.Name = "cmdPrimary"
        Me.cmdPrimary.Size = New System.Drawing.Size(150, 23)
        Me.cmdPrimary.TabIndex = 26
        Me.cmdPrimary.Text = "Preview in primary monitor..."
        Me.cmdPrimary.UseVisualStyleBackColor = True
        '
        'cmdBrowser
        '
        Me.cmdBrowser.Location = New System.Drawing.Point(12, 91)
        Me.cmdBrowser.Name = "cmdBrowser"
        Me.cmdBrowser.Size = New System.Drawing.Size(137, 23)
        Me.cmdBrowser.TabIndex = 27
        Me.cmdBrowser.Text = "Launch web browser..."
        Me.cmdBrowser.UseVisualStyleBackColor = True
        '
        'frmWeb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 224)
        Me.Controls.Add(Me.cmdBrowser)
        Me.Controls.Add(Me.cmdPrimary)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdOptions)
        Me.Controls.Add(Me.gbMessageFeeds)
        Me.Controls.Add(Me.cmdShowNow)
        Me.Controls.Add(Me.cmdAddToCue)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtUrl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWeb"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Show web content"
        Me.gbMessageFeeds.ResumeLayout(False)
        Me.gbMessageFeeds.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtUrl As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdAddToCue As System.Windows.Forms.Button
    Friend WithEvents cmdShowNow As System.Windows.Forms.Button
    Friend WithEvents gbMessageFeeds As System.Windows.Forms.GroupBox
    Friend WithEvents chkWebFeed5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkWebFeed4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkWebFeed3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkWebFeed2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkWebFeed1 As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOptions As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdPrimary As System.Windows.Forms.Button
    Friend WithEvents cmdBrowser As System.Windows.Forms.Button
End Class
