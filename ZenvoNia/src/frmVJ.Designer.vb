<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVJ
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.gbFeeds = New System.Windows.Forms.GroupBox()
        Me.chkFeed1 = New System.Windows.Forms.CheckBox()
        Me.chkFeed2 = New System.Windows.Forms.CheckBox()
        Me.chkFeed3 = New System.Windows.Forms.CheckBox()
        Me.chkFeed4 = New System.Windows.Forms.CheckBox()
        Me.chkFeed5 = New System.Windows.Forms.CheckBox()
        Me.gbTransitions = New System.Windows.Forms.GroupBox()
        Me.lbTransitions = New System.Windows.Forms.ListBox()
        Me.lblOutSpeed = New System.Windows.Forms.Label()
        Me.hscrOutSpeed = New System.Windows.Forms.HScrollBar()
        Me.lblInSpeed = New System.Windows.Forms.Label()
        Me.hscrInSpeed = New System.Windows.Forms.HScrollBar()
        Me.chkSyncSpeedSliders = New System.Windows.Forms.CheckBox()
        Me.chkLeaveTransAlone = New System.Windows.Forms.CheckBox()
        Me.chkVJToBibleToo = New System.Windows.Forms.CheckBox()
        Me.lblFilename = New System.Windows.Forms.Label()
        Me.txtFilename = New System.Windows.Forms.TextBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gbFeeds.SuspendLayout()
        Me.gbTransitions.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.AutoScroll = True
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Location = New System.Drawing.Point(6, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(388, 480)
        Me.Panel2.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ShapeContainer1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(366, 478)
        Me.Panel1.TabIndex = 0
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(366, 478)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BorderWidth = 4
        Me.RectangleShape1.Location = New System.Drawing.Point(11, 6)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(158, 119)
        Me.RectangleShape1.Visible = False
        '
        'gbFeeds
        '
        Me.gbFeeds.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFeeds.Controls.Add(Me.chkFeed1)
        Me.gbFeeds.Controls.Add(Me.chkFeed2)
        Me.gbFeeds.Controls.Add(Me.chkFeed3)
        Me.gbFeeds.Controls.Add(Me.chkFeed4)
        Me.gbFeeds.Controls.Add(Me.chkFeed5)
        Me.gbFeeds.Location = New System.Drawing.Point(400, 6)
        Me.gbFeeds.Name = "gbFeeds"
        Me.gbFeeds.Size = New System.Drawing.Size(194, 124)
        Me.gbFeeds.TabIndex = 1
        Me.gbFeeds.TabStop = False
        Me.gbFeeds.Text = "Apply to feeds"
        '
        'chkFeed1
        '
        Me.chkFeed1.AutoSize = True
        Me.chkFeed1.Location = New System.Drawing.Point(10, 18)
        Me.chkFeed1.Name = "chkFeed1"
        Me.chkFeed1.Size = New System.Drawing.Size(59, 17)
        Me.chkFeed1.TabIndex = 0
        Me.chkFeed1.Text = "Feed 1"
        Me.chkFeed1.UseVisualStyleBackColor = True
        '
        'chkFeed2
        '
        Me.chkFeed2.AutoSize = True
        Me.chkFeed2.Location = New System.Drawing.Point(10, 38)
        Me.chkFeed2.Name = "chkFeed2"
        Me.chkFeed2.Size = New System.Drawing.Size(59, 17)
        Me.chkFeed2.TabIndex = 1
        Me.chkFeed2.Text = "Feed 2"
        Me.chkFeed2.UseVisualStyleBackColor = True
        '
        'chkFeed3
        '
        Me.chkFeed3.AutoSize = True
        Me.chkFeed3.Location = New System.Drawing.Point(10, 58)
        Me.chkFeed3.Name = "chkFeed3"
        Me.chkFeed3.Size = New System.Drawing.Size(59, 17)
        Me.chkFeed3.TabIndex = 2
        Me.chkFeed3.Text = "Feed 3"
        Me.chkFeed3.UseVisualStyleBackColor = True
        '
        'chkFeed4
        '
        Me.chkFeed4.AutoSize = True
        Me.chkFeed4.Location = New System.Drawing.Point(10, 78)
        Me.chkFeed4.Name = "chkFeed4"
        Me.chkFeed4.Size = New System.Drawing.Size(59, 17)
        Me.chkFeed4.TabIndex = 3
        Me.chkFeed4.Text = "Feed 4"
        Me.chkFeed4.UseVisualStyleBackColor = True
        '
        'chkFeed5
        '
        Me.chkFeed5.AutoSize = True
        Me.chkFeed5.Location = New System.Drawing.Point(10, 98)
        Me.chkFeed5.Name = "chkFeed5"
        Me.chkFeed5.Size = New System.Drawing.Size(59, 17)
        Me.chkFeed5.TabIndex = 4
        Me.chkFeed5.Text = "Feed 5"
        Me.chkFeed5.UseVisualStyleBackColor = True
        '
        'gbTransitions
        '
        Me.gbTransitions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTransitions.Controls.Add(Me.lbTransitions)
        Me.gbTransitions.Controls.Add(Me.lblOutSpeed)
        Me.gbTransitions.Controls.Add(Me.hscrOutSpeed)
        Me.gbTransitions.Controls.Add(Me.lblInSpeed)
        Me.gbTransitions.Controls.Add(Me.hscrInSpeed)
        Me.gbTransitions.Controls.Add(Me.chkSyncSpeedSliders)
        Me.gbTransitions.Controls.Add(Me.chkLeaveTransAlone)
        Me.gbTransitions.Location = New System.Drawing.Point(400, 136)
        Me.gbTransitions.Name = "gbTransitions"
        Me.gbTransitions.Size = New System.Drawing.Size(194, 300)
        Me.gbTransitions.TabIndex = 2
        Me.gbTransitions.TabStop = False
        Me.gbTransitions.Text = "Transition"
        '
        'lbTransitions
        '
        Me.lbTransitions.FormattingEnabled = True
        Me.lbTransitions.IntegralHeight = False
        Me.lbTransitions.Location = New System.Drawing.Point(8, 18)
        Me.lbTransitions.Name = "lbTransitions"
        Me.lbTransitions.Size = New System.Drawing.Size(178, 160)
        Me.lbTransitions.TabIndex = 0
        '
        'lblOutSpeed
        '
        Me.lblOutSpeed.AutoSize = True
        Me.lblOutSpeed.Location = New System.Drawing.Point(8, 183)
        Me.lblOutSpeed.Name = "lblOutSpeed"
        Me.lblOutSpeed.Size = New System.Drawing.Size(56, 13)
        Me.lblOutSpeed.TabIndex = 1
        Me.lblOutSpeed.Text = "Out speed"
        '
        'hscrOutSpeed
        '
        Me.hscrOutSpeed.LargeChange = 1
        Me.hscrOutSpeed.Location = New System.Drawing.Point(8, 198)
        Me.hscrOutSpeed.Maximum = 54
        Me.hscrOutSpeed.Minimum = 1
        Me.hscrOutSpeed.Name = "hscrOutSpeed"
        Me.hscrOutSpeed.Size = New System.Drawing.Size(178, 17)
        Me.hscrOutSpeed.TabIndex = 2
        Me.hscrOutSpeed.Value = 30
        '
        'lblInSpeed
        '
        Me.lblInSpeed.AutoSize = True
        Me.lblInSpeed.Location = New System.Drawing.Point(8, 220)
        Me.lblInSpeed.Name = "lblInSpeed"
        Me.lblInSpeed.Size = New System.Drawing.Size(48, 13)
        Me.lblInSpeed.TabIndex = 3
        Me.lblInSpeed.Text = "In speed"
        '
        'hscrInSpeed
        '
        Me.hscrInSpeed.LargeChange = 1
        Me.hscrInSpeed.Location = New System.Drawing.Point(8, 235)
        Me.hscrInSpeed.Maximum = 54
        Me.hscrInSpeed.Minimum = 1
        Me.hscrInSpeed.Name = "hscrInSpeed"
        Me.hscrInSpeed.Size = New System.Drawing.Size(178, 17)
        Me.hscrInSpeed.TabIndex = 4
        Me.hscrInSpeed.Value = 30
        '
        'chkSyncSpeedSliders
        '
        Me.chkSyncSpeedSliders.AutoSize = True
        Me.chkSyncSpeedSliders.Location = New System.Drawing.Point(8, 258)
        Me.chkSyncSpeedSliders.Name = "chkSyncSpeedSliders"
        Me.chkSyncSpeedSliders.Size = New System.Drawing.Size(133, 17)
        Me.chkSyncSpeedSliders.TabIndex = 5
        Me.chkSyncSpeedSliders.Text = "Same speed in and out"
        Me.chkSyncSpeedSliders.UseVisualStyleBackColor = True
        '
        'chkLeaveTransAlone
        '
        Me.chkLeaveTransAlone.AutoSize = True
        Me.chkLeaveTransAlone.Location = New System.Drawing.Point(8, 278)
        Me.chkLeaveTransAlone.Name = "chkLeaveTransAlone"
        Me.chkLeaveTransAlone.Size = New System.Drawing.Size(153, 17)
        Me.chkLeaveTransAlone.TabIndex = 6
        Me.chkLeaveTransAlone.Text = "Leave transitions as they are"
        Me.chkLeaveTransAlone.UseVisualStyleBackColor = True
        '
        'chkVJToBibleToo
        '
        Me.chkVJToBibleToo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkVJToBibleToo.AutoSize = True
        Me.chkVJToBibleToo.Location = New System.Drawing.Point(408, 442)
        Me.chkVJToBibleToo.Name = "chkVJToBibleToo"
        Me.chkVJToBibleToo.Size = New System.Drawing.Size(142, 17)
        Me.chkVJToBibleToo.TabIndex = 3
        Me.chkVJToBibleToo.Text = "Use for Bible verses too"
        Me.chkVJToBibleToo.UseVisualStyleBackColor = True
        '
        'lblFilename
        '
        Me.lblFilename.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFilename.AutoSize = True
        Me.lblFilename.Location = New System.Drawing.Point(6, 497)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(54, 13)
        Me.lblFilename.TabIndex = 4
        Me.lblFilename.Text = "Template:"
        '
        'txtFilename
        '
        Me.txtFilename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilename.Location = New System.Drawing.Point(66, 494)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.ReadOnly = True
        Me.txtFilename.Size = New System.Drawing.Size(328, 20)
        Me.txtFilename.TabIndex = 5
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(509, 492)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(85, 23)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmVJ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 522)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.txtFilename)
        Me.Controls.Add(Me.lblFilename)
        Me.Controls.Add(Me.chkVJToBibleToo)
        Me.Controls.Add(Me.gbTransitions)
        Me.Controls.Add(Me.gbFeeds)
        Me.Controls.Add(Me.Panel2)
        Me.MinimumSize = New System.Drawing.Size(450, 450)
        Me.Name = "frmVJ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Video Jockey"
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.gbFeeds.ResumeLayout(False)
        Me.gbFeeds.PerformLayout()
        Me.gbTransitions.ResumeLayout(False)
        Me.gbTransitions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents gbFeeds As System.Windows.Forms.GroupBox
    Friend WithEvents chkFeed1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFeed2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFeed3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFeed4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFeed5 As System.Windows.Forms.CheckBox
    Friend WithEvents gbTransitions As System.Windows.Forms.GroupBox
    Friend WithEvents lbTransitions As System.Windows.Forms.ListBox
    Friend WithEvents lblOutSpeed As System.Windows.Forms.Label
    Friend WithEvents hscrOutSpeed As System.Windows.Forms.HScrollBar
    Friend WithEvents lblInSpeed As System.Windows.Forms.Label
    Friend WithEvents hscrInSpeed As System.Windows.Forms.HScrollBar
    Friend WithEvents chkSyncSpeedSliders As System.Windows.Forms.CheckBox
    Friend WithEvents chkLeaveTransAlone As System.Windows.Forms.CheckBox
    Friend WithEvents chkVJToBibleToo As System.Windows.Forms.CheckBox
    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
