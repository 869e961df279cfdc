' Declares fields and constants for part of the main window class: menu and control fields,
' tab-page references, six projector feed slots, playback and timer bookkeeping, and a native call
' into the Desktop Window Manager. Because the class is partial, these fields are shared with
' every other part of frmMain. This part only declares them and assigns no values. Option Compare
' Text makes string comparisons written in this file ignore case.
Option Compare Text

Imports ZenvoNia.modGeneral
Imports ZenvoNia.modLayout
Imports ZenvoNia.modTransitionsAndDrawing
Imports System.Threading
Imports ZenvoNia.modOnlineHelp
Imports ZenvoNia.modMacros
Imports ZenvoNia.modSpellCheck
Imports ZenvoNia.modOptions
Imports ZenvoNia.modCDROM
Imports ZenvoNia.modAudio
Imports ZenvoNia.modDVDPlayer
Imports ZenvoNia.modAnnouncements
Imports Microsoft.Win32
Imports ZenvoNia.modNetwork
Imports ZenvoNia.modVideos
Imports System.ComponentModel
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container used by the designer pattern for non-visual components. It stays Nothing until
    ''' other code assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these fields, and assigning a new
    ''' object to a field moves the attached handlers to that object.
    ''' </summary>
    Friend WithEvents mnuTrialAsPowerEdition As ToolStripMenuItem
    Friend WithEvents mnuTrialAsLiteEdition As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator25 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents tsSepctrl As ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents mnuSetWindowsWallpaperToProjectedImage As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents mnuAnnouncementsHelp As ToolStripMenuItem
    Friend WithEvents mnuSerialDivider As ToolStripSeparator
    Friend WithEvents mnuSerialPortProjectorControl As ToolStripMenuItem
    Friend WithEvents pnlBibleLineLengthOuter As Panel
    Friend WithEvents pnlBibleLineLengthInner As Panel
    Friend WithEvents chkCDEnableCDPlayer As CheckBox
    Friend WithEvents lblCDTotalTracks As Label
    Friend WithEvents ToolStrip4 As ToolStrip
    Friend WithEvents cmdDVDTools As ToolStripDropDownButton
    Friend WithEvents mnuDVDOptions As ToolStripMenuItem
    Friend WithEvents mnuDVDHelp As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator
    Friend WithEvents mnuViewSharedLocations As ToolStripMenuItem
    Friend WithEvents mnuNewCue As ToolStripMenuItem
    Friend WithEvents mnuCueListNewCue As ToolStripMenuItem

    Private CueListCurrTabPage As TabPage
    Private CueListSourceTabPage As TabPage
    Private MediaSourceTabPage As TabPage
    Private MediaCurrTabPage As TabPage
    ''' <summary>
    ''' These are the standard Windows wave format tags: 85 (hex 55) identifies MPEG Layer-3 audio
    ''' and 1 identifies uncompressed PCM.
    ''' </summary>
    Private Const WAVE_FORMAT_MPEGLAYER3 As Integer = 85
    Private Const WAVE_FORMAT_PCM As Integer = 1
    ''' <summary>
    ''' These are the argument values for DwmEnableComposition: 0 turns desktop composition off and
    ''' 1 turns it back on.
    ''' </summary>
    Private Const DWM_EC_DISABLECOMPOSITION As Long = 0L
    Private Const DWM_EC_ENABLECOMPOSITION As Long = 1L
    ''' <summary>
    ''' These are six separately named projector slots, not an array, so code that needs a
    ''' particular feed must pick the right field by name.
    ''' </summary>
    Friend Feed0 As clsProjector
    Friend Feed1 As clsProjector
    Friend Feed2 As clsProjector
    Friend Feed3 As clsProjector
    Friend feed4 As clsProjector
    Friend feed5 As clsProjector
    Private FeedIndex As Integer
    Private CurrentItemStartTime As Date
    Friend WirelessPresenterForm As frmWirelessPresenter
    Friend CurrentAnnouncement As clsAnnouncement
    Friend SoundRecorderPaused As Boolean
    Friend SoundRecorderRecording As Boolean
    Friend AudioPlayerPlayState As String
    Friend AudioClipLength As Integer
    Friend AudioInPoint As Integer
    Friend AudioOutPoint As Integer
    Friend VideoPlayerPlayState As String
    Private VideoPlayerCLip As String
    Private NeedToSyncVideoPlayer As Boolean
    Private VideoClipLength As Integer
    Private NewVideoClipSelected As Boolean
    Private CueListItemBeingEdited As clsCueItem
    Friend DVDPreviewTop As Integer
    Friend DVDPreviewLeft As Integer
    Friend DVDPreviewWidth As Integer
    Friend DVDPreviewHeight As Integer
    Private SoundRecorderLastStartTime As Date
    Private TimeDiff As Integer
    ''' <summary>
    ''' This field holds a running total of seconds, kept alongside the start and pause timestamps
    ''' declared around it.
    ''' </summary>
    Private TimerRunningSeconds As Long
    Private TimerStartedAt As Date
    Private TempTimeSpan As TimeSpan
    Private TimerPausedAt As Date
    Friend PreviousWindowState As FormWindowState
    Friend frmAutorunOverlay As frmAutorunAndMacroOverlay
    Private TimerOnScreenFeeds As String()
    Private TimerOnScreenTempFeed As clsProjector
    ''' <summary>
    ''' Declared As Object, so any member access or comparison on it is resolved late, at run time.
    ''' </summary>
    Private TimerOnScreenPrevHHMMSS As Object
    Private LAud As Integer
    Private RAud As Integer
    Private AudResponse As Integer
    Private InternalPrimMonitorModeAdvanced As Boolean
    Private InternalPrimMonitorModeBackedUp As Boolean
    Private InternalPrimMonitorModeEscapeKeyPressed As Boolean
    Private InternalVideoPlayerClipLoaded As Boolean
    Private InternalAudioPlayerClipLoaded As Boolean

    ''' <summary>
    ''' Calls DwmEnableComposition in dwmapi.dll. The Integer it returns is an HRESULT, where zero
    ''' means success and negative values mean failure.
    ''' </summary>
    Private Declare Function DwmEnableComposition Lib "dwmapi" (ByVal uCompositionAction As Integer) As Integer
End Class
