Partial Class frmPRJEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblDragDrop = New System.Windows.Forms.Label()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.gbSelectGraphics = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbSelectRegion = New System.Windows.Forms.ListBox()
        Me.gbSelectBaseTemplate = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdCreateTemplatesManually = New System.Windows.Forms.Button()
        Me.cmdSelectBaseTemplate = New System.Windows.Forms.Button()
        Me.gbSelectBackground = New System.Windows.Forms.GroupBox()
        Me.chkNoBackground = New System.Windows.Forms.CheckBox()
        Me.chkLiveVideo = New System.Windows.Forms.CheckBox()
        Me.picBackgroundColor = New System.Windows.Forms.PictureBox()
        Me.lblBackgroundFilename = New System.Windows.Forms.Label()
        Me.cmdBackColor = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optGradNone = New System.Windows.Forms.RadioButton()
        Me.picGradVigColor = New System.Windows.Forms.PictureBox()
        Me.cmdGradVigColor = New System.Windows.Forms.Button()
        Me.optVignette = New System.Windows.Forms.RadioButton()
        Me.optVgrad = New System.Windows.Forms.RadioButton()
        Me.optHGrad = New System.Windows.Forms.RadioButton()
        Me.cmdBackgroundPicVid = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.gbSelectFonts = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.optShadowUpRight = New System.Windows.Forms.RadioButton()
        Me.optShadowDownRight = New System.Windows.Forms.RadioButton()
        Me.optShadowDownLeft = New System.Windows.Forms.RadioButton()
        Me.optShadowUpLeft = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.udOutlineLevel = New System.Windows.Forms.NumericUpDown()
        Me.udShadowLevel = New System.Windows.Forms.NumericUpDown()
        Me.picOutlineColor = New System.Windows.Forms.PictureBox()
        Me.picShadowColor = New System.Windows.Forms.PictureBox()
        Me.cmdOutlineColor = New System.Windows.Forms.Button()
        Me.cmdShadowColor = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.udAltFontSize = New System.Windows.Forms.NumericUpDown()
        Me.udMainFontSize = New System.Windows.Forms.NumericUpDown()
        Me.picAltTextColor = New System.Windows.Forms.PictureBox()
        Me.picMainTextColor = New System.Windows.Forms.PictureBox()
        Me.cmdAltTextColor = New System.Windows.Forms.Button()
        Me.cmdMainTextColor = New System.Windows.Forms.Button()
        Me.lblAltTextFont = New System.Windows.Forms.Label()
        Me.lblMainTextFont = New System.Windows.Forms.Label()
        Me.cmdAltTextFont = New System.Windows.Forms.Button()
        Me.cmdMainTextFont = New System.Windows.Forms.Button()
        Me.cmdTitleFont = New System.Windows.Forms.Button()
        Me.cmdAuthorFont = New System.Windows.Forms.Button()
        Me.cmdCopyrightFont = New System.Windows.Forms.Button()
        Me.cmdTitleTextColor = New System.Windows.Forms.Button()
        Me.cmdAuthorTextColor = New System.Windows.Forms.Button()
        Me.cmdCopyrightTextColor = New System.Windows.Forms.Button()
        Me.lblTitleFont = New System.Windows.Forms.Label()
        Me.lblCopyrightFont = New System.Windows.Forms.Label()
        Me.lblAuthorFont = New System.Windows.Forms.Label()
        Me.udAuthorSize = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.udCopyrightSize = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.udTitleSize = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.picCopyrightbackColor = New System.Windows.Forms.PictureBox()
        Me.picAuthorbackColor = New System.Windows.Forms.PictureBox()
        Me.picTitleBackColor = New System.Windows.Forms.PictureBox()
        Me.picCopyrightTextColor = New System.Windows.Forms.PictureBox()
        Me.picAuthorTextColor = New System.Windows.Forms.PictureBox()
        Me.picTitleTextColor = New System.Windows.Forms.PictureBox()
        Me.cmdTitleBackColor = New System.Windows.Forms.Button()
        Me.cmdAuthorBackColor = New System.Windows.Forms.Button()
        Me.gbSelectTitleAuthorCopyrightFonts = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.optTAFrameNone = New System.Windows.Forms.RadioButton()
        Me.picTAFrameColor = New System.Windows.Forms.PictureBox()
        Me.cmdTAFrameColor = New System.Windows.Forms.Button()
        Me.optTAFrameShadow = New System.Windows.Forms.RadioButton()
        Me.optTAFrameNoTop = New System.Windows.Forms.RadioButton()
        Me.optTAFrameBox = New System.Windows.Forms.RadioButton()
        Me.chkCopyrightTransparantBackground = New System.Windows.Forms.CheckBox()
        Me.chkTitleAuthorTransparantBackground = New System.Windows.Forms.CheckBox()
        Me.cmdCopyrightBackColor = New System.Windows.Forms.Button()
        Me.gbSelectCreateNewOrEdit = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.optEditExisting = New System.Windows.Forms.RadioButton()
        Me.optCreateNew = New System.Windows.Forms.RadioButton()
        Me.gbSelectSpaceCenterFrame = New System.Windows.Forms.GroupBox()
        Me.picFrameColor = New System.Windows.Forms.PictureBox()
        Me.cmdFrameColor = New System.Windows.Forms.Button()
        Me.chkFrame = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optCenteredRight = New System.Windows.Forms.RadioButton()
        Me.optCentered = New System.Windows.Forms.RadioButton()
        Me.optCenteredLeft = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optSpacingMax = New System.Windows.Forms.RadioButton()
        Me.optSpacingMedHigh = New System.Windows.Forms.RadioButton()
        Me.optSpacingMed = New System.Windows.Forms.RadioButton()
        Me.optSpacingMedLow = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.optSpacingMin = New System.Windows.Forms.RadioButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gbSelectRegion = New System.Windows.Forms.GroupBox()
        Me.cmdRegionToDefault = New System.Windows.Forms.Button()
        Me.picPreview = New System.Windows.Forms.PictureBox()
        Me.gbPreview = New System.Windows.Forms.GroupBox()
        Me.lblPreviewFeed1 = New System.Windows.Forms.Label()
        Me.chkFeed5 = New System.Windows.Forms.CheckBox()
        Me.chkFeed4 = New System.Windows.Forms.CheckBox()
        Me.chkFeed3 = New System.Windows.Forms.CheckBox()
        Me.chkFeed2 = New System.Windows.Forms.CheckBox()
        Me.chkFeed1 = New System.Windows.Forms.CheckBox()
        Me.cmdPreviewOnPrimary = New System.Windows.Forms.Button()
        Me.gbSelectGraphics.SuspendLayout()
        Me.gbSelectBaseTemplate.SuspendLayout()
        Me.gbSelectBackground.SuspendLayout()
        CType(Me.picBackgroundColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picGradVigColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSelectFonts.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.udOutlineLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udShadowLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutlineColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picShadowColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udAltFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udMainFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAltTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMainTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udAuthorSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udCopyrightSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTitleSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopyrightbackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAuthorbackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTitleBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopyrightTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAuthorTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTitleTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSelectTitleAuthorCopyrightFonts.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.picTAFrameColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSelectCreateNewOrEdit.SuspendLayout()
        Me.gbSelectSpaceCenterFrame.SuspendLayout()
        CType(Me.picFrameColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbSelectRegion.SuspendLayout()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPreview.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(81, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(239, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Drag and drop new pictures and video clips here,"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(81, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(155, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Or click 'Browse to select them."
        '
        'lblDragDrop
        '
        Me.lblDragDrop.AllowDrop = True
        Me.lblDragDrop.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblDragDrop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDragDrop.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDragDrop.Location = New System.Drawing.Point(84, 85)
        Me.lblDragDrop.Name = "lblDragDrop"
        Me.lblDragDrop.Size = New System.Drawing.Size(236, 103)
        Me.lblDragDrop.TabIndex = 3
        Me.lblDragDrop.Text = "Drag and drop here"
        Me.lblDragDrop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(162, 246)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(92, 23)
        Me.cmdBrowse.TabIndex = 0
        Me.cmdBrowse.Text = "Browse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(394, 384)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(115, 23)
        Me.cmdNext.TabIndex = 6
        Me.cmdNext.Text = "Next  >"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(519, 384)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Location = New System.Drawing.Point(600, 384)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(75, 23)
        Me.cmdHelp.TabIndex = 8
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'gbSelectGraphics
        '
        Me.gbSelectGraphics.Controls.Add(Me.Label1)
        Me.gbSelectGraphics.Controls.Add(Me.Label2)
        Me.gbSelectGraphics.Controls.Add(Me.lblDragDrop)
        Me.gbSelectGraphics.Controls.Add(Me.cmdBrowse)
        Me.gbSelectGraphics.Location = New System.Drawing.Point(3, 5)
        Me.gbSelectGraphics.Name = "gbSelectGraphics"
        Me.gbSelectGraphics.Size = New System.Drawing.Size(678, 315)
        Me.gbSelectGraphics.TabIndex = 9
        Me.gbSelectGraphics.TabStop = False
        Me.gbSelectGraphics.Text = "Select graphics to import"
        Me.gbSelectGraphics.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(103, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Text placement:"
        '
        'lbSelectRegion
        '
        Me.lbSelectRegion.FormattingEnabled = True
        Me.lbSelectRegion.Items.AddRange(New Object() {"Whole screen", "Top ninety percent", "Bottom ninety percent", "Center ninety percent", "Left ninety percent", "Right ninety percent", "Left center ninety percent", "Right center ninety percent", "Top left ninety percent", "Bottom left ninety percent", "Top right ninety percent", "Bottom right ninety percent", "Middle ninety percent", "Middle center ninety percent", "Top three quarters", "Bottom three quarters", "Center three quarters", "Left three quarters", "Right three quarters", "Left center three quarters", "Right center three quarters", "Middle three quarters", "Middle center three quarters", "Top left three quarters", "Bottom left three quarters", "Top right three quarters", "Bottom right three quarters", "Top two thirds", "Bottom two thirds", "Center two thirds", "Left two thirds", "Right two thirds", "Left Center two thirds", "Right center two thirds", "Middle two thirds", "Middle center two thirds", "Top left two thirds", "Bottom left two thirds", "Top right two thirds", "Bottom right two thirds", "Top half", "Bottom half", "Center half", "Left half", "Right half", "Left center half", "Right center half", "Middle half", "Middle center half", "Top left half", "Bottom left half", "Top right half", "Bottom right half", "Top third", "Bottom third", "Center third", "Top quarter", "Bottom quarter", "Center quarter"})
        Me.lbSelectRegion.Location = New System.Drawing.Point(55, 61)
        Me.lbSelectRegion.Name = "lbSelectRegion"
        Me.lbSelectRegion.Size = New System.Drawing.Size(182, 212)
        Me.lbSelectRegion.TabIndex = 1
        '
        'gbSelectBaseTemplate
        '
        Me.gbSelectBaseTemplate.Controls.Add(Me.Label6)
        Me.gbSelectBaseTemplate.Controls.Add(Me.cmdCreateTemplatesManually)
        Me.gbSelectBaseTemplate.Controls.Add(Me.cmdSelectBaseTemplate)
        Me.gbSelectBaseTemplate.Location = New System.Drawing.Point(3, 5)
        Me.gbSelectBaseTemplate.Name = "gbSelectBaseTemplate"
        Me.gbSelectBaseTemplate.Size = New System.Drawing.Size(678, 315)
        Me.gbSelectBaseTemplate.TabIndex = 11
        Me.gbSelectBaseTemplate.TabStop = False
        Me.gbSelectBaseTemplate.Text = "Use base template for background(s) or create templates manually"
        Me.gbSelectBaseTemplate.Visible = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(19, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(628, 89)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Click 'Select base template' to automatically import your new graphics using the " & _
    "base template as a guide, or click 'Create templates manually'."
        '
        'cmdCreateTemplatesManually
        '
        Me.cmdCreateTemplatesManually.Location = New System.Drawing.Point(258, 201)
        Me.cmdCreateTemplatesManually.Name = "cmdCreateTemplatesManually"
        Me.cmdCreateTemplatesManually.Size = New System.Drawing.Size(155, 23)
        Me.cmdCreateTemplatesManually.TabIndex = 5
        Me.cmdCreateTemplatesManually.Text = "Create templates manually"
        Me.cmdCreateTemplatesManually.UseVisualStyleBackColor = True
        '
        'cmdSelectBaseTemplate
        '
        Me.cmdSelectBaseTemplate.Location = New System.Drawing.Point(258, 153)
        Me.cmdSelectBaseTemplate.Name = "cmdSelectBaseTemplate"
        Me.cmdSelectBaseTemplate.Size = New System.Drawing.Size(155, 23)
        Me.cmdSelectBaseTemplate.TabIndex = 4
        Me.cmdSelectBaseTemplate.Text = "Select base template..."
        Me.cmdSelectBaseTemplate.UseVisualStyleBackColor = True
        '
        'gbSelectBackground
        '
        Me.gbSelectBackground.Controls.Add(Me.chkNoBackground)
        Me.gbSelectBackground.Controls.Add(Me.chkLiveVideo)
        Me.gbSelectBackground.Controls.Add(Me.picBackgroundColor)
        Me.gbSelectBackground.Controls.Add(Me.lblBackgroundFilename)
        Me.gbSelectBackground.Controls.Add(Me.cmdBackColor)
        Me.gbSelectBackground.Controls.Add(Me.GroupBox1)
        Me.gbSelectBackground.Controls.Add(Me.cmdBackgroundPicVid)
        Me.gbSelectBackground.Location = New System.Drawing.Point(3, 5)
        Me.gbSelectBackground.Name = "gbSelectBackground"
        Me.gbSelectBackground.Size = New System.Drawing.Size(678, 315)
        Me.gbSelectBackground.TabIndex = 12
        Me.gbSelectBackground.TabStop = False
        Me.gbSelectBackground.Text = "Select background"
        Me.gbSelectBackground.Visible = False
        '
        'chkNoBackground
        '
        Me.chkNoBackground.AutoSize = True
        Me.chkNoBackground.Location = New System.Drawing.Point(28, 71)
        Me.chkNoBackground.Name = "chkNoBackground"
        Me.chkNoBackground.Size = New System.Drawing.Size(177, 17)
        Me.chkNoBackground.TabIndex = 17
        Me.chkNoBackground.Text = "Don't use background pic or vid"
        Me.chkNoBackground.UseVisualStyleBackColor = True
        '
        'chkLiveVideo
        '
        Me.chkLiveVideo.AutoSize = True
        Me.chkLiveVideo.Location = New System.Drawing.Point(28, 53)
        Me.chkLiveVideo.Name = "chkLiveVideo"
        Me.chkLiveVideo.Size = New System.Drawing.Size(93, 17)
        Me.chkLiveVideo.TabIndex = 16
        Me.chkLiveVideo.Text = "Use live video"
        Me.chkLiveVideo.UseVisualStyleBackColor = True
        '
        'picBackgroundColor
        '
        Me.picBackgroundColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBackgroundColor.Location = New System.Drawing.Point(207, 94)
        Me.picBackgroundColor.Name = "picBackgroundColor"
        Me.picBackgroundColor.Size = New System.Drawing.Size(23, 23)
        Me.picBackgroundColor.TabIndex = 15
        Me.picBackgroundColor.TabStop = False
        '
        'lblBackgroundFilename
        '
        Me.lblBackgroundFilename.AutoSize = True
        Me.lblBackgroundFilename.Location = New System.Drawing.Point(220, 30)
        Me.lblBackgroundFilename.Name = "lblBackgroundFilename"
        Me.lblBackgroundFilename.Size = New System.Drawing.Size(0, 13)
        Me.lblBackgroundFilename.TabIndex = 3
        '
        'cmdBackColor
        '
        Me.cmdBackColor.Location = New System.Drawing.Point(27, 94)
        Me.cmdBackColor.Name = "cmdBackColor"
        Me.cmdBackColor.Size = New System.Drawing.Size(174, 23)
        Me.cmdBackColor.TabIndex = 2
        Me.cmdBackColor.Text = "Background color..."
        Me.cmdBackColor.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optGradNone)
        Me.GroupBox1.Controls.Add(Me.picGradVigColor)
        Me.GroupBox1.Controls.Add(Me.cmdGradVigColor)
        Me.GroupBox1.Controls.Add(Me.optVignette)
        Me.GroupBox1.Controls.Add(Me.optVgrad)
        Me.GroupBox1.Controls.Add(Me.optHGrad)
        Me.GroupBox1.Location = New System.Drawing.Point(29, 128)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(225, 173)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Use gradient or vignette:"
        '
        'optGradNone
        '
        Me.optGradNone.AutoSize = True
        Me.optGradNone.Location = New System.Drawing.Point(27, 105)
        Me.optGradNone.Name = "optGradNone"
        Me.optGradNone.Size = New System.Drawing.Size(51, 17)
        Me.optGradNone.TabIndex = 5
        Me.optGradNone.TabStop = True
        Me.optGradNone.Text = "None"
        Me.optGradNone.UseVisualStyleBackColor = True
        '
        'picGradVigColor
        '
        Me.picGradVigColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picGradVigColor.Location = New System.Drawing.Point(167, 134)
        Me.picGradVigColor.Name = "picGradVigColor"
        Me.picGradVigColor.Size = New System.Drawing.Size(26, 23)
        Me.picGradVigColor.TabIndex = 4
        Me.picGradVigColor.TabStop = False
        '
        'cmdGradVigColor
        '
        Me.cmdGradVigColor.Location = New System.Drawing.Point(27, 134)
        Me.cmdGradVigColor.Name = "cmdGradVigColor"
        Me.cmdGradVigColor.Size = New System.Drawing.Size(134, 23)
        Me.cmdGradVigColor.TabIndex = 3
        Me.cmdGradVigColor.Text = "Gradient/Vignette color..."
        Me.cmdGradVigColor.UseVisualStyleBackColor = True
        '
        'optVignette
        '
        Me.optVignette.AutoSize = True
        Me.optVignette.Location = New System.Drawing.Point(27, 79)
        Me.optVignette.Name = "optVignette"
        Me.optVignette.Size = New System.Drawing.Size(64, 17)
        Me.optVignette.TabIndex = 2
        Me.optVignette.TabStop = True
        Me.optVignette.Text = "Vignette"
        Me.optVignette.UseVisualStyleBackColor = True
        '
        'optVgrad
        '
        Me.optVgrad.AutoSize = True
        Me.optVgrad.Location = New System.Drawing.Point(27, 54)
        Me.optVgrad.Name = "optVgrad"
        Me.optVgrad.Size = New System.Drawing.Size(101, 17)
        Me.optVgrad.TabIndex = 1
        Me.optVgrad.TabStop = True
        Me.optVgrad.Text = "Vertical gradient"
        Me.optVgrad.UseVisualStyleBackColor = True
        '
        'optHGrad
        '
        Me.optHGrad.AutoSize = True
        Me.optHGrad.Location = New System.Drawing.Point(27, 31)
        Me.optHGrad.Name = "optHGrad"
        Me.optHGrad.Size = New System.Drawing.Size(113, 17)
        Me.optHGrad.TabIndex = 0
        Me.optHGrad.TabStop = True
        Me.optHGrad.Text = "Horizontal gradient"
        Me.optHGrad.UseVisualStyleBackColor = True
        '
        'cmdBackgroundPicVid
        '
        Me.cmdBackgroundPicVid.Location = New System.Drawing.Point(28, 23)
        Me.cmdBackgroundPicVid.Name = "cmdBackgroundPicVid"
        Me.cmdBackgroundPicVid.Size = New System.Drawing.Size(174, 23)
        Me.cmdBackgroundPicVid.TabIndex = 0
        Me.cmdBackgroundPicVid.Text = "Picture or video background..."
        Me.cmdBackgroundPicVid.UseVisualStyleBackColor = True
        '
        'cmdBack
        '
        Me.cmdBack.Location = New System.Drawing.Point(304, 384)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(84, 23)
        Me.cmdBack.TabIndex = 13
        Me.cmdBack.Text = "<  Back"
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'gbSelectFonts
        '
        Me.gbSelectFonts.Controls.Add(Me.GroupBox4)
        Me.gbSelectFonts.Controls.Add(Me.Label10)
        Me.gbSelectFonts.Controls.Add(Me.Label9)
        Me.gbSelectFonts.Controls.Add(Me.udOutlineLevel)
        Me.gbSelectFonts.Controls.Add(Me.udShadowLevel)
        Me.gbSelectFonts.Controls.Add(Me.picOutlineColor)
        Me.gbSelectFonts.Controls.Add(Me.picShadowColor)
        Me.gbSelectFonts.Controls.Add(Me.cmdOutlineColor)
        Me.gbSelectFonts.Controls.Add(Me.cmdShadowColor)
        Me.gbSelectFonts.Controls.Add(Me.Label8)
        Me.gbSelectFonts.Controls.Add(Me.Label7)
        Me.gbSelectFonts.Controls.Add(Me.udAltFontSize)
        Me.gbSelectFonts.Controls.Add(Me.udMainFontSize)
        Me.gbSelectFonts.Controls.Add(Me.picAltTextColor)
        Me.gbSelectFonts.Controls.Add(Me.picMainTextColor)
        Me.gbSelectFonts.Controls.Add(Me.cmdAltTextColor)
        Me.gbSelectFonts.Controls.Add(Me.cmdMainTextColor)
        Me.gbSelectFonts.Controls.Add(Me.lblAltTextFont)
        Me.gbSelectFonts.Controls.Add(Me.lblMainTextFont)
        Me.gbSelectFonts.Controls.Add(Me.cmdAltTextFont)
        Me.gbSelectFonts.Controls.Add(Me.cmdMainTextFont)
        Me.gbSelectFonts.Location = New System.Drawing.Point(3, 5)
        Me.gbSelectFonts.Name = "gbSelectFonts"
        Me.gbSelectFonts.Size = New System.Drawing.Size(678, 315)
        Me.gbSelectFonts.TabIndex = 14
        Me.gbSelectFonts.TabStop = False
        Me.gbSelectFonts.Text = "Select main and alternate text fonts and colors"
        Me.gbSelectFonts.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.optShadowUpRight)
        Me.GroupBox4.Controls.Add(Me.optShadowDownRight)
        Me.GroupBox4.Controls.Add(Me.optShadowDownLeft)
        Me.GroupBox4.Controls.Add(Me.optShadowUpLeft)
        Me.GroupBox4.Location = New System.Drawing.Point(22, 201)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(227, 70)
        Me.GroupBox4.TabIndex = 20
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Shadow direction"
        '
        'optShadowUpRight
        '
        Me.optShadowUpRight.AutoSize = True
        Me.optShadowUpRight.Location = New System.Drawing.Point(130, 24)
        Me.optShadowUpRight.Name = "optShadowUpRight"
        Me.optShadowUpRight.Size = New System.Drawing.Size(71, 17)
        Me.optShadowUpRight.TabIndex = 3
        Me.optShadowUpRight.TabStop = True
        Me.optShadowUpRight.Text = "Up + right"
        Me.optShadowUpRight.UseVisualStyleBackColor = True
        '
        'optShadowDownRight
        '
        Me.optShadowDownRight.AutoSize = True
        Me.optShadowDownRight.Location = New System.Drawing.Point(130, 47)
        Me.optShadowDownRight.Name = "optShadowDownRight"
        Me.optShadowDownRight.Size = New System.Drawing.Size(85, 17)
        Me.optShadowDownRight.TabIndex = 2
        Me.optShadowDownRight.TabStop = True
        Me.optShadowDownRight.Text = "Down + right"
        Me.optShadowDownRight.UseVisualStyleBackColor = True
        '
        'optShadowDownLeft
        '
        Me.optShadowDownLeft.AutoSize = True
        Me.optShadowDownLeft.Location = New System.Drawing.Point(15, 47)
        Me.optShadowDownLeft.Name = "optShadowDownLeft"
        Me.optShadowDownLeft.Size = New System.Drawing.Size(79, 17)
        Me.optShadowDownLeft.TabIndex = 1
        Me.optShadowDownLeft.TabStop = True
        Me.optShadowDownLeft.Text = "Down + left"
        Me.optShadowDownLeft.UseVisualStyleBackColor = True
        '
        'optShadowUpLeft
        '
        Me.optShadowUpLeft.AutoSize = True
        Me.optShadowUpLeft.Location = New System.Drawing.Point(16, 24)
        Me.optShadowUpLeft.Name = "optShadowUpLeft"
        Me.optShadowUpLeft.Size = New System.Drawing.Size(65, 17)
        Me.optShadowUpLeft.TabIndex = 0
        Me.optShadowUpLeft.TabStop = True
        Me.optShadowUpLeft.Text = "Up + left"
        Me.optShadowUpLeft.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(19, 149)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 16)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Outline level"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(19, 172)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 16)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Shadow level"
        '
        'udOutlineLevel
        '
        Me.udOutlineLevel.Location = New System.Drawing.Point(114, 149)
        Me.udOutlineLevel.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.udOutlineLevel.Name = "udOutlineLevel"
        Me.udOutlineLevel.Size = New System.Drawing.Size(35, 20)
        Me.udOutlineLevel.TabIndex = 17
        '
        'udShadowLevel
        '
        Me.udShadowLevel.Location = New System.Drawing.Point(114, 170)
        Me.udShadowLevel.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.udShadowLevel.Name = "udShadowLevel"
        Me.udShadowLevel.Size = New System.Drawing.Size(35, 20)
        Me.udShadowLevel.TabIndex = 16
        '
        'picOutlineColor
        '
        Me.picOutlineColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picOutlineColor.Location = New System.Drawing.Point(284, 147)
        Me.picOutlineColor.Name = "picOutlineColor"
        Me.picOutlineColor.Size = New System.Drawing.Size(20, 20)
        Me.picOutlineColor.TabIndex = 15
        Me.picOutlineColor.TabStop = False
        '
        'picShadowColor
        '
        Me.picShadowColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picShadowColor.Location = New System.Drawing.Point(284, 170)
        Me.picShadowColor.Name = "picShadowColor"
        Me.picShadowColor.Size = New System.Drawing.Size(20, 20)
        Me.picShadowColor.TabIndex = 14
        Me.picShadowColor.TabStop = False
        '
        'cmdOutlineColor
        '
        Me.cmdOutlineColor.Location = New System.Drawing.Point(155, 147)
        Me.cmdOutlineColor.Name = "cmdOutlineColor"
        Me.cmdOutlineColor.Size = New System.Drawing.Size(123, 20)
        Me.cmdOutlineColor.TabIndex = 13
        Me.cmdOutlineColor.Text = "Outline color"
        Me.cmdOutlineColor.UseVisualStyleBackColor = True
        '
        'cmdShadowColor
        '
        Me.cmdShadowColor.Location = New System.Drawing.Point(155, 170)
        Me.cmdShadowColor.Name = "cmdShadowColor"
        Me.cmdShadowColor.Size = New System.Drawing.Size(123, 20)
        Me.cmdShadowColor.TabIndex = 12
        Me.cmdShadowColor.Text = "Shadow color"
        Me.cmdShadowColor.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(217, 89)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Size:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(217, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 16)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Size:"
        '
        'udAltFontSize
        '
        Me.udAltFontSize.Location = New System.Drawing.Point(260, 88)
        Me.udAltFontSize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.udAltFontSize.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.udAltFontSize.Name = "udAltFontSize"
        Me.udAltFontSize.Size = New System.Drawing.Size(35, 20)
        Me.udAltFontSize.TabIndex = 9
        '
        'udMainFontSize
        '
        Me.udMainFontSize.Location = New System.Drawing.Point(260, 33)
        Me.udMainFontSize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.udMainFontSize.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.udMainFontSize.Name = "udMainFontSize"
        Me.udMainFontSize.Size = New System.Drawing.Size(35, 20)
        Me.udMainFontSize.TabIndex = 8
        '
        'picAltTextColor
        '
        Me.picAltTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picAltTextColor.Location = New System.Drawing.Point(167, 111)
        Me.picAltTextColor.Name = "picAltTextColor"
        Me.picAltTextColor.Size = New System.Drawing.Size(20, 20)
        Me.picAltTextColor.TabIndex = 7
        Me.picAltTextColor.TabStop = False
        '
        'picMainTextColor
        '
        Me.picMainTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMainTextColor.Location = New System.Drawing.Point(167, 55)
        Me.picMainTextColor.Name = "picMainTextColor"
        Me.picMainTextColor.Size = New System.Drawing.Size(20, 20)
        Me.picMainTextColor.TabIndex = 6
        Me.picMainTextColor.TabStop = False
        '
        'cmdAltTextColor
        '
        Me.cmdAltTextColor.Location = New System.Drawing.Point(21, 111)
        Me.cmdAltTextColor.Name = "cmdAltTextColor"
        Me.cmdAltTextColor.Size = New System.Drawing.Size(140, 20)
        Me.cmdAltTextColor.TabIndex = 5
        Me.cmdAltTextColor.Text = "Alternate text color"
        Me.cmdAltTextColor.UseVisualStyleBackColor = True
        '
        'cmdMainTextColor
        '
        Me.cmdMainTextColor.Location = New System.Drawing.Point(21, 55)
        Me.cmdMainTextColor.Name = "cmdMainTextColor"
        Me.cmdMainTextColor.Size = New System.Drawing.Size(140, 20)
        Me.cmdMainTextColor.TabIndex = 4
        Me.cmdMainTextColor.Text = "Main text color"
        Me.cmdMainTextColor.UseVisualStyleBackColor = True
        '
        'lblAltTextFont
        '
        Me.lblAltTextFont.AutoSize = True
        Me.lblAltTextFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAltTextFont.Location = New System.Drawing.Point(167, 87)
        Me.lblAltTextFont.Name = "lblAltTextFont"
        Me.lblAltTextFont.Size = New System.Drawing.Size(42, 20)
        Me.lblAltTextFont.TabIndex = 3
        Me.lblAltTextFont.Text = "ABC"
        '
        'lblMainTextFont
        '
        Me.lblMainTextFont.AutoSize = True
        Me.lblMainTextFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainTextFont.Location = New System.Drawing.Point(167, 31)
        Me.lblMainTextFont.Name = "lblMainTextFont"
        Me.lblMainTextFont.Size = New System.Drawing.Size(42, 20)
        Me.lblMainTextFont.TabIndex = 2
        Me.lblMainTextFont.Text = "ABC"
        '
        'cmdAltTextFont
        '
        Me.cmdAltTextFont.Location = New System.Drawing.Point(21, 87)
        Me.cmdAltTextFont.Name = "cmdAltTextFont"
        Me.cmdAltTextFont.Size = New System.Drawing.Size(140, 20)
        Me.cmdAltTextFont.TabIndex = 1
        Me.cmdAltTextFont.Text = "Alternate text font"
        Me.cmdAltTextFont.UseVisualStyleBackColor = True
        '
        'cmdMainTextFont
        '
        Me.cmdMainTextFont.Location = New System.Drawing.Point(21, 31)
        Me.cmdMainTextFont.Name = "cmdMainTextFont"
        Me.cmdMainTextFont.Size = New System.Drawing.Size(140, 20)
        Me.cmdMainTextFont.TabIndex = 0
        Me.cmdMainTextFont.Text = "Main text font"
        Me.cmdMainTextFont.UseVisualStyleBackColor = True
        '
        'cmdTitleFont
        '
        Me.cmdTitleFont.Location = New System.Drawing.Point(22, 28)
        Me.cmdTitleFont.Name = "cmdTitleFont"
        Me.cmdTitleFont.Size = New System.Drawing.Size(118, 20)
        Me.cmdTitleFont.TabIndex = 0
        Me.cmdTitleFont.Text = "Title font"
        Me.cmdTitleFont.UseVisualStyleBackColor = True
        '
        'cmdAuthorFont
        '
        Me.cmdAuthorFont.Location = New System.Drawing.Point(22, 54)
        Me.cmdAuthorFont.Name = "cmdAuthorFont"
        Me.cmdAuthorFont.Size = New System.Drawing.Size(118, 20)
        Me.cmdAuthorFont.TabIndex = 1
        Me.cmdAuthorFont.Text = "Author font"
        Me.cmdAuthorFont.UseVisualStyleBackColor = True
        '
        'cmdCopyrightFont
        '
        Me.cmdCopyrightFont.Location = New System.Drawing.Point(22, 80)
        Me.cmdCopyrightFont.Name = "cmdCopyrightFont"
        Me.cmdCopyrightFont.Size = New System.Drawing.Size(118, 20)
        Me.cmdCopyrightFont.TabIndex = 2
        Me.cmdCopyrightFont.Text = "Copyright font"
        Me.cmdCopyrightFont.UseVisualStyleBackColor = True
        '
        'cmdTitleTextColor
        '
        Me.cmdTitleTextColor.Location = New System.Drawing.Point(22, 115)
        Me.cmdTitleTextColor.Name = "cmdTitleTextColor"
        Me.cmdTitleTextColor.Size = New System.Drawing.Size(118, 20)
        Me.cmdTitleTextColor.TabIndex = 3
        Me.cmdTitleTextColor.Text = "Title text color"
        Me.cmdTitleTextColor.UseVisualStyleBackColor = True
        '
        'cmdAuthorTextColor
        '
        Me.cmdAuthorTextColor.Location = New System.Drawing.Point(22, 141)
        Me.cmdAuthorTextColor.Name = "cmdAuthorTextColor"
        Me.cmdAuthorTextColor.Size = New System.Drawing.Size(118, 20)
        Me.cmdAuthorTextColor.TabIndex = 4
        Me.cmdAuthorTextColor.Text = "Author text color"
        Me.cmdAuthorTextColor.UseVisualStyleBackColor = True
        '
        'cmdCopyrightTextColor
        '
        Me.cmdCopyrightTextColor.Location = New System.Drawing.Point(21, 167)
        Me.cmdCopyrightTextColor.Name = "cmdCopyrightTextColor"
        Me.cmdCopyrightTextColor.Size = New System.Drawing.Size(118, 20)
        Me.cmdCopyrightTextColor.TabIndex = 5
        Me.cmdCopyrightTextColor.Text = "Copyright text color"
        Me.cmdCopyrightTextColor.UseVisualStyleBackColor = True
        '
        'lblTitleFont
        '
        Me.lblTitleFont.AutoSize = True
        Me.lblTitleFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleFont.Location = New System.Drawing.Point(146, 27)
        Me.lblTitleFont.Name = "lblTitleFont"
        Me.lblTitleFont.Size = New System.Drawing.Size(42, 20)
        Me.lblTitleFont.TabIndex = 6
        Me.lblTitleFont.Text = "ABC"
        '
        'lblCopyrightFont
        '
        Me.lblCopyrightFont.AutoSize = True
        Me.lblCopyrightFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyrightFont.Location = New System.Drawing.Point(146, 79)
        Me.lblCopyrightFont.Name = "lblCopyrightFont"
        Me.lblCopyrightFont.Size = New System.Drawing.Size(42, 20)
        Me.lblCopyrightFont.TabIndex = 7
        Me.lblCopyrightFont.Text = "ABC"
        '
        'lblAuthorFont
        '
        Me.lblAuthorFont.AutoSize = True
        Me.lblAuthorFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuthorFont.Location = New System.Drawing.Point(146, 53)
        Me.lblAuthorFont.Name = "lblAuthorFont"
        Me.lblAuthorFont.Size = New System.Drawing.Size(42, 20)
        Me.lblAuthorFont.TabIndex = 8
        Me.lblAuthorFont.Text = "ABC"
        '
        'udAuthorSize
        '
        Me.udAuthorSize.Location = New System.Drawing.Point(232, 54)
        Me.udAuthorSize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.udAuthorSize.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.udAuthorSize.Name = "udAuthorSize"
        Me.udAuthorSize.Size = New System.Drawing.Size(36, 20)
        Me.udAuthorSize.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(194, 56)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 16)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Size:"
        '
        'udCopyrightSize
        '
        Me.udCopyrightSize.Location = New System.Drawing.Point(233, 79)
        Me.udCopyrightSize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.udCopyrightSize.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.udCopyrightSize.Name = "udCopyrightSize"
        Me.udCopyrightSize.Size = New System.Drawing.Size(35, 20)
        Me.udCopyrightSize.TabIndex = 13
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(194, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(37, 16)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Size:"
        '
        'udTitleSize
        '
        Me.udTitleSize.Location = New System.Drawing.Point(232, 29)
        Me.udTitleSize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.udTitleSize.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.udTitleSize.Name = "udTitleSize"
        Me.udTitleSize.Size = New System.Drawing.Size(35, 20)
        Me.udTitleSize.TabIndex = 15
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(194, 81)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 16)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Size:"
        '
        'picCopyrightbackColor
        '
        Me.picCopyrightbackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCopyrightbackColor.Location = New System.Drawing.Point(304, 167)
        Me.picCopyrightbackColor.Name = "picCopyrightbackColor"
        Me.picCopyrightbackColor.Size = New System.Drawing.Size(20, 20)
        Me.picCopyrightbackColor.TabIndex = 17
        Me.picCopyrightbackColor.TabStop = False
        '
        'picAuthorbackColor
        '
        Me.picAuthorbackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picAuthorbackColor.Location = New System.Drawing.Point(304, 141)
        Me.picAuthorbackColor.Name = "picAuthorbackColor"
        Me.picAuthorbackColor.Size = New System.Drawing.Size(20, 20)
        Me.picAuthorbackColor.TabIndex = 18
        Me.picAuthorbackColor.TabStop = False
        '
        'picTitleBackColor
        '
        Me.picTitleBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTitleBackColor.Location = New System.Drawing.Point(304, 115)
        Me.picTitleBackColor.Name = "picTitleBackColor"
        Me.picTitleBackColor.Size = New System.Drawing.Size(20, 20)
        Me.picTitleBackColor.TabIndex = 19
        Me.picTitleBackColor.TabStop = False
        '
        'picCopyrightTextColor
        '
        Me.picCopyrightTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCopyrightTextColor.Location = New System.Drawing.Point(145, 167)
        Me.picCopyrightTextColor.Name = "picCopyrightTextColor"
        Me.picCopyrightTextColor.Size = New System.Drawing.Size(20, 20)
        Me.picCopyrightTextColor.TabIndex = 20
        Me.picCopyrightTextColor.TabStop = False
        '
        'picAuthorTextColor
        '
        Me.picAuthorTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picAuthorTextColor.Location = New System.Drawing.Point(145, 141)
        Me.picAuthorTextColor.Name = "picAuthorTextColor"
        Me.picAuthorTextColor.Size = New System.Drawing.Size(20, 20)
        Me.picAuthorTextColor.TabIndex = 21
        Me.picAuthorTextColor.TabStop = False
        '
        'picTitleTextColor
        '
        Me.picTitleTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTitleTextColor.Location = New System.Drawing.Point(145, 115)
        Me.picTitleTextColor.Name = "picTitleTextColor"
        Me.picTitleTextColor.Size = New System.Drawing.Size(20, 20)
        Me.picTitleTextColor.TabIndex = 22
        Me.picTitleTextColor.TabStop = False
        '
        'cmdTitleBackColor
        '
        Me.cmdTitleBackColor.Location = New System.Drawing.Point(181, 115)
        Me.cmdTitleBackColor.Name = "cmdTitleBackColor"
        Me.cmdTitleBackColor.Size = New System.Drawing.Size(118, 20)
        Me.cmdTitleBackColor.TabIndex = 23
        Me.cmdTitleBackColor.Text = "Title back color"
        Me.cmdTitleBackColor.UseVisualStyleBackColor = True
        '
        'cmdAuthorBackColor
        '
        Me.cmdAuthorBackColor.Location = New System.Drawing.Point(181, 141)
        Me.cmdAuthorBackColor.Name = "cmdAuthorBackColor"
        Me.cmdAuthorBackColor.Size = New System.Drawing.Size(118, 20)
        Me.cmdAuthorBackColor.TabIndex = 24
        Me.cmdAuthorBackColor.Text = "Author back color"
        Me.cmdAuthorBackColor.UseVisualStyleBackColor = True
        '
        'gbSelectTitleAuthorCopyrightFonts
        '
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.GroupBox6)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.chkCopyrightTransparantBackground)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.chkTitleAuthorTransparantBackground)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.cmdCopyrightBackColor)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.cmdAuthorBackColor)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.cmdTitleBackColor)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.picTitleTextColor)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.picAuthorTextColor)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.picCopyrightTextColor)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.picTitleBackColor)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.picAuthorbackColor)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.picCopyrightbackColor)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.Label16)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.udTitleSize)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.Label15)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.udCopyrightSize)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.Label14)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.udAuthorSize)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.lblAuthorFont)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.lblCopyrightFont)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.lblTitleFont)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.cmdCopyrightTextColor)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.cmdAuthorTextColor)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.cmdTitleTextColor)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.cmdCopyrightFont)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.cmdAuthorFont)
        Me.gbSelectTitleAuthorCopyrightFonts.Controls.Add(Me.cmdTitleFont)
        Me.gbSelectTitleAuthorCopyrightFonts.Location = New System.Drawing.Point(3, 5)
        Me.gbSelectTitleAuthorCopyrightFonts.Name = "gbSelectTitleAuthorCopyrightFonts"
        Me.gbSelectTitleAuthorCopyrightFonts.Size = New System.Drawing.Size(678, 315)
        Me.gbSelectTitleAuthorCopyrightFonts.TabIndex = 15
        Me.gbSelectTitleAuthorCopyrightFonts.TabStop = False
        Me.gbSelectTitleAuthorCopyrightFonts.Text = "Select title, author, and copyright fonts and colors"
        Me.gbSelectTitleAuthorCopyrightFonts.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.optTAFrameNone)
        Me.GroupBox6.Controls.Add(Me.picTAFrameColor)
        Me.GroupBox6.Controls.Add(Me.cmdTAFrameColor)
        Me.GroupBox6.Controls.Add(Me.optTAFrameShadow)
        Me.GroupBox6.Controls.Add(Me.optTAFrameNoTop)
        Me.GroupBox6.Controls.Add(Me.optTAFrameBox)
        Me.GroupBox6.Location = New System.Drawing.Point(22, 204)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(303, 69)
        Me.GroupBox6.TabIndex = 34
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Title+author frame style"
        '
        'optTAFrameNone
        '
        Me.optTAFrameNone.AutoSize = True
        Me.optTAFrameNone.Location = New System.Drawing.Point(11, 46)
        Me.optTAFrameNone.Name = "optTAFrameNone"
        Me.optTAFrameNone.Size = New System.Drawing.Size(51, 17)
        Me.optTAFrameNone.TabIndex = 32
        Me.optTAFrameNone.TabStop = True
        Me.optTAFrameNone.Text = "None"
        Me.optTAFrameNone.UseVisualStyleBackColor = True
        '
        'picTAFrameColor
        '
        Me.picTAFrameColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTAFrameColor.Location = New System.Drawing.Point(279, 19)
        Me.picTAFrameColor.Name = "picTAFrameColor"
        Me.picTAFrameColor.Size = New System.Drawing.Size(20, 20)
        Me.picTAFrameColor.TabIndex = 31
        Me.picTAFrameColor.TabStop = False
        '
        'cmdTAFrameColor
        '
        Me.cmdTAFrameColor.Location = New System.Drawing.Point(198, 19)
        Me.cmdTAFrameColor.Name = "cmdTAFrameColor"
        Me.cmdTAFrameColor.Size = New System.Drawing.Size(75, 20)
        Me.cmdTAFrameColor.TabIndex = 3
        Me.cmdTAFrameColor.Text = "Color"
        Me.cmdTAFrameColor.UseVisualStyleBackColor = True
        '
        'optTAFrameShadow
        '
        Me.optTAFrameShadow.AutoSize = True
        Me.optTAFrameShadow.Location = New System.Drawing.Point(124, 21)
        Me.optTAFrameShadow.Name = "optTAFrameShadow"
        Me.optTAFrameShadow.Size = New System.Drawing.Size(64, 17)
        Me.optTAFrameShadow.TabIndex = 2
        Me.optTAFrameShadow.TabStop = True
        Me.optTAFrameShadow.Text = "Shadow"
        Me.optTAFrameShadow.UseVisualStyleBackColor = True
        '
        'optTAFrameNoTop
        '
        Me.optTAFrameNoTop.AutoSize = True
        Me.optTAFrameNoTop.Location = New System.Drawing.Point(60, 21)
        Me.optTAFrameNoTop.Name = "optTAFrameNoTop"
        Me.optTAFrameNoTop.Size = New System.Drawing.Size(58, 17)
        Me.optTAFrameNoTop.TabIndex = 1
        Me.optTAFrameNoTop.TabStop = True
        Me.optTAFrameNoTop.Text = "NoTop"
        Me.optTAFrameNoTop.UseVisualStyleBackColor = True
        '
        'optTAFrameBox
        '
        Me.optTAFrameBox.AutoSize = True
        Me.optTAFrameBox.Location = New System.Drawing.Point(11, 21)
        Me.optTAFrameBox.Name = "optTAFrameBox"
        Me.optTAFrameBox.Size = New System.Drawing.Size(43, 17)
        Me.optTAFrameBox.TabIndex = 0
        Me.optTAFrameBox.TabStop = True
        Me.optTAFrameBox.Text = "Box"
        Me.optTAFrameBox.UseVisualStyleBackColor = True
        '
        'chkCopyrightTransparantBackground
        '
        Me.chkCopyrightTransparantBackground.AutoSize = True
        Me.chkCopyrightTransparantBackground.Location = New System.Drawing.Point(21, 288)
        Me.chkCopyrightTransparantBackground.Name = "chkCopyrightTransparantBackground"
        Me.chkCopyrightTransparantBackground.Size = New System.Drawing.Size(186, 17)
        Me.chkCopyrightTransparantBackground.TabIndex = 33
        Me.chkCopyrightTransparantBackground.Text = "Copyright background transparant"
        Me.chkCopyrightTransparantBackground.UseVisualStyleBackColor = True
        '
        'chkTitleAuthorTransparantBackground
        '
        Me.chkTitleAuthorTransparantBackground.AutoSize = True
        Me.chkTitleAuthorTransparantBackground.Location = New System.Drawing.Point(216, 288)
        Me.chkTitleAuthorTransparantBackground.Name = "chkTitleAuthorTransparantBackground"
        Me.chkTitleAuthorTransparantBackground.Size = New System.Drawing.Size(204, 17)
        Me.chkTitleAuthorTransparantBackground.TabIndex = 32
        Me.chkTitleAuthorTransparantBackground.Text = "Title + author background transparant"
        Me.chkTitleAuthorTransparantBackground.UseVisualStyleBackColor = True
        '
        'cmdCopyrightBackColor
        '
        Me.cmdCopyrightBackColor.Location = New System.Drawing.Point(181, 167)
        Me.cmdCopyrightBackColor.Name = "cmdCopyrightBackColor"
        Me.cmdCopyrightBackColor.Size = New System.Drawing.Size(118, 20)
        Me.cmdCopyrightBackColor.TabIndex = 25
        Me.cmdCopyrightBackColor.Text = "Copyright back color"
        Me.cmdCopyrightBackColor.UseVisualStyleBackColor = True
        '
        'gbSelectCreateNewOrEdit
        '
        Me.gbSelectCreateNewOrEdit.Controls.Add(Me.Label17)
        Me.gbSelectCreateNewOrEdit.Controls.Add(Me.optEditExisting)
        Me.gbSelectCreateNewOrEdit.Controls.Add(Me.optCreateNew)
        Me.gbSelectCreateNewOrEdit.Location = New System.Drawing.Point(3, 5)
        Me.gbSelectCreateNewOrEdit.Name = "gbSelectCreateNewOrEdit"
        Me.gbSelectCreateNewOrEdit.Size = New System.Drawing.Size(678, 315)
        Me.gbSelectCreateNewOrEdit.TabIndex = 18
        Me.gbSelectCreateNewOrEdit.TabStop = False
        Me.gbSelectCreateNewOrEdit.Text = "Create new template or edit existing"
        Me.gbSelectCreateNewOrEdit.Visible = False
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(9, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(660, 70)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Select whether you're creating a new template or editing an existing one, then cl" & _
    "ick 'Next'."
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optEditExisting
        '
        Me.optEditExisting.AutoSize = True
        Me.optEditExisting.Location = New System.Drawing.Point(216, 169)
        Me.optEditExisting.Name = "optEditExisting"
        Me.optEditExisting.Size = New System.Drawing.Size(218, 17)
        Me.optEditExisting.TabIndex = 1
        Me.optEditExisting.TabStop = True
        Me.optEditExisting.Text = "Edit an existing projector display template"
        Me.optEditExisting.UseVisualStyleBackColor = True
        '
        'optCreateNew
        '
        Me.optCreateNew.AutoSize = True
        Me.optCreateNew.Location = New System.Drawing.Point(216, 133)
        Me.optCreateNew.Name = "optCreateNew"
        Me.optCreateNew.Size = New System.Drawing.Size(210, 17)
        Me.optCreateNew.TabIndex = 0
        Me.optCreateNew.TabStop = True
        Me.optCreateNew.Text = "Create a new projector display template"
        Me.optCreateNew.UseVisualStyleBackColor = True
        '
        'gbSelectSpaceCenterFrame
        '
        Me.gbSelectSpaceCenterFrame.Controls.Add(Me.picFrameColor)
        Me.gbSelectSpaceCenterFrame.Controls.Add(Me.cmdFrameColor)
        Me.gbSelectSpaceCenterFrame.Controls.Add(Me.chkFrame)
        Me.gbSelectSpaceCenterFrame.Controls.Add(Me.GroupBox3)
        Me.gbSelectSpaceCenterFrame.Controls.Add(Me.GroupBox2)
        Me.gbSelectSpaceCenterFrame.Location = New System.Drawing.Point(3, 5)
        Me.gbSelectSpaceCenterFrame.Name = "gbSelectSpaceCenterFrame"
        Me.gbSelectSpaceCenterFrame.Size = New System.Drawing.Size(678, 315)
        Me.gbSelectSpaceCenterFrame.TabIndex = 17
        Me.gbSelectSpaceCenterFrame.TabStop = False
        Me.gbSelectSpaceCenterFrame.Text = "Select line spacing, horizontal centering, and frame options"
        Me.gbSelectSpaceCenterFrame.Visible = False
        '
        'picFrameColor
        '
        Me.picFrameColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFrameColor.Location = New System.Drawing.Point(234, 162)
        Me.picFrameColor.Name = "picFrameColor"
        Me.picFrameColor.Size = New System.Drawing.Size(23, 23)
        Me.picFrameColor.TabIndex = 23
        Me.picFrameColor.TabStop = False
        '
        'cmdFrameColor
        '
        Me.cmdFrameColor.Location = New System.Drawing.Point(106, 162)
        Me.cmdFrameColor.Name = "cmdFrameColor"
        Me.cmdFrameColor.Size = New System.Drawing.Size(122, 23)
        Me.cmdFrameColor.TabIndex = 3
        Me.cmdFrameColor.Text = "Frame-all color"
        Me.cmdFrameColor.UseVisualStyleBackColor = True
        '
        'chkFrame
        '
        Me.chkFrame.AutoSize = True
        Me.chkFrame.Location = New System.Drawing.Point(21, 166)
        Me.chkFrame.Name = "chkFrame"
        Me.chkFrame.Size = New System.Drawing.Size(68, 17)
        Me.chkFrame.TabIndex = 2
        Me.chkFrame.Text = "Frame-all"
        Me.chkFrame.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optCenteredRight)
        Me.GroupBox3.Controls.Add(Me.optCentered)
        Me.GroupBox3.Controls.Add(Me.optCenteredLeft)
        Me.GroupBox3.Location = New System.Drawing.Point(21, 89)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(283, 58)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Horizontal centering"
        '
        'optCenteredRight
        '
        Me.optCenteredRight.AutoSize = True
        Me.optCenteredRight.Location = New System.Drawing.Point(182, 28)
        Me.optCenteredRight.Name = "optCenteredRight"
        Me.optCenteredRight.Size = New System.Drawing.Size(88, 17)
        Me.optCenteredRight.TabIndex = 2
        Me.optCenteredRight.TabStop = True
        Me.optCenteredRight.Text = "Right justified"
        Me.optCenteredRight.UseVisualStyleBackColor = True
        '
        'optCentered
        '
        Me.optCentered.AutoSize = True
        Me.optCentered.Location = New System.Drawing.Point(102, 28)
        Me.optCentered.Name = "optCentered"
        Me.optCentered.Size = New System.Drawing.Size(68, 17)
        Me.optCentered.TabIndex = 1
        Me.optCentered.TabStop = True
        Me.optCentered.Text = "Centered"
        Me.optCentered.UseVisualStyleBackColor = True
        '
        'optCenteredLeft
        '
        Me.optCenteredLeft.AutoSize = True
        Me.optCenteredLeft.Location = New System.Drawing.Point(12, 28)
        Me.optCenteredLeft.Name = "optCenteredLeft"
        Me.optCenteredLeft.Size = New System.Drawing.Size(81, 17)
        Me.optCenteredLeft.TabIndex = 0
        Me.optCenteredLeft.TabStop = True
        Me.optCenteredLeft.Text = "Left justified"
        Me.optCenteredLeft.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optSpacingMax)
        Me.GroupBox2.Controls.Add(Me.optSpacingMedHigh)
        Me.GroupBox2.Controls.Add(Me.optSpacingMed)
        Me.GroupBox2.Controls.Add(Me.optSpacingMedLow)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.optSpacingMin)
        Me.GroupBox2.Location = New System.Drawing.Point(21, 26)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(232, 57)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "LineSpacing"
        '
        'optSpacingMax
        '
        Me.optSpacingMax.AutoSize = True
        Me.optSpacingMax.Location = New System.Drawing.Point(188, 28)
        Me.optSpacingMax.Name = "optSpacingMax"
        Me.optSpacingMax.Size = New System.Drawing.Size(14, 13)
        Me.optSpacingMax.TabIndex = 8
        Me.optSpacingMax.TabStop = True
        Me.optSpacingMax.UseVisualStyleBackColor = True
        '
        'optSpacingMedHigh
        '
        Me.optSpacingMedHigh.AutoSize = True
        Me.optSpacingMedHigh.Location = New System.Drawing.Point(150, 28)
        Me.optSpacingMedHigh.Name = "optSpacingMedHigh"
        Me.optSpacingMedHigh.Size = New System.Drawing.Size(14, 13)
        Me.optSpacingMedHigh.TabIndex = 6
        Me.optSpacingMedHigh.TabStop = True
        Me.optSpacingMedHigh.UseVisualStyleBackColor = True
        '
        'optSpacingMed
        '
        Me.optSpacingMed.AutoSize = True
        Me.optSpacingMed.Location = New System.Drawing.Point(107, 28)
        Me.optSpacingMed.Name = "optSpacingMed"
        Me.optSpacingMed.Size = New System.Drawing.Size(14, 13)
        Me.optSpacingMed.TabIndex = 5
        Me.optSpacingMed.TabStop = True
        Me.optSpacingMed.UseVisualStyleBackColor = True
        '
        'optSpacingMedLow
        '
        Me.optSpacingMedLow.AutoSize = True
        Me.optSpacingMedLow.Location = New System.Drawing.Point(69, 28)
        Me.optSpacingMedLow.Name = "optSpacingMedLow"
        Me.optSpacingMedLow.Size = New System.Drawing.Size(14, 13)
        Me.optSpacingMedLow.TabIndex = 4
        Me.optSpacingMedLow.TabStop = True
        Me.optSpacingMedLow.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(204, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Max"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(2, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Min"
        '
        'optSpacingMin
        '
        Me.optSpacingMin.AutoSize = True
        Me.optSpacingMin.Location = New System.Drawing.Point(28, 28)
        Me.optSpacingMin.Name = "optSpacingMin"
        Me.optSpacingMin.Size = New System.Drawing.Size(14, 13)
        Me.optSpacingMin.TabIndex = 0
        Me.optSpacingMin.TabStop = True
        Me.optSpacingMin.UseVisualStyleBackColor = True
        '
        'SaveFileDialog1
        '
        '
        'FontDialog1
        '
        Me.FontDialog1.AllowSimulations = False
        Me.FontDialog1.FontMustExist = True
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.FullOpen = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(253, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Select where to place the text over the background:"
        '
        'gbSelectRegion
        '
        Me.gbSelectRegion.Controls.Add(Me.cmdRegionToDefault)
        Me.gbSelectRegion.Controls.Add(Me.Label3)
        Me.gbSelectRegion.Controls.Add(Me.lbSelectRegion)
        Me.gbSelectRegion.Controls.Add(Me.Label4)
        Me.gbSelectRegion.Location = New System.Drawing.Point(3, 5)
        Me.gbSelectRegion.Name = "gbSelectRegion"
        Me.gbSelectRegion.Size = New System.Drawing.Size(678, 315)
        Me.gbSelectRegion.TabIndex = 19
        Me.gbSelectRegion.TabStop = False
        Me.gbSelectRegion.Text = "Select text location"
        '
        'cmdRegionToDefault
        '
        Me.cmdRegionToDefault.Location = New System.Drawing.Point(55, 279)
        Me.cmdRegionToDefault.Name = "cmdRegionToDefault"
        Me.cmdRegionToDefault.Size = New System.Drawing.Size(181, 21)
        Me.cmdRegionToDefault.TabIndex = 17
        Me.cmdRegionToDefault.Text = "Reset to default"
        Me.cmdRegionToDefault.UseVisualStyleBackColor = True
        '
        'picPreview
        '
        Me.picPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPreview.Location = New System.Drawing.Point(359, 50)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(302, 228)
        Me.picPreview.TabIndex = 28
        Me.picPreview.TabStop = False
        '
        'gbPreview
        '
        Me.gbPreview.Controls.Add(Me.lblPreviewFeed1)
        Me.gbPreview.Controls.Add(Me.chkFeed5)
        Me.gbPreview.Controls.Add(Me.chkFeed4)
        Me.gbPreview.Controls.Add(Me.chkFeed3)
        Me.gbPreview.Controls.Add(Me.chkFeed2)
        Me.gbPreview.Controls.Add(Me.chkFeed1)
        Me.gbPreview.Location = New System.Drawing.Point(24, 331)
        Me.gbPreview.Name = "gbPreview"
        Me.gbPreview.Size = New System.Drawing.Size(200, 47)
        Me.gbPreview.TabIndex = 29
        Me.gbPreview.TabStop = False
        Me.gbPreview.Text = "Auto preview on feeds:"
        '
        'lblPreviewFeed1
        '
        Me.lblPreviewFeed1.Location = New System.Drawing.Point(25, 20)
        Me.lblPreviewFeed1.Name = "lblPreviewFeed1"
        Me.lblPreviewFeed1.Size = New System.Drawing.Size(169, 23)
        Me.lblPreviewFeed1.TabIndex = 31
        Me.lblPreviewFeed1.Text = "Preview on projector"
        Me.lblPreviewFeed1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPreviewFeed1.Visible = False
        '
        'chkFeed5
        '
        Me.chkFeed5.AutoSize = True
        Me.chkFeed5.Location = New System.Drawing.Point(161, 24)
        Me.chkFeed5.Name = "chkFeed5"
        Me.chkFeed5.Size = New System.Drawing.Size(32, 17)
        Me.chkFeed5.TabIndex = 4
        Me.chkFeed5.Text = "5"
        Me.chkFeed5.UseVisualStyleBackColor = True
        '
        'chkFeed4
        '
        Me.chkFeed4.AutoSize = True
        Me.chkFeed4.Location = New System.Drawing.Point(123, 24)
        Me.chkFeed4.Name = "chkFeed4"
        Me.chkFeed4.Size = New System.Drawing.Size(32, 17)
        Me.chkFeed4.TabIndex = 3
        Me.chkFeed4.Text = "4"
        Me.chkFeed4.UseVisualStyleBackColor = True
        '
        'chkFeed3
        '
        Me.chkFeed3.AutoSize = True
        Me.chkFeed3.Location = New System.Drawing.Point(85, 24)
        Me.chkFeed3.Name = "chkFeed3"
        Me.chkFeed3.Size = New System.Drawing.Size(32, 17)
        Me.chkFeed3.TabIndex = 2
        Me.chkFeed3.Text = "3"
        Me.chkFeed3.UseVisualStyleBackColor = True
        '
        'chkFeed2
        '
        Me.chkFeed2.AutoSize = True
        Me.chkFeed2.Location = New System.Drawing.Point(47, 24)
        Me.chkFeed2.Name = "chkFeed2"
        Me.chkFeed2.Size = New System.Drawing.Size(32, 17)
        Me.chkFeed2.TabIndex = 1
        Me.chkFeed2.Text = "2"
        Me.chkFeed2.UseVisualStyleBackColor = True
        '
        'chkFeed1
        '
        Me.chkFeed1.AutoSize = True
        Me.chkFeed1.Location = New System.Drawing.Point(9, 24)
        Me.chkFeed1.Name = "chkFeed1"
        Me.chkFeed1.Size = New System.Drawing.Size(32, 17)
        Me.chkFeed1.TabIndex = 0
        Me.chkFeed1.Text = "1"
        Me.chkFeed1.UseVisualStyleBackColor = True
        '
        'cmdPreviewOnPrimary
        '
        Me.cmdPreviewOnPrimary.Location = New System.Drawing.Point(25, 384)
        Me.cmdPreviewOnPrimary.Name = "cmdPreviewOnPrimary"
        Me.cmdPreviewOnPrimary.Size = New System.Drawing.Size(199, 23)
        Me.cmdPreviewOnPrimary.TabIndex = 30
        Me.cmdPreviewOnPrimary.Text = "Preview on primary/monitor..."
        Me.cmdPreviewOnPrimary.UseVisualStyleBackColor = True
        '
        'frmPRJEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(684, 420)
        Me.Controls.Add(Me.gbSelectBaseTemplate)
        Me.Controls.Add(Me.gbSelectGraphics)
        Me.Controls.Add(Me.gbSelectBackground)
        Me.Controls.Add(Me.gbSelectSpaceCenterFrame)
        Me.Controls.Add(Me.gbSelectRegion)
        Me.Controls.Add(Me.gbSelectFonts)
        Me.Controls.Add(Me.gbSelectTitleAuthorCopyrightFonts)
        Me.Controls.Add(Me.cmdPreviewOnPrimary)
        Me.Controls.Add(Me.picPreview)
        Me.Controls.Add(Me.gbPreview)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.gbSelectCreateNewOrEdit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPRJEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importing graphics"
        Me.gbSelectGraphics.ResumeLayout(False)
        Me.gbSelectGraphics.PerformLayout()
        Me.gbSelectBaseTemplate.ResumeLayout(False)
        Me.gbSelectBackground.ResumeLayout(False)
        Me.gbSelectBackground.PerformLayout()
        CType(Me.picBackgroundColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picGradVigColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSelectFonts.ResumeLayout(False)
        Me.gbSelectFonts.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.udOutlineLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udShadowLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutlineColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picShadowColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udAltFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udMainFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAltTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMainTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udAuthorSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udCopyrightSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTitleSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopyrightbackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAuthorbackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTitleBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopyrightTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAuthorTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTitleTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSelectTitleAuthorCopyrightFonts.ResumeLayout(False)
        Me.gbSelectTitleAuthorCopyrightFonts.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.picTAFrameColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSelectCreateNewOrEdit.ResumeLayout(False)
        Me.gbSelectCreateNewOrEdit.PerformLayout()
        Me.gbSelectSpaceCenterFrame.ResumeLayout(False)
        Me.gbSelectSpaceCenterFrame.PerformLayout()
        CType(Me.picFrameColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gbSelectRegion.ResumeLayout(False)
        Me.gbSelectRegion.PerformLayout()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPreview.ResumeLayout(False)
        Me.gbPreview.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
