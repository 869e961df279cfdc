Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'cboFeed1DefaultRegion
        '
        Me.cboFeed1DefaultRegion.Size = New System.Drawing.Size(151, 21)
        Me.cboFeed1DefaultRegion.TabIndex = 17
        '
        'chkFeed1ShowNextPieceFirstLine
        '
        Me.chkFeed1ShowNextPieceFirstLine.AutoSize = True
        Me.chkFeed1ShowNextPieceFirstLine.Location = New System.Drawing.Point(222, 74)
        Me.chkFeed1ShowNextPieceFirstLine.Name = "chkFeed1ShowNextPieceFirstLine"
        Me.chkFeed1ShowNextPieceFirstLine.Size = New System.Drawing.Size(143, 17)
        Me.chkFeed1ShowNextPieceFirstLine.TabIndex = 16
        Me.chkFeed1ShowNextPieceFirstLine.Text = "Show next piece first line"
        Me.chkFeed1ShowNextPieceFirstLine.UseVisualStyleBackColor = True
        '
        'chkFeed1ShowNextPieceTitle
        '
        Me.chkFeed1ShowNextPieceTitle.AutoSize = True
        Me.chkFeed1ShowNextPieceTitle.Location = New System.Drawing.Point(70, 17)
        Me.chkFeed1ShowNextPieceTitle.Name = "chkFeed1ShowNextPieceTitle"
        Me.chkFeed1ShowNextPieceTitle.Size = New System.Drawing.Size(134, 17)
        Me.chkFeed1ShowNextPieceTitle.TabIndex = 15
        Me.chkFeed1ShowNextPieceTitle.Text = "Show next piece name"
        Me.chkFeed1ShowNextPieceTitle.UseVisualStyleBackColor = True
        Me.chkFeed1ShowNextPieceTitle.Visible = False
        '
        'chkFeed1ShowHymnal
        '
        Me.chkFeed1ShowHymnal.AutoSize = True
        Me.chkFeed1ShowHymnal.Location = New System.Drawing.Point(222, 35)
        Me.chkFeed1ShowHymnal.Name = "chkFeed1ShowHymnal"
        Me.chkFeed1ShowHymnal.Size = New System.Drawing.Size(127, 17)
        Me.chkFeed1ShowHymnal.TabIndex = 14
        Me.chkFeed1ShowHymnal.Text = "Show hymnal number"
        Me.chkFeed1ShowHymnal.UseVisualStyleBackColor = True
        '
        'chkFeed1ShowKey
        '
        Me.chkFeed1ShowKey.AutoSize = True
        Me.chkFeed1ShowKey.Location = New System.Drawing.Point(222, 54)
        Me.chkFeed1ShowKey.Name = "chkFeed1ShowKey"
        Me.chkFeed1ShowKey.Size = New System.Drawing.Size(73, 17)
        Me.chkFeed1ShowKey.TabIndex = 13
        Me.chkFeed1ShowKey.Text = "Show key"
        Me.chkFeed1ShowKey.UseVisualStyleBackColor = True
        '
        'chkFeed1Transitions
        '
        Me.chkFeed1Transitions.AutoSize = True
        Me.chkFeed1Transitions.Location = New System.Drawing.Point(6, 196)
        Me.chkFeed1Transitions.Name = "chkFeed1Transitions"
        Me.chkFeed1Transitions.Size = New System.Drawing.Size(109, 17)
        Me.chkFeed1Transitions.TabIndex = 12
        Me.chkFeed1Transitions.Text = "Enable transitions"
        Me.chkFeed1Transitions.UseVisualStyleBackColor = True
        '
        'chkFeed1AltLang
        '
        Me.chkFeed1AltLang.AutoSize = True
        Me.chkFeed1AltLang.Location = New System.Drawing.Point(6, 112)
        Me.chkFeed1AltLang.Name = "chkFeed1AltLang"
        Me.chkFeed1AltLang.Size = New System.Drawing.Size(201, 17)
        Me.chkFeed1AltLang.TabIndex = 11
        Me.chkFeed1AltLang.Text = "Show alt language text when present"
        Me.chkFeed1AltLang.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 70)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 13)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Personalized feed name"
        '
        'txtFeed1UserName
        '
        Me.txtFeed1UserName.Location = New System.Drawing.Point(6, 86)
        Me.txtFeed1UserName.Name = "txtFeed1UserName"
        Me.txtFeed1UserName.Size = New System.Drawing.Size(161, 20)
        Me.txtFeed1UserName.TabIndex = 9
        '
        'chkFeed1NetworkRemoteMaster
        '
        Me.chkFeed1NetworkRemoteMaster.AutoSize = True
        Me.chkFeed1NetworkRemoteMaster.Location = New System.Drawing.Point(6, 176)
        Me.chkFeed1NetworkRemoteMaster.Name = "chkFeed1NetworkRemoteMaster"
        Me.chkFeed1NetworkRemoteMaster.Size = New System.Drawing.Size(198, 17)
        Me.chkFeed1NetworkRemoteMaster.TabIndex = 8
        Me.chkFeed1NetworkRemoteMaster.Text = "Enable network remote master mode"
        Me.chkFeed1NetworkRemoteMaster.UseVisualStyleBackColor = True
        '
        'chkFeed1Enabled
        '
        Me.chkFeed1Enabled.AutoSize = True
        Me.chkFeed1Enabled.Location = New System.Drawing.Point(6, 47)
        Me.chkFeed1Enabled.Name = "chkFeed1Enabled"
        Me.chkFeed1Enabled.Size = New System.Drawing.Size(91, 17)
        Me.chkFeed1Enabled.TabIndex = 5
        Me.chkFeed1Enabled.Text = "Feed enabled"
        Me.chkFeed1Enabled.UseVisualStyleBackColor = True
        '
        'chkFeed1Detected
        '
        Me.chkFeed1Detected.AutoSize = True
        Me.chkFeed1Detected.Enabled = False
        Me.chkFeed1Detected.Location = New System.Drawing.Point(6, 30)
        Me.chkFeed1Detected.Name = "chkFeed1Detected"
        Me.chkFeed1Detected.Size = New System.Drawing.Size(95, 17)
        Me.chkFeed1Detected.TabIndex = 4
        Me.chkFeed1Detected.Text = "Feed detected"
        Me.chkFeed1Detected.UseVisualStyleBackColor = True
        '
        'lblFeed1
        '
        Me.lblFeed1.AutoSize = True
        Me.lblFeed1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeed1.Location = New System.Drawing.Point(2, 4)
        Me.lblFeed1.Name = "lblFeed1"
        Me.lblFeed1.Size = New System.Drawing.Size(179, 13)
        Me.lblFeed1.TabIndex = 0
        Me.lblFeed1.Text = "Settings for feed 1 on monitor:"
        Me.lblFeed1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabPageFeed2
        '
        Me.TabPageFeed2.Controls.Add(Me.txtFeed2UserOverrideMonNumber)
        Me.TabPageFeed2.Controls.Add(Me.chkFeed2AutoRemoveSpaces)
        Me.TabPageFeed2.Controls.Add(Me.chkFeed2ShowChords)
        Me.TabPageFeed2.Controls.Add(Me.cmdFeed2LiveVideoSettings)
        Me.TabPageFeed2.Controls.Add(Me.cmdFeed2TextMargins)
        Me.TabPageFeed2.Controls.Add(Me.GroupBox8)
        Me.TabPageFeed2.Controls.Add(Me.Label41)
        Me.TabPageFeed2.Controls.Add(Me.cboFeed2DefaultRegion)
        Me.TabPageFeed2.Controls.Add(Me.chkFeed2ShowNextPieceFirstLine)
        Me.TabPageFeed2.Controls.Add(Me.chkFeed2ShowNextPieceTitle)
        Me.TabPageFeed2.Controls.Add(Me.chkFeed2ShowHymnal)
        Me.TabPageFeed2.Controls.Add(Me.chkFeed2ShowKey)
        Me.TabPageFeed2.Controls.Add(Me.chkFeed2Transitions)
        Me.TabPageFeed2.Controls.Add(Me.chkFeed2AltLang)
        Me.TabPageFeed2.Controls.Add(Me.Label16)
        Me.TabPageFeed2.Controls.Add(Me.txtFeed2UserName)
        Me.TabPageFeed2.Controls.Add(Me.chkFeed2NetworkRemoteMaster)
        Me.TabPageFeed2.Controls.Add(Me.chkFeed2Enabled)
        Me.TabPageFeed2.Controls.Add(Me.chkFeed2Detected)
        Me.TabPageFeed2.Controls.Add(Me.lblFeed2)
        Me.TabPageFeed2.Location = New System.Drawing.Point(4, 22)
        Me.TabPageFeed2.Name = "TabPageFeed2"
        Me.TabPageFeed2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFeed2.Size = New System.Drawing.Size(397, 294)
        Me.TabPageFeed2.TabIndex = 1
        Me.TabPageFeed2.Text = "Feed2"
        Me.TabPageFeed2.UseVisualStyleBackColor = True
        '
        'chkFeed2AutoRemoveSpaces
        '
        Me.chkFeed2AutoRemoveSpaces.AutoSize = True
        Me.chkFeed2AutoRemoveSpaces.Location = New System.Drawing.Point(6, 152)
        Me.chkFeed2AutoRemoveSpaces.Name = "chkFeed2AutoRemoveSpaces"
        Me.chkFeed2AutoRemoveSpaces.Size = New System.Drawing.Size(149, 17)
        Me.chkFeed2AutoRemoveSpaces.TabIndex = 37
        Me.chkFeed2AutoRemoveSpaces.Text = "Auto-remove extra spaces"
        Me.chkFeed2AutoRemoveSpaces.UseVisualStyleBackColor = True
        '
        'chkFeed2ShowChords
        '
        Me.chkFeed2ShowChords.AutoSize = True
        Me.chkFeed2ShowChords.Location = New System.Drawing.Point(6, 132)
        Me.chkFeed2ShowChords.Name = "chkFeed2ShowChords"
        Me.chkFeed2ShowChords.Size = New System.Drawing.Size(155, 17)
        Me.chkFeed2ShowChords.TabIndex = 36
        Me.chkFeed2ShowChords.Text = "Show chords when present"
        Me.chkFeed2ShowChords.UseVisualStyleBackColor = True
        '
        'cmdFeed2LiveVideoSettings
        '
        Me.cmdFeed2LiveVideoSettings.Location = New System.Drawing.Point(208, 263)
        Me.cmdFeed2LiveVideoSettings.Name = "cmdFeed2LiveVideoSettings"
        Me.cmdFeed2LiveVideoSettings.Size = New System.Drawing.Size(180, 23)
        Me.cmdFeed2LiveVideoSettings.TabIndex = 35
        Me.cmdFeed2LiveVideoSettings.Text = "Feed2 Live video settings..."
        Me.cmdFeed2LiveVideoSettings.UseVisualStyleBackColor = True
        '
        'cmdFeed2TextMargins
        '
        Me.cmdFeed2TextMargins.Location = New System.Drawing.Point(6, 265)
        Me.cmdFeed2TextMargins.Name = "cmdFeed2TextMargins"
        Me.cmdFeed2TextMargins.Size = New System.Drawing.Size(152, 21)
        Me.cmdFeed2TextMargins.TabIndex = 34
        Me.cmdFeed2TextMargins.Text = "Text margins..."
        Me.cmdFeed2TextMargins.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cboFeed2ClockSize)
        Me.GroupBox8.Controls.Add(Me.Label48)
        Me.GroupBox8.Controls.Add(Me.cmdFeed2ClockBackColor)
        Me.GroupBox8.Controls.Add(Me.cmdFeed2ClockTextColor)
        Me.GroupBox8.Controls.Add(Me.picFeed2ClockBackColor)
        Me.GroupBox8.Controls.Add(Me.picFeed2ClockTextColor)
        Me.GroupBox8.Controls.Add(Me.optFeed2ClockLowerRight)
        Me.GroupBox8.Controls.Add(Me.optFeed2ClockLowerLeft)
        Me.GroupBox8.Controls.Add(Me.optFeed2ClockUpperRight)
        Me.GroupBox8.Controls.Add(Me.optFeed2ClockUpperLeft)
        Me.GroupBox8.Controls.Add(Me.optFeed2ClockNone)
        Me.GroupBox8.Location = New System.Drawing.Point(208, 100)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(182, 153)
        Me.GroupBox8.TabIndex = 33
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Clock display"
        '
        'cboFeed2ClockSize
        '
        Me.cboFeed2ClockSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeed2ClockSize.FormattingEnabled = True
        Me.cboFeed2ClockSize.Items.AddRange(New Object() {"Smallest", "Small", "Medium", "Large"})
        Me.cboFeed2ClockSize.Location = New System.Drawing.Point(57, 93)
        Me.cboFeed2ClockSize.Name = "cboFeed2ClockSize"
        Me.cboFeed2ClockSize.Size = New System.Drawing.Size(96, 21)
        Me.cboFeed2ClockSize.TabIndex = 14
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(23, 96)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(30, 13)
        Me.Label48.TabIndex = 13
        Me.Label48.Text = "Size:"
        '
        'cmdFeed2ClockBackColor
        '
        Me.cmdFeed2ClockBackColor.Location = New System.Drawing.Point(94, 125)
        Me.cmdFeed2ClockBackColor.Name = "cmdFeed2ClockBackColor"
        Me.cmdFeed2ClockBackColor.Size = New System.Drawing.Size(67, 21)
        Me.cmdFeed2ClockBackColor.TabIndex = 11
        Me.cmdFeed2ClockBackColor.Text = "Back color"
        Me.cmdFeed2ClockBackColor.UseVisualStyleBackColor = True
        '
        'cmdFeed2ClockTextColor
        '
        Me.cmdFeed2ClockTextColor.Location = New System.Drawing.Point(3, 125)
        Me.cmdFeed2ClockTextColor.Name = "cmdFeed2ClockTextColor"
        Me.cmdFeed2ClockTextColor.Size = New System.Drawing.Size(67, 21)
        Me.cmdFeed2ClockTextColor.TabIndex = 10
        Me.cmdFeed2ClockTextColor.Text = "Text color"
        Me.cmdFeed2ClockTextColor.UseVisualStyleBackColor = True
        '
        'picFeed2ClockBackColor
        '
        Me.picFeed2ClockBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed2ClockBackColor.Location = New System.Drawing.Point(161, 126)
        Me.picFeed2ClockBackColor.Name = "picFeed2ClockBackColor"
        Me.picFeed2ClockBackColor.Size = New System.Drawing.Size(17, 19)
        Me.picFeed2ClockBackColor.TabIndex = 6
        Me.picFeed2ClockBackColor.TabStop = False
        '
        'picFeed2ClockTextColor
        '
        Me.picFeed2ClockTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed2ClockTextColor.Location = New System.Drawing.Point(70, 126)
        Me.picFeed2ClockTextColor.Name = "picFeed2ClockTextColor"
        Me.picFeed2ClockTextColor.Size = New System.Drawing.Size(17, 19)
        Me.picFeed2ClockTextColor.TabIndex = 5
        Me.picFeed2ClockTextColor.TabStop = False
        '
        'optFeed2ClockLowerRight
        '
        Me.optFeed2ClockLowerRight.AutoSize = True
        Me.optFeed2ClockLowerRight.Location = New System.Drawing.Point(83, 65)
        Me.optFeed2ClockLowerRight.Name = "optFeed2ClockLowerRight"
        Me.optFeed2ClockLowerRight.Size = New System.Drawing.Size(77, 17)
        Me.optFeed2ClockLowerRight.TabIndex = 4
        Me.optFeed2ClockLowerRight.TabStop = True
        Me.optFeed2ClockLowerRight.Text = "Lower right"
        Me.optFeed2ClockLowerRight.UseVisualStyleBackColor = True
        '
        'optFeed2ClockLowerLeft
        '
        Me.optFeed2ClockLowerLeft.AutoSize = True
        Me.optFeed2ClockLowerLeft.Location = New System.Drawing.Point(6, 65)
        Me.optFeed2ClockLowerLeft.Name = "optFeed2ClockLowerLeft"
        Me.optFeed2ClockLowerLeft.Size = New System.Drawing.Size(71, 17)
        Me.optFeed2ClockLowerLeft.TabIndex = 3
        Me.optFeed2ClockLowerLeft.TabStop = True
        Me.optFeed2ClockLowerLeft.Text = "Lower left"
        Me.optFeed2ClockLowerLeft.UseVisualStyleBackColor = True
        '
        'optFeed2ClockUpperRight
        '
        Me.optFeed2ClockUpperRight.AutoSize = True
        Me.optFeed2ClockUpperRight.Location = New System.Drawing.Point(83, 45)
        Me.optFeed2ClockUpperRight.Name = "optFeed2ClockUpperRight"
        Me.optFeed2ClockUpperRight.Size = New System.Drawing.Size(77, 17)
        Me.optFeed2ClockUpperRight.TabIndex = 2
        Me.optFeed2ClockUpperRight.TabStop = True
        Me.optFeed2ClockUpperRight.Text = "Upper right"
        Me.optFeed2ClockUpperRight.UseVisualStyleBackColor = True
        '
        'optFeed2ClockUpperLeft
        '
        Me.optFeed2ClockUpperLeft.AutoSize = True
        Me.optFeed2ClockUpperLeft.Location = New System.Drawing.Point(6, 45)
        Me.optFeed2ClockUpperLeft.Name = "optFeed2ClockUpperLeft"
        Me.optFeed2ClockUpperLeft.Size = New System.Drawing.Size(71, 17)
        Me.optFeed2ClockUpperLeft.TabIndex = 1
        Me.optFeed2ClockUpperLeft.TabStop = True
        Me.optFeed2ClockUpperLeft.Text = "Upper left"
        Me.optFeed2ClockUpperLeft.UseVisualStyleBackColor = True
        '
        'optFeed2ClockNone
        '
        Me.optFeed2ClockNone.AutoSize = True
        Me.optFeed2ClockNone.Location = New System.Drawing.Point(6, 24)
        Me.optFeed2ClockNone.Name = "optFeed2ClockNone"
        Me.optFeed2ClockNone.Size = New System.Drawing.Size(51, 17)
        Me.optFeed2ClockNone.TabIndex = 0
        Me.optFeed2ClockNone.TabStop = True
        Me.optFeed2ClockNone.Text = "None"
        Me.optFeed2ClockNone.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 221)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(96, 13)
        Me.Label41.TabIndex = 30
        Me.Label41.Text = "Default text region:"
        '
        'cboFeed2DefaultRegion
        '
        Me.cboFeed2DefaultRegion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFeed2DefaultRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeed2DefaultRegion.FormattingEnabled = True
        Me.cboFeed2DefaultRegion.Items.AddRange(New Object() {"Whole screen", "Top ninety percent", "Bottom ninety percent", "Center ninety percent", "Left ninety percent", "Right ninety percent", "Left center ninety percent", "Right center ninety percent", "Top left ninety percent", "Bottom left ninety percent", "Top right ninety percent", "Bottom right ninety percent", "Middle ninety percent", "Middle center ninety percent", "Top three quarters", "Bottom three quarters", "Center three quarters", "Left three quarters", "Right three quarters", "Left center three quarters", "Right center three quarters", _
                                       "Middle three quarters", "Middle center three quarters", "Top left three quarters", "Bottom left three quarters", "Top right three quarters", "Bottom right three quarters", "Top two thirds", "Bottom two thirds", "Center two thirds", "Left two thirds", "Right two thirds", "Left Center two thirds", "Right center two thirds", "Middle two thirds", "Middle center two thirds", "Top left two thirds", "Bottom left two thirds", "Top right two thirds", "Bottom right two thirds", "Top half", "Bottom half", "Center half", _
                                       "Left half", "Right half", "Left center half", "Right center half", "Middle half", "Middle center half", "Top left half", "Bottom left half", "Top right half", "Bottom right half", "Top third", "Bottom third", "Center third", "Top quarter", "Bottom quarter", "Center quarter"})
        Me.cboFeed2DefaultRegion.Location = New System.Drawing.Point(6, 237)
        Me.cboFeed2DefaultRegion.Name = "cboFeed2DefaultRegion"
        Me.cboFeed2DefaultRegion.Size = New System.Drawing.Size(151, 21)
        Me.cboFeed2DefaultRegion.TabIndex = 19
        '
        'chkFeed2ShowNextPieceFirstLine
        '
        Me.chkFeed2ShowNextPieceFirstLine.AutoSize = True
        Me.chkFeed2ShowNextPieceFirstLine.Location = New System.Drawing.Point(222, 74)
        Me.chkFeed2ShowNextPieceFirstLine.Name = "chkFeed2ShowNextPieceFirstLine"
        Me.chkFeed2ShowNextPieceFirstLine.Size = New System.Drawing.Size(143, 17)
        Me.chkFeed2ShowNextPieceFirstLine.TabIndex = 18
        Me.chkFeed2ShowNextPieceFirstLine.Text = "Show next piece first line"
        Me.chkFeed2ShowNextPieceFirstLine.UseVisualStyleBackColor = True
        '
        'chkFeed2ShowNextPieceTitle
        '
        Me.chkFeed2ShowNextPieceTitle.AutoSize = True
        Me.chkFeed2ShowNextPieceTitle.Location = New System.Drawing.Point(67, 16)
        Me.chkFeed2ShowNextPieceTitle.Name = "chkFeed2ShowNextPieceTitle"
        Me.chkFeed2ShowNextPieceTitle.Size = New System.Drawing.Size(134, 17)
        Me.chkFeed2ShowNextPieceTitle.TabIndex = 17
        Me.chkFeed2ShowNextPieceTitle.Text = "Show next piece name"
        Me.chkFeed2ShowNextPieceTitle.UseVisualStyleBackColor = True
        Me.chkFeed2ShowNextPieceTitle.Visible = False
        '
        'chkFeed2ShowHymnal
        '
        Me.chkFeed2ShowHymnal.AutoSize = True
        Me.chkFeed2ShowHymnal.Location = New System.Drawing.Point(222, 35)
        Me.chkFeed2ShowHymnal.Name = "chkFeed2ShowHymnal"
        Me.chkFeed2ShowHymnal.Size = New System.Drawing.Size(127, 17)
        Me.chkFeed2ShowHymnal.TabIndex = 16
        Me.chkFeed2ShowHymnal.Text = "Show hymnal number"
        Me.chkFeed2ShowHymnal.UseVisualStyleBackColor = True
        '
        'chkFeed2ShowKey
        '
        Me.chkFeed2ShowKey.AutoSize = True
        Me.chkFeed2ShowKey.Location = New System.Drawing.Point(222, 54)
        Me.chkFeed2ShowKey.Name = "chkFeed2ShowKey"
        Me.chkFeed2ShowKey.Size = New System.Drawing.Size(73, 17)
        Me.chkFeed2ShowKey.TabIndex = 15
        Me.chkFeed2ShowKey.Text = "Show key"
        Me.chkFeed2ShowKey.UseVisualStyleBackColor = True
        '
        'chkFeed2Transitions
        '
        Me.chkFeed2Transitions.AutoSize = True
        Me.chkFeed2Transitions.Location = New System.Drawing.Point(6, 196)
        Me.chkFeed2Transitions.Name = "chkFeed2Transitions"
        Me.chkFeed2Transitions.Size = New System.Drawing.Size(109, 17)
        Me.chkFeed2Transitions.TabIndex = 14
        Me.chkFeed2Transitions.Text = "Enable transitions"
        Me.chkFeed2Transitions.UseVisualStyleBackColor = True
        '
        'chkFeed2AltLang
        '
        Me.chkFeed2AltLang.AutoSize = True
        Me.chkFeed2AltLang.Location = New System.Drawing.Point(6, 112)
        Me.chkFeed2AltLang.Name = "chkFeed2AltLang"
        Me.chkFeed2AltLang.Size = New System.Drawing.Size(201, 17)
        Me.chkFeed2AltLang.TabIndex = 13
        Me.chkFeed2AltLang.Text = "Show alt language text when present"
        Me.chkFeed2AltLang.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 70)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 13)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Personalized feed name"
        '
        'txtFeed2UserName
        '
        Me.txtFeed2UserName.Location = New System.Drawing.Point(6, 86)
        Me.txtFeed2UserName.Name = "txtFeed2UserName"
        Me.txtFeed2UserName.Size = New System.Drawing.Size(161, 20)
        Me.txtFeed2UserName.TabIndex = 11
        '
        'chkFeed2NetworkRemoteMaster
        '
        Me.chkFeed2NetworkRemoteMaster.AutoSize = True
        Me.chkFeed2NetworkRemoteMaster.Location = New System.Drawing.Point(6, 176)
        Me.chkFeed2NetworkRemoteMaster.Name = "chkFeed2NetworkRemoteMaster"
        Me.chkFeed2NetworkRemoteMaster.Size = New System.Drawing.Size(198, 17)
        Me.chkFeed2NetworkRemoteMaster.TabIndex = 10
        Me.chkFeed2NetworkRemoteMaster.Text = "Enable network remote master mode"
        Me.chkFeed2NetworkRemoteMaster.UseVisualStyleBackColor = True
        '
        'chkFeed2Enabled
        '
        Me.chkFeed2Enabled.AutoSize = True
        Me.chkFeed2Enabled.Location = New System.Drawing.Point(6, 47)
        Me.chkFeed2Enabled.Name = "chkFeed2Enabled"
        Me.chkFeed2Enabled.Size = New System.Drawing.Size(91, 17)
        Me.chkFeed2Enabled.TabIndex = 5
        Me.chkFeed2Enabled.Text = "Feed enabled"
        Me.chkFeed2Enabled.UseVisualStyleBackColor = True
        '
        'chkFeed2Detected
        '
        Me.chkFeed2Detected.AutoSize = True
        Me.chkFeed2Detected.Enabled = False
        Me.chkFeed2Detected.Location = New System.Drawing.Point(6, 30)
        Me.chkFeed2Detected.Name = "chkFeed2Detected"
        Me.chkFeed2Detected.Size = New System.Drawing.Size(95, 17)
        Me.chkFeed2Detected.TabIndex = 4
        Me.chkFeed2Detected.Text = "Feed detected"
        Me.chkFeed2Detected.UseVisualStyleBackColor = True
        '
        'lblFeed2
        '
        Me.lblFeed2.AutoSize = True
        Me.lblFeed2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeed2.Location = New System.Drawing.Point(2, 4)
        Me.lblFeed2.Name = "lblFeed2"
        Me.lblFeed2.Size = New System.Drawing.Size(179, 13)
        Me.lblFeed2.TabIndex = 1
        Me.lblFeed2.Text = "Settings for feed 2 on monitor:"
        Me.lblFeed2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabPageFeed3
        '
        Me.TabPageFeed3.Controls.Add(Me.txtFeed3UserOverrideMonNumber)
        Me.TabPageFeed3.Controls.Add(Me.chkFeed3AutoRemoveSpaces)
        Me.TabPageFeed3.Controls.Add(Me.chkFeed3ShowChords)
        Me.TabPageFeed3.Controls.Add(Me.cmdFeed3LiveVideoSettings)
        Me.TabPageFeed3.Controls.Add(Me.cmdFeed3TextMargins)
        Me.TabPageFeed3.Controls.Add(Me.GroupBox9)
        Me.TabPageFeed3.Controls.Add(Me.Label40)
        Me.TabPageFeed3.Controls.Add(Me.cboFeed3DefaultRegion)
        Me.TabPageFeed3.Controls.Add(Me.chkFeed3ShowNextPieceFirstLine)
        Me.TabPageFeed3.Controls.Add(Me.chkFeed3ShowNextPieceTitle)
        Me.TabPageFeed3.Controls.Add(Me.chkFeed3ShowHymnal)
        Me.TabPageFeed3.Controls.Add(Me.chkFeed3ShowKey)
        Me.TabPageFeed3.Controls.Add(Me.chkFeed3Transitions)
        Me.TabPageFeed3.Controls.Add(Me.chkFeed3AltLang)
        Me.TabPageFeed3.Controls.Add(Me.Label17)
        Me.TabPageFeed3.Controls.Add(Me.txtFeed3UserName)
        Me.TabPageFeed3.Controls.Add(Me.chkFeed3NetworkRemoteMaster)
        Me.TabPageFeed3.Controls.Add(Me.chkFeed3Enabled)
        Me.TabPageFeed3.Controls.Add(Me.chkFeed3Detected)
        Me.TabPageFeed3.Controls.Add(Me.lblFeed3)
        Me.TabPageFeed3.Location = New System.Drawing.Point(4, 22)
        Me.TabPageFeed3.Name = "TabPageFeed3"
        Me.TabPageFeed3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFeed3.Size = New System.Drawing.Size(397, 294)
        Me.TabPageFeed3.TabIndex = 2
        Me.TabPageFeed3.Text = "Feed3"
        Me.TabPageFeed3.UseVisualStyleBackColor = True
        '
        'chkFeed3AutoRemoveSpaces
        '
        Me.chkFeed3AutoRemoveSpaces.AutoSize = True
        Me.chkFeed3AutoRemoveSpaces.Location = New System.Drawing.Point(6, 152)
        Me.chkFeed3AutoRemoveSpaces.Name = "chkFeed3AutoRemoveSpaces"
        Me.chkFeed3AutoRemoveSpaces.Size = New System.Drawing.Size(149, 17)
        Me.chkFeed3AutoRemoveSpaces.TabIndex = 38
        Me.chkFeed3AutoRemoveSpaces.Text = "Auto-remove extra spaces"
        Me.chkFeed3AutoRemoveSpaces.UseVisualStyleBackColor = True
        '
        'chkFeed3ShowChords
        '
        Me.chkFeed3ShowChords.AutoSize = True
        Me.chkFeed3ShowChords.Location = New System.Drawing.Point(6, 132)
        Me.chkFeed3ShowChords.Name = "chkFeed3ShowChords"
        Me.chkFeed3ShowChords.Size = New System.Drawing.Size(155, 17)
        Me.chkFeed3ShowChords.TabIndex = 37
        Me.chkFeed3ShowChords.Text = "Show chords when present"
        Me.chkFeed3ShowChords.UseVisualStyleBackColor = True
        '
        'cmdFeed3LiveVideoSettings
        '
        Me.cmdFeed3LiveVideoSettings.Location = New System.Drawing.Point(208, 263)
        Me.cmdFeed3LiveVideoSettings.Name = "cmdFeed3LiveVideoSettings"
        Me.cmdFeed3LiveVideoSettings.Size = New System.Drawing.Size(180, 23)
        Me.cmdFeed3LiveVideoSettings.TabIndex = 36
        Me.cmdFeed3LiveVideoSettings.Text = "Feed3 Live video settings..."
        Me.cmdFeed3LiveVideoSettings.UseVisualStyleBackColor = True
        '
        'cmdFeed3TextMargins
        '
        Me.cmdFeed3TextMargins.Location = New System.Drawing.Point(6, 265)
        Me.cmdFeed3TextMargins.Name = "cmdFeed3TextMargins"
        Me.cmdFeed3TextMargins.Size = New System.Drawing.Size(152, 21)
        Me.cmdFeed3TextMargins.TabIndex = 35
        Me.cmdFeed3TextMargins.Text = "Text margins..."
        Me.cmdFeed3TextMargins.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.cboFeed3ClockSize)
        Me.GroupBox9.Controls.Add(Me.Label49)
        Me.GroupBox9.Controls.Add(Me.cmdFeed3ClockBackColor)
        Me.GroupBox9.Controls.Add(Me.cmdFeed3ClockTextColor)
        Me.GroupBox9.Controls.Add(Me.picFeed3ClockBackColor)
        Me.GroupBox9.Controls.Add(Me.picFeed3ClockTextColor)
        Me.GroupBox9.Controls.Add(Me.optFeed3ClockLowerRight)
        Me.GroupBox9.Controls.Add(Me.optFeed3ClockLowerLeft)
        Me.GroupBox9.Controls.Add(Me.optFeed3ClockUpperRight)
        Me.GroupBox9.Controls.Add(Me.optFeed3ClockUpperLeft)
        Me.GroupBox9.Controls.Add(Me.optFeed3ClockNone)
        Me.GroupBox9.Location = New System.Drawing.Point(208, 100)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(182, 153)
        Me.GroupBox9.TabIndex = 34
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Clock display"
        '
        'cboFeed3ClockSize
        '
        Me.cboFeed3ClockSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeed3ClockSize.FormattingEnabled = True
        Me.cboFeed3ClockSize.Items.AddRange(New Object() {"Smallest", "Small", "Medium", "Large"})
        Me.cboFeed3ClockSize.Location = New System.Drawing.Point(57, 93)
        Me.cboFeed3ClockSize.Name = "cboFeed3ClockSize"
        Me.cboFeed3ClockSize.Size = New System.Drawing.Size(96, 21)
        Me.cboFeed3ClockSize.TabIndex = 14
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(23, 96)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(30, 13)
        Me.Label49.TabIndex = 13
        Me.Label49.Text = "Size:"
        '
        'cmdFeed3ClockBackColor
        '
        Me.cmdFeed3ClockBackColor.Location = New System.Drawing.Point(94, 125)
        Me.cmdFeed3ClockBackColor.Name = "cmdFeed3ClockBackColor"
        Me.cmdFeed3ClockBackColor.Size = New System.Drawing.Size(67, 21)
        Me.cmdFeed3ClockBackColor.TabIndex = 12
        Me.cmdFeed3ClockBackColor.Text = "Back color"
        Me.cmdFeed3ClockBackColor.UseVisualStyleBackColor = True
        '
        'cmdFeed3ClockTextColor
        '
        Me.cmdFeed3ClockTextColor.Location = New System.Drawing.Point(3, 125)
        Me.cmdFeed3ClockTextColor.Name = "cmdFeed3ClockTextColor"
        Me.cmdFeed3ClockTextColor.Size = New System.Drawing.Size(67, 21)
        Me.cmdFeed3ClockTextColor.TabIndex = 11
        Me.cmdFeed3ClockTextColor.Text = "Text color"
        Me.cmdFeed3ClockTextColor.UseVisualStyleBackColor = True
        '
        'picFeed3ClockBackColor
        '
        Me.picFeed3ClockBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed3ClockBackColor.Location = New System.Drawing.Point(161, 126)
        Me.picFeed3ClockBackColor.Name = "picFeed3ClockBackColor"
        Me.picFeed3ClockBackColor.Size = New System.Drawing.Size(17, 19)
        Me.picFeed3ClockBackColor.TabIndex = 6
        Me.picFeed3ClockBackColor.TabStop = False
        '
        'picFeed3ClockTextColor
        '
        Me.picFeed3ClockTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed3ClockTextColor.Location = New System.Drawing.Point(70, 126)
        Me.picFeed3ClockTextColor.Name = "picFeed3ClockTextColor"
        Me.picFeed3ClockTextColor.Size = New System.Drawing.Size(17, 19)
        Me.picFeed3ClockTextColor.TabIndex = 5
        Me.picFeed3ClockTextColor.TabStop = False
        '
        'optFeed3ClockLowerRight
        '
        Me.optFeed3ClockLowerRight.AutoSize = True
        Me.optFeed3ClockLowerRight.Location = New System.Drawing.Point(83, 65)
        Me.optFeed3ClockLowerRight.Name = "optFeed3ClockLowerRight"
        Me.optFeed3ClockLowerRight.Size = New System.Drawing.Size(77, 17)
        Me.optFeed3ClockLowerRight.TabIndex = 4
        Me.optFeed3ClockLowerRight.TabStop = True
        Me.optFeed3ClockLowerRight.Text = "Lower right"
        Me.optFeed3ClockLowerRight.UseVisualStyleBackColor = True
        '
        'optFeed3ClockLowerLeft
        '
        Me.optFeed3ClockLowerLeft.AutoSize = True
        Me.optFeed3ClockLowerLeft.Location = New System.Drawing.Point(6, 65)
        Me.optFeed3ClockLowerLeft.Name = "optFeed3ClockLowerLeft"
        Me.optFeed3ClockLowerLeft.Size = New System.Drawing.Size(71, 17)
        Me.optFeed3ClockLowerLeft.TabIndex = 3
        Me.optFeed3ClockLowerLeft.TabStop = True
        Me.optFeed3ClockLowerLeft.Text = "Lower left"
        Me.optFeed3ClockLowerLeft.UseVisualStyleBackColor = True
        '
        'optFeed3ClockUpperRight
        '
        Me.optFeed3ClockUpperRight.AutoSize = True
        Me.optFeed3ClockUpperRight.Location = New System.Drawing.Point(83, 45)
        Me.optFeed3ClockUpperRight.Name = "optFeed3ClockUpperRight"
        Me.optFeed3ClockUpperRight.Size = New System.Drawing.Size(77, 17)
        Me.optFeed3ClockUpperRight.TabIndex = 2
        Me.optFeed3ClockUpperRight.TabStop = True
        Me.optFeed3ClockUpperRight.Text = "Upper right"
        Me.optFeed3ClockUpperRight.UseVisualStyleBackColor = True
        '
        'optFeed3ClockUpperLeft
        '
        Me.optFeed3ClockUpperLeft.AutoSize = True
        Me.optFeed3ClockUpperLeft.Location = New System.Drawing.Point(6, 45)
        Me.optFeed3ClockUpperLeft.Name = "optFeed3ClockUpperLeft"
        Me.optFeed3ClockUpperLeft.Size = New System.Drawing.Size(71, 17)
        Me.optFeed3ClockUpperLeft.TabIndex = 1
        Me.optFeed3ClockUpperLeft.TabStop = True
        Me.optFeed3ClockUpperLeft.Text = "Upper left"
        Me.optFeed3ClockUpperLeft.UseVisualStyleBackColor = True
        '
        'optFeed3ClockNone
        '
        Me.optFeed3ClockNone.AutoSize = True
        Me.optFeed3ClockNone.Location = New System.Drawing.Point(6, 24)
        Me.optFeed3ClockNone.Name = "optFeed3ClockNone"
        Me.optFeed3ClockNone.Size = New System.Drawing.Size(51, 17)
        Me.optFeed3ClockNone.TabIndex = 0
        Me.optFeed3ClockNone.TabStop = True
        Me.optFeed3ClockNone.Text = "None"
        Me.optFeed3ClockNone.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(6, 221)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(96, 13)
        Me.Label40.TabIndex = 30
        Me.Label40.Text = "Default text region:"
        '
        'cboFeed3DefaultRegion
        '
        Me.cboFeed3DefaultRegion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFeed3DefaultRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeed3DefaultRegion.FormattingEnabled = True
        Me.cboFeed3DefaultRegion.Items.AddRange(New Object() {"Whole screen", "Top ninety percent", "Bottom ninety percent", "Center ninety percent", "Left ninety percent", "Right ninety percent", "Left center ninety percent", "Right center ninety percent", "Top left ninety percent", "Bottom left ninety percent", "Top right ninety percent", "Bottom right ninety percent", "Middle ninety percent", "Middle center ninety percent", "Top three quarters", "Bottom three quarters", "Center three quarters", "Left three quarters", "Right three quarters", "Left center three quarters", "Right center three quarters", _
                                       "Middle three quarters", "Middle center three quarters", "Top left three quarters", "Bottom left three quarters", "Top right three quarters", "Bottom right three quarters", "Top two thirds", "Bottom two thirds", "Center two thirds", "Left two thirds", "Right two thirds", "Left Center two thirds", "Right center two thirds", "Middle two thirds", "Middle center two thirds", "Top left two thirds", "Bottom left two thirds", "Top right two thirds", "Bottom right two thirds", "Top half", "Bottom half", "Center half", _
                                       "Left half", "Right half", "Left center half", "Right center half", "Middle half", "Middle center half", "Top left half", "Bottom left half", "Top right half", "Bottom right half", "Top third", "Bottom third", "Center third", "Top quarter", "Bottom quarter", "Center quarter"})
        Me.cboFeed3DefaultRegion.Location = New System.Drawing.Point(6, 237)
        Me.cboFeed3DefaultRegion.Name = "cboFeed3DefaultRegion"
        Me.cboFeed3DefaultRegion.Size = New System.Drawing.Size(151, 21)
        Me.cboFeed3DefaultRegion.TabIndex = 22
        '
        'chkFeed3ShowNextPieceFirstLine
        '
        Me.chkFeed3ShowNextPieceFirstLine.AutoSize = True
        Me.chkFeed3ShowNextPieceFirstLine.Location = New System.Drawing.Point(222, 74)
        Me.chkFeed3ShowNextPieceFirstLine.Name = "chkFeed3ShowNextPieceFirstLine"
        Me.chkFeed3ShowNextPieceFirstLine.Size = New System.Drawing.Size(143, 17)
        Me.chkFeed3ShowNextPieceFirstLine.TabIndex = 21
        Me.chkFeed3ShowNextPieceFirstLine.Text = "Show next piece first line"
        Me.chkFeed3ShowNextPieceFirstLine.UseVisualStyleBackColor = True
        '
        'chkFeed3ShowNextPieceTitle
        '
        Me.chkFeed3ShowNextPieceTitle.AutoSize = True
        Me.chkFeed3ShowNextPieceTitle.Location = New System.Drawing.Point(80, 17)
        Me.chkFeed3ShowNextPieceTitle.Name = "chkFeed3ShowNextPieceTitle"
        Me.chkFeed3ShowNextPieceTitle.Size = New System.Drawing.Size(134, 17)
        Me.chkFeed3ShowNextPieceTitle.TabIndex = 20
        Me.chkFeed3ShowNextPieceTitle.Text = "Show next piece name"
        Me.chkFeed3ShowNextPieceTitle.UseVisualStyleBackColor = True
        Me.chkFeed3ShowNextPieceTitle.Visible = False
        '
        'chkFeed3ShowHymnal
        '
        Me.chkFeed3ShowHymnal.AutoSize = True
        Me.chkFeed3ShowHymnal.Location = New System.Drawing.Point(222, 35)
        Me.chkFeed3ShowHymnal.Name = "chkFeed3ShowHymnal"
        Me.chkFeed3ShowHymnal.Size = New System.Drawing.Size(127, 17)
        Me.chkFeed3ShowHymnal.TabIndex = 19
        Me.chkFeed3ShowHymnal.Text = "Show hymnal number"
        Me.chkFeed3ShowHymnal.UseVisualStyleBackColor = True
        '
        'chkFeed3ShowKey
        '
        Me.chkFeed3ShowKey.AutoSize = True
        Me.chkFeed3ShowKey.Location = New System.Drawing.Point(222, 54)
        Me.chkFeed3ShowKey.Name = "chkFeed3ShowKey"
        Me.chkFeed3ShowKey.Size = New System.Drawing.Size(73, 17)
        Me.chkFeed3ShowKey.TabIndex = 18
        Me.chkFeed3ShowKey.Text = "Show key"
        Me.chkFeed3ShowKey.UseVisualStyleBackColor = True
        '
        'chkFeed3Transitions
        '
        Me.chkFeed3Transitions.AutoSize = True
        Me.chkFeed3Transitions.Location = New System.Drawing.Point(6, 196)
        Me.chkFeed3Transitions.Name = "chkFeed3Transitions"
        Me.chkFeed3Transitions.Size = New System.Drawing.Size(109, 17)
        Me.chkFeed3Transitions.TabIndex = 17
        Me.chkFeed3Transitions.Text = "Enable transitions"
        Me.chkFeed3Transitions.UseVisualStyleBackColor = True
        '
        'chkFeed3AltLang
        '
        Me.chkFeed3AltLang.AutoSize = True
        Me.chkFeed3AltLang.Location = New System.Drawing.Point(6, 112)
        Me.chkFeed3AltLang.Name = "chkFeed3AltLang"
        Me.chkFeed3AltLang.Size = New System.Drawing.Size(201, 17)
        Me.chkFeed3AltLang.TabIndex = 16
        Me.chkFeed3AltLang.Text = "Show alt language text when present"
        Me.chkFeed3AltLang.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 70)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 13)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Personalized feed name"
        '
        'txtFeed3UserName
        '
        Me.txtFeed3UserName.Location = New System.Drawing.Point(6, 86)
        Me.txtFeed3UserName.Name = "txtFeed3UserName"
        Me.txtFeed3UserName.Size = New System.Drawing.Size(161, 20)
        Me.txtFeed3UserName.TabIndex = 14
        '
        'chkFeed3NetworkRemoteMaster
        '
        Me.chkFeed3NetworkRemoteMaster.AutoSize = True
        Me.chkFeed3NetworkRemoteMaster.Location = New System.Drawing.Point(6, 176)
        Me.chkFeed3NetworkRemoteMaster.Name = "chkFeed3NetworkRemoteMaster"
        Me.chkFeed3NetworkRemoteMaster.Size = New System.Drawing.Size(198, 17)
        Me.chkFeed3NetworkRemoteMaster.TabIndex = 13
        Me.chkFeed3NetworkRemoteMaster.Text = "Enable network remote master mode"
        Me.chkFeed3NetworkRemoteMaster.UseVisualStyleBackColor = True
        '
        'chkFeed3Enabled
        '
        Me.chkFeed3Enabled.AutoSize = True
        Me.chkFeed3Enabled.Location = New System.Drawing.Point(6, 47)
        Me.chkFeed3Enabled.Name = "chkFeed3Enabled"
        Me.chkFeed3Enabled.Size = New System.Drawing.Size(91, 17)
        Me.chkFeed3Enabled.TabIndex = 5
        Me.chkFeed3Enabled.Text = "Feed enabled"
        Me.chkFeed3Enabled.UseVisualStyleBackColor = True
        '
        'chkFeed3Detected
        '
        Me.chkFeed3Detected.AutoSize = True
        Me.chkFeed3Detected.Enabled = False
        Me.chkFeed3Detected.Location = New System.Drawing.Point(6, 30)
        Me.chkFeed3Detected.Name = "chkFeed3Detected"
        Me.chkFeed3Detected.Size = New System.Drawing.Size(95, 17)
        Me.chkFeed3Detected.TabIndex = 4
        Me.chkFeed3Detected.Text = "Feed detected"
        Me.chkFeed3Detected.UseVisualStyleBackColor = True
        '
        'lblFeed3
        '
        Me.lblFeed3.AutoSize = True
        Me.lblFeed3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeed3.Location = New System.Drawing.Point(2, 4)
        Me.lblFeed3.Name = "lblFeed3"
        Me.lblFeed3.Size = New System.Drawing.Size(179, 13)
        Me.lblFeed3.TabIndex = 1
        Me.lblFeed3.Text = "Settings for feed 3 on monitor:"
        Me.lblFeed3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabPageFeed4
        '
        Me.TabPageFeed4.Controls.Add(Me.txtFeed4UserOverrideMonNumber)
        Me.TabPageFeed4.Controls.Add(Me.chkFeed4AutoRemoveSpaces)
        Me.TabPageFeed4.Controls.Add(Me.chkFeed4ShowChords)
        Me.TabPageFeed4.Controls.Add(Me.cmdFeed4LiveVideoSettings)
        Me.TabPageFeed4.Controls.Add(Me.cmdFeed4TextMargins)
        Me.TabPageFeed4.Controls.Add(Me.GroupBox10)
        Me.TabPageFeed4.Controls.Add(Me.Label39)
        Me.TabPageFeed4.Controls.Add(Me.cboFeed4DefaultRegion)
        Me.TabPageFeed4.Controls.Add(Me.chkFeed4ShowNextPieceFirstLine)
        Me.TabPageFeed4.Controls.Add(Me.chkFeed4ShowNextPieceTitle)
        Me.TabPageFeed4.Controls.Add(Me.chkFeed4ShowHymnal)
        Me.TabPageFeed4.Controls.Add(Me.chkFeed4ShowKey)
        Me.TabPageFeed4.Controls.Add(Me.chkFeed4Transitions)
        Me.TabPageFeed4.Controls.Add(Me.chkFeed4AltLang)
        Me.TabPageFeed4.Controls.Add(Me.Label18)
        Me.TabPageFeed4.Controls.Add(Me.txtFeed4UserName)
        Me.TabPageFeed4.Controls.Add(Me.chkFeed4NetworkRemoteMaster)
        Me.TabPageFeed4.Controls.Add(Me.chkFeed4Enabled)
        Me.TabPageFeed4.Controls.Add(Me.chkFeed4Detected)
        Me.TabPageFeed4.Controls.Add(Me.lblFeed4)
        Me.TabPageFeed4.Location = New System.Drawing.Point(4, 22)
        Me.TabPageFeed4.Name = "TabPageFeed4"
        Me.TabPageFeed4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFeed4.Size = New System.Drawing.Size(397, 294)
        Me.TabPageFeed4.TabIndex = 3
        Me.TabPageFeed4.Text = "Feed4"
        Me.TabPageFeed4.UseVisualStyleBackColor = True
        '
        'chkFeed4AutoRemoveSpaces
        '
        Me.chkFeed4AutoRemoveSpaces.AutoSize = True
        Me.chkFeed4AutoRemoveSpaces.Location = New System.Drawing.Point(6, 152)
        Me.chkFeed4AutoRemoveSpaces.Name = "chkFeed4AutoRemoveSpaces"
        Me.chkFeed4AutoRemoveSpaces.Size = New System.Drawing.Size(149, 17)
        Me.chkFeed4AutoRemoveSpaces.TabIndex = 39
        Me.chkFeed4AutoRemoveSpaces.Text = "Auto-remove extra spaces"
        Me.chkFeed4AutoRemoveSpaces.UseVisualStyleBackColor = True
        '
        'chkFeed4ShowChords
        '
        Me.chkFeed4ShowChords.AutoSize = True
        Me.chkFeed4ShowChords.Location = New System.Drawing.Point(6, 132)
        Me.chkFeed4ShowChords.Name = "chkFeed4ShowChords"
        Me.chkFeed4ShowChords.Size = New System.Drawing.Size(155, 17)
        Me.chkFeed4ShowChords.TabIndex = 38
        Me.chkFeed4ShowChords.Text = "Show chords when present"
        Me.chkFeed4ShowChords.UseVisualStyleBackColor = True
        '
        'cmdFeed4LiveVideoSettings
        '
        Me.cmdFeed4LiveVideoSettings.Location = New System.Drawing.Point(208, 263)
        Me.cmdFeed4LiveVideoSettings.Name = "cmdFeed4LiveVideoSettings"
        Me.cmdFeed4LiveVideoSettings.Size = New System.Drawing.Size(180, 23)
        Me.cmdFeed4LiveVideoSettings.TabIndex = 37
        Me.cmdFeed4LiveVideoSettings.Text = "Feed4 Live video settings..."
        Me.cmdFeed4LiveVideoSettings.UseVisualStyleBackColor = True
        '
        'cmdFeed4TextMargins
        '
        Me.cmdFeed4TextMargins.Location = New System.Drawing.Point(6, 265)
        Me.cmdFeed4TextMargins.Name = "cmdFeed4TextMargins"
        Me.cmdFeed4TextMargins.Size = New System.Drawing.Size(152, 21)
        Me.cmdFeed4TextMargins.TabIndex = 35
        Me.cmdFeed4TextMargins.Text = "Text margins..."
        Me.cmdFeed4TextMargins.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.cboFeed4ClockSize)
        Me.GroupBox10.Controls.Add(Me.Label50)
        Me.GroupBox10.Controls.Add(Me.cmdFeed4ClockBackColor)
        Me.GroupBox10.Controls.Add(Me.cmdFeed4ClockTextColor)
        Me.GroupBox10.Controls.Add(Me.picFeed4ClockBackColor)
        Me.GroupBox10.Controls.Add(Me.picFeed4ClockTextColor)
        Me.GroupBox10.Controls.Add(Me.optFeed4ClockLowerRight)
        Me.GroupBox10.Controls.Add(Me.optFeed4ClockLowerLeft)
        Me.GroupBox10.Controls.Add(Me.optFeed4ClockUpperRight)
        Me.GroupBox10.Controls.Add(Me.optFeed4ClockUpperLeft)
        Me.GroupBox10.Controls.Add(Me.optFeed4ClockNone)
        Me.GroupBox10.Location = New System.Drawing.Point(208, 100)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(182, 153)
        Me.GroupBox10.TabIndex = 34
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Clock display"
        '
        'cboFeed4ClockSize
        '
        Me.cboFeed4ClockSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeed4ClockSize.FormattingEnabled = True
        Me.cboFeed4ClockSize.Items.AddRange(New Object() {"Smallest", "Small", "Medium", "Large"})
        Me.cboFeed4ClockSize.Location = New System.Drawing.Point(57, 93)
        Me.cboFeed4ClockSize.Name = "cboFeed4ClockSize"
        Me.cboFeed4ClockSize.Size = New System.Drawing.Size(96, 21)
        Me.cboFeed4ClockSize.TabIndex = 15
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(23, 96)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(30, 13)
        Me.Label50.TabIndex = 14
        Me.Label50.Text = "Size:"
        '
        'cmdFeed4ClockBackColor
        '
        Me.cmdFeed4ClockBackColor.Location = New System.Drawing.Point(94, 125)
        Me.cmdFeed4ClockBackColor.Name = "cmdFeed4ClockBackColor"
        Me.cmdFeed4ClockBackColor.Size = New System.Drawing.Size(67, 21)
        Me.cmdFeed4ClockBackColor.TabIndex = 13
        Me.cmdFeed4ClockBackColor.Text = "Back color"
        Me.cmdFeed4ClockBackColor.UseVisualStyleBackColor = True
        '
        'cmdFeed4ClockTextColor
        '
        Me.cmdFeed4ClockTextColor.Location = New System.Drawing.Point(3, 125)
        Me.cmdFeed4ClockTextColor.Name = "cmdFeed4ClockTextColor"
        Me.cmdFeed4ClockTextColor.Size = New System.Drawing.Size(67, 21)
        Me.cmdFeed4ClockTextColor.TabIndex = 12
        Me.cmdFeed4ClockTextColor.Text = "Text color"
        Me.cmdFeed4ClockTextColor.UseVisualStyleBackColor = True
        '
        'picFeed4ClockBackColor
        '
        Me.picFeed4ClockBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed4ClockBackColor.Location = New System.Drawing.Point(161, 126)
        Me.picFeed4ClockBackColor.Name = "picFeed4ClockBackColor"
        Me.picFeed4ClockBackColor.Size = New System.Drawing.Size(17, 19)
        Me.picFeed4ClockBackColor.TabIndex = 6
        Me.picFeed4ClockBackColor.TabStop = False
    End Sub

End Class
