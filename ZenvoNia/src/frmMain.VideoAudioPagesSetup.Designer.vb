Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.cmdMessageDoneEdit.Size = New System.Drawing.Size(77, 23)
        Me.cmdMessageDoneEdit.TabIndex = 18
        Me.cmdMessageDoneEdit.Text = "Apply edit"
        Me.cmdMessageDoneEdit.UseVisualStyleBackColor = True
        Me.cmdMessageDoneEdit.Visible = False
        '
        'cmdMessageCancelEdit
        '
        Me.cmdMessageCancelEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMessageCancelEdit.Location = New System.Drawing.Point(211, 275)
        Me.cmdMessageCancelEdit.Name = "cmdMessageCancelEdit"
        Me.cmdMessageCancelEdit.Size = New System.Drawing.Size(77, 23)
        Me.cmdMessageCancelEdit.TabIndex = 17
        Me.cmdMessageCancelEdit.Text = "Cancel edit"
        Me.cmdMessageCancelEdit.UseVisualStyleBackColor = True
        Me.cmdMessageCancelEdit.Visible = False
        '
        'gbMessageBannerLocation
        '
        Me.gbMessageBannerLocation.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.gbMessageBannerLocation.Controls.Add(Me.optMessageBannerCenter)
        Me.gbMessageBannerLocation.Controls.Add(Me.optMessageBannerBottom)
        Me.gbMessageBannerLocation.Controls.Add(Me.optMessageBannerTop)
        Me.gbMessageBannerLocation.Location = New System.Drawing.Point(151, 35)
        Me.gbMessageBannerLocation.MaximumSize = New System.Drawing.Size(200, 100)
        Me.gbMessageBannerLocation.Name = "gbMessageBannerLocation"
        Me.gbMessageBannerLocation.Size = New System.Drawing.Size(134, 65)
        Me.gbMessageBannerLocation.TabIndex = 18
        Me.gbMessageBannerLocation.TabStop = False
        Me.gbMessageBannerLocation.Text = "Location:"
        '
        'optMessageBannerCenter
        '
        Me.optMessageBannerCenter.AutoSize = True
        Me.optMessageBannerCenter.Location = New System.Drawing.Point(47, 42)
        Me.optMessageBannerCenter.Name = "optMessageBannerCenter"
        Me.optMessageBannerCenter.Size = New System.Drawing.Size(56, 17)
        Me.optMessageBannerCenter.TabIndex = 6
        Me.optMessageBannerCenter.TabStop = True
        Me.optMessageBannerCenter.Text = "Center"
        Me.optMessageBannerCenter.UseVisualStyleBackColor = True
        '
        'optMessageBannerBottom
        '
        Me.optMessageBannerBottom.AutoSize = True
        Me.optMessageBannerBottom.Location = New System.Drawing.Point(73, 19)
        Me.optMessageBannerBottom.Name = "optMessageBannerBottom"
        Me.optMessageBannerBottom.Size = New System.Drawing.Size(58, 17)
        Me.optMessageBannerBottom.TabIndex = 5
        Me.optMessageBannerBottom.TabStop = True
        Me.optMessageBannerBottom.Text = "Bottom"
        Me.optMessageBannerBottom.UseVisualStyleBackColor = True
        '
        'optMessageBannerTop
        '
        Me.optMessageBannerTop.AutoSize = True
        Me.optMessageBannerTop.Location = New System.Drawing.Point(11, 19)
        Me.optMessageBannerTop.Name = "optMessageBannerTop"
        Me.optMessageBannerTop.Size = New System.Drawing.Size(44, 17)
        Me.optMessageBannerTop.TabIndex = 4
        Me.optMessageBannerTop.TabStop = True
        Me.optMessageBannerTop.Text = "Top"
        Me.optMessageBannerTop.UseVisualStyleBackColor = True
        '
        'gbMessageBoxLocation
        '
        Me.gbMessageBoxLocation.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.gbMessageBoxLocation.Controls.Add(Me.optMessageBoxLowerRight)
        Me.gbMessageBoxLocation.Controls.Add(Me.optMessageBoxLowerLeft)
        Me.gbMessageBoxLocation.Controls.Add(Me.optMessageBoxUpperRight)
        Me.gbMessageBoxLocation.Controls.Add(Me.optMessageBoxUpperLeft)
        Me.gbMessageBoxLocation.Location = New System.Drawing.Point(151, 35)
        Me.gbMessageBoxLocation.Name = "gbMessageBoxLocation"
        Me.gbMessageBoxLocation.Size = New System.Drawing.Size(134, 65)
        Me.gbMessageBoxLocation.TabIndex = 19
        Me.gbMessageBoxLocation.TabStop = False
        Me.gbMessageBoxLocation.Text = "Location:"
        '
        'optMessageBoxLowerRight
        '
        Me.optMessageBoxLowerRight.AutoSize = True
        Me.optMessageBoxLowerRight.Location = New System.Drawing.Point(74, 42)
        Me.optMessageBoxLowerRight.Name = "optMessageBoxLowerRight"
        Me.optMessageBoxLowerRight.Size = New System.Drawing.Size(51, 17)
        Me.optMessageBoxLowerRight.TabIndex = 3
        Me.optMessageBoxLowerRight.TabStop = True
        Me.optMessageBoxLowerRight.Text = "Lo-Rt"
        Me.optMessageBoxLowerRight.UseVisualStyleBackColor = True
        '
        'optMessageBoxLowerLeft
        '
        Me.optMessageBoxLowerLeft.AutoSize = True
        Me.optMessageBoxLowerLeft.Location = New System.Drawing.Point(11, 42)
        Me.optMessageBoxLowerLeft.Name = "optMessageBoxLowerLeft"
        Me.optMessageBoxLowerLeft.Size = New System.Drawing.Size(49, 17)
        Me.optMessageBoxLowerLeft.TabIndex = 2
        Me.optMessageBoxLowerLeft.TabStop = True
        Me.optMessageBoxLowerLeft.Text = "Lo-Lf"
        Me.optMessageBoxLowerLeft.UseVisualStyleBackColor = True
        '
        'optMessageBoxUpperRight
        '
        Me.optMessageBoxUpperRight.AutoSize = True
        Me.optMessageBoxUpperRight.Location = New System.Drawing.Point(73, 19)
        Me.optMessageBoxUpperRight.Name = "optMessageBoxUpperRight"
        Me.optMessageBoxUpperRight.Size = New System.Drawing.Size(53, 17)
        Me.optMessageBoxUpperRight.TabIndex = 1
        Me.optMessageBoxUpperRight.TabStop = True
        Me.optMessageBoxUpperRight.Text = "Up-Rt"
        Me.optMessageBoxUpperRight.UseVisualStyleBackColor = True
        '
        'optMessageBoxUpperLeft
        '
        Me.optMessageBoxUpperLeft.AutoSize = True
        Me.optMessageBoxUpperLeft.Location = New System.Drawing.Point(11, 19)
        Me.optMessageBoxUpperLeft.Name = "optMessageBoxUpperLeft"
        Me.optMessageBoxUpperLeft.Size = New System.Drawing.Size(51, 17)
        Me.optMessageBoxUpperLeft.TabIndex = 0
        Me.optMessageBoxUpperLeft.TabStop = True
        Me.optMessageBoxUpperLeft.Text = "Up-Lf"
        Me.optMessageBoxUpperLeft.UseVisualStyleBackColor = True
        '
        'cmdMessageShowNow
        '
        Me.cmdMessageShowNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMessageShowNow.Enabled = False
        Me.cmdMessageShowNow.Location = New System.Drawing.Point(132, 275)
        Me.cmdMessageShowNow.Name = "cmdMessageShowNow"
        Me.cmdMessageShowNow.Size = New System.Drawing.Size(77, 23)
        Me.cmdMessageShowNow.TabIndex = 17
        Me.cmdMessageShowNow.Text = "Show now"
        Me.cmdMessageShowNow.UseVisualStyleBackColor = True
        '
        'cmdMessageAddToCue
        '
        Me.cmdMessageAddToCue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMessageAddToCue.Enabled = False
        Me.cmdMessageAddToCue.Location = New System.Drawing.Point(213, 275)
        Me.cmdMessageAddToCue.Name = "cmdMessageAddToCue"
        Me.cmdMessageAddToCue.Size = New System.Drawing.Size(73, 23)
        Me.cmdMessageAddToCue.TabIndex = 16
        Me.cmdMessageAddToCue.Text = "Add to cue"
        Me.cmdMessageAddToCue.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(169, 219)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Duration (secs):"
        '
        'udMessageDuration
        '
        Me.udMessageDuration.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.udMessageDuration.Location = New System.Drawing.Point(251, 216)
        Me.udMessageDuration.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.udMessageDuration.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udMessageDuration.Name = "udMessageDuration"
        Me.udMessageDuration.Size = New System.Drawing.Size(34, 20)
        Me.udMessageDuration.TabIndex = 11
        Me.udMessageDuration.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'picMessageTextColor
        '
        Me.picMessageTextColor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picMessageTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMessageTextColor.Location = New System.Drawing.Point(88, 190)
        Me.picMessageTextColor.Name = "picMessageTextColor"
        Me.picMessageTextColor.Size = New System.Drawing.Size(20, 19)
        Me.picMessageTextColor.TabIndex = 13
        Me.picMessageTextColor.TabStop = False
        '
        'cmdTextColor
        '
        Me.cmdTextColor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdTextColor.Location = New System.Drawing.Point(7, 189)
        Me.cmdTextColor.Name = "cmdTextColor"
        Me.cmdTextColor.Size = New System.Drawing.Size(80, 21)
        Me.cmdTextColor.TabIndex = 8
        Me.cmdTextColor.Text = "Text color"
        Me.cmdTextColor.UseVisualStyleBackColor = True
        '
        'picMessageBackColor
        '
        Me.picMessageBackColor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picMessageBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMessageBackColor.Location = New System.Drawing.Point(201, 190)
        Me.picMessageBackColor.Name = "picMessageBackColor"
        Me.picMessageBackColor.Size = New System.Drawing.Size(20, 19)
        Me.picMessageBackColor.TabIndex = 11
        Me.picMessageBackColor.TabStop = False
        '
        'cmdMessageTBackColor
        '
        Me.cmdMessageTBackColor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdMessageTBackColor.Location = New System.Drawing.Point(124, 189)
        Me.cmdMessageTBackColor.Name = "cmdMessageTBackColor"
        Me.cmdMessageTBackColor.Size = New System.Drawing.Size(76, 21)
        Me.cmdMessageTBackColor.TabIndex = 9
        Me.cmdMessageTBackColor.Text = "Backgrnd"
        Me.cmdMessageTBackColor.UseVisualStyleBackColor = True
        '
        'lblMessageFont
        '
        Me.lblMessageFont.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblMessageFont.AutoSize = True
        Me.lblMessageFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessageFont.Location = New System.Drawing.Point(60, 221)
        Me.lblMessageFont.Name = "lblMessageFont"
        Me.lblMessageFont.Size = New System.Drawing.Size(25, 17)
        Me.lblMessageFont.TabIndex = 9
        Me.lblMessageFont.Text = "Aa"
        '
        'cmdMessageFont
        '
        Me.cmdMessageFont.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmdMessageFont.Location = New System.Drawing.Point(0, 218)
        Me.cmdMessageFont.Name = "cmdMessageFont"
        Me.cmdMessageFont.Size = New System.Drawing.Size(55, 21)
        Me.cmdMessageFont.TabIndex = 10
        Me.cmdMessageFont.Text = "Font..."
        Me.cmdMessageFont.UseVisualStyleBackColor = True
        '
        'gbMessageType
        '
        Me.gbMessageType.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbMessageType.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.gbMessageType.Controls.Add(Me.chkMessageScroll)
        Me.gbMessageType.Controls.Add(Me.chkMessageFlash)
        Me.gbMessageType.Controls.Add(Me.optMessageBox)
        Me.gbMessageType.Controls.Add(Me.optMessageBanner)
        Me.gbMessageType.Location = New System.Drawing.Point(0, 35)
        Me.gbMessageType.MaximumSize = New System.Drawing.Size(200, 100)
        Me.gbMessageType.MinimumSize = New System.Drawing.Size(115, 65)
        Me.gbMessageType.Name = "gbMessageType"
        Me.gbMessageType.Size = New System.Drawing.Size(115, 65)
        Me.gbMessageType.TabIndex = 6
        Me.gbMessageType.TabStop = False
        Me.gbMessageType.Text = "Message type:"
        '
        'chkMessageScroll
        '
        Me.chkMessageScroll.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkMessageScroll.AutoSize = True
        Me.chkMessageScroll.Location = New System.Drawing.Point(69, 44)
        Me.chkMessageScroll.Name = "chkMessageScroll"
        Me.chkMessageScroll.Size = New System.Drawing.Size(50, 17)
        Me.chkMessageScroll.TabIndex = 3
        Me.chkMessageScroll.Text = "scroll"
        Me.chkMessageScroll.UseVisualStyleBackColor = True
        '
        'chkMessageFlash
        '
        Me.chkMessageFlash.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkMessageFlash.AutoSize = True
        Me.chkMessageFlash.Location = New System.Drawing.Point(4, 44)
        Me.chkMessageFlash.Name = "chkMessageFlash"
        Me.chkMessageFlash.Size = New System.Drawing.Size(51, 17)
        Me.chkMessageFlash.TabIndex = 2
        Me.chkMessageFlash.Text = "Flash"
        Me.chkMessageFlash.UseVisualStyleBackColor = True
        '
        'optMessageBox
        '
        Me.optMessageBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.optMessageBox.AutoSize = True
        Me.optMessageBox.Location = New System.Drawing.Point(69, 21)
        Me.optMessageBox.Name = "optMessageBox"
        Me.optMessageBox.Size = New System.Drawing.Size(43, 17)
        Me.optMessageBox.TabIndex = 1
        Me.optMessageBox.Text = "Box"
        Me.optMessageBox.UseVisualStyleBackColor = True
        '
        'optMessageBanner
        '
        Me.optMessageBanner.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.optMessageBanner.AutoSize = True
        Me.optMessageBanner.Location = New System.Drawing.Point(4, 21)
        Me.optMessageBanner.Name = "optMessageBanner"
        Me.optMessageBanner.Size = New System.Drawing.Size(59, 17)
        Me.optMessageBanner.TabIndex = 0
        Me.optMessageBanner.Text = "Banner"
        Me.optMessageBanner.UseVisualStyleBackColor = True
        '
        'lblMessages
        '
        Me.lblMessages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessages.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessages.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMessages.Location = New System.Drawing.Point(0, 0)
        Me.lblMessages.Name = "lblMessages"
        Me.lblMessages.Size = New System.Drawing.Size(291, 23)
        Me.lblMessages.TabIndex = 5
        Me.lblMessages.Text = "Messages"
        Me.lblMessages.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VideoPage
        '
        Me.VideoPage.BackColor = System.Drawing.Color.White
        Me.VideoPage.Controls.Add(Me.chkVideoLive)
        Me.VideoPage.Controls.Add(Me.cmdVideoOptions)
        Me.VideoPage.Controls.Add(Me.lblLength)
        Me.VideoPage.Controls.Add(Me.lblVideoClipLengthMin)
        Me.VideoPage.Controls.Add(Me.cmdVideoInMaxPosition)
        Me.VideoPage.Controls.Add(Me.cmdVideoOutMaxPos)
        Me.VideoPage.Controls.Add(Me.lblVideoPositionMinutes)
        Me.VideoPage.Controls.Add(Me.Label5)
        Me.VideoPage.Controls.Add(Me.chkVideoPlayerLoop)
        Me.VideoPage.Controls.Add(Me.cmdVideoPlayerAddToCue)
        Me.VideoPage.Controls.Add(Me.cmdVideoPlayerSelectClip)
        Me.VideoPage.Controls.Add(Me.gbVideoFeeds)
        Me.VideoPage.Controls.Add(Me.gbVideoInOutPoints)
        Me.VideoPage.Controls.Add(Me.lblVideos)
        Me.VideoPage.Controls.Add(Me.chkVideoPlayerPreview)
        Me.VideoPage.Controls.Add(Me.picVideoPlayerVolume)
        Me.VideoPage.Controls.Add(Me.VScrollVideoPlayerVolume)
        Me.VideoPage.Controls.Add(Me.HscrollVideoPlayerPosition)
        Me.VideoPage.Controls.Add(Me.cmdVideoPlayerRewind)
        Me.VideoPage.Controls.Add(Me.cmdVideoPlayerPlay)
        Me.VideoPage.Controls.Add(Me.ShapeContainer1)
        Me.VideoPage.Controls.Add(Me.AxVideoCapX1ForPictures)
        Me.VideoPage.Controls.Add(Me.AxVideoCapX2VideoPlayer)
        Me.VideoPage.Location = New System.Drawing.Point(4, 22)
        Me.VideoPage.Name = "VideoPage"
        Me.VideoPage.Padding = New System.Windows.Forms.Padding(3)
        Me.VideoPage.Size = New System.Drawing.Size(291, 306)
        Me.VideoPage.TabIndex = 2
        Me.VideoPage.Text = "Video"
        '
        'chkVideoLive
        '
        Me.chkVideoLive.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkVideoLive.AutoSize = True
        Me.chkVideoLive.Location = New System.Drawing.Point(204, 188)
        Me.chkVideoLive.Name = "chkVideoLive"
        Me.chkVideoLive.Size = New System.Drawing.Size(75, 17)
        Me.chkVideoLive.TabIndex = 8
        Me.chkVideoLive.Text = "Live video"
        Me.chkVideoLive.UseVisualStyleBackColor = True
        '
        'cmdVideoOptions
        '
        Me.cmdVideoOptions.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdVideoOptions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdVideoOptions.Location = New System.Drawing.Point(264, 125)
        Me.cmdVideoOptions.Name = "cmdVideoOptions"
        Me.cmdVideoOptions.Size = New System.Drawing.Size(23, 23)
        Me.cmdVideoOptions.TabIndex = 4
        Me.cmdVideoOptions.UseVisualStyleBackColor = True
        Me.cmdVideoOptions.Visible = False
        '
        'lblLength
        '
        Me.lblLength.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblLength.AutoSize = True
        Me.lblLength.Location = New System.Drawing.Point(2, 85)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(28, 13)
        Me.lblLength.TabIndex = 30
        Me.lblLength.Text = "Len:"
        '
        'lblVideoClipLengthMin
        '
        Me.lblVideoClipLengthMin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblVideoClipLengthMin.AutoSize = True
        Me.lblVideoClipLengthMin.Location = New System.Drawing.Point(2, 100)
        Me.lblVideoClipLengthMin.Name = "lblVideoClipLengthMin"
        Me.lblVideoClipLengthMin.Size = New System.Drawing.Size(36, 13)
        Me.lblVideoClipLengthMin.TabIndex = 24
        Me.lblVideoClipLengthMin.Text = "mm:ss"
        '
        'cmdVideoInMaxPosition
        '
        Me.cmdVideoInMaxPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdVideoInMaxPosition.Location = New System.Drawing.Point(21, 125)
        Me.cmdVideoInMaxPosition.Name = "cmdVideoInMaxPosition"
        Me.cmdVideoInMaxPosition.Size = New System.Drawing.Size(13, 23)
        Me.cmdVideoInMaxPosition.TabIndex = 29
        Me.cmdVideoInMaxPosition.UseVisualStyleBackColor = True
        Me.cmdVideoInMaxPosition.Visible = False
        '
        'cmdVideoOutMaxPos
        '
        Me.cmdVideoOutMaxPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdVideoOutMaxPos.Location = New System.Drawing.Point(261, 125)
        Me.cmdVideoOutMaxPos.Name = "cmdVideoOutMaxPos"
        Me.cmdVideoOutMaxPos.Size = New System.Drawing.Size(13, 23)
        Me.cmdVideoOutMaxPos.TabIndex = 28
        Me.cmdVideoOutMaxPos.UseVisualStyleBackColor = True
        Me.cmdVideoOutMaxPos.Visible = False
        '
        'lblVideoPositionMinutes
        '
        Me.lblVideoPositionMinutes.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblVideoPositionMinutes.AutoSize = True
        Me.lblVideoPositionMinutes.Location = New System.Drawing.Point(2, 60)
        Me.lblVideoPositionMinutes.Name = "lblVideoPositionMinutes"
        Me.lblVideoPositionMinutes.Size = New System.Drawing.Size(36, 13)
        Me.lblVideoPositionMinutes.TabIndex = 26
        Me.lblVideoPositionMinutes.Text = "mm:ss"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(2, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Pos:"
        '
        'chkVideoPlayerLoop
        '
        Me.chkVideoPlayerLoop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkVideoPlayerLoop.AutoSize = True
        Me.chkVideoPlayerLoop.Location = New System.Drawing.Point(39, 188)
        Me.chkVideoPlayerLoop.Name = "chkVideoPlayerLoop"
        Me.chkVideoPlayerLoop.Size = New System.Drawing.Size(50, 17)
        Me.chkVideoPlayerLoop.TabIndex = 6
        Me.chkVideoPlayerLoop.Text = "Loop"
        Me.chkVideoPlayerLoop.UseVisualStyleBackColor = True
        '
        'cmdVideoPlayerAddToCue
        '
        Me.cmdVideoPlayerAddToCue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdVideoPlayerAddToCue.Enabled = False
        Me.cmdVideoPlayerAddToCue.Location = New System.Drawing.Point(167, 279)
        Me.cmdVideoPlayerAddToCue.Name = "cmdVideoPlayerAddToCue"
        Me.cmdVideoPlayerAddToCue.Size = New System.Drawing.Size(118, 21)
        Me.cmdVideoPlayerAddToCue.TabIndex = 1
        Me.cmdVideoPlayerAddToCue.Text = "Add to cue"
        Me.cmdVideoPlayerAddToCue.UseVisualStyleBackColor = True
        '
        'cmdVideoPlayerSelectClip
        '
        Me.cmdVideoPlayerSelectClip.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdVideoPlayerSelectClip.Location = New System.Drawing.Point(167, 250)
        Me.cmdVideoPlayerSelectClip.Name = "cmdVideoPlayerSelectClip"
        Me.cmdVideoPlayerSelectClip.Size = New System.Drawing.Size(118, 21)
        Me.cmdVideoPlayerSelectClip.TabIndex = 0
        Me.cmdVideoPlayerSelectClip.Text = "Select video file..."
        Me.cmdVideoPlayerSelectClip.UseVisualStyleBackColor = True
        '
        'gbVideoFeeds
        '
        Me.gbVideoFeeds.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbVideoFeeds.Controls.Add(Me.chkVideoPlayerFeed5)
        Me.gbVideoFeeds.Controls.Add(Me.chkVideoPlayerFeed4)
        Me.gbVideoFeeds.Controls.Add(Me.chkVideoPlayerFeed3)
        Me.gbVideoFeeds.Controls.Add(Me.chkVideoPlayerFeed2)
        Me.gbVideoFeeds.Controls.Add(Me.chkVideoPlayerFeed1)
        Me.gbVideoFeeds.Location = New System.Drawing.Point(167, 209)
        Me.gbVideoFeeds.Name = "gbVideoFeeds"
        Me.gbVideoFeeds.Size = New System.Drawing.Size(118, 35)
        Me.gbVideoFeeds.TabIndex = 21
        Me.gbVideoFeeds.TabStop = False
        Me.gbVideoFeeds.Text = "Show on feeds:"
        '
        'chkVideoPlayerFeed5
        '
        Me.chkVideoPlayerFeed5.AutoSize = True
        Me.chkVideoPlayerFeed5.Enabled = False
        Me.chkVideoPlayerFeed5.Location = New System.Drawing.Point(94, 15)
        Me.chkVideoPlayerFeed5.Name = "chkVideoPlayerFeed5"
        Me.chkVideoPlayerFeed5.Size = New System.Drawing.Size(15, 14)
        Me.chkVideoPlayerFeed5.TabIndex = 16
        Me.chkVideoPlayerFeed5.UseVisualStyleBackColor = True
        '
        'chkVideoPlayerFeed4
        '
        Me.chkVideoPlayerFeed4.AutoSize = True
        Me.chkVideoPlayerFeed4.Enabled = False
        Me.chkVideoPlayerFeed4.Location = New System.Drawing.Point(73, 15)
        Me.chkVideoPlayerFeed4.Name = "chkVideoPlayerFeed4"
        Me.chkVideoPlayerFeed4.Size = New System.Drawing.Size(15, 14)
        Me.chkVideoPlayerFeed4.TabIndex = 15
        Me.chkVideoPlayerFeed4.UseVisualStyleBackColor = True
        '
        'chkVideoPlayerFeed3
        '
        Me.chkVideoPlayerFeed3.AutoSize = True
        Me.chkVideoPlayerFeed3.Enabled = False
        Me.chkVideoPlayerFeed3.Location = New System.Drawing.Point(51, 15)
        Me.chkVideoPlayerFeed3.Name = "chkVideoPlayerFeed3"
        Me.chkVideoPlayerFeed3.Size = New System.Drawing.Size(15, 14)
        Me.chkVideoPlayerFeed3.TabIndex = 14
        Me.chkVideoPlayerFeed3.UseVisualStyleBackColor = True
        '
        'chkVideoPlayerFeed2
        '
        Me.chkVideoPlayerFeed2.AutoSize = True
        Me.chkVideoPlayerFeed2.Enabled = False
        Me.chkVideoPlayerFeed2.Location = New System.Drawing.Point(30, 15)
        Me.chkVideoPlayerFeed2.Name = "chkVideoPlayerFeed2"
        Me.chkVideoPlayerFeed2.Size = New System.Drawing.Size(15, 14)
        Me.chkVideoPlayerFeed2.TabIndex = 13
        Me.chkVideoPlayerFeed2.UseVisualStyleBackColor = True
        '
        'chkVideoPlayerFeed1
        '
        Me.chkVideoPlayerFeed1.AutoSize = True
        Me.chkVideoPlayerFeed1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkVideoPlayerFeed1.Enabled = False
        Me.chkVideoPlayerFeed1.Location = New System.Drawing.Point(9, 15)
        Me.chkVideoPlayerFeed1.Name = "chkVideoPlayerFeed1"
        Me.chkVideoPlayerFeed1.Size = New System.Drawing.Size(15, 14)
        Me.chkVideoPlayerFeed1.TabIndex = 12
        Me.chkVideoPlayerFeed1.UseVisualStyleBackColor = True
        '
        'gbVideoInOutPoints
        '
        Me.gbVideoInOutPoints.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbVideoInOutPoints.Controls.Add(Me.cmdVideoPlayerResetInOutPoints)
        Me.gbVideoInOutPoints.Controls.Add(Me.cmdVideoPlayerMarkEnd)
        Me.gbVideoInOutPoints.Controls.Add(Me.cmdVideoPlayerMarkBegin)
        Me.gbVideoInOutPoints.Location = New System.Drawing.Point(39, 219)
        Me.gbVideoInOutPoints.Name = "gbVideoInOutPoints"
        Me.gbVideoInOutPoints.Size = New System.Drawing.Size(113, 82)
        Me.gbVideoInOutPoints.TabIndex = 22
        Me.gbVideoInOutPoints.TabStop = False
        Me.gbVideoInOutPoints.Text = "In+out points:"
        '
        'cmdVideoPlayerResetInOutPoints
        '
        Me.cmdVideoPlayerResetInOutPoints.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdVideoPlayerResetInOutPoints.Enabled = False
        Me.cmdVideoPlayerResetInOutPoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVideoPlayerResetInOutPoints.Location = New System.Drawing.Point(9, 58)
        Me.cmdVideoPlayerResetInOutPoints.Name = "cmdVideoPlayerResetInOutPoints"
        Me.cmdVideoPlayerResetInOutPoints.Size = New System.Drawing.Size(96, 18)
        Me.cmdVideoPlayerResetInOutPoints.TabIndex = 11
        Me.cmdVideoPlayerResetInOutPoints.Text = "Reset"
        Me.cmdVideoPlayerResetInOutPoints.UseVisualStyleBackColor = True
        '
        'cmdVideoPlayerMarkEnd
        '
        Me.cmdVideoPlayerMarkEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdVideoPlayerMarkEnd.Enabled = False
        Me.cmdVideoPlayerMarkEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVideoPlayerMarkEnd.Location = New System.Drawing.Point(9, 37)
        Me.cmdVideoPlayerMarkEnd.Name = "cmdVideoPlayerMarkEnd"
        Me.cmdVideoPlayerMarkEnd.Size = New System.Drawing.Size(96, 18)
        Me.cmdVideoPlayerMarkEnd.TabIndex = 10
        Me.cmdVideoPlayerMarkEnd.Text = "Mark ending"
        Me.cmdVideoPlayerMarkEnd.UseVisualStyleBackColor = True
        '
        'cmdVideoPlayerMarkBegin
        '
        Me.cmdVideoPlayerMarkBegin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdVideoPlayerMarkBegin.Enabled = False
        Me.cmdVideoPlayerMarkBegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVideoPlayerMarkBegin.Location = New System.Drawing.Point(9, 16)
        Me.cmdVideoPlayerMarkBegin.Name = "cmdVideoPlayerMarkBegin"
        Me.cmdVideoPlayerMarkBegin.Size = New System.Drawing.Size(96, 18)
        Me.cmdVideoPlayerMarkBegin.TabIndex = 9
        Me.cmdVideoPlayerMarkBegin.Text = "Mark beginning"
        Me.cmdVideoPlayerMarkBegin.UseVisualStyleBackColor = True
        '
        'lblVideos
        '
        Me.lblVideos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVideos.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVideos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVideos.Location = New System.Drawing.Point(0, 3)
        Me.lblVideos.Name = "lblVideos"
        Me.lblVideos.Size = New System.Drawing.Size(291, 23)
        Me.lblVideos.TabIndex = 13
        Me.lblVideos.Text = "Video clips"
        Me.lblVideos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkVideoPlayerPreview
        '
        Me.chkVideoPlayerPreview.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkVideoPlayerPreview.AutoSize = True
        Me.chkVideoPlayerPreview.Location = New System.Drawing.Point(105, 188)
        Me.chkVideoPlayerPreview.Name = "chkVideoPlayerPreview"
        Me.chkVideoPlayerPreview.Size = New System.Drawing.Size(86, 17)
        Me.chkVideoPlayerPreview.TabIndex = 7
        Me.chkVideoPlayerPreview.Text = "Preview only"
        Me.chkVideoPlayerPreview.UseVisualStyleBackColor = True
        '
        'picVideoPlayerVolume
        '
        Me.picVideoPlayerVolume.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picVideoPlayerVolume.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picVideoPlayerVolume.Location = New System.Drawing.Point(6, 212)
        Me.picVideoPlayerVolume.Name = "picVideoPlayerVolume"
        Me.picVideoPlayerVolume.Size = New System.Drawing.Size(17, 17)
        Me.picVideoPlayerVolume.TabIndex = 11
        Me.picVideoPlayerVolume.TabStop = False
        '
        'VScrollVideoPlayerVolume
        '
        Me.VScrollVideoPlayerVolume.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.VScrollVideoPlayerVolume.LargeChange = 5
        Me.VScrollVideoPlayerVolume.Location = New System.Drawing.Point(5, 229)
        Me.VScrollVideoPlayerVolume.Name = "VScrollVideoPlayerVolume"
        Me.VScrollVideoPlayerVolume.Size = New System.Drawing.Size(17, 69)
        Me.VScrollVideoPlayerVolume.TabIndex = 9
        Me.VScrollVideoPlayerVolume.Value = 100
        '
        'HscrollVideoPlayerPosition
        '
        Me.HscrollVideoPlayerPosition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HscrollVideoPlayerPosition.LargeChange = 1
        Me.HscrollVideoPlayerPosition.Location = New System.Drawing.Point(5, 168)
        Me.HscrollVideoPlayerPosition.Maximum = 0
        Me.HscrollVideoPlayerPosition.Name = "HscrollVideoPlayerPosition"
        Me.HscrollVideoPlayerPosition.Size = New System.Drawing.Size(280, 17)
        Me.HscrollVideoPlayerPosition.TabIndex = 8
        '
        'cmdVideoPlayerRewind
        '
        Me.cmdVideoPlayerRewind.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdVideoPlayerRewind.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdVideoPlayerRewind.Enabled = False
        Me.cmdVideoPlayerRewind.Location = New System.Drawing.Point(255, 88)
        Me.cmdVideoPlayerRewind.Name = "cmdVideoPlayerRewind"
        Me.cmdVideoPlayerRewind.Size = New System.Drawing.Size(32, 32)
        Me.cmdVideoPlayerRewind.TabIndex = 3
        Me.cmdVideoPlayerRewind.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdVideoPlayerRewind.UseVisualStyleBackColor = True
        '
        'cmdVideoPlayerPlay
        '
        Me.cmdVideoPlayerPlay.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdVideoPlayerPlay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdVideoPlayerPlay.Enabled = False
        Me.cmdVideoPlayerPlay.Location = New System.Drawing.Point(255, 50)
        Me.cmdVideoPlayerPlay.Name = "cmdVideoPlayerPlay"
        Me.cmdVideoPlayerPlay.Size = New System.Drawing.Size(32, 32)
        Me.cmdVideoPlayerPlay.TabIndex = 2
        Me.cmdVideoPlayerPlay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdVideoPlayerPlay.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineVideoPlayerPositionOut, Me.LineVideoPlayerPositionIn})
        Me.ShapeContainer1.Size = New System.Drawing.Size(285, 300)
        Me.ShapeContainer1.TabIndex = 14
        Me.ShapeContainer1.TabStop = False
        '
        'LineVideoPlayerPositionOut
        '
        Me.LineVideoPlayerPositionOut.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.LineVideoPlayerPositionOut.BorderWidth = 3
        Me.LineVideoPlayerPositionOut.Name = "LineVideoPlayerPositionOut"
        Me.LineVideoPlayerPositionOut.X1 = 261
        Me.LineVideoPlayerPositionOut.X2 = 261
        Me.LineVideoPlayerPositionOut.Y1 = 150
        Me.LineVideoPlayerPositionOut.Y2 = 163
        '
        'LineVideoPlayerPositionIn
        '
        Me.LineVideoPlayerPositionIn.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.LineVideoPlayerPositionIn.BorderWidth = 3
        Me.LineVideoPlayerPositionIn.Name = "LineVideoPlayerPositionIn"
        Me.LineVideoPlayerPositionIn.X1 = 21
        Me.LineVideoPlayerPositionIn.X2 = 21
        Me.LineVideoPlayerPositionIn.Y1 = 150
        Me.LineVideoPlayerPositionIn.Y2 = 163
        '
        'AxVideoCapX1ForPictures
        '
        Me.AxVideoCapX1ForPictures.Enabled = True
        Me.AxVideoCapX1ForPictures.Location = New System.Drawing.Point(188, 3)
        Me.AxVideoCapX1ForPictures.Name = "AxVideoCapX1ForPictures"
        Me.AxVideoCapX1ForPictures.OcxState = CType(resources.GetObject("AxVideoCapX1ForPictures.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxVideoCapX1ForPictures.Size = New System.Drawing.Size(100, 50)
        Me.AxVideoCapX1ForPictures.TabIndex = 22
        Me.AxVideoCapX1ForPictures.Visible = False
        '
        'AxVideoCapX2VideoPlayer
        '
        Me.AxVideoCapX2VideoPlayer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AxVideoCapX2VideoPlayer.Enabled = True
        Me.AxVideoCapX2VideoPlayer.Location = New System.Drawing.Point(48, 29)
        Me.AxVideoCapX2VideoPlayer.Name = "AxVideoCapX2VideoPlayer"
        Me.AxVideoCapX2VideoPlayer.OcxState = CType(resources.GetObject("AxVideoCapX2VideoPlayer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxVideoCapX2VideoPlayer.Size = New System.Drawing.Size(201, 119)
        Me.AxVideoCapX2VideoPlayer.TabIndex = 1
        '
        'AudioPage
        '
        Me.AudioPage.BackColor = System.Drawing.Color.White
        Me.AudioPage.Controls.Add(Me.tsAudioOptions)
        Me.AudioPage.Controls.Add(Me.cmdAudioPlayerRewind)
        Me.AudioPage.Controls.Add(Me.GroupBox3)
        Me.AudioPage.Controls.Add(Me.cmdAudioInMaxPosition)
        Me.AudioPage.Controls.Add(Me.cmdAudioOutMaxPosition)
        Me.AudioPage.Controls.Add(Me.Label9)
        Me.AudioPage.Controls.Add(Me.lblAudioClipLength)
        Me.AudioPage.Controls.Add(Me.lblAudioPosition)
        Me.AudioPage.Controls.Add(Me.Label12)
        Me.AudioPage.Controls.Add(Me.cmdAudioClear)
        Me.AudioPage.Controls.Add(Me.picAudioPlayerVolume)
        Me.AudioPage.Controls.Add(Me.VScrollAudioPlayerVolume)
        Me.AudioPage.Controls.Add(Me.lstAudioFiles)
        Me.AudioPage.Controls.Add(Me.HscrollAudioPlayerPosition)
        Me.AudioPage.Controls.Add(Me.cmdAudioAddToCueAsPlaylist)
        Me.AudioPage.Controls.Add(Me.cmdAudioSelect)
        Me.AudioPage.Controls.Add(Me.cmdAudioAddToCue)
        Me.AudioPage.Controls.Add(Me.cmdAudioPlayerPlay)
        Me.AudioPage.Controls.Add(Me.lblAudio)
        Me.AudioPage.Controls.Add(Me.ShapeContainer2)
        Me.AudioPage.Controls.Add(Me.AxVideoCapX3AudioPlayer)
        Me.AudioPage.Location = New System.Drawing.Point(4, 22)
        Me.AudioPage.Name = "AudioPage"
        Me.AudioPage.Padding = New System.Windows.Forms.Padding(3)
        Me.AudioPage.Size = New System.Drawing.Size(291, 306)
        Me.AudioPage.TabIndex = 3
        Me.AudioPage.Text = "Audio"
        '
        'tsAudioOptions
        '
        Me.tsAudioOptions.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.tsAudioOptions.Dock = System.Windows.Forms.DockStyle.None
        Me.tsAudioOptions.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsAudioOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAudioOptions})
        Me.tsAudioOptions.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.tsAudioOptions.Location = New System.Drawing.Point(258, 32)
        Me.tsAudioOptions.Name = "tsAudioOptions"
        Me.tsAudioOptions.Size = New System.Drawing.Size(30, 25)
        Me.tsAudioOptions.TabIndex = 6
        Me.tsAudioOptions.Text = "Audio player options"
        '
        'cmdAudioOptions
        '
        Me.cmdAudioOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdAudioOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAudioLoopCurrentClip, Me.mnuAudioLoopCurrentList, Me.mnuAudioShuffleList, Me.ToolStripSeparator19, Me.mnuAudioRemoveSelectedItem})
        Me.cmdAudioOptions.Enabled = False
        Me.cmdAudioOptions.Image = CType(resources.GetObject("cmdAudioOptions.Image"), System.Drawing.Image)
        Me.cmdAudioOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAudioOptions.Name = "cmdAudioOptions"
        Me.cmdAudioOptions.Size = New System.Drawing.Size(28, 20)
        Me.cmdAudioOptions.ToolTipText = "Audio player options"
        '
        'mnuAudioLoopCurrentClip
        '
        Me.mnuAudioLoopCurrentClip.Name = "mnuAudioLoopCurrentClip"
        Me.mnuAudioLoopCurrentClip.Size = New System.Drawing.Size(237, 22)
        Me.mnuAudioLoopCurrentClip.Text = "Loop current clip"
        '
        'mnuAudioLoopCurrentList
        '
        Me.mnuAudioLoopCurrentList.Name = "mnuAudioLoopCurrentList"
        Me.mnuAudioLoopCurrentList.Size = New System.Drawing.Size(237, 22)
        Me.mnuAudioLoopCurrentList.Text = "Loop current list"
        '
        'mnuAudioShuffleList
        '
        Me.mnuAudioShuffleList.Name = "mnuAudioShuffleList"
        Me.mnuAudioShuffleList.Size = New System.Drawing.Size(237, 22)
        Me.mnuAudioShuffleList.Text = "Shuffle list"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(234, 6)
        '
        'mnuAudioRemoveSelectedItem
        '
        Me.mnuAudioRemoveSelectedItem.Name = "mnuAudioRemoveSelectedItem"
        Me.mnuAudioRemoveSelectedItem.Size = New System.Drawing.Size(237, 22)
        Me.mnuAudioRemoveSelectedItem.Text = "Remove selected item from list"
        '
        'cmdAudioPlayerRewind
        '
        Me.cmdAudioPlayerRewind.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdAudioPlayerRewind.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAudioPlayerRewind.Enabled = False
        Me.cmdAudioPlayerRewind.Location = New System.Drawing.Point(221, 67)
        Me.cmdAudioPlayerRewind.Name = "cmdAudioPlayerRewind"
        Me.cmdAudioPlayerRewind.Size = New System.Drawing.Size(30, 30)
        Me.cmdAudioPlayerRewind.TabIndex = 4
        Me.cmdAudioPlayerRewind.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.cmdAudioPlayerRewind, "Rewind clip")
        Me.cmdAudioPlayerRewind.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.cmdAudioResetInOut)
        Me.GroupBox3.Controls.Add(Me.cmdAudioMarkEnding)
        Me.GroupBox3.Controls.Add(Me.cmdAudioMarkBeginning)
        Me.GroupBox3.Location = New System.Drawing.Point(29, 216)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(113, 82)
        Me.GroupBox3.TabIndex = 50
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "In+out points:"
        '
        'cmdAudioResetInOut
        '
        Me.cmdAudioResetInOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAudioResetInOut.Enabled = False
        Me.cmdAudioResetInOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAudioResetInOut.Location = New System.Drawing.Point(9, 58)
        Me.cmdAudioResetInOut.Name = "cmdAudioResetInOut"
        Me.cmdAudioResetInOut.Size = New System.Drawing.Size(96, 18)
        Me.cmdAudioResetInOut.TabIndex = 10
        Me.cmdAudioResetInOut.Text = "Reset"
        Me.cmdAudioResetInOut.UseVisualStyleBackColor = True
        '
        'cmdAudioMarkEnding
        '
        Me.cmdAudioMarkEnding.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAudioMarkEnding.Enabled = False
        Me.cmdAudioMarkEnding.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAudioMarkEnding.Location = New System.Drawing.Point(9, 37)
        Me.cmdAudioMarkEnding.Name = "cmdAudioMarkEnding"
        Me.cmdAudioMarkEnding.Size = New System.Drawing.Size(96, 18)
        Me.cmdAudioMarkEnding.TabIndex = 9
        Me.cmdAudioMarkEnding.Text = "Mark ending"
        Me.cmdAudioMarkEnding.UseVisualStyleBackColor = True
        '
        'cmdAudioMarkBeginning
        '
        Me.cmdAudioMarkBeginning.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAudioMarkBeginning.Enabled = False
        Me.cmdAudioMarkBeginning.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAudioMarkBeginning.Location = New System.Drawing.Point(9, 16)
        Me.cmdAudioMarkBeginning.Name = "cmdAudioMarkBeginning"
        Me.cmdAudioMarkBeginning.Size = New System.Drawing.Size(96, 18)
        Me.cmdAudioMarkBeginning.TabIndex = 8
        Me.cmdAudioMarkBeginning.Text = "Mark beginning"
        Me.cmdAudioMarkBeginning.UseVisualStyleBackColor = True
        '
        'cmdAudioInMaxPosition
        '
        Me.cmdAudioInMaxPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAudioInMaxPosition.Location = New System.Drawing.Point(19, 89)
        Me.cmdAudioInMaxPosition.Name = "cmdAudioInMaxPosition"
        Me.cmdAudioInMaxPosition.Size = New System.Drawing.Size(13, 23)
        Me.cmdAudioInMaxPosition.TabIndex = 49
        Me.cmdAudioInMaxPosition.UseVisualStyleBackColor = True
        Me.cmdAudioInMaxPosition.Visible = False
        '
        'cmdAudioOutMaxPosition
        '
        Me.cmdAudioOutMaxPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAudioOutMaxPosition.Location = New System.Drawing.Point(263, 103)
        Me.cmdAudioOutMaxPosition.Name = "cmdAudioOutMaxPosition"
        Me.cmdAudioOutMaxPosition.Size = New System.Drawing.Size(13, 23)
        Me.cmdAudioOutMaxPosition.TabIndex = 48
        Me.cmdAudioOutMaxPosition.UseVisualStyleBackColor = True
        Me.cmdAudioOutMaxPosition.Visible = False
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 13)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "Len:"
        '
        'lblAudioClipLength
        '
        Me.lblAudioClipLength.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblAudioClipLength.AutoSize = True
        Me.lblAudioClipLength.Location = New System.Drawing.Point(6, 89)
        Me.lblAudioClipLength.Name = "lblAudioClipLength"
        Me.lblAudioClipLength.Size = New System.Drawing.Size(36, 13)
        Me.lblAudioClipLength.TabIndex = 44
        Me.lblAudioClipLength.Text = "mm:ss"
        '
        'lblAudioPosition
        '
        Me.lblAudioPosition.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblAudioPosition.AutoSize = True
        Me.lblAudioPosition.Location = New System.Drawing.Point(6, 49)
        Me.lblAudioPosition.Name = "lblAudioPosition"
        Me.lblAudioPosition.Size = New System.Drawing.Size(36, 13)
        Me.lblAudioPosition.TabIndex = 46
        Me.lblAudioPosition.Text = "mm:ss"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 34)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 13)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "Pos:"
        '
        'cmdAudioClear
        '
        Me.cmdAudioClear.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdAudioClear.Enabled = False
        Me.cmdAudioClear.Location = New System.Drawing.Point(221, 103)
        Me.cmdAudioClear.Name = "cmdAudioClear"
        Me.cmdAudioClear.Size = New System.Drawing.Size(63, 23)
        Me.cmdAudioClear.TabIndex = 5
        Me.cmdAudioClear.Text = "Clear list"
        Me.ToolTip1.SetToolTip(Me.cmdAudioClear, "Clear clip list")
        Me.cmdAudioClear.UseVisualStyleBackColor = True
        '
        'picAudioPlayerVolume
        '
        Me.picAudioPlayerVolume.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picAudioPlayerVolume.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picAudioPlayerVolume.Location = New System.Drawing.Point(2, 190)
        Me.picAudioPlayerVolume.Name = "picAudioPlayerVolume"
        Me.picAudioPlayerVolume.Size = New System.Drawing.Size(17, 17)
        Me.picAudioPlayerVolume.TabIndex = 40
        Me.picAudioPlayerVolume.TabStop = False
        '
        'VScrollAudioPlayerVolume
        '
        Me.VScrollAudioPlayerVolume.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.VScrollAudioPlayerVolume.LargeChange = 5
        Me.VScrollAudioPlayerVolume.Location = New System.Drawing.Point(2, 207)
        Me.VScrollAudioPlayerVolume.Name = "VScrollAudioPlayerVolume"
        Me.VScrollAudioPlayerVolume.Size = New System.Drawing.Size(17, 69)
        Me.VScrollAudioPlayerVolume.TabIndex = 39
        Me.VScrollAudioPlayerVolume.Value = 100
        '
        'lstAudioFiles
        '
        Me.lstAudioFiles.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lstAudioFiles.AllowDrop = True
        Me.lstAudioFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstAudioFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lstAudioFiles.ContextMenuStrip = Me.AudioListContextMenuStrip
        Me.lstAudioFiles.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstAudioFiles.HideSelection = False
        Me.lstAudioFiles.LabelWrap = False
        Me.lstAudioFiles.Location = New System.Drawing.Point(70, 26)
        Me.lstAudioFiles.MultiSelect = False
        Me.lstAudioFiles.Name = "lstAudioFiles"
        Me.lstAudioFiles.Size = New System.Drawing.Size(146, 100)
        Me.lstAudioFiles.TabIndex = 38
    End Sub

End Class
