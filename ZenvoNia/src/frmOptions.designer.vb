Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Miscellaneous")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Auto backups")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Spell checking")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Song usage tracking")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Projector feeds")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Logo")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Songs")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Bible")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Announcements")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Audio recorder")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Video")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Pictures")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PowerPoint")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Wireless presenter")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Web content")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DVDs")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarm+Timer")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.gbFeeds = New System.Windows.Forms.GroupBox()
        Me.lblShowInPrimMonFeed = New System.Windows.Forms.Label()
        Me.udFeedsPrimaryMonitor = New System.Windows.Forms.NumericUpDown()
        Me.chkFeedsAutoIdentify = New System.Windows.Forms.CheckBox()
        Me.cmdFeedsIdentify = New System.Windows.Forms.Button()
        Me.tabFeedOptions = New System.Windows.Forms.TabControl()
        Me.TabPageFeed1 = New System.Windows.Forms.TabPage()
        Me.chkFeed1AutoRemoveSpaces = New System.Windows.Forms.CheckBox()
        Me.chkFeed1ShowChords = New System.Windows.Forms.CheckBox()
        Me.cmdFeed1LiveVideoSettings = New System.Windows.Forms.Button()
        Me.cmdFeed1TextMargins = New System.Windows.Forms.Button()
        Me.gbFeed1Clock = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.cboFeed1ClockSize = New System.Windows.Forms.ComboBox()
        Me.cmdFeed1ClockBackColor = New System.Windows.Forms.Button()
        Me.cmdFeed1ClockTextColor = New System.Windows.Forms.Button()
        Me.picFeed1ClockBackColor = New System.Windows.Forms.PictureBox()
        Me.picFeed1ClockTextColor = New System.Windows.Forms.PictureBox()
        Me.optFeed1ClockLowerRight = New System.Windows.Forms.RadioButton()
        Me.optFeed1ClockLowerLeft = New System.Windows.Forms.RadioButton()
        Me.optFeed1ClockUpperRight = New System.Windows.Forms.RadioButton()
        Me.optFeed1ClockUpperLeft = New System.Windows.Forms.RadioButton()
        Me.optFeed1ClockNone = New System.Windows.Forms.RadioButton()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cboFeed1DefaultRegion = New System.Windows.Forms.ComboBox()
        Me.chkFeed1ShowNextPieceFirstLine = New System.Windows.Forms.CheckBox()
        Me.chkFeed1ShowNextPieceTitle = New System.Windows.Forms.CheckBox()
        Me.chkFeed1ShowHymnal = New System.Windows.Forms.CheckBox()
        Me.chkFeed1ShowKey = New System.Windows.Forms.CheckBox()
        Me.chkFeed1Transitions = New System.Windows.Forms.CheckBox()
        Me.chkFeed1AltLang = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtFeed1UserName = New System.Windows.Forms.TextBox()
        Me.chkFeed1NetworkRemoteMaster = New System.Windows.Forms.CheckBox()
        Me.chkFeed1Enabled = New System.Windows.Forms.CheckBox()
        Me.chkFeed1Detected = New System.Windows.Forms.CheckBox()
        Me.lblFeed1 = New System.Windows.Forms.Label()
        Me.TabPageFeed2 = New System.Windows.Forms.TabPage()
        Me.chkFeed2AutoRemoveSpaces = New System.Windows.Forms.CheckBox()
        Me.chkFeed2ShowChords = New System.Windows.Forms.CheckBox()
        Me.cmdFeed2LiveVideoSettings = New System.Windows.Forms.Button()
        Me.cmdFeed2TextMargins = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cboFeed2ClockSize = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cmdFeed2ClockBackColor = New System.Windows.Forms.Button()
        Me.cmdFeed2ClockTextColor = New System.Windows.Forms.Button()
        Me.picFeed2ClockBackColor = New System.Windows.Forms.PictureBox()
        Me.picFeed2ClockTextColor = New System.Windows.Forms.PictureBox()
        Me.optFeed2ClockLowerRight = New System.Windows.Forms.RadioButton()
        Me.optFeed2ClockLowerLeft = New System.Windows.Forms.RadioButton()
        Me.optFeed2ClockUpperRight = New System.Windows.Forms.RadioButton()
        Me.optFeed2ClockUpperLeft = New System.Windows.Forms.RadioButton()
        Me.optFeed2ClockNone = New System.Windows.Forms.RadioButton()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cboFeed2DefaultRegion = New System.Windows.Forms.ComboBox()
        Me.chkFeed2ShowNextPieceFirstLine = New System.Windows.Forms.CheckBox()
        Me.chkFeed2ShowNextPieceTitle = New System.Windows.Forms.CheckBox()
        Me.chkFeed2ShowHymnal = New System.Windows.Forms.CheckBox()
        Me.chkFeed2ShowKey = New System.Windows.Forms.CheckBox()
        Me.chkFeed2Transitions = New System.Windows.Forms.CheckBox()
        Me.chkFeed2AltLang = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtFeed2UserName = New System.Windows.Forms.TextBox()
        Me.chkFeed2NetworkRemoteMaster = New System.Windows.Forms.CheckBox()
        Me.chkFeed2Enabled = New System.Windows.Forms.CheckBox()
        Me.chkFeed2Detected = New System.Windows.Forms.CheckBox()
        Me.lblFeed2 = New System.Windows.Forms.Label()
        Me.TabPageFeed3 = New System.Windows.Forms.TabPage()
        Me.chkFeed3AutoRemoveSpaces = New System.Windows.Forms.CheckBox()
        Me.chkFeed3ShowChords = New System.Windows.Forms.CheckBox()
        Me.cmdFeed3LiveVideoSettings = New System.Windows.Forms.Button()
        Me.cmdFeed3TextMargins = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.cboFeed3ClockSize = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cmdFeed3ClockBackColor = New System.Windows.Forms.Button()
        Me.cmdFeed3ClockTextColor = New System.Windows.Forms.Button()
        Me.picFeed3ClockBackColor = New System.Windows.Forms.PictureBox()
        Me.picFeed3ClockTextColor = New System.Windows.Forms.PictureBox()
        Me.optFeed3ClockLowerRight = New System.Windows.Forms.RadioButton()
        Me.optFeed3ClockLowerLeft = New System.Windows.Forms.RadioButton()
        Me.optFeed3ClockUpperRight = New System.Windows.Forms.RadioButton()
        Me.optFeed3ClockUpperLeft = New System.Windows.Forms.RadioButton()
        Me.optFeed3ClockNone = New System.Windows.Forms.RadioButton()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cboFeed3DefaultRegion = New System.Windows.Forms.ComboBox()
        Me.chkFeed3ShowNextPieceFirstLine = New System.Windows.Forms.CheckBox()
        Me.chkFeed3ShowNextPieceTitle = New System.Windows.Forms.CheckBox()
        Me.chkFeed3ShowHymnal = New System.Windows.Forms.CheckBox()
        Me.chkFeed3ShowKey = New System.Windows.Forms.CheckBox()
        Me.chkFeed3Transitions = New System.Windows.Forms.CheckBox()
        Me.chkFeed3AltLang = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtFeed3UserName = New System.Windows.Forms.TextBox()
        Me.chkFeed3NetworkRemoteMaster = New System.Windows.Forms.CheckBox()
        Me.chkFeed3Enabled = New System.Windows.Forms.CheckBox()
        Me.chkFeed3Detected = New System.Windows.Forms.CheckBox()
        Me.lblFeed3 = New System.Windows.Forms.Label()
        Me.TabPageFeed4 = New System.Windows.Forms.TabPage()
        Me.chkFeed4AutoRemoveSpaces = New System.Windows.Forms.CheckBox()
        Me.chkFeed4ShowChords = New System.Windows.Forms.CheckBox()
        Me.cmdFeed4LiveVideoSettings = New System.Windows.Forms.Button()
        Me.cmdFeed4TextMargins = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.cboFeed4ClockSize = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.cmdFeed4ClockBackColor = New System.Windows.Forms.Button()
        Me.cmdFeed4ClockTextColor = New System.Windows.Forms.Button()
        Me.picFeed4ClockBackColor = New System.Windows.Forms.PictureBox()
        Me.picFeed4ClockTextColor = New System.Windows.Forms.PictureBox()
        Me.optFeed4ClockLowerRight = New System.Windows.Forms.RadioButton()
        Me.optFeed4ClockLowerLeft = New System.Windows.Forms.RadioButton()
        Me.optFeed4ClockUpperRight = New System.Windows.Forms.RadioButton()
        Me.optFeed4ClockUpperLeft = New System.Windows.Forms.RadioButton()
        Me.optFeed4ClockNone = New System.Windows.Forms.RadioButton()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboFeed4DefaultRegion = New System.Windows.Forms.ComboBox()
        Me.chkFeed4ShowNextPieceFirstLine = New System.Windows.Forms.CheckBox()
        Me.chkFeed4ShowNextPieceTitle = New System.Windows.Forms.CheckBox()
        Me.chkFeed4ShowHymnal = New System.Windows.Forms.CheckBox()
        Me.chkFeed4ShowKey = New System.Windows.Forms.CheckBox()
        Me.chkFeed4Transitions = New System.Windows.Forms.CheckBox()
        Me.chkFeed4AltLang = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtFeed4UserName = New System.Windows.Forms.TextBox()
        Me.chkFeed4NetworkRemoteMaster = New System.Windows.Forms.CheckBox()
        Me.chkFeed4Enabled = New System.Windows.Forms.CheckBox()
        Me.chkFeed4Detected = New System.Windows.Forms.CheckBox()
        Me.lblFeed4 = New System.Windows.Forms.Label()
        Me.TabPageFeed5 = New System.Windows.Forms.TabPage()
        Me.chkFeed5AutoRemoveSpaces = New System.Windows.Forms.CheckBox()
        Me.chkFeed5ShowChords = New System.Windows.Forms.CheckBox()
        Me.cmdFeed5LiveVideoSettings = New System.Windows.Forms.Button()
        Me.cmdFeed5TextMargins = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.cboFeed5ClockSize = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cmdFeed5ClockTextColor = New System.Windows.Forms.Button()
        Me.cmdFeed5ClockBackColor = New System.Windows.Forms.Button()
        Me.picFeed5ClockBackColor = New System.Windows.Forms.PictureBox()
        Me.picFeed5ClockTextColor = New System.Windows.Forms.PictureBox()
        Me.optFeed5ClockLowerRight = New System.Windows.Forms.RadioButton()
        Me.optFeed5ClockLowerLeft = New System.Windows.Forms.RadioButton()
        Me.optFeed5ClockUpperRight = New System.Windows.Forms.RadioButton()
        Me.optFeed5ClockUpperLeft = New System.Windows.Forms.RadioButton()
        Me.optFeed5ClockNone = New System.Windows.Forms.RadioButton()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cboFeed5DefaultRegion = New System.Windows.Forms.ComboBox()
        Me.chkFeed5ShowNextPieceFirstLine = New System.Windows.Forms.CheckBox()
        Me.chkFeed5ShowNextPieceTitle = New System.Windows.Forms.CheckBox()
        Me.chkFeed5ShowHymnal = New System.Windows.Forms.CheckBox()
        Me.chkFeed5ShowKey = New System.Windows.Forms.CheckBox()
        Me.chkFeed5Transitions = New System.Windows.Forms.CheckBox()
        Me.chkFeed5AltLang = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtFeed5UserName = New System.Windows.Forms.TextBox()
        Me.chkFeed5NetworkRemoteMaster = New System.Windows.Forms.CheckBox()
        Me.chkFeed5Enabled = New System.Windows.Forms.CheckBox()
        Me.chkFeed5Detected = New System.Windows.Forms.CheckBox()
        Me.lblFeed5 = New System.Windows.Forms.Label()
        Me.gbLiveVideoSetttings = New System.Windows.Forms.GroupBox()
        Me.cmdLiveVideoHelp = New System.Windows.Forms.Button()
        Me.cmdLiveVideoPreviewChanges = New System.Windows.Forms.Button()
        Me.cmdLiveVideoResetAllToDefault = New System.Windows.Forms.Button()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txtLiveVideoDetectedDeviceName = New System.Windows.Forms.TextBox()
        Me.cmdLiveVideoCancel = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboLiveVideoCaptureRate = New System.Windows.Forms.ComboBox()
        Me.chkLiveVideoIndex = New System.Windows.Forms.Label()
        Me.udLiveVideoDeviceIndex = New System.Windows.Forms.NumericUpDown()
        Me.cmdLiveVideoOK = New System.Windows.Forms.Button()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cboLiveVideoCaptureRes = New System.Windows.Forms.ComboBox()
        Me.gbEnvironment = New System.Windows.Forms.GroupBox()
        Me.chkAutoStartCueListAutorun = New System.Windows.Forms.CheckBox()
        Me.chkReopenCueLists = New System.Windows.Forms.CheckBox()
        Me.chkHymnalNumberUseExactMatch = New System.Windows.Forms.CheckBox()
        Me.chkShowLogoAtStartup = New System.Windows.Forms.CheckBox()
        Me.chkMiscRememberCueFolder = New System.Windows.Forms.CheckBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtMiscLicense = New System.Windows.Forms.TextBox()
        Me.chkReenablePreviewEverything = New System.Windows.Forms.CheckBox()
        Me.chkSuitcaseIncludeBackgrounds = New System.Windows.Forms.CheckBox()
        Me.cboClickToProjectFontSize = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.chkSingleClickPreview = New System.Windows.Forms.CheckBox()
        Me.chkTooltips = New System.Windows.Forms.CheckBox()
        Me.cmdPrintFont = New System.Windows.Forms.Button()
        Me.chkShowAltLanguageInSongController = New System.Windows.Forms.CheckBox()
        Me.gbBible = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkBibleKeepVersesTogether = New System.Windows.Forms.CheckBox()
        Me.cmdBibleManageXML = New System.Windows.Forms.Button()
        Me.lblBibleAltSource = New System.Windows.Forms.Label()
        Me.cboBibleVersionsSource = New System.Windows.Forms.ComboBox()
        Me.tsBibleAutoReplace = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsBibleAutoReplaceJehovahYHVH = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBibleAutoReplaceJesusYeshua = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBibleAutoReplaceChristMashiach = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblBibleAltVer = New System.Windows.Forms.Label()
        Me.cboBibleAltLangVersion = New System.Windows.Forms.ComboBox()
        Me.cmdBibleTransitions = New System.Windows.Forms.Button()
        Me.cmdBibleTemplates = New System.Windows.Forms.Button()
        Me.chkBibleEachVerseNewLine = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optBibleSpacingMax = New System.Windows.Forms.RadioButton()
        Me.optBibleSpacingMedHigh = New System.Windows.Forms.RadioButton()
        Me.optBibleSpacingMed = New System.Windows.Forms.RadioButton()
        Me.optBibleSpacingMedLow = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.optBibleSpacingMin = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.udBibleMasterFontSizeAdjust = New System.Windows.Forms.NumericUpDown()
        Me.lblBibleAddPrevNextVersesQuantity = New System.Windows.Forms.Label()
        Me.udBibleAddPrevNextVersesQuantity = New System.Windows.Forms.NumericUpDown()
        Me.chkBibleCenterReference = New System.Windows.Forms.CheckBox()
        Me.chkBibleBlankLineAfterReference = New System.Windows.Forms.CheckBox()
        Me.lblBibleMaxLines = New System.Windows.Forms.Label()
        Me.udBibleMaxLines = New System.Windows.Forms.NumericUpDown()
        Me.chkBibleEachVerseNewSlide = New System.Windows.Forms.CheckBox()
        Me.gbEdit = New System.Windows.Forms.GroupBox()
        Me.chkEditRemoveSpacesSongs = New System.Windows.Forms.CheckBox()
        Me.chkSongsTransitionOnlyWhenNew = New System.Windows.Forms.CheckBox()
        Me.cmdSongsSelectDefaultTransitions = New System.Windows.Forms.Button()
        Me.cmdSongsSelectDefaultTemplates = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.udSongMasterFontSizeAdjust = New System.Windows.Forms.NumericUpDown()
        Me.chkEditConfimDelete = New System.Windows.Forms.CheckBox()
        Me.gbAudioRecorder = New System.Windows.Forms.GroupBox()
        Me.lblAudioRecorderSettingsHide = New System.Windows.Forms.Label()
        Me.lblAudioRecorderDeviceIndex = New System.Windows.Forms.Label()
        Me.cboSoundRecorderDeviceIndex = New System.Windows.Forms.ComboBox()
        Me.gbWavSettings = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboAudioRecorderBitsPerSample = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboAudioRecorderSamplesPerSecond = New System.Windows.Forms.ComboBox()
        Me.gbAudioRecorderStereoMono = New System.Windows.Forms.GroupBox()
        Me.optAudioRecorderMono = New System.Windows.Forms.RadioButton()
        Me.optAudioRecorderStereo = New System.Windows.Forms.RadioButton()
        Me.gbAudioRecordFormat = New System.Windows.Forms.GroupBox()
        Me.optRecorderMP3 = New System.Windows.Forms.RadioButton()
        Me.optRecorderWav = New System.Windows.Forms.RadioButton()
        Me.gbAnnouncements = New System.Windows.Forms.GroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.udAnnouncementsFontSize = New System.Windows.Forms.NumericUpDown()
        Me.cmdAnnouncementsSelectDefaultTransitions = New System.Windows.Forms.Button()
        Me.cmdAnnouncementSelectDefaultTemplates = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.gbAutobackups = New System.Windows.Forms.GroupBox()
        Me.cmdAutoBackupsFolder = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblAutoBackupFolder = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.udAutoBackupFiles = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboAutoBackupsDuration = New System.Windows.Forms.ComboBox()
        Me.chkAutobackupsEnabled = New System.Windows.Forms.CheckBox()
        Me.gbLogo = New System.Windows.Forms.GroupBox()
        Me.gbLogoTextOverPicVid = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.udLogoFontSizeAdjust = New System.Windows.Forms.NumericUpDown()
        Me.cmdLogoShadowFrameCOlor = New System.Windows.Forms.Button()
        Me.cmdLogoBoxColor = New System.Windows.Forms.Button()
        Me.picLogoFrameColor = New System.Windows.Forms.PictureBox()
        Me.picLogoBoxColor = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optLogoTextBoxFramed = New System.Windows.Forms.RadioButton()
        Me.optLogoTextBoxShadowed = New System.Windows.Forms.RadioButton()
        Me.optLogoTextBoxPlain = New System.Windows.Forms.RadioButton()
        Me.optLogoTextBoxNone = New System.Windows.Forms.RadioButton()
        Me.cmdLogoPDT = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cboLogoRegion = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtLogoText = New System.Windows.Forms.TextBox()
        Me.gbSimpleLogo = New System.Windows.Forms.GroupBox()
        Me.chkSimpleLogoStretch = New System.Windows.Forms.CheckBox()
        Me.lblLogoSimple = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmdLogoSelectTransitions = New System.Windows.Forms.Button()
        Me.cmdLogoPreviewOnPrimary = New System.Windows.Forms.Button()
        Me.gbLogoType = New System.Windows.Forms.GroupBox()
        Me.optLogoTextOverPicVid = New System.Windows.Forms.RadioButton()
        Me.optLogoSimple = New System.Windows.Forms.RadioButton()
        Me.gbPictures = New System.Windows.Forms.GroupBox()
        Me.cmdPicturesBorderColor = New System.Windows.Forms.Button()
        Me.chkPicturesTransitions = New System.Windows.Forms.Button()
        Me.picPicturesBorderColor = New System.Windows.Forms.PictureBox()
        Me.chkPicturesStretchToScreen = New System.Windows.Forms.CheckBox()
        Me.gbPPTPictures = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cboPPTPicturesResolution = New System.Windows.Forms.ComboBox()
        Me.cmdPPTPicturesTransitions = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.gbWirelessPresenter = New System.Windows.Forms.GroupBox()
        Me.chkWirelessPresenterEnabledAtStartup = New System.Windows.Forms.CheckBox()
        Me.chkWirelessPresenterBLogo = New System.Windows.Forms.CheckBox()
        Me.chkWirelessPresenterShowInPrimaryMonitor = New System.Windows.Forms.CheckBox()
        Me.gbWeb = New System.Windows.Forms.GroupBox()
        Me.cmdWebTransitions = New System.Windows.Forms.Button()
        Me.chkWebHideScrollbar = New System.Windows.Forms.CheckBox()
        Me.chkWebYouTubeFullscreen = New System.Windows.Forms.CheckBox()
        Me.gbDVD = New System.Windows.Forms.GroupBox()
        Me.cmdDVDSelectDrive = New System.Windows.Forms.Button()
        Me.gbDVDPlayMethod = New System.Windows.Forms.GroupBox()
        Me.optDVDAutoDetect = New System.Windows.Forms.RadioButton()
        Me.optDVDUseCodec = New System.Windows.Forms.RadioButton()
        Me.optDVDUseVLC = New System.Windows.Forms.RadioButton()
        Me.chkDVDDocked = New System.Windows.Forms.CheckBox()
        Me.chkDVDStretch = New System.Windows.Forms.CheckBox()
        Me.gbTracking = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.udTrackingMinimum = New System.Windows.Forms.NumericUpDown()
        Me.cmdTrackingViewReport = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtTrackingEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtTrackingStart = New System.Windows.Forms.DateTimePicker()
        Me.cmdTrackingPurgeAllOld = New System.Windows.Forms.Button()
        Me.cmdTrackingPurgeAll = New System.Windows.Forms.Button()
        Me.chkTrackingEnabled = New System.Windows.Forms.CheckBox()
        Me.gbAlarm = New System.Windows.Forms.GroupBox()
        Me.tabAlarmTimer = New System.Windows.Forms.TabControl()
        Me.tpgTimer = New System.Windows.Forms.TabPage()
        Me.gbTimerOnScreenOptions = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTimerOnScreenMessage = New System.Windows.Forms.TextBox()
        Me.cmdTimerOnScreenBackColor = New System.Windows.Forms.Button()
        Me.gbTimerOnScreenFeeds = New System.Windows.Forms.GroupBox()
        Me.chkTimerOnScreenFeed5 = New System.Windows.Forms.CheckBox()
        Me.chkTimerOnScreenFeed4 = New System.Windows.Forms.CheckBox()
        Me.chkTimerOnScreenFeed3 = New System.Windows.Forms.CheckBox()
        Me.chkTimerOnScreenFeed2 = New System.Windows.Forms.CheckBox()
        Me.chkTimerOnScreenFeed1 = New System.Windows.Forms.CheckBox()
        Me.cmdTimerOnScreenTextColor = New System.Windows.Forms.Button()
        Me.picTimerOnScreenBackColor = New System.Windows.Forms.PictureBox()
        Me.picTimerOnScreenTextColor = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboTimerOnScreenSize = New System.Windows.Forms.ComboBox()
        Me.optTimerLowerRight = New System.Windows.Forms.RadioButton()
        Me.optTimerLowerLeft = New System.Windows.Forms.RadioButton()
        Me.optTimerUpperRight = New System.Windows.Forms.RadioButton()
        Me.optTimerUpperLeft = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.gbTimerWhenReached = New System.Windows.Forms.GroupBox()
        Me.cboTimerActions = New System.Windows.Forms.ComboBox()
        Me.chkTimerBeep = New System.Windows.Forms.CheckBox()
        Me.gbTimerActionFeeds = New System.Windows.Forms.GroupBox()
        Me.chkTimerFeed5 = New System.Windows.Forms.CheckBox()
        Me.chkTimerFeed4 = New System.Windows.Forms.CheckBox()
        Me.chkTimerFeed3 = New System.Windows.Forms.CheckBox()
        Me.chkTimerFeed2 = New System.Windows.Forms.CheckBox()
        Me.chkTimerFeed1 = New System.Windows.Forms.CheckBox()
        Me.chkTimerStopLooping = New System.Windows.Forms.CheckBox()
        Me.cboTimerType = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.udTimerMinutes = New System.Windows.Forms.NumericUpDown()
        Me.udTimerSeconds = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tpgAlarm = New System.Windows.Forms.TabPage()
        Me.gbAlarmActionFeeds = New System.Windows.Forms.GroupBox()
        Me.chkAlarmFeed5 = New System.Windows.Forms.CheckBox()
        Me.chkAlarmFeed4 = New System.Windows.Forms.CheckBox()
        Me.chkAlarmFeed3 = New System.Windows.Forms.CheckBox()
        Me.chkAlarmFeed2 = New System.Windows.Forms.CheckBox()
        Me.chkAlarmFeed1 = New System.Windows.Forms.CheckBox()
        Me.cboAlarmActions = New System.Windows.Forms.ComboBox()
        Me.chkAlarmEnabled = New System.Windows.Forms.CheckBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.chkAlarmStopLooping = New System.Windows.Forms.CheckBox()
        Me.dtAlarmTime = New System.Windows.Forms.DateTimePicker()
        Me.chkAlarmBeep = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.gbVideo = New System.Windows.Forms.GroupBox()
        Me.chkVideoAutoFadeToBlackAtEnd = New System.Windows.Forms.CheckBox()
        Me.chkVideoClipStretch = New System.Windows.Forms.CheckBox()
        Me.cmdVideoTransitions = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.udVideoCodecQuality = New System.Windows.Forms.NumericUpDown()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cboVideoRenderer = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.udVideoPlayerLiveDeviceIndex = New System.Windows.Forms.NumericUpDown()
        Me.gbSpellCheck = New System.Windows.Forms.GroupBox()
        Me.chkEditSpellCheckAltLang = New System.Windows.Forms.CheckBox()
        Me.lblAltLangSpellCheck = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cboSpellCheckAlternateLanguage = New System.Windows.Forms.ComboBox()
        Me.cboSpellCheckPrimaryLanguage = New System.Windows.Forms.ComboBox()
        Me.chkEditSpellCheck = New System.Windows.Forms.CheckBox()
        Me.txtFeed5UserOverrideMonNumber = New System.Windows.Forms.TextBox()
        Me.txtFeed4UserOverrideMonNumber = New System.Windows.Forms.TextBox()
        Me.txtFeed1UserOverrideMonNumber = New System.Windows.Forms.TextBox()
        Me.txtFeed2UserOverrideMonNumber = New System.Windows.Forms.TextBox()
        Me.txtFeed3UserOverrideMonNumber = New System.Windows.Forms.TextBox()
        Me.gbFeeds.SuspendLayout()
        CType(Me.udFeedsPrimaryMonitor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFeedOptions.SuspendLayout()
        Me.TabPageFeed1.SuspendLayout()
        Me.gbFeed1Clock.SuspendLayout()
        CType(Me.picFeed1ClockBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed1ClockTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageFeed2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.picFeed2ClockBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed2ClockTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageFeed3.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.picFeed3ClockBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed3ClockTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageFeed4.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.picFeed4ClockBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed4ClockTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageFeed5.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.picFeed5ClockBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed5ClockTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbLiveVideoSetttings.SuspendLayout()
        CType(Me.udLiveVideoDeviceIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbEnvironment.SuspendLayout()
        Me.gbBible.SuspendLayout()
        Me.tsBibleAutoReplace.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.udBibleMasterFontSizeAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udBibleAddPrevNextVersesQuantity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udBibleMaxLines, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbEdit.SuspendLayout()
        CType(Me.udSongMasterFontSizeAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAudioRecorder.SuspendLayout()
        Me.gbWavSettings.SuspendLayout()
        Me.gbAudioRecorderStereoMono.SuspendLayout()
        Me.gbAudioRecordFormat.SuspendLayout()
        Me.gbAnnouncements.SuspendLayout()
        CType(Me.udAnnouncementsFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAutobackups.SuspendLayout()
        CType(Me.udAutoBackupFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbLogo.SuspendLayout()
        Me.gbLogoTextOverPicVid.SuspendLayout()
        CType(Me.udLogoFontSizeAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogoFrameColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogoBoxColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.gbSimpleLogo.SuspendLayout()
        Me.gbLogoType.SuspendLayout()
        Me.gbPictures.SuspendLayout()
        CType(Me.picPicturesBorderColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPPTPictures.SuspendLayout()
        Me.gbWirelessPresenter.SuspendLayout()
        Me.gbWeb.SuspendLayout()
        Me.gbDVD.SuspendLayout()
        Me.gbDVDPlayMethod.SuspendLayout()
        Me.gbTracking.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.udTrackingMinimum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarm.SuspendLayout()
        Me.tabAlarmTimer.SuspendLayout()
        Me.tpgTimer.SuspendLayout()
        Me.gbTimerOnScreenOptions.SuspendLayout()
        Me.gbTimerOnScreenFeeds.SuspendLayout()
        CType(Me.picTimerOnScreenBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTimerOnScreenTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTimerWhenReached.SuspendLayout()
        Me.gbTimerActionFeeds.SuspendLayout()
        CType(Me.udTimerMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTimerSeconds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgAlarm.SuspendLayout()
        Me.gbAlarmActionFeeds.SuspendLayout()
        Me.gbVideo.SuspendLayout()
        CType(Me.udVideoCodecQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udVideoPlayerLiveDeviceIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSpellCheck.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Indent = 19
        Me.TreeView1.ItemHeight = 23
        Me.TreeView1.Location = New System.Drawing.Point(12, 25)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "NodeEnvironment"
        TreeNode1.Text = "Miscellaneous"
        TreeNode1.ToolTipText = "Operator environment options"
        TreeNode2.Name = "NodeAutobackups"
        TreeNode2.Text = "Auto backups"
        TreeNode3.Name = "NodeSpellCheck"
        TreeNode3.Text = "Spell checking"
        TreeNode4.Name = "NodeTracking"
        TreeNode4.Text = "Song usage tracking"
        TreeNode5.Name = "NodeFeeds"
        TreeNode5.Text = "Projector feeds"
        TreeNode5.ToolTipText = "Projector feed options"
        TreeNode6.Name = "NodeLogo"
        TreeNode6.Text = "Logo"
        TreeNode7.Name = "NodeEdit"
        TreeNode7.Text = "Songs"
        TreeNode7.ToolTipText = "Editing options"
        TreeNode8.Name = "NodeBible"
        TreeNode8.Text = "Bible"
        TreeNode8.ToolTipText = "Bible display options"
        TreeNode9.Name = "NodeAnnouncements"
        TreeNode9.Text = "Announcements"
        TreeNode10.Name = "NodeAudioRecorder"
        TreeNode10.Text = "Audio recorder"
        TreeNode11.Name = "NodeVideo"
        TreeNode11.Text = "Video"
        TreeNode12.Name = "NodePictures"
        TreeNode12.Text = "Pictures"
        TreeNode13.Name = "NodePPTPictures"
        TreeNode13.Text = "PowerPoint"
        TreeNode14.Name = "NodeWirelessPresenter"
        TreeNode14.Text = "Wireless presenter"
        TreeNode15.Name = "NodeWeb"
        TreeNode15.Text = "Web content"
        TreeNode16.Name = "NodeDVD"
        TreeNode16.Text = "DVDs"
        TreeNode17.Name = "NodeAlarm"
        TreeNode17.Text = "Alarm+Timer"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15, TreeNode16, TreeNode17})
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.ShowLines = False
        Me.TreeView1.ShowPlusMinus = False
        Me.TreeView1.ShowRootLines = False
        Me.TreeView1.Size = New System.Drawing.Size(167, 377)
        Me.TreeView1.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "BL16Announcement")
        Me.ImageList1.Images.SetKeyName(1, "BL16Song")
        Me.ImageList1.Images.SetKeyName(2, "BL16Record")
        Me.ImageList1.Images.SetKeyName(3, "BL16Misc")
        Me.ImageList1.Images.SetKeyName(4, "BL16Message")
        Me.ImageList1.Images.SetKeyName(5, "BL16Bible")
        Me.ImageList1.Images.SetKeyName(6, "BL16Projector")
        Me.ImageList1.Images.SetKeyName(7, "BL16Export")
        Me.ImageList1.Images.SetKeyName(8, "BL16Logo")
        Me.ImageList1.Images.SetKeyName(9, "BL16PPTPicture")
        Me.ImageList1.Images.SetKeyName(10, "BL16Picture")
        Me.ImageList1.Images.SetKeyName(11, "BL16Wireless")
        Me.ImageList1.Images.SetKeyName(12, "BL16Web")
        Me.ImageList1.Images.SetKeyName(13, "BL16Tracking")
        Me.ImageList1.Images.SetKeyName(14, "BL16Clock")
        Me.ImageList1.Images.SetKeyName(15, "BL16DVD")
        Me.ImageList1.Images.SetKeyName(16, "BL16Video")
        Me.ImageList1.Images.SetKeyName(17, "BL16Spell")
        Me.ImageList1.Images.SetKeyName(18, "BL16MIDI")
        '
        'cmdApply
        '
        Me.cmdApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdApply.Location = New System.Drawing.Point(363, 436)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(75, 23)
        Me.cmdApply.TabIndex = 2
        Me.cmdApply.Text = "Apply"
        Me.cmdApply.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(444, 436)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(537, 436)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'gbFeeds
        '
        Me.gbFeeds.Controls.Add(Me.lblShowInPrimMonFeed)
        Me.gbFeeds.Controls.Add(Me.udFeedsPrimaryMonitor)
        Me.gbFeeds.Controls.Add(Me.chkFeedsAutoIdentify)
        Me.gbFeeds.Controls.Add(Me.cmdFeedsIdentify)
        Me.gbFeeds.Controls.Add(Me.tabFeedOptions)
        Me.gbFeeds.Location = New System.Drawing.Point(195, 12)
        Me.gbFeeds.Name = "gbFeeds"
        Me.gbFeeds.Size = New System.Drawing.Size(417, 400)
        Me.gbFeeds.TabIndex = 5
        Me.gbFeeds.TabStop = False
        Me.gbFeeds.Text = "Projector feed options"
        Me.gbFeeds.Visible = False
        '
        'lblShowInPrimMonFeed
        '
        Me.lblShowInPrimMonFeed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShowInPrimMonFeed.AutoSize = True
        Me.lblShowInPrimMonFeed.Location = New System.Drawing.Point(226, 366)
        Me.lblShowInPrimMonFeed.Name = "lblShowInPrimMonFeed"
        Me.lblShowInPrimMonFeed.Size = New System.Drawing.Size(149, 13)
        Me.lblShowInPrimMonFeed.TabIndex = 10
        Me.lblShowInPrimMonFeed.Text = "'Show in primary monitor' feed:"
        '
        'udFeedsPrimaryMonitor
        '
        Me.udFeedsPrimaryMonitor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.udFeedsPrimaryMonitor.Enabled = False
        Me.udFeedsPrimaryMonitor.Location = New System.Drawing.Point(375, 364)
        Me.udFeedsPrimaryMonitor.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.udFeedsPrimaryMonitor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udFeedsPrimaryMonitor.Name = "udFeedsPrimaryMonitor"
        Me.udFeedsPrimaryMonitor.Size = New System.Drawing.Size(32, 20)
        Me.udFeedsPrimaryMonitor.TabIndex = 9
        Me.udFeedsPrimaryMonitor.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkFeedsAutoIdentify
        '
        Me.chkFeedsAutoIdentify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkFeedsAutoIdentify.AutoSize = True
        Me.chkFeedsAutoIdentify.Location = New System.Drawing.Point(6, 377)
        Me.chkFeedsAutoIdentify.Name = "chkFeedsAutoIdentify"
        Me.chkFeedsAutoIdentify.Size = New System.Drawing.Size(160, 17)
        Me.chkFeedsAutoIdentify.TabIndex = 8
        Me.chkFeedsAutoIdentify.Text = "Auto identify feeds at startup"
        Me.chkFeedsAutoIdentify.UseVisualStyleBackColor = True
        '
        'cmdFeedsIdentify
        '
        Me.cmdFeedsIdentify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdFeedsIdentify.Location = New System.Drawing.Point(6, 352)
        Me.cmdFeedsIdentify.Name = "cmdFeedsIdentify"
        Me.cmdFeedsIdentify.Size = New System.Drawing.Size(120, 23)
        Me.cmdFeedsIdentify.TabIndex = 1
        Me.cmdFeedsIdentify.Text = "Identify feeds"
        Me.cmdFeedsIdentify.UseVisualStyleBackColor = True
        '
        'tabFeedOptions
        '
        Me.tabFeedOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabFeedOptions.Controls.Add(Me.TabPageFeed1)
        Me.tabFeedOptions.Controls.Add(Me.TabPageFeed2)
        Me.tabFeedOptions.Controls.Add(Me.TabPageFeed3)
        Me.tabFeedOptions.Controls.Add(Me.TabPageFeed4)
        Me.tabFeedOptions.Controls.Add(Me.TabPageFeed5)
        Me.tabFeedOptions.Location = New System.Drawing.Point(6, 26)
        Me.tabFeedOptions.Name = "tabFeedOptions"
        Me.tabFeedOptions.SelectedIndex = 0
        Me.tabFeedOptions.Size = New System.Drawing.Size(405, 320)
        Me.tabFeedOptions.TabIndex = 0
        '
        'TabPageFeed1
        '
        Me.TabPageFeed1.Controls.Add(Me.txtFeed1UserOverrideMonNumber)
        Me.TabPageFeed1.Controls.Add(Me.chkFeed1AutoRemoveSpaces)
        Me.TabPageFeed1.Controls.Add(Me.chkFeed1ShowChords)
        Me.TabPageFeed1.Controls.Add(Me.cmdFeed1LiveVideoSettings)
        Me.TabPageFeed1.Controls.Add(Me.cmdFeed1TextMargins)
        Me.TabPageFeed1.Controls.Add(Me.gbFeed1Clock)
        Me.TabPageFeed1.Controls.Add(Me.Label42)
        Me.TabPageFeed1.Controls.Add(Me.cboFeed1DefaultRegion)
        Me.TabPageFeed1.Controls.Add(Me.chkFeed1ShowNextPieceFirstLine)
        Me.TabPageFeed1.Controls.Add(Me.chkFeed1ShowNextPieceTitle)
        Me.TabPageFeed1.Controls.Add(Me.chkFeed1ShowHymnal)
        Me.TabPageFeed1.Controls.Add(Me.chkFeed1ShowKey)
        Me.TabPageFeed1.Controls.Add(Me.chkFeed1Transitions)
        Me.TabPageFeed1.Controls.Add(Me.chkFeed1AltLang)
        Me.TabPageFeed1.Controls.Add(Me.Label15)
        Me.TabPageFeed1.Controls.Add(Me.txtFeed1UserName)
        Me.TabPageFeed1.Controls.Add(Me.chkFeed1NetworkRemoteMaster)
        Me.TabPageFeed1.Controls.Add(Me.chkFeed1Enabled)
        Me.TabPageFeed1.Controls.Add(Me.chkFeed1Detected)
        Me.TabPageFeed1.Controls.Add(Me.lblFeed1)
        Me.TabPageFeed1.Location = New System.Drawing.Point(4, 22)
        Me.TabPageFeed1.Name = "TabPageFeed1"
        Me.TabPageFeed1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFeed1.Size = New System.Drawing.Size(397, 294)
        Me.TabPageFeed1.TabIndex = 0
        Me.TabPageFeed1.Text = "Feed1"
        Me.TabPageFeed1.UseVisualStyleBackColor = True
        '
        'chkFeed1AutoRemoveSpaces
        '
        Me.chkFeed1AutoRemoveSpaces.AutoSize = True
        Me.chkFeed1AutoRemoveSpaces.Location = New System.Drawing.Point(6, 152)
        Me.chkFeed1AutoRemoveSpaces.Name = "chkFeed1AutoRemoveSpaces"
        Me.chkFeed1AutoRemoveSpaces.Size = New System.Drawing.Size(149, 17)
        Me.chkFeed1AutoRemoveSpaces.TabIndex = 36
        Me.chkFeed1AutoRemoveSpaces.Text = "Auto-remove extra spaces"
        Me.chkFeed1AutoRemoveSpaces.UseVisualStyleBackColor = True
        '
        'chkFeed1ShowChords
        '
        Me.chkFeed1ShowChords.AutoSize = True
        Me.chkFeed1ShowChords.Location = New System.Drawing.Point(6, 132)
        Me.chkFeed1ShowChords.Name = "chkFeed1ShowChords"
        Me.chkFeed1ShowChords.Size = New System.Drawing.Size(155, 17)
        Me.chkFeed1ShowChords.TabIndex = 35
        Me.chkFeed1ShowChords.Text = "Show chords when present"
        Me.chkFeed1ShowChords.UseVisualStyleBackColor = True
        '
        'cmdFeed1LiveVideoSettings
        '
        Me.cmdFeed1LiveVideoSettings.Location = New System.Drawing.Point(208, 263)
        Me.cmdFeed1LiveVideoSettings.Name = "cmdFeed1LiveVideoSettings"
        Me.cmdFeed1LiveVideoSettings.Size = New System.Drawing.Size(180, 23)
        Me.cmdFeed1LiveVideoSettings.TabIndex = 34
        Me.cmdFeed1LiveVideoSettings.Text = "Feed1 Live video settings..."
        Me.cmdFeed1LiveVideoSettings.UseVisualStyleBackColor = True
        '
        'cmdFeed1TextMargins
        '
        Me.cmdFeed1TextMargins.Location = New System.Drawing.Point(6, 265)
        Me.cmdFeed1TextMargins.Name = "cmdFeed1TextMargins"
        Me.cmdFeed1TextMargins.Size = New System.Drawing.Size(152, 21)
        Me.cmdFeed1TextMargins.TabIndex = 33
        Me.cmdFeed1TextMargins.Text = "Text margins..."
        Me.cmdFeed1TextMargins.UseVisualStyleBackColor = True
        '
        'gbFeed1Clock
        '
        Me.gbFeed1Clock.Controls.Add(Me.Label47)
        Me.gbFeed1Clock.Controls.Add(Me.cboFeed1ClockSize)
        Me.gbFeed1Clock.Controls.Add(Me.cmdFeed1ClockBackColor)
        Me.gbFeed1Clock.Controls.Add(Me.cmdFeed1ClockTextColor)
        Me.gbFeed1Clock.Controls.Add(Me.picFeed1ClockBackColor)
        Me.gbFeed1Clock.Controls.Add(Me.picFeed1ClockTextColor)
        Me.gbFeed1Clock.Controls.Add(Me.optFeed1ClockLowerRight)
        Me.gbFeed1Clock.Controls.Add(Me.optFeed1ClockLowerLeft)
        Me.gbFeed1Clock.Controls.Add(Me.optFeed1ClockUpperRight)
        Me.gbFeed1Clock.Controls.Add(Me.optFeed1ClockUpperLeft)
        Me.gbFeed1Clock.Controls.Add(Me.optFeed1ClockNone)
        Me.gbFeed1Clock.Location = New System.Drawing.Point(208, 100)
        Me.gbFeed1Clock.Name = "gbFeed1Clock"
        Me.gbFeed1Clock.Size = New System.Drawing.Size(182, 153)
        Me.gbFeed1Clock.TabIndex = 32
        Me.gbFeed1Clock.TabStop = False
        Me.gbFeed1Clock.Text = "Clock display"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(23, 96)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(30, 13)
        Me.Label47.TabIndex = 12
        Me.Label47.Text = "Size:"
        '
        'cboFeed1ClockSize
        '
        Me.cboFeed1ClockSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeed1ClockSize.FormattingEnabled = True
        Me.cboFeed1ClockSize.Items.AddRange(New Object() {"Smallest", "Small", "Medium", "Large"})
        Me.cboFeed1ClockSize.Location = New System.Drawing.Point(57, 93)
        Me.cboFeed1ClockSize.Name = "cboFeed1ClockSize"
        Me.cboFeed1ClockSize.Size = New System.Drawing.Size(96, 21)
        Me.cboFeed1ClockSize.TabIndex = 11
        '
        'cmdFeed1ClockBackColor
        '
        Me.cmdFeed1ClockBackColor.Location = New System.Drawing.Point(94, 125)
        Me.cmdFeed1ClockBackColor.Name = "cmdFeed1ClockBackColor"
        Me.cmdFeed1ClockBackColor.Size = New System.Drawing.Size(67, 21)
        Me.cmdFeed1ClockBackColor.TabIndex = 10
        Me.cmdFeed1ClockBackColor.Text = "Back color"
        Me.cmdFeed1ClockBackColor.UseVisualStyleBackColor = True
        '
        'cmdFeed1ClockTextColor
        '
        Me.cmdFeed1ClockTextColor.Location = New System.Drawing.Point(3, 125)
        Me.cmdFeed1ClockTextColor.Name = "cmdFeed1ClockTextColor"
        Me.cmdFeed1ClockTextColor.Size = New System.Drawing.Size(67, 21)
        Me.cmdFeed1ClockTextColor.TabIndex = 9
        Me.cmdFeed1ClockTextColor.Text = "Text color"
        Me.cmdFeed1ClockTextColor.UseVisualStyleBackColor = True
        '
        'picFeed1ClockBackColor
        '
        Me.picFeed1ClockBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed1ClockBackColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.picFeed1ClockBackColor.Location = New System.Drawing.Point(161, 126)
        Me.picFeed1ClockBackColor.Name = "picFeed1ClockBackColor"
        Me.picFeed1ClockBackColor.Size = New System.Drawing.Size(17, 19)
        Me.picFeed1ClockBackColor.TabIndex = 6
        Me.picFeed1ClockBackColor.TabStop = False
        '
        'picFeed1ClockTextColor
        '
        Me.picFeed1ClockTextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed1ClockTextColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.picFeed1ClockTextColor.Location = New System.Drawing.Point(70, 126)
        Me.picFeed1ClockTextColor.Name = "picFeed1ClockTextColor"
        Me.picFeed1ClockTextColor.Size = New System.Drawing.Size(17, 19)
        Me.picFeed1ClockTextColor.TabIndex = 5
        Me.picFeed1ClockTextColor.TabStop = False
        '
        'optFeed1ClockLowerRight
        '
        Me.optFeed1ClockLowerRight.AutoSize = True
        Me.optFeed1ClockLowerRight.Location = New System.Drawing.Point(83, 65)
        Me.optFeed1ClockLowerRight.Name = "optFeed1ClockLowerRight"
        Me.optFeed1ClockLowerRight.Size = New System.Drawing.Size(77, 17)
        Me.optFeed1ClockLowerRight.TabIndex = 4
        Me.optFeed1ClockLowerRight.TabStop = True
        Me.optFeed1ClockLowerRight.Text = "Lower right"
        Me.optFeed1ClockLowerRight.UseVisualStyleBackColor = True
        '
        'optFeed1ClockLowerLeft
        '
        Me.optFeed1ClockLowerLeft.AutoSize = True
        Me.optFeed1ClockLowerLeft.Location = New System.Drawing.Point(6, 65)
        Me.optFeed1ClockLowerLeft.Name = "optFeed1ClockLowerLeft"
        Me.optFeed1ClockLowerLeft.Size = New System.Drawing.Size(71, 17)
        Me.optFeed1ClockLowerLeft.TabIndex = 3
        Me.optFeed1ClockLowerLeft.TabStop = True
        Me.optFeed1ClockLowerLeft.Text = "Lower left"
        Me.optFeed1ClockLowerLeft.UseVisualStyleBackColor = True
        '
        'optFeed1ClockUpperRight
        '
        Me.optFeed1ClockUpperRight.AutoSize = True
        Me.optFeed1ClockUpperRight.Location = New System.Drawing.Point(83, 45)
        Me.optFeed1ClockUpperRight.Name = "optFeed1ClockUpperRight"
        Me.optFeed1ClockUpperRight.Size = New System.Drawing.Size(77, 17)
        Me.optFeed1ClockUpperRight.TabIndex = 2
        Me.optFeed1ClockUpperRight.TabStop = True
        Me.optFeed1ClockUpperRight.Text = "Upper right"
        Me.optFeed1ClockUpperRight.UseVisualStyleBackColor = True
        '
        'optFeed1ClockUpperLeft
        '
        Me.optFeed1ClockUpperLeft.AutoSize = True
        Me.optFeed1ClockUpperLeft.Location = New System.Drawing.Point(6, 45)
        Me.optFeed1ClockUpperLeft.Name = "optFeed1ClockUpperLeft"
        Me.optFeed1ClockUpperLeft.Size = New System.Drawing.Size(71, 17)
        Me.optFeed1ClockUpperLeft.TabIndex = 1
        Me.optFeed1ClockUpperLeft.TabStop = True
        Me.optFeed1ClockUpperLeft.Text = "Upper left"
        Me.optFeed1ClockUpperLeft.UseVisualStyleBackColor = True
        '
        'optFeed1ClockNone
        '
        Me.optFeed1ClockNone.AutoSize = True
        Me.optFeed1ClockNone.Location = New System.Drawing.Point(6, 24)
        Me.optFeed1ClockNone.Name = "optFeed1ClockNone"
        Me.optFeed1ClockNone.Size = New System.Drawing.Size(51, 17)
        Me.optFeed1ClockNone.TabIndex = 0
        Me.optFeed1ClockNone.TabStop = True
        Me.optFeed1ClockNone.Text = "None"
        Me.optFeed1ClockNone.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 221)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(96, 13)
        Me.Label42.TabIndex = 30
        Me.Label42.Text = "Default text region:"
        '
        'cboFeed1DefaultRegion
        '
        Me.cboFeed1DefaultRegion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFeed1DefaultRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeed1DefaultRegion.FormattingEnabled = True
        Me.cboFeed1DefaultRegion.Items.AddRange(New Object() {"Whole screen", "Top ninety percent", "Bottom ninety percent", "Center ninety percent", "Left ninety percent", "Right ninety percent", "Left center ninety percent", "Right center ninety percent", "Top left ninety percent", "Bottom left ninety percent", "Top right ninety percent", "Bottom right ninety percent", "Middle ninety percent", "Middle center ninety percent", "Top three quarters", "Bottom three quarters", "Center three quarters", "Left three quarters", "Right three quarters", "Left center three quarters", "Right center three quarters", "Middle three quarters", "Middle center three quarters", "Top left three quarters", "Bottom left three quarters", "Top right three quarters", "Bottom right three quarters", "Top two thirds", "Bottom two thirds", "Center two thirds", "Left two thirds", "Right two thirds", "Left Center two thirds", "Right center two thirds", "Middle two thirds", "Middle center two thirds", "Top left two thirds", "Bottom left two thirds", "Top right two thirds", "Bottom right two thirds", "Top half", "Bottom half", "Center half", "Left half", "Right half", "Left center half", "Right center half", "Middle half", "Middle center half", "Top left half", "Bottom left half", "Top right half", "Bottom right half", "Top third", "Bottom third", "Center third", "Top quarter", "Bottom quarter", "Center quarter"})
        Me.cboFeed1DefaultRegion.Location = New System.Drawing.Point(6, 237)
        Me.cboFeed1DefaultRegion.Name = "cboFeed1DefaultRegion"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub
End Class
