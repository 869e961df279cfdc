Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.cmdClearToBlackTransitions.Text = "Select transitions for Clear to Black..."
        Me.cmdClearToBackgroundTransitions.Name = "cmdClearToBackgroundTransitions"
        Me.cmdClearToBackgroundTransitions.Size = New System.Drawing.Size(301, 22)
        Me.cmdClearToBackgroundTransitions.Text = "Select transitions for Clear to Background..."
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(298, 6)
        Me.cmdShowLogoTransitions.Name = "cmdShowLogoTransitions"
        Me.cmdShowLogoTransitions.Size = New System.Drawing.Size(301, 22)
        Me.cmdShowLogoTransitions.Text = "Select transitions for Show Logo..."
        Me.cmdLogoOptions.Name = "cmdLogoOptions"
        Me.cmdLogoOptions.Size = New System.Drawing.Size(301, 22)
        Me.cmdLogoOptions.Text = "More logo options..."
        '
        'tsFeedToggle
        '
        Me.tsFeedToggle.Dock = System.Windows.Forms.DockStyle.None
        Me.tsFeedToggle.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsFeedToggle.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsButtonFeedToggle})
        Me.tsFeedToggle.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.tsFeedToggle.Location = New System.Drawing.Point(68, 3)
        Me.tsFeedToggle.Name = "tsFeedToggle"
        Me.tsFeedToggle.Size = New System.Drawing.Size(30, 25)
        Me.tsFeedToggle.TabIndex = 4
        Me.tsFeedToggle.Text = "ToolStrip2"
        '
        'tsButtonFeedToggle
        '
        Me.tsButtonFeedToggle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsButtonFeedToggle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFeed1On, Me.mnuFeed2On, Me.mnuFeed3On, Me.mnuFeed4On, Me.mnuFeed5On, Me.ToolStripSeparator10, Me.mnuFeedOptions})
        Me.tsButtonFeedToggle.Image = CType(resources.GetObject("tsButtonFeedToggle.Image"), System.Drawing.Image)
        Me.tsButtonFeedToggle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsButtonFeedToggle.Name = "tsButtonFeedToggle"
        Me.tsButtonFeedToggle.Size = New System.Drawing.Size(28, 20)
        Me.tsButtonFeedToggle.Text = "ToolStripDropDownButton1"
        Me.tsButtonFeedToggle.ToolTipText = "Turn feeds on/off"
        '
        'mnuFeed1On
        '
        Me.mnuFeed1On.Checked = True
        Me.mnuFeed1On.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuFeed1On.Name = "mnuFeed1On"
        Me.mnuFeed1On.Size = New System.Drawing.Size(151, 22)
        Me.mnuFeed1On.Text = "Feed 1 on/off"
        '
        'mnuFeed2On
        '
        Me.mnuFeed2On.Checked = True
        Me.mnuFeed2On.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuFeed2On.Name = "mnuFeed2On"
        Me.mnuFeed2On.Size = New System.Drawing.Size(151, 22)
        Me.mnuFeed2On.Text = "Feed 2 on/off"
        '
        'mnuFeed3On
        '
        Me.mnuFeed3On.Checked = True
        Me.mnuFeed3On.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuFeed3On.Name = "mnuFeed3On"
        Me.mnuFeed3On.Size = New System.Drawing.Size(151, 22)
        Me.mnuFeed3On.Text = "Feed 3 on/off"
        '
        'mnuFeed4On
        '
        Me.mnuFeed4On.Checked = True
        Me.mnuFeed4On.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuFeed4On.Name = "mnuFeed4On"
        Me.mnuFeed4On.Size = New System.Drawing.Size(151, 22)
        Me.mnuFeed4On.Text = "Feed 4 on/off"
        '
        'mnuFeed5On
        '
        Me.mnuFeed5On.Checked = True
        Me.mnuFeed5On.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuFeed5On.Name = "mnuFeed5On"
        Me.mnuFeed5On.Size = New System.Drawing.Size(151, 22)
        Me.mnuFeed5On.Text = "Feed 5 on/off"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(148, 6)
        '
        'mnuFeedOptions
        '
        Me.mnuFeedOptions.Name = "mnuFeedOptions"
        Me.mnuFeedOptions.Size = New System.Drawing.Size(151, 22)
        Me.mnuFeedOptions.Text = "Feed options..."
        '
        'cmdFadeToBlack
        '
        Me.cmdFadeToBlack.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdFadeToBlack.ForeColor = System.Drawing.Color.Black
        Me.cmdFadeToBlack.Image = CType(resources.GetObject("cmdFadeToBlack.Image"), System.Drawing.Image)
        Me.cmdFadeToBlack.Location = New System.Drawing.Point(4, 1)
        Me.cmdFadeToBlack.Name = "cmdFadeToBlack"
        Me.cmdFadeToBlack.Size = New System.Drawing.Size(59, 28)
        Me.cmdFadeToBlack.TabIndex = 9
        Me.cmdFadeToBlack.Text = "&c"
        Me.ToolTip1.SetToolTip(Me.cmdFadeToBlack, "Clear to black")
        Me.cmdFadeToBlack.UseVisualStyleBackColor = True
        '
        'cmdShowLogo
        '
        Me.cmdShowLogo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdShowLogo.ContextMenuStrip = Me.mnuLogoRightClick
        Me.cmdShowLogo.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowLogo.ForeColor = System.Drawing.Color.Transparent
        Me.cmdShowLogo.Image = CType(resources.GetObject("cmdShowLogo.Image"), System.Drawing.Image)
        Me.cmdShowLogo.Location = New System.Drawing.Point(4, 68)
        Me.cmdShowLogo.Name = "cmdShowLogo"
        Me.cmdShowLogo.Size = New System.Drawing.Size(59, 28)
        Me.cmdShowLogo.TabIndex = 11
        Me.cmdShowLogo.Text = "&L"
        Me.ToolTip1.SetToolTip(Me.cmdShowLogo, "Show logo")
        Me.cmdShowLogo.UseVisualStyleBackColor = True
        '
        'mnuLogoRightClick
        '
        Me.mnuLogoRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogoOptionsToolStripMenuItem})
        Me.mnuLogoRightClick.Name = "mnuLogoRightClick"
        Me.mnuLogoRightClick.Size = New System.Drawing.Size(154, 26)
        '
        'LogoOptionsToolStripMenuItem
        '
        Me.LogoOptionsToolStripMenuItem.Name = "LogoOptionsToolStripMenuItem"
        Me.LogoOptionsToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.LogoOptionsToolStripMenuItem.Text = "Logo options..."
        '
        'cmdFadeToBackground
        '
        Me.cmdFadeToBackground.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdFadeToBackground.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFadeToBackground.Image = CType(resources.GetObject("cmdFadeToBackground.Image"), System.Drawing.Image)
        Me.cmdFadeToBackground.Location = New System.Drawing.Point(4, 34)
        Me.cmdFadeToBackground.Name = "cmdFadeToBackground"
        Me.cmdFadeToBackground.Size = New System.Drawing.Size(59, 28)
        Me.cmdFadeToBackground.TabIndex = 10
        Me.cmdFadeToBackground.Text = "&b"
        Me.ToolTip1.SetToolTip(Me.cmdFadeToBackground, "Clear to background")
        Me.cmdFadeToBackground.UseVisualStyleBackColor = True
        '
        'pnlTextViewOuter2
        '
        Me.pnlTextViewOuter2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTextViewOuter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTextViewOuter2.Controls.Add(Me.VScrollBar2)
        Me.pnlTextViewOuter2.Location = New System.Drawing.Point(822, 3)
        Me.pnlTextViewOuter2.Name = "pnlTextViewOuter2"
        Me.TableLayoutPanel1.SetRowSpan(Me.pnlTextViewOuter2, 5)
        Me.pnlTextViewOuter2.Size = New System.Drawing.Size(183, 606)
        Me.pnlTextViewOuter2.TabIndex = 38
        '
        'VScrollBar2
        '
        Me.VScrollBar2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VScrollBar2.Location = New System.Drawing.Point(166, 0)
        Me.VScrollBar2.Name = "VScrollBar2"
        Me.VScrollBar2.Size = New System.Drawing.Size(15, 604)
        Me.VScrollBar2.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ToolStrip2, 6)
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cmdRecorderSettings, Me.cmdRecorderRecord, Me.cmdRecorderSave, Me.cmdOpenRecordedAudioFolder, Me.txtRecorderGoing, Me.lblCurrentTime, Me.lblTimeOnCurrent, Me.cmdAudioRecorderInputLevel, Me.pbRecorderLevel, Me.lblTimer, Me.cmdAlarmTimer, Me.lblRecordingLength})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 612)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1008, 22)
        Me.ToolStrip2.TabIndex = 39
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(88, 19)
        Me.ToolStripLabel1.Text = "Sound recorder"
        '
        'cmdRecorderSettings
        '
        Me.cmdRecorderSettings.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRecorderSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdRecorderSettings.Image = CType(resources.GetObject("cmdRecorderSettings.Image"), System.Drawing.Image)
        Me.cmdRecorderSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRecorderSettings.Name = "cmdRecorderSettings"
        Me.cmdRecorderSettings.Size = New System.Drawing.Size(23, 19)
        '
        'cmdRecorderRecord
        '
        Me.cmdRecorderRecord.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRecorderRecord.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdRecorderRecord.Image = CType(resources.GetObject("cmdRecorderRecord.Image"), System.Drawing.Image)
        Me.cmdRecorderRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRecorderRecord.Name = "cmdRecorderRecord"
        Me.cmdRecorderRecord.Size = New System.Drawing.Size(23, 19)
        '
        'cmdRecorderSave
        '
        Me.cmdRecorderSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRecorderSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdRecorderSave.Image = CType(resources.GetObject("cmdRecorderSave.Image"), System.Drawing.Image)
        Me.cmdRecorderSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRecorderSave.Name = "cmdRecorderSave"
        Me.cmdRecorderSave.Size = New System.Drawing.Size(23, 19)
        '
        'cmdOpenRecordedAudioFolder
        '
        Me.cmdOpenRecordedAudioFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdOpenRecordedAudioFolder.Image = CType(resources.GetObject("cmdOpenRecordedAudioFolder.Image"), System.Drawing.Image)
        Me.cmdOpenRecordedAudioFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOpenRecordedAudioFolder.Name = "cmdOpenRecordedAudioFolder"
        Me.cmdOpenRecordedAudioFolder.Size = New System.Drawing.Size(23, 19)
        '
        'txtRecorderGoing
        '
        Me.txtRecorderGoing.AutoSize = False
        Me.txtRecorderGoing.BackColor = System.Drawing.Color.Transparent
        Me.txtRecorderGoing.Name = "txtRecorderGoing"
        Me.txtRecorderGoing.Size = New System.Drawing.Size(12, 19)
        Me.txtRecorderGoing.Text = "/"
        '
        'lblCurrentTime
        '
        Me.lblCurrentTime.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblCurrentTime.AutoSize = False
        Me.lblCurrentTime.Name = "lblCurrentTime"
        Me.lblCurrentTime.Size = New System.Drawing.Size(100, 19)
        Me.lblCurrentTime.Text = "12:00am"
        '
        'lblTimeOnCurrent
        '
        Me.lblTimeOnCurrent.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblTimeOnCurrent.AutoSize = False
        Me.lblTimeOnCurrent.Name = "lblTimeOnCurrent"
        Me.lblTimeOnCurrent.Size = New System.Drawing.Size(282, 19)
        Me.lblTimeOnCurrent.Text = "Time on current item:                    "
        '
        'cmdAudioRecorderInputLevel
        '
        Me.cmdAudioRecorderInputLevel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdAudioRecorderInputLevel.Image = CType(resources.GetObject("cmdAudioRecorderInputLevel.Image"), System.Drawing.Image)
        Me.cmdAudioRecorderInputLevel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAudioRecorderInputLevel.Name = "cmdAudioRecorderInputLevel"
        Me.cmdAudioRecorderInputLevel.Size = New System.Drawing.Size(23, 19)
        '
        'pbRecorderLevel
        '
        Me.pbRecorderLevel.Margin = New System.Windows.Forms.Padding(1, 2, 1, 4)
        Me.pbRecorderLevel.Name = "pbRecorderLevel"
        Me.pbRecorderLevel.Size = New System.Drawing.Size(65, 16)
        '
        'lblTimer
        '
        Me.lblTimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblTimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblTimer.Image = CType(resources.GetObject("lblTimer.Image"), System.Drawing.Image)
        Me.lblTimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lblTimer.Name = "lblTimer"
        Me.lblTimer.Size = New System.Drawing.Size(89, 19)
        Me.lblTimer.Text = "Timer:  00:00:00"
        '
        'cmdAlarmTimer
        '
        Me.cmdAlarmTimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdAlarmTimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdAlarmTimer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAlarmOptions, Me.ToolStripSeparator21, Me.mnuTimerPause, Me.mnuTimerStart, Me.mnuTimerReset, Me.ToolStripSeparator33, Me.mnuTimerCountdownVideos})
        Me.cmdAlarmTimer.Image = CType(resources.GetObject("cmdAlarmTimer.Image"), System.Drawing.Image)
        Me.cmdAlarmTimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAlarmTimer.Name = "cmdAlarmTimer"
        Me.cmdAlarmTimer.Size = New System.Drawing.Size(29, 19)
        '
        'mnuAlarmOptions
        '
        Me.mnuAlarmOptions.Name = "mnuAlarmOptions"
        Me.mnuAlarmOptions.Size = New System.Drawing.Size(212, 22)
        Me.mnuAlarmOptions.Text = "Alarm and timer options..."
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(209, 6)
        '
        'mnuTimerPause
        '
        Me.mnuTimerPause.Name = "mnuTimerPause"
        Me.mnuTimerPause.Size = New System.Drawing.Size(212, 22)
        Me.mnuTimerPause.Text = "Timer stop"
        '
        'mnuTimerStart
        '
        Me.mnuTimerStart.Name = "mnuTimerStart"
        Me.mnuTimerStart.Size = New System.Drawing.Size(212, 22)
        Me.mnuTimerStart.Text = "Timer start"
        '
        'mnuTimerReset
        '
        Me.mnuTimerReset.Name = "mnuTimerReset"
        Me.mnuTimerReset.Size = New System.Drawing.Size(212, 22)
        Me.mnuTimerReset.Text = "Timer reset"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(209, 6)
        '
        'mnuTimerCountdownVideos
        '
        Me.mnuTimerCountdownVideos.Name = "mnuTimerCountdownVideos"
        Me.mnuTimerCountdownVideos.Size = New System.Drawing.Size(212, 22)
        Me.mnuTimerCountdownVideos.Text = "Countdown videos..."
        '
        'lblRecordingLength
        '
        Me.lblRecordingLength.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblRecordingLength.Image = CType(resources.GetObject("lblRecordingLength.Image"), System.Drawing.Image)
        Me.lblRecordingLength.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lblRecordingLength.Name = "lblRecordingLength"
        Me.lblRecordingLength.Size = New System.Drawing.Size(47, 19)
        Me.lblRecordingLength.Text = "Length:"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.cmdNewCue)
        Me.Panel1.Controls.Add(Me.tabCueList)
        Me.Panel1.Location = New System.Drawing.Point(308, 341)
        Me.Panel1.Name = "Panel1"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel1, 3)
        Me.Panel1.Size = New System.Drawing.Size(216, 268)
        Me.Panel1.TabIndex = 40
        '
        'cmdNewCue
        '
        Me.cmdNewCue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNewCue.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdNewCue.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNewCue.Location = New System.Drawing.Point(197, 2)
        Me.cmdNewCue.Name = "cmdNewCue"
        Me.cmdNewCue.Size = New System.Drawing.Size(18, 18)
        Me.cmdNewCue.TabIndex = 25
        Me.cmdNewCue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdNewCue, "New cue tab")
        Me.cmdNewCue.UseVisualStyleBackColor = True
        Me.cmdNewCue.Visible = False
        '
        'tabCueList
        '
        Me.tabCueList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabCueList.ItemSize = New System.Drawing.Size(70, 20)
        Me.tabCueList.Location = New System.Drawing.Point(0, 0)
        Me.tabCueList.Multiline = True
        Me.tabCueList.Name = "tabCueList"
        Me.tabCueList.SelectedIndex = 0
        Me.tabCueList.Size = New System.Drawing.Size(216, 269)
        Me.tabCueList.TabIndex = 8
        '
        'pnlPlayOrder
        '
        Me.pnlPlayOrder.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPlayOrder.Controls.Add(Me.cmdNextPlayOrder)
        Me.pnlPlayOrder.Controls.Add(Me.cmdPrevPlayOrder)
        Me.pnlPlayOrder.Controls.Add(Me.Label1)
        Me.pnlPlayOrder.Controls.Add(Me.AxVideoCapX1Recorder)
        Me.pnlPlayOrder.Location = New System.Drawing.Point(530, 341)
        Me.pnlPlayOrder.Name = "pnlPlayOrder"
        Me.TableLayoutPanel1.SetRowSpan(Me.pnlPlayOrder, 3)
        Me.pnlPlayOrder.Size = New System.Drawing.Size(100, 268)
        Me.pnlPlayOrder.TabIndex = 28
        '
        'cmdNextPlayOrder
        '
        Me.cmdNextPlayOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNextPlayOrder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdNextPlayOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNextPlayOrder.ForeColor = System.Drawing.Color.Transparent
        Me.cmdNextPlayOrder.Location = New System.Drawing.Point(45, 247)
        Me.cmdNextPlayOrder.Name = "cmdNextPlayOrder"
        Me.cmdNextPlayOrder.Size = New System.Drawing.Size(38, 20)
        Me.cmdNextPlayOrder.TabIndex = 13
        Me.cmdNextPlayOrder.Text = "&."
        Me.ToolTip1.SetToolTip(Me.cmdNextPlayOrder, "Next play order/cue (Hold Shift+click for next cue)")
        Me.cmdNextPlayOrder.UseVisualStyleBackColor = True
        '
        'cmdPrevPlayOrder
        '
        Me.cmdPrevPlayOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPrevPlayOrder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPrevPlayOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrevPlayOrder.ForeColor = System.Drawing.Color.Transparent
        Me.cmdPrevPlayOrder.Location = New System.Drawing.Point(0, 247)
        Me.cmdPrevPlayOrder.Name = "cmdPrevPlayOrder"
        Me.cmdPrevPlayOrder.Size = New System.Drawing.Size(38, 20)
        Me.cmdPrevPlayOrder.TabIndex = 12
        Me.cmdPrevPlayOrder.Text = "&,"
        Me.ToolTip1.SetToolTip(Me.cmdPrevPlayOrder, "Previous play order/cue (Hold shift+click for prev cue)")
        Me.cmdPrevPlayOrder.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Play order"
        '
        'AxVideoCapX1Recorder
        '
        Me.AxVideoCapX1Recorder.Enabled = True
        Me.AxVideoCapX1Recorder.Location = New System.Drawing.Point(4, 179)
        Me.AxVideoCapX1Recorder.Name = "AxVideoCapX1Recorder"
        Me.AxVideoCapX1Recorder.OcxState = CType(resources.GetObject("AxVideoCapX1Recorder.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxVideoCapX1Recorder.Size = New System.Drawing.Size(146, 96)
        Me.AxVideoCapX1Recorder.TabIndex = 14
        Me.AxVideoCapX1Recorder.Visible = False
        '
        'TabProjView
        '
        Me.TabProjView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.TabProjView, 2)
        Me.TabProjView.Controls.Add(Me.TabFeedView1)
        Me.TabProjView.Controls.Add(Me.TabFeedView2)
        Me.TabProjView.Controls.Add(Me.TabFeedView3)
        Me.TabProjView.Controls.Add(Me.TabFeedView4)
        Me.TabProjView.Controls.Add(Me.TabFeedView5)
        Me.TabProjView.ImageList = Me.ilMenuAndToolbar
        Me.TabProjView.Location = New System.Drawing.Point(308, 3)
        Me.TabProjView.Name = "TabProjView"
        Me.TabProjView.SelectedIndex = 0
        Me.TabProjView.Size = New System.Drawing.Size(322, 224)
        Me.TabProjView.TabIndex = 14
        '
        'TabFeedView1
        '
        Me.TabFeedView1.Controls.Add(Me.lblFeed1Alarm)
        Me.TabFeedView1.Controls.Add(Me.picPrimaryMonMiniView)
        Me.TabFeedView1.Controls.Add(Me.picMiniProjView1)
        Me.TabFeedView1.Controls.Add(Me.picMiniProjView0)
        Me.TabFeedView1.ImageKey = "(none)"
        Me.TabFeedView1.Location = New System.Drawing.Point(4, 23)
        Me.TabFeedView1.Name = "TabFeedView1"
        Me.TabFeedView1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFeedView1.Size = New System.Drawing.Size(314, 197)
        Me.TabFeedView1.TabIndex = 1
        Me.TabFeedView1.Text = "Feed1"
        Me.TabFeedView1.UseVisualStyleBackColor = True
        '
        'lblFeed1Alarm
        '
        Me.lblFeed1Alarm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFeed1Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFeed1Alarm.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeed1Alarm.Location = New System.Drawing.Point(0, 0)
        Me.lblFeed1Alarm.Name = "lblFeed1Alarm"
        Me.lblFeed1Alarm.Size = New System.Drawing.Size(316, 60)
        Me.lblFeed1Alarm.TabIndex = 4
        Me.lblFeed1Alarm.Text = "Alarm/timer time reached. Click to dismiss."
        Me.lblFeed1Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFeed1Alarm.Visible = False
        '
        'picPrimaryMonMiniView
        '
        Me.picPrimaryMonMiniView.Location = New System.Drawing.Point(208, 134)
        Me.picPrimaryMonMiniView.Name = "picPrimaryMonMiniView"
        Me.picPrimaryMonMiniView.Size = New System.Drawing.Size(100, 50)
        Me.picPrimaryMonMiniView.TabIndex = 3
        Me.picPrimaryMonMiniView.TabStop = False
        Me.picPrimaryMonMiniView.Visible = False
        '
        'picMiniProjView1
        '
        Me.picMiniProjView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picMiniProjView1.BackColor = System.Drawing.Color.Black
        Me.picMiniProjView1.BackgroundImage = CType(resources.GetObject("picMiniProjView1.BackgroundImage"), System.Drawing.Image)
        Me.picMiniProjView1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picMiniProjView1.Location = New System.Drawing.Point(3, 3)
        Me.picMiniProjView1.Name = "picMiniProjView1"
        Me.picMiniProjView1.Size = New System.Drawing.Size(308, 191)
        Me.picMiniProjView1.TabIndex = 1
        Me.picMiniProjView1.TabStop = False
        Me.picMiniProjView1.Visible = False
        '
        'picMiniProjView0
        '
        Me.picMiniProjView0.BackColor = System.Drawing.Color.Black
        Me.picMiniProjView0.Location = New System.Drawing.Point(3, 3)
        Me.picMiniProjView0.Name = "picMiniProjView0"
        Me.picMiniProjView0.Size = New System.Drawing.Size(320, 190)
        Me.picMiniProjView0.TabIndex = 2
        Me.picMiniProjView0.TabStop = False
        Me.picMiniProjView0.Visible = False
        '
        'TabFeedView2
        '
        Me.TabFeedView2.Controls.Add(Me.lblFeed2Alarm)
        Me.TabFeedView2.Controls.Add(Me.picMiniProjView2)
        Me.TabFeedView2.Location = New System.Drawing.Point(4, 23)
        Me.TabFeedView2.Name = "TabFeedView2"
        Me.TabFeedView2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFeedView2.Size = New System.Drawing.Size(314, 197)
        Me.TabFeedView2.TabIndex = 2
        Me.TabFeedView2.Text = "Feed2"
        Me.TabFeedView2.UseVisualStyleBackColor = True
        '
        'lblFeed2Alarm
        '
        Me.lblFeed2Alarm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFeed2Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFeed2Alarm.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeed2Alarm.Location = New System.Drawing.Point(0, 0)
        Me.lblFeed2Alarm.Name = "lblFeed2Alarm"
        Me.lblFeed2Alarm.Size = New System.Drawing.Size(316, 60)
        Me.lblFeed2Alarm.TabIndex = 5
        Me.lblFeed2Alarm.Text = "Alarm/timer time reached. Click to dismiss."
        Me.lblFeed2Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFeed2Alarm.Visible = False
        '
        'picMiniProjView2
        '
        Me.picMiniProjView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picMiniProjView2.BackColor = System.Drawing.Color.Black
        Me.picMiniProjView2.BackgroundImage = CType(resources.GetObject("picMiniProjView2.BackgroundImage"), System.Drawing.Image)
        Me.picMiniProjView2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picMiniProjView2.Location = New System.Drawing.Point(3, 3)
        Me.picMiniProjView2.Name = "picMiniProjView2"
        Me.picMiniProjView2.Size = New System.Drawing.Size(308, 191)
        Me.picMiniProjView2.TabIndex = 2
        Me.picMiniProjView2.TabStop = False
        Me.picMiniProjView2.Visible = False
        '
        'TabFeedView3
        '
        Me.TabFeedView3.Controls.Add(Me.lblFeed3Alarm)
        Me.TabFeedView3.Controls.Add(Me.picMiniProjView3)
        Me.TabFeedView3.Location = New System.Drawing.Point(4, 23)
        Me.TabFeedView3.Name = "TabFeedView3"
        Me.TabFeedView3.Size = New System.Drawing.Size(314, 197)
        Me.TabFeedView3.TabIndex = 3
        Me.TabFeedView3.Text = "Feed3"
        Me.TabFeedView3.UseVisualStyleBackColor = True
        '
        'lblFeed3Alarm
        '
        Me.lblFeed3Alarm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFeed3Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFeed3Alarm.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeed3Alarm.Location = New System.Drawing.Point(0, 0)
        Me.lblFeed3Alarm.Name = "lblFeed3Alarm"
        Me.lblFeed3Alarm.Size = New System.Drawing.Size(316, 60)
        Me.lblFeed3Alarm.TabIndex = 5
        Me.lblFeed3Alarm.Text = "Alarm/timer time reached. Click to dismiss."
        Me.lblFeed3Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFeed3Alarm.Visible = False
        '
        'picMiniProjView3
        '
        Me.picMiniProjView3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picMiniProjView3.BackColor = System.Drawing.Color.Black
        Me.picMiniProjView3.BackgroundImage = CType(resources.GetObject("picMiniProjView3.BackgroundImage"), System.Drawing.Image)
        Me.picMiniProjView3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picMiniProjView3.Location = New System.Drawing.Point(3, 3)
        Me.picMiniProjView3.Name = "picMiniProjView3"
        Me.picMiniProjView3.Size = New System.Drawing.Size(308, 191)
        Me.picMiniProjView3.TabIndex = 3
        Me.picMiniProjView3.TabStop = False
        Me.picMiniProjView3.Visible = False
        '
        'TabFeedView4
        '
        Me.TabFeedView4.Controls.Add(Me.lblFeed4Alarm)
        Me.TabFeedView4.Controls.Add(Me.picMiniProjView4)
        Me.TabFeedView4.Location = New System.Drawing.Point(4, 23)
        Me.TabFeedView4.Name = "TabFeedView4"
        Me.TabFeedView4.Size = New System.Drawing.Size(314, 197)
        Me.TabFeedView4.TabIndex = 4
        Me.TabFeedView4.Text = "Feed4"
        Me.TabFeedView4.UseVisualStyleBackColor = True
        '
        'lblFeed4Alarm
        '
        Me.lblFeed4Alarm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFeed4Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFeed4Alarm.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeed4Alarm.Location = New System.Drawing.Point(0, 0)
        Me.lblFeed4Alarm.Name = "lblFeed4Alarm"
        Me.lblFeed4Alarm.Size = New System.Drawing.Size(316, 60)
        Me.lblFeed4Alarm.TabIndex = 5
        Me.lblFeed4Alarm.Text = "Alarm/timer time reached. Click to dismiss."
        Me.lblFeed4Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFeed4Alarm.Visible = False
        '
        'picMiniProjView4
        '
        Me.picMiniProjView4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picMiniProjView4.BackColor = System.Drawing.Color.Black
        Me.picMiniProjView4.BackgroundImage = CType(resources.GetObject("picMiniProjView4.BackgroundImage"), System.Drawing.Image)
        Me.picMiniProjView4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picMiniProjView4.Location = New System.Drawing.Point(3, 3)
        Me.picMiniProjView4.Name = "picMiniProjView4"
        Me.picMiniProjView4.Size = New System.Drawing.Size(308, 191)
        Me.picMiniProjView4.TabIndex = 4
        Me.picMiniProjView4.TabStop = False
        Me.picMiniProjView4.Visible = False
        '
        'TabFeedView5
        '
        Me.TabFeedView5.Controls.Add(Me.lblFeed5Alarm)
        Me.TabFeedView5.Controls.Add(Me.picMiniProjView5)
        Me.TabFeedView5.Location = New System.Drawing.Point(4, 23)
        Me.TabFeedView5.Name = "TabFeedView5"
        Me.TabFeedView5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFeedView5.Size = New System.Drawing.Size(314, 197)
        Me.TabFeedView5.TabIndex = 5
        Me.TabFeedView5.Text = "Feed5"
        Me.TabFeedView5.UseVisualStyleBackColor = True
        '
        'lblFeed5Alarm
        '
        Me.lblFeed5Alarm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFeed5Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFeed5Alarm.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeed5Alarm.Location = New System.Drawing.Point(0, 0)
        Me.lblFeed5Alarm.Name = "lblFeed5Alarm"
        Me.lblFeed5Alarm.Size = New System.Drawing.Size(316, 60)
        Me.lblFeed5Alarm.TabIndex = 6
        Me.lblFeed5Alarm.Text = "Alarm/timer time reached. Click to dismiss."
        Me.lblFeed5Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFeed5Alarm.Visible = False
        '
        'picMiniProjView5
        '
        Me.picMiniProjView5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picMiniProjView5.BackColor = System.Drawing.Color.Black
        Me.picMiniProjView5.BackgroundImage = CType(resources.GetObject("picMiniProjView5.BackgroundImage"), System.Drawing.Image)
        Me.picMiniProjView5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picMiniProjView5.Location = New System.Drawing.Point(3, 3)
        Me.picMiniProjView5.Name = "picMiniProjView5"
        Me.picMiniProjView5.Size = New System.Drawing.Size(308, 191)
        Me.picMiniProjView5.TabIndex = 5
        Me.picMiniProjView5.TabStop = False
        Me.picMiniProjView5.Visible = False
        '
        'TabMedia
        '
        Me.TabMedia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.TabMedia, 2)
        Me.TabMedia.Controls.Add(Me.BiblePage)
        Me.TabMedia.Controls.Add(Me.SpontTextPage)
        Me.TabMedia.Controls.Add(Me.AnnouncementPage)
        Me.TabMedia.Controls.Add(Me.MessagePage)
        Me.TabMedia.Controls.Add(Me.VideoPage)
        Me.TabMedia.Controls.Add(Me.AudioPage)
        Me.TabMedia.Controls.Add(Me.CDPage)
        Me.TabMedia.Controls.Add(Me.DVDPage)
        Me.TabMedia.Controls.Add(Me.OtherPage)
        Me.TabMedia.ItemSize = New System.Drawing.Size(35, 18)
        Me.TabMedia.Location = New System.Drawing.Point(3, 3)
        Me.TabMedia.Name = "TabMedia"
        Me.TableLayoutPanel1.SetRowSpan(Me.TabMedia, 2)
        Me.TabMedia.SelectedIndex = 0
        Me.TabMedia.Size = New System.Drawing.Size(299, 332)
        Me.TabMedia.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabMedia.TabIndex = 32
        '
        'BiblePage
        '
        Me.BiblePage.BackColor = System.Drawing.Color.White
        Me.BiblePage.Controls.Add(Me.pnlBibleLineLengthOuter)
        Me.BiblePage.Controls.Add(Me.lblBible4)
        Me.BiblePage.Controls.Add(Me.gbBibleCopyPaste)
        Me.BiblePage.Controls.Add(Me.gbBibleSearchResults)
        Me.BiblePage.Controls.Add(Me.Label18)
        Me.BiblePage.Controls.Add(Me.Label17)
        Me.BiblePage.Controls.Add(Me.cboBibleVersionsSource)
        Me.BiblePage.Controls.Add(Me.cmdBibleDisplayOptions)
        Me.BiblePage.Controls.Add(Me.Label4)
        Me.BiblePage.Controls.Add(Me.cmdBibleAddToCue)
        Me.BiblePage.Controls.Add(Me.cmdBibleCopyPaste)
        Me.BiblePage.Controls.Add(Me.cmdBibleSelect)
        Me.BiblePage.Controls.Add(Me.cboToVerse)
        Me.BiblePage.Controls.Add(Me.cboToChapter)
        Me.BiblePage.Controls.Add(Me.cboFromVerse)
        Me.BiblePage.Controls.Add(Me.cboFromChapter)
        Me.BiblePage.Controls.Add(Me.lblBibleTo)
        Me.BiblePage.Controls.Add(Me.lblBibleFrom)
        Me.BiblePage.Controls.Add(Me.cboToBook)
        Me.BiblePage.Controls.Add(Me.cboFromBook)
        Me.BiblePage.Controls.Add(Me.cboBibleVersions)
        Me.BiblePage.Controls.Add(Me.lblBible1)
        Me.BiblePage.Controls.Add(Me.txtBibleReference)
        Me.BiblePage.Location = New System.Drawing.Point(4, 22)
        Me.BiblePage.Name = "BiblePage"
        Me.BiblePage.Padding = New System.Windows.Forms.Padding(3)
        Me.BiblePage.Size = New System.Drawing.Size(291, 306)
        Me.BiblePage.TabIndex = 0
        Me.BiblePage.Text = "Bible"
        '
        'pnlBibleLineLengthOuter
        '
        Me.pnlBibleLineLengthOuter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBibleLineLengthOuter.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlBibleLineLengthOuter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBibleLineLengthOuter.Controls.Add(Me.pnlBibleLineLengthInner)
        Me.pnlBibleLineLengthOuter.Location = New System.Drawing.Point(15, 281)
        Me.pnlBibleLineLengthOuter.Name = "pnlBibleLineLengthOuter"
        Me.pnlBibleLineLengthOuter.Size = New System.Drawing.Size(66, 15)
        Me.pnlBibleLineLengthOuter.TabIndex = 64
        Me.pnlBibleLineLengthOuter.Visible = False
        '
        'pnlBibleLineLengthInner
        '
        Me.pnlBibleLineLengthInner.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBibleLineLengthInner.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlBibleLineLengthInner.Location = New System.Drawing.Point(0, 0)
        Me.pnlBibleLineLengthInner.Name = "pnlBibleLineLengthInner"
        Me.pnlBibleLineLengthInner.Size = New System.Drawing.Size(66, 15)
        Me.pnlBibleLineLengthInner.TabIndex = 38
        '
        'lblBible4
        '
        Me.lblBible4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBible4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBible4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBible4.Location = New System.Drawing.Point(0, 0)
        Me.lblBible4.Name = "lblBible4"
        Me.lblBible4.Size = New System.Drawing.Size(291, 23)
        Me.lblBible4.TabIndex = 48
        Me.lblBible4.Text = "Bible passage selection:"
        Me.lblBible4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbBibleCopyPaste
        '
        Me.gbBibleCopyPaste.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbBibleCopyPaste.Controls.Add(Me.TabBibleCopyPaste)
        Me.gbBibleCopyPaste.Controls.Add(Me.cmdBibleCopyPasteClear)
        Me.gbBibleCopyPaste.Controls.Add(Me.cmdBibleCopyPasteClose)
        Me.gbBibleCopyPaste.Controls.Add(Me.cmdBibleCopyPasteSelect)
        Me.gbBibleCopyPaste.Location = New System.Drawing.Point(0, 21)
        Me.gbBibleCopyPaste.Name = "gbBibleCopyPaste"
        Me.gbBibleCopyPaste.Size = New System.Drawing.Size(290, 253)
        Me.gbBibleCopyPaste.TabIndex = 27
        Me.gbBibleCopyPaste.TabStop = False
        Me.gbBibleCopyPaste.Text = "Paste bible text from external source into box below, put reference (IE: John3:16" & _
            ") on the first line by itself, then click 'Select'. See help for more formatting" & _
            " options."
        Me.gbBibleCopyPaste.Visible = False
        '
        'TabBibleCopyPaste
        '
        Me.TabBibleCopyPaste.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabBibleCopyPaste.Controls.Add(Me.TabPageBiblePrimaryLang)
        Me.TabBibleCopyPaste.Controls.Add(Me.TabPageBibleSecondaryLang)
        Me.TabBibleCopyPaste.Location = New System.Drawing.Point(3, 59)
        Me.TabBibleCopyPaste.Name = "TabBibleCopyPaste"
        Me.TabBibleCopyPaste.SelectedIndex = 0
        Me.TabBibleCopyPaste.Size = New System.Drawing.Size(289, 160)
        Me.TabBibleCopyPaste.TabIndex = 4
        '
        'TabPageBiblePrimaryLang
        '
        Me.TabPageBiblePrimaryLang.Controls.Add(Me.txtBibleCopyPaste)
        Me.TabPageBiblePrimaryLang.Location = New System.Drawing.Point(4, 22)
        Me.TabPageBiblePrimaryLang.Name = "TabPageBiblePrimaryLang"
        Me.TabPageBiblePrimaryLang.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBiblePrimaryLang.Size = New System.Drawing.Size(281, 134)
        Me.TabPageBiblePrimaryLang.TabIndex = 0
        Me.TabPageBiblePrimaryLang.Text = "Primary language"
        Me.TabPageBiblePrimaryLang.UseVisualStyleBackColor = True
        '
        'txtBibleCopyPaste
        '
        Me.txtBibleCopyPaste.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBibleCopyPaste.BackColor = System.Drawing.Color.White
        Me.txtBibleCopyPaste.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBibleCopyPaste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBibleCopyPaste.Location = New System.Drawing.Point(0, 0)
        Me.txtBibleCopyPaste.Multiline = True
        Me.txtBibleCopyPaste.Name = "txtBibleCopyPaste"
        Me.txtBibleCopyPaste.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBibleCopyPaste.Size = New System.Drawing.Size(280, 134)
        Me.txtBibleCopyPaste.TabIndex = 1
        '
        'TabPageBibleSecondaryLang
        '
        Me.TabPageBibleSecondaryLang.Controls.Add(Me.txtBibleCopyPasteAltLang)
        Me.TabPageBibleSecondaryLang.Location = New System.Drawing.Point(4, 22)
        Me.TabPageBibleSecondaryLang.Name = "TabPageBibleSecondaryLang"
        Me.TabPageBibleSecondaryLang.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBibleSecondaryLang.Size = New System.Drawing.Size(281, 134)
        Me.TabPageBibleSecondaryLang.TabIndex = 1
        Me.TabPageBibleSecondaryLang.Text = "Alternate language"
        Me.TabPageBibleSecondaryLang.UseVisualStyleBackColor = True
        '
        'txtBibleCopyPasteAltLang
        '
        Me.txtBibleCopyPasteAltLang.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBibleCopyPasteAltLang.BackColor = System.Drawing.Color.White
        Me.txtBibleCopyPasteAltLang.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBibleCopyPasteAltLang.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBibleCopyPasteAltLang.Location = New System.Drawing.Point(0, 0)
        Me.txtBibleCopyPasteAltLang.Multiline = True
        Me.txtBibleCopyPasteAltLang.Name = "txtBibleCopyPasteAltLang"
        Me.txtBibleCopyPasteAltLang.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBibleCopyPasteAltLang.Size = New System.Drawing.Size(280, 134)
        Me.txtBibleCopyPasteAltLang.TabIndex = 2
        '
        'cmdBibleCopyPasteClear
        '
        Me.cmdBibleCopyPasteClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdBibleCopyPasteClear.Location = New System.Drawing.Point(6, 225)
        Me.cmdBibleCopyPasteClear.Name = "cmdBibleCopyPasteClear"
        Me.cmdBibleCopyPasteClear.Size = New System.Drawing.Size(75, 20)
        Me.cmdBibleCopyPasteClear.TabIndex = 3
        Me.cmdBibleCopyPasteClear.Text = "Clear"
        Me.cmdBibleCopyPasteClear.UseVisualStyleBackColor = True
        '
        'cmdBibleCopyPasteClose
        '
        Me.cmdBibleCopyPasteClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBibleCopyPasteClose.Location = New System.Drawing.Point(206, 225)
        Me.cmdBibleCopyPasteClose.Name = "cmdBibleCopyPasteClose"
        Me.cmdBibleCopyPasteClose.Size = New System.Drawing.Size(75, 20)
        Me.cmdBibleCopyPasteClose.TabIndex = 2
        Me.cmdBibleCopyPasteClose.Text = "Close"
        Me.cmdBibleCopyPasteClose.UseVisualStyleBackColor = True
        '
        'cmdBibleCopyPasteSelect
        '
        Me.cmdBibleCopyPasteSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBibleCopyPasteSelect.Enabled = False
        Me.cmdBibleCopyPasteSelect.Location = New System.Drawing.Point(125, 225)
        Me.cmdBibleCopyPasteSelect.Name = "cmdBibleCopyPasteSelect"
        Me.cmdBibleCopyPasteSelect.Size = New System.Drawing.Size(75, 20)
        Me.cmdBibleCopyPasteSelect.TabIndex = 1
        Me.cmdBibleCopyPasteSelect.Text = "Select"
        Me.cmdBibleCopyPasteSelect.UseVisualStyleBackColor = True
        '
        'gbBibleSearchResults
        '
        Me.gbBibleSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbBibleSearchResults.Controls.Add(Me.cmdBibleSearchResultsClose)
        Me.gbBibleSearchResults.Controls.Add(Me.lbBibleSearchResults)
        Me.gbBibleSearchResults.Location = New System.Drawing.Point(0, 31)
        Me.gbBibleSearchResults.Name = "gbBibleSearchResults"
        Me.gbBibleSearchResults.Size = New System.Drawing.Size(290, 244)
        Me.gbBibleSearchResults.TabIndex = 28
        Me.gbBibleSearchResults.TabStop = False
        Me.gbBibleSearchResults.Text = "Bible search results. Single-click a verse to preview it, double-click a verse to " & _
            "select it."
        Me.gbBibleSearchResults.Visible = False
        '
        'cmdBibleSearchResultsClose
        '
        Me.cmdBibleSearchResultsClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBibleSearchResultsClose.Location = New System.Drawing.Point(209, 215)
        Me.cmdBibleSearchResultsClose.Name = "cmdBibleSearchResultsClose"
        Me.cmdBibleSearchResultsClose.Size = New System.Drawing.Size(75, 20)
        Me.cmdBibleSearchResultsClose.TabIndex = 1
        Me.cmdBibleSearchResultsClose.Text = "Close"
        Me.cmdBibleSearchResultsClose.UseVisualStyleBackColor = True
        '
        'lbBibleSearchResults
        '
        Me.lbBibleSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbBibleSearchResults.FormattingEnabled = True
        Me.lbBibleSearchResults.Location = New System.Drawing.Point(49, 49)
        Me.lbBibleSearchResults.Name = "lbBibleSearchResults"
        Me.lbBibleSearchResults.Size = New System.Drawing.Size(173, 134)
        Me.lbBibleSearchResults.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(23, 217)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(44, 13)
        Me.Label18.TabIndex = 63
        Me.Label18.Text = "Source:"
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(24, 244)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 13)
        Me.Label17.TabIndex = 62
        Me.Label17.Text = "Version:"
        '
        'cboBibleVersionsSource
        '
        Me.cboBibleVersionsSource.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboBibleVersionsSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBibleVersionsSource.FormattingEnabled = True
        Me.cboBibleVersionsSource.Items.AddRange(New Object() {"Installed versions", "XML Bible files", "Internet: XML Bible Web API"})
        Me.cboBibleVersionsSource.Location = New System.Drawing.Point(73, 214)
        Me.cboBibleVersionsSource.Name = "cboBibleVersionsSource"
        Me.cboBibleVersionsSource.Size = New System.Drawing.Size(174, 21)
        Me.cboBibleVersionsSource.TabIndex = 10
        '
        'cmdBibleDisplayOptions
        '
        Me.cmdBibleDisplayOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBibleDisplayOptions.Location = New System.Drawing.Point(189, 280)
        Me.cmdBibleDisplayOptions.Name = "cmdBibleDisplayOptions"
    End Sub
End Class
