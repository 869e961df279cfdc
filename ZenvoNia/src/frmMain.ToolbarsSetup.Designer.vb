Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuVJMode.ShortcutKeys = CType((System.Windows.Forms.Keys.J Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)
        Me.mnuVJMode.Size = New System.Drawing.Size(230, 22)
        Me.mnuVJMode.Text = "Video Jockey control..."
        '
        'VJModeSeparator
        '
        Me.VJModeSeparator.Name = "VJModeSeparator"
        Me.VJModeSeparator.Size = New System.Drawing.Size(227, 6)
        '
        'WirelessPresenterModeToolStripMenuItem
        '
        Me.WirelessPresenterModeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWirelessPresenterModeEnable, Me.mnuWirelessPresenterModeOptions, Me.mnuWirelessPresenterModeHelp})
        Me.WirelessPresenterModeToolStripMenuItem.Name = "WirelessPresenterModeToolStripMenuItem"
        Me.WirelessPresenterModeToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.WirelessPresenterModeToolStripMenuItem.Text = "Wireless presenter mode"
        '
        'mnuWirelessPresenterModeEnable
        '
        Me.mnuWirelessPresenterModeEnable.Name = "mnuWirelessPresenterModeEnable"
        Me.mnuWirelessPresenterModeEnable.ShortcutKeys = CType((System.Windows.Forms.Keys.W Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)
        Me.mnuWirelessPresenterModeEnable.Size = New System.Drawing.Size(284, 22)
        Me.mnuWirelessPresenterModeEnable.Text = "Enable wireless presenter mode"
        '
        'mnuWirelessPresenterModeOptions
        '
        Me.mnuWirelessPresenterModeOptions.Name = "mnuWirelessPresenterModeOptions"
        Me.mnuWirelessPresenterModeOptions.Size = New System.Drawing.Size(284, 22)
        Me.mnuWirelessPresenterModeOptions.Text = "Wireless presenter mode options..."
        '
        'mnuWirelessPresenterModeHelp
        '
        Me.mnuWirelessPresenterModeHelp.Name = "mnuWirelessPresenterModeHelp"
        Me.mnuWirelessPresenterModeHelp.Size = New System.Drawing.Size(284, 22)
        Me.mnuWirelessPresenterModeHelp.Text = "Wireless presenter mode help..."
        '
        'CueListAutoRunSeparator2
        '
        Me.CueListAutoRunSeparator2.Name = "CueListAutoRunSeparator2"
        Me.CueListAutoRunSeparator2.Size = New System.Drawing.Size(227, 6)
        '
        'mnuControlAutoRunCueList
        '
        Me.mnuControlAutoRunCueList.Name = "mnuControlAutoRunCueList"
        Me.mnuControlAutoRunCueList.Size = New System.Drawing.Size(230, 22)
        Me.mnuControlAutoRunCueList.Text = "Auto-run cue list..."
        '
        'MacrosSeparator2
        '
        Me.MacrosSeparator2.Name = "MacrosSeparator2"
        Me.MacrosSeparator2.Size = New System.Drawing.Size(227, 6)
        '
        'mnuMacros
        '
        Me.mnuMacros.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMacroPlay, Me.mnuMacroRecord, Me.mnuMacroHelp})
        Me.mnuMacros.Name = "mnuMacros"
        Me.mnuMacros.Size = New System.Drawing.Size(230, 22)
        Me.mnuMacros.Text = "Macros"
        '
        'mnuMacroPlay
        '
        Me.mnuMacroPlay.Name = "mnuMacroPlay"
        Me.mnuMacroPlay.Size = New System.Drawing.Size(148, 22)
        Me.mnuMacroPlay.Text = "Play macro"
        '
        'mnuMacroRecord
        '
        Me.mnuMacroRecord.Name = "mnuMacroRecord"
        Me.mnuMacroRecord.Size = New System.Drawing.Size(148, 22)
        Me.mnuMacroRecord.Text = "Record macro"
        '
        'mnuMacroHelp
        '
        Me.mnuMacroHelp.Name = "mnuMacroHelp"
        Me.mnuMacroHelp.Size = New System.Drawing.Size(148, 22)
        Me.mnuMacroHelp.Text = "Macro help"
        '
        'NetworkRemoteSeparator1
        '
        Me.NetworkRemoteSeparator1.Name = "NetworkRemoteSeparator1"
        Me.NetworkRemoteSeparator1.Size = New System.Drawing.Size(227, 6)
        '
        'mnuNetworkRemoteControl
        '
        Me.mnuNetworkRemoteControl.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNetworkRemoteControlStartSlaveMode, Me.mnuNetworkRemoteControlHelp})
        Me.mnuNetworkRemoteControl.Name = "mnuNetworkRemoteControl"
        Me.mnuNetworkRemoteControl.Size = New System.Drawing.Size(230, 22)
        Me.mnuNetworkRemoteControl.Text = "Network remote control"
        '
        'mnuNetworkRemoteControlStartSlaveMode
        '
        Me.mnuNetworkRemoteControlStartSlaveMode.Name = "mnuNetworkRemoteControlStartSlaveMode"
        Me.mnuNetworkRemoteControlStartSlaveMode.Size = New System.Drawing.Size(236, 22)
        Me.mnuNetworkRemoteControlStartSlaveMode.Text = "Start slave mode..."
        '
        'mnuNetworkRemoteControlHelp
        '
        Me.mnuNetworkRemoteControlHelp.Name = "mnuNetworkRemoteControlHelp"
        Me.mnuNetworkRemoteControlHelp.Size = New System.Drawing.Size(236, 22)
        Me.mnuNetworkRemoteControlHelp.Text = "Network remote control help..."
        '
        'mnuSerialDivider
        '
        Me.mnuSerialDivider.Name = "mnuSerialDivider"
        Me.mnuSerialDivider.Size = New System.Drawing.Size(227, 6)
        Me.mnuSerialDivider.Visible = False
        '
        'mnuSerialPortProjectorControl
        '
        Me.mnuSerialPortProjectorControl.Name = "mnuSerialPortProjectorControl"
        Me.mnuSerialPortProjectorControl.Size = New System.Drawing.Size(230, 22)
        Me.mnuSerialPortProjectorControl.Text = "Serial Port projector control..."
        Me.mnuSerialPortProjectorControl.Visible = False
        '
        'lblSongControllerTitle
        '
        Me.lblSongControllerTitle.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblSongControllerTitle.AutoSize = False
        Me.lblSongControllerTitle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblSongControllerTitle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSongControllerTitle.Image = CType(resources.GetObject("lblSongControllerTitle.Image"), System.Drawing.Image)
        Me.lblSongControllerTitle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lblSongControllerTitle.Name = "lblSongControllerTitle"
        Me.lblSongControllerTitle.Size = New System.Drawing.Size(370, 22)
        Me.lblSongControllerTitle.Text = "Nothing selected       "
        Me.lblSongControllerTitle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tsSepVidJockey
        '
        Me.tsSepVidJockey.Name = "tsSepVidJockey"
        Me.tsSepVidJockey.Size = New System.Drawing.Size(6, 25)
        Me.tsSepVidJockey.Visible = False
        '
        'cmdRestoreVJ
        '
        Me.cmdRestoreVJ.Image = CType(resources.GetObject("cmdRestoreVJ.Image"), System.Drawing.Image)
        Me.cmdRestoreVJ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRestoreVJ.Name = "cmdRestoreVJ"
        Me.cmdRestoreVJ.Size = New System.Drawing.Size(134, 22)
        Me.cmdRestoreVJ.Text = "Video Jockey restore"
        Me.cmdRestoreVJ.Visible = False
        '
        'tsSepctrl
        '
        Me.tsSepctrl.Name = "tsSepctrl"
        Me.tsSepctrl.Size = New System.Drawing.Size(6, 25)
        '
        'cmdShowOrAddToCue
        '
        Me.cmdShowOrAddToCue.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdShowOrAddToCue.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdShowWeb, Me.cmdShowPictures, Me.cmdShowPowerPoint, Me.cmdShowOOImpress, Me.ToolStripSeparator17, Me.mnuAddShowLogo, Me.mnuAddClearAll, Me.mnuAddClearToBackground, Me.ToolStripSeparator32, Me.AddMacroToCueToolStripMenuItem, Me.MacroToolStripSeparator, Me.mnuAddAudioPlaypauseToCue, Me.mnuAddVideoPlaypauseToCue, Me.mnuAddDVDPlayPauseToCue, Me.mnuAddCDPlayPauseToCue})
        Me.cmdShowOrAddToCue.Image = CType(resources.GetObject("cmdShowOrAddToCue.Image"), System.Drawing.Image)
        Me.cmdShowOrAddToCue.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdShowOrAddToCue.Name = "cmdShowOrAddToCue"
        Me.cmdShowOrAddToCue.Size = New System.Drawing.Size(122, 22)
        Me.cmdShowOrAddToCue.Text = "Show or add to cue"
        '
        'cmdShowWeb
        '
        Me.cmdShowWeb.Name = "cmdShowWeb"
        Me.cmdShowWeb.Size = New System.Drawing.Size(249, 22)
        Me.cmdShowWeb.Text = "Web content..."
        '
        'cmdShowPictures
        '
        Me.cmdShowPictures.Name = "cmdShowPictures"
        Me.cmdShowPictures.Size = New System.Drawing.Size(249, 22)
        Me.cmdShowPictures.Text = "Picture(s)..."
        '
        'cmdShowPowerPoint
        '
        Me.cmdShowPowerPoint.Name = "cmdShowPowerPoint"
        Me.cmdShowPowerPoint.Size = New System.Drawing.Size(249, 22)
        Me.cmdShowPowerPoint.Text = "PowerPoint..."
        '
        'cmdShowOOImpress
        '
        Me.cmdShowOOImpress.Name = "cmdShowOOImpress"
        Me.cmdShowOOImpress.Size = New System.Drawing.Size(249, 22)
        Me.cmdShowOOImpress.Text = "Open Office Impress..."
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(246, 6)
        '
        'mnuAddShowLogo
        '
        Me.mnuAddShowLogo.Name = "mnuAddShowLogo"
        Me.mnuAddShowLogo.Size = New System.Drawing.Size(249, 22)
        Me.mnuAddShowLogo.Text = "Add 'Show logo' to cue"
        '
        'mnuAddClearAll
        '
        Me.mnuAddClearAll.Name = "mnuAddClearAll"
        Me.mnuAddClearAll.Size = New System.Drawing.Size(249, 22)
        Me.mnuAddClearAll.Text = "Add 'Clear to black' to cue"
        '
        'mnuAddClearToBackground
        '
        Me.mnuAddClearToBackground.Name = "mnuAddClearToBackground"
        Me.mnuAddClearToBackground.Size = New System.Drawing.Size(249, 22)
        Me.mnuAddClearToBackground.Text = "Add 'Clear to background' to cue"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(246, 6)
        '
        'AddMacroToCueToolStripMenuItem
        '
        Me.AddMacroToCueToolStripMenuItem.Name = "AddMacroToCueToolStripMenuItem"
        Me.AddMacroToCueToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.AddMacroToCueToolStripMenuItem.Text = "Add Macro to cue..."
        '
        'MacroToolStripSeparator
        '
        Me.MacroToolStripSeparator.Name = "MacroToolStripSeparator"
        Me.MacroToolStripSeparator.Size = New System.Drawing.Size(246, 6)
        '
        'mnuAddAudioPlaypauseToCue
        '
        Me.mnuAddAudioPlaypauseToCue.Name = "mnuAddAudioPlaypauseToCue"
        Me.mnuAddAudioPlaypauseToCue.Size = New System.Drawing.Size(249, 22)
        Me.mnuAddAudioPlaypauseToCue.Text = "Add 'Audio play/pause' to cue"
        '
        'mnuAddVideoPlaypauseToCue
        '
        Me.mnuAddVideoPlaypauseToCue.Name = "mnuAddVideoPlaypauseToCue"
        Me.mnuAddVideoPlaypauseToCue.Size = New System.Drawing.Size(249, 22)
        Me.mnuAddVideoPlaypauseToCue.Text = "Add 'Video play/pause' to cue"
        '
        'mnuAddDVDPlayPauseToCue
        '
        Me.mnuAddDVDPlayPauseToCue.Name = "mnuAddDVDPlayPauseToCue"
        Me.mnuAddDVDPlayPauseToCue.Size = New System.Drawing.Size(249, 22)
        Me.mnuAddDVDPlayPauseToCue.Text = "Add 'DVD play/pause' to cue"
        '
        'mnuAddCDPlayPauseToCue
        '
        Me.mnuAddCDPlayPauseToCue.Name = "mnuAddCDPlayPauseToCue"
        Me.mnuAddCDPlayPauseToCue.Size = New System.Drawing.Size(249, 22)
        Me.mnuAddCDPlayPauseToCue.Text = "Add 'CD play/pause' to cue"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout, Me.ToolStripSeparator7, Me.mnuGettingStartedManual, Me.mnuHelpGettingStarted, Me.mnuHelpContents, Me.mnuTutorials, Me.mnuVideoTutorials, Me.ToolStripSeparator27, Me.mnuWebsite, Me.mnuUpgradeDivider, Me.mnuUpgradeToPowerEdition, Me.mnuTrialRunsAs})
        Me.mnuHelp.Image = CType(resources.GetObject("mnuHelp.Image"), System.Drawing.Image)
        Me.mnuHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(61, 22)
        Me.mnuHelp.Text = "Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(232, 22)
        Me.mnuAbout.Text = "About PridaTia..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(229, 6)
        '
        'mnuGettingStartedManual
        '
        Me.mnuGettingStartedManual.Name = "mnuGettingStartedManual"
        Me.mnuGettingStartedManual.Size = New System.Drawing.Size(232, 22)
        Me.mnuGettingStartedManual.Text = "Getting Started Manual..."
        '
        'mnuHelpGettingStarted
        '
        Me.mnuHelpGettingStarted.Name = "mnuHelpGettingStarted"
        Me.mnuHelpGettingStarted.Size = New System.Drawing.Size(232, 22)
        Me.mnuHelpGettingStarted.Text = "Quick start guide..."
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Size = New System.Drawing.Size(232, 22)
        Me.mnuHelpContents.Text = "Help contents..."
        '
        'mnuTutorials
        '
        Me.mnuTutorials.Name = "mnuTutorials"
        Me.mnuTutorials.Size = New System.Drawing.Size(232, 22)
        Me.mnuTutorials.Text = "Tutorials..."
        '
        'mnuVideoTutorials
        '
        Me.mnuVideoTutorials.Name = "mnuVideoTutorials"
        Me.mnuVideoTutorials.Size = New System.Drawing.Size(232, 22)
        Me.mnuVideoTutorials.Text = "Video tutorials on the web..."
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(229, 6)
        '
        'mnuWebsite
        '
        Me.mnuWebsite.Name = "mnuWebsite"
        Me.mnuWebsite.Size = New System.Drawing.Size(232, 22)
        Me.mnuWebsite.Text = "PridaTia website..."
        '
        'mnuUpgradeDivider
        '
        Me.mnuUpgradeDivider.Name = "mnuUpgradeDivider"
        Me.mnuUpgradeDivider.Size = New System.Drawing.Size(229, 6)
        '
        'mnuUpgradeToPowerEdition
        '
        Me.mnuUpgradeToPowerEdition.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPowerUpgradeInfo})
        Me.mnuUpgradeToPowerEdition.Name = "mnuUpgradeToPowerEdition"
        Me.mnuUpgradeToPowerEdition.Size = New System.Drawing.Size(232, 22)
        Me.mnuUpgradeToPowerEdition.Text = "Upgrade to the Power Edition!"
        '
        'mnuPowerUpgradeInfo
        '
        Me.mnuPowerUpgradeInfo.Name = "mnuPowerUpgradeInfo"
        Me.mnuPowerUpgradeInfo.Size = New System.Drawing.Size(194, 22)
        Me.mnuPowerUpgradeInfo.Text = "Upgrade information..."
        '
        'mnuTrialRunsAs
        '
        Me.mnuTrialRunsAs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTrialAsPowerEdition, Me.mnuTrialAsLiteEdition})
        Me.mnuTrialRunsAs.Name = "mnuTrialRunsAs"
        Me.mnuTrialRunsAs.Size = New System.Drawing.Size(232, 22)
        Me.mnuTrialRunsAs.Text = "30 Day Trial runs as..."
        '
        'mnuTrialAsPowerEdition
        '
        Me.mnuTrialAsPowerEdition.Name = "mnuTrialAsPowerEdition"
        Me.mnuTrialAsPowerEdition.Size = New System.Drawing.Size(147, 22)
        Me.mnuTrialAsPowerEdition.Text = "Power Edition"
        '
        'mnuTrialAsLiteEdition
        '
        Me.mnuTrialAsLiteEdition.Name = "mnuTrialAsLiteEdition"
        Me.mnuTrialAsLiteEdition.Size = New System.Drawing.Size(147, 22)
        Me.mnuTrialAsLiteEdition.Text = "Lite Edition"
        '
        'tsSepGetNow
        '
        Me.tsSepGetNow.Name = "tsSepGetNow"
        Me.tsSepGetNow.Size = New System.Drawing.Size(6, 25)
        Me.tsSepGetNow.Visible = False
        '
        'cmdGetNow
        '
        Me.cmdGetNow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPurchase, Me.mnuEnterKey})
        Me.cmdGetNow.Image = CType(resources.GetObject("cmdGetNow.Image"), System.Drawing.Image)
        Me.cmdGetNow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdGetNow.Name = "cmdGetNow"
        Me.cmdGetNow.Size = New System.Drawing.Size(80, 22)
        Me.cmdGetNow.Text = "Get now"
        Me.cmdGetNow.Visible = False
        '
        'mnuPurchase
        '
        Me.mnuPurchase.Name = "mnuPurchase"
        Me.mnuPurchase.Size = New System.Drawing.Size(131, 22)
        Me.mnuPurchase.Text = "Purchase..."
        '
        'mnuEnterKey
        '
        Me.mnuEnterKey.Name = "mnuEnterKey"
        Me.mnuEnterKey.Size = New System.Drawing.Size(131, 22)
        Me.mnuEnterKey.Text = "Enter key..."
        Me.mnuEnterKey.Visible = False
        '
        'ilMenuAndToolbar
        '
        Me.ilMenuAndToolbar.ImageStream = CType(resources.GetObject("ilMenuAndToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilMenuAndToolbar.TransparentColor = System.Drawing.Color.Transparent
        Me.ilMenuAndToolbar.Images.SetKeyName(0, "BL16Folder")
        Me.ilMenuAndToolbar.Images.SetKeyName(1, "BL16Download")
        Me.ilMenuAndToolbar.Images.SetKeyName(2, "BL16Copy")
        Me.ilMenuAndToolbar.Images.SetKeyName(3, "BL16Cut")
        Me.ilMenuAndToolbar.Images.SetKeyName(4, "BL16Paste")
        Me.ilMenuAndToolbar.Images.SetKeyName(5, "BL16Key")
        Me.ilMenuAndToolbar.Images.SetKeyName(6, "BL16Minus")
        Me.ilMenuAndToolbar.Images.SetKeyName(7, "BL16FastForward")
        Me.ilMenuAndToolbar.Images.SetKeyName(8, "BL16Rewind")
        Me.ilMenuAndToolbar.Images.SetKeyName(9, "BL16Next")
        Me.ilMenuAndToolbar.Images.SetKeyName(10, "BL16Pause")
        Me.ilMenuAndToolbar.Images.SetKeyName(11, "BL16Previous")
        Me.ilMenuAndToolbar.Images.SetKeyName(12, "BL16Record")
        Me.ilMenuAndToolbar.Images.SetKeyName(13, "BL16Stop")
        Me.ilMenuAndToolbar.Images.SetKeyName(14, "BL16Print")
        Me.ilMenuAndToolbar.Images.SetKeyName(15, "BL16Refresh")
        Me.ilMenuAndToolbar.Images.SetKeyName(16, "BL16Audio")
        Me.ilMenuAndToolbar.Images.SetKeyName(17, "BL16Tools")
        Me.ilMenuAndToolbar.Images.SetKeyName(18, "BL16Export")
        Me.ilMenuAndToolbar.Images.SetKeyName(19, "BL16Web")
        Me.ilMenuAndToolbar.Images.SetKeyName(20, "BL16Other")
        Me.ilMenuAndToolbar.Images.SetKeyName(21, "BL16Close")
        Me.ilMenuAndToolbar.Images.SetKeyName(22, "BL16Edit")
        Me.ilMenuAndToolbar.Images.SetKeyName(23, "BL16Plus")
        Me.ilMenuAndToolbar.Images.SetKeyName(24, "BL16Open")
        Me.ilMenuAndToolbar.Images.SetKeyName(25, "BL16Save")
        Me.ilMenuAndToolbar.Images.SetKeyName(26, "BL16Song")
        Me.ilMenuAndToolbar.Images.SetKeyName(27, "BL16No")
        Me.ilMenuAndToolbar.Images.SetKeyName(28, "BL16Power")
        Me.ilMenuAndToolbar.Images.SetKeyName(29, "BL16Import")
        Me.ilMenuAndToolbar.Images.SetKeyName(30, "BL16Exclamation")
        Me.ilMenuAndToolbar.Images.SetKeyName(31, "BL16Picture")
        Me.ilMenuAndToolbar.Images.SetKeyName(32, "BL16Projector")
        Me.ilMenuAndToolbar.Images.SetKeyName(33, "BL16Delete")
        Me.ilMenuAndToolbar.Images.SetKeyName(34, "BL16Spont")
        Me.ilMenuAndToolbar.Images.SetKeyName(35, "BL16Search")
        Me.ilMenuAndToolbar.Images.SetKeyName(36, "BL16Info")
        Me.ilMenuAndToolbar.Images.SetKeyName(37, "BL16Bible")
        Me.ilMenuAndToolbar.Images.SetKeyName(38, "BL16Video")
        Me.ilMenuAndToolbar.Images.SetKeyName(39, "BL16Message")
        Me.ilMenuAndToolbar.Images.SetKeyName(40, "BL16Play")
        Me.ilMenuAndToolbar.Images.SetKeyName(41, "BL16Reverse")
        Me.ilMenuAndToolbar.Images.SetKeyName(42, "BL16Help")
        Me.ilMenuAndToolbar.Images.SetKeyName(43, "BL16Announcement")
        Me.ilMenuAndToolbar.Images.SetKeyName(44, "BL16CD")
        Me.ilMenuAndToolbar.Images.SetKeyName(45, "BL16DVD")
        Me.ilMenuAndToolbar.Images.SetKeyName(46, "BL16PrintF")
        Me.ilMenuAndToolbar.Images.SetKeyName(47, "BL16PowerPoint")
        Me.ilMenuAndToolbar.Images.SetKeyName(48, "BL16PowerPointImport")
        Me.ilMenuAndToolbar.Images.SetKeyName(49, "BL16OO")
        Me.ilMenuAndToolbar.Images.SetKeyName(50, "BL16ExportF")
        Me.ilMenuAndToolbar.Images.SetKeyName(51, "BL16CopyF")
        Me.ilMenuAndToolbar.Images.SetKeyName(52, "BL16Wireless")
        Me.ilMenuAndToolbar.Images.SetKeyName(53, "BL16Stats")
        Me.ilMenuAndToolbar.Images.SetKeyName(54, "BL16Columns")
        Me.ilMenuAndToolbar.Images.SetKeyName(55, "BL16ShowTitle")
        Me.ilMenuAndToolbar.Images.SetKeyName(56, "BL16SlideShow")
        Me.ilMenuAndToolbar.Images.SetKeyName(57, "BL16Transition")
        Me.ilMenuAndToolbar.Images.SetKeyName(58, "BL16Logo")
        Me.ilMenuAndToolbar.Images.SetKeyName(59, "BL16ClearAll")
        Me.ilMenuAndToolbar.Images.SetKeyName(60, "BL16ClearToBackground")
        Me.ilMenuAndToolbar.Images.SetKeyName(61, "BL16Down")
        Me.ilMenuAndToolbar.Images.SetKeyName(62, "BL16Left")
        Me.ilMenuAndToolbar.Images.SetKeyName(63, "BL16Right")
        Me.ilMenuAndToolbar.Images.SetKeyName(64, "BL16Up")
        Me.ilMenuAndToolbar.Images.SetKeyName(65, "BL16Tracking")
        Me.ilMenuAndToolbar.Images.SetKeyName(66, "BL16AudioPlayList")
        Me.ilMenuAndToolbar.Images.SetKeyName(67, "BL16Clock")
        Me.ilMenuAndToolbar.Images.SetKeyName(68, "BL16Pack")
        Me.ilMenuAndToolbar.Images.SetKeyName(69, "BL16UnPack")
        Me.ilMenuAndToolbar.Images.SetKeyName(70, "BL16Rename")
        Me.ilMenuAndToolbar.Images.SetKeyName(71, "BL16Cart")
        Me.ilMenuAndToolbar.Images.SetKeyName(72, "BL16Home")
        Me.ilMenuAndToolbar.Images.SetKeyName(73, "Busy")
        Me.ilMenuAndToolbar.Images.SetKeyName(74, "ProjND")
        Me.ilMenuAndToolbar.Images.SetKeyName(75, "PridaTia")
        Me.ilMenuAndToolbar.Images.SetKeyName(76, "RE16Next")
        Me.ilMenuAndToolbar.Images.SetKeyName(77, "RE16Previous")
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TableLayoutPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.76665!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 88.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.29239!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.9695!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.97147!))
        Me.TableLayoutPanel1.Controls.Add(Me.pnlSongAndCueButtons, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlTextViewOuter1, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlNotes, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlSongList, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlTextViewOuter2, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip2, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlPlayOrder, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TabProjView, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabMedia, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 28)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 47.70643!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 108.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.20183!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.09174!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1008, 634)
        Me.TableLayoutPanel1.TabIndex = 21
        '
        'pnlSongAndCueButtons
        '
        Me.pnlSongAndCueButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.pnlSongAndCueButtons.Controls.Add(Me.lblMacroRecordInProgress)
        Me.pnlSongAndCueButtons.Controls.Add(Me.lblMacroPlayInProgress)
        Me.pnlSongAndCueButtons.Controls.Add(Me.lblAutorunInProgress)
        Me.pnlSongAndCueButtons.Controls.Add(Me.tsSongTools)
        Me.pnlSongAndCueButtons.Controls.Add(Me.tsCueTools)
        Me.pnlSongAndCueButtons.Controls.Add(Me.cmdSave)
        Me.pnlSongAndCueButtons.Controls.Add(Me.cmdOpenCue)
        Me.pnlSongAndCueButtons.Controls.Add(Me.cmdPauseAutorun)
        Me.pnlSongAndCueButtons.Controls.Add(Me.cmdStopAutorun)
        Me.pnlSongAndCueButtons.Controls.Add(Me.cmdSearchSongs)
        Me.pnlSongAndCueButtons.Controls.Add(Me.cmdEditSongs)
        Me.pnlSongAndCueButtons.Controls.Add(Me.cmdAddSongToCue)
        Me.pnlSongAndCueButtons.Controls.Add(Me.cmdRemoveFromCue)
        Me.pnlSongAndCueButtons.Location = New System.Drawing.Point(220, 341)
        Me.pnlSongAndCueButtons.Name = "pnlSongAndCueButtons"
        Me.TableLayoutPanel1.SetRowSpan(Me.pnlSongAndCueButtons, 3)
        Me.pnlSongAndCueButtons.Size = New System.Drawing.Size(82, 268)
        Me.pnlSongAndCueButtons.TabIndex = 25
        '
        'lblMacroRecordInProgress
        '
        Me.lblMacroRecordInProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMacroRecordInProgress.BackColor = System.Drawing.Color.White
        Me.lblMacroRecordInProgress.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMacroRecordInProgress.Location = New System.Drawing.Point(3, 181)
        Me.lblMacroRecordInProgress.Name = "lblMacroRecordInProgress"
        Me.lblMacroRecordInProgress.Size = New System.Drawing.Size(79, 40)
        Me.lblMacroRecordInProgress.TabIndex = 15
        Me.lblMacroRecordInProgress.Text = "Macro recording"
        Me.lblMacroRecordInProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMacroRecordInProgress.Visible = False
        '
        'lblMacroPlayInProgress
        '
        Me.lblMacroPlayInProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMacroPlayInProgress.BackColor = System.Drawing.Color.White
        Me.lblMacroPlayInProgress.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMacroPlayInProgress.Location = New System.Drawing.Point(4, 180)
        Me.lblMacroPlayInProgress.Name = "lblMacroPlayInProgress"
        Me.lblMacroPlayInProgress.Size = New System.Drawing.Size(79, 40)
        Me.lblMacroPlayInProgress.TabIndex = 14
        Me.lblMacroPlayInProgress.Text = "Macro playing"
        Me.lblMacroPlayInProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMacroPlayInProgress.Visible = False
        '
        'lblAutorunInProgress
        '
        Me.lblAutorunInProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAutorunInProgress.BackColor = System.Drawing.Color.White
        Me.lblAutorunInProgress.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAutorunInProgress.Location = New System.Drawing.Point(3, 182)
        Me.lblAutorunInProgress.Name = "lblAutorunInProgress"
        Me.lblAutorunInProgress.Size = New System.Drawing.Size(79, 40)
        Me.lblAutorunInProgress.TabIndex = 13
        Me.lblAutorunInProgress.Text = "Autorun in progress"
        Me.lblAutorunInProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAutorunInProgress.Visible = False
        '
        'tsSongTools
        '
        Me.tsSongTools.Dock = System.Windows.Forms.DockStyle.None
        Me.tsSongTools.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsSongTools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSongOptions})
        Me.tsSongTools.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.tsSongTools.Location = New System.Drawing.Point(0, 153)
        Me.tsSongTools.Name = "tsSongTools"
        Me.tsSongTools.Size = New System.Drawing.Size(30, 25)
        Me.tsSongTools.TabIndex = 12
        '
        'tsSongOptions
        '
        Me.tsSongOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSongOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSongSelectDefaultPRJs, Me.cmdSongSelectDefaultTemplates, Me.cmdMoreSongOptions, Me.ToolStripSeparator34, Me.mnuSelectProjectorDisplayTemplatesForHighlightedSongs, Me.mnuSelectTransitionsForHighlightedSongs, Me.ToolStripSeparator35, Me.mnuTitleauthorcopyrightDisplayOptionsForHighlightedSongs})
        Me.tsSongOptions.Image = CType(resources.GetObject("tsSongOptions.Image"), System.Drawing.Image)
        Me.tsSongOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSongOptions.Name = "tsSongOptions"
        Me.tsSongOptions.Size = New System.Drawing.Size(28, 20)
        Me.tsSongOptions.ToolTipText = "Song options"
        '
        'cmdSongSelectDefaultPRJs
        '
        Me.cmdSongSelectDefaultPRJs.Name = "cmdSongSelectDefaultPRJs"
        Me.cmdSongSelectDefaultPRJs.Size = New System.Drawing.Size(409, 22)
        Me.cmdSongSelectDefaultPRJs.Text = "Select default projector display templates for songs..."
        '
        'cmdSongSelectDefaultTemplates
        '
        Me.cmdSongSelectDefaultTemplates.Name = "cmdSongSelectDefaultTemplates"
        Me.cmdSongSelectDefaultTemplates.Size = New System.Drawing.Size(409, 22)
        Me.cmdSongSelectDefaultTemplates.Text = "Select default transitions for songs..."
        '
        'cmdMoreSongOptions
        '
        Me.cmdMoreSongOptions.Name = "cmdMoreSongOptions"
        Me.cmdMoreSongOptions.Size = New System.Drawing.Size(409, 22)
        Me.cmdMoreSongOptions.Text = "More song options..."
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(406, 6)
        '
        'mnuSelectProjectorDisplayTemplatesForHighlightedSongs
        '
        Me.mnuSelectProjectorDisplayTemplatesForHighlightedSongs.Enabled = False
        Me.mnuSelectProjectorDisplayTemplatesForHighlightedSongs.Name = "mnuSelectProjectorDisplayTemplatesForHighlightedSongs"
        Me.mnuSelectProjectorDisplayTemplatesForHighlightedSongs.Size = New System.Drawing.Size(409, 22)
        Me.mnuSelectProjectorDisplayTemplatesForHighlightedSongs.Text = "Select projector display templates for highlighted song(s)..."
        '
        'mnuSelectTransitionsForHighlightedSongs
        '
        Me.mnuSelectTransitionsForHighlightedSongs.Enabled = False
        Me.mnuSelectTransitionsForHighlightedSongs.Name = "mnuSelectTransitionsForHighlightedSongs"
        Me.mnuSelectTransitionsForHighlightedSongs.Size = New System.Drawing.Size(409, 22)
        Me.mnuSelectTransitionsForHighlightedSongs.Text = "Select transitions for highlighted song(s)..."
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(406, 6)
        '
        'mnuTitleauthorcopyrightDisplayOptionsForHighlightedSongs
        '
        Me.mnuTitleauthorcopyrightDisplayOptionsForHighlightedSongs.Enabled = False
        Me.mnuTitleauthorcopyrightDisplayOptionsForHighlightedSongs.Name = "mnuTitleauthorcopyrightDisplayOptionsForHighlightedSongs"
        Me.mnuTitleauthorcopyrightDisplayOptionsForHighlightedSongs.Size = New System.Drawing.Size(409, 22)
        Me.mnuTitleauthorcopyrightDisplayOptionsForHighlightedSongs.Text = "Title/author/copyright display options for highlighted song(s)..."
        '
        'tsCueTools
        '
        Me.tsCueTools.Dock = System.Windows.Forms.DockStyle.None
        Me.tsCueTools.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsCueTools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdCueTools})
        Me.tsCueTools.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.tsCueTools.Location = New System.Drawing.Point(53, 153)
        Me.tsCueTools.Name = "tsCueTools"
        Me.tsCueTools.Size = New System.Drawing.Size(30, 25)
        Me.tsCueTools.TabIndex = 11
        Me.tsCueTools.Text = "ToolStrip3"
        '
        'cmdCueTools
        '
        Me.cmdCueTools.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdCueTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCueToolsPrint, Me.mnuCueToolsCopy, Me.ToolStripSeparator23, Me.mnuAutorunCueList, Me.CueListAutorunSeparator1, Me.mnuCueToolsPackSuitcaseForCurrentCueList, Me.mnuCueToolsUnpackASuitcase})
        Me.cmdCueTools.Image = CType(resources.GetObject("cmdCueTools.Image"), System.Drawing.Image)
        Me.cmdCueTools.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCueTools.Name = "cmdCueTools"
        Me.cmdCueTools.Size = New System.Drawing.Size(28, 20)
        Me.cmdCueTools.Text = "ToolStripButton1"
        Me.cmdCueTools.ToolTipText = "Cue list tools"
        '
        'mnuCueToolsPrint
        '
        Me.mnuCueToolsPrint.Name = "mnuCueToolsPrint"
        Me.mnuCueToolsPrint.Size = New System.Drawing.Size(252, 22)
        Me.mnuCueToolsPrint.Text = "Print cue list..."
        '
        'mnuCueToolsCopy
        '
        Me.mnuCueToolsCopy.Name = "mnuCueToolsCopy"
        Me.mnuCueToolsCopy.Size = New System.Drawing.Size(252, 22)
        Me.mnuCueToolsCopy.Text = "Copy cue list to clipboard..."
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(249, 6)
        '
        'mnuAutorunCueList
        '
        Me.mnuAutorunCueList.Name = "mnuAutorunCueList"
        Me.mnuAutorunCueList.Size = New System.Drawing.Size(252, 22)
        Me.mnuAutorunCueList.Text = "Auto-run cue list..."
        '
        'CueListAutorunSeparator1
        '
        Me.CueListAutorunSeparator1.Name = "CueListAutorunSeparator1"
        Me.CueListAutorunSeparator1.Size = New System.Drawing.Size(249, 6)
        '
        'mnuCueToolsPackSuitcaseForCurrentCueList
        '
        Me.mnuCueToolsPackSuitcaseForCurrentCueList.Name = "mnuCueToolsPackSuitcaseForCurrentCueList"
        Me.mnuCueToolsPackSuitcaseForCurrentCueList.Size = New System.Drawing.Size(252, 22)
        Me.mnuCueToolsPackSuitcaseForCurrentCueList.Text = "Pack suitcase for current cue list..."
        '
        'mnuCueToolsUnpackASuitcase
        '
        Me.mnuCueToolsUnpackASuitcase.Name = "mnuCueToolsUnpackASuitcase"
        Me.mnuCueToolsUnpackASuitcase.Size = New System.Drawing.Size(252, 22)
        Me.mnuCueToolsUnpackASuitcase.Text = "Unpack a suitcase..."
        '
        'cmdSave
        '
        Me.cmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdSave.Location = New System.Drawing.Point(58, 126)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(24, 24)
        Me.cmdSave.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Save cue list in current tab")
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdOpenCue
        '
        Me.cmdOpenCue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOpenCue.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdOpenCue.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOpenCue.ImageList = Me.ilMenuAndToolbar
        Me.cmdOpenCue.Location = New System.Drawing.Point(32, 126)
        Me.cmdOpenCue.Name = "cmdOpenCue"
        Me.cmdOpenCue.Size = New System.Drawing.Size(24, 24)
        Me.cmdOpenCue.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmdOpenCue, "Open cue list in current tab")
        Me.cmdOpenCue.UseVisualStyleBackColor = True
        '
        'cmdPauseAutorun
        '
        Me.cmdPauseAutorun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPauseAutorun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPauseAutorun.Image = CType(resources.GetObject("cmdPauseAutorun.Image"), System.Drawing.Image)
        Me.cmdPauseAutorun.Location = New System.Drawing.Point(62, 227)
        Me.cmdPauseAutorun.Name = "cmdPauseAutorun"
        Me.cmdPauseAutorun.Size = New System.Drawing.Size(20, 20)
        Me.cmdPauseAutorun.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.cmdPauseAutorun, "Pause/start cue list auto-run")
        Me.cmdPauseAutorun.UseVisualStyleBackColor = True
        Me.cmdPauseAutorun.Visible = False
        '
        'cmdStopAutorun
        '
        Me.cmdStopAutorun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStopAutorun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdStopAutorun.Image = CType(resources.GetObject("cmdStopAutorun.Image"), System.Drawing.Image)
        Me.cmdStopAutorun.Location = New System.Drawing.Point(34, 227)
        Me.cmdStopAutorun.Name = "cmdStopAutorun"
        Me.cmdStopAutorun.Size = New System.Drawing.Size(19, 20)
        Me.cmdStopAutorun.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmdStopAutorun, "Stop cue list auto-run")
        Me.cmdStopAutorun.UseVisualStyleBackColor = True
        Me.cmdStopAutorun.Visible = False
        '
        'cmdSearchSongs
        '
        Me.cmdSearchSongs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdSearchSongs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSearchSongs.Location = New System.Drawing.Point(0, 68)
        Me.cmdSearchSongs.Name = "cmdSearchSongs"
        Me.cmdSearchSongs.Size = New System.Drawing.Size(66, 22)
        Me.cmdSearchSongs.TabIndex = 4
        Me.cmdSearchSongs.Text = "&Search"
        Me.cmdSearchSongs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSearchSongs.UseVisualStyleBackColor = True
        '
        'cmdEditSongs
        '
        Me.cmdEditSongs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdEditSongs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEditSongs.Location = New System.Drawing.Point(0, 43)
        Me.cmdEditSongs.Name = "cmdEditSongs"
        Me.cmdEditSongs.Size = New System.Drawing.Size(66, 22)
        Me.cmdEditSongs.TabIndex = 3
        Me.cmdEditSongs.Text = "&Edit     "
        Me.cmdEditSongs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdEditSongs.UseVisualStyleBackColor = True
        '
        'cmdAddSongToCue
        '
        Me.cmdAddSongToCue.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAddSongToCue.Enabled = False
        Me.cmdAddSongToCue.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAddSongToCue.Location = New System.Drawing.Point(0, 18)
        Me.cmdAddSongToCue.Name = "cmdAddSongToCue"
        Me.cmdAddSongToCue.Size = New System.Drawing.Size(66, 22)
        Me.cmdAddSongToCue.TabIndex = 2
        Me.cmdAddSongToCue.Text = "To cue"
        Me.cmdAddSongToCue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAddSongToCue.UseVisualStyleBackColor = True
        '
        'cmdRemoveFromCue
        '
        Me.cmdRemoveFromCue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRemoveFromCue.Enabled = False
        Me.cmdRemoveFromCue.Image = CType(resources.GetObject("cmdRemoveFromCue.Image"), System.Drawing.Image)
        Me.cmdRemoveFromCue.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdRemoveFromCue.Location = New System.Drawing.Point(9, 96)
        Me.cmdRemoveFromCue.Name = "cmdRemoveFromCue"
        Me.cmdRemoveFromCue.Size = New System.Drawing.Size(73, 24)
        Me.cmdRemoveFromCue.TabIndex = 5
        Me.cmdRemoveFromCue.Text = "Remove"
        Me.cmdRemoveFromCue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdRemoveFromCue.UseVisualStyleBackColor = True
        '
        'pnlTextViewOuter1
        '
        Me.pnlTextViewOuter1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTextViewOuter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTextViewOuter1.Controls.Add(Me.VScrollBar1)
        Me.pnlTextViewOuter1.Location = New System.Drawing.Point(636, 3)
        Me.pnlTextViewOuter1.Name = "pnlTextViewOuter1"
        Me.TableLayoutPanel1.SetRowSpan(Me.pnlTextViewOuter1, 5)
        Me.pnlTextViewOuter1.Size = New System.Drawing.Size(180, 606)
        Me.pnlTextViewOuter1.TabIndex = 37
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VScrollBar1.Location = New System.Drawing.Point(164, 0)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(15, 604)
        Me.VScrollBar1.TabIndex = 2
        '
        'pnlNotes
        '
        Me.pnlNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.pnlNotes.Controls.Add(Me.lblNotes)
        Me.pnlNotes.Location = New System.Drawing.Point(308, 233)
        Me.pnlNotes.Name = "pnlNotes"
        Me.pnlNotes.Size = New System.Drawing.Size(216, 102)
        Me.pnlNotes.TabIndex = 31
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Location = New System.Drawing.Point(4, 0)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(141, 13)
        Me.lblNotes.TabIndex = 1
        Me.lblNotes.Text = "Notes for songs or cue items"
        '
        'pnlSongList
        '
        Me.pnlSongList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.pnlSongList.Controls.Add(Me.txtZoom)
        Me.pnlSongList.Controls.Add(Me.Label3)
        Me.pnlSongList.Controls.Add(Me.lvwSongs)
        Me.pnlSongList.Location = New System.Drawing.Point(3, 341)
        Me.pnlSongList.Name = "pnlSongList"
        Me.TableLayoutPanel1.SetRowSpan(Me.pnlSongList, 3)
        Me.pnlSongList.Size = New System.Drawing.Size(211, 268)
        Me.pnlSongList.TabIndex = 34
        '
        'txtZoom
        '
        Me.txtZoom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtZoom.BackColor = System.Drawing.Color.White
        Me.txtZoom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZoom.Location = New System.Drawing.Point(41, 0)
        Me.txtZoom.Margin = New System.Windows.Forms.Padding(1)
        Me.txtZoom.Name = "txtZoom"
        Me.txtZoom.Size = New System.Drawing.Size(170, 20)
        Me.txtZoom.TabIndex = 0
        Me.txtZoom.Text = "Type title/search phrase then Enter/Shift+Enter"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(0, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Songs"
        '
        'lvwSongs
        '
        Me.lvwSongs.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvwSongs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSongs.BackColor = System.Drawing.Color.White
        Me.lvwSongs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Column1})
        Me.lvwSongs.ContextMenuStrip = Me.mnuSongList
        Me.lvwSongs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwSongs.FullRowSelect = True
        Me.lvwSongs.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwSongs.LabelWrap = False
        Me.lvwSongs.Location = New System.Drawing.Point(0, 19)
        Me.lvwSongs.Name = "lvwSongs"
        Me.lvwSongs.Size = New System.Drawing.Size(211, 249)
        Me.lvwSongs.SmallImageList = Me.ilMenuAndToolbar
        Me.lvwSongs.TabIndex = 1
        Me.lvwSongs.UseCompatibleStateImageBehavior = False
        Me.lvwSongs.View = System.Windows.Forms.View.Details
        '
        'Column1
        '
        Me.Column1.Text = ""
        Me.Column1.Width = 224
        '
        'mnuSongList
        '
        Me.mnuSongList.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mnuSongList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.mnuSongList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuSongListAddToCue, Me.mnuSongListEdit, Me.ToolStripSeparator1, Me.mnuSongListSelectProjectorDisplayTemplates, Me.mnuSongListSelectTransitions, Me.ToolStripSeparator8, Me.mnuShowTitleAuthorCopyrightOn})
        Me.mnuSongList.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.mnuSongList.Name = "ContextMenuStrip1"
        Me.mnuSongList.Size = New System.Drawing.Size(410, 126)
        '
        'MnuSongListAddToCue
        '
        Me.MnuSongListAddToCue.Name = "MnuSongListAddToCue"
        Me.MnuSongListAddToCue.Size = New System.Drawing.Size(409, 22)
        Me.MnuSongListAddToCue.Text = "Add to cue"
        '
        'mnuSongListEdit
        '
        Me.mnuSongListEdit.Name = "mnuSongListEdit"
        Me.mnuSongListEdit.Size = New System.Drawing.Size(409, 22)
        Me.mnuSongListEdit.Text = "Edit..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(406, 6)
        '
        'mnuSongListSelectProjectorDisplayTemplates
        '
        Me.mnuSongListSelectProjectorDisplayTemplates.Name = "mnuSongListSelectProjectorDisplayTemplates"
        Me.mnuSongListSelectProjectorDisplayTemplates.Size = New System.Drawing.Size(409, 22)
        Me.mnuSongListSelectProjectorDisplayTemplates.Text = "Select projector display templates for highlighted song(s)..."
        '
        'mnuSongListSelectTransitions
        '
        Me.mnuSongListSelectTransitions.Name = "mnuSongListSelectTransitions"
        Me.mnuSongListSelectTransitions.Size = New System.Drawing.Size(409, 22)
        Me.mnuSongListSelectTransitions.Text = "Select transitions for highlighted song(s)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(406, 6)
        '
        'mnuShowTitleAuthorCopyrightOn
        '
        Me.mnuShowTitleAuthorCopyrightOn.Name = "mnuShowTitleAuthorCopyrightOn"
        Me.mnuShowTitleAuthorCopyrightOn.Size = New System.Drawing.Size(409, 22)
        Me.mnuShowTitleAuthorCopyrightOn.Text = "Title/author/copyright display options for highlighted song(s)..."
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.ToolStrip3)
        Me.Panel2.Controls.Add(Me.tsFeedToggle)
        Me.Panel2.Controls.Add(Me.cmdFadeToBlack)
        Me.Panel2.Controls.Add(Me.cmdShowLogo)
        Me.Panel2.Controls.Add(Me.cmdFadeToBackground)
        Me.Panel2.Location = New System.Drawing.Point(530, 233)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(100, 102)
        Me.Panel2.TabIndex = 22
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdClearTransitions})
        Me.ToolStrip3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip3.Location = New System.Drawing.Point(68, 34)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(30, 25)
        Me.ToolStrip3.TabIndex = 12
        Me.ToolStrip3.Text = "ToolStrip2"
        '
        'cmdClearTransitions
        '
        Me.cmdClearTransitions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdClearTransitions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdClearTransitions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdClearToBlackTransitions, Me.cmdClearToBackgroundTransitions, Me.ToolStripSeparator22, Me.cmdShowLogoTransitions, Me.cmdLogoOptions})
        Me.cmdClearTransitions.Image = CType(resources.GetObject("cmdClearTransitions.Image"), System.Drawing.Image)
        Me.cmdClearTransitions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClearTransitions.Name = "cmdClearTransitions"
        Me.cmdClearTransitions.Size = New System.Drawing.Size(28, 20)
        Me.cmdClearTransitions.Text = "ToolStripDropDownButton1"
        Me.cmdClearTransitions.ToolTipText = "Select transitions for clear and logo"
        '
        'cmdClearToBlackTransitions
        '
        Me.cmdClearToBlackTransitions.Name = "cmdClearToBlackTransitions"
        Me.cmdClearToBlackTransitions.Size = New System.Drawing.Size(301, 22)
    End Sub

End Class
