Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.gbLogoType.Controls.Add(Me.optLogoTextOverPicVid)
        Me.gbLogoType.Controls.Add(Me.optLogoSimple)
        Me.gbLogoType.Location = New System.Drawing.Point(6, 24)
        Me.gbLogoType.Name = "gbLogoType"
        Me.gbLogoType.Size = New System.Drawing.Size(405, 67)
        Me.gbLogoType.TabIndex = 0
        Me.gbLogoType.TabStop = False
        Me.gbLogoType.Text = "Select logo type"
        '
        'optLogoTextOverPicVid
        '
        Me.optLogoTextOverPicVid.AutoSize = True
        Me.optLogoTextOverPicVid.Location = New System.Drawing.Point(229, 28)
        Me.optLogoTextOverPicVid.Name = "optLogoTextOverPicVid"
        Me.optLogoTextOverPicVid.Size = New System.Drawing.Size(146, 17)
        Me.optLogoTextOverPicVid.TabIndex = 1
        Me.optLogoTextOverPicVid.TabStop = True
        Me.optLogoTextOverPicVid.Text = "Text over picture or video"
        Me.optLogoTextOverPicVid.UseVisualStyleBackColor = True
        '
        'optLogoSimple
        '
        Me.optLogoSimple.AutoSize = True
        Me.optLogoSimple.Location = New System.Drawing.Point(26, 28)
        Me.optLogoSimple.Name = "optLogoSimple"
        Me.optLogoSimple.Size = New System.Drawing.Size(151, 17)
        Me.optLogoSimple.TabIndex = 0
        Me.optLogoSimple.TabStop = True
        Me.optLogoSimple.Text = "Simple picture or video clip"
        Me.optLogoSimple.UseVisualStyleBackColor = True
        '
        'gbPictures
        '
        Me.gbPictures.Controls.Add(Me.cmdPicturesBorderColor)
        Me.gbPictures.Controls.Add(Me.chkPicturesTransitions)
        Me.gbPictures.Controls.Add(Me.picPicturesBorderColor)
        Me.gbPictures.Controls.Add(Me.chkPicturesStretchToScreen)
        Me.gbPictures.Location = New System.Drawing.Point(195, 12)
        Me.gbPictures.Name = "gbPictures"
        Me.gbPictures.Size = New System.Drawing.Size(417, 400)
        Me.gbPictures.TabIndex = 15
        Me.gbPictures.TabStop = False
        Me.gbPictures.Text = "Pictures"
        '
        'cmdPicturesBorderColor
        '
        Me.cmdPicturesBorderColor.Location = New System.Drawing.Point(142, 123)
        Me.cmdPicturesBorderColor.Name = "cmdPicturesBorderColor"
        Me.cmdPicturesBorderColor.Size = New System.Drawing.Size(92, 23)
        Me.cmdPicturesBorderColor.TabIndex = 23
        Me.cmdPicturesBorderColor.Text = "Border color"
        Me.cmdPicturesBorderColor.UseVisualStyleBackColor = True
        '
        'chkPicturesTransitions
        '
        Me.chkPicturesTransitions.Location = New System.Drawing.Point(114, 197)
        Me.chkPicturesTransitions.Name = "chkPicturesTransitions"
        Me.chkPicturesTransitions.Size = New System.Drawing.Size(172, 23)
        Me.chkPicturesTransitions.TabIndex = 22
        Me.chkPicturesTransitions.Text = "Transitions..."
        Me.chkPicturesTransitions.UseVisualStyleBackColor = True
        '
        'picPicturesBorderColor
        '
        Me.picPicturesBorderColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPicturesBorderColor.Location = New System.Drawing.Point(240, 125)
        Me.picPicturesBorderColor.Name = "picPicturesBorderColor"
        Me.picPicturesBorderColor.Size = New System.Drawing.Size(20, 20)
        Me.picPicturesBorderColor.TabIndex = 20
        Me.picPicturesBorderColor.TabStop = False
        '
        'chkPicturesStretchToScreen
        '
        Me.chkPicturesStretchToScreen.AutoSize = True
        Me.chkPicturesStretchToScreen.Location = New System.Drawing.Point(125, 84)
        Me.chkPicturesStretchToScreen.Name = "chkPicturesStretchToScreen"
        Me.chkPicturesStretchToScreen.Size = New System.Drawing.Size(153, 17)
        Me.chkPicturesStretchToScreen.TabIndex = 0
        Me.chkPicturesStretchToScreen.Text = "Stretch picture to fit screen"
        Me.chkPicturesStretchToScreen.UseVisualStyleBackColor = True
        '
        'gbPPTPictures
        '
        Me.gbPPTPictures.Controls.Add(Me.Label26)
        Me.gbPPTPictures.Controls.Add(Me.cboPPTPicturesResolution)
        Me.gbPPTPictures.Controls.Add(Me.cmdPPTPicturesTransitions)
        Me.gbPPTPictures.Location = New System.Drawing.Point(195, 12)
        Me.gbPPTPictures.Name = "gbPPTPictures"
        Me.gbPPTPictures.Size = New System.Drawing.Size(417, 400)
        Me.gbPPTPictures.TabIndex = 16
        Me.gbPPTPictures.TabStop = False
        Me.gbPPTPictures.Text = "PowerPoint import"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(96, 119)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(140, 13)
        Me.Label26.TabIndex = 24
        Me.Label26.Text = "PowerPoint import resolution"
        '
        'cboPPTPicturesResolution
        '
        Me.cboPPTPicturesResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPPTPicturesResolution.FormattingEnabled = True
        Me.cboPPTPicturesResolution.Items.AddRange(New Object() {"800 X 600", "1024 X 768", "1280 X 768", "1280 X 1024", "1600 X 1200", "Use Feed1 resolution", "Use feed2 resolution", "Use feed3 resolution", "Use feed4 resolution", "Use feed5 resolution"})
        Me.cboPPTPicturesResolution.Location = New System.Drawing.Point(99, 135)
        Me.cboPPTPicturesResolution.Name = "cboPPTPicturesResolution"
        Me.cboPPTPicturesResolution.Size = New System.Drawing.Size(171, 21)
        Me.cboPPTPicturesResolution.TabIndex = 23
        '
        'cmdPPTPicturesTransitions
        '
        Me.cmdPPTPicturesTransitions.Location = New System.Drawing.Point(95, 214)
        Me.cmdPPTPicturesTransitions.Name = "cmdPPTPicturesTransitions"
        Me.cmdPPTPicturesTransitions.Size = New System.Drawing.Size(216, 23)
        Me.cmdPPTPicturesTransitions.TabIndex = 22
        Me.cmdPPTPicturesTransitions.Text = "PowerPoint import slide transitions..."
        Me.cmdPPTPicturesTransitions.UseVisualStyleBackColor = True
        '
        'gbWirelessPresenter
        '
        Me.gbWirelessPresenter.Controls.Add(Me.chkWirelessPresenterEnabledAtStartup)
        Me.gbWirelessPresenter.Controls.Add(Me.chkWirelessPresenterBLogo)
        Me.gbWirelessPresenter.Controls.Add(Me.chkWirelessPresenterShowInPrimaryMonitor)
        Me.gbWirelessPresenter.Location = New System.Drawing.Point(195, 12)
        Me.gbWirelessPresenter.Name = "gbWirelessPresenter"
        Me.gbWirelessPresenter.Size = New System.Drawing.Size(417, 400)
        Me.gbWirelessPresenter.TabIndex = 17
        Me.gbWirelessPresenter.TabStop = False
        Me.gbWirelessPresenter.Text = "Wireless presenter mode options"
        '
        'chkWirelessPresenterEnabledAtStartup
        '
        Me.chkWirelessPresenterEnabledAtStartup.AutoSize = True
        Me.chkWirelessPresenterEnabledAtStartup.Location = New System.Drawing.Point(93, 184)
        Me.chkWirelessPresenterEnabledAtStartup.Name = "chkWirelessPresenterEnabledAtStartup"
        Me.chkWirelessPresenterEnabledAtStartup.Size = New System.Drawing.Size(222, 17)
        Me.chkWirelessPresenterEnabledAtStartup.TabIndex = 2
        Me.chkWirelessPresenterEnabledAtStartup.Text = "Enable wireless presenter mode at startup"
        Me.chkWirelessPresenterEnabledAtStartup.UseVisualStyleBackColor = True
        Me.chkWirelessPresenterEnabledAtStartup.Visible = False
        '
        'chkWirelessPresenterBLogo
        '
        Me.chkWirelessPresenterBLogo.AutoSize = True
        Me.chkWirelessPresenterBLogo.Location = New System.Drawing.Point(93, 139)
        Me.chkWirelessPresenterBLogo.Name = "chkWirelessPresenterBLogo"
        Me.chkWirelessPresenterBLogo.Size = New System.Drawing.Size(202, 17)
        Me.chkWirelessPresenterBLogo.TabIndex = 1
        Me.chkWirelessPresenterBLogo.Text = "B key = logo instead of Fade to black"
        Me.chkWirelessPresenterBLogo.UseVisualStyleBackColor = True
        '
        'chkWirelessPresenterShowInPrimaryMonitor
        '
        Me.chkWirelessPresenterShowInPrimaryMonitor.AutoSize = True
        Me.chkWirelessPresenterShowInPrimaryMonitor.Location = New System.Drawing.Point(93, 92)
        Me.chkWirelessPresenterShowInPrimaryMonitor.Name = "chkWirelessPresenterShowInPrimaryMonitor"
        Me.chkWirelessPresenterShowInPrimaryMonitor.Size = New System.Drawing.Size(137, 17)
        Me.chkWirelessPresenterShowInPrimaryMonitor.TabIndex = 0
        Me.chkWirelessPresenterShowInPrimaryMonitor.Text = "Show in primary monitor"
        Me.chkWirelessPresenterShowInPrimaryMonitor.UseVisualStyleBackColor = True
        '
        'gbWeb
        '
        Me.gbWeb.Controls.Add(Me.cmdWebTransitions)
        Me.gbWeb.Controls.Add(Me.chkWebHideScrollbar)
        Me.gbWeb.Controls.Add(Me.chkWebYouTubeFullscreen)
        Me.gbWeb.Location = New System.Drawing.Point(195, 12)
        Me.gbWeb.Name = "gbWeb"
        Me.gbWeb.Size = New System.Drawing.Size(417, 400)
        Me.gbWeb.TabIndex = 18
        Me.gbWeb.TabStop = False
        Me.gbWeb.Text = "Web content"
        '
        'cmdWebTransitions
        '
        Me.cmdWebTransitions.Location = New System.Drawing.Point(129, 220)
        Me.cmdWebTransitions.Name = "cmdWebTransitions"
        Me.cmdWebTransitions.Size = New System.Drawing.Size(157, 23)
        Me.cmdWebTransitions.TabIndex = 2
        Me.cmdWebTransitions.Text = "Transitions..."
        Me.cmdWebTransitions.UseVisualStyleBackColor = True
        '
        'chkWebHideScrollbar
        '
        Me.chkWebHideScrollbar.AutoSize = True
        Me.chkWebHideScrollbar.Location = New System.Drawing.Point(129, 92)
        Me.chkWebHideScrollbar.Name = "chkWebHideScrollbar"
        Me.chkWebHideScrollbar.Size = New System.Drawing.Size(112, 17)
        Me.chkWebHideScrollbar.TabIndex = 1
        Me.chkWebHideScrollbar.Text = "Hide side scrollbar"
        Me.chkWebHideScrollbar.UseVisualStyleBackColor = True
        '
        'chkWebYouTubeFullscreen
        '
        Me.chkWebYouTubeFullscreen.AutoSize = True
        Me.chkWebYouTubeFullscreen.Location = New System.Drawing.Point(129, 137)
        Me.chkWebYouTubeFullscreen.Name = "chkWebYouTubeFullscreen"
        Me.chkWebYouTubeFullscreen.Size = New System.Drawing.Size(182, 17)
        Me.chkWebYouTubeFullscreen.TabIndex = 0
        Me.chkWebYouTubeFullscreen.Text = "Show YouTube videos fullscreen"
        Me.chkWebYouTubeFullscreen.UseVisualStyleBackColor = True
        '
        'gbDVD
        '
        Me.gbDVD.Controls.Add(Me.cmdDVDSelectDrive)
        Me.gbDVD.Controls.Add(Me.gbDVDPlayMethod)
        Me.gbDVD.Controls.Add(Me.chkDVDDocked)
        Me.gbDVD.Controls.Add(Me.chkDVDStretch)
        Me.gbDVD.Location = New System.Drawing.Point(195, 12)
        Me.gbDVD.Name = "gbDVD"
        Me.gbDVD.Size = New System.Drawing.Size(417, 400)
        Me.gbDVD.TabIndex = 19
        Me.gbDVD.TabStop = False
        Me.gbDVD.Text = "DVDs"
        '
        'cmdDVDSelectDrive
        '
        Me.cmdDVDSelectDrive.Location = New System.Drawing.Point(99, 254)
        Me.cmdDVDSelectDrive.Name = "cmdDVDSelectDrive"
        Me.cmdDVDSelectDrive.Size = New System.Drawing.Size(206, 23)
        Me.cmdDVDSelectDrive.TabIndex = 3
        Me.cmdDVDSelectDrive.Text = "Select drive for DVD playback..."
        Me.cmdDVDSelectDrive.UseVisualStyleBackColor = True
        '
        'gbDVDPlayMethod
        '
        Me.gbDVDPlayMethod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDVDPlayMethod.Controls.Add(Me.optDVDAutoDetect)
        Me.gbDVDPlayMethod.Controls.Add(Me.optDVDUseCodec)
        Me.gbDVDPlayMethod.Controls.Add(Me.optDVDUseVLC)
        Me.gbDVDPlayMethod.Location = New System.Drawing.Point(17, 42)
        Me.gbDVDPlayMethod.Name = "gbDVDPlayMethod"
        Me.gbDVDPlayMethod.Size = New System.Drawing.Size(384, 67)
        Me.gbDVDPlayMethod.TabIndex = 2
        Me.gbDVDPlayMethod.TabStop = False
        Me.gbDVDPlayMethod.Text = "DVD playback method"
        '
        'optDVDAutoDetect
        '
        Me.optDVDAutoDetect.AutoSize = True
        Me.optDVDAutoDetect.Location = New System.Drawing.Point(286, 31)
        Me.optDVDAutoDetect.Name = "optDVDAutoDetect"
        Me.optDVDAutoDetect.Size = New System.Drawing.Size(80, 17)
        Me.optDVDAutoDetect.TabIndex = 2
        Me.optDVDAutoDetect.TabStop = True
        Me.optDVDAutoDetect.Text = "Auto detect"
        Me.optDVDAutoDetect.UseVisualStyleBackColor = True
        '
        'optDVDUseCodec
        '
        Me.optDVDUseCodec.AutoSize = True
        Me.optDVDUseCodec.Location = New System.Drawing.Point(140, 31)
        Me.optDVDUseCodec.Name = "optDVDUseCodec"
        Me.optDVDUseCodec.Size = New System.Drawing.Size(131, 17)
        Me.optDVDUseCodec.TabIndex = 1
        Me.optDVDUseCodec.TabStop = True
        Me.optDVDUseCodec.Text = "Use compatible codec"
        Me.optDVDUseCodec.UseVisualStyleBackColor = True
        '
        'optDVDUseVLC
        '
        Me.optDVDUseVLC.AutoSize = True
        Me.optDVDUseVLC.Location = New System.Drawing.Point(25, 31)
        Me.optDVDUseVLC.Name = "optDVDUseVLC"
        Me.optDVDUseVLC.Size = New System.Drawing.Size(99, 17)
        Me.optDVDUseVLC.TabIndex = 0
        Me.optDVDUseVLC.TabStop = True
        Me.optDVDUseVLC.Text = "Use VLC Player"
        Me.optDVDUseVLC.UseVisualStyleBackColor = True
        '
        'chkDVDDocked
        '
        Me.chkDVDDocked.AutoSize = True
        Me.chkDVDDocked.Location = New System.Drawing.Point(114, 208)
        Me.chkDVDDocked.Name = "chkDVDDocked"
        Me.chkDVDDocked.Size = New System.Drawing.Size(157, 17)
        Me.chkDVDDocked.TabIndex = 1
        Me.chkDVDDocked.Text = "Dock DVD preview window"
        Me.chkDVDDocked.UseVisualStyleBackColor = True
        '
        'chkDVDStretch
        '
        Me.chkDVDStretch.AutoSize = True
        Me.chkDVDStretch.Location = New System.Drawing.Point(115, 151)
        Me.chkDVDStretch.Name = "chkDVDStretch"
        Me.chkDVDStretch.Size = New System.Drawing.Size(118, 17)
        Me.chkDVDStretch.TabIndex = 0
        Me.chkDVDStretch.Text = "Stretch to fit screen"
        Me.chkDVDStretch.UseVisualStyleBackColor = True
        '
        'gbTracking
        '
        Me.gbTracking.Controls.Add(Me.GroupBox3)
        Me.gbTracking.Controls.Add(Me.cmdTrackingPurgeAllOld)
        Me.gbTracking.Controls.Add(Me.cmdTrackingPurgeAll)
        Me.gbTracking.Controls.Add(Me.chkTrackingEnabled)
        Me.gbTracking.Location = New System.Drawing.Point(195, 12)
        Me.gbTracking.Name = "gbTracking"
        Me.gbTracking.Size = New System.Drawing.Size(417, 400)
        Me.gbTracking.TabIndex = 20
        Me.gbTracking.TabStop = False
        Me.gbTracking.Text = "Song usage tracking"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.udTrackingMinimum)
        Me.GroupBox3.Controls.Add(Me.cmdTrackingViewReport)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.dtTrackingEnd)
        Me.GroupBox3.Controls.Add(Me.dtTrackingStart)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 93)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(285, 175)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Usage tracking reports:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(216, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "times"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(153, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Only show songs used at least:"
        '
        'udTrackingMinimum
        '
        Me.udTrackingMinimum.Location = New System.Drawing.Point(169, 94)
        Me.udTrackingMinimum.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.udTrackingMinimum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udTrackingMinimum.Name = "udTrackingMinimum"
        Me.udTrackingMinimum.Size = New System.Drawing.Size(39, 20)
        Me.udTrackingMinimum.TabIndex = 5
        Me.udTrackingMinimum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmdTrackingViewReport
        '
        Me.cmdTrackingViewReport.Location = New System.Drawing.Point(11, 138)
        Me.cmdTrackingViewReport.Name = "cmdTrackingViewReport"
        Me.cmdTrackingViewReport.Size = New System.Drawing.Size(118, 21)
        Me.cmdTrackingViewReport.TabIndex = 4
        Me.cmdTrackingViewReport.Text = "View report..."
        Me.cmdTrackingViewReport.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Report end date:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Report start date:"
        '
        'dtTrackingEnd
        '
        Me.dtTrackingEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtTrackingEnd.Location = New System.Drawing.Point(104, 63)
        Me.dtTrackingEnd.Name = "dtTrackingEnd"
        Me.dtTrackingEnd.Size = New System.Drawing.Size(127, 20)
        Me.dtTrackingEnd.TabIndex = 1
        Me.dtTrackingEnd.Value = New Date(2020, 5, 18, 0, 0, 0, 0)
        '
        'dtTrackingStart
        '
        Me.dtTrackingStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtTrackingStart.Location = New System.Drawing.Point(104, 36)
        Me.dtTrackingStart.Name = "dtTrackingStart"
        Me.dtTrackingStart.Size = New System.Drawing.Size(127, 20)
        Me.dtTrackingStart.TabIndex = 0
        '
        'cmdTrackingPurgeAllOld
        '
        Me.cmdTrackingPurgeAllOld.Location = New System.Drawing.Point(13, 312)
        Me.cmdTrackingPurgeAllOld.Name = "cmdTrackingPurgeAllOld"
        Me.cmdTrackingPurgeAllOld.Size = New System.Drawing.Size(331, 23)
        Me.cmdTrackingPurgeAllOld.TabIndex = 2
        Me.cmdTrackingPurgeAllOld.Text = "Purge song usage tracking information greater than 1 year old"
        Me.cmdTrackingPurgeAllOld.UseVisualStyleBackColor = True
        '
        'cmdTrackingPurgeAll
        '
        Me.cmdTrackingPurgeAll.Location = New System.Drawing.Point(14, 346)
        Me.cmdTrackingPurgeAll.Name = "cmdTrackingPurgeAll"
        Me.cmdTrackingPurgeAll.Size = New System.Drawing.Size(331, 23)
        Me.cmdTrackingPurgeAll.TabIndex = 1
        Me.cmdTrackingPurgeAll.Text = "Purge all song usage tracking information"
        Me.cmdTrackingPurgeAll.UseVisualStyleBackColor = True
        '
        'chkTrackingEnabled
        '
        Me.chkTrackingEnabled.AutoSize = True
        Me.chkTrackingEnabled.Location = New System.Drawing.Point(12, 42)
        Me.chkTrackingEnabled.Name = "chkTrackingEnabled"
        Me.chkTrackingEnabled.Size = New System.Drawing.Size(158, 17)
        Me.chkTrackingEnabled.TabIndex = 0
        Me.chkTrackingEnabled.Text = "Enable song usage tracking"
        Me.chkTrackingEnabled.UseVisualStyleBackColor = True
        '
        'gbAlarm
        '
        Me.gbAlarm.Controls.Add(Me.tabAlarmTimer)
        Me.gbAlarm.Location = New System.Drawing.Point(195, 12)
        Me.gbAlarm.Name = "gbAlarm"
        Me.gbAlarm.Size = New System.Drawing.Size(417, 400)
        Me.gbAlarm.TabIndex = 21
        Me.gbAlarm.TabStop = False
        Me.gbAlarm.Text = "Alarm + Timer"
        '
        'tabAlarmTimer
        '
        Me.tabAlarmTimer.Controls.Add(Me.tpgTimer)
        Me.tabAlarmTimer.Controls.Add(Me.tpgAlarm)
        Me.tabAlarmTimer.Location = New System.Drawing.Point(10, 31)
        Me.tabAlarmTimer.Name = "tabAlarmTimer"
        Me.tabAlarmTimer.SelectedIndex = 0
        Me.tabAlarmTimer.Size = New System.Drawing.Size(401, 359)
        Me.tabAlarmTimer.TabIndex = 11
        '
        'tpgTimer
        '
        Me.tpgTimer.Controls.Add(Me.gbTimerOnScreenOptions)
        Me.tpgTimer.Controls.Add(Me.Label10)
        Me.tpgTimer.Controls.Add(Me.gbTimerWhenReached)
        Me.tpgTimer.Controls.Add(Me.cboTimerType)
        Me.tpgTimer.Controls.Add(Me.Label31)
        Me.tpgTimer.Controls.Add(Me.udTimerMinutes)
        Me.tpgTimer.Controls.Add(Me.udTimerSeconds)
        Me.tpgTimer.Controls.Add(Me.Label33)
        Me.tpgTimer.Controls.Add(Me.Label32)
        Me.tpgTimer.Location = New System.Drawing.Point(4, 22)
        Me.tpgTimer.Name = "tpgTimer"
        Me.tpgTimer.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgTimer.Size = New System.Drawing.Size(393, 333)
        Me.tpgTimer.TabIndex = 0
        Me.tpgTimer.Text = "Timer"
        Me.tpgTimer.UseVisualStyleBackColor = True
        '
        'gbTimerOnScreenOptions
        '
        Me.gbTimerOnScreenOptions.Controls.Add(Me.Label2)
        Me.gbTimerOnScreenOptions.Controls.Add(Me.txtTimerOnScreenMessage)
        Me.gbTimerOnScreenOptions.Controls.Add(Me.cmdTimerOnScreenBackColor)
        Me.gbTimerOnScreenOptions.Controls.Add(Me.gbTimerOnScreenFeeds)
        Me.gbTimerOnScreenOptions.Controls.Add(Me.cmdTimerOnScreenTextColor)
        Me.gbTimerOnScreenOptions.Controls.Add(Me.picTimerOnScreenBackColor)
        Me.gbTimerOnScreenOptions.Controls.Add(Me.picTimerOnScreenTextColor)
        Me.gbTimerOnScreenOptions.Controls.Add(Me.Label4)
        Me.gbTimerOnScreenOptions.Controls.Add(Me.cboTimerOnScreenSize)
        Me.gbTimerOnScreenOptions.Controls.Add(Me.optTimerLowerRight)
        Me.gbTimerOnScreenOptions.Controls.Add(Me.optTimerLowerLeft)
        Me.gbTimerOnScreenOptions.Controls.Add(Me.optTimerUpperRight)
        Me.gbTimerOnScreenOptions.Controls.Add(Me.optTimerUpperLeft)
        Me.gbTimerOnScreenOptions.Location = New System.Drawing.Point(10, 59)
        Me.gbTimerOnScreenOptions.Name = "gbTimerOnScreenOptions"
        Me.gbTimerOnScreenOptions.Size = New System.Drawing.Size(159, 263)
        Me.gbTimerOnScreenOptions.TabIndex = 25
        Me.gbTimerOnScreenOptions.TabStop = False
        Me.gbTimerOnScreenOptions.Text = "On screen options:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Message:"
        '
        'txtTimerOnScreenMessage
        '
        Me.txtTimerOnScreenMessage.Location = New System.Drawing.Point(5, 39)
        Me.txtTimerOnScreenMessage.Name = "txtTimerOnScreenMessage"
        Me.txtTimerOnScreenMessage.Size = New System.Drawing.Size(150, 20)
        Me.txtTimerOnScreenMessage.TabIndex = 3
        '
        'cmdTimerOnScreenBackColor
        '
        Me.cmdTimerOnScreenBackColor.Location = New System.Drawing.Point(36, 183)
        Me.cmdTimerOnScreenBackColor.Name = "cmdTimerOnScreenBackColor"
        Me.cmdTimerOnScreenBackColor.Size = New System.Drawing.Size(67, 21)
        Me.cmdTimerOnScreenBackColor.TabIndex = 14
        Me.cmdTimerOnScreenBackColor.Text = "Back color"
        Me.cmdTimerOnScreenBackColor.UseVisualStyleBackColor = True
        '
        'gbTimerOnScreenFeeds
        '
        Me.gbTimerOnScreenFeeds.Controls.Add(Me.chkTimerOnScreenFeed5)
        Me.gbTimerOnScreenFeeds.Controls.Add(Me.chkTimerOnScreenFeed4)
        Me.gbTimerOnScreenFeeds.Controls.Add(Me.chkTimerOnScreenFeed3)
        Me.gbTimerOnScreenFeeds.Controls.Add(Me.chkTimerOnScreenFeed2)
        Me.gbTimerOnScreenFeeds.Controls.Add(Me.chkTimerOnScreenFeed1)
        Me.gbTimerOnScreenFeeds.Location = New System.Drawing.Point(4, 217)
        Me.gbTimerOnScreenFeeds.Name = "gbTimerOnScreenFeeds"
        Me.gbTimerOnScreenFeeds.Size = New System.Drawing.Size(152, 41)
        Me.gbTimerOnScreenFeeds.TabIndex = 24
        Me.gbTimerOnScreenFeeds.TabStop = False
        Me.gbTimerOnScreenFeeds.Text = "Feeds to show on:"
        '
        'chkTimerOnScreenFeed5
        '
        Me.chkTimerOnScreenFeed5.AutoSize = True
        Me.chkTimerOnScreenFeed5.Enabled = False
        Me.chkTimerOnScreenFeed5.Location = New System.Drawing.Point(131, 20)
        Me.chkTimerOnScreenFeed5.Name = "chkTimerOnScreenFeed5"
        Me.chkTimerOnScreenFeed5.Size = New System.Drawing.Size(15, 14)
        Me.chkTimerOnScreenFeed5.TabIndex = 16
        Me.chkTimerOnScreenFeed5.UseVisualStyleBackColor = True
        '
        'chkTimerOnScreenFeed4
        '
        Me.chkTimerOnScreenFeed4.AutoSize = True
        Me.chkTimerOnScreenFeed4.Enabled = False
        Me.chkTimerOnScreenFeed4.Location = New System.Drawing.Point(100, 20)
        Me.chkTimerOnScreenFeed4.Name = "chkTimerOnScreenFeed4"
        Me.chkTimerOnScreenFeed4.Size = New System.Drawing.Size(15, 14)
        Me.chkTimerOnScreenFeed4.TabIndex = 15
        Me.chkTimerOnScreenFeed4.UseVisualStyleBackColor = True
        '
        'chkTimerOnScreenFeed3
        '
        Me.chkTimerOnScreenFeed3.AutoSize = True
        Me.chkTimerOnScreenFeed3.Enabled = False
        Me.chkTimerOnScreenFeed3.Location = New System.Drawing.Point(69, 20)
        Me.chkTimerOnScreenFeed3.Name = "chkTimerOnScreenFeed3"
        Me.chkTimerOnScreenFeed3.Size = New System.Drawing.Size(15, 14)
        Me.chkTimerOnScreenFeed3.TabIndex = 14
        Me.chkTimerOnScreenFeed3.UseVisualStyleBackColor = True
        '
        'chkTimerOnScreenFeed2
        '
        Me.chkTimerOnScreenFeed2.AutoSize = True
        Me.chkTimerOnScreenFeed2.Enabled = False
        Me.chkTimerOnScreenFeed2.Location = New System.Drawing.Point(38, 20)
        Me.chkTimerOnScreenFeed2.Name = "chkTimerOnScreenFeed2"
        Me.chkTimerOnScreenFeed2.Size = New System.Drawing.Size(15, 14)
        Me.chkTimerOnScreenFeed2.TabIndex = 13
        Me.chkTimerOnScreenFeed2.UseVisualStyleBackColor = True
        '
        'chkTimerOnScreenFeed1
        '
        Me.chkTimerOnScreenFeed1.AutoSize = True
        Me.chkTimerOnScreenFeed1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkTimerOnScreenFeed1.Enabled = False
        Me.chkTimerOnScreenFeed1.Location = New System.Drawing.Point(7, 20)
        Me.chkTimerOnScreenFeed1.Name = "chkTimerOnScreenFeed1"
        Me.chkTimerOnScreenFeed1.Size = New System.Drawing.Size(15, 14)
        Me.chkTimerOnScreenFeed1.TabIndex = 12
        Me.chkTimerOnScreenFeed1.UseVisualStyleBackColor = True
        '
        'cmdTimerOnScreenTextColor
        '
        Me.cmdTimerOnScreenTextColor.Location = New System.Drawing.Point(36, 157)
        Me.cmdTimerOnScreenTextColor.Name = "cmdTimerOnScreenTextColor"
        Me.cmdTimerOnScreenTextColor.Size = New System.Drawing.Size(67, 21)
        Me.cmdTimerOnScreenTextColor.TabIndex = 13
        Me.cmdTimerOnScreenTextColor.Text = "Text color"
        Me.cmdTimerOnScreenTextColor.UseVisualStyleBackColor = True
        '
        'picTimerOnScreenBackColor
        '
        Me.picTimerOnScreenBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTimerOnScreenBackColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTimerOnScreenBackColor.Location = New System.Drawing.Point(103, 184)
        Me.picTimerOnScreenBackColor.Name = "picTimerOnScreenBackColor"
        Me.picTimerOnScreenBackColor.Size = New System.Drawing.Size(17, 19)
        Me.picTimerOnScreenBackColor.TabIndex = 12
        Me.picTimerOnScreenBackColor.TabStop = False
        '
        'picTimerOnScreenTextColor
        '
        Me.picTimerOnScreenTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTimerOnScreenTextColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTimerOnScreenTextColor.Location = New System.Drawing.Point(103, 158)
        Me.picTimerOnScreenTextColor.Name = "picTimerOnScreenTextColor"
        Me.picTimerOnScreenTextColor.Size = New System.Drawing.Size(17, 19)
        Me.picTimerOnScreenTextColor.TabIndex = 11
        Me.picTimerOnScreenTextColor.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Size:"
        '
        'cboTimerOnScreenSize
        '
        Me.cboTimerOnScreenSize.FormattingEnabled = True
        Me.cboTimerOnScreenSize.Items.AddRange(New Object() {"Smallest", "Small", "Medium", "Large"})
        Me.cboTimerOnScreenSize.Location = New System.Drawing.Point(49, 121)
        Me.cboTimerOnScreenSize.Name = "cboTimerOnScreenSize"
        Me.cboTimerOnScreenSize.Size = New System.Drawing.Size(94, 21)
        Me.cboTimerOnScreenSize.TabIndex = 9
        '
        'optTimerLowerRight
        '
        Me.optTimerLowerRight.AutoSize = True
        Me.optTimerLowerRight.Location = New System.Drawing.Point(81, 90)
        Me.optTimerLowerRight.Name = "optTimerLowerRight"
        Me.optTimerLowerRight.Size = New System.Drawing.Size(77, 17)
        Me.optTimerLowerRight.TabIndex = 8
        Me.optTimerLowerRight.TabStop = True
        Me.optTimerLowerRight.Text = "Lower right"
        Me.optTimerLowerRight.UseVisualStyleBackColor = True
        '
        'optTimerLowerLeft
        '
        Me.optTimerLowerLeft.AutoSize = True
        Me.optTimerLowerLeft.Location = New System.Drawing.Point(4, 90)
        Me.optTimerLowerLeft.Name = "optTimerLowerLeft"
        Me.optTimerLowerLeft.Size = New System.Drawing.Size(71, 17)
        Me.optTimerLowerLeft.TabIndex = 7
        Me.optTimerLowerLeft.TabStop = True
        Me.optTimerLowerLeft.Text = "Lower left"
        Me.optTimerLowerLeft.UseVisualStyleBackColor = True
        '
        'optTimerUpperRight
        '
        Me.optTimerUpperRight.AutoSize = True
        Me.optTimerUpperRight.Location = New System.Drawing.Point(81, 70)
        Me.optTimerUpperRight.Name = "optTimerUpperRight"
        Me.optTimerUpperRight.Size = New System.Drawing.Size(77, 17)
        Me.optTimerUpperRight.TabIndex = 6
        Me.optTimerUpperRight.TabStop = True
        Me.optTimerUpperRight.Text = "Upper right"
        Me.optTimerUpperRight.UseVisualStyleBackColor = True
        '
        'optTimerUpperLeft
        '
        Me.optTimerUpperLeft.AutoSize = True
        Me.optTimerUpperLeft.Location = New System.Drawing.Point(4, 70)
        Me.optTimerUpperLeft.Name = "optTimerUpperLeft"
        Me.optTimerUpperLeft.Size = New System.Drawing.Size(71, 17)
        Me.optTimerUpperLeft.TabIndex = 5
        Me.optTimerUpperLeft.TabStop = True
        Me.optTimerUpperLeft.Text = "Upper left"
        Me.optTimerUpperLeft.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Timer type:"
        '
        'gbTimerWhenReached
        '
        Me.gbTimerWhenReached.Controls.Add(Me.cboTimerActions)
        Me.gbTimerWhenReached.Controls.Add(Me.chkTimerBeep)
        Me.gbTimerWhenReached.Controls.Add(Me.gbTimerActionFeeds)
        Me.gbTimerWhenReached.Controls.Add(Me.chkTimerStopLooping)
        Me.gbTimerWhenReached.Location = New System.Drawing.Point(184, 87)
        Me.gbTimerWhenReached.Name = "gbTimerWhenReached"
        Me.gbTimerWhenReached.Size = New System.Drawing.Size(200, 211)
        Me.gbTimerWhenReached.TabIndex = 25
        Me.gbTimerWhenReached.TabStop = False
        Me.gbTimerWhenReached.Text = "When time is reached:"
        '
        'cboTimerActions
        '
        Me.cboTimerActions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimerActions.FormattingEnabled = True
        Me.cboTimerActions.Items.AddRange(New Object() {"Do nothing", "Show message...", "Show picture...", "Play video file...", "Play countdown video...", "Play audio file...", "Play CD track...", "Show logo", "Clear to black"})
        Me.cboTimerActions.Location = New System.Drawing.Point(7, 99)
        Me.cboTimerActions.Name = "cboTimerActions"
        Me.cboTimerActions.Size = New System.Drawing.Size(185, 21)
        Me.cboTimerActions.TabIndex = 24
        '
        'chkTimerBeep
        '
        Me.chkTimerBeep.AutoSize = True
        Me.chkTimerBeep.Location = New System.Drawing.Point(7, 37)
        Me.chkTimerBeep.Name = "chkTimerBeep"
        Me.chkTimerBeep.Size = New System.Drawing.Size(88, 17)
        Me.chkTimerBeep.TabIndex = 14
        Me.chkTimerBeep.Text = "Audible beep"
        Me.chkTimerBeep.UseVisualStyleBackColor = True
        '
        'gbTimerActionFeeds
        '
        Me.gbTimerActionFeeds.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTimerActionFeeds.Controls.Add(Me.chkTimerFeed5)
        Me.gbTimerActionFeeds.Controls.Add(Me.chkTimerFeed4)
        Me.gbTimerActionFeeds.Controls.Add(Me.chkTimerFeed3)
        Me.gbTimerActionFeeds.Controls.Add(Me.chkTimerFeed2)
        Me.gbTimerActionFeeds.Controls.Add(Me.chkTimerFeed1)
        Me.gbTimerActionFeeds.Location = New System.Drawing.Point(26, 143)
        Me.gbTimerActionFeeds.Name = "gbTimerActionFeeds"
        Me.gbTimerActionFeeds.Size = New System.Drawing.Size(152, 41)
        Me.gbTimerActionFeeds.TabIndex = 23
        Me.gbTimerActionFeeds.TabStop = False
        Me.gbTimerActionFeeds.Text = "Perform action on feeds:"
        '
        'chkTimerFeed5
        '
        Me.chkTimerFeed5.AutoSize = True
        Me.chkTimerFeed5.Enabled = False
        Me.chkTimerFeed5.Location = New System.Drawing.Point(131, 20)
        Me.chkTimerFeed5.Name = "chkTimerFeed5"
        Me.chkTimerFeed5.Size = New System.Drawing.Size(15, 14)
        Me.chkTimerFeed5.TabIndex = 16
        Me.chkTimerFeed5.UseVisualStyleBackColor = True
        '
        'chkTimerFeed4
        '
        Me.chkTimerFeed4.AutoSize = True
        Me.chkTimerFeed4.Enabled = False
        Me.chkTimerFeed4.Location = New System.Drawing.Point(100, 20)
        Me.chkTimerFeed4.Name = "chkTimerFeed4"
        Me.chkTimerFeed4.Size = New System.Drawing.Size(15, 14)
        Me.chkTimerFeed4.TabIndex = 15
        Me.chkTimerFeed4.UseVisualStyleBackColor = True
        '
        'chkTimerFeed3
        '
        Me.chkTimerFeed3.AutoSize = True
        Me.chkTimerFeed3.Enabled = False
        Me.chkTimerFeed3.Location = New System.Drawing.Point(69, 20)
        Me.chkTimerFeed3.Name = "chkTimerFeed3"
        Me.chkTimerFeed3.Size = New System.Drawing.Size(15, 14)
        Me.chkTimerFeed3.TabIndex = 14
        Me.chkTimerFeed3.UseVisualStyleBackColor = True
        '
        'chkTimerFeed2
        '
        Me.chkTimerFeed2.AutoSize = True
        Me.chkTimerFeed2.Enabled = False
        Me.chkTimerFeed2.Location = New System.Drawing.Point(38, 20)
        Me.chkTimerFeed2.Name = "chkTimerFeed2"
        Me.chkTimerFeed2.Size = New System.Drawing.Size(15, 14)
        Me.chkTimerFeed2.TabIndex = 13
        Me.chkTimerFeed2.UseVisualStyleBackColor = True
        '
        'chkTimerFeed1
        '
        Me.chkTimerFeed1.AutoSize = True
        Me.chkTimerFeed1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkTimerFeed1.Enabled = False
        Me.chkTimerFeed1.Location = New System.Drawing.Point(7, 20)
        Me.chkTimerFeed1.Name = "chkTimerFeed1"
        Me.chkTimerFeed1.Size = New System.Drawing.Size(15, 14)
        Me.chkTimerFeed1.TabIndex = 12
        Me.chkTimerFeed1.UseVisualStyleBackColor = True
        '
        'chkTimerStopLooping
        '
        Me.chkTimerStopLooping.AutoSize = True
        Me.chkTimerStopLooping.Location = New System.Drawing.Point(7, 64)
        Me.chkTimerStopLooping.Name = "chkTimerStopLooping"
        Me.chkTimerStopLooping.Size = New System.Drawing.Size(184, 17)
        Me.chkTimerStopLooping.TabIndex = 15
        Me.chkTimerStopLooping.Text = "Stop cue list auto-run and macros"
        Me.chkTimerStopLooping.UseVisualStyleBackColor = True
        '
        'cboTimerType
        '
        Me.cboTimerType.FormattingEnabled = True
        Me.cboTimerType.Items.AddRange(New Object() {"Count-down, on-screen", "Count-down, off-screen", "Count-up, on-screen", "Count-up, off-screen"})
        Me.cboTimerType.Location = New System.Drawing.Point(10, 28)
        Me.cboTimerType.Name = "cboTimerType"
        Me.cboTimerType.Size = New System.Drawing.Size(159, 21)
        Me.cboTimerType.TabIndex = 2
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(204, 14)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(45, 13)
        Me.Label31.TabIndex = 11
        Me.Label31.Text = "Interval:"
        '
        'udTimerMinutes
        '
        Me.udTimerMinutes.Location = New System.Drawing.Point(253, 31)
        Me.udTimerMinutes.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.udTimerMinutes.Name = "udTimerMinutes"
        Me.udTimerMinutes.Size = New System.Drawing.Size(41, 20)
        Me.udTimerMinutes.TabIndex = 9
        '
        'udTimerSeconds
        '
        Me.udTimerSeconds.Location = New System.Drawing.Point(308, 31)
        Me.udTimerSeconds.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.udTimerSeconds.Name = "udTimerSeconds"
        Me.udTimerSeconds.Size = New System.Drawing.Size(41, 20)
        Me.udTimerSeconds.TabIndex = 10
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(303, 14)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(49, 13)
        Me.Label33.TabIndex = 13
        Me.Label33.Text = "Seconds"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(248, 14)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(44, 13)
        Me.Label32.TabIndex = 12
        Me.Label32.Text = "Minutes"
        '
        'tpgAlarm
        '
        Me.tpgAlarm.Controls.Add(Me.gbAlarmActionFeeds)
        Me.tpgAlarm.Controls.Add(Me.cboAlarmActions)
        Me.tpgAlarm.Controls.Add(Me.chkAlarmEnabled)
        Me.tpgAlarm.Controls.Add(Me.Label53)
        Me.tpgAlarm.Controls.Add(Me.chkAlarmStopLooping)
        Me.tpgAlarm.Controls.Add(Me.dtAlarmTime)
        Me.tpgAlarm.Controls.Add(Me.chkAlarmBeep)
        Me.tpgAlarm.Controls.Add(Me.Label30)
        Me.tpgAlarm.Location = New System.Drawing.Point(4, 22)
        Me.tpgAlarm.Name = "tpgAlarm"
        Me.tpgAlarm.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgAlarm.Size = New System.Drawing.Size(393, 333)
        Me.tpgAlarm.TabIndex = 1
        Me.tpgAlarm.Text = "Alarm"
        Me.tpgAlarm.UseVisualStyleBackColor = True
        '
        'gbAlarmActionFeeds
        '
        Me.gbAlarmActionFeeds.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbAlarmActionFeeds.Controls.Add(Me.chkAlarmFeed5)
        Me.gbAlarmActionFeeds.Controls.Add(Me.chkAlarmFeed4)
        Me.gbAlarmActionFeeds.Controls.Add(Me.chkAlarmFeed3)
        Me.gbAlarmActionFeeds.Controls.Add(Me.chkAlarmFeed2)
        Me.gbAlarmActionFeeds.Controls.Add(Me.chkAlarmFeed1)
        Me.gbAlarmActionFeeds.Location = New System.Drawing.Point(201, 205)
        Me.gbAlarmActionFeeds.Name = "gbAlarmActionFeeds"
        Me.gbAlarmActionFeeds.Size = New System.Drawing.Size(152, 41)
        Me.gbAlarmActionFeeds.TabIndex = 22
        Me.gbAlarmActionFeeds.TabStop = False
        Me.gbAlarmActionFeeds.Text = "Perform action on feeds:"
        '
        'chkAlarmFeed5
        '
        Me.chkAlarmFeed5.AutoSize = True
        Me.chkAlarmFeed5.Enabled = False
        Me.chkAlarmFeed5.Location = New System.Drawing.Point(131, 20)
        Me.chkAlarmFeed5.Name = "chkAlarmFeed5"
        Me.chkAlarmFeed5.Size = New System.Drawing.Size(15, 14)
        Me.chkAlarmFeed5.TabIndex = 16
        Me.chkAlarmFeed5.UseVisualStyleBackColor = True
        '
        'chkAlarmFeed4
        '
        Me.chkAlarmFeed4.AutoSize = True
        Me.chkAlarmFeed4.Enabled = False
        Me.chkAlarmFeed4.Location = New System.Drawing.Point(100, 20)
        Me.chkAlarmFeed4.Name = "chkAlarmFeed4"
        Me.chkAlarmFeed4.Size = New System.Drawing.Size(15, 14)
        Me.chkAlarmFeed4.TabIndex = 15
        Me.chkAlarmFeed4.UseVisualStyleBackColor = True
        '
        'chkAlarmFeed3
        '
        Me.chkAlarmFeed3.AutoSize = True
        Me.chkAlarmFeed3.Enabled = False
        Me.chkAlarmFeed3.Location = New System.Drawing.Point(69, 20)
        Me.chkAlarmFeed3.Name = "chkAlarmFeed3"
        Me.chkAlarmFeed3.Size = New System.Drawing.Size(15, 14)
        Me.chkAlarmFeed3.TabIndex = 14
        Me.chkAlarmFeed3.UseVisualStyleBackColor = True
        '
        'chkAlarmFeed2
        '
        Me.chkAlarmFeed2.AutoSize = True
        Me.chkAlarmFeed2.Enabled = False
        Me.chkAlarmFeed2.Location = New System.Drawing.Point(38, 20)
        Me.chkAlarmFeed2.Name = "chkAlarmFeed2"
        Me.chkAlarmFeed2.Size = New System.Drawing.Size(15, 14)
        Me.chkAlarmFeed2.TabIndex = 13
        Me.chkAlarmFeed2.UseVisualStyleBackColor = True
        '
        'chkAlarmFeed1
        '
        Me.chkAlarmFeed1.AutoSize = True
        Me.chkAlarmFeed1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkAlarmFeed1.Enabled = False
        Me.chkAlarmFeed1.Location = New System.Drawing.Point(7, 20)
        Me.chkAlarmFeed1.Name = "chkAlarmFeed1"
        Me.chkAlarmFeed1.Size = New System.Drawing.Size(15, 14)
        Me.chkAlarmFeed1.TabIndex = 12
        Me.chkAlarmFeed1.UseVisualStyleBackColor = True
        '
        'cboAlarmActions
        '
        Me.cboAlarmActions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlarmActions.FormattingEnabled = True
        Me.cboAlarmActions.Items.AddRange(New Object() {"Do nothing", "Show message...", "Show picture...", "Play video file...", "Play countdown video...", "Play audio file...", "Play CD track...", "Show logo", "Clear to black"})
        Me.cboAlarmActions.Location = New System.Drawing.Point(201, 169)
        Me.cboAlarmActions.Name = "cboAlarmActions"
        Me.cboAlarmActions.Size = New System.Drawing.Size(153, 21)
        Me.cboAlarmActions.TabIndex = 23
        '
        'chkAlarmEnabled
        '
        Me.chkAlarmEnabled.AutoSize = True
        Me.chkAlarmEnabled.Location = New System.Drawing.Point(25, 56)
        Me.chkAlarmEnabled.Name = "chkAlarmEnabled"
        Me.chkAlarmEnabled.Size = New System.Drawing.Size(87, 17)
        Me.chkAlarmEnabled.TabIndex = 9
        Me.chkAlarmEnabled.Text = "Enable alarm"
        Me.chkAlarmEnabled.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(210, 58)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(113, 13)
        Me.Label53.TabIndex = 17
        Me.Label53.Text = "When time is reached:"
        '
        'chkAlarmStopLooping
        '
        Me.chkAlarmStopLooping.AutoSize = True
        Me.chkAlarmStopLooping.Location = New System.Drawing.Point(201, 123)
        Me.chkAlarmStopLooping.Name = "chkAlarmStopLooping"
        Me.chkAlarmStopLooping.Size = New System.Drawing.Size(184, 17)
        Me.chkAlarmStopLooping.TabIndex = 13
        Me.chkAlarmStopLooping.Text = "Stop cue list auto-run and macros"
        Me.chkAlarmStopLooping.UseVisualStyleBackColor = True
        '
        'dtAlarmTime
        '
        Me.dtAlarmTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtAlarmTime.Location = New System.Drawing.Point(22, 115)
        Me.dtAlarmTime.Name = "dtAlarmTime"
        Me.dtAlarmTime.ShowUpDown = True
        Me.dtAlarmTime.Size = New System.Drawing.Size(128, 20)
        Me.dtAlarmTime.TabIndex = 10
        '
        'chkAlarmBeep
        '
        Me.chkAlarmBeep.AutoSize = True
        Me.chkAlarmBeep.Location = New System.Drawing.Point(201, 97)
        Me.chkAlarmBeep.Name = "chkAlarmBeep"
        Me.chkAlarmBeep.Size = New System.Drawing.Size(88, 17)
        Me.chkAlarmBeep.TabIndex = 12
        Me.chkAlarmBeep.Text = "Audible beep"
        Me.chkAlarmBeep.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(22, 100)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(76, 13)
        Me.Label30.TabIndex = 11
        Me.Label30.Text = "Set alarm time:"
        '
        'gbVideo
        '
        Me.gbVideo.Controls.Add(Me.chkVideoAutoFadeToBlackAtEnd)
        Me.gbVideo.Controls.Add(Me.chkVideoClipStretch)
        Me.gbVideo.Controls.Add(Me.cmdVideoTransitions)
        Me.gbVideo.Controls.Add(Me.Label44)
        Me.gbVideo.Controls.Add(Me.udVideoCodecQuality)
        Me.gbVideo.Controls.Add(Me.Label43)
        Me.gbVideo.Controls.Add(Me.cboVideoRenderer)
        Me.gbVideo.Controls.Add(Me.Label54)
        Me.gbVideo.Controls.Add(Me.udVideoPlayerLiveDeviceIndex)
        Me.gbVideo.Location = New System.Drawing.Point(195, 12)
        Me.gbVideo.Name = "gbVideo"
        Me.gbVideo.Size = New System.Drawing.Size(417, 400)
        Me.gbVideo.TabIndex = 22
        Me.gbVideo.TabStop = False
        Me.gbVideo.Text = "Video settings"
        '
        'chkVideoAutoFadeToBlackAtEnd
        '
        Me.chkVideoAutoFadeToBlackAtEnd.AutoSize = True
        Me.chkVideoAutoFadeToBlackAtEnd.Location = New System.Drawing.Point(107, 307)
        Me.chkVideoAutoFadeToBlackAtEnd.Name = "chkVideoAutoFadeToBlackAtEnd"
        Me.chkVideoAutoFadeToBlackAtEnd.Size = New System.Drawing.Size(146, 17)
        Me.chkVideoAutoFadeToBlackAtEnd.TabIndex = 11
        Me.chkVideoAutoFadeToBlackAtEnd.Text = "Auto fade to black at end"
        Me.chkVideoAutoFadeToBlackAtEnd.UseVisualStyleBackColor = True
        '
        'chkVideoClipStretch
        '
        Me.chkVideoClipStretch.AutoSize = True

    End Sub
End Class
