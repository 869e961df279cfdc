<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPRJBrowser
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.gbFeeds = New System.Windows.Forms.GroupBox()
        Me.cmdFeed1 = New System.Windows.Forms.Button()
        Me.chkDefault1 = New System.Windows.Forms.CheckBox()
        Me.picFeed1 = New System.Windows.Forms.PictureBox()
        Me.lblFeed1 = New System.Windows.Forms.Label()
        Me.cmdFeed2 = New System.Windows.Forms.Button()
        Me.chkDefault2 = New System.Windows.Forms.CheckBox()
        Me.picFeed2 = New System.Windows.Forms.PictureBox()
        Me.lblFeed2 = New System.Windows.Forms.Label()
        Me.cmdFeed3 = New System.Windows.Forms.Button()
        Me.chkDefault3 = New System.Windows.Forms.CheckBox()
        Me.picFeed3 = New System.Windows.Forms.PictureBox()
        Me.lblFeed3 = New System.Windows.Forms.Label()
        Me.cmdFeed4 = New System.Windows.Forms.Button()
        Me.chkDefault4 = New System.Windows.Forms.CheckBox()
        Me.picFeed4 = New System.Windows.Forms.PictureBox()
        Me.lblFeed4 = New System.Windows.Forms.Label()
        Me.cmdFeed5 = New System.Windows.Forms.Button()
        Me.chkDefault5 = New System.Windows.Forms.CheckBox()
        Me.picFeed5 = New System.Windows.Forms.PictureBox()
        Me.lblFeed5 = New System.Windows.Forms.Label()
        Me.lblFilename = New System.Windows.Forms.Label()
        Me.txtFilename = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gbFeeds.SuspendLayout()
        CType(Me.picFeed1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblInstructions
        '
        Me.lblInstructions.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblInstructions.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.Location = New System.Drawing.Point(0, 0)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(964, 30)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.AutoScroll = True
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Location = New System.Drawing.Point(6, 33)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(952, 433)
        Me.Panel2.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ShapeContainer1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(930, 431)
        Me.Panel1.TabIndex = 0
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(930, 431)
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
        Me.gbFeeds.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFeeds.Controls.Add(Me.cmdFeed1)
        Me.gbFeeds.Controls.Add(Me.chkDefault1)
        Me.gbFeeds.Controls.Add(Me.picFeed1)
        Me.gbFeeds.Controls.Add(Me.lblFeed1)
        Me.gbFeeds.Controls.Add(Me.cmdFeed2)
        Me.gbFeeds.Controls.Add(Me.chkDefault2)
        Me.gbFeeds.Controls.Add(Me.picFeed2)
        Me.gbFeeds.Controls.Add(Me.lblFeed2)
        Me.gbFeeds.Controls.Add(Me.cmdFeed3)
        Me.gbFeeds.Controls.Add(Me.chkDefault3)
        Me.gbFeeds.Controls.Add(Me.picFeed3)
        Me.gbFeeds.Controls.Add(Me.lblFeed3)
        Me.gbFeeds.Controls.Add(Me.cmdFeed4)
        Me.gbFeeds.Controls.Add(Me.chkDefault4)
        Me.gbFeeds.Controls.Add(Me.picFeed4)
        Me.gbFeeds.Controls.Add(Me.lblFeed4)
        Me.gbFeeds.Controls.Add(Me.cmdFeed5)
        Me.gbFeeds.Controls.Add(Me.chkDefault5)
        Me.gbFeeds.Controls.Add(Me.picFeed5)
        Me.gbFeeds.Controls.Add(Me.lblFeed5)
        Me.gbFeeds.Location = New System.Drawing.Point(6, 472)
        Me.gbFeeds.Name = "gbFeeds"
        Me.gbFeeds.Size = New System.Drawing.Size(952, 148)
        Me.gbFeeds.TabIndex = 2
        Me.gbFeeds.TabStop = False
        Me.gbFeeds.Text = "Display templates for each feed"
        '
        'cmdFeed1
        '
        Me.cmdFeed1.Location = New System.Drawing.Point(12, 18)
        Me.cmdFeed1.Name = "cmdFeed1"
        Me.cmdFeed1.Size = New System.Drawing.Size(90, 23)
        Me.cmdFeed1.TabIndex = 0
        Me.cmdFeed1.Text = "Feed 1"
        Me.cmdFeed1.UseVisualStyleBackColor = True
        '
        'chkDefault1
        '
        Me.chkDefault1.AutoSize = True
        Me.chkDefault1.Location = New System.Drawing.Point(107, 22)
        Me.chkDefault1.Name = "chkDefault1"
        Me.chkDefault1.Size = New System.Drawing.Size(78, 17)
        Me.chkDefault1.TabIndex = 1
        Me.chkDefault1.Text = "Use default"
        Me.chkDefault1.UseVisualStyleBackColor = True
        '
        'picFeed1
        '
        Me.picFeed1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picFeed1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed1.Location = New System.Drawing.Point(12, 46)
        Me.picFeed1.Name = "picFeed1"
        Me.picFeed1.Size = New System.Drawing.Size(100, 75)
        Me.picFeed1.TabIndex = 2
        Me.picFeed1.TabStop = False
        '
        'lblFeed1
        '
        Me.lblFeed1.AutoEllipsis = True
        Me.lblFeed1.Location = New System.Drawing.Point(12, 124)
        Me.lblFeed1.Name = "lblFeed1"
        Me.lblFeed1.Size = New System.Drawing.Size(175, 16)
        Me.lblFeed1.TabIndex = 3
        '
        'cmdFeed2
        '
        Me.cmdFeed2.Location = New System.Drawing.Point(200, 18)
        Me.cmdFeed2.Name = "cmdFeed2"
        Me.cmdFeed2.Size = New System.Drawing.Size(90, 23)
        Me.cmdFeed2.TabIndex = 4
        Me.cmdFeed2.Text = "Feed 2"
        Me.cmdFeed2.UseVisualStyleBackColor = True
        '
        'chkDefault2
        '
        Me.chkDefault2.AutoSize = True
        Me.chkDefault2.Location = New System.Drawing.Point(295, 22)
        Me.chkDefault2.Name = "chkDefault2"
        Me.chkDefault2.Size = New System.Drawing.Size(78, 17)
        Me.chkDefault2.TabIndex = 5
        Me.chkDefault2.Text = "Use default"
        Me.chkDefault2.UseVisualStyleBackColor = True
        '
        'picFeed2
        '
        Me.picFeed2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picFeed2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed2.Location = New System.Drawing.Point(200, 46)
        Me.picFeed2.Name = "picFeed2"
        Me.picFeed2.Size = New System.Drawing.Size(100, 75)
        Me.picFeed2.TabIndex = 6
        Me.picFeed2.TabStop = False
        '
        'lblFeed2
        '
        Me.lblFeed2.AutoEllipsis = True
        Me.lblFeed2.Location = New System.Drawing.Point(200, 124)
        Me.lblFeed2.Name = "lblFeed2"
        Me.lblFeed2.Size = New System.Drawing.Size(175, 16)
        Me.lblFeed2.TabIndex = 7
        '
        'cmdFeed3
        '
        Me.cmdFeed3.Location = New System.Drawing.Point(388, 18)
        Me.cmdFeed3.Name = "cmdFeed3"
        Me.cmdFeed3.Size = New System.Drawing.Size(90, 23)
        Me.cmdFeed3.TabIndex = 8
        Me.cmdFeed3.Text = "Feed 3"
        Me.cmdFeed3.UseVisualStyleBackColor = True
        '
        'chkDefault3
        '
        Me.chkDefault3.AutoSize = True
        Me.chkDefault3.Location = New System.Drawing.Point(483, 22)
        Me.chkDefault3.Name = "chkDefault3"
        Me.chkDefault3.Size = New System.Drawing.Size(78, 17)
        Me.chkDefault3.TabIndex = 9
        Me.chkDefault3.Text = "Use default"
        Me.chkDefault3.UseVisualStyleBackColor = True
        '
        'picFeed3
        '
        Me.picFeed3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picFeed3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed3.Location = New System.Drawing.Point(388, 46)
        Me.picFeed3.Name = "picFeed3"
        Me.picFeed3.Size = New System.Drawing.Size(100, 75)
        Me.picFeed3.TabIndex = 10
        Me.picFeed3.TabStop = False
        '
        'lblFeed3
        '
        Me.lblFeed3.AutoEllipsis = True
        Me.lblFeed3.Location = New System.Drawing.Point(388, 124)
        Me.lblFeed3.Name = "lblFeed3"
        Me.lblFeed3.Size = New System.Drawing.Size(175, 16)
        Me.lblFeed3.TabIndex = 11
        '
        'cmdFeed4
        '
        Me.cmdFeed4.Location = New System.Drawing.Point(576, 18)
        Me.cmdFeed4.Name = "cmdFeed4"
        Me.cmdFeed4.Size = New System.Drawing.Size(90, 23)
        Me.cmdFeed4.TabIndex = 12
        Me.cmdFeed4.Text = "Feed 4"
        Me.cmdFeed4.UseVisualStyleBackColor = True
        '
        'chkDefault4
        '
        Me.chkDefault4.AutoSize = True
        Me.chkDefault4.Location = New System.Drawing.Point(671, 22)
        Me.chkDefault4.Name = "chkDefault4"
        Me.chkDefault4.Size = New System.Drawing.Size(78, 17)
        Me.chkDefault4.TabIndex = 13
        Me.chkDefault4.Text = "Use default"
        Me.chkDefault4.UseVisualStyleBackColor = True
        '
        'picFeed4
        '
        Me.picFeed4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picFeed4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed4.Location = New System.Drawing.Point(576, 46)
        Me.picFeed4.Name = "picFeed4"
        Me.picFeed4.Size = New System.Drawing.Size(100, 75)
        Me.picFeed4.TabIndex = 14
        Me.picFeed4.TabStop = False
        '
        'lblFeed4
        '
        Me.lblFeed4.AutoEllipsis = True
        Me.lblFeed4.Location = New System.Drawing.Point(576, 124)
        Me.lblFeed4.Name = "lblFeed4"
        Me.lblFeed4.Size = New System.Drawing.Size(175, 16)
        Me.lblFeed4.TabIndex = 15
        '
        'cmdFeed5
        '
        Me.cmdFeed5.Location = New System.Drawing.Point(764, 18)
        Me.cmdFeed5.Name = "cmdFeed5"
        Me.cmdFeed5.Size = New System.Drawing.Size(90, 23)
        Me.cmdFeed5.TabIndex = 16
        Me.cmdFeed5.Text = "Feed 5"
        Me.cmdFeed5.UseVisualStyleBackColor = True
        '
        'chkDefault5
        '
        Me.chkDefault5.AutoSize = True
        Me.chkDefault5.Location = New System.Drawing.Point(859, 22)
        Me.chkDefault5.Name = "chkDefault5"
        Me.chkDefault5.Size = New System.Drawing.Size(78, 17)
        Me.chkDefault5.TabIndex = 17
        Me.chkDefault5.Text = "Use default"
        Me.chkDefault5.UseVisualStyleBackColor = True
        '
        'picFeed5
        '
        Me.picFeed5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picFeed5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed5.Location = New System.Drawing.Point(764, 46)
        Me.picFeed5.Name = "picFeed5"
        Me.picFeed5.Size = New System.Drawing.Size(100, 75)
        Me.picFeed5.TabIndex = 18
        Me.picFeed5.TabStop = False
        '
        'lblFeed5
        '
        Me.lblFeed5.AutoEllipsis = True
        Me.lblFeed5.Location = New System.Drawing.Point(764, 124)
        Me.lblFeed5.Name = "lblFeed5"
        Me.lblFeed5.Size = New System.Drawing.Size(175, 16)
        Me.lblFeed5.TabIndex = 19
        '
        'lblFilename
        '
        Me.lblFilename.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFilename.AutoSize = True
        Me.lblFilename.Location = New System.Drawing.Point(6, 632)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(54, 13)
        Me.lblFilename.TabIndex = 3
        Me.lblFilename.Text = "Template:"
        '
        'txtFilename
        '
        Me.txtFilename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilename.Location = New System.Drawing.Point(66, 629)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.ReadOnly = True
        Me.txtFilename.Size = New System.Drawing.Size(700, 20)
        Me.txtFilename.TabIndex = 4
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(782, 627)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(85, 23)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(873, 627)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(85, 23)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmPRJBrowser
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(964, 656)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtFilename)
        Me.Controls.Add(Me.lblFilename)
        Me.Controls.Add(Me.gbFeeds)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblInstructions)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 450)
        Me.Name = "frmPRJBrowser"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Projector display templates"
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.gbFeeds.ResumeLayout(False)
        Me.gbFeeds.PerformLayout()
        CType(Me.picFeed1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents gbFeeds As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFeed1 As System.Windows.Forms.Button
    Friend WithEvents chkDefault1 As System.Windows.Forms.CheckBox
    Friend WithEvents picFeed1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblFeed1 As System.Windows.Forms.Label
    Friend WithEvents cmdFeed2 As System.Windows.Forms.Button
    Friend WithEvents chkDefault2 As System.Windows.Forms.CheckBox
    Friend WithEvents picFeed2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblFeed2 As System.Windows.Forms.Label
    Friend WithEvents cmdFeed3 As System.Windows.Forms.Button
    Friend WithEvents chkDefault3 As System.Windows.Forms.CheckBox
    Friend WithEvents picFeed3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblFeed3 As System.Windows.Forms.Label
    Friend WithEvents cmdFeed4 As System.Windows.Forms.Button
    Friend WithEvents chkDefault4 As System.Windows.Forms.CheckBox
    Friend WithEvents picFeed4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblFeed4 As System.Windows.Forms.Label
    Friend WithEvents cmdFeed5 As System.Windows.Forms.Button
    Friend WithEvents chkDefault5 As System.Windows.Forms.CheckBox
    Friend WithEvents picFeed5 As System.Windows.Forms.PictureBox
    Friend WithEvents lblFeed5 As System.Windows.Forms.Label
    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
