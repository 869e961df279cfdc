Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        cmdBibleDisplayOptions.Size = New System.Drawing.Size(96, 20)
        cmdBibleDisplayOptions.TabIndex = 11
        cmdBibleDisplayOptions.Text = "Bible options"
        cmdBibleDisplayOptions.UseVisualStyleBackColor = True
        Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(23, 92)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(148, 13)
        Label4.TabIndex = 61
        Label4.Text = "Or select from drop-down lists:"
        cmdBibleAddToCue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdBibleAddToCue.Enabled = False
        cmdBibleAddToCue.Location = New System.Drawing.Point(98, 280)
        cmdBibleAddToCue.Name = "cmdBibleAddToCue"
        cmdBibleAddToCue.Size = New System.Drawing.Size(85, 20)
        cmdBibleAddToCue.TabIndex = 10
        cmdBibleAddToCue.Text = "Add to cue"
        cmdBibleAddToCue.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        cmdBibleAddToCue.UseVisualStyleBackColor = True
        cmdBibleCopyPaste.Anchor = System.Windows.Forms.AnchorStyles.None
        cmdBibleCopyPaste.Location = New System.Drawing.Point(26, 179)
        cmdBibleCopyPaste.Name = "cmdBibleCopyPaste"
        cmdBibleCopyPaste.Size = New System.Drawing.Size(128, 21)
        cmdBibleCopyPaste.TabIndex = 8
        cmdBibleCopyPaste.Text = "Or use copy/paste"
        cmdBibleCopyPaste.UseVisualStyleBackColor = True
        cmdBibleSelect.Anchor = System.Windows.Forms.AnchorStyles.None
        cmdBibleSelect.Location = New System.Drawing.Point(199, 172)
        cmdBibleSelect.Name = "cmdBibleSelect"
        cmdBibleSelect.Size = New System.Drawing.Size(65, 20)
        cmdBibleSelect.TabIndex = 7
        cmdBibleSelect.Text = "Select"
        cmdBibleSelect.UseVisualStyleBackColor = True
        cboToVerse.Anchor = System.Windows.Forms.AnchorStyles.None
        cboToVerse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboToVerse.FormattingEnabled = True
        cboToVerse.Items.AddRange(New Object() {"99"})
        cboToVerse.Location = New System.Drawing.Point(223, 148)
        cboToVerse.Name = "cboToVerse"
        cboToVerse.Size = New System.Drawing.Size(41, 21)
        cboToVerse.TabIndex = 6
        cboToChapter.Anchor = System.Windows.Forms.AnchorStyles.None
        cboToChapter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboToChapter.FormattingEnabled = True
        cboToChapter.Items.AddRange(New Object() {"99"})
        cboToChapter.Location = New System.Drawing.Point(178, 148)
        cboToChapter.Name = "cboToChapter"
        cboToChapter.Size = New System.Drawing.Size(41, 21)
        cboToChapter.TabIndex = 5
        cboFromVerse.Anchor = System.Windows.Forms.AnchorStyles.None
        cboFromVerse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboFromVerse.FormattingEnabled = True
        cboFromVerse.Items.AddRange(New Object() {"99"})
        cboFromVerse.Location = New System.Drawing.Point(71, 148)
        cboFromVerse.Name = "cboFromVerse"
        cboFromVerse.Size = New System.Drawing.Size(41, 21)
        cboFromVerse.TabIndex = 3
        cboFromChapter.Anchor = System.Windows.Forms.AnchorStyles.None
        cboFromChapter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboFromChapter.FormattingEnabled = True
        cboFromChapter.Location = New System.Drawing.Point(26, 148)
        cboFromChapter.Name = "cboFromChapter"
        cboFromChapter.Size = New System.Drawing.Size(41, 21)
        cboFromChapter.TabIndex = 2
        lblBibleTo.Anchor = System.Windows.Forms.AnchorStyles.None
        lblBibleTo.AutoSize = True
        lblBibleTo.Location = New System.Drawing.Point(150, 105)
        lblBibleTo.Name = "lblBibleTo"
        lblBibleTo.Size = New System.Drawing.Size(20, 13)
        lblBibleTo.TabIndex = 54
        lblBibleTo.Text = "To"
        lblBibleFrom.Anchor = System.Windows.Forms.AnchorStyles.None
        lblBibleFrom.AutoSize = True
        lblBibleFrom.Location = New System.Drawing.Point(23, 105)
        lblBibleFrom.Name = "lblBibleFrom"
        lblBibleFrom.Size = New System.Drawing.Size(30, 13)
        lblBibleFrom.TabIndex = 53
        lblBibleFrom.Text = "From"
        cboToBook.Anchor = System.Windows.Forms.AnchorStyles.None
        cboToBook.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboToBook.FormattingEnabled = True
        cboToBook.Location = New System.Drawing.Point(153, 121)
        cboToBook.Name = "cboToBook"
        cboToBook.Size = New System.Drawing.Size(111, 21)
        cboToBook.TabIndex = 4
        cboFromBook.Anchor = System.Windows.Forms.AnchorStyles.None
        cboFromBook.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboFromBook.FormattingEnabled = True
        cboFromBook.Location = New System.Drawing.Point(26, 121)
        cboFromBook.Name = "cboFromBook"
        cboFromBook.Size = New System.Drawing.Size(111, 21)
        cboFromBook.TabIndex = 1
        cboBibleVersions.Anchor = System.Windows.Forms.AnchorStyles.None
        cboBibleVersions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboBibleVersions.FormattingEnabled = True
        cboBibleVersions.Location = New System.Drawing.Point(73, 241)
        cboBibleVersions.Name = "cboBibleVersions"
        cboBibleVersions.Size = New System.Drawing.Size(194, 21)
        cboBibleVersions.TabIndex = 9
        lblBible1.Anchor = System.Windows.Forms.AnchorStyles.None
        lblBible1.Location = New System.Drawing.Point(23, 31)
        lblBible1.Name = "lblBible1"
        lblBible1.Size = New System.Drawing.Size(243, 29)
        lblBible1.TabIndex = 47
        lblBible1.Text = "Type reference (must include a colon), or a search phrase then press enter:"
        txtBibleReference.Anchor = System.Windows.Forms.AnchorStyles.None
        txtBibleReference.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtBibleReference.Location = New System.Drawing.Point(26, 63)
        txtBibleReference.Name = "txtBibleReference"
        txtBibleReference.Size = New System.Drawing.Size(239, 20)
        txtBibleReference.TabIndex = 0
        SpontTextPage.BackColor = System.Drawing.Color.White
        SpontTextPage.Controls.Add(tsSpontaneousPreviousTexts)
        SpontTextPage.Controls.Add(pnlSpontLineLengthOuter)
        SpontTextPage.Controls.Add(Label8)
        SpontTextPage.Controls.Add(cmdSpontClear)
        SpontTextPage.Controls.Add(Label6)
        SpontTextPage.Controls.Add(lblSpontaneous)
        SpontTextPage.Controls.Add(Label2)
        SpontTextPage.Controls.Add(cmdSpontShowNow)
        SpontTextPage.Controls.Add(cmdSpontAddToCue)
        SpontTextPage.Controls.Add(tabSpontSongText)
        SpontTextPage.Location = New System.Drawing.Point(4, 22)
        SpontTextPage.Name = "SpontTextPage"
        SpontTextPage.Padding = New System.Windows.Forms.Padding(3)
        SpontTextPage.Size = New System.Drawing.Size(291, 306)
        SpontTextPage.TabIndex = 6
        SpontTextPage.Text = "Spont"
        tsSpontaneousPreviousTexts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        tsSpontaneousPreviousTexts.Dock = System.Windows.Forms.DockStyle.None
        tsSpontaneousPreviousTexts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        tsSpontaneousPreviousTexts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmdSpontaneousPreviousTexts})
        tsSpontaneousPreviousTexts.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        tsSpontaneousPreviousTexts.Location = New System.Drawing.Point(80, 251)
        tsSpontaneousPreviousTexts.Name = "tsSpontaneousPreviousTexts"
        tsSpontaneousPreviousTexts.ShowItemToolTips = False
        tsSpontaneousPreviousTexts.Size = New System.Drawing.Size(30, 25)
        tsSpontaneousPreviousTexts.TabIndex = 43
        ToolTip1.SetToolTip(tsSpontaneousPreviousTexts, "Select from previous spontaneous texts")
        cmdSpontaneousPreviousTexts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        cmdSpontaneousPreviousTexts.Image = CType(resources.GetObject("cmdSpontaneousPreviousTexts.Image"), System.Drawing.Image)
        cmdSpontaneousPreviousTexts.ImageTransparentColor = System.Drawing.Color.Magenta
        cmdSpontaneousPreviousTexts.Name = "cmdSpontaneousPreviousTexts"
        cmdSpontaneousPreviousTexts.Size = New System.Drawing.Size(28, 20)
        pnlSpontLineLengthOuter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        pnlSpontLineLengthOuter.BackColor = System.Drawing.SystemColors.ControlDark
        pnlSpontLineLengthOuter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        pnlSpontLineLengthOuter.Controls.Add(pnlSpontLineLength)
        pnlSpontLineLengthOuter.Location = New System.Drawing.Point(213, 252)
        pnlSpontLineLengthOuter.Name = "pnlSpontLineLengthOuter"
        pnlSpontLineLengthOuter.Size = New System.Drawing.Size(66, 15)
        pnlSpontLineLengthOuter.TabIndex = 42
        pnlSpontLineLength.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        pnlSpontLineLength.BackColor = System.Drawing.SystemColors.ControlDark
        pnlSpontLineLength.Location = New System.Drawing.Point(0, 0)
        pnlSpontLineLength.Name = "pnlSpontLineLength"
        pnlSpontLineLength.Size = New System.Drawing.Size(66, 15)
        pnlSpontLineLength.TabIndex = 38
        Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(210, 237)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(59, 13)
        Label8.TabIndex = 41
        Label8.Text = "Line length"
        cmdSpontClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        cmdSpontClear.Location = New System.Drawing.Point(6, 252)
        cmdSpontClear.Name = "cmdSpontClear"
        cmdSpontClear.Size = New System.Drawing.Size(60, 20)
        cmdSpontClear.TabIndex = 4
        cmdSpontClear.Text = "Clear"
        cmdSpontClear.UseVisualStyleBackColor = True
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(1, 50)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(125, 13)
        Label6.TabIndex = 5
        Label6.Text = "Hit 'Enter' after each line."
        lblSpontaneous.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblSpontaneous.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSpontaneous.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblSpontaneous.Location = New System.Drawing.Point(0, 0)
        lblSpontaneous.Name = "lblSpontaneous"
        lblSpontaneous.Size = New System.Drawing.Size(291, 23)
        lblSpontaneous.TabIndex = 4
        lblSpontaneous.Text = "Spontaneous text"
        lblSpontaneous.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(1, 35)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(232, 13)
        Label2.TabIndex = 3
        Label2.Text = "Enter text then click 'Show now' or 'Add to cue'."
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        cmdSpontShowNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdSpontShowNow.Enabled = False
        cmdSpontShowNow.Location = New System.Drawing.Point(126, 275)
        cmdSpontShowNow.Name = "cmdSpontShowNow"
        cmdSpontShowNow.Size = New System.Drawing.Size(76, 21)
        cmdSpontShowNow.TabIndex = 2
        cmdSpontShowNow.Text = "Show now"
        cmdSpontShowNow.UseVisualStyleBackColor = True
        cmdSpontAddToCue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdSpontAddToCue.Enabled = False
        cmdSpontAddToCue.Location = New System.Drawing.Point(208, 275)
        cmdSpontAddToCue.Name = "cmdSpontAddToCue"
        cmdSpontAddToCue.Size = New System.Drawing.Size(76, 21)
        cmdSpontAddToCue.TabIndex = 3
        cmdSpontAddToCue.Text = "Add to cue"
        cmdSpontAddToCue.UseVisualStyleBackColor = True
        tabSpontSongText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        tabSpontSongText.Controls.Add(SpontTabPagePrimary)
        tabSpontSongText.Controls.Add(SpontTabPageSecondary)
        tabSpontSongText.Location = New System.Drawing.Point(6, 76)
        tabSpontSongText.Name = "tabSpontSongText"
        tabSpontSongText.SelectedIndex = 0
        tabSpontSongText.Size = New System.Drawing.Size(278, 160)
        tabSpontSongText.TabIndex = 0
        SpontTabPagePrimary.Controls.Add(txtSpontTextPrimary)
        SpontTabPagePrimary.Location = New System.Drawing.Point(4, 22)
        SpontTabPagePrimary.Name = "SpontTabPagePrimary"
        SpontTabPagePrimary.Padding = New System.Windows.Forms.Padding(3)
        SpontTabPagePrimary.Size = New System.Drawing.Size(270, 134)
        SpontTabPagePrimary.TabIndex = 0
        SpontTabPagePrimary.Text = "Primary language"
        SpontTabPagePrimary.UseVisualStyleBackColor = True
        txtSpontTextPrimary.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        txtSpontTextPrimary.BackColor = System.Drawing.Color.White
        txtSpontTextPrimary.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtSpontTextPrimary.Location = New System.Drawing.Point(0, 1)
        txtSpontTextPrimary.Multiline = True
        txtSpontTextPrimary.Name = "txtSpontTextPrimary"
        txtSpontTextPrimary.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        txtSpontTextPrimary.Size = New System.Drawing.Size(269, 133)
        txtSpontTextPrimary.TabIndex = 0
        txtSpontTextPrimary.WordWrap = False
        SpontTabPageSecondary.Controls.Add(txtSpontTextSecondary)
        SpontTabPageSecondary.Location = New System.Drawing.Point(4, 22)
        SpontTabPageSecondary.Name = "SpontTabPageSecondary"
        SpontTabPageSecondary.Padding = New System.Windows.Forms.Padding(3)
        SpontTabPageSecondary.Size = New System.Drawing.Size(270, 134)
        SpontTabPageSecondary.TabIndex = 1
        SpontTabPageSecondary.Text = "Alternate language"
        SpontTabPageSecondary.UseVisualStyleBackColor = True
        txtSpontTextSecondary.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        txtSpontTextSecondary.BackColor = System.Drawing.Color.White
        txtSpontTextSecondary.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtSpontTextSecondary.Location = New System.Drawing.Point(0, 1)
        txtSpontTextSecondary.Multiline = True
        txtSpontTextSecondary.Name = "txtSpontTextSecondary"
        txtSpontTextSecondary.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        txtSpontTextSecondary.Size = New System.Drawing.Size(269, 133)
        txtSpontTextSecondary.TabIndex = 1
        txtSpontTextSecondary.WordWrap = False
        AnnouncementPage.BackColor = System.Drawing.Color.White
        AnnouncementPage.Controls.Add(cmdAnnouncementCancelEdit)
        AnnouncementPage.Controls.Add(cmdAnnouncementEdit)
        AnnouncementPage.Controls.Add(Label11)
        AnnouncementPage.Controls.Add(cboAnnouncementRegion)
        AnnouncementPage.Controls.Add(gbAnnouncementTextBoxOptions)
        AnnouncementPage.Controls.Add(cmdAnnouncementClear)
        AnnouncementPage.Controls.Add(Label10)
        AnnouncementPage.Controls.Add(txtAnnouncementTitle)
        AnnouncementPage.Controls.Add(pnlAnnouncementLineLengthOuter)
        AnnouncementPage.Controls.Add(lblAnnouncement)
        AnnouncementPage.Controls.Add(Label16)
        AnnouncementPage.Controls.Add(tsAnnouncementOptions)
        AnnouncementPage.Controls.Add(cmdAnnouncementShowNow)
        AnnouncementPage.Controls.Add(cmdAnnouncementAddToCue)
        AnnouncementPage.Controls.Add(TabAnnouncements)
        AnnouncementPage.Controls.Add(lblMeasure)
        AnnouncementPage.Location = New System.Drawing.Point(4, 22)
        AnnouncementPage.Name = "AnnouncementPage"
        AnnouncementPage.Padding = New System.Windows.Forms.Padding(3)
        AnnouncementPage.Size = New System.Drawing.Size(291, 306)
        AnnouncementPage.TabIndex = 1
        AnnouncementPage.Text = "Annou"
        cmdAnnouncementCancelEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdAnnouncementCancelEdit.Location = New System.Drawing.Point(213, 275)
        cmdAnnouncementCancelEdit.Name = "cmdAnnouncementCancelEdit"
        cmdAnnouncementCancelEdit.Size = New System.Drawing.Size(75, 23)
        cmdAnnouncementCancelEdit.TabIndex = 49
        cmdAnnouncementCancelEdit.Text = "Cancel edit"
        cmdAnnouncementCancelEdit.UseVisualStyleBackColor = True
        cmdAnnouncementCancelEdit.Visible = False
        cmdAnnouncementEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdAnnouncementEdit.Location = New System.Drawing.Point(136, 275)
        cmdAnnouncementEdit.Name = "cmdAnnouncementEdit"
        cmdAnnouncementEdit.Size = New System.Drawing.Size(75, 23)
        cmdAnnouncementEdit.TabIndex = 48
        cmdAnnouncementEdit.Text = "Apply edit"
        cmdAnnouncementEdit.UseVisualStyleBackColor = True
        cmdAnnouncementEdit.Visible = False
        Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label11.Location = New System.Drawing.Point(152, 213)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(136, 13)
        Label11.TabIndex = 47
        Label11.Text = "Text display region"
        Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        cboAnnouncementRegion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cboAnnouncementRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboAnnouncementRegion.FormattingEnabled = True
        cboAnnouncementRegion.Items.AddRange(New Object() {"Whole screen", "Top ninety percent", "Bottom ninety percent", "Center ninety percent", "Left ninety percent", "Right ninety percent", "Left center ninety percent", "Right center ninety percent", "Top left ninety percent", "Bottom left ninety percent", "Top right ninety percent", "Bottom right ninety percent", "Middle ninety percent", "Middle center ninety percent", "Top three quarters", "Bottom three quarters", "Center three quarters", "Left three quarters", "Right three quarters", "Left center three quarters", "Right center three quarters", "Middle three quarters", "Middle center three quarters", "Top left three quarters", "Bottom left three quarters", "Top right three quarters", "Bottom right three quarters", "Top two thirds", "Bottom two thirds", "Center two thirds", "Left two thirds", "Right two thirds", "Left Center two thirds", "Right center two thirds", "Middle two thirds", "Middle center two thirds", "Top left two thirds", "Bottom left two thirds", "Top right two thirds", "Bottom right two thirds", "Top half", "Bottom half", "Center half", "Left half", "Right half", "Left center half", "Right center half", "Middle half", "Middle center half", "Top left half", "Bottom left half", "Top right half", "Bottom right half", "Top third", "Bottom third", "Center third", "Top quarter", "Bottom quarter", "Center quarter"})
        cboAnnouncementRegion.Location = New System.Drawing.Point(152, 229)
        cboAnnouncementRegion.Name = "cboAnnouncementRegion"
        cboAnnouncementRegion.Size = New System.Drawing.Size(135, 21)
        cboAnnouncementRegion.TabIndex = 7
        gbAnnouncementTextBoxOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        gbAnnouncementTextBoxOptions.Controls.Add(optAnnouncementBoxNone)
        gbAnnouncementTextBoxOptions.Controls.Add(optAnnouncementBoxFramed)
        gbAnnouncementTextBoxOptions.Controls.Add(optAnnouncementBoxPlain)
        gbAnnouncementTextBoxOptions.Controls.Add(optAnnouncementBoxShadowed)
        gbAnnouncementTextBoxOptions.Location = New System.Drawing.Point(4, 199)
        gbAnnouncementTextBoxOptions.Name = "gbAnnouncementTextBoxOptions"
        gbAnnouncementTextBoxOptions.Size = New System.Drawing.Size(143, 75)
        gbAnnouncementTextBoxOptions.TabIndex = 45
        gbAnnouncementTextBoxOptions.TabStop = False
        gbAnnouncementTextBoxOptions.Text = "Text box style"
        optAnnouncementBoxNone.AutoSize = True
        optAnnouncementBoxNone.Checked = True
        optAnnouncementBoxNone.Location = New System.Drawing.Point(73, 49)
        optAnnouncementBoxNone.Name = "optAnnouncementBoxNone"
        optAnnouncementBoxNone.Size = New System.Drawing.Size(51, 17)
        optAnnouncementBoxNone.TabIndex = 6
        optAnnouncementBoxNone.TabStop = True
        optAnnouncementBoxNone.Text = "None"
        optAnnouncementBoxNone.UseVisualStyleBackColor = True
        optAnnouncementBoxFramed.AutoSize = True
        optAnnouncementBoxFramed.Location = New System.Drawing.Point(8, 49)
        optAnnouncementBoxFramed.Name = "optAnnouncementBoxFramed"
        optAnnouncementBoxFramed.Size = New System.Drawing.Size(54, 17)
        optAnnouncementBoxFramed.TabIndex = 5
        optAnnouncementBoxFramed.TabStop = True
        optAnnouncementBoxFramed.Text = "Frame"
        optAnnouncementBoxFramed.UseVisualStyleBackColor = True
        optAnnouncementBoxPlain.AutoSize = True
        optAnnouncementBoxPlain.Location = New System.Drawing.Point(8, 21)
        optAnnouncementBoxPlain.Name = "optAnnouncementBoxPlain"
        optAnnouncementBoxPlain.Size = New System.Drawing.Size(48, 17)
        optAnnouncementBoxPlain.TabIndex = 3
        optAnnouncementBoxPlain.TabStop = True
        optAnnouncementBoxPlain.Text = "Plain"
        optAnnouncementBoxPlain.UseVisualStyleBackColor = True
        optAnnouncementBoxShadowed.AutoSize = True
        optAnnouncementBoxShadowed.Location = New System.Drawing.Point(73, 21)
        optAnnouncementBoxShadowed.Name = "optAnnouncementBoxShadowed"
        optAnnouncementBoxShadowed.Size = New System.Drawing.Size(64, 17)
        optAnnouncementBoxShadowed.TabIndex = 4
        optAnnouncementBoxShadowed.TabStop = True
        optAnnouncementBoxShadowed.Text = "Shadow"
        optAnnouncementBoxShadowed.UseVisualStyleBackColor = True
        cmdAnnouncementClear.Anchor = System.Windows.Forms.AnchorStyles.Right
        cmdAnnouncementClear.Location = New System.Drawing.Point(220, 125)
        cmdAnnouncementClear.Name = "cmdAnnouncementClear"
        cmdAnnouncementClear.Size = New System.Drawing.Size(67, 21)
        cmdAnnouncementClear.TabIndex = 11
        cmdAnnouncementClear.Text = "Clear/new"
        cmdAnnouncementClear.UseVisualStyleBackColor = True
        Label10.AutoSize = True
        Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label10.Location = New System.Drawing.Point(9, 30)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(115, 15)
        Label10.TabIndex = 43
        Label10.Text = "Announcement title:"
        txtAnnouncementTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        txtAnnouncementTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtAnnouncementTitle.Location = New System.Drawing.Point(124, 28)
        txtAnnouncementTitle.Name = "txtAnnouncementTitle"
        txtAnnouncementTitle.Size = New System.Drawing.Size(163, 20)
        txtAnnouncementTitle.TabIndex = 0
        pnlAnnouncementLineLengthOuter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        pnlAnnouncementLineLengthOuter.BackColor = System.Drawing.SystemColors.ControlDark
        pnlAnnouncementLineLengthOuter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        pnlAnnouncementLineLengthOuter.Controls.Add(pnlAnnouncementLineLengthIndicator)
        pnlAnnouncementLineLengthOuter.Location = New System.Drawing.Point(221, 177)
        pnlAnnouncementLineLengthOuter.Name = "pnlAnnouncementLineLengthOuter"
        pnlAnnouncementLineLengthOuter.Size = New System.Drawing.Size(66, 15)
        pnlAnnouncementLineLengthOuter.TabIndex = 40
        pnlAnnouncementLineLengthIndicator.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        pnlAnnouncementLineLengthIndicator.BackColor = System.Drawing.SystemColors.ControlDark
        pnlAnnouncementLineLengthIndicator.Location = New System.Drawing.Point(0, 0)
        pnlAnnouncementLineLengthIndicator.Name = "pnlAnnouncementLineLengthIndicator"
        pnlAnnouncementLineLengthIndicator.Size = New System.Drawing.Size(66, 15)
        pnlAnnouncementLineLengthIndicator.TabIndex = 38
        lblAnnouncement.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblAnnouncement.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblAnnouncement.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblAnnouncement.Location = New System.Drawing.Point(0, 0)
        lblAnnouncement.Name = "lblAnnouncement"
        lblAnnouncement.Size = New System.Drawing.Size(291, 23)
        lblAnnouncement.TabIndex = 5
        lblAnnouncement.Text = "Announcements"
        lblAnnouncement.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label16.AutoSize = True
        Label16.Location = New System.Drawing.Point(220, 160)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(59, 13)
        Label16.TabIndex = 39
        Label16.Text = "Line length"
        tsAnnouncementOptions.Anchor = System.Windows.Forms.AnchorStyles.Right
        tsAnnouncementOptions.Dock = System.Windows.Forms.DockStyle.None
        tsAnnouncementOptions.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        tsAnnouncementOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmdAnnouncementTextBoxOptions})
        tsAnnouncementOptions.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        tsAnnouncementOptions.Location = New System.Drawing.Point(242, 65)
        tsAnnouncementOptions.Name = "tsAnnouncementOptions"
        tsAnnouncementOptions.Size = New System.Drawing.Size(30, 25)
        tsAnnouncementOptions.TabIndex = 10
        tsAnnouncementOptions.Text = "ToolStrip3"
        cmdAnnouncementTextBoxOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        cmdAnnouncementTextBoxOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuAnnouncementSelectDisplayTemplates, mnuAnnouncementSelectTransitions, ToolStripSeparator20, mnuAnnouncementOptions, ToolStripSeparator13, mnuAnnouncementsHelp})
        cmdAnnouncementTextBoxOptions.Image = CType(resources.GetObject("cmdAnnouncementTextBoxOptions.Image"), System.Drawing.Image)
        cmdAnnouncementTextBoxOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        cmdAnnouncementTextBoxOptions.Name = "cmdAnnouncementTextBoxOptions"
        cmdAnnouncementTextBoxOptions.Size = New System.Drawing.Size(28, 20)
        cmdAnnouncementTextBoxOptions.Text = "Textbox"
        cmdAnnouncementTextBoxOptions.ToolTipText = "More announcement options"
        mnuAnnouncementSelectDisplayTemplates.Name = "mnuAnnouncementSelectDisplayTemplates"
        mnuAnnouncementSelectDisplayTemplates.Size = New System.Drawing.Size(403, 22)
        mnuAnnouncementSelectDisplayTemplates.Text = "Select projector display templates for current announcement..."
        mnuAnnouncementSelectTransitions.Name = "mnuAnnouncementSelectTransitions"
        mnuAnnouncementSelectTransitions.Size = New System.Drawing.Size(403, 22)
        mnuAnnouncementSelectTransitions.Text = "Select transitions for current announcement..."
        ToolStripSeparator20.Name = "ToolStripSeparator20"
        ToolStripSeparator20.Size = New System.Drawing.Size(400, 6)
        mnuAnnouncementOptions.Name = "mnuAnnouncementOptions"
        mnuAnnouncementOptions.Size = New System.Drawing.Size(403, 22)
        mnuAnnouncementOptions.Text = "More announcement options..."
        ToolStripSeparator13.Name = "ToolStripSeparator13"
        ToolStripSeparator13.Size = New System.Drawing.Size(400, 6)
        mnuAnnouncementsHelp.Name = "mnuAnnouncementsHelp"
        mnuAnnouncementsHelp.Size = New System.Drawing.Size(403, 22)
        mnuAnnouncementsHelp.Text = "Announcements help..."
        cmdAnnouncementShowNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdAnnouncementShowNow.Enabled = False
        cmdAnnouncementShowNow.Location = New System.Drawing.Point(138, 275)
        cmdAnnouncementShowNow.Name = "cmdAnnouncementShowNow"
        cmdAnnouncementShowNow.Size = New System.Drawing.Size(73, 23)
        cmdAnnouncementShowNow.TabIndex = 8
        cmdAnnouncementShowNow.Text = "Create"
        cmdAnnouncementShowNow.UseVisualStyleBackColor = True
        cmdAnnouncementAddToCue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdAnnouncementAddToCue.Enabled = False
        cmdAnnouncementAddToCue.Location = New System.Drawing.Point(215, 275)
        cmdAnnouncementAddToCue.Name = "cmdAnnouncementAddToCue"
        cmdAnnouncementAddToCue.Size = New System.Drawing.Size(73, 23)
        cmdAnnouncementAddToCue.TabIndex = 9
        cmdAnnouncementAddToCue.Text = "Add to cue"
        cmdAnnouncementAddToCue.UseVisualStyleBackColor = True
        TabAnnouncements.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TabAnnouncements.Controls.Add(TabPageAnnouncementPrimaryLang)
        TabAnnouncements.Controls.Add(TabPageAnnouncementSecondaryLang)
        TabAnnouncements.Location = New System.Drawing.Point(4, 54)
        TabAnnouncements.Name = "TabAnnouncements"
        TabAnnouncements.SelectedIndex = 0
        TabAnnouncements.Size = New System.Drawing.Size(216, 139)
        TabAnnouncements.TabIndex = 2
        TabAnnouncements.TabStop = False
        TabPageAnnouncementPrimaryLang.Controls.Add(txtAnnouncementPrimaryLanguage)
        TabPageAnnouncementPrimaryLang.Location = New System.Drawing.Point(4, 22)
        TabPageAnnouncementPrimaryLang.Name = "TabPageAnnouncementPrimaryLang"
        TabPageAnnouncementPrimaryLang.Padding = New System.Windows.Forms.Padding(3)
        TabPageAnnouncementPrimaryLang.Size = New System.Drawing.Size(208, 113)
        TabPageAnnouncementPrimaryLang.TabIndex = 0
        TabPageAnnouncementPrimaryLang.Text = "Primary lang"
        TabPageAnnouncementPrimaryLang.UseVisualStyleBackColor = True
        txtAnnouncementPrimaryLanguage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        txtAnnouncementPrimaryLanguage.BackColor = System.Drawing.Color.White
        txtAnnouncementPrimaryLanguage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtAnnouncementPrimaryLanguage.Location = New System.Drawing.Point(0, 1)
        txtAnnouncementPrimaryLanguage.Multiline = True
        txtAnnouncementPrimaryLanguage.Name = "txtAnnouncementPrimaryLanguage"
        txtAnnouncementPrimaryLanguage.ScrollBars = System.Windows.Forms.ScrollBars.Both
        txtAnnouncementPrimaryLanguage.Size = New System.Drawing.Size(207, 112)
        txtAnnouncementPrimaryLanguage.TabIndex = 1
        txtAnnouncementPrimaryLanguage.WordWrap = False
        TabPageAnnouncementSecondaryLang.Controls.Add(txtAnnouncementSecondaryLanguage)
        TabPageAnnouncementSecondaryLang.Location = New System.Drawing.Point(4, 22)
        TabPageAnnouncementSecondaryLang.Name = "TabPageAnnouncementSecondaryLang"
        TabPageAnnouncementSecondaryLang.Padding = New System.Windows.Forms.Padding(3)
        TabPageAnnouncementSecondaryLang.Size = New System.Drawing.Size(208, 113)
        TabPageAnnouncementSecondaryLang.TabIndex = 1
        TabPageAnnouncementSecondaryLang.Text = "Secondary lang"
        TabPageAnnouncementSecondaryLang.UseVisualStyleBackColor = True
        txtAnnouncementSecondaryLanguage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        txtAnnouncementSecondaryLanguage.BackColor = System.Drawing.Color.White
        txtAnnouncementSecondaryLanguage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtAnnouncementSecondaryLanguage.Location = New System.Drawing.Point(0, 1)
        txtAnnouncementSecondaryLanguage.Multiline = True
        txtAnnouncementSecondaryLanguage.Name = "txtAnnouncementSecondaryLanguage"
        txtAnnouncementSecondaryLanguage.ScrollBars = System.Windows.Forms.ScrollBars.Both
        txtAnnouncementSecondaryLanguage.Size = New System.Drawing.Size(207, 112)
        txtAnnouncementSecondaryLanguage.TabIndex = 44
        txtAnnouncementSecondaryLanguage.WordWrap = False
        lblMeasure.AutoSize = True
        lblMeasure.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblMeasure.Location = New System.Drawing.Point(218, 51)
        lblMeasure.Name = "lblMeasure"
        lblMeasure.Size = New System.Drawing.Size(58, 16)
        lblMeasure.TabIndex = 41
        lblMeasure.Text = "Measure"
        lblMeasure.Visible = False
        MessagePage.Controls.Add(chkMessageTranspBack)
        MessagePage.Controls.Add(chkMessageShowIndef)
        MessagePage.Controls.Add(cmdMessageStop)
        MessagePage.Controls.Add(gbMessageBanner)
        MessagePage.Controls.Add(gbMessageFeeds)
        MessagePage.Controls.Add(cmdMessageDoneEdit)
        MessagePage.Controls.Add(cmdMessageCancelEdit)
        MessagePage.Controls.Add(gbMessageBannerLocation)
        MessagePage.Controls.Add(gbMessageBoxLocation)
        MessagePage.Controls.Add(cmdMessageShowNow)
        MessagePage.Controls.Add(cmdMessageAddToCue)
        MessagePage.Controls.Add(Label7)
        MessagePage.Controls.Add(udMessageDuration)
        MessagePage.Controls.Add(picMessageTextColor)
        MessagePage.Controls.Add(cmdTextColor)
        MessagePage.Controls.Add(picMessageBackColor)
        MessagePage.Controls.Add(cmdMessageTBackColor)
        MessagePage.Controls.Add(lblMessageFont)
        MessagePage.Controls.Add(cmdMessageFont)
        MessagePage.Controls.Add(gbMessageType)
        MessagePage.Controls.Add(lblMessages)
        MessagePage.Location = New System.Drawing.Point(4, 22)
        MessagePage.Name = "MessagePage"
        MessagePage.Size = New System.Drawing.Size(291, 306)
        MessagePage.TabIndex = 7
        MessagePage.Text = "Mess"
        MessagePage.UseVisualStyleBackColor = True
        chkMessageTranspBack.Anchor = System.Windows.Forms.AnchorStyles.None
        chkMessageTranspBack.AutoSize = True
        chkMessageTranspBack.Location = New System.Drawing.Point(224, 192)
        chkMessageTranspBack.Name = "chkMessageTranspBack"
        chkMessageTranspBack.Size = New System.Drawing.Size(59, 17)
        chkMessageTranspBack.TabIndex = 25
        chkMessageTranspBack.Text = "Transp"
        chkMessageTranspBack.UseVisualStyleBackColor = True
        chkMessageShowIndef.Anchor = System.Windows.Forms.AnchorStyles.Right
        chkMessageShowIndef.AutoSize = True
        chkMessageShowIndef.Location = New System.Drawing.Point(186, 242)
        chkMessageShowIndef.Name = "chkMessageShowIndef"
        chkMessageShowIndef.Size = New System.Drawing.Size(105, 17)
        chkMessageShowIndef.TabIndex = 24
        chkMessageShowIndef.Text = "Show indefinitely"
        chkMessageShowIndef.UseVisualStyleBackColor = True
        cmdMessageStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdMessageStop.Location = New System.Drawing.Point(132, 256)
        cmdMessageStop.Name = "cmdMessageStop"
        cmdMessageStop.Size = New System.Drawing.Size(16, 16)
        cmdMessageStop.TabIndex = 23
        ToolTip1.SetToolTip(cmdMessageStop, "Click to stop showing message now")
        cmdMessageStop.UseVisualStyleBackColor = True
        cmdMessageStop.Visible = False
        gbMessageBanner.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gbMessageBanner.Controls.Add(tsMessage)
        gbMessageBanner.Controls.Add(txtMessage)
        gbMessageBanner.Location = New System.Drawing.Point(0, 102)
        gbMessageBanner.Name = "gbMessageBanner"
        gbMessageBanner.Size = New System.Drawing.Size(285, 84)
        gbMessageBanner.TabIndex = 7
        gbMessageBanner.TabStop = False
        gbMessageBanner.Text = "Banner message:"
        tsMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        tsMessage.Dock = System.Windows.Forms.DockStyle.None
        tsMessage.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        tsMessage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {tsMessagePrevious})
        tsMessage.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        tsMessage.Location = New System.Drawing.Point(252, 16)
        tsMessage.Name = "tsMessage"
        tsMessage.ShowItemToolTips = False
        tsMessage.Size = New System.Drawing.Size(30, 25)
        tsMessage.TabIndex = 8
        ToolTip1.SetToolTip(tsMessage, "Select from previous messages")
        tsMessagePrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        tsMessagePrevious.Image = CType(resources.GetObject("tsMessagePrevious.Image"), System.Drawing.Image)
        tsMessagePrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        tsMessagePrevious.Name = "tsMessagePrevious"
        tsMessagePrevious.Size = New System.Drawing.Size(28, 20)
        txtMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        txtMessage.BackColor = System.Drawing.Color.White
        txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtMessage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtMessage.Location = New System.Drawing.Point(8, 19)
        txtMessage.Name = "txtMessage"
        txtMessage.Size = New System.Drawing.Size(242, 22)
        txtMessage.TabIndex = 7
        txtMessage.WordWrap = False
        gbMessageFeeds.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        gbMessageFeeds.Controls.Add(chkMessageFeed5)
        gbMessageFeeds.Controls.Add(chkMessageFeed4)
        gbMessageFeeds.Controls.Add(chkMessageFeed3)
        gbMessageFeeds.Controls.Add(chkMessageFeed2)
        gbMessageFeeds.Controls.Add(chkMessageFeed1)
        gbMessageFeeds.Location = New System.Drawing.Point(0, 256)
        gbMessageFeeds.Name = "gbMessageFeeds"
        gbMessageFeeds.Size = New System.Drawing.Size(118, 42)
        gbMessageFeeds.TabIndex = 22
        gbMessageFeeds.TabStop = False
        gbMessageFeeds.Text = "Show on feeds:"
        chkMessageFeed5.AutoSize = True
        chkMessageFeed5.Enabled = False
        chkMessageFeed5.Location = New System.Drawing.Point(91, 19)
        chkMessageFeed5.Name = "chkMessageFeed5"
        chkMessageFeed5.Size = New System.Drawing.Size(15, 14)
        chkMessageFeed5.TabIndex = 16
        chkMessageFeed5.UseVisualStyleBackColor = True
        chkMessageFeed4.AutoSize = True
        chkMessageFeed4.Enabled = False
        chkMessageFeed4.Location = New System.Drawing.Point(70, 19)
        chkMessageFeed4.Name = "chkMessageFeed4"
        chkMessageFeed4.Size = New System.Drawing.Size(15, 14)
        chkMessageFeed4.TabIndex = 15
        chkMessageFeed4.UseVisualStyleBackColor = True
        chkMessageFeed3.AutoSize = True
        chkMessageFeed3.Enabled = False
        chkMessageFeed3.Location = New System.Drawing.Point(48, 19)
        chkMessageFeed3.Name = "chkMessageFeed3"
        chkMessageFeed3.Size = New System.Drawing.Size(15, 14)
        chkMessageFeed3.TabIndex = 14
        chkMessageFeed3.UseVisualStyleBackColor = True
        chkMessageFeed2.AutoSize = True
        chkMessageFeed2.Enabled = False
        chkMessageFeed2.Location = New System.Drawing.Point(27, 19)
        chkMessageFeed2.Name = "chkMessageFeed2"
        chkMessageFeed2.Size = New System.Drawing.Size(15, 14)
        chkMessageFeed2.TabIndex = 13
        chkMessageFeed2.UseVisualStyleBackColor = True
        chkMessageFeed1.AutoSize = True
        chkMessageFeed1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        chkMessageFeed1.Enabled = False
        chkMessageFeed1.Location = New System.Drawing.Point(6, 19)
        chkMessageFeed1.Name = "chkMessageFeed1"
        chkMessageFeed1.Size = New System.Drawing.Size(15, 14)
        chkMessageFeed1.TabIndex = 12
        chkMessageFeed1.UseVisualStyleBackColor = True
        cmdMessageDoneEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdMessageDoneEdit.Location = New System.Drawing.Point(132, 275)
        cmdMessageDoneEdit.Name = "cmdMessageDoneEdit"
    End Sub
End Class
