Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuNewCue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpenCue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveCue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveCueAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBackupSongFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRestoreSongFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBackupDataFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBackupGraphicsFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRestoreDataFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRestoreGraphics = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuImportSongsFromAnotherPridaTiaSongFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRelocate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResetPridaTiaFoldersToDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewSharedLocations = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelocateSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCompactrepairSongDatabaseFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonTools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuSongBrowser = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuImportGraphics = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditProjectorDisplayTemplates = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SongDatabaseStatsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPackSuitcase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUnpackSuitcase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetAllSecondaryWindowPositionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResetAllOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFeedStatusDisplay = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSetWindowsWallpaperToProjectedImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWirelessPresenterMode = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuVJMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.VJModeSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.WirelessPresenterModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWirelessPresenterModeEnable = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWirelessPresenterModeOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWirelessPresenterModeHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.CueListAutoRunSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuControlAutoRunCueList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MacrosSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMacros = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMacroPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMacroRecord = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMacroHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.NetworkRemoteSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuNetworkRemoteControl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNetworkRemoteControlStartSlaveMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNetworkRemoteControlHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSerialDivider = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSerialPortProjectorControl = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblSongControllerTitle = New System.Windows.Forms.ToolStripLabel()
        Me.tsSepVidJockey = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdRestoreVJ = New System.Windows.Forms.ToolStripButton()
        Me.tsSepctrl = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdShowOrAddToCue = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdShowWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdShowPictures = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdShowPowerPoint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdShowOOImpress = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAddShowLogo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddClearAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddClearToBackground = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddMacroToCueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MacroToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAddAudioPlaypauseToCue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddVideoPlaypauseToCue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddDVDPlayPauseToCue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddCDPlayPauseToCue = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGettingStartedManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpGettingStarted = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTutorials = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVideoTutorials = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpgradeDivider = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUpgradeToPowerEdition = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPowerUpgradeInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTrialRunsAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTrialAsPowerEdition = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTrialAsLiteEdition = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsSepGetNow = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdGetNow = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuPurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEnterKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.ilMenuAndToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlSongAndCueButtons = New System.Windows.Forms.Panel()
        Me.lblMacroRecordInProgress = New System.Windows.Forms.Label()
        Me.lblMacroPlayInProgress = New System.Windows.Forms.Label()
        Me.lblAutorunInProgress = New System.Windows.Forms.Label()
        Me.tsSongTools = New System.Windows.Forms.ToolStrip()
        Me.tsSongOptions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdSongSelectDefaultPRJs = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdSongSelectDefaultTemplates = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdMoreSongOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSelectProjectorDisplayTemplatesForHighlightedSongs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectTransitionsForHighlightedSongs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTitleauthorcopyrightDisplayOptionsForHighlightedSongs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsCueTools = New System.Windows.Forms.ToolStrip()
        Me.cmdCueTools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuCueToolsPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueToolsCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAutorunCueList = New System.Windows.Forms.ToolStripMenuItem()
        Me.CueListAutorunSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCueToolsPackSuitcaseForCurrentCueList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueToolsUnpackASuitcase = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdOpenCue = New System.Windows.Forms.Button()
        Me.cmdPauseAutorun = New System.Windows.Forms.Button()
        Me.cmdStopAutorun = New System.Windows.Forms.Button()
        Me.cmdSearchSongs = New System.Windows.Forms.Button()
        Me.cmdEditSongs = New System.Windows.Forms.Button()
        Me.cmdAddSongToCue = New System.Windows.Forms.Button()
        Me.cmdRemoveFromCue = New System.Windows.Forms.Button()
        Me.pnlTextViewOuter1 = New System.Windows.Forms.Panel()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.pnlNotes = New System.Windows.Forms.Panel()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.pnlSongList = New System.Windows.Forms.Panel()
        Me.txtZoom = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lvwSongs = New System.Windows.Forms.ListView()
        Me.Column1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnuSongList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuSongListAddToCue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSongListEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSongListSelectProjectorDisplayTemplates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSongListSelectTransitions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuShowTitleAuthorCopyrightOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.cmdClearTransitions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdClearToBlackTransitions = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdClearToBackgroundTransitions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdShowLogoTransitions = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdLogoOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsFeedToggle = New System.Windows.Forms.ToolStrip()
        Me.tsButtonFeedToggle = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuFeed1On = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFeed2On = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFeed3On = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFeed4On = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFeed5On = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFeedOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdFadeToBlack = New System.Windows.Forms.Button()
        Me.cmdShowLogo = New System.Windows.Forms.Button()
        Me.mnuLogoRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LogoOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdFadeToBackground = New System.Windows.Forms.Button()
        Me.pnlTextViewOuter2 = New System.Windows.Forms.Panel()
        Me.VScrollBar2 = New System.Windows.Forms.VScrollBar()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmdRecorderSettings = New System.Windows.Forms.ToolStripButton()
        Me.cmdRecorderRecord = New System.Windows.Forms.ToolStripButton()
        Me.cmdRecorderSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdOpenRecordedAudioFolder = New System.Windows.Forms.ToolStripButton()
        Me.txtRecorderGoing = New System.Windows.Forms.ToolStripLabel()
        Me.lblCurrentTime = New System.Windows.Forms.ToolStripLabel()
        Me.lblTimeOnCurrent = New System.Windows.Forms.ToolStripLabel()
        Me.cmdAudioRecorderInputLevel = New System.Windows.Forms.ToolStripButton()
        Me.pbRecorderLevel = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblTimer = New System.Windows.Forms.ToolStripLabel()
        Me.cmdAlarmTimer = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAlarmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTimerPause = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTimerStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTimerReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTimerCountdownVideos = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblRecordingLength = New System.Windows.Forms.ToolStripLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdNewCue = New System.Windows.Forms.Button()
        Me.tabCueList = New System.Windows.Forms.TabControl()
        Me.pnlPlayOrder = New System.Windows.Forms.Panel()
        Me.cmdNextPlayOrder = New System.Windows.Forms.Button()
        Me.cmdPrevPlayOrder = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AxVideoCapX1Recorder = New AxVIDEOCAPXLib.AxVideoCapX()
        Me.TabProjView = New System.Windows.Forms.TabControl()
        Me.TabFeedView1 = New System.Windows.Forms.TabPage()
        Me.lblFeed1Alarm = New System.Windows.Forms.Label()
        Me.picPrimaryMonMiniView = New System.Windows.Forms.PictureBox()
        Me.picMiniProjView1 = New System.Windows.Forms.PictureBox()
        Me.picMiniProjView0 = New System.Windows.Forms.PictureBox()
        Me.TabFeedView2 = New System.Windows.Forms.TabPage()
        Me.lblFeed2Alarm = New System.Windows.Forms.Label()
        Me.picMiniProjView2 = New System.Windows.Forms.PictureBox()
        Me.TabFeedView3 = New System.Windows.Forms.TabPage()
        Me.lblFeed3Alarm = New System.Windows.Forms.Label()
        Me.picMiniProjView3 = New System.Windows.Forms.PictureBox()
        Me.TabFeedView4 = New System.Windows.Forms.TabPage()
        Me.lblFeed4Alarm = New System.Windows.Forms.Label()
        Me.picMiniProjView4 = New System.Windows.Forms.PictureBox()
        Me.TabFeedView5 = New System.Windows.Forms.TabPage()
        Me.lblFeed5Alarm = New System.Windows.Forms.Label()
        Me.picMiniProjView5 = New System.Windows.Forms.PictureBox()
        Me.TabMedia = New System.Windows.Forms.TabControl()
        Me.BiblePage = New System.Windows.Forms.TabPage()
        Me.pnlBibleLineLengthOuter = New System.Windows.Forms.Panel()
        Me.pnlBibleLineLengthInner = New System.Windows.Forms.Panel()
        Me.lblBible4 = New System.Windows.Forms.Label()
        Me.gbBibleCopyPaste = New System.Windows.Forms.GroupBox()
        Me.TabBibleCopyPaste = New System.Windows.Forms.TabControl()
        Me.TabPageBiblePrimaryLang = New System.Windows.Forms.TabPage()
        Me.txtBibleCopyPaste = New System.Windows.Forms.TextBox()
        Me.TabPageBibleSecondaryLang = New System.Windows.Forms.TabPage()
        Me.txtBibleCopyPasteAltLang = New System.Windows.Forms.TextBox()
        Me.cmdBibleCopyPasteClear = New System.Windows.Forms.Button()
        Me.cmdBibleCopyPasteClose = New System.Windows.Forms.Button()
        Me.cmdBibleCopyPasteSelect = New System.Windows.Forms.Button()
        Me.gbBibleSearchResults = New System.Windows.Forms.GroupBox()
        Me.cmdBibleSearchResultsClose = New System.Windows.Forms.Button()
        Me.lbBibleSearchResults = New System.Windows.Forms.ListBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboBibleVersionsSource = New System.Windows.Forms.ComboBox()
        Me.cmdBibleDisplayOptions = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdBibleAddToCue = New System.Windows.Forms.Button()
        Me.cmdBibleCopyPaste = New System.Windows.Forms.Button()
        Me.cmdBibleSelect = New System.Windows.Forms.Button()
        Me.cboToVerse = New System.Windows.Forms.ComboBox()
        Me.cboToChapter = New System.Windows.Forms.ComboBox()
        Me.cboFromVerse = New System.Windows.Forms.ComboBox()
        Me.cboFromChapter = New System.Windows.Forms.ComboBox()
        Me.lblBibleTo = New System.Windows.Forms.Label()
        Me.lblBibleFrom = New System.Windows.Forms.Label()
        Me.cboToBook = New System.Windows.Forms.ComboBox()
        Me.cboFromBook = New System.Windows.Forms.ComboBox()
        Me.cboBibleVersions = New System.Windows.Forms.ComboBox()
        Me.lblBible1 = New System.Windows.Forms.Label()
        Me.txtBibleReference = New System.Windows.Forms.TextBox()
        Me.SpontTextPage = New System.Windows.Forms.TabPage()
        Me.tsSpontaneousPreviousTexts = New System.Windows.Forms.ToolStrip()
        Me.cmdSpontaneousPreviousTexts = New System.Windows.Forms.ToolStripDropDownButton()
        Me.pnlSpontLineLengthOuter = New System.Windows.Forms.Panel()
        Me.pnlSpontLineLength = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdSpontClear = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblSpontaneous = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdSpontShowNow = New System.Windows.Forms.Button()
        Me.cmdSpontAddToCue = New System.Windows.Forms.Button()
        Me.tabSpontSongText = New System.Windows.Forms.TabControl()
        Me.SpontTabPagePrimary = New System.Windows.Forms.TabPage()
        Me.txtSpontTextPrimary = New System.Windows.Forms.TextBox()
        Me.SpontTabPageSecondary = New System.Windows.Forms.TabPage()
        Me.txtSpontTextSecondary = New System.Windows.Forms.TextBox()
        Me.AnnouncementPage = New System.Windows.Forms.TabPage()
        Me.cmdAnnouncementCancelEdit = New System.Windows.Forms.Button()
        Me.cmdAnnouncementEdit = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboAnnouncementRegion = New System.Windows.Forms.ComboBox()
        Me.gbAnnouncementTextBoxOptions = New System.Windows.Forms.GroupBox()
        Me.optAnnouncementBoxNone = New System.Windows.Forms.RadioButton()
        Me.optAnnouncementBoxFramed = New System.Windows.Forms.RadioButton()
        Me.optAnnouncementBoxPlain = New System.Windows.Forms.RadioButton()
        Me.optAnnouncementBoxShadowed = New System.Windows.Forms.RadioButton()
        Me.cmdAnnouncementClear = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtAnnouncementTitle = New System.Windows.Forms.TextBox()
        Me.pnlAnnouncementLineLengthOuter = New System.Windows.Forms.Panel()
        Me.pnlAnnouncementLineLengthIndicator = New System.Windows.Forms.Panel()
        Me.lblAnnouncement = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tsAnnouncementOptions = New System.Windows.Forms.ToolStrip()
        Me.cmdAnnouncementTextBoxOptions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAnnouncementSelectDisplayTemplates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnnouncementSelectTransitions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAnnouncementOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAnnouncementsHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdAnnouncementShowNow = New System.Windows.Forms.Button()
        Me.cmdAnnouncementAddToCue = New System.Windows.Forms.Button()
        Me.TabAnnouncements = New System.Windows.Forms.TabControl()
        Me.TabPageAnnouncementPrimaryLang = New System.Windows.Forms.TabPage()
        Me.txtAnnouncementPrimaryLanguage = New System.Windows.Forms.TextBox()
        Me.TabPageAnnouncementSecondaryLang = New System.Windows.Forms.TabPage()
        Me.txtAnnouncementSecondaryLanguage = New System.Windows.Forms.TextBox()
        Me.lblMeasure = New System.Windows.Forms.Label()
        Me.MessagePage = New System.Windows.Forms.TabPage()
        Me.chkMessageTranspBack = New System.Windows.Forms.CheckBox()
        Me.chkMessageShowIndef = New System.Windows.Forms.CheckBox()
        Me.cmdMessageStop = New System.Windows.Forms.Button()
        Me.gbMessageBanner = New System.Windows.Forms.GroupBox()
        Me.tsMessage = New System.Windows.Forms.ToolStrip()
        Me.tsMessagePrevious = New System.Windows.Forms.ToolStripDropDownButton()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.gbMessageFeeds = New System.Windows.Forms.GroupBox()
        Me.chkMessageFeed5 = New System.Windows.Forms.CheckBox()
        Me.chkMessageFeed4 = New System.Windows.Forms.CheckBox()
        Me.chkMessageFeed3 = New System.Windows.Forms.CheckBox()
        Me.chkMessageFeed2 = New System.Windows.Forms.CheckBox()
        Me.chkMessageFeed1 = New System.Windows.Forms.CheckBox()
        Me.cmdMessageDoneEdit = New System.Windows.Forms.Button()
        Me.cmdMessageCancelEdit = New System.Windows.Forms.Button()
        Me.gbMessageBannerLocation = New System.Windows.Forms.GroupBox()
        Me.optMessageBannerCenter = New System.Windows.Forms.RadioButton()
        Me.optMessageBannerBottom = New System.Windows.Forms.RadioButton()
        Me.optMessageBannerTop = New System.Windows.Forms.RadioButton()
        Me.gbMessageBoxLocation = New System.Windows.Forms.GroupBox()
        Me.optMessageBoxLowerRight = New System.Windows.Forms.RadioButton()
        Me.optMessageBoxLowerLeft = New System.Windows.Forms.RadioButton()
        Me.optMessageBoxUpperRight = New System.Windows.Forms.RadioButton()
        Me.optMessageBoxUpperLeft = New System.Windows.Forms.RadioButton()
        Me.cmdMessageShowNow = New System.Windows.Forms.Button()
        Me.cmdMessageAddToCue = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.udMessageDuration = New System.Windows.Forms.NumericUpDown()
        Me.picMessageTextColor = New System.Windows.Forms.PictureBox()
        Me.cmdTextColor = New System.Windows.Forms.Button()
        Me.picMessageBackColor = New System.Windows.Forms.PictureBox()
        Me.cmdMessageTBackColor = New System.Windows.Forms.Button()
        Me.lblMessageFont = New System.Windows.Forms.Label()
        Me.cmdMessageFont = New System.Windows.Forms.Button()
        Me.gbMessageType = New System.Windows.Forms.GroupBox()
        Me.chkMessageScroll = New System.Windows.Forms.CheckBox()
        Me.chkMessageFlash = New System.Windows.Forms.CheckBox()
        Me.optMessageBox = New System.Windows.Forms.RadioButton()
        Me.optMessageBanner = New System.Windows.Forms.RadioButton()
        Me.lblMessages = New System.Windows.Forms.Label()
        Me.VideoPage = New System.Windows.Forms.TabPage()
        Me.chkVideoLive = New System.Windows.Forms.CheckBox()
        Me.cmdVideoOptions = New System.Windows.Forms.Button()
        Me.lblLength = New System.Windows.Forms.Label()
        Me.lblVideoClipLengthMin = New System.Windows.Forms.Label()
        Me.cmdVideoInMaxPosition = New System.Windows.Forms.Button()
        Me.cmdVideoOutMaxPos = New System.Windows.Forms.Button()
        Me.lblVideoPositionMinutes = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkVideoPlayerLoop = New System.Windows.Forms.CheckBox()
        Me.cmdVideoPlayerAddToCue = New System.Windows.Forms.Button()
        Me.cmdVideoPlayerSelectClip = New System.Windows.Forms.Button()
        Me.gbVideoFeeds = New System.Windows.Forms.GroupBox()
        Me.chkVideoPlayerFeed5 = New System.Windows.Forms.CheckBox()
        Me.chkVideoPlayerFeed4 = New System.Windows.Forms.CheckBox()
        Me.chkVideoPlayerFeed3 = New System.Windows.Forms.CheckBox()
        Me.chkVideoPlayerFeed2 = New System.Windows.Forms.CheckBox()
        Me.chkVideoPlayerFeed1 = New System.Windows.Forms.CheckBox()
        Me.gbVideoInOutPoints = New System.Windows.Forms.GroupBox()
        Me.cmdVideoPlayerResetInOutPoints = New System.Windows.Forms.Button()
        Me.cmdVideoPlayerMarkEnd = New System.Windows.Forms.Button()
        Me.cmdVideoPlayerMarkBegin = New System.Windows.Forms.Button()
        Me.lblVideos = New System.Windows.Forms.Label()
        Me.chkVideoPlayerPreview = New System.Windows.Forms.CheckBox()
        Me.picVideoPlayerVolume = New System.Windows.Forms.PictureBox()
        Me.VScrollVideoPlayerVolume = New System.Windows.Forms.VScrollBar()
        Me.HscrollVideoPlayerPosition = New System.Windows.Forms.HScrollBar()
        Me.cmdVideoPlayerRewind = New System.Windows.Forms.Button()
        Me.cmdVideoPlayerPlay = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineVideoPlayerPositionOut = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineVideoPlayerPositionIn = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.AxVideoCapX1ForPictures = New AxVIDEOCAPXLib.AxVideoCapX()
        Me.AxVideoCapX2VideoPlayer = New AxVIDEOCAPXLib.AxVideoCapX()
        Me.AudioPage = New System.Windows.Forms.TabPage()
        Me.tsAudioOptions = New System.Windows.Forms.ToolStrip()
        Me.cmdAudioOptions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAudioLoopCurrentClip = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAudioLoopCurrentList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAudioShuffleList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAudioRemoveSelectedItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdAudioPlayerRewind = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdAudioResetInOut = New System.Windows.Forms.Button()
        Me.cmdAudioMarkEnding = New System.Windows.Forms.Button()
        Me.cmdAudioMarkBeginning = New System.Windows.Forms.Button()
        Me.cmdAudioInMaxPosition = New System.Windows.Forms.Button()
        Me.cmdAudioOutMaxPosition = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblAudioClipLength = New System.Windows.Forms.Label()
        Me.lblAudioPosition = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmdAudioClear = New System.Windows.Forms.Button()
        Me.picAudioPlayerVolume = New System.Windows.Forms.PictureBox()
        Me.VScrollAudioPlayerVolume = New System.Windows.Forms.VScrollBar()
        Me.lstAudioFiles = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.AudioListContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AudioListMenuSelectItems = New System.Windows.Forms.ToolStripMenuItem()
        Me.AudioListMenuRemoveSelectedItems = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.AudioListMenuLoopSelectedItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AudioListMenuLoopList = New System.Windows.Forms.ToolStripMenuItem()
        Me.AudioListMenuShuffleList = New System.Windows.Forms.ToolStripMenuItem()
        Me.HscrollAudioPlayerPosition = New System.Windows.Forms.HScrollBar()
        Me.cmdAudioAddToCueAsPlaylist = New System.Windows.Forms.Button()
        Me.cmdAudioSelect = New System.Windows.Forms.Button()
        Me.cmdAudioAddToCue = New System.Windows.Forms.Button()
        Me.cmdAudioPlayerPlay = New System.Windows.Forms.Button()
        Me.lblAudio = New System.Windows.Forms.Label()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineAudioPlayerPositionIn = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineAudioPlayerPositionOut = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.AxVideoCapX3AudioPlayer = New AxVIDEOCAPXLib.AxVideoCapX()
        Me.CDPage = New System.Windows.Forms.TabPage()
        Me.lblCDTotalTracks = New System.Windows.Forms.Label()
        Me.chkCDEnableCDPlayer = New System.Windows.Forms.CheckBox()
        Me.picCDVolume = New System.Windows.Forms.PictureBox()
        Me.vscCDVolume = New System.Windows.Forms.VScrollBar()
        Me.lblCDLength = New System.Windows.Forms.Label()
        Me.lblCDTrackLength = New System.Windows.Forms.Label()
        Me.lblCD2 = New System.Windows.Forms.Label()
        Me.lblCD1 = New System.Windows.Forms.Label()
        Me.txtCDInfo = New System.Windows.Forms.TextBox()
        Me.tsCDTools = New System.Windows.Forms.ToolStrip()
        Me.cmdCDTools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuCDLoopCurrentTrack = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCDLoopCD = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCDCreatePlaylist = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCDSelectCDDrive = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCDTrackAddToCue = New System.Windows.Forms.Button()
        Me.cmdCDNext = New System.Windows.Forms.Button()
        Me.cmdCDFF = New System.Windows.Forms.Button()
        Me.cmdCDRew = New System.Windows.Forms.Button()
        Me.cmdCDPrev = New System.Windows.Forms.Button()
        Me.cmdCDPlay = New System.Windows.Forms.Button()
        Me.lblCDs = New System.Windows.Forms.Label()
        Me.DVDPage = New System.Windows.Forms.TabPage()
        Me.gbDVDMustBeInDrive = New System.Windows.Forms.GroupBox()
        Me.cmdDVDHelp = New System.Windows.Forms.Button()
        Me.chkDVDDontShowMessage = New System.Windows.Forms.CheckBox()
        Me.lblDVDPlayerNotes = New System.Windows.Forms.Label()
        Me.cmdDVDMessageClose = New System.Windows.Forms.Button()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.cmdDVDTools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuDVDOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDVDHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.picDVDMute = New System.Windows.Forms.PictureBox()
        Me.cmdDVDMenu = New System.Windows.Forms.Button()
        Me.lblNoDVDNavButtons = New System.Windows.Forms.Label()
        Me.vscDVDVolume = New System.Windows.Forms.VScrollBar()
        Me.cmdDVDTitles = New System.Windows.Forms.Button()
        Me.cmdDVDSkipForward = New System.Windows.Forms.Button()
        Me.cmdDVDFF = New System.Windows.Forms.Button()
        Me.cmdDVDRew = New System.Windows.Forms.Button()
        Me.cmdDVDSkipBack = New System.Windows.Forms.Button()
        Me.chkDVDPreviewFullScreen = New System.Windows.Forms.CheckBox()
        Me.lblDVDPosition = New System.Windows.Forms.Label()
        Me.lblDVDClipLength = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdDVDReset = New System.Windows.Forms.Button()
        Me.cmdDVDMarkEnd = New System.Windows.Forms.Button()
        Me.cmdDVDMarkBegin = New System.Windows.Forms.Button()
        Me.cmdDVDAddClipToCue = New System.Windows.Forms.Button()
        Me.chkDVDPreview = New System.Windows.Forms.CheckBox()
        Me.gbDVDFeeds = New System.Windows.Forms.GroupBox()
        Me.optDVDFeed5 = New System.Windows.Forms.RadioButton()
        Me.optDVDFeed4 = New System.Windows.Forms.RadioButton()
        Me.optDVDFeed3 = New System.Windows.Forms.RadioButton()
        Me.optDVDFeed2 = New System.Windows.Forms.RadioButton()
        Me.optDVDFeed1 = New System.Windows.Forms.RadioButton()
        Me.cmdDVDLeft = New System.Windows.Forms.Button()
        Me.cmdDVDDown = New System.Windows.Forms.Button()
        Me.cmdDVDRight = New System.Windows.Forms.Button()
        Me.cmdDVDUp = New System.Windows.Forms.Button()
        Me.cmdDVDSelect = New System.Windows.Forms.Button()
        Me.cmdDVDPlay = New System.Windows.Forms.Button()
        Me.lblDVDs = New System.Windows.Forms.Label()
        Me.OtherPage = New System.Windows.Forms.TabPage()
        Me.cmdOtherDelete = New System.Windows.Forms.Button()
        Me.cmdOtherClose = New System.Windows.Forms.Button()
        Me.cmdOtherLaunch = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lstOtherRunning = New System.Windows.Forms.ListBox()
        Me.lstOtherConfigured = New System.Windows.Forms.ListBox()
        Me.cmdOtherCreateNew = New System.Windows.Forms.Button()
        Me.lblLaunchOther = New System.Windows.Forms.Label()
        Me.cmdOtherHelp = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker5 = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.mnuCueList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCueListImportSong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListImportSongSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCueListNewCue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListSaveCue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListSaveCueAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListOpenCue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCueListRemoveFromCue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCueListRenameItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListEditItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueCopyItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueItemPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCueListSelectTemplates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListSelectTransitions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListShowTitleAuthorCopyrightOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSetCueListAutorunTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCueListAddWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListAddPictures = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListAddPowerPoint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListAddOO = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListAddShowLogo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListAddClearAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListAddClearToBackground = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCueListAddMacro = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddAudioPlaypauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddVideoPlaypauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddDVDPlaypauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddCDPlaypauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.RapidSpellAsYouTypePrimary = New Keyoti.RapidSpell.RapidSpellAsYouType(Me.components)
        Me.RapidSpellAsYouTypeAlternate = New Keyoti.RapidSpell.RapidSpellAsYouType(Me.components)
        Me.mnuSongControllerTextBox = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSongControllerClearTextBoxes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlayOrder = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPlayOrderClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlayOrderResetToTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlSongAndCueButtons.SuspendLayout()
        Me.tsSongTools.SuspendLayout()
        Me.tsCueTools.SuspendLayout()
        Me.pnlTextViewOuter1.SuspendLayout()
        Me.pnlNotes.SuspendLayout()
        Me.pnlSongList.SuspendLayout()
        Me.mnuSongList.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.tsFeedToggle.SuspendLayout()
        Me.mnuLogoRightClick.SuspendLayout()
        Me.pnlTextViewOuter2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlPlayOrder.SuspendLayout()
        CType(Me.AxVideoCapX1Recorder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabProjView.SuspendLayout()
        Me.TabFeedView1.SuspendLayout()
        CType(Me.picPrimaryMonMiniView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMiniProjView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMiniProjView0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabFeedView2.SuspendLayout()
        CType(Me.picMiniProjView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabFeedView3.SuspendLayout()
        CType(Me.picMiniProjView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabFeedView4.SuspendLayout()
        CType(Me.picMiniProjView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabFeedView5.SuspendLayout()
        CType(Me.picMiniProjView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabMedia.SuspendLayout()
        Me.BiblePage.SuspendLayout()
        Me.pnlBibleLineLengthOuter.SuspendLayout()
        Me.gbBibleCopyPaste.SuspendLayout()
        Me.TabBibleCopyPaste.SuspendLayout()
        Me.TabPageBiblePrimaryLang.SuspendLayout()
        Me.TabPageBibleSecondaryLang.SuspendLayout()
        Me.gbBibleSearchResults.SuspendLayout()
        Me.SpontTextPage.SuspendLayout()
        Me.tsSpontaneousPreviousTexts.SuspendLayout()
        Me.pnlSpontLineLengthOuter.SuspendLayout()
        Me.tabSpontSongText.SuspendLayout()
        Me.SpontTabPagePrimary.SuspendLayout()
        Me.SpontTabPageSecondary.SuspendLayout()
        Me.AnnouncementPage.SuspendLayout()
        Me.gbAnnouncementTextBoxOptions.SuspendLayout()
        Me.pnlAnnouncementLineLengthOuter.SuspendLayout()
        Me.tsAnnouncementOptions.SuspendLayout()
        Me.TabAnnouncements.SuspendLayout()
        Me.TabPageAnnouncementPrimaryLang.SuspendLayout()
        Me.TabPageAnnouncementSecondaryLang.SuspendLayout()
        Me.MessagePage.SuspendLayout()
        Me.gbMessageBanner.SuspendLayout()
        Me.tsMessage.SuspendLayout()
        Me.gbMessageFeeds.SuspendLayout()
        Me.gbMessageBannerLocation.SuspendLayout()
        Me.gbMessageBoxLocation.SuspendLayout()
        CType(Me.udMessageDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMessageTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMessageBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbMessageType.SuspendLayout()
        Me.VideoPage.SuspendLayout()
        Me.gbVideoFeeds.SuspendLayout()
        Me.gbVideoInOutPoints.SuspendLayout()
        CType(Me.picVideoPlayerVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxVideoCapX1ForPictures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxVideoCapX2VideoPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AudioPage.SuspendLayout()
        Me.tsAudioOptions.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.picAudioPlayerVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AudioListContextMenuStrip.SuspendLayout()
        CType(Me.AxVideoCapX3AudioPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CDPage.SuspendLayout()
        CType(Me.picCDVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsCDTools.SuspendLayout()
        Me.DVDPage.SuspendLayout()
        Me.gbDVDMustBeInDrive.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        CType(Me.picDVDMute, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.gbDVDFeeds.SuspendLayout()
        Me.OtherPage.SuspendLayout()
        Me.mnuCueList.SuspendLayout()
        Me.mnuSongControllerTextBox.SuspendLayout()
        Me.mnuPlayOrder.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.ToolStripSeparator26, Me.ToolStripButtonTools, Me.ToolStripSeparator25, Me.mnuWirelessPresenterMode, Me.lblSongControllerTitle, Me.tsSepVidJockey, Me.cmdRestoreVJ, Me.tsSepctrl, Me.cmdShowOrAddToCue, Me.ToolStripSeparator3, Me.mnuHelp, Me.tsSepGetNow, Me.cmdGetNow})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1008, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewCue, Me.mnuOpenCue, Me.mnuSaveCue, Me.mnuSaveCueAs, Me.ToolStripSeparator2, Me.mnuBackupSongFile, Me.mnuRestoreSongFile, Me.ToolStripSeparator15, Me.mnuBackupDataFolder, Me.mnuBackupGraphicsFolder, Me.mnuRestoreDataFolder, Me.mnuRestoreGraphics, Me.ToolStripSeparator6, Me.mnuImportSongsFromAnotherPridaTiaSongFile, Me.ToolStripSeparator14, Me.mnuRelocate, Me.mnuResetPridaTiaFoldersToDefault, Me.mnuViewSharedLocations, Me.RelocateSeparator2, Me.mnuCompactrepairSongDatabaseFile})
        Me.mnuFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(38, 22)
        Me.mnuFile.Text = "File"
        '
        'mnuNewCue
        '
        Me.mnuNewCue.Name = "mnuNewCue"
        Me.mnuNewCue.Size = New System.Drawing.Size(364, 22)
        Me.mnuNewCue.Text = "New cue list..."
        '
        'mnuOpenCue
        '
        Me.mnuOpenCue.Name = "mnuOpenCue"
        Me.mnuOpenCue.Size = New System.Drawing.Size(364, 22)
        Me.mnuOpenCue.Text = "Open cue list..."
        '
        'mnuSaveCue
        '
        Me.mnuSaveCue.Name = "mnuSaveCue"
        Me.mnuSaveCue.Size = New System.Drawing.Size(364, 22)
        Me.mnuSaveCue.Text = "Save cue list..."
        '
        'mnuSaveCueAs
        '
        Me.mnuSaveCueAs.Name = "mnuSaveCueAs"
        Me.mnuSaveCueAs.Size = New System.Drawing.Size(364, 22)
        Me.mnuSaveCueAs.Text = "Save cue list as..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(361, 6)
        '
        'mnuBackupSongFile
        '
        Me.mnuBackupSongFile.Name = "mnuBackupSongFile"
        Me.mnuBackupSongFile.Size = New System.Drawing.Size(364, 22)
        Me.mnuBackupSongFile.Text = "Backup song database..."
        '
        'mnuRestoreSongFile
        '
        Me.mnuRestoreSongFile.Name = "mnuRestoreSongFile"
        Me.mnuRestoreSongFile.Size = New System.Drawing.Size(364, 22)
        Me.mnuRestoreSongFile.Text = "Restore song database..."
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(361, 6)
        '
        'mnuBackupDataFolder
        '
        Me.mnuBackupDataFolder.Name = "mnuBackupDataFolder"
        Me.mnuBackupDataFolder.Size = New System.Drawing.Size(364, 22)
        Me.mnuBackupDataFolder.Text = "Backup entire PridaTia data folder..."
        '
        'mnuBackupGraphicsFolder
        '
        Me.mnuBackupGraphicsFolder.Name = "mnuBackupGraphicsFolder"
        Me.mnuBackupGraphicsFolder.Size = New System.Drawing.Size(364, 22)
        Me.mnuBackupGraphicsFolder.Text = "Backup entire PridaTia graphics folder..."
        '
        'mnuRestoreDataFolder
        '
        Me.mnuRestoreDataFolder.Name = "mnuRestoreDataFolder"
        Me.mnuRestoreDataFolder.Size = New System.Drawing.Size(364, 22)
        Me.mnuRestoreDataFolder.Text = "Restore entire PridaTia data folder..."
        '
        'mnuRestoreGraphics
        '
        Me.mnuRestoreGraphics.Name = "mnuRestoreGraphics"
        Me.mnuRestoreGraphics.Size = New System.Drawing.Size(364, 22)
        Me.mnuRestoreGraphics.Text = "Restore entire PridaTia graphics folder..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(361, 6)
        '
        'mnuImportSongsFromAnotherPridaTiaSongFile
        '
        Me.mnuImportSongsFromAnotherPridaTiaSongFile.Name = "mnuImportSongsFromAnotherPridaTiaSongFile"
        Me.mnuImportSongsFromAnotherPridaTiaSongFile.Size = New System.Drawing.Size(364, 22)
        Me.mnuImportSongsFromAnotherPridaTiaSongFile.Text = "Import songs from another PridaTia song file..."
        Me.mnuImportSongsFromAnotherPridaTiaSongFile.Visible = False
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(361, 6)
        Me.ToolStripSeparator14.Visible = False
        '
        'mnuRelocate
        '
        Me.mnuRelocate.Name = "mnuRelocate"
        Me.mnuRelocate.Size = New System.Drawing.Size(364, 22)
        Me.mnuRelocate.Text = "Share data and graphics between multiple computers..."
        '
        'mnuResetPridaTiaFoldersToDefault
        '
        Me.mnuResetPridaTiaFoldersToDefault.Name = "mnuResetPridaTiaFoldersToDefault"
        Me.mnuResetPridaTiaFoldersToDefault.Size = New System.Drawing.Size(364, 22)
        Me.mnuResetPridaTiaFoldersToDefault.Text = "Turn off data and graphics sharing..."
        '
        'mnuViewSharedLocations
        '
        Me.mnuViewSharedLocations.Name = "mnuViewSharedLocations"
        Me.mnuViewSharedLocations.Size = New System.Drawing.Size(364, 22)
        Me.mnuViewSharedLocations.Text = "View data and graphics folder locations..."
        '
        'RelocateSeparator2
        '
        Me.RelocateSeparator2.Name = "RelocateSeparator2"
        Me.RelocateSeparator2.Size = New System.Drawing.Size(361, 6)
        '
        'mnuCompactrepairSongDatabaseFile
        '
        Me.mnuCompactrepairSongDatabaseFile.Name = "mnuCompactrepairSongDatabaseFile"
        Me.mnuCompactrepairSongDatabaseFile.Size = New System.Drawing.Size(364, 22)
        Me.mnuCompactrepairSongDatabaseFile.Text = "Compact/repair song database file..."
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonTools
        '
        Me.ToolStripButtonTools.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButtonTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSongBrowser, Me.ToolStripSeparator5, Me.mnuImportGraphics, Me.mnuEditProjectorDisplayTemplates, Me.ToolStripSeparator4, Me.SongDatabaseStatsToolStripMenuItem, Me.ToolStripSeparator9, Me.mnuPackSuitcase, Me.mnuUnpackSuitcase, Me.ToolStripSeparator24, Me.mnuOptions, Me.ResetAllSecondaryWindowPositionsToolStripMenuItem, Me.mnuResetAllOptions, Me.ToolStripSeparator38, Me.mnuFeedStatusDisplay, Me.ToolStripSeparator12, Me.mnuSetWindowsWallpaperToProjectedImage})
        Me.ToolStripButtonTools.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonTools.Name = "ToolStripButtonTools"
        Me.ToolStripButtonTools.Size = New System.Drawing.Size(49, 22)
        Me.ToolStripButtonTools.Text = "Tools"
        '
        'mnuSongBrowser
        '
        Me.mnuSongBrowser.Name = "mnuSongBrowser"
        Me.mnuSongBrowser.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSongBrowser.Size = New System.Drawing.Size(308, 22)
        Me.mnuSongBrowser.Text = "Search/browse songs..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(305, 6)
        '
        'mnuImportGraphics
        '
        Me.mnuImportGraphics.Name = "mnuImportGraphics"
        Me.mnuImportGraphics.Size = New System.Drawing.Size(308, 22)
        Me.mnuImportGraphics.Text = "Import background graphics..."
        '
        'mnuEditProjectorDisplayTemplates
        '
        Me.mnuEditProjectorDisplayTemplates.Name = "mnuEditProjectorDisplayTemplates"
        Me.mnuEditProjectorDisplayTemplates.Size = New System.Drawing.Size(308, 22)
        Me.mnuEditProjectorDisplayTemplates.Text = "Edit projector display templates..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(305, 6)
        '
        'SongDatabaseStatsToolStripMenuItem
        '
        Me.SongDatabaseStatsToolStripMenuItem.Name = "SongDatabaseStatsToolStripMenuItem"
        Me.SongDatabaseStatsToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.SongDatabaseStatsToolStripMenuItem.Text = "Song database stats..."
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(305, 6)
        '
        'mnuPackSuitcase
        '
        Me.mnuPackSuitcase.Name = "mnuPackSuitcase"
        Me.mnuPackSuitcase.Size = New System.Drawing.Size(308, 22)
        Me.mnuPackSuitcase.Text = "Pack a suitcase for current cue list..."
        '
        'mnuUnpackSuitcase
        '
        Me.mnuUnpackSuitcase.Name = "mnuUnpackSuitcase"
        Me.mnuUnpackSuitcase.Size = New System.Drawing.Size(308, 22)
        Me.mnuUnpackSuitcase.Text = "Unpack a suitcase..."
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(305, 6)
        '
        'mnuOptions
        '
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(308, 22)
        Me.mnuOptions.Text = "Options..."
        '
        'ResetAllSecondaryWindowPositionsToolStripMenuItem
        '
        Me.ResetAllSecondaryWindowPositionsToolStripMenuItem.Name = "ResetAllSecondaryWindowPositionsToolStripMenuItem"
        Me.ResetAllSecondaryWindowPositionsToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.ResetAllSecondaryWindowPositionsToolStripMenuItem.Text = "Reset all secondary window positions..."
        '
        'mnuResetAllOptions
        '
        Me.mnuResetAllOptions.Name = "mnuResetAllOptions"
        Me.mnuResetAllOptions.Size = New System.Drawing.Size(308, 22)
        Me.mnuResetAllOptions.Text = "Reset all options to default..."
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(305, 6)
        '
        'mnuFeedStatusDisplay
        '
        Me.mnuFeedStatusDisplay.Name = "mnuFeedStatusDisplay"
        Me.mnuFeedStatusDisplay.Size = New System.Drawing.Size(308, 22)
        Me.mnuFeedStatusDisplay.Text = "Feed status display..."
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(305, 6)
        '
        'mnuSetWindowsWallpaperToProjectedImage
        '
        Me.mnuSetWindowsWallpaperToProjectedImage.Name = "mnuSetWindowsWallpaperToProjectedImage"
        Me.mnuSetWindowsWallpaperToProjectedImage.Size = New System.Drawing.Size(308, 22)
        Me.mnuSetWindowsWallpaperToProjectedImage.Text = "Set Windows wallpaper to projected image..."
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(6, 25)
        '
        'mnuWirelessPresenterMode
        '
        Me.mnuWirelessPresenterMode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuWirelessPresenterMode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuVJMode, Me.VJModeSeparator, Me.WirelessPresenterModeToolStripMenuItem, Me.CueListAutoRunSeparator2, Me.mnuControlAutoRunCueList, Me.MacrosSeparator2, Me.mnuMacros, Me.NetworkRemoteSeparator1, Me.mnuNetworkRemoteControl, Me.mnuSerialDivider, Me.mnuSerialPortProjectorControl})
        Me.mnuWirelessPresenterMode.Image = CType(resources.GetObject("mnuWirelessPresenterMode.Image"), System.Drawing.Image)
        Me.mnuWirelessPresenterMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuWirelessPresenterMode.Name = "mnuWirelessPresenterMode"
        Me.mnuWirelessPresenterMode.Size = New System.Drawing.Size(60, 22)
        Me.mnuWirelessPresenterMode.Text = "Control"
        '
        'mnuVJMode
        '
        Me.mnuVJMode.Name = "mnuVJMode"
        '
        'InitializeComponentPart2
        '
        Me.InitializeComponentPart2()
        '
        'InitializeComponentPart3
        '
        Me.InitializeComponentPart3()
        '
        'InitializeComponentPart4
        '
        Me.InitializeComponentPart4()
        '
        'InitializeComponentPart5
        '
        Me.InitializeComponentPart5()
        '
        'InitializeComponentPart6
        '
        Me.InitializeComponentPart6()
        '
        'InitializeComponentPart7
        '
        Me.InitializeComponentPart7()
    End Sub


End Class
