Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        '
        'chkVideoClipStretch
        '
        Me.chkVideoClipStretch.Location = New System.Drawing.Point(107, 268)
        Me.chkVideoClipStretch.Name = "chkVideoClipStretch"
        Me.chkVideoClipStretch.Size = New System.Drawing.Size(171, 17)
        Me.chkVideoClipStretch.TabIndex = 10
        Me.chkVideoClipStretch.Text = "Stretch video clips to fit screen"
        Me.chkVideoClipStretch.UseVisualStyleBackColor = True
        '
        'cmdVideoTransitions
        '
        Me.cmdVideoTransitions.Location = New System.Drawing.Point(118, 36)
        Me.cmdVideoTransitions.Name = "cmdVideoTransitions"
        Me.cmdVideoTransitions.Size = New System.Drawing.Size(153, 23)
        Me.cmdVideoTransitions.TabIndex = 4
        Me.cmdVideoTransitions.Text = "Transitions..."
        Me.cmdVideoTransitions.UseVisualStyleBackColor = True
        Me.cmdVideoTransitions.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(137, 208)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(108, 13)
        Me.Label44.TabIndex = 3
        Me.Label44.Text = "Video codec quality%"
        '
        'udVideoCodecQuality
        '
        Me.udVideoCodecQuality.Location = New System.Drawing.Point(163, 223)
        Me.udVideoCodecQuality.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udVideoCodecQuality.Name = "udVideoCodecQuality"
        Me.udVideoCodecQuality.Size = New System.Drawing.Size(43, 20)
        Me.udVideoCodecQuality.TabIndex = 2
        Me.udVideoCodecQuality.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(118, 140)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(79, 13)
        Me.Label43.TabIndex = 1
        Me.Label43.Text = "Video renderer:"
        '
        'cboVideoRenderer
        '
        Me.cboVideoRenderer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVideoRenderer.FormattingEnabled = True
        Me.cboVideoRenderer.Items.AddRange(New Object() {"DirectX9", "DirectX7", "GDI", "System default"})
        Me.cboVideoRenderer.Location = New System.Drawing.Point(118, 156)
        Me.cboVideoRenderer.Name = "cboVideoRenderer"
        Me.cboVideoRenderer.Size = New System.Drawing.Size(153, 21)
        Me.cboVideoRenderer.TabIndex = 0
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(83, 102)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(177, 13)
        Me.Label54.TabIndex = 9
        Me.Label54.Text = "Live video device index for preview:"
        '
        'udVideoPlayerLiveDeviceIndex
        '
        Me.udVideoPlayerLiveDeviceIndex.Location = New System.Drawing.Point(264, 100)
        Me.udVideoPlayerLiveDeviceIndex.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.udVideoPlayerLiveDeviceIndex.Name = "udVideoPlayerLiveDeviceIndex"
        Me.udVideoPlayerLiveDeviceIndex.Size = New System.Drawing.Size(30, 20)
        Me.udVideoPlayerLiveDeviceIndex.TabIndex = 8
        '
        'gbSpellCheck
        '
        Me.gbSpellCheck.Controls.Add(Me.chkEditSpellCheckAltLang)
        Me.gbSpellCheck.Controls.Add(Me.lblAltLangSpellCheck)
        Me.gbSpellCheck.Controls.Add(Me.Label34)
        Me.gbSpellCheck.Controls.Add(Me.cboSpellCheckAlternateLanguage)
        Me.gbSpellCheck.Controls.Add(Me.cboSpellCheckPrimaryLanguage)
        Me.gbSpellCheck.Controls.Add(Me.chkEditSpellCheck)
        Me.gbSpellCheck.Location = New System.Drawing.Point(195, 12)
        Me.gbSpellCheck.Name = "gbSpellCheck"
        Me.gbSpellCheck.Size = New System.Drawing.Size(417, 400)
        Me.gbSpellCheck.TabIndex = 23
        Me.gbSpellCheck.TabStop = False
        Me.gbSpellCheck.Text = "Spell checking options"
        '
        'chkEditSpellCheckAltLang
        '
        Me.chkEditSpellCheckAltLang.AutoSize = True
        Me.chkEditSpellCheckAltLang.Location = New System.Drawing.Point(121, 196)
        Me.chkEditSpellCheckAltLang.Name = "chkEditSpellCheckAltLang"
        Me.chkEditSpellCheckAltLang.Size = New System.Drawing.Size(183, 17)
        Me.chkEditSpellCheckAltLang.TabIndex = 17
        Me.chkEditSpellCheckAltLang.Text = "Enable spell check alternate lang"
        Me.chkEditSpellCheckAltLang.UseVisualStyleBackColor = True
        '
        'lblAltLangSpellCheck
        '
        Me.lblAltLangSpellCheck.AutoSize = True
        Me.lblAltLangSpellCheck.Location = New System.Drawing.Point(123, 229)
        Me.lblAltLangSpellCheck.Name = "lblAltLangSpellCheck"
        Me.lblAltLangSpellCheck.Size = New System.Drawing.Size(96, 13)
        Me.lblAltLangSpellCheck.TabIndex = 16
        Me.lblAltLangSpellCheck.Text = "Alternate language"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(123, 100)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(88, 13)
        Me.Label34.TabIndex = 15
        Me.Label34.Text = "Primary language"
        '
        'cboSpellCheckAlternateLanguage
        '
        Me.cboSpellCheckAlternateLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSpellCheckAlternateLanguage.FormattingEnabled = True
        Me.cboSpellCheckAlternateLanguage.Items.AddRange(New Object() {"English (US+UK)", "Spanish", "German"})
        Me.cboSpellCheckAlternateLanguage.Location = New System.Drawing.Point(121, 246)
        Me.cboSpellCheckAlternateLanguage.Name = "cboSpellCheckAlternateLanguage"
        Me.cboSpellCheckAlternateLanguage.Size = New System.Drawing.Size(121, 21)
        Me.cboSpellCheckAlternateLanguage.TabIndex = 14
        '
        'cboSpellCheckPrimaryLanguage
        '
        Me.cboSpellCheckPrimaryLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSpellCheckPrimaryLanguage.FormattingEnabled = True
        Me.cboSpellCheckPrimaryLanguage.Items.AddRange(New Object() {"English (US+UK)", "Spanish", "German"})
        Me.cboSpellCheckPrimaryLanguage.Location = New System.Drawing.Point(121, 117)
        Me.cboSpellCheckPrimaryLanguage.Name = "cboSpellCheckPrimaryLanguage"
        Me.cboSpellCheckPrimaryLanguage.Size = New System.Drawing.Size(121, 21)
        Me.cboSpellCheckPrimaryLanguage.TabIndex = 13
        '
        'chkEditSpellCheck
        '
        Me.chkEditSpellCheck.AutoSize = True
        Me.chkEditSpellCheck.Location = New System.Drawing.Point(122, 68)
        Me.chkEditSpellCheck.Name = "chkEditSpellCheck"
        Me.chkEditSpellCheck.Size = New System.Drawing.Size(175, 17)
        Me.chkEditSpellCheck.TabIndex = 12
        Me.chkEditSpellCheck.Text = "Enable spell check primary lang"
        Me.chkEditSpellCheck.UseVisualStyleBackColor = True
        '
        'txtFeed5UserOverrideMonNumber
        '
        Me.txtFeed5UserOverrideMonNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFeed5UserOverrideMonNumber.Location = New System.Drawing.Point(182, 1)
        Me.txtFeed5UserOverrideMonNumber.Name = "txtFeed5UserOverrideMonNumber"
        Me.txtFeed5UserOverrideMonNumber.Size = New System.Drawing.Size(21, 20)
        Me.txtFeed5UserOverrideMonNumber.TabIndex = 40
        Me.txtFeed5UserOverrideMonNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFeed4UserOverrideMonNumber
        '
        Me.txtFeed4UserOverrideMonNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFeed4UserOverrideMonNumber.Location = New System.Drawing.Point(182, 1)
        Me.txtFeed4UserOverrideMonNumber.Name = "txtFeed4UserOverrideMonNumber"
        Me.txtFeed4UserOverrideMonNumber.Size = New System.Drawing.Size(21, 20)
        Me.txtFeed4UserOverrideMonNumber.TabIndex = 41
        Me.txtFeed4UserOverrideMonNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFeed1UserOverrideMonNumber
        '
        Me.txtFeed1UserOverrideMonNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFeed1UserOverrideMonNumber.Location = New System.Drawing.Point(182, 1)
        Me.txtFeed1UserOverrideMonNumber.Name = "txtFeed1UserOverrideMonNumber"
        Me.txtFeed1UserOverrideMonNumber.Size = New System.Drawing.Size(21, 20)
        Me.txtFeed1UserOverrideMonNumber.TabIndex = 41
        Me.txtFeed1UserOverrideMonNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFeed2UserOverrideMonNumber
        '
        Me.txtFeed2UserOverrideMonNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFeed2UserOverrideMonNumber.Location = New System.Drawing.Point(182, 1)
        Me.txtFeed2UserOverrideMonNumber.Name = "txtFeed2UserOverrideMonNumber"
        Me.txtFeed2UserOverrideMonNumber.Size = New System.Drawing.Size(21, 20)
        Me.txtFeed2UserOverrideMonNumber.TabIndex = 42
        Me.txtFeed2UserOverrideMonNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFeed3UserOverrideMonNumber
        '
        Me.txtFeed3UserOverrideMonNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFeed3UserOverrideMonNumber.Location = New System.Drawing.Point(182, 1)
        Me.txtFeed3UserOverrideMonNumber.Name = "txtFeed3UserOverrideMonNumber"
        Me.txtFeed3UserOverrideMonNumber.Size = New System.Drawing.Size(21, 20)
        Me.txtFeed3UserOverrideMonNumber.TabIndex = 43
        Me.txtFeed3UserOverrideMonNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 471)
        Me.Controls.Add(Me.gbFeeds)
        Me.Controls.Add(Me.gbBible)
        Me.Controls.Add(Me.gbVideo)
        Me.Controls.Add(Me.gbTracking)
        Me.Controls.Add(Me.gbAlarm)
        Me.Controls.Add(Me.gbEnvironment)
        Me.Controls.Add(Me.gbEdit)
        Me.Controls.Add(Me.gbPPTPictures)
        Me.Controls.Add(Me.gbPictures)
        Me.Controls.Add(Me.gbAnnouncements)
        Me.Controls.Add(Me.gbLogo)
        Me.Controls.Add(Me.gbSpellCheck)
        Me.Controls.Add(Me.gbDVD)
        Me.Controls.Add(Me.gbLiveVideoSetttings)
        Me.Controls.Add(Me.gbWirelessPresenter)
        Me.Controls.Add(Me.gbWeb)
        Me.Controls.Add(Me.gbAutobackups)
        Me.Controls.Add(Me.gbAudioRecorder)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.TreeView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PridaTia Options"
        Me.gbFeeds.ResumeLayout(False)
        Me.gbFeeds.PerformLayout()
        CType(Me.udFeedsPrimaryMonitor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFeedOptions.ResumeLayout(False)
        Me.TabPageFeed1.ResumeLayout(False)
        Me.TabPageFeed1.PerformLayout()
        Me.gbFeed1Clock.ResumeLayout(False)
        Me.gbFeed1Clock.PerformLayout()
        CType(Me.picFeed1ClockBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed1ClockTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageFeed2.ResumeLayout(False)
        Me.TabPageFeed2.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.picFeed2ClockBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed2ClockTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageFeed3.ResumeLayout(False)
        Me.TabPageFeed3.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.picFeed3ClockBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed3ClockTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageFeed4.ResumeLayout(False)
        Me.TabPageFeed4.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.picFeed4ClockBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed4ClockTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageFeed5.ResumeLayout(False)
        Me.TabPageFeed5.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.picFeed5ClockBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed5ClockTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbLiveVideoSetttings.ResumeLayout(False)
        Me.gbLiveVideoSetttings.PerformLayout()
        CType(Me.udLiveVideoDeviceIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbEnvironment.ResumeLayout(False)
        Me.gbEnvironment.PerformLayout()
        Me.gbBible.ResumeLayout(False)
        Me.gbBible.PerformLayout()
        Me.tsBibleAutoReplace.ResumeLayout(False)
        Me.tsBibleAutoReplace.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.udBibleMasterFontSizeAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udBibleAddPrevNextVersesQuantity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udBibleMaxLines, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbEdit.ResumeLayout(False)
        Me.gbEdit.PerformLayout()
        CType(Me.udSongMasterFontSizeAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAudioRecorder.ResumeLayout(False)
        Me.gbAudioRecorder.PerformLayout()
        Me.gbWavSettings.ResumeLayout(False)
        Me.gbWavSettings.PerformLayout()
        Me.gbAudioRecorderStereoMono.ResumeLayout(False)
        Me.gbAudioRecorderStereoMono.PerformLayout()
        Me.gbAudioRecordFormat.ResumeLayout(False)
        Me.gbAudioRecordFormat.PerformLayout()
        Me.gbAnnouncements.ResumeLayout(False)
        Me.gbAnnouncements.PerformLayout()
        CType(Me.udAnnouncementsFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAutobackups.ResumeLayout(False)
        Me.gbAutobackups.PerformLayout()
        CType(Me.udAutoBackupFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbLogo.ResumeLayout(False)
        Me.gbLogoTextOverPicVid.ResumeLayout(False)
        Me.gbLogoTextOverPicVid.PerformLayout()
        CType(Me.udLogoFontSizeAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogoFrameColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogoBoxColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbSimpleLogo.ResumeLayout(False)
        Me.gbSimpleLogo.PerformLayout()
        Me.gbLogoType.ResumeLayout(False)
        Me.gbLogoType.PerformLayout()
        Me.gbPictures.ResumeLayout(False)
        Me.gbPictures.PerformLayout()
        CType(Me.picPicturesBorderColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPPTPictures.ResumeLayout(False)
        Me.gbPPTPictures.PerformLayout()
        Me.gbWirelessPresenter.ResumeLayout(False)
        Me.gbWirelessPresenter.PerformLayout()
        Me.gbWeb.ResumeLayout(False)
        Me.gbWeb.PerformLayout()
        Me.gbDVD.ResumeLayout(False)
        Me.gbDVD.PerformLayout()
        Me.gbDVDPlayMethod.ResumeLayout(False)
        Me.gbDVDPlayMethod.PerformLayout()
        Me.gbTracking.ResumeLayout(False)
        Me.gbTracking.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.udTrackingMinimum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarm.ResumeLayout(False)
        Me.tabAlarmTimer.ResumeLayout(False)
        Me.tpgTimer.ResumeLayout(False)
        Me.tpgTimer.PerformLayout()
        Me.gbTimerOnScreenOptions.ResumeLayout(False)
        Me.gbTimerOnScreenOptions.PerformLayout()
        Me.gbTimerOnScreenFeeds.ResumeLayout(False)
        Me.gbTimerOnScreenFeeds.PerformLayout()
        CType(Me.picTimerOnScreenBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTimerOnScreenTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTimerWhenReached.ResumeLayout(False)
        Me.gbTimerWhenReached.PerformLayout()
        Me.gbTimerActionFeeds.ResumeLayout(False)
        Me.gbTimerActionFeeds.PerformLayout()
        CType(Me.udTimerMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTimerSeconds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgAlarm.ResumeLayout(False)
        Me.tpgAlarm.PerformLayout()
        Me.gbAlarmActionFeeds.ResumeLayout(False)
        Me.gbAlarmActionFeeds.PerformLayout()
        Me.gbVideo.ResumeLayout(False)
        Me.gbVideo.PerformLayout()
        CType(Me.udVideoCodecQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udVideoPlayerLiveDeviceIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSpellCheck.ResumeLayout(False)
        Me.gbSpellCheck.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
