Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'picFeed4ClockTextColor
        '
        Me.picFeed4ClockTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed4ClockTextColor.Location = New System.Drawing.Point(70, 126)
        Me.picFeed4ClockTextColor.Name = "picFeed4ClockTextColor"
        Me.picFeed4ClockTextColor.Size = New System.Drawing.Size(17, 19)
        Me.picFeed4ClockTextColor.TabIndex = 5
        Me.picFeed4ClockTextColor.TabStop = False
        '
        'optFeed4ClockLowerRight
        '
        Me.optFeed4ClockLowerRight.AutoSize = True
        Me.optFeed4ClockLowerRight.Location = New System.Drawing.Point(83, 65)
        Me.optFeed4ClockLowerRight.Name = "optFeed4ClockLowerRight"
        Me.optFeed4ClockLowerRight.Size = New System.Drawing.Size(77, 17)
        Me.optFeed4ClockLowerRight.TabIndex = 4
        Me.optFeed4ClockLowerRight.TabStop = True
        Me.optFeed4ClockLowerRight.Text = "Lower right"
        Me.optFeed4ClockLowerRight.UseVisualStyleBackColor = True
        '
        'optFeed4ClockLowerLeft
        '
        Me.optFeed4ClockLowerLeft.AutoSize = True
        Me.optFeed4ClockLowerLeft.Location = New System.Drawing.Point(6, 65)
        Me.optFeed4ClockLowerLeft.Name = "optFeed4ClockLowerLeft"
        Me.optFeed4ClockLowerLeft.Size = New System.Drawing.Size(71, 17)
        Me.optFeed4ClockLowerLeft.TabIndex = 3
        Me.optFeed4ClockLowerLeft.TabStop = True
        Me.optFeed4ClockLowerLeft.Text = "Lower left"
        Me.optFeed4ClockLowerLeft.UseVisualStyleBackColor = True
        '
        'optFeed4ClockUpperRight
        '
        Me.optFeed4ClockUpperRight.AutoSize = True
        Me.optFeed4ClockUpperRight.Location = New System.Drawing.Point(83, 45)
        Me.optFeed4ClockUpperRight.Name = "optFeed4ClockUpperRight"
        Me.optFeed4ClockUpperRight.Size = New System.Drawing.Size(77, 17)
        Me.optFeed4ClockUpperRight.TabIndex = 2
        Me.optFeed4ClockUpperRight.TabStop = True
        Me.optFeed4ClockUpperRight.Text = "Upper right"
        Me.optFeed4ClockUpperRight.UseVisualStyleBackColor = True
        '
        'optFeed4ClockUpperLeft
        '
        Me.optFeed4ClockUpperLeft.AutoSize = True
        Me.optFeed4ClockUpperLeft.Location = New System.Drawing.Point(6, 45)
        Me.optFeed4ClockUpperLeft.Name = "optFeed4ClockUpperLeft"
        Me.optFeed4ClockUpperLeft.Size = New System.Drawing.Size(71, 17)
        Me.optFeed4ClockUpperLeft.TabIndex = 1
        Me.optFeed4ClockUpperLeft.TabStop = True
        Me.optFeed4ClockUpperLeft.Text = "Upper left"
        Me.optFeed4ClockUpperLeft.UseVisualStyleBackColor = True
        '
        'optFeed4ClockNone
        '
        Me.optFeed4ClockNone.AutoSize = True
        Me.optFeed4ClockNone.Location = New System.Drawing.Point(6, 24)
        Me.optFeed4ClockNone.Name = "optFeed4ClockNone"
        Me.optFeed4ClockNone.Size = New System.Drawing.Size(51, 17)
        Me.optFeed4ClockNone.TabIndex = 0
        Me.optFeed4ClockNone.TabStop = True
        Me.optFeed4ClockNone.Text = "None"
        Me.optFeed4ClockNone.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 221)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(96, 13)
        Me.Label39.TabIndex = 30
        Me.Label39.Text = "Default text region:"
        '
        'cboFeed4DefaultRegion
        '
        Me.cboFeed4DefaultRegion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFeed4DefaultRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeed4DefaultRegion.FormattingEnabled = True
        Me.cboFeed4DefaultRegion.Items.AddRange(New Object() {"Whole screen", "Top ninety percent", "Bottom ninety percent", "Center ninety percent", "Left ninety percent", "Right ninety percent", "Left center ninety percent", "Right center ninety percent", "Top left ninety percent", "Bottom left ninety percent", "Top right ninety percent", "Bottom right ninety percent", "Middle ninety percent", "Middle center ninety percent", "Top three quarters", "Bottom three quarters", "Center three quarters", "Left three quarters", "Right three quarters", "Left center three quarters", "Right center three quarters", "Middle three quarters", "Middle center three quarters", "Top left three quarters", "Bottom left three quarters", "Top right three quarters", "Bottom right three quarters", "Top two thirds", "Bottom two thirds", "Center two thirds", "Left two thirds", "Right two thirds", "Left Center two thirds", "Right center two thirds", "Middle two thirds", "Middle center two thirds", "Top left two thirds", "Bottom left two thirds", "Top right two thirds", "Bottom right two thirds", "Top half", "Bottom half", "Center half", "Left half", "Right half", "Left center half", "Right center half", "Middle half", "Middle center half", "Top left half", "Bottom left half", "Top right half", "Bottom right half", "Top third", "Bottom third", "Center third", "Top quarter", "Bottom quarter", "Center quarter"})
        Me.cboFeed4DefaultRegion.Location = New System.Drawing.Point(6, 237)
        Me.cboFeed4DefaultRegion.Name = "cboFeed4DefaultRegion"
        Me.cboFeed4DefaultRegion.Size = New System.Drawing.Size(151, 21)
        Me.cboFeed4DefaultRegion.TabIndex = 25
        '
        'chkFeed4ShowNextPieceFirstLine
        '
        Me.chkFeed4ShowNextPieceFirstLine.AutoSize = True
        Me.chkFeed4ShowNextPieceFirstLine.Location = New System.Drawing.Point(222, 74)
        Me.chkFeed4ShowNextPieceFirstLine.Name = "chkFeed4ShowNextPieceFirstLine"
        Me.chkFeed4ShowNextPieceFirstLine.Size = New System.Drawing.Size(143, 17)
        Me.chkFeed4ShowNextPieceFirstLine.TabIndex = 24
        Me.chkFeed4ShowNextPieceFirstLine.Text = "Show next piece first line"
        Me.chkFeed4ShowNextPieceFirstLine.UseVisualStyleBackColor = True
        '
        'chkFeed4ShowNextPieceTitle
        '
        Me.chkFeed4ShowNextPieceTitle.AutoSize = True
        Me.chkFeed4ShowNextPieceTitle.Location = New System.Drawing.Point(73, 15)
        Me.chkFeed4ShowNextPieceTitle.Name = "chkFeed4ShowNextPieceTitle"
        Me.chkFeed4ShowNextPieceTitle.Size = New System.Drawing.Size(134, 17)
        Me.chkFeed4ShowNextPieceTitle.TabIndex = 23
        Me.chkFeed4ShowNextPieceTitle.Text = "Show next piece name"
        Me.chkFeed4ShowNextPieceTitle.UseVisualStyleBackColor = True
        Me.chkFeed4ShowNextPieceTitle.Visible = False
        '
        'chkFeed4ShowHymnal
        '
        Me.chkFeed4ShowHymnal.AutoSize = True
        Me.chkFeed4ShowHymnal.Location = New System.Drawing.Point(222, 35)
        Me.chkFeed4ShowHymnal.Name = "chkFeed4ShowHymnal"
        Me.chkFeed4ShowHymnal.Size = New System.Drawing.Size(127, 17)
        Me.chkFeed4ShowHymnal.TabIndex = 22
        Me.chkFeed4ShowHymnal.Text = "Show hymnal number"
        Me.chkFeed4ShowHymnal.UseVisualStyleBackColor = True
        '
        'chkFeed4ShowKey
        '
        Me.chkFeed4ShowKey.AutoSize = True
        Me.chkFeed4ShowKey.Location = New System.Drawing.Point(222, 54)
        Me.chkFeed4ShowKey.Name = "chkFeed4ShowKey"
        Me.chkFeed4ShowKey.Size = New System.Drawing.Size(73, 17)
        Me.chkFeed4ShowKey.TabIndex = 21
        Me.chkFeed4ShowKey.Text = "Show key"
        Me.chkFeed4ShowKey.UseVisualStyleBackColor = True
        '
        'chkFeed4Transitions
        '
        Me.chkFeed4Transitions.AutoSize = True
        Me.chkFeed4Transitions.Location = New System.Drawing.Point(6, 196)
        Me.chkFeed4Transitions.Name = "chkFeed4Transitions"
        Me.chkFeed4Transitions.Size = New System.Drawing.Size(109, 17)
        Me.chkFeed4Transitions.TabIndex = 20
        Me.chkFeed4Transitions.Text = "Enable transitions"
        Me.chkFeed4Transitions.UseVisualStyleBackColor = True
        '
        'chkFeed4AltLang
        '
        Me.chkFeed4AltLang.AutoSize = True
        Me.chkFeed4AltLang.Location = New System.Drawing.Point(6, 112)
        Me.chkFeed4AltLang.Name = "chkFeed4AltLang"
        Me.chkFeed4AltLang.Size = New System.Drawing.Size(201, 17)
        Me.chkFeed4AltLang.TabIndex = 19
        Me.chkFeed4AltLang.Text = "Show alt language text when present"
        Me.chkFeed4AltLang.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 70)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 13)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Personalized feed name"
        '
        'txtFeed4UserName
        '
        Me.txtFeed4UserName.Location = New System.Drawing.Point(6, 86)
        Me.txtFeed4UserName.Name = "txtFeed4UserName"
        Me.txtFeed4UserName.Size = New System.Drawing.Size(161, 20)
        Me.txtFeed4UserName.TabIndex = 17
        '
        'chkFeed4NetworkRemoteMaster
        '
        Me.chkFeed4NetworkRemoteMaster.AutoSize = True
        Me.chkFeed4NetworkRemoteMaster.Location = New System.Drawing.Point(6, 176)
        Me.chkFeed4NetworkRemoteMaster.Name = "chkFeed4NetworkRemoteMaster"
        Me.chkFeed4NetworkRemoteMaster.Size = New System.Drawing.Size(198, 17)
        Me.chkFeed4NetworkRemoteMaster.TabIndex = 16
        Me.chkFeed4NetworkRemoteMaster.Text = "Enable network remote master mode"
        Me.chkFeed4NetworkRemoteMaster.UseVisualStyleBackColor = True
        '
        'chkFeed4Enabled
        '
        Me.chkFeed4Enabled.AutoSize = True
        Me.chkFeed4Enabled.Location = New System.Drawing.Point(6, 47)
        Me.chkFeed4Enabled.Name = "chkFeed4Enabled"
        Me.chkFeed4Enabled.Size = New System.Drawing.Size(91, 17)
        Me.chkFeed4Enabled.TabIndex = 5
        Me.chkFeed4Enabled.Text = "Feed enabled"
        Me.chkFeed4Enabled.UseVisualStyleBackColor = True
        '
        'chkFeed4Detected
        '
        Me.chkFeed4Detected.AutoSize = True
        Me.chkFeed4Detected.Enabled = False
        Me.chkFeed4Detected.Location = New System.Drawing.Point(6, 30)
        Me.chkFeed4Detected.Name = "chkFeed4Detected"
        Me.chkFeed4Detected.Size = New System.Drawing.Size(95, 17)
        Me.chkFeed4Detected.TabIndex = 4
        Me.chkFeed4Detected.Text = "Feed detected"
        Me.chkFeed4Detected.UseVisualStyleBackColor = True
        '
        'lblFeed4
        '
        Me.lblFeed4.AutoSize = True
        Me.lblFeed4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeed4.Location = New System.Drawing.Point(2, 4)
        Me.lblFeed4.Name = "lblFeed4"
        Me.lblFeed4.Size = New System.Drawing.Size(179, 13)
        Me.lblFeed4.TabIndex = 1
        Me.lblFeed4.Text = "Settings for feed 4 on monitor:"
        Me.lblFeed4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabPageFeed5
        '
        Me.TabPageFeed5.Controls.Add(Me.txtFeed5UserOverrideMonNumber)
        Me.TabPageFeed5.Controls.Add(Me.chkFeed5AutoRemoveSpaces)
        Me.TabPageFeed5.Controls.Add(Me.chkFeed5ShowChords)
        Me.TabPageFeed5.Controls.Add(Me.cmdFeed5LiveVideoSettings)
        Me.TabPageFeed5.Controls.Add(Me.cmdFeed5TextMargins)
        Me.TabPageFeed5.Controls.Add(Me.GroupBox11)
        Me.TabPageFeed5.Controls.Add(Me.Label38)
        Me.TabPageFeed5.Controls.Add(Me.cboFeed5DefaultRegion)
        Me.TabPageFeed5.Controls.Add(Me.chkFeed5ShowNextPieceFirstLine)
        Me.TabPageFeed5.Controls.Add(Me.chkFeed5ShowNextPieceTitle)
        Me.TabPageFeed5.Controls.Add(Me.chkFeed5ShowHymnal)
        Me.TabPageFeed5.Controls.Add(Me.chkFeed5ShowKey)
        Me.TabPageFeed5.Controls.Add(Me.chkFeed5Transitions)
        Me.TabPageFeed5.Controls.Add(Me.chkFeed5AltLang)
        Me.TabPageFeed5.Controls.Add(Me.Label19)
        Me.TabPageFeed5.Controls.Add(Me.txtFeed5UserName)
        Me.TabPageFeed5.Controls.Add(Me.chkFeed5NetworkRemoteMaster)
        Me.TabPageFeed5.Controls.Add(Me.chkFeed5Enabled)
        Me.TabPageFeed5.Controls.Add(Me.chkFeed5Detected)
        Me.TabPageFeed5.Controls.Add(Me.lblFeed5)
        Me.TabPageFeed5.Location = New System.Drawing.Point(4, 22)
        Me.TabPageFeed5.Name = "TabPageFeed5"
        Me.TabPageFeed5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFeed5.Size = New System.Drawing.Size(397, 294)
        Me.TabPageFeed5.TabIndex = 4
        Me.TabPageFeed5.Text = "Feed5"
        Me.TabPageFeed5.UseVisualStyleBackColor = True
        '
        'chkFeed5AutoRemoveSpaces
        '
        Me.chkFeed5AutoRemoveSpaces.AutoSize = True
        Me.chkFeed5AutoRemoveSpaces.Location = New System.Drawing.Point(6, 152)
        Me.chkFeed5AutoRemoveSpaces.Name = "chkFeed5AutoRemoveSpaces"
        Me.chkFeed5AutoRemoveSpaces.Size = New System.Drawing.Size(149, 17)
        Me.chkFeed5AutoRemoveSpaces.TabIndex = 39
        Me.chkFeed5AutoRemoveSpaces.Text = "Auto-remove extra spaces"
        Me.chkFeed5AutoRemoveSpaces.UseVisualStyleBackColor = True
        '
        'chkFeed5ShowChords
        '
        Me.chkFeed5ShowChords.AutoSize = True
        Me.chkFeed5ShowChords.Location = New System.Drawing.Point(6, 132)
        Me.chkFeed5ShowChords.Name = "chkFeed5ShowChords"
        Me.chkFeed5ShowChords.Size = New System.Drawing.Size(155, 17)
        Me.chkFeed5ShowChords.TabIndex = 38
        Me.chkFeed5ShowChords.Text = "Show chords when present"
        Me.chkFeed5ShowChords.UseVisualStyleBackColor = True
        '
        'cmdFeed5LiveVideoSettings
        '
        Me.cmdFeed5LiveVideoSettings.Location = New System.Drawing.Point(208, 263)
        Me.cmdFeed5LiveVideoSettings.Name = "cmdFeed5LiveVideoSettings"
        Me.cmdFeed5LiveVideoSettings.Size = New System.Drawing.Size(180, 23)
        Me.cmdFeed5LiveVideoSettings.TabIndex = 37
        Me.cmdFeed5LiveVideoSettings.Text = "Feed5 Live video settings..."
        Me.cmdFeed5LiveVideoSettings.UseVisualStyleBackColor = True
        '
        'cmdFeed5TextMargins
        '
        Me.cmdFeed5TextMargins.Location = New System.Drawing.Point(6, 265)
        Me.cmdFeed5TextMargins.Name = "cmdFeed5TextMargins"
        Me.cmdFeed5TextMargins.Size = New System.Drawing.Size(152, 21)
        Me.cmdFeed5TextMargins.TabIndex = 35
        Me.cmdFeed5TextMargins.Text = "Text margins..."
        Me.cmdFeed5TextMargins.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.cboFeed5ClockSize)
        Me.GroupBox11.Controls.Add(Me.Label51)
        Me.GroupBox11.Controls.Add(Me.cmdFeed5ClockTextColor)
        Me.GroupBox11.Controls.Add(Me.cmdFeed5ClockBackColor)
        Me.GroupBox11.Controls.Add(Me.picFeed5ClockBackColor)
        Me.GroupBox11.Controls.Add(Me.picFeed5ClockTextColor)
        Me.GroupBox11.Controls.Add(Me.optFeed5ClockLowerRight)
        Me.GroupBox11.Controls.Add(Me.optFeed5ClockLowerLeft)
        Me.GroupBox11.Controls.Add(Me.optFeed5ClockUpperRight)
        Me.GroupBox11.Controls.Add(Me.optFeed5ClockUpperLeft)
        Me.GroupBox11.Controls.Add(Me.optFeed5ClockNone)
        Me.GroupBox11.Location = New System.Drawing.Point(208, 100)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(182, 153)
        Me.GroupBox11.TabIndex = 34
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Clock display"
        '
        'cboFeed5ClockSize
        '
        Me.cboFeed5ClockSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeed5ClockSize.FormattingEnabled = True
        Me.cboFeed5ClockSize.Items.AddRange(New Object() {"Smallest", "Small", "Medium", "Large"})
        Me.cboFeed5ClockSize.Location = New System.Drawing.Point(57, 93)
        Me.cboFeed5ClockSize.Name = "cboFeed5ClockSize"
        Me.cboFeed5ClockSize.Size = New System.Drawing.Size(96, 21)
        Me.cboFeed5ClockSize.TabIndex = 16
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(23, 96)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(30, 13)
        Me.Label51.TabIndex = 15
        Me.Label51.Text = "Size:"
        '
        'cmdFeed5ClockTextColor
        '
        Me.cmdFeed5ClockTextColor.Location = New System.Drawing.Point(3, 125)
        Me.cmdFeed5ClockTextColor.Name = "cmdFeed5ClockTextColor"
        Me.cmdFeed5ClockTextColor.Size = New System.Drawing.Size(67, 21)
        Me.cmdFeed5ClockTextColor.TabIndex = 14
        Me.cmdFeed5ClockTextColor.Text = "Text color"
        Me.cmdFeed5ClockTextColor.UseVisualStyleBackColor = True
        '
        'cmdFeed5ClockBackColor
        '
        Me.cmdFeed5ClockBackColor.Location = New System.Drawing.Point(94, 125)
        Me.cmdFeed5ClockBackColor.Name = "cmdFeed5ClockBackColor"
        Me.cmdFeed5ClockBackColor.Size = New System.Drawing.Size(67, 21)
        Me.cmdFeed5ClockBackColor.TabIndex = 13
        Me.cmdFeed5ClockBackColor.Text = "Back color"
        Me.cmdFeed5ClockBackColor.UseVisualStyleBackColor = True
        '
        'picFeed5ClockBackColor
        '
        Me.picFeed5ClockBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed5ClockBackColor.Location = New System.Drawing.Point(161, 126)
        Me.picFeed5ClockBackColor.Name = "picFeed5ClockBackColor"
        Me.picFeed5ClockBackColor.Size = New System.Drawing.Size(17, 19)
        Me.picFeed5ClockBackColor.TabIndex = 6
        Me.picFeed5ClockBackColor.TabStop = False
        '
        'picFeed5ClockTextColor
        '
        Me.picFeed5ClockTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed5ClockTextColor.Location = New System.Drawing.Point(70, 126)
        Me.picFeed5ClockTextColor.Name = "picFeed5ClockTextColor"
        Me.picFeed5ClockTextColor.Size = New System.Drawing.Size(17, 19)
        Me.picFeed5ClockTextColor.TabIndex = 5
        Me.picFeed5ClockTextColor.TabStop = False
        '
        'optFeed5ClockLowerRight
        '
        Me.optFeed5ClockLowerRight.AutoSize = True
        Me.optFeed5ClockLowerRight.Location = New System.Drawing.Point(83, 65)
        Me.optFeed5ClockLowerRight.Name = "optFeed5ClockLowerRight"
        Me.optFeed5ClockLowerRight.Size = New System.Drawing.Size(77, 17)
        Me.optFeed5ClockLowerRight.TabIndex = 4
        Me.optFeed5ClockLowerRight.TabStop = True
        Me.optFeed5ClockLowerRight.Text = "Lower right"
        Me.optFeed5ClockLowerRight.UseVisualStyleBackColor = True
        '
        'optFeed5ClockLowerLeft
        '
        Me.optFeed5ClockLowerLeft.AutoSize = True
        Me.optFeed5ClockLowerLeft.Location = New System.Drawing.Point(6, 65)
        Me.optFeed5ClockLowerLeft.Name = "optFeed5ClockLowerLeft"
        Me.optFeed5ClockLowerLeft.Size = New System.Drawing.Size(71, 17)
        Me.optFeed5ClockLowerLeft.TabIndex = 3
        Me.optFeed5ClockLowerLeft.TabStop = True
        Me.optFeed5ClockLowerLeft.Text = "Lower left"
        Me.optFeed5ClockLowerLeft.UseVisualStyleBackColor = True
        '
        'optFeed5ClockUpperRight
        '
        Me.optFeed5ClockUpperRight.AutoSize = True
        Me.optFeed5ClockUpperRight.Location = New System.Drawing.Point(83, 45)
        Me.optFeed5ClockUpperRight.Name = "optFeed5ClockUpperRight"
        Me.optFeed5ClockUpperRight.Size = New System.Drawing.Size(77, 17)
        Me.optFeed5ClockUpperRight.TabIndex = 2
        Me.optFeed5ClockUpperRight.TabStop = True
        Me.optFeed5ClockUpperRight.Text = "Upper right"
        Me.optFeed5ClockUpperRight.UseVisualStyleBackColor = True
        '
        'optFeed5ClockUpperLeft
        '
        Me.optFeed5ClockUpperLeft.AutoSize = True
        Me.optFeed5ClockUpperLeft.Location = New System.Drawing.Point(6, 45)
        Me.optFeed5ClockUpperLeft.Name = "optFeed5ClockUpperLeft"
        Me.optFeed5ClockUpperLeft.Size = New System.Drawing.Size(71, 17)
        Me.optFeed5ClockUpperLeft.TabIndex = 1
        Me.optFeed5ClockUpperLeft.TabStop = True
        Me.optFeed5ClockUpperLeft.Text = "Upper left"
        Me.optFeed5ClockUpperLeft.UseVisualStyleBackColor = True
        '
        'optFeed5ClockNone
        '
        Me.optFeed5ClockNone.AutoSize = True
        Me.optFeed5ClockNone.Location = New System.Drawing.Point(6, 24)
        Me.optFeed5ClockNone.Name = "optFeed5ClockNone"
        Me.optFeed5ClockNone.Size = New System.Drawing.Size(51, 17)
        Me.optFeed5ClockNone.TabIndex = 0
        Me.optFeed5ClockNone.TabStop = True
        Me.optFeed5ClockNone.Text = "None"
        Me.optFeed5ClockNone.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 221)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(96, 13)
        Me.Label38.TabIndex = 29
        Me.Label38.Text = "Default text region:"
        '
        'cboFeed5DefaultRegion
        '
        Me.cboFeed5DefaultRegion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFeed5DefaultRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeed5DefaultRegion.FormattingEnabled = True
        Me.cboFeed5DefaultRegion.Items.AddRange(New Object() {"Whole screen", "Top ninety percent", "Bottom ninety percent", "Center ninety percent", "Left ninety percent", "Right ninety percent", "Left center ninety percent", "Right center ninety percent", "Top left ninety percent", "Bottom left ninety percent", "Top right ninety percent", "Bottom right ninety percent", "Middle ninety percent", "Middle center ninety percent", "Top three quarters", "Bottom three quarters", "Center three quarters", "Left three quarters", "Right three quarters", "Left center three quarters", "Right center three quarters", "Middle three quarters", "Middle center three quarters", "Top left three quarters", "Bottom left three quarters", "Top right three quarters", "Bottom right three quarters", "Top two thirds", "Bottom two thirds", "Center two thirds", "Left two thirds", "Right two thirds", "Left Center two thirds", "Right center two thirds", "Middle two thirds", "Middle center two thirds", "Top left two thirds", "Bottom left two thirds", "Top right two thirds", "Bottom right two thirds", "Top half", "Bottom half", "Center half", "Left half", "Right half", "Left center half", "Right center half", "Middle half", "Middle center half", "Top left half", "Bottom left half", "Top right half", "Bottom right half", "Top third", "Bottom third", "Center third", "Top quarter", "Bottom quarter", "Center quarter"})
        Me.cboFeed5DefaultRegion.Location = New System.Drawing.Point(6, 237)
        Me.cboFeed5DefaultRegion.Name = "cboFeed5DefaultRegion"
        Me.cboFeed5DefaultRegion.Size = New System.Drawing.Size(151, 21)
        Me.cboFeed5DefaultRegion.TabIndex = 28
        '
        'chkFeed5ShowNextPieceFirstLine
        '
        Me.chkFeed5ShowNextPieceFirstLine.AutoSize = True
        Me.chkFeed5ShowNextPieceFirstLine.Location = New System.Drawing.Point(222, 74)
        Me.chkFeed5ShowNextPieceFirstLine.Name = "chkFeed5ShowNextPieceFirstLine"
        Me.chkFeed5ShowNextPieceFirstLine.Size = New System.Drawing.Size(143, 17)
        Me.chkFeed5ShowNextPieceFirstLine.TabIndex = 27
        Me.chkFeed5ShowNextPieceFirstLine.Text = "Show next piece first line"
        Me.chkFeed5ShowNextPieceFirstLine.UseVisualStyleBackColor = True
        '
        'chkFeed5ShowNextPieceTitle
        '
        Me.chkFeed5ShowNextPieceTitle.AutoSize = True
        Me.chkFeed5ShowNextPieceTitle.Location = New System.Drawing.Point(80, 15)
        Me.chkFeed5ShowNextPieceTitle.Name = "chkFeed5ShowNextPieceTitle"
        Me.chkFeed5ShowNextPieceTitle.Size = New System.Drawing.Size(134, 17)
        Me.chkFeed5ShowNextPieceTitle.TabIndex = 26
        Me.chkFeed5ShowNextPieceTitle.Text = "Show next piece name"
        Me.chkFeed5ShowNextPieceTitle.UseVisualStyleBackColor = True
        Me.chkFeed5ShowNextPieceTitle.Visible = False
        '
        'chkFeed5ShowHymnal
        '
        Me.chkFeed5ShowHymnal.AutoSize = True
        Me.chkFeed5ShowHymnal.Location = New System.Drawing.Point(222, 35)
        Me.chkFeed5ShowHymnal.Name = "chkFeed5ShowHymnal"
        Me.chkFeed5ShowHymnal.Size = New System.Drawing.Size(127, 17)
        Me.chkFeed5ShowHymnal.TabIndex = 25
        Me.chkFeed5ShowHymnal.Text = "Show hymnal number"
        Me.chkFeed5ShowHymnal.UseVisualStyleBackColor = True
        '
        'chkFeed5ShowKey
        '
        Me.chkFeed5ShowKey.AutoSize = True
        Me.chkFeed5ShowKey.Location = New System.Drawing.Point(222, 54)
        Me.chkFeed5ShowKey.Name = "chkFeed5ShowKey"
        Me.chkFeed5ShowKey.Size = New System.Drawing.Size(73, 17)
        Me.chkFeed5ShowKey.TabIndex = 24
        Me.chkFeed5ShowKey.Text = "Show key"
        Me.chkFeed5ShowKey.UseVisualStyleBackColor = True
        '
        'chkFeed5Transitions
        '
        Me.chkFeed5Transitions.AutoSize = True
        Me.chkFeed5Transitions.Location = New System.Drawing.Point(6, 196)
        Me.chkFeed5Transitions.Name = "chkFeed5Transitions"
        Me.chkFeed5Transitions.Size = New System.Drawing.Size(109, 17)
        Me.chkFeed5Transitions.TabIndex = 23
        Me.chkFeed5Transitions.Text = "Enable transitions"
        Me.chkFeed5Transitions.UseVisualStyleBackColor = True
        '
        'chkFeed5AltLang
        '
        Me.chkFeed5AltLang.AutoSize = True
        Me.chkFeed5AltLang.Location = New System.Drawing.Point(6, 112)
        Me.chkFeed5AltLang.Name = "chkFeed5AltLang"
        Me.chkFeed5AltLang.Size = New System.Drawing.Size(201, 17)
        Me.chkFeed5AltLang.TabIndex = 22
        Me.chkFeed5AltLang.Text = "Show alt language text when present"
        Me.chkFeed5AltLang.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 70)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 13)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "Personalized feed name"
        '
        'txtFeed5UserName
        '
        Me.txtFeed5UserName.Location = New System.Drawing.Point(6, 86)
        Me.txtFeed5UserName.Name = "txtFeed5UserName"
        Me.txtFeed5UserName.Size = New System.Drawing.Size(161, 20)
        Me.txtFeed5UserName.TabIndex = 20
        '
        'chkFeed5NetworkRemoteMaster
        '
        Me.chkFeed5NetworkRemoteMaster.AutoSize = True
        Me.chkFeed5NetworkRemoteMaster.Location = New System.Drawing.Point(6, 176)
        Me.chkFeed5NetworkRemoteMaster.Name = "chkFeed5NetworkRemoteMaster"
        Me.chkFeed5NetworkRemoteMaster.Size = New System.Drawing.Size(198, 17)
        Me.chkFeed5NetworkRemoteMaster.TabIndex = 19
        Me.chkFeed5NetworkRemoteMaster.Text = "Enable network remote master mode"
        Me.chkFeed5NetworkRemoteMaster.UseVisualStyleBackColor = True
        '
        'chkFeed5Enabled
        '
        Me.chkFeed5Enabled.AutoSize = True
        Me.chkFeed5Enabled.Location = New System.Drawing.Point(6, 47)
        Me.chkFeed5Enabled.Name = "chkFeed5Enabled"
        Me.chkFeed5Enabled.Size = New System.Drawing.Size(91, 17)
        Me.chkFeed5Enabled.TabIndex = 3
        Me.chkFeed5Enabled.Text = "Feed enabled"
        Me.chkFeed5Enabled.UseVisualStyleBackColor = True
        '
        'chkFeed5Detected
        '
        Me.chkFeed5Detected.AutoSize = True
        Me.chkFeed5Detected.Enabled = False
        Me.chkFeed5Detected.Location = New System.Drawing.Point(6, 30)
        Me.chkFeed5Detected.Name = "chkFeed5Detected"
        Me.chkFeed5Detected.Size = New System.Drawing.Size(95, 17)
        Me.chkFeed5Detected.TabIndex = 2
        Me.chkFeed5Detected.Text = "Feed detected"
        Me.chkFeed5Detected.UseVisualStyleBackColor = True
        '
        'lblFeed5
        '
        Me.lblFeed5.AutoSize = True
        Me.lblFeed5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeed5.Location = New System.Drawing.Point(2, 4)
        Me.lblFeed5.Name = "lblFeed5"
        Me.lblFeed5.Size = New System.Drawing.Size(179, 13)
        Me.lblFeed5.TabIndex = 1
        Me.lblFeed5.Text = "Settings for feed 5 on monitor:"
        Me.lblFeed5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'gbLiveVideoSetttings
        '
        Me.gbLiveVideoSetttings.Controls.Add(Me.cmdLiveVideoHelp)
        Me.gbLiveVideoSetttings.Controls.Add(Me.cmdLiveVideoPreviewChanges)
        Me.gbLiveVideoSetttings.Controls.Add(Me.cmdLiveVideoResetAllToDefault)
        Me.gbLiveVideoSetttings.Controls.Add(Me.Label64)
        Me.gbLiveVideoSetttings.Controls.Add(Me.txtLiveVideoDetectedDeviceName)
        Me.gbLiveVideoSetttings.Controls.Add(Me.cmdLiveVideoCancel)
        Me.gbLiveVideoSetttings.Controls.Add(Me.Label9)
        Me.gbLiveVideoSetttings.Controls.Add(Me.cboLiveVideoCaptureRate)
        Me.gbLiveVideoSetttings.Controls.Add(Me.chkLiveVideoIndex)
        Me.gbLiveVideoSetttings.Controls.Add(Me.udLiveVideoDeviceIndex)
        Me.gbLiveVideoSetttings.Controls.Add(Me.cmdLiveVideoOK)
        Me.gbLiveVideoSetttings.Controls.Add(Me.Label55)
        Me.gbLiveVideoSetttings.Controls.Add(Me.cboLiveVideoCaptureRes)
        Me.gbLiveVideoSetttings.Location = New System.Drawing.Point(121, 452)
        Me.gbLiveVideoSetttings.Name = "gbLiveVideoSetttings"
        Me.gbLiveVideoSetttings.Size = New System.Drawing.Size(418, 453)
        Me.gbLiveVideoSetttings.TabIndex = 10
        Me.gbLiveVideoSetttings.TabStop = False
        Me.gbLiveVideoSetttings.Text = "Live video settings for feed X"
        Me.gbLiveVideoSetttings.Visible = False
        '
        'cmdLiveVideoHelp
        '
        Me.cmdLiveVideoHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLiveVideoHelp.Location = New System.Drawing.Point(318, 408)
        Me.cmdLiveVideoHelp.Name = "cmdLiveVideoHelp"
        Me.cmdLiveVideoHelp.Size = New System.Drawing.Size(90, 28)
        Me.cmdLiveVideoHelp.TabIndex = 43
        Me.cmdLiveVideoHelp.Text = "Help"
        Me.cmdLiveVideoHelp.UseVisualStyleBackColor = True
        '
        'cmdLiveVideoPreviewChanges
        '
        Me.cmdLiveVideoPreviewChanges.Location = New System.Drawing.Point(113, 243)
        Me.cmdLiveVideoPreviewChanges.Name = "cmdLiveVideoPreviewChanges"
        Me.cmdLiveVideoPreviewChanges.Size = New System.Drawing.Size(189, 23)
        Me.cmdLiveVideoPreviewChanges.TabIndex = 42
        Me.cmdLiveVideoPreviewChanges.Text = "Preview changes on projector"
        Me.cmdLiveVideoPreviewChanges.UseVisualStyleBackColor = True
        '
        'cmdLiveVideoResetAllToDefault
        '
        Me.cmdLiveVideoResetAllToDefault.Location = New System.Drawing.Point(146, 292)
        Me.cmdLiveVideoResetAllToDefault.Name = "cmdLiveVideoResetAllToDefault"
        Me.cmdLiveVideoResetAllToDefault.Size = New System.Drawing.Size(130, 23)
        Me.cmdLiveVideoResetAllToDefault.TabIndex = 41
        Me.cmdLiveVideoResetAllToDefault.Text = "Reset all to default"
        Me.cmdLiveVideoResetAllToDefault.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(112, 60)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(89, 13)
        Me.Label64.TabIndex = 40
        Me.Label64.Text = "Detected device:"
        '
        'txtLiveVideoDetectedDeviceName
        '
        Me.txtLiveVideoDetectedDeviceName.Location = New System.Drawing.Point(115, 74)
        Me.txtLiveVideoDetectedDeviceName.Name = "txtLiveVideoDetectedDeviceName"
        Me.txtLiveVideoDetectedDeviceName.ReadOnly = True
        Me.txtLiveVideoDetectedDeviceName.Size = New System.Drawing.Size(187, 20)
        Me.txtLiveVideoDetectedDeviceName.TabIndex = 39
        '
        'cmdLiveVideoCancel
        '
        Me.cmdLiveVideoCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLiveVideoCancel.Location = New System.Drawing.Point(211, 408)
        Me.cmdLiveVideoCancel.Name = "cmdLiveVideoCancel"
        Me.cmdLiveVideoCancel.Size = New System.Drawing.Size(90, 28)
        Me.cmdLiveVideoCancel.TabIndex = 26
        Me.cmdLiveVideoCancel.Text = "Cancel"
        Me.cmdLiveVideoCancel.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(162, 177)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 13)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Capture rate:"
        '
        'cboLiveVideoCaptureRate
        '
        Me.cboLiveVideoCaptureRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLiveVideoCaptureRate.FormattingEnabled = True
        Me.cboLiveVideoCaptureRate.Items.AddRange(New Object() {"15", "20", "24", "30", "60"})
        Me.cboLiveVideoCaptureRate.Location = New System.Drawing.Point(165, 191)
        Me.cboLiveVideoCaptureRate.Name = "cboLiveVideoCaptureRate"
        Me.cboLiveVideoCaptureRate.Size = New System.Drawing.Size(81, 21)
        Me.cboLiveVideoCaptureRate.TabIndex = 22
        '
        'chkLiveVideoIndex
        '
        Me.chkLiveVideoIndex.AutoSize = True
        Me.chkLiveVideoIndex.Location = New System.Drawing.Point(119, 39)
        Me.chkLiveVideoIndex.Name = "chkLiveVideoIndex"
        Me.chkLiveVideoIndex.Size = New System.Drawing.Size(122, 13)
        Me.chkLiveVideoIndex.TabIndex = 21
        Me.chkLiveVideoIndex.Text = "Live video device index:"
        '
        'udLiveVideoDeviceIndex
        '
        Me.udLiveVideoDeviceIndex.Location = New System.Drawing.Point(242, 37)
        Me.udLiveVideoDeviceIndex.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.udLiveVideoDeviceIndex.Name = "udLiveVideoDeviceIndex"
        Me.udLiveVideoDeviceIndex.Size = New System.Drawing.Size(30, 20)
        Me.udLiveVideoDeviceIndex.TabIndex = 20
        '
        'cmdLiveVideoOK
        '
        Me.cmdLiveVideoOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLiveVideoOK.Location = New System.Drawing.Point(115, 408)
        Me.cmdLiveVideoOK.Name = "cmdLiveVideoOK"
        Me.cmdLiveVideoOK.Size = New System.Drawing.Size(90, 28)
        Me.cmdLiveVideoOK.TabIndex = 15
        Me.cmdLiveVideoOK.Text = "OK"
        Me.cmdLiveVideoOK.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(112, 113)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(124, 13)
        Me.Label55.TabIndex = 11
        Me.Label55.Text = "Video capture resolution:"
        '
        'cboLiveVideoCaptureRes
        '
        Me.cboLiveVideoCaptureRes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLiveVideoCaptureRes.FormattingEnabled = True
        Me.cboLiveVideoCaptureRes.Location = New System.Drawing.Point(115, 129)
        Me.cboLiveVideoCaptureRes.Name = "cboLiveVideoCaptureRes"
        Me.cboLiveVideoCaptureRes.Size = New System.Drawing.Size(187, 21)
        Me.cboLiveVideoCaptureRes.TabIndex = 10
        '
        'gbEnvironment
        '
        Me.gbEnvironment.Controls.Add(Me.chkAutoStartCueListAutorun)
        Me.gbEnvironment.Controls.Add(Me.chkReopenCueLists)
        Me.gbEnvironment.Controls.Add(Me.chkHymnalNumberUseExactMatch)
        Me.gbEnvironment.Controls.Add(Me.chkShowLogoAtStartup)
        Me.gbEnvironment.Controls.Add(Me.chkMiscRememberCueFolder)
        Me.gbEnvironment.Controls.Add(Me.Label46)
        Me.gbEnvironment.Controls.Add(Me.txtMiscLicense)
        Me.gbEnvironment.Controls.Add(Me.chkReenablePreviewEverything)
        Me.gbEnvironment.Controls.Add(Me.chkSuitcaseIncludeBackgrounds)
        Me.gbEnvironment.Controls.Add(Me.cboClickToProjectFontSize)
        Me.gbEnvironment.Controls.Add(Me.Label36)
        Me.gbEnvironment.Controls.Add(Me.chkSingleClickPreview)
        Me.gbEnvironment.Controls.Add(Me.chkTooltips)
        Me.gbEnvironment.Controls.Add(Me.cmdPrintFont)
        Me.gbEnvironment.Controls.Add(Me.chkShowAltLanguageInSongController)
        Me.gbEnvironment.Location = New System.Drawing.Point(195, 12)
        Me.gbEnvironment.Name = "gbEnvironment"
        Me.gbEnvironment.Size = New System.Drawing.Size(417, 400)
        Me.gbEnvironment.TabIndex = 6
        Me.gbEnvironment.TabStop = False
        Me.gbEnvironment.Tag = ""
        Me.gbEnvironment.Text = "Miscellaneous options"
        Me.gbEnvironment.Visible = False
        '
        'chkAutoStartCueListAutorun
        '
        Me.chkAutoStartCueListAutorun.AutoSize = True
        Me.chkAutoStartCueListAutorun.Enabled = False
        Me.chkAutoStartCueListAutorun.Location = New System.Drawing.Point(20, 296)
        Me.chkAutoStartCueListAutorun.Name = "chkAutoStartCueListAutorun"
        Me.chkAutoStartCueListAutorun.Size = New System.Drawing.Size(209, 17)
        Me.chkAutoStartCueListAutorun.TabIndex = 18
        Me.chkAutoStartCueListAutorun.Text = "Also start cue list auto-run (on first only)"
        Me.chkAutoStartCueListAutorun.UseVisualStyleBackColor = True
        '
        'chkReopenCueLists
        '
        Me.chkReopenCueLists.AutoSize = True
        Me.chkReopenCueLists.Location = New System.Drawing.Point(10, 278)
        Me.chkReopenCueLists.Name = "chkReopenCueLists"
        Me.chkReopenCueLists.Size = New System.Drawing.Size(161, 17)
        Me.chkReopenCueLists.TabIndex = 17
        Me.chkReopenCueLists.Text = "Reopen cue list(s) on startup"
        Me.chkReopenCueLists.UseVisualStyleBackColor = True
        '
        'chkHymnalNumberUseExactMatch
        '
        Me.chkHymnalNumberUseExactMatch.AutoSize = True
        Me.chkHymnalNumberUseExactMatch.Location = New System.Drawing.Point(10, 373)
        Me.chkHymnalNumberUseExactMatch.Name = "chkHymnalNumberUseExactMatch"
        Me.chkHymnalNumberUseExactMatch.Size = New System.Drawing.Size(291, 17)
        Me.chkHymnalNumberUseExactMatch.TabIndex = 16
        Me.chkHymnalNumberUseExactMatch.Text = "Use exact match for hymnal numbers in quick select box"
        Me.chkHymnalNumberUseExactMatch.UseVisualStyleBackColor = True
        Me.chkHymnalNumberUseExactMatch.Visible = False
        '
        'chkShowLogoAtStartup
        '
        Me.chkShowLogoAtStartup.AutoSize = True
        Me.chkShowLogoAtStartup.Location = New System.Drawing.Point(10, 228)
        Me.chkShowLogoAtStartup.Name = "chkShowLogoAtStartup"
        Me.chkShowLogoAtStartup.Size = New System.Drawing.Size(123, 17)
        Me.chkShowLogoAtStartup.TabIndex = 15
        Me.chkShowLogoAtStartup.Text = "Show logo at startup"
        Me.chkShowLogoAtStartup.UseVisualStyleBackColor = True
        '
        'chkMiscRememberCueFolder
        '
        Me.chkMiscRememberCueFolder.AutoSize = True
        Me.chkMiscRememberCueFolder.Location = New System.Drawing.Point(10, 252)
        Me.chkMiscRememberCueFolder.Name = "chkMiscRememberCueFolder"
        Me.chkMiscRememberCueFolder.Size = New System.Drawing.Size(237, 17)
        Me.chkMiscRememberCueFolder.TabIndex = 14
        Me.chkMiscRememberCueFolder.Text = "Remember cue list save/open folder location"
        Me.chkMiscRememberCueFolder.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(8, 177)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(295, 13)
        Me.Label46.TabIndex = 13
        Me.Label46.Text = "Enter CCLI or other license info here. Example : CCLI# xxxxxx"
        '
        'txtMiscLicense
        '
        Me.txtMiscLicense.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscLicense.Location = New System.Drawing.Point(10, 192)
        Me.txtMiscLicense.Name = "txtMiscLicense"
        Me.txtMiscLicense.Size = New System.Drawing.Size(313, 20)
        Me.txtMiscLicense.TabIndex = 12
        '
        'chkReenablePreviewEverything
        '
        Me.chkReenablePreviewEverything.AutoSize = True
        Me.chkReenablePreviewEverything.Location = New System.Drawing.Point(10, 349)
        Me.chkReenablePreviewEverything.Name = "chkReenablePreviewEverything"
        Me.chkReenablePreviewEverything.Size = New System.Drawing.Size(281, 17)
        Me.chkReenablePreviewEverything.TabIndex = 11
        Me.chkReenablePreviewEverything.Text = "Re-enable 'Single monitor demonstration mode' prompt"
        Me.chkReenablePreviewEverything.UseVisualStyleBackColor = True
        '
        'chkSuitcaseIncludeBackgrounds
        '
        Me.chkSuitcaseIncludeBackgrounds.AutoSize = True
        Me.chkSuitcaseIncludeBackgrounds.Location = New System.Drawing.Point(10, 325)
        Me.chkSuitcaseIncludeBackgrounds.Name = "chkSuitcaseIncludeBackgrounds"
        Me.chkSuitcaseIncludeBackgrounds.Size = New System.Drawing.Size(343, 17)
        Me.chkSuitcaseIncludeBackgrounds.TabIndex = 10
        Me.chkSuitcaseIncludeBackgrounds.Text = "Include background graphics when packing + unpacking suitcases"
        Me.chkSuitcaseIncludeBackgrounds.UseVisualStyleBackColor = True
        '
        'cboClickToProjectFontSize
        '
        Me.cboClickToProjectFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClickToProjectFontSize.FormattingEnabled = True
        Me.cboClickToProjectFontSize.Items.AddRange(New Object() {"Smallest", "Smaller", "Default", "Larger", "Largest"})
        Me.cboClickToProjectFontSize.Location = New System.Drawing.Point(9, 98)
        Me.cboClickToProjectFontSize.Name = "cboClickToProjectFontSize"
        Me.cboClickToProjectFontSize.Size = New System.Drawing.Size(195, 21)
        Me.cboClickToProjectFontSize.TabIndex = 9
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(9, 81)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(195, 13)
        Me.Label36.TabIndex = 8
        Me.Label36.Text = "Font size for 'Click to project' text boxes:"
        '
        'chkSingleClickPreview
        '
        Me.chkSingleClickPreview.AutoSize = True
        Me.chkSingleClickPreview.Location = New System.Drawing.Point(10, 30)
        Me.chkSingleClickPreview.Name = "chkSingleClickPreview"
        Me.chkSingleClickPreview.Size = New System.Drawing.Size(154, 17)
        Me.chkSingleClickPreview.TabIndex = 5
        Me.chkSingleClickPreview.Text = "Enable single-click preview"
        Me.chkSingleClickPreview.UseVisualStyleBackColor = True
        '
        'chkTooltips
        '
        Me.chkTooltips.AutoSize = True
        Me.chkTooltips.Location = New System.Drawing.Point(286, 36)
        Me.chkTooltips.Name = "chkTooltips"
        Me.chkTooltips.Size = New System.Drawing.Size(89, 17)
        Me.chkTooltips.TabIndex = 4
        Me.chkTooltips.Text = "Show tooltips"
        Me.chkTooltips.UseVisualStyleBackColor = True
        '
        'cmdPrintFont
        '
        Me.cmdPrintFont.Location = New System.Drawing.Point(10, 136)
        Me.cmdPrintFont.Name = "cmdPrintFont"
        Me.cmdPrintFont.Size = New System.Drawing.Size(195, 23)
        Me.cmdPrintFont.TabIndex = 3
        Me.cmdPrintFont.Text = "Select font for printing..."
        Me.cmdPrintFont.UseVisualStyleBackColor = True
        '
        'chkShowAltLanguageInSongController
        '
        Me.chkShowAltLanguageInSongController.AutoSize = True
        Me.chkShowAltLanguageInSongController.Location = New System.Drawing.Point(10, 56)
        Me.chkShowAltLanguageInSongController.Name = "chkShowAltLanguageInSongController"
        Me.chkShowAltLanguageInSongController.Size = New System.Drawing.Size(253, 17)
        Me.chkShowAltLanguageInSongController.TabIndex = 2
        Me.chkShowAltLanguageInSongController.Text = "Show alt language in 'Click to project' text boxes"
        Me.chkShowAltLanguageInSongController.UseVisualStyleBackColor = True
        '
        'gbBible
        '
        Me.gbBible.Controls.Add(Me.Label13)
        Me.gbBible.Controls.Add(Me.chkBibleKeepVersesTogether)
        Me.gbBible.Controls.Add(Me.cmdBibleManageXML)
        Me.gbBible.Controls.Add(Me.lblBibleAltSource)
        Me.gbBible.Controls.Add(Me.cboBibleVersionsSource)
        Me.gbBible.Controls.Add(Me.tsBibleAutoReplace)
        Me.gbBible.Controls.Add(Me.lblBibleAltVer)
        Me.gbBible.Controls.Add(Me.cboBibleAltLangVersion)
        Me.gbBible.Controls.Add(Me.cmdBibleTransitions)
        Me.gbBible.Controls.Add(Me.cmdBibleTemplates)
        Me.gbBible.Controls.Add(Me.chkBibleEachVerseNewLine)
        Me.gbBible.Controls.Add(Me.GroupBox2)
        Me.gbBible.Controls.Add(Me.Label1)
        Me.gbBible.Controls.Add(Me.udBibleMasterFontSizeAdjust)
        Me.gbBible.Controls.Add(Me.lblBibleAddPrevNextVersesQuantity)
        Me.gbBible.Controls.Add(Me.udBibleAddPrevNextVersesQuantity)
        Me.gbBible.Controls.Add(Me.chkBibleCenterReference)
        Me.gbBible.Controls.Add(Me.chkBibleBlankLineAfterReference)
        Me.gbBible.Controls.Add(Me.lblBibleMaxLines)
        Me.gbBible.Controls.Add(Me.udBibleMaxLines)
        Me.gbBible.Controls.Add(Me.chkBibleEachVerseNewSlide)
        Me.gbBible.Location = New System.Drawing.Point(195, 12)
        Me.gbBible.Name = "gbBible"
        Me.gbBible.Size = New System.Drawing.Size(417, 400)
        Me.gbBible.TabIndex = 7
        Me.gbBible.TabStop = False
        Me.gbBible.Tag = ""
        Me.gbBible.Text = "Bible options"
        Me.gbBible.Visible = False
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(10, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(398, 21)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Some changes do not effect passages already in cue list"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkBibleKeepVersesTogether
        '
        Me.chkBibleKeepVersesTogether.AutoSize = True
        Me.chkBibleKeepVersesTogether.Location = New System.Drawing.Point(18, 182)
        Me.chkBibleKeepVersesTogether.Name = "chkBibleKeepVersesTogether"
        Me.chkBibleKeepVersesTogether.Size = New System.Drawing.Size(127, 17)
        Me.chkBibleKeepVersesTogether.TabIndex = 22
        Me.chkBibleKeepVersesTogether.Text = "Keep verses together"
        Me.chkBibleKeepVersesTogether.UseVisualStyleBackColor = True
        '
        'cmdBibleManageXML
        '
        Me.cmdBibleManageXML.Location = New System.Drawing.Point(10, 276)
        Me.cmdBibleManageXML.Name = "cmdBibleManageXML"
        Me.cmdBibleManageXML.Size = New System.Drawing.Size(138, 23)
        Me.cmdBibleManageXML.TabIndex = 21
        Me.cmdBibleManageXML.Text = "Manage XML Bibles..."
        Me.cmdBibleManageXML.UseVisualStyleBackColor = True
        '
        'lblBibleAltSource
        '
        Me.lblBibleAltSource.AutoSize = True
        Me.lblBibleAltSource.Location = New System.Drawing.Point(215, 262)
        Me.lblBibleAltSource.Name = "lblBibleAltSource"
    End Sub

End Class
