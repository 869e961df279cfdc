<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPictureBrowser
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPictureBrowser))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.pnlShowAdd = New System.Windows.Forms.Panel()
        Me.cmdFadeToBlack = New System.Windows.Forms.Button()
        Me.cmdPowerPointOptions = New System.Windows.Forms.Button()
        Me.cmdAddAsSlideShow = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdAddAllIndividual = New System.Windows.Forms.Button()
        Me.cmdOptions = New System.Windows.Forms.Button()
        Me.cmdAddToCue = New System.Windows.Forms.Button()
        Me.cmdShowNow = New System.Windows.Forms.Button()
        Me.lblPPTNotes = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.cmdAddPictures = New System.Windows.Forms.Button()
        Me.cmdMoveRight = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdMoveLeft = New System.Windows.Forms.Button()
        Me.txtFilename = New System.Windows.Forms.TextBox()
        Me.tsRotate = New System.Windows.Forms.ToolStrip()
        Me.cmdRotate = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdRotateSeletedPictureRight90 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdRotateSelectedPictureLeft90 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdSelectPrev = New System.Windows.Forms.Button()
        Me.cmdSelectNext = New System.Windows.Forms.Button()
        Me.chkAutoShow = New System.Windows.Forms.CheckBox()
        Me.picSelected = New System.Windows.Forms.PictureBox()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlShowAdd.SuspendLayout()
        Me.tsRotate.SuspendLayout()
        CType(Me.picSelected, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel1MinSize = 120
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlShowAdd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblPPTNotes)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtNotes)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdAddPictures)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdMoveRight)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdDelete)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdMoveLeft)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtFilename)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tsRotate)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdSelectPrev)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdSelectNext)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chkAutoShow)
        Me.SplitContainer1.Panel2.Controls.Add(Me.picSelected)
        Me.SplitContainer1.Panel2MinSize = 300
        Me.SplitContainer1.Size = New System.Drawing.Size(775, 462)
        Me.SplitContainer1.SplitterDistance = 155
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 77
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.HScrollBar1)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Location = New System.Drawing.Point(6, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(761, 147)
        Me.Panel2.TabIndex = 48
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HScrollBar1.Location = New System.Drawing.Point(0, 125)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(760, 20)
        Me.HScrollBar1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.ShapeContainer1)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1445, 119)
        Me.Panel1.TabIndex = 0
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1445, 119)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BorderWidth = 7
        Me.RectangleShape1.Location = New System.Drawing.Point(247, 40)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(157, 118)
        Me.RectangleShape1.Visible = False
        '
        'pnlShowAdd
        '
        Me.pnlShowAdd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlShowAdd.Controls.Add(Me.cmdFadeToBlack)
        Me.pnlShowAdd.Controls.Add(Me.cmdPowerPointOptions)
        Me.pnlShowAdd.Controls.Add(Me.cmdAddAsSlideShow)
        Me.pnlShowAdd.Controls.Add(Me.cmdClose)
        Me.pnlShowAdd.Controls.Add(Me.cmdAddAllIndividual)
        Me.pnlShowAdd.Controls.Add(Me.cmdOptions)
        Me.pnlShowAdd.Controls.Add(Me.cmdAddToCue)
        Me.pnlShowAdd.Controls.Add(Me.cmdShowNow)
        Me.pnlShowAdd.Location = New System.Drawing.Point(569, 97)
        Me.pnlShowAdd.Name = "pnlShowAdd"
        Me.pnlShowAdd.Size = New System.Drawing.Size(193, 191)
        Me.pnlShowAdd.TabIndex = 97
        '
        'cmdFadeToBlack
        '
        Me.cmdFadeToBlack.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdFadeToBlack.BackgroundImage = CType(resources.GetObject("cmdFadeToBlack.BackgroundImage"), System.Drawing.Image)
        Me.cmdFadeToBlack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdFadeToBlack.Location = New System.Drawing.Point(133, 3)
        Me.cmdFadeToBlack.Name = "cmdFadeToBlack"
        Me.cmdFadeToBlack.Size = New System.Drawing.Size(57, 23)
        Me.cmdFadeToBlack.TabIndex = 98
        Me.cmdFadeToBlack.UseVisualStyleBackColor = True
        '
        'cmdPowerPointOptions
        '
        Me.cmdPowerPointOptions.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdPowerPointOptions.Location = New System.Drawing.Point(4, 135)
        Me.cmdPowerPointOptions.Name = "cmdPowerPointOptions"
        Me.cmdPowerPointOptions.Size = New System.Drawing.Size(117, 23)
        Me.cmdPowerPointOptions.TabIndex = 96
        Me.cmdPowerPointOptions.Text = "PPT import options"
        Me.cmdPowerPointOptions.UseVisualStyleBackColor = True
        Me.cmdPowerPointOptions.Visible = False
        '
        'cmdAddAsSlideShow
        '
        Me.cmdAddAsSlideShow.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdAddAsSlideShow.Location = New System.Drawing.Point(4, 97)
        Me.cmdAddAsSlideShow.Name = "cmdAddAsSlideShow"
        Me.cmdAddAsSlideShow.Size = New System.Drawing.Size(154, 23)
        Me.cmdAddAsSlideShow.TabIndex = 95
        Me.cmdAddAsSlideShow.Text = "Add all to cue as slideshow"
        Me.cmdAddAsSlideShow.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdClose.Location = New System.Drawing.Point(4, 164)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(117, 23)
        Me.cmdClose.TabIndex = 97
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdAddAllIndividual
        '
        Me.cmdAddAllIndividual.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdAddAllIndividual.Location = New System.Drawing.Point(4, 68)
        Me.cmdAddAllIndividual.Name = "cmdAddAllIndividual"
        Me.cmdAddAllIndividual.Size = New System.Drawing.Size(154, 23)
        Me.cmdAddAllIndividual.TabIndex = 94
        Me.cmdAddAllIndividual.Text = "Add all to cue individually"
        Me.cmdAddAllIndividual.UseVisualStyleBackColor = True
        '
        'cmdOptions
        '
        Me.cmdOptions.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdOptions.Location = New System.Drawing.Point(4, 135)
        Me.cmdOptions.Name = "cmdOptions"
        Me.cmdOptions.Size = New System.Drawing.Size(117, 23)
        Me.cmdOptions.TabIndex = 92
        Me.cmdOptions.Text = "Picture options..."
        Me.cmdOptions.UseVisualStyleBackColor = True
        '
        'cmdAddToCue
        '
        Me.cmdAddToCue.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdAddToCue.Enabled = False
        Me.cmdAddToCue.Location = New System.Drawing.Point(4, 39)
        Me.cmdAddToCue.Name = "cmdAddToCue"
        Me.cmdAddToCue.Size = New System.Drawing.Size(154, 23)
        Me.cmdAddToCue.TabIndex = 93
        Me.cmdAddToCue.Text = "Add selected to cue"
        Me.cmdAddToCue.UseVisualStyleBackColor = True
        '
        'cmdShowNow
        '
        Me.cmdShowNow.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdShowNow.Enabled = False
        Me.cmdShowNow.Location = New System.Drawing.Point(3, 3)
        Me.cmdShowNow.Name = "cmdShowNow"
        Me.cmdShowNow.Size = New System.Drawing.Size(117, 23)
        Me.cmdShowNow.TabIndex = 91
        Me.cmdShowNow.Text = "Show now"
        Me.cmdShowNow.UseVisualStyleBackColor = True
        '
        'lblPPTNotes
        '
        Me.lblPPTNotes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPPTNotes.AutoSize = True
        Me.lblPPTNotes.Location = New System.Drawing.Point(10, 46)
        Me.lblPPTNotes.Name = "lblPPTNotes"
        Me.lblPPTNotes.Size = New System.Drawing.Size(114, 13)
        Me.lblPPTNotes.TabIndex = 96
        Me.lblPPTNotes.Text = "PowerPoint slide notes"
        Me.lblPPTNotes.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtNotes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotes.ForeColor = System.Drawing.Color.Black
        Me.txtNotes.Location = New System.Drawing.Point(10, 62)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ReadOnly = True
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(183, 226)
        Me.txtNotes.TabIndex = 78
        Me.txtNotes.TabStop = False
        '
        'cmdAddPictures
        '
        Me.cmdAddPictures.Location = New System.Drawing.Point(216, 3)
        Me.cmdAddPictures.Name = "cmdAddPictures"
        Me.cmdAddPictures.Size = New System.Drawing.Size(149, 21)
        Me.cmdAddPictures.TabIndex = 95
        Me.cmdAddPictures.Text = "Add more pictures..."
        Me.cmdAddPictures.UseVisualStyleBackColor = True
        '
        'cmdMoveRight
        '
        Me.cmdMoveRight.Enabled = False
        Me.cmdMoveRight.Location = New System.Drawing.Point(77, 3)
        Me.cmdMoveRight.Name = "cmdMoveRight"
        Me.cmdMoveRight.Size = New System.Drawing.Size(65, 21)
        Me.cmdMoveRight.TabIndex = 94
        Me.cmdMoveRight.Text = "Move right"
        Me.cmdMoveRight.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.Location = New System.Drawing.Point(148, 3)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(62, 21)
        Me.cmdDelete.TabIndex = 93
        Me.cmdDelete.Text = "Remove"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdMoveLeft
        '
        Me.cmdMoveLeft.Enabled = False
        Me.cmdMoveLeft.Location = New System.Drawing.Point(6, 3)
        Me.cmdMoveLeft.Name = "cmdMoveLeft"
        Me.cmdMoveLeft.Size = New System.Drawing.Size(65, 21)
        Me.cmdMoveLeft.TabIndex = 92
        Me.cmdMoveLeft.Text = "Move left"
        Me.cmdMoveLeft.UseVisualStyleBackColor = True
        '
        'txtFilename
        '
        Me.txtFilename.Location = New System.Drawing.Point(205, 264)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.Size = New System.Drawing.Size(100, 20)
        Me.txtFilename.TabIndex = 77
        Me.txtFilename.Visible = False
        '
        'tsRotate
        '
        Me.tsRotate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsRotate.Dock = System.Windows.Forms.DockStyle.None
        Me.tsRotate.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsRotate.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdRotate})
        Me.tsRotate.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.tsRotate.Location = New System.Drawing.Point(569, 3)
        Me.tsRotate.Name = "tsRotate"
        Me.tsRotate.ShowItemToolTips = False
        Me.tsRotate.Size = New System.Drawing.Size(30, 25)
        Me.tsRotate.TabIndex = 91
        '
        'cmdRotate
        '
        Me.cmdRotate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdRotate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdRotateSeletedPictureRight90, Me.cmdRotateSelectedPictureLeft90})
        Me.cmdRotate.Enabled = False
        Me.cmdRotate.Image = CType(resources.GetObject("cmdRotate.Image"), System.Drawing.Image)
        Me.cmdRotate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRotate.Name = "cmdRotate"
        Me.cmdRotate.Size = New System.Drawing.Size(28, 20)
        '
        'cmdRotateSeletedPictureRight90
        '
        Me.cmdRotateSeletedPictureRight90.Name = "cmdRotateSeletedPictureRight90"
        Me.cmdRotateSeletedPictureRight90.Size = New System.Drawing.Size(236, 22)
        Me.cmdRotateSeletedPictureRight90.Text = "Rotate seleted picture right 90°"
        '
        'cmdRotateSelectedPictureLeft90
        '
        Me.cmdRotateSelectedPictureLeft90.Name = "cmdRotateSelectedPictureLeft90"
        Me.cmdRotateSelectedPictureLeft90.Size = New System.Drawing.Size(236, 22)
        Me.cmdRotateSelectedPictureLeft90.Text = "Rotate selected picture left 90°"
        '
        'cmdSelectPrev
        '
        Me.cmdSelectPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSelectPrev.Location = New System.Drawing.Point(609, 3)
        Me.cmdSelectPrev.Name = "cmdSelectPrev"
        Me.cmdSelectPrev.Size = New System.Drawing.Size(75, 23)
        Me.cmdSelectPrev.TabIndex = 80
        Me.cmdSelectPrev.Text = "Select &prev"
        Me.cmdSelectPrev.UseVisualStyleBackColor = True
        '
        'cmdSelectNext
        '
        Me.cmdSelectNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSelectNext.Location = New System.Drawing.Point(693, 3)
        Me.cmdSelectNext.Name = "cmdSelectNext"
        Me.cmdSelectNext.Size = New System.Drawing.Size(75, 23)
        Me.cmdSelectNext.TabIndex = 81
        Me.cmdSelectNext.Text = "Select &next"
        Me.cmdSelectNext.UseVisualStyleBackColor = True
        '
        'chkAutoShow
        '
        Me.chkAutoShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAutoShow.AutoSize = True
        Me.chkAutoShow.Location = New System.Drawing.Point(609, 32)
        Me.chkAutoShow.Name = "chkAutoShow"
        Me.chkAutoShow.Size = New System.Drawing.Size(148, 17)
        Me.chkAutoShow.TabIndex = 82
        Me.chkAutoShow.Text = "Auto-show when selected"
        Me.chkAutoShow.UseVisualStyleBackColor = True
        '
        'picSelected
        '
        Me.picSelected.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picSelected.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSelected.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSelected.Location = New System.Drawing.Point(205, 46)
        Me.picSelected.Name = "picSelected"
        Me.picSelected.Size = New System.Drawing.Size(358, 243)
        Me.picSelected.TabIndex = 79
        Me.picSelected.TabStop = False
        '
        'frmPictureBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 462)
        Me.Controls.Add(Me.SplitContainer1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(790, 500)
        Me.Name = "frmPictureBrowser"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Click a picture to select it, then click 'Show now' or 'Add to cue' below."
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlShowAdd.ResumeLayout(False)
        Me.tsRotate.ResumeLayout(False)
        Me.tsRotate.PerformLayout()
        CType(Me.picSelected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents lblPPTNotes As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents cmdAddPictures As System.Windows.Forms.Button
    Friend WithEvents cmdMoveRight As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdMoveLeft As System.Windows.Forms.Button
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Friend WithEvents tsRotate As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdRotate As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdRotateSeletedPictureRight90 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdRotateSelectedPictureLeft90 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdSelectPrev As System.Windows.Forms.Button
    Friend WithEvents cmdSelectNext As System.Windows.Forms.Button
    Friend WithEvents chkAutoShow As System.Windows.Forms.CheckBox
    Friend WithEvents picSelected As System.Windows.Forms.PictureBox
    Friend WithEvents pnlShowAdd As System.Windows.Forms.Panel
    Friend WithEvents cmdFadeToBlack As System.Windows.Forms.Button
    Friend WithEvents cmdPowerPointOptions As System.Windows.Forms.Button
    Friend WithEvents cmdAddAsSlideShow As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdAddAllIndividual As System.Windows.Forms.Button
    Friend WithEvents cmdOptions As System.Windows.Forms.Button
    Friend WithEvents cmdAddToCue As System.Windows.Forms.Button
    Friend WithEvents cmdShowNow As System.Windows.Forms.Button
End Class
