Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        ToolTip1.SetToolTip(lstAudioFiles, "Click to select, drag-drop to change order, right-click for more options")
        lstAudioFiles.UseCompatibleStateImageBehavior = False
        lstAudioFiles.View = System.Windows.Forms.View.Details
        ColumnHeader1.Width = 150
        AudioListContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {AudioListMenuSelectItems, AudioListMenuRemoveSelectedItems, ToolStripSeparator30, AudioListMenuLoopSelectedItem, AudioListMenuLoopList, AudioListMenuShuffleList})
        AudioListContextMenuStrip.Name = "AudioListContextMenuStrip"
        AudioListContextMenuStrip.Size = New System.Drawing.Size(204, 120)
        AudioListMenuSelectItems.Name = "AudioListMenuSelectItems"
        AudioListMenuSelectItems.Size = New System.Drawing.Size(203, 22)
        AudioListMenuSelectItems.Text = "Select audio file(s)..."
        AudioListMenuRemoveSelectedItems.Name = "AudioListMenuRemoveSelectedItems"
        AudioListMenuRemoveSelectedItems.Size = New System.Drawing.Size(203, 22)
        AudioListMenuRemoveSelectedItems.Text = "Remove selected item(s)"
        ToolStripSeparator30.Name = "ToolStripSeparator30"
        ToolStripSeparator30.Size = New System.Drawing.Size(200, 6)
        AudioListMenuLoopSelectedItem.Name = "AudioListMenuLoopSelectedItem"
        AudioListMenuLoopSelectedItem.Size = New System.Drawing.Size(203, 22)
        AudioListMenuLoopSelectedItem.Text = "Loop current clip"
        AudioListMenuLoopList.Name = "AudioListMenuLoopList"
        AudioListMenuLoopList.Size = New System.Drawing.Size(203, 22)
        AudioListMenuLoopList.Text = "Loop current list"
        AudioListMenuShuffleList.Name = "AudioListMenuShuffleList"
        AudioListMenuShuffleList.Size = New System.Drawing.Size(203, 22)
        AudioListMenuShuffleList.Text = "Shuffle list"
        HscrollAudioPlayerPosition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        HscrollAudioPlayerPosition.LargeChange = 1
        HscrollAudioPlayerPosition.Location = New System.Drawing.Point(4, 143)
        HscrollAudioPlayerPosition.Maximum = 0
        HscrollAudioPlayerPosition.Name = "HscrollAudioPlayerPosition"
        HscrollAudioPlayerPosition.Size = New System.Drawing.Size(280, 17)
        HscrollAudioPlayerPosition.TabIndex = 13
        cmdAudioAddToCueAsPlaylist.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdAudioAddToCueAsPlaylist.Enabled = False
        cmdAudioAddToCueAsPlaylist.Location = New System.Drawing.Point(153, 275)
        cmdAudioAddToCueAsPlaylist.Name = "cmdAudioAddToCueAsPlaylist"
        cmdAudioAddToCueAsPlaylist.Size = New System.Drawing.Size(132, 23)
        cmdAudioAddToCueAsPlaylist.TabIndex = 2
        cmdAudioAddToCueAsPlaylist.Text = "Add all to cue as playlist"
        cmdAudioAddToCueAsPlaylist.UseVisualStyleBackColor = True
        cmdAudioSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdAudioSelect.Location = New System.Drawing.Point(152, 217)
        cmdAudioSelect.Name = "cmdAudioSelect"
        cmdAudioSelect.Size = New System.Drawing.Size(132, 23)
        cmdAudioSelect.TabIndex = 0
        cmdAudioSelect.Text = "Select audio file(s)..."
        cmdAudioSelect.UseVisualStyleBackColor = True
        cmdAudioAddToCue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdAudioAddToCue.Enabled = False
        cmdAudioAddToCue.Location = New System.Drawing.Point(153, 246)
        cmdAudioAddToCue.Name = "cmdAudioAddToCue"
        cmdAudioAddToCue.Size = New System.Drawing.Size(131, 23)
        cmdAudioAddToCue.TabIndex = 1
        cmdAudioAddToCue.Text = "Add selected to cue"
        cmdAudioAddToCue.UseVisualStyleBackColor = True
        cmdAudioPlayerPlay.Anchor = System.Windows.Forms.AnchorStyles.Right
        cmdAudioPlayerPlay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        cmdAudioPlayerPlay.Enabled = False
        cmdAudioPlayerPlay.Location = New System.Drawing.Point(221, 32)
        cmdAudioPlayerPlay.Name = "cmdAudioPlayerPlay"
        cmdAudioPlayerPlay.Size = New System.Drawing.Size(30, 30)
        cmdAudioPlayerPlay.TabIndex = 3
        cmdAudioPlayerPlay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        cmdAudioPlayerPlay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        ToolTip1.SetToolTip(cmdAudioPlayerPlay, "Play/pause")
        cmdAudioPlayerPlay.UseVisualStyleBackColor = True
        lblAudio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblAudio.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblAudio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblAudio.Location = New System.Drawing.Point(0, 0)
        lblAudio.Name = "lblAudio"
        lblAudio.Size = New System.Drawing.Size(291, 23)
        lblAudio.TabIndex = 5
        lblAudio.Text = "Audio files"
        lblAudio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        ShapeContainer2.Location = New System.Drawing.Point(3, 3)
        ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        ShapeContainer2.Name = "ShapeContainer2"
        ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {LineAudioPlayerPositionIn, LineAudioPlayerPositionOut})
        ShapeContainer2.Size = New System.Drawing.Size(285, 300)
        ShapeContainer2.TabIndex = 51
        ShapeContainer2.TabStop = False
        LineAudioPlayerPositionIn.BorderWidth = 3
        LineAudioPlayerPositionIn.Name = "LineAudioPlayerPositionIn"
        LineAudioPlayerPositionIn.X1 = 20
        LineAudioPlayerPositionIn.X2 = 20
        LineAudioPlayerPositionIn.Y1 = 124
        LineAudioPlayerPositionIn.Y2 = 137
        LineAudioPlayerPositionOut.BorderWidth = 3
        LineAudioPlayerPositionOut.Name = "LineAudioPlayerPositionOut"
        LineAudioPlayerPositionOut.X1 = 259
        LineAudioPlayerPositionOut.X2 = 259
        LineAudioPlayerPositionOut.Y1 = 124
        LineAudioPlayerPositionOut.Y2 = 137
        AxVideoCapX3AudioPlayer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        AxVideoCapX3AudioPlayer.Enabled = True
        AxVideoCapX3AudioPlayer.Location = New System.Drawing.Point(183, 212)
        AxVideoCapX3AudioPlayer.Name = "AxVideoCapX3AudioPlayer"
        AxVideoCapX3AudioPlayer.OcxState = CType(resources.GetObject("AxVideoCapX3AudioPlayer.OcxState"), System.Windows.Forms.AxHost.State)
        AxVideoCapX3AudioPlayer.Size = New System.Drawing.Size(86, 57)
        AxVideoCapX3AudioPlayer.TabIndex = 0
        AxVideoCapX3AudioPlayer.Visible = False
        CDPage.BackColor = System.Drawing.Color.White
        CDPage.Controls.Add(Me.lblCDTotalTracks)
        CDPage.Controls.Add(Me.chkCDEnableCDPlayer)
        CDPage.Controls.Add(Me.picCDVolume)
        CDPage.Controls.Add(Me.vscCDVolume)
        CDPage.Controls.Add(Me.lblCDLength)
        CDPage.Controls.Add(Me.lblCDTrackLength)
        CDPage.Controls.Add(Me.lblCD2)
        CDPage.Controls.Add(Me.lblCD1)
        CDPage.Controls.Add(Me.txtCDInfo)
        CDPage.Controls.Add(Me.tsCDTools)
        CDPage.Controls.Add(Me.cmdCDTrackAddToCue)
        CDPage.Controls.Add(Me.cmdCDNext)
        CDPage.Controls.Add(Me.cmdCDFF)
        CDPage.Controls.Add(Me.cmdCDRew)
        CDPage.Controls.Add(Me.cmdCDPrev)
        CDPage.Controls.Add(Me.cmdCDPlay)
        CDPage.Controls.Add(Me.lblCDs)
        CDPage.Location = New System.Drawing.Point(4, 22)
        CDPage.Name = "CDPage"
        CDPage.Padding = New System.Windows.Forms.Padding(3)
        CDPage.Size = New System.Drawing.Size(291, 306)
        CDPage.TabIndex = 4
        CDPage.Text = "CD"
        lblCDTotalTracks.Anchor = System.Windows.Forms.AnchorStyles.Top
        lblCDTotalTracks.AutoSize = True
        lblCDTotalTracks.Location = New System.Drawing.Point(96, 136)
        lblCDTotalTracks.Name = "lblCDTotalTracks"
        lblCDTotalTracks.Size = New System.Drawing.Size(69, 13)
        lblCDTotalTracks.TabIndex = 43
        lblCDTotalTracks.Text = "Total tracks: "
        chkCDEnableCDPlayer.Anchor = System.Windows.Forms.AnchorStyles.Top
        chkCDEnableCDPlayer.AutoSize = True
        chkCDEnableCDPlayer.Location = New System.Drawing.Point(57, 44)
        chkCDEnableCDPlayer.Name = "chkCDEnableCDPlayer"
        chkCDEnableCDPlayer.Size = New System.Drawing.Size(108, 17)
        chkCDEnableCDPlayer.TabIndex = 42
        chkCDEnableCDPlayer.Text = "Enable CD player"
        chkCDEnableCDPlayer.UseVisualStyleBackColor = True
        picCDVolume.Anchor = System.Windows.Forms.AnchorStyles.Top
        picCDVolume.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        picCDVolume.Location = New System.Drawing.Point(57, 67)
        picCDVolume.Name = "picCDVolume"
        picCDVolume.Size = New System.Drawing.Size(18, 18)
        picCDVolume.TabIndex = 41
        picCDVolume.TabStop = False
        vscCDVolume.Anchor = System.Windows.Forms.AnchorStyles.Top
        vscCDVolume.Location = New System.Drawing.Point(57, 85)
        vscCDVolume.Name = "vscCDVolume"
        vscCDVolume.Size = New System.Drawing.Size(17, 92)
        vscCDVolume.TabIndex = 18
        lblCDLength.Anchor = System.Windows.Forms.AnchorStyles.Top
        lblCDLength.AutoSize = True
        lblCDLength.Location = New System.Drawing.Point(183, 117)
        lblCDLength.Name = "lblCDLength"
        lblCDLength.Size = New System.Drawing.Size(34, 13)
        lblCDLength.TabIndex = 17
        lblCDLength.Text = "00:00"
        lblCDTrackLength.Anchor = System.Windows.Forms.AnchorStyles.Top
        lblCDTrackLength.AutoSize = True
        lblCDTrackLength.Location = New System.Drawing.Point(198, 99)
        lblCDTrackLength.Name = "lblCDTrackLength"
        lblCDTrackLength.Size = New System.Drawing.Size(34, 13)
        lblCDTrackLength.TabIndex = 16
        lblCDTrackLength.Text = "00:00"
        lblCD2.Anchor = System.Windows.Forms.AnchorStyles.Top
        lblCD2.AutoSize = True
        lblCD2.Location = New System.Drawing.Point(96, 117)
        lblCD2.Name = "lblCD2"
        lblCD2.Size = New System.Drawing.Size(84, 13)
        lblCD2.TabIndex = 15
        lblCD2.Text = "Total CD length:"
        lblCD1.Anchor = System.Windows.Forms.AnchorStyles.Top
        lblCD1.AutoSize = True
        lblCD1.Location = New System.Drawing.Point(96, 99)
        lblCD1.Name = "lblCD1"
        lblCD1.Size = New System.Drawing.Size(103, 13)
        lblCD1.TabIndex = 14
        lblCD1.Text = "Current track length:"
        txtCDInfo.Anchor = System.Windows.Forms.AnchorStyles.Top
        txtCDInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCDInfo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCDInfo.Location = New System.Drawing.Point(99, 67)
        txtCDInfo.Name = "txtCDInfo"
        txtCDInfo.ReadOnly = True
        txtCDInfo.Size = New System.Drawing.Size(133, 29)
        txtCDInfo.TabIndex = 13
        tsCDTools.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        tsCDTools.Dock = System.Windows.Forms.DockStyle.None
        tsCDTools.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        tsCDTools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmdCDTools})
        tsCDTools.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        tsCDTools.Location = New System.Drawing.Point(120, 264)
        tsCDTools.Name = "tsCDTools"
        tsCDTools.Size = New System.Drawing.Size(30, 25)
        tsCDTools.TabIndex = 6
        cmdCDTools.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        cmdCDTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuCDLoopCurrentTrack, mnuCDLoopCD, ToolStripSeparator11, mnuCDCreatePlaylist, ToolStripSeparator18, mnuCDSelectCDDrive})
        cmdCDTools.Image = CType(resources.GetObject("cmdCDTools.Image"), System.Drawing.Image)
        cmdCDTools.ImageTransparentColor = System.Drawing.Color.Magenta
        cmdCDTools.Name = "cmdCDTools"
        cmdCDTools.Size = New System.Drawing.Size(28, 20)
        cmdCDTools.Text = "ToolStripButton1"
        cmdCDTools.ToolTipText = "CDOptions"
        mnuCDLoopCurrentTrack.Name = "mnuCDLoopCurrentTrack"
        mnuCDLoopCurrentTrack.Size = New System.Drawing.Size(171, 22)
        mnuCDLoopCurrentTrack.Text = "Loop current track"
        mnuCDLoopCD.Name = "mnuCDLoopCD"
        mnuCDLoopCD.Size = New System.Drawing.Size(171, 22)
        mnuCDLoopCD.Text = "Loop CD"
        ToolStripSeparator11.Name = "ToolStripSeparator11"
        ToolStripSeparator11.Size = New System.Drawing.Size(168, 6)
        ToolStripSeparator11.Visible = False
        mnuCDCreatePlaylist.Name = "mnuCDCreatePlaylist"
        mnuCDCreatePlaylist.Size = New System.Drawing.Size(171, 22)
        mnuCDCreatePlaylist.Text = "Create playlist..."
        mnuCDCreatePlaylist.Visible = False
        ToolStripSeparator18.Name = "ToolStripSeparator18"
        ToolStripSeparator18.Size = New System.Drawing.Size(168, 6)
        mnuCDSelectCDDrive.Name = "mnuCDSelectCDDrive"
        mnuCDSelectCDDrive.Size = New System.Drawing.Size(171, 22)
        mnuCDSelectCDDrive.Text = "Select CD drive..."
        cmdCDTrackAddToCue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdCDTrackAddToCue.Location = New System.Drawing.Point(182, 264)
        cmdCDTrackAddToCue.Name = "cmdCDTrackAddToCue"
        cmdCDTrackAddToCue.Size = New System.Drawing.Size(97, 23)
        cmdCDTrackAddToCue.TabIndex = 0
        cmdCDTrackAddToCue.Text = "Add track to cue"
        cmdCDTrackAddToCue.UseVisualStyleBackColor = True
        cmdCDNext.Anchor = System.Windows.Forms.AnchorStyles.Top
        cmdCDNext.Enabled = False
        cmdCDNext.Location = New System.Drawing.Point(212, 157)
        cmdCDNext.Name = "cmdCDNext"
        cmdCDNext.Size = New System.Drawing.Size(20, 20)
        cmdCDNext.TabIndex = 5
        ToolTip1.SetToolTip(cmdCDNext, "Next track")
        cmdCDNext.UseVisualStyleBackColor = True
        cmdCDFF.Anchor = System.Windows.Forms.AnchorStyles.Top
        cmdCDFF.Enabled = False
        cmdCDFF.Location = New System.Drawing.Point(186, 157)
        cmdCDFF.Name = "cmdCDFF"
        cmdCDFF.Size = New System.Drawing.Size(20, 20)
        cmdCDFF.TabIndex = 4
        ToolTip1.SetToolTip(cmdCDFF, "Skip ahead")
        cmdCDFF.UseVisualStyleBackColor = True
        cmdCDRew.Anchor = System.Windows.Forms.AnchorStyles.Top
        cmdCDRew.Enabled = False
        cmdCDRew.Location = New System.Drawing.Point(160, 157)
        cmdCDRew.Name = "cmdCDRew"
        cmdCDRew.Size = New System.Drawing.Size(20, 20)
        cmdCDRew.TabIndex = 3
        ToolTip1.SetToolTip(cmdCDRew, "Skip back")
        cmdCDRew.UseVisualStyleBackColor = True
        cmdCDPrev.Anchor = System.Windows.Forms.AnchorStyles.Top
        cmdCDPrev.Enabled = False
        cmdCDPrev.Location = New System.Drawing.Point(134, 157)
        cmdCDPrev.Name = "cmdCDPrev"
        cmdCDPrev.Size = New System.Drawing.Size(20, 20)
        cmdCDPrev.TabIndex = 2
        ToolTip1.SetToolTip(cmdCDPrev, "Prev track")
        cmdCDPrev.UseVisualStyleBackColor = True
        cmdCDPlay.Anchor = System.Windows.Forms.AnchorStyles.Top
        cmdCDPlay.Enabled = False
        cmdCDPlay.Location = New System.Drawing.Point(99, 157)
        cmdCDPlay.Name = "cmdCDPlay"
        cmdCDPlay.Size = New System.Drawing.Size(20, 20)
        cmdCDPlay.TabIndex = 1
        cmdCDPlay.UseVisualStyleBackColor = True
        lblCDs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblCDs.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblCDs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblCDs.Location = New System.Drawing.Point(0, 0)
        lblCDs.Name = "lblCDs"
        lblCDs.Size = New System.Drawing.Size(291, 23)
        lblCDs.TabIndex = 5
        lblCDs.Text = "CD player"
        lblCDs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        DVDPage.BackColor = System.Drawing.Color.White
        DVDPage.Controls.Add(Me.gbDVDMustBeInDrive)
        DVDPage.Controls.Add(Me.ToolStrip4)
        DVDPage.Controls.Add(Me.picDVDMute)
        DVDPage.Controls.Add(Me.cmdDVDMenu)
        DVDPage.Controls.Add(Me.lblNoDVDNavButtons)
        DVDPage.Controls.Add(Me.vscDVDVolume)
        DVDPage.Controls.Add(Me.cmdDVDTitles)
        DVDPage.Controls.Add(Me.cmdDVDSkipForward)
        DVDPage.Controls.Add(Me.cmdDVDFF)
        DVDPage.Controls.Add(Me.cmdDVDRew)
        DVDPage.Controls.Add(Me.cmdDVDSkipBack)
        DVDPage.Controls.Add(Me.chkDVDPreviewFullScreen)
        DVDPage.Controls.Add(Me.lblDVDPosition)
        DVDPage.Controls.Add(Me.lblDVDClipLength)
        DVDPage.Controls.Add(Me.GroupBox2)
        DVDPage.Controls.Add(Me.cmdDVDAddClipToCue)
        DVDPage.Controls.Add(Me.chkDVDPreview)
        DVDPage.Controls.Add(Me.gbDVDFeeds)
        DVDPage.Controls.Add(Me.cmdDVDLeft)
        DVDPage.Controls.Add(Me.cmdDVDDown)
        DVDPage.Controls.Add(Me.cmdDVDRight)
        DVDPage.Controls.Add(Me.cmdDVDUp)
        DVDPage.Controls.Add(Me.cmdDVDSelect)
        DVDPage.Controls.Add(Me.cmdDVDPlay)
        DVDPage.Controls.Add(Me.lblDVDs)
        DVDPage.Location = New System.Drawing.Point(4, 22)
        DVDPage.Name = "DVDPage"
        DVDPage.Padding = New System.Windows.Forms.Padding(3)
        DVDPage.Size = New System.Drawing.Size(291, 306)
        DVDPage.TabIndex = 5
        DVDPage.Text = "DVD"
        gbDVDMustBeInDrive.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        gbDVDMustBeInDrive.Controls.Add(Me.cmdDVDHelp)
        gbDVDMustBeInDrive.Controls.Add(Me.chkDVDDontShowMessage)
        gbDVDMustBeInDrive.Controls.Add(Me.lblDVDPlayerNotes)
        gbDVDMustBeInDrive.Controls.Add(Me.cmdDVDMessageClose)
        gbDVDMustBeInDrive.Location = New System.Drawing.Point(0, 33)
        gbDVDMustBeInDrive.Name = "gbDVDMustBeInDrive"
        gbDVDMustBeInDrive.Size = New System.Drawing.Size(290, 267)
        gbDVDMustBeInDrive.TabIndex = 44
        gbDVDMustBeInDrive.TabStop = False
        gbDVDMustBeInDrive.Text = "DVD player notes:"
        cmdDVDHelp.Anchor = System.Windows.Forms.AnchorStyles.None
        cmdDVDHelp.Location = New System.Drawing.Point(81, 197)
        cmdDVDHelp.Name = "cmdDVDHelp"
        cmdDVDHelp.Size = New System.Drawing.Size(116, 23)
        cmdDVDHelp.TabIndex = 3
        cmdDVDHelp.Text = "DVD player help"
        cmdDVDHelp.UseVisualStyleBackColor = True
        chkDVDDontShowMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        chkDVDDontShowMessage.AutoSize = True
        chkDVDDontShowMessage.Location = New System.Drawing.Point(6, 243)
        chkDVDDontShowMessage.Name = "chkDVDDontShowMessage"
        chkDVDDontShowMessage.Size = New System.Drawing.Size(172, 17)
        chkDVDDontShowMessage.TabIndex = 2
        chkDVDDontShowMessage.Text = "Don't show this message again"
        chkDVDDontShowMessage.UseVisualStyleBackColor = True
        lblDVDPlayerNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblDVDPlayerNotes.BackColor = System.Drawing.Color.Transparent
        lblDVDPlayerNotes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblDVDPlayerNotes.Location = New System.Drawing.Point(6, 30)
        lblDVDPlayerNotes.Name = "lblDVDPlayerNotes"
        lblDVDPlayerNotes.Size = New System.Drawing.Size(278, 163)
        lblDVDPlayerNotes.TabIndex = 1
        lblDVDPlayerNotes.Text = resources.GetString("lblDVDPlayerNotes.Text")
        lblDVDPlayerNotes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        cmdDVDMessageClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDVDMessageClose.Location = New System.Drawing.Point(269, 7)
        cmdDVDMessageClose.Name = "cmdDVDMessageClose"
        cmdDVDMessageClose.Size = New System.Drawing.Size(20, 20)
        cmdDVDMessageClose.TabIndex = 0
        ToolTip1.SetToolTip(cmdDVDMessageClose, "Close DVD player notes")
        cmdDVDMessageClose.UseVisualStyleBackColor = True
        ToolStrip4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ToolStrip4.Dock = System.Windows.Forms.DockStyle.None
        ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {cmdDVDTools})
        ToolStrip4.Location = New System.Drawing.Point(260, 89)
        ToolStrip4.Name = "ToolStrip4"
        ToolStrip4.Size = New System.Drawing.Size(32, 25)
        ToolStrip4.TabIndex = 47
        ToolStrip4.Text = "ToolStrip4"
        cmdDVDTools.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        cmdDVDTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuDVDOptions, ToolStripSeparator16, mnuDVDHelp})
        cmdDVDTools.Image = CType(resources.GetObject("cmdDVDTools.Image"), System.Drawing.Image)
        cmdDVDTools.ImageTransparentColor = System.Drawing.Color.Magenta
        cmdDVDTools.Name = "cmdDVDTools"
        cmdDVDTools.Size = New System.Drawing.Size(29, 22)
        cmdDVDTools.Text = "DVD tools"
        mnuDVDOptions.Name = "mnuDVDOptions"
        mnuDVDOptions.Size = New System.Drawing.Size(149, 22)
        mnuDVDOptions.Text = "DVD options..."
        ToolStripSeparator16.Name = "ToolStripSeparator16"
        ToolStripSeparator16.Size = New System.Drawing.Size(146, 6)
        mnuDVDHelp.Name = "mnuDVDHelp"
        mnuDVDHelp.Size = New System.Drawing.Size(149, 22)
        mnuDVDHelp.Text = "DVD help..."
        picDVDMute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        picDVDMute.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        picDVDMute.Location = New System.Drawing.Point(132, 194)
        picDVDMute.Name = "picDVDMute"
        picDVDMute.Size = New System.Drawing.Size(17, 17)
        picDVDMute.TabIndex = 46
        picDVDMute.TabStop = False
        cmdDVDMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDVDMenu.Location = New System.Drawing.Point(247, 39)
        cmdDVDMenu.Name = "cmdDVDMenu"
        cmdDVDMenu.Size = New System.Drawing.Size(44, 21)
        cmdDVDMenu.TabIndex = 2
        cmdDVDMenu.Text = "Menu"
        cmdDVDMenu.UseVisualStyleBackColor = True
        lblNoDVDNavButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblNoDVDNavButtons.Location = New System.Drawing.Point(177, 110)
        lblNoDVDNavButtons.Name = "lblNoDVDNavButtons"
        lblNoDVDNavButtons.Size = New System.Drawing.Size(111, 84)
        lblNoDVDNavButtons.TabIndex = 45
        lblNoDVDNavButtons.Text = "Click Menu button after inserting DVD. To start movie or use DVD menu click right " &
            "on the DVD display."
        lblNoDVDNavButtons.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        vscDVDVolume.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        vscDVDVolume.Location = New System.Drawing.Point(132, 214)
        vscDVDVolume.Name = "vscDVDVolume"
        vscDVDVolume.Size = New System.Drawing.Size(17, 79)
        vscDVDVolume.TabIndex = 42
        cmdDVDTitles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDVDTitles.Location = New System.Drawing.Point(177, 172)
        cmdDVDTitles.Name = "cmdDVDTitles"
        cmdDVDTitles.Size = New System.Drawing.Size(44, 21)
        cmdDVDTitles.TabIndex = 8
        cmdDVDTitles.Text = "Titles"
        cmdDVDTitles.UseVisualStyleBackColor = True
        cmdDVDSkipForward.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDVDSkipForward.Location = New System.Drawing.Point(268, 202)
        cmdDVDSkipForward.Name = "cmdDVDSkipForward"
        cmdDVDSkipForward.Size = New System.Drawing.Size(18, 18)
        cmdDVDSkipForward.TabIndex = 14
        ToolTip1.SetToolTip(cmdDVDSkipForward, "Next chapter")
        cmdDVDSkipForward.UseVisualStyleBackColor = True
        cmdDVDFF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDVDFF.Location = New System.Drawing.Point(244, 202)
        cmdDVDFF.Name = "cmdDVDFF"
        cmdDVDFF.Size = New System.Drawing.Size(18, 18)
        cmdDVDFF.TabIndex = 13
        ToolTip1.SetToolTip(cmdDVDFF, "Fast forward")
        cmdDVDFF.UseVisualStyleBackColor = True
        cmdDVDRew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDVDRew.Location = New System.Drawing.Point(214, 202)
        cmdDVDRew.Name = "cmdDVDRew"
        cmdDVDRew.Size = New System.Drawing.Size(18, 18)
        cmdDVDRew.TabIndex = 12
        ToolTip1.SetToolTip(cmdDVDRew, "Rewind")
        cmdDVDRew.UseVisualStyleBackColor = True
        cmdDVDSkipBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDVDSkipBack.Location = New System.Drawing.Point(190, 202)
        cmdDVDSkipBack.Name = "cmdDVDSkipBack"
        cmdDVDSkipBack.Size = New System.Drawing.Size(18, 18)
        cmdDVDSkipBack.TabIndex = 11
        ToolTip1.SetToolTip(cmdDVDSkipBack, "Prev chapter")
        cmdDVDSkipBack.UseVisualStyleBackColor = True
        chkDVDPreviewFullScreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        chkDVDPreviewFullScreen.AutoSize = True
        chkDVDPreviewFullScreen.Location = New System.Drawing.Point(12, 184)
        chkDVDPreviewFullScreen.Name = "chkDVDPreviewFullScreen"
        chkDVDPreviewFullScreen.Size = New System.Drawing.Size(125, 17)
        chkDVDPreviewFullScreen.TabIndex = 10
        chkDVDPreviewFullScreen.Text = "Preview is full screen"
        chkDVDPreviewFullScreen.UseVisualStyleBackColor = True
        lblDVDPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblDVDPosition.AutoSize = True
        lblDVDPosition.Location = New System.Drawing.Point(188, 226)
        lblDVDPosition.Name = "lblDVDPosition"
        lblDVDPosition.Size = New System.Drawing.Size(44, 13)
        lblDVDPosition.TabIndex = 25
        lblDVDPosition.Text = "Position"
        lblDVDClipLength.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblDVDClipLength.AutoSize = True
        lblDVDClipLength.Location = New System.Drawing.Point(187, 247)
        lblDVDClipLength.Name = "lblDVDClipLength"
        lblDVDClipLength.Size = New System.Drawing.Size(56, 13)
        lblDVDClipLength.TabIndex = 24
        lblDVDClipLength.Text = "Clip length"
        GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        GroupBox2.Controls.Add(Me.cmdDVDReset)
        GroupBox2.Controls.Add(Me.cmdDVDMarkEnd)
        GroupBox2.Controls.Add(Me.cmdDVDMarkBegin)
        GroupBox2.Location = New System.Drawing.Point(12, 211)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(113, 82)
        GroupBox2.TabIndex = 23
        GroupBox2.TabStop = False
        GroupBox2.Text = "In+out points:"
        cmdDVDReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        cmdDVDReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmdDVDReset.Location = New System.Drawing.Point(9, 58)
        cmdDVDReset.Name = "cmdDVDReset"
        cmdDVDReset.Size = New System.Drawing.Size(96, 18)
        cmdDVDReset.TabIndex = 17
        cmdDVDReset.Text = "Reset"
        cmdDVDReset.UseVisualStyleBackColor = True
        cmdDVDMarkEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        cmdDVDMarkEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmdDVDMarkEnd.Location = New System.Drawing.Point(9, 37)
        cmdDVDMarkEnd.Name = "cmdDVDMarkEnd"
        cmdDVDMarkEnd.Size = New System.Drawing.Size(96, 18)
        cmdDVDMarkEnd.TabIndex = 16
        cmdDVDMarkEnd.Text = "Mark ending"
        cmdDVDMarkEnd.UseVisualStyleBackColor = True
        cmdDVDMarkBegin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        cmdDVDMarkBegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmdDVDMarkBegin.Location = New System.Drawing.Point(9, 16)
        cmdDVDMarkBegin.Name = "cmdDVDMarkBegin"
        cmdDVDMarkBegin.Size = New System.Drawing.Size(96, 18)
        cmdDVDMarkBegin.TabIndex = 15
        cmdDVDMarkBegin.Text = "Mark beginning"
        cmdDVDMarkBegin.UseVisualStyleBackColor = True
        cmdDVDAddClipToCue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDVDAddClipToCue.Enabled = False
        cmdDVDAddClipToCue.Location = New System.Drawing.Point(190, 270)
        cmdDVDAddClipToCue.Name = "cmdDVDAddClipToCue"
        cmdDVDAddClipToCue.Size = New System.Drawing.Size(95, 23)
        cmdDVDAddClipToCue.TabIndex = 18
        cmdDVDAddClipToCue.Text = "Add clip to cue"
        cmdDVDAddClipToCue.UseVisualStyleBackColor = True
        chkDVDPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        chkDVDPreview.AutoSize = True
        chkDVDPreview.Checked = True
        chkDVDPreview.CheckState = System.Windows.Forms.CheckState.Checked
        chkDVDPreview.Location = New System.Drawing.Point(6, 167)
        chkDVDPreview.Name = "chkDVDPreview"
        chkDVDPreview.Size = New System.Drawing.Size(155, 17)
        chkDVDPreview.TabIndex = 9
        chkDVDPreview.Text = "Primary mon/Preview mode"
        chkDVDPreview.UseVisualStyleBackColor = True
        gbDVDFeeds.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        gbDVDFeeds.Controls.Add(Me.optDVDFeed5)
        gbDVDFeeds.Controls.Add(Me.optDVDFeed4)
        gbDVDFeeds.Controls.Add(Me.optDVDFeed3)
        gbDVDFeeds.Controls.Add(Me.optDVDFeed2)
        gbDVDFeeds.Controls.Add(Me.optDVDFeed1)
        gbDVDFeeds.Location = New System.Drawing.Point(6, 110)
        gbDVDFeeds.Name = "gbDVDFeeds"
        gbDVDFeeds.Size = New System.Drawing.Size(107, 51)
        gbDVDFeeds.TabIndex = 12
        gbDVDFeeds.TabStop = False
        gbDVDFeeds.Text = "Show on feed:"
        optDVDFeed5.AutoSize = True
        optDVDFeed5.Location = New System.Drawing.Point(86, 25)
        optDVDFeed5.Name = "optDVDFeed5"
        optDVDFeed5.Size = New System.Drawing.Size(14, 13)
        optDVDFeed5.TabIndex = 4
        optDVDFeed5.TabStop = True
        optDVDFeed5.UseVisualStyleBackColor = True
        optDVDFeed4.AutoSize = True
        optDVDFeed4.Location = New System.Drawing.Point(66, 25)
        optDVDFeed4.Name = "optDVDFeed4"
        optDVDFeed4.Size = New System.Drawing.Size(14, 13)
        optDVDFeed4.TabIndex = 3
        optDVDFeed4.TabStop = True
        optDVDFeed4.UseVisualStyleBackColor = True
        optDVDFeed3.AutoSize = True
        optDVDFeed3.Location = New System.Drawing.Point(46, 25)
        optDVDFeed3.Name = "optDVDFeed3"
        optDVDFeed3.Size = New System.Drawing.Size(14, 13)
        optDVDFeed3.TabIndex = 2
        optDVDFeed3.TabStop = True
        optDVDFeed3.UseVisualStyleBackColor = True
        optDVDFeed2.AutoSize = True
        optDVDFeed2.Location = New System.Drawing.Point(26, 25)
        optDVDFeed2.Name = "optDVDFeed2"
        optDVDFeed2.Size = New System.Drawing.Size(14, 13)
        optDVDFeed2.TabIndex = 1
        optDVDFeed2.TabStop = True
        optDVDFeed2.UseVisualStyleBackColor = True
        optDVDFeed1.AutoSize = True
        optDVDFeed1.Location = New System.Drawing.Point(6, 25)
        optDVDFeed1.Name = "optDVDFeed1"
        optDVDFeed1.Size = New System.Drawing.Size(14, 13)
        optDVDFeed1.TabIndex = 0
        optDVDFeed1.TabStop = True
        optDVDFeed1.UseVisualStyleBackColor = True
        cmdDVDLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDVDLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        cmdDVDLeft.Location = New System.Drawing.Point(190, 149)
        cmdDVDLeft.Name = "cmdDVDLeft"
        cmdDVDLeft.Size = New System.Drawing.Size(18, 18)
        cmdDVDLeft.TabIndex = 4
        ToolTip1.SetToolTip(cmdDVDLeft, "Menu select left")
        cmdDVDLeft.UseVisualStyleBackColor = True
        cmdDVDDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDVDDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        cmdDVDDown.Location = New System.Drawing.Point(231, 176)
        cmdDVDDown.Name = "cmdDVDDown"
        cmdDVDDown.Size = New System.Drawing.Size(18, 18)
        cmdDVDDown.TabIndex = 6
        ToolTip1.SetToolTip(cmdDVDDown, "Menu select down")
        cmdDVDDown.UseVisualStyleBackColor = True
        cmdDVDRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDVDRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        cmdDVDRight.Location = New System.Drawing.Point(268, 149)
        cmdDVDRight.Name = "cmdDVDRight"
        cmdDVDRight.Size = New System.Drawing.Size(18, 18)
        cmdDVDRight.TabIndex = 7
        ToolTip1.SetToolTip(cmdDVDRight, "Menu select right")
        cmdDVDRight.UseVisualStyleBackColor = True
        cmdDVDUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDVDUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        cmdDVDUp.Location = New System.Drawing.Point(231, 123)
        cmdDVDUp.Name = "cmdDVDUp"
        cmdDVDUp.Size = New System.Drawing.Size(18, 18)
        cmdDVDUp.TabIndex = 5
        ToolTip1.SetToolTip(cmdDVDUp, "Menu select up")
        cmdDVDUp.UseVisualStyleBackColor = True
        cmdDVDSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDVDSelect.Location = New System.Drawing.Point(214, 147)
        cmdDVDSelect.Name = "cmdDVDSelect"
        cmdDVDSelect.Size = New System.Drawing.Size(48, 23)
        cmdDVDSelect.TabIndex = 3
        cmdDVDSelect.Text = "Select"
        cmdDVDSelect.UseVisualStyleBackColor = True
        cmdDVDPlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdDVDPlay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        cmdDVDPlay.Location = New System.Drawing.Point(259, 66)
        cmdDVDPlay.Name = "cmdDVDPlay"
        cmdDVDPlay.Size = New System.Drawing.Size(25, 20)
        cmdDVDPlay.TabIndex = 0
        cmdDVDPlay.UseVisualStyleBackColor = True
        lblDVDs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblDVDs.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblDVDs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblDVDs.Location = New System.Drawing.Point(0, 0)
        lblDVDs.Name = "lblDVDs"
        lblDVDs.Size = New System.Drawing.Size(291, 23)
        lblDVDs.TabIndex = 5
        lblDVDs.Text = "DVD player"
        lblDVDs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        OtherPage.BackColor = System.Drawing.Color.White
        OtherPage.Controls.Add(Me.cmdOtherDelete)
        OtherPage.Controls.Add(Me.cmdOtherClose)
        OtherPage.Controls.Add(Me.cmdOtherLaunch)
        OtherPage.Controls.Add(Me.Label14)
        OtherPage.Controls.Add(Me.Label13)
        OtherPage.Controls.Add(Me.lstOtherRunning)
        OtherPage.Controls.Add(Me.lstOtherConfigured)
        OtherPage.Controls.Add(Me.cmdOtherCreateNew)
        OtherPage.Controls.Add(Me.lblLaunchOther)
        OtherPage.Controls.Add(Me.cmdOtherHelp)
        OtherPage.Location = New System.Drawing.Point(4, 22)
        OtherPage.Name = "OtherPage"
        OtherPage.Padding = New System.Windows.Forms.Padding(3)
        OtherPage.Size = New System.Drawing.Size(291, 306)
        OtherPage.TabIndex = 8
        OtherPage.Text = "Other"
        cmdOtherDelete.Anchor = System.Windows.Forms.AnchorStyles.Right
        cmdOtherDelete.Enabled = False
        cmdOtherDelete.Location = New System.Drawing.Point(232, 121)
        cmdOtherDelete.Name = "cmdOtherDelete"
        cmdOtherDelete.Size = New System.Drawing.Size(52, 23)
        cmdOtherDelete.TabIndex = 14
        cmdOtherDelete.Text = "Delete"
        cmdOtherDelete.UseVisualStyleBackColor = True
        cmdOtherClose.Anchor = System.Windows.Forms.AnchorStyles.Right
        cmdOtherClose.Enabled = False
        cmdOtherClose.Location = New System.Drawing.Point(231, 227)
        cmdOtherClose.Name = "cmdOtherClose"
        cmdOtherClose.Size = New System.Drawing.Size(52, 23)
        cmdOtherClose.TabIndex = 13
        cmdOtherClose.Text = "Close"
        cmdOtherClose.UseVisualStyleBackColor = True
        cmdOtherLaunch.Anchor = System.Windows.Forms.AnchorStyles.Right
        cmdOtherLaunch.Enabled = False
        cmdOtherLaunch.Location = New System.Drawing.Point(233, 92)
        cmdOtherLaunch.Name = "cmdOtherLaunch"
        cmdOtherLaunch.Size = New System.Drawing.Size(52, 23)
        cmdOtherLaunch.TabIndex = 12
        cmdOtherLaunch.Text = "Launch"
        cmdOtherLaunch.UseVisualStyleBackColor = True
        Label14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label14.AutoSize = True
        Label14.Location = New System.Drawing.Point(5, 152)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(162, 13)
        Label14.TabIndex = 11
        Label14.Text = "Currently running apps and docs:"
        Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label13.AutoSize = True
        Label13.Location = New System.Drawing.Point(6, 46)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(152, 13)
        Label13.TabIndex = 10
        Label13.Text = "Pre-configured apps and docs:"
        lstOtherRunning.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lstOtherRunning.FormattingEnabled = True
        lstOtherRunning.Location = New System.Drawing.Point(5, 168)
        lstOtherRunning.Name = "lstOtherRunning"
        lstOtherRunning.Size = New System.Drawing.Size(220, 82)
        lstOtherRunning.TabIndex = 9
        lstOtherConfigured.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lstOtherConfigured.FormattingEnabled = True
        lstOtherConfigured.Location = New System.Drawing.Point(6, 62)
        lstOtherConfigured.Name = "lstOtherConfigured"
        lstOtherConfigured.Size = New System.Drawing.Size(220, 82)
        lstOtherConfigured.TabIndex = 8
        cmdOtherCreateNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        cmdOtherCreateNew.Location = New System.Drawing.Point(4, 278)
        cmdOtherCreateNew.Name = "cmdOtherCreateNew"
        cmdOtherCreateNew.Size = New System.Drawing.Size(171, 21)
        cmdOtherCreateNew.TabIndex = 7
        cmdOtherCreateNew.Text = "Create/launch new app or doc..."
        cmdOtherCreateNew.UseVisualStyleBackColor = True
        lblLaunchOther.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblLaunchOther.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblLaunchOther.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        lblLaunchOther.Location = New System.Drawing.Point(0, 0)
        lblLaunchOther.Name = "lblLaunchOther"
        lblLaunchOther.Size = New System.Drawing.Size(291, 23)
        lblLaunchOther.TabIndex = 6
        lblLaunchOther.Text = "Launch other apps + docs"
        lblLaunchOther.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        cmdOtherHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmdOtherHelp.Location = New System.Drawing.Point(219, 277)
        cmdOtherHelp.Name = "cmdOtherHelp"
        cmdOtherHelp.Size = New System.Drawing.Size(66, 22)
        cmdOtherHelp.TabIndex = 0
        cmdOtherHelp.Text = "Help"
        cmdOtherHelp.UseVisualStyleBackColor = True
        Timer1.Enabled = True
        Timer1.Interval = 250
    End Sub

End Class
