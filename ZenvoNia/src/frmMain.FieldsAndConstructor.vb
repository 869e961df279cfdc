Imports System.ComponentModel
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'This list holds the images for the projector feed buttons in their different states
    Friend ilFeedStatus As New List(Of Image)
    ''' <summary>
    ''' -1 is never a valid list index, so it marks that nothing has been selected yet.
    ''' </summary>
    Dim LastSelected As Integer = -1          'This is to keep track of which items are selected in order to allow
    'multiple selections with the control key, etc.
    Dim CDMuted As Boolean = False
    Dim DVDMuted As Boolean = False
    Dim AudioPlayerMuted As Boolean = False
    Dim VideoPlayerMuted As Boolean = False
    Dim TotalFeedsInUse As Short = 0
    Dim LaunchOthersRunning As New List(Of clsProcess)
    Dim AllowPreview As Boolean = True
    Dim NeedSongPreview As Boolean = False
    Dim CLIndex As New List(Of Integer)
    Dim DoingCueListTabPageDragDrop As Boolean = False
    Dim CueListTabClickHolding As Boolean = False
    Dim NewSongSelected As Boolean = False

    ''' <summary>
    ''' -1 marks that no song is selected, since it can never be a valid list index.
    ''' </summary>
    Friend CurrentSelectedSongIndex As Integer = -1
    Friend ClockRefreshIndex As Integer = 0
    Friend CurrentFeedClockTime As String = ""
    Private TempFeedClockTime As String = ""

    Friend SongList As New List(Of clsSong)
    Friend CueControllers As New List(Of clsCueController)
    Friend CueAutorunControllers As New List(Of clsCueListAutorun)
    Private CueListIndex As Integer = 0

    '^^^these CueList indexes refer to the index of the CUELISTS collection - it lets us know which CueController is
    'associated with which CueList.
    Friend ActiveCueListIndex As Integer = 0
    Private CueListNameIndex As Integer = 1  'this is used to increment the CueListName variable in order to differentiate
    'newly created CueList variables from one another.

    Friend CurrentSelectedItems As New List(Of clsWHItem)
    Friend SongControllers As New List(Of clsSongController)

    Friend OpNotes As New List(Of clsNotes)
    Friend PlayOrders As New List(Of clsPlayOrder)
    Friend FeedList As New List(Of clsProjector)
    Friend ClockFeedList As New List(Of clsProjector)
    ''' <summary>
    ''' These six forms are created with every frmMain, during construction and before
    ''' InitializeComponent. They exist whether or not their feed is ever used.
    ''' </summary>
    Friend VideoFormForFeed0 As New frmVideo
    Friend VideoFormForFeed1 As New frmVideo
    Friend VideoFormForFeed2 As New frmVideo
    Friend VideoFormForFeed3 As New frmVideo
    Friend VideoFormForFeed4 As New frmVideo
    Friend VideoFormForFeed5 As New frmVideo
    Friend Feed0Initialized As Boolean = False
    Friend Feed1Initialized As Boolean = False
    Friend Feed2Initialized As Boolean = False
    Friend Feed3Initialized As Boolean = False
    Friend Feed4Initialized As Boolean = False
    Friend Feed5Initialized As Boolean = False
    Friend BiblePDTS As New List(Of String)
    Friend MySongView As New frmSongView
    Private PreviewMousex As Integer = 0
    Private PreviewMousey As Integer = 0
    Friend ShowingPRJEditForm As Boolean = False
    Private TimeOnCurrentItemAdvance As Boolean = False
    Friend SettingOptions As Boolean = False
    Friend BibleData As New clsBibleData


    ''' <summary>
    ''' VB array bounds are upper indexes, so Books(80) holds 81 entries, indexed 0 to 80.
    ''' </summary>
    Friend Books(80) As String
    ''' <summary>
    ''' ChapterVerses(80, 200) is 81 x 201 = 16,281 cells. Indexes above 80 or 200 throw
    ''' IndexOutOfRangeException.
    ''' </summary>
    Friend BookChapters(80), ChapterVerses(80, 200) As UShort
    Private CurrentBibleSearchResults As New List(Of clsBibleVerse)
    Private DoingFromToBook As Boolean = False
    Private AutoBackupsDisabledThisSession As Boolean = False
    Friend AudioPlayerClip As String = ""
    Friend AudioPlayerLoopClip As Boolean = False
    Friend AudioPlayerLoopList As Boolean = False
    Friend LastAudioPlayerPosition As Integer = 0
    Friend AudioPlayerStuckIndex As Integer = 0
    Friend AudioPlayList As New List(Of clsAudioClip)
    Private DoingDragFromlstAudioFiles As Boolean = False
    Friend VideoInPoint As Integer = 0
    Friend VideoOutPoint As Integer = -1
    Friend VideoClipFilename As String = ""
    Friend TempVideoClipFilename As String = ""
    Friend CueItemCopyPaste As String = ""
    Private MessageTextBoxSingleLineHeight As Integer = 20
    Private MessageTextBoxMultiLineHeight As Integer = 57
    Private MessageIndex As Integer = 1            'which message is now displayed.
    Friend PrimaryMonitorFeedAdded As Boolean = False 'this is used to keep track of whether the primary monitor has
    'been added as a feed via tlbrMain.  When the main form gets moved to the secondary monitor it is then
    'ok to add the ability of Feed 0.
    Friend CDLoopTrack As Boolean = False
    Friend CDLoopCD As Boolean = False
    Friend CDPlayState As String = "Stopped"
    Private CDStopAtEndOfTrack = True
    Private CDIn As Boolean = False
    Friend CDNumberOfTracks As Integer = 0
    Friend CDCurrentTrack As Integer = 0
    Friend CDCurrentMinutesIntoTrack As Integer = 0
    Friend CDCurrentSecondsIntoTrack As Integer = 0
    Friend CDFastForwardSpeed As Integer = 10
    Private SoundRecorderAccumulatedBuffer As Integer = 0
    ''' <summary>
    ''' Field initializers run after MyBase.New and before InitializeComponent, so these helpers are
    ''' called before any control on this form exists. The strings split on "*" into five entries
    ''' each.
    ''' </summary>
    Private AnnouncementPDTs As List(Of String) = ProjDisplayTemplateOrTransitionStringToList("Default*Default*Default*Default*Default", "*")
    Private AnnouncementUseDefaultList As List(Of String) = ProjDisplayTemplateOrTransitionStringToList("True*True*True*True*True", "*")
    ''' <summary>
    ''' Also runs during construction, before InitializeComponent, so it must not read any of this
    ''' form's controls.
    ''' </summary>
    Private AnnouncementTransitions As List(Of clsTransition) = GetAnnouncementDefaultTransitions()
    Friend AnnouncementTextBoxStyle As String = "None"
    Friend AnnouncementDisplayRegion As String = "Whole screen"
    Private AlarmRang As Boolean = False
    Private AlarmDismissed As Boolean = False
    Private TimerTimeSpan As New TimeSpan()
    Private TimerRunning As Boolean = False
    Private TimerPaused As Boolean = False
    Private NeedSpellCheckPri As Boolean = False
    Private NeedSpellCheckAlt As Boolean = False
    Friend VideoPlayerCurrentClipFilename As String = ""

    Private DontSelectAllIntxtZoom As Boolean = False '<-- see note in txtZoom.GotFocus for explanation of this
    Private txtZoomGotFocus As Boolean = False        '<-- see note in txtZoom.GotFocus for explanation of this
    Friend TempPreviewEverythingMode As Boolean = False
    Private SuppressAudioClearPrompt As Boolean = False
    Private TimerOnScreenHHMMSS As String = ""
    Private TimerOnScreenSkipCount As Integer = 0
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The field initializers above run between MyBase.New and InitializeComponent.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose still runs if disposing the components throws.
        Try
            If disposing Then
                ' The components container can be Nothing, so it is checked before Dispose is
                ' called.
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

#End Region

End Class
