Imports AxVIDEOCAPXLib
Imports AxMSVidCtlLib

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabBibleCopyPaste As System.Windows.Forms.TabControl
    Friend WithEvents TabPageBiblePrimaryLang As System.Windows.Forms.TabPage
    Friend WithEvents txtBibleCopyPaste As System.Windows.Forms.TextBox
    Friend WithEvents TabPageBibleSecondaryLang As System.Windows.Forms.TabPage
    Friend WithEvents txtBibleCopyPasteAltLang As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFeedOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdRecorderSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents pbRecorderLevel As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents cmdAudioRecorderInputLevel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdOpenRecordedAudioFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtRecorderGoing As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdBibleCopyPaste As System.Windows.Forms.Button
    Friend WithEvents cmdBibleSelect As System.Windows.Forms.Button
    Friend WithEvents cboToVerse As System.Windows.Forms.ComboBox
    Friend WithEvents cboToChapter As System.Windows.Forms.ComboBox
    Friend WithEvents cboFromVerse As System.Windows.Forms.ComboBox
    Friend WithEvents cboFromChapter As System.Windows.Forms.ComboBox
    Friend WithEvents lblBibleTo As System.Windows.Forms.Label
    Friend WithEvents lblBibleFrom As System.Windows.Forms.Label
    Friend WithEvents cboToBook As System.Windows.Forms.ComboBox
    Friend WithEvents cboFromBook As System.Windows.Forms.ComboBox
    Friend WithEvents cboBibleVersions As System.Windows.Forms.ComboBox
    Friend WithEvents lblBible4 As System.Windows.Forms.Label
    Friend WithEvents lblBible1 As System.Windows.Forms.Label
    Friend WithEvents txtBibleReference As System.Windows.Forms.TextBox
    Friend WithEvents mnuCueListSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCueListRemoveFromCue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabSpontSongText As System.Windows.Forms.TabControl
    Friend WithEvents SpontTabPagePrimary As System.Windows.Forms.TabPage
    Friend WithEvents SpontTabPageSecondary As System.Windows.Forms.TabPage
    Friend WithEvents cmdSpontShowNow As System.Windows.Forms.Button
    Friend WithEvents cmdSpontAddToCue As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSpontaneous As System.Windows.Forms.Label
    Friend WithEvents txtSpontTextPrimary As System.Windows.Forms.TextBox
    Friend WithEvents txtSpontTextSecondary As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdSpontClear As System.Windows.Forms.Button
    Friend WithEvents lblAnnouncement As System.Windows.Forms.Label
    Friend WithEvents lblMessages As System.Windows.Forms.Label
    Friend WithEvents lblAudio As System.Windows.Forms.Label
    Friend WithEvents lblCDs As System.Windows.Forms.Label
    Friend WithEvents lblDVDs As System.Windows.Forms.Label
    Friend WithEvents cmdShowOrAddToCue As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdShowWeb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdShowPictures As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdShowPowerPoint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdShowOOImpress As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSepVidJockey As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSepGetNow As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRelocate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResetPridaTiaFoldersToDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuBackupDataFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBackupGraphicsFolder As System.Windows.Forms.ToolStripMenuItem
End Class
