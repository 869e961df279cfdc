' Shared application state and helper routines, with module-level fields that are initialized
' once, top to bottom in declaration order, on first use of the module. The TestLog fields
' interleaved among them call WriteTestLogEntry only to write progress markers during that
' initialization, so Log has to be created before the first of them. Folder paths and the Windows
' version check are computed once at that point and reused. The helpers build feed lists from
' checkboxes, fade the per-feed video windows, fetch toolbar images and icons, strip delimiter
' characters, and size windows on first run. Option Compare Text makes every = string comparison
' here case-insensitive.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports ZenvoNia.modPublicFunctionsAndSubs
Imports ZenvoNia.modCustomCode
Imports ZenvoNia.modForm
Imports ZenvoNia.modO365
Imports ZenvoNia.modBibdlg
Imports ZenvoNia.modLiveVideoFunctionality
Imports ZenvoNia.modInventory
Imports ZenvoNia.modChecksum


Partial Module modPublicFunctionsAndSubs


#Region "Global Variables/Declares"

    Public LightEdition As Boolean = False
    Public IsDemo As Boolean = True
    Public DemoLength As Integer = 30
    Private SongControllerFontSize As Integer = 0

    Friend SongTools As New clsSongTools

    ''' <summary>
    ''' marks alt text separator
    ''' </summary>
    ''' <remarks></remarks>
    Friend AltTextMarker As String = "*Begin Alternate Language Text*"

    Friend PPTFeedNeedsReenabled As Boolean

    ''' <summary>
    ''' WithEvents lets handlers elsewhere that use Handles prPPT receive this Process's events; the
    ''' instance is created once, during module initialization.
    ''' </summary>
    Friend WithEvents prPPT As New Process
    Friend PowerPointFeedDisableNumber As Short = -1
    Friend PowerPointFeedDisabled As Boolean = False

    ''' <summary>
    ''' The getter runs once, when the module initializes, and before Log is created on the next
    ''' lines, so it cannot rely on logging.
    ''' </summary>
    Friend ReadOnly Property GetLogFolder As String = MyGetLogFolder()

    Friend Log As New clsLog
    ''' <summary>
    ''' Initializers run in declaration order, so this entry is written after Log exists;
    ''' WriteTestLogEntry always returns "", so these fields only mark progress through
    ''' initialization.
    ''' </summary>
    Dim TestLog1 As String = WriteTestLogEntry("Enter code module declares")
    Friend CommonDocsFolderNumber As Integer = 46
    Friend DesktopFolderNumber As Integer = 0 'the vb6 constants
    Dim TestLog2 As String = WriteTestLogEntry("Finished Environment.SpecialFolder.xxx usage")

    ''' <summary>
    ''' Unlike the ReadOnly properties next to them, the folder values stored as plain fields can be
    ''' reassigned later; every getter here runs exactly once, in the order written.
    ''' </summary>
    Friend GetSharedDocFolder As String = MyGetSharedDocFolder()
    Friend ReadOnly Property GetMyDocumentsFolder As String = MyGetMyDocumentsFolder()
    Friend ReadOnly Property GetAppDataFolder As String = MyGetAppDataFolder()
    Friend ReadOnly Property GetDesktopFolder As String = MyGetDesktopFolder()

    Friend GetMyMusicFolder As String = MyGetMyMusicFolder()
    Friend ReadOnly Property GetMyPicturesFolder As String = MyGetMyPicturesFolder()
    Friend ReadOnly Property GetMyVideosFolder As String = MyGetMyVideosFolder()
    Friend GetNetworkFolder As String = MyGetNetworkFolder()
    Friend GetPublicMusicFolder As String = MyGetPublicMusicFolder()
    Friend GetPublicPicturesFolder As String = MyGetPublicPicturesFolder()
    Friend GetPublicVideosFolder As String = MyGetPublicVideosFolder()


    ''' <summary>
    ''' Evaluated once at initialization; the result is never re-checked afterwards.
    ''' </summary>
    Friend ReadOnly Property WindowsVersionIsAtLeastVista As Boolean = MyWindowsVersionIsAtLeastVista()
    Dim TestLog3 As String = WriteTestLogEntry("Finished other SpecialFolder assignments")

    Friend UsingVLCForDVD As Boolean = False

    ''' <summary>
    ''' Place to save open prj file path for creating new version in ie mode
    ''' </summary>
    ''' <remarks></remarks>
    Friend VJPRJFilename As String = ""
    Friend VJModeEnabled As Boolean = False
    Friend AutorunInProgress As Boolean = False
    Friend AutorunOrMacroInPrimaryMonitor As Boolean = False
    Friend NetworkRemoteSlaveInPrimaryMonitor As Boolean = False
    Friend MacroPlaybackInProgress As Boolean = False
    Friend ShowingNoFeedsSelectedPrompt As Boolean = False
    Friend AllowNoFeedsSelectedPrompt As Boolean = True
    Friend AppTitle As String = ""

    Friend RegisteredState As String = "Demo"
    ''' <summary>
    ''' will be -1 if RegisteredState = "Full version", 0 if last day of evalulation, 1 if 1 day left, etc.
    ''' </summary>
    ''' <remarks></remarks>
    Friend RegisteredDaysLeft As String = "-1"

    ''' <summary>
    ''' These Consts have no As clause, so they take the Integer type of their literals; unbuilt is
    ''' -1, below stop at 0.
    ''' </summary>
    Friend Const STATE_UNBUILT = -1
    Friend Const STATE_STOP = 0
    Friend Const STATE_PAUSE = 1
    Friend Const STATE_PLAY = 2

    Friend DVDResumeTime As String = ""
    Friend DVDRestartFromBeginning As Boolean = False
    Friend DVDPlayRate As Short = 1
    Friend DVDResumeTitle As Short
    Friend DVDPlayerFeedNumber As Short = 1
    Friend DVDPlayState As String = "Stopped"
    Friend DVDPreview As Boolean = False
    Friend DVDCurrentFeedName As String = ""
    Friend DVDInPoint As String
    Friend DVDInTitle As Integer
    Friend DVDOutPoint As String
    Friend DVDOutTitle As Integer

    Friend VLCProcess As New clsProcess

#Region "Code Taken From modKeys"
    Dim TestLog4 As String = WriteTestLogEntry("Enter code module GetActiveWindow and related declares")




    ''' <summary>
    ''' Standard Windows virtual-key codes, for example VK_RETURN &amp;HD is 13 and VK_F1 &amp;H70
    ''' is 112.
    ''' </summary>
    Private Const VK_BACK As Integer = &H8
    Private Const VK_CAPITAL As Integer = &H14
    Private Const VK_CLEAR As Integer = &HC
    Private Const VK_CONTROL As Integer = &H11
    Private Const VK_DELETE As Integer = &H2E
    Private Const VK_DOWN As Integer = &H28
    Private Const VK_END As Integer = &H23
    Private Const VK_ESCAPE As Integer = &H1B
    Private Const VK_F1 As Integer = &H70
    Private Const VK_F10 As Integer = &H79
    Private Const VK_F11 As Integer = &H7A
    Private Const VK_F12 As Integer = &H7B
    Private Const VK_F2 As Integer = &H71
    Private Const VK_F3 As Integer = &H72
    Private Const VK_F4 As Integer = &H73
    Private Const VK_F5 As Integer = &H74
    Private Const VK_F6 As Integer = &H75
    Private Const VK_F7 As Integer = &H76
    Private Const VK_F8 As Integer = &H77
    Private Const VK_F9 As Integer = &H78
    Private Const VK_HOME As Integer = &H24
    Private Const VK_INSERT As Integer = &H2D
    Private Const VK_MENU As Integer = &H12
    Private Const VK_MULTIPLY As Integer = &H6A
    Private Const VK_RETURN As Integer = &HD
    Private Const VK_SHIFT As Integer = &H10
    Private Const VK_SPACE As Integer = &H20
    Private Const VK_TAB As Integer = &H9
    Private Const VK_UP As Integer = &H26
    Private Const VK_RIGHT As Integer = &H27
    Private Const VK_LEFT As Integer = &H25
    Private Const VK_SUBTRACT As Integer = &H6D
    Private Const VK_ADD As Integer = &H6B
    Private Const VK_DECIMAL As Integer = &H6E
    Private Const VK_DIVIDE As Integer = &H6F

    ''' <summary>
    ''' Key-event flags: EXTENDEDKEY (&amp;H1) marks an extended key, and KEYUP (&amp;H2) makes the
    ''' event a release; without KEYUP the event is a press.
    ''' </summary>
    Private Const KEYEVENTF_EXTENDEDKEY As Integer = &H1
    Private Const KEYEVENTF_KEYUP As Integer = &H2

#End Region

#Region "Keyboard functions and variables"
    Friend WirelessPresenterMode As Boolean = False
    Friend WirelessPresenterDirection As String = "Forward"
    Friend PasswordAlreadyEntered As Boolean = False
#End Region

#Region "Misc. declares"
    ''' <summary>
    ''' Chr(4) is one of the characters RemoveAllDelimiters strips, so text that has been cleaned by
    ''' it cannot split a copied cue.
    ''' </summary>
    Friend CueCopyPasteDelimiter As String = Chr(4)

    Private MyDocumentsSymbol As String = "?MyDocuments"
    Private MyVideosSymbol As String = "?MyVideos"
    Private MyMusicSymbol As String = "?MyMusic"
    Private MyPicturesSymbol As String = "?MyPictures"
    Private DeskTopSymbol As String = "?DeskTop"
    Private PublicDocumentsSymbol As String = "?PublicDocuments"
    Private PublicMusicSymbol As String = "?PublicMusic"
    Private PublicVideosSymbol As String = "?PublicVideos"
    Private PublicPicturesSymbol As String = "?PublicPictures"
    ''' <summary>
    ''' GetSafePRJ runs during module initialization, so an exception thrown there surfaces as a
    ''' TypeInitializationException on the first access to this module.
    ''' </summary>
    Friend Feed0PDTFilename As String = GetSafePRJ()

    Friend PreviewEverythingMode As Boolean = False

#End Region

#Region "Copied from modCDPlayer"
    Dim TestLog5 As String = WriteTestLogEntry("Enter CD player declares")

    ''' <summary>
    ''' VBFixedString(30) makes VB file I/O and marshalling treat this value as exactly 30
    ''' characters; it starts as 30 spaces.
    ''' </summary>
    <VBFixedString(30)> Friend s As String = Space(30)
    Dim TestLog6 As String = WriteTestLogEntry("Exit CD player declares")
#End Region

    ''' <summary>
    ''' The object initializer sets DisableMainTimer after the constructor has finished, so the
    ''' constructor itself still sees the default value.
    ''' </summary>
    Public FeedControllerAux As New clsFeedController With {.DisableMainTimer = True}
    Friend NetworkRemoteSlaveFeedList As List(Of clsProjector)
    Friend NetworkRemoteSlaveController As clsNetworkRemoteController = New clsNetworkRemoteController()
    Friend NetworkRemoteSlaveDatabasePath As String = ""
    Friend NetworkRemoteCommandID As Integer = -1

    Friend LiveVidPrevPicIsCurrent As Boolean = False

    Friend FeedZeroTransition As New clsTransition

    Dim TestLog7 As String = WriteTestLogEntry("Finish all code module except subs and functions")

    ''' <summary>
    ''' Chr(3) is also removed by RemoveAllDelimiters, which keeps cleaned text from breaking cue
    ''' list items apart.
    ''' </summary>
    Friend CueListItemDelimiter As String = Chr(&H3)
    Friend FirstTimeRunning As Boolean
    Dim AlreadyPromptedForPathNotFound As Boolean = False

    ''' <summary>
    ''' this sets picture filename for live video feed
    ''' </summary>
    ''' <remarks></remarks>
    Friend LiveVideoPreviewPicFilename As String = GetTempFolder() & "LiveVideoPreview.jpg"

    ''' <summary>
    ''' With no As clause a module field is typed Object, so this holds a boxed False rather than a
    ''' Boolean.
    ''' </summary>
    Friend NoFadeTransitions = False 'for testing

#Region "Custom Song Mode"
    Friend MaxSongPieces As Integer = 60
    Friend MaxCueLists As Integer = 10
    Friend SongData As New clsSongDatabase
#End Region

    Friend TransparantBackgroundColor As Color = Color.FromArgb(16, 0, 16)

    ''' <summary>
    ''' Module-level Dim fields are private; the GetXXXXColor functions below return only the blue
    ''' entries of this palette.
    ''' </summary>
    Dim LightLightBlue As Color = Color.FromArgb(250, 250, 255)
    Dim LightBlue As Color = Color.FromArgb(240, 243, 255)
    Dim MediumBlue As Color = Color.FromArgb(220, 230, 255)
    Dim MediumDarkBlue As Color = Color.FromArgb(204, 209, 244)
    Dim MediumDarkBlueSongSpecial As Color = Color.FromArgb(192, 219, 227)
    Dim DarkBlue As Color = Color.FromArgb(80, 130, 200)
    Dim DarkDarkBlue As Color = Color.FromArgb(35, 35, 100)

    Dim LightLightRed As Color = Color.FromArgb(255, 253, 253)
    Dim LightRed As Color = Color.FromArgb(255, 245, 243)
    Dim MediumRed As Color = Color.FromArgb(255, 225, 220)
    Dim DarkRed As Color = Color.FromArgb(180, 80, 80)
    Dim DarkDarkRed As Color = Color.FromArgb(100, 35, 35)
    Dim LightLightGreen As Color = Color.FromArgb(252, 255, 252)
    Dim LightGreen As Color = Color.FromArgb(243, 255, 248)
    Dim MediumGreen As Color = Color.FromArgb(210, 255, 220)
    Dim DarkGreen As Color = Color.FromArgb(40, 155, 40)
    Dim DarkDarkGreen As Color = Color.FromArgb(25, 100, 25)
    Dim LightLightYellow As Color = Color.FromArgb(255, 255, 250)
    Dim LightYellow As Color = Color.FromArgb(255, 255, 225)
    Dim MediumYellow As Color = Color.FromArgb(255, 255, 170)
    Dim DarkYellow As Color = Color.FromArgb(160, 130, 30)
    Dim DarkDarkYellow As Color = Color.FromArgb(100, 100, 20)

    ''' <summary>
    ''' One settings object for each feed number from 0 to 5, all created when the module
    ''' initializes.
    ''' </summary>
    Friend Feed0Settings As New clsFeedSettings
    Friend Feed1Settings As New clsFeedSettings
    Friend Feed2Settings As New clsFeedSettings
    Friend Feed3Settings As New clsFeedSettings
    Friend Feed4Settings As New clsFeedSettings
    Friend Feed5Settings As New clsFeedSettings

    Friend TransitionPreviewIndex As Boolean = False
#End Region

#Region "modCasparCG functions"

    ''' <summary>
    ''' Exceptions are swallowed so that a call made during early initialization, before logging
    ''' works, cannot abort module setup; the empty return value only fills the TestLog fields.
    ''' </summary>
    Friend Function WriteTestLogEntry(ByVal PassedEntry As String) As String
        Try
            Log.WriteEntry(PassedEntry)
        Catch ex As Exception
            'in case problem with log not yet configured
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' When FeedZeroTransition has no InTransitionType (an empty or Nothing value both compare
    ''' equal to ""), a fresh default transition is built from a fixed settings string; otherwise
    ''' the shared FeedZeroTransition instance itself is returned.
    ''' </summary>
    Friend Function Feed0Transition() As clsTransition
        Dim tempreturntransition As New clsTransition
        If FeedZeroTransition.InTransitionType = "" Then
            tempreturntransition.LoadFromString("None 40 Background FadeIn 40 False 0")
        Else
            tempreturntransition = FeedZeroTransition
        End If
        Return tempreturntransition
    End Function

    ''' <summary>
    ''' The result always ends in a backslash, and it depends on GetDataFolder ending in one,
    ''' because the subfolder name is appended directly.
    ''' </summary>
    Friend Function BibleDataPath(Optional ForceNonRelocatedPath As Boolean = False) As String
        Return GetDataFolder(ForceNonRelocatedPath) + "Bible versions\"
    End Function

    ''' <summary>
    ''' Overrides window geometry settings as fractions of the primary screen's working area, so
    ''' each window is centred: for example, a height of 1040 gives a main window height of 936
    ''' (0.9) and a top of 52 (0.05), leaving 52 below.
    ''' </summary>
    Friend Sub FirstRunInit()

        Const SCREENHEIGHTLIMIT = 768
        Const SCREENWIDTHLIMIT = 1024

        ' The comparison is strict, so at exactly 768 high or 1024 wide the existing settings are
        ' kept; the height and width checks are independent, so only one of them may apply.
        If System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height > SCREENHEIGHTLIMIT Then
            My.Settings.MainWindowHeight = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height * 0.9)
            My.Settings.MainWindowTop = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height * 0.05)
            My.Settings.BrowserWindowHeight = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height * 0.7)
            My.Settings.BrowserWindowTop = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height * 0.15)
            My.Settings.frmPRJBrowserHeight = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height * 0.8)
            My.Settings.frmPRJBrowserTop = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height * 0.1)
        End If

        If System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width > SCREENWIDTHLIMIT Then
            ' CInt rounds to nearest, for example a width of 1920 gives 1843.2, so 1843, and a
            ' left of 38.4, so 38.
            My.Settings.MainWindowWidth = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width * 0.96)
            My.Settings.MainWindowLeft = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width * 0.02)
            My.Settings.PictureBrowserWidth = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width * 0.8)
            My.Settings.PictureBrowserLeft = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width * 0.1)
            My.Settings.BrowserWindowWidth = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width * 0.7)
            My.Settings.BrowserWindowLeft = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width * 0.15)
            My.Settings.frmPRJBrowserWidth = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width * 0.8)
            My.Settings.frmPRJBrowserLeft = CInt(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width * 0.1)
        End If

    End Sub

    ''' <summary>
    ''' Removes every control character from Chr(0) to Chr(9), tab included, plus "|" and "~", so
    ''' the text can be embedded in delimited strings; for example "A|B~C" followed by a tab returns
    ''' "ABC".
    ''' </summary>
    Friend Function RemoveAllDelimiters(ByVal PassedText As String) As String

        ' Concatenating with "" turns a Nothing argument into an empty string, so the function
        ' returns "" rather than failing.
        PassedText = "" & PassedText
        Dim ReturnText As String = ""

        If Not PassedText = "" Then
            PassedText = Replace(PassedText, Chr(2), "")
            PassedText = Replace(PassedText, Chr(1), "")
            PassedText = Replace(PassedText, Chr(4), "")
            PassedText = Replace(PassedText, Chr(3), "")
            PassedText = Replace(PassedText, Chr(5), "")
            PassedText = Replace(PassedText, Chr(6), "")
            PassedText = Replace(PassedText, "|", "")
            PassedText = Replace(PassedText, "~", "")

            PassedText = Replace(PassedText, Chr(0), "")
            PassedText = Replace(PassedText, Chr(7), "")
            PassedText = Replace(PassedText, Chr(8), "")
            PassedText = Replace(PassedText, Chr(9), "")
        End If

        ReturnText = PassedText
        Return ReturnText

    End Function

#End Region


#Region "GetXXXXColor"
    Friend Function GetDarkColor() As Color
        Return DarkBlue
    End Function

    Friend Function GetDarkDarkColor() As Color
        Return DarkDarkBlue
    End Function

    Friend Function GetMediumColor() As Color
        Return MediumBlue
    End Function

    ''' <summary>
    ''' The song-special shade is returned only when the caller passes True; the default is the
    ''' ordinary medium-dark blue.
    ''' </summary>
    Friend Function GetMediumDarkColor(Optional ByVal PassedSongSpecial As Boolean = False) As Color
        If PassedSongSpecial Then
            Return MediumDarkBlueSongSpecial
        Else
            Return MediumDarkBlue
        End If
    End Function

    Friend Function GetLightColor() As Color
        Return LightBlue
    End Function

    Friend Function GetLightLightColor() As Color
        Return LightLightBlue
    End Function

#End Region

    ''' <summary>
    ''' Always returns a list, never Nothing, with checked feeds added in order 1 to 5; if the
    ''' optional preview box is checked, the list is returned empty whatever the other boxes say.
    ''' </summary>
    Friend Function CreateFeedListFromCheckBoxes(ByVal PassedCheckBox1 As CheckBox, _
                                                 ByVal PassedCheckBox2 As CheckBox, _
                                                 ByVal PassedCheckBox3 As CheckBox, _
                                                 ByVal PassedCheckBox4 As CheckBox, _
                                                 ByVal PassedCheckBox5 As CheckBox, _
                                                 Optional ByVal PreviewCheckBox As CheckBox = Nothing) As List(Of clsProjector)

        Dim CreateFeedListFromCheckBoxesLi As List(Of clsProjector) = New List(Of clsProjector)
        Dim EverythingCanRun As Boolean = True
        If Not PreviewCheckBox Is Nothing Then
            If PreviewCheckBox.Checked Then EverythingCanRun = False
        End If

        If EverythingCanRun Then
            If PassedCheckBox1.Checked Then CreateFeedListFromCheckBoxesLi.Add(frmMain.Feed1)
            If PassedCheckBox2.Checked Then CreateFeedListFromCheckBoxesLi.Add(frmMain.Feed2)
            If PassedCheckBox3.Checked Then CreateFeedListFromCheckBoxesLi.Add(frmMain.Feed3)
            If PassedCheckBox4.Checked Then CreateFeedListFromCheckBoxesLi.Add(frmMain.feed4)
            If PassedCheckBox5.Checked Then CreateFeedListFromCheckBoxesLi.Add(frmMain.feed5)

            'in wireless presenter mode, make sure the primary monitor feed is included
            If WirelessPresenterMode And My.Settings.WirelessPresenterShowInPrimaryMon Then
                ' Contains keeps the primary monitor feed from appearing twice when its own
                ' checkbox was already checked.
                Dim primaryMonFeed As clsProjector = GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed)
                If Not CreateFeedListFromCheckBoxesLi.Contains(primaryMonFeed) Then
                    CreateFeedListFromCheckBoxesLi.Add(primaryMonFeed)
                End If
            End If
        End If

        Return CreateFeedListFromCheckBoxesLi

    End Function

    ''' <summary>
    ''' Blocks the calling thread for about 25 × PassedSpeed milliseconds (for example, 20 gives
    ''' roughly half a second), stepping opacity by 0.04 each time; DoEvents inside the loop lets
    ''' other UI events run while the fade is in progress.
    ''' </summary>
    Friend Sub fadeVideoWindows(ByVal PassedInOrOut As String, ByVal PassedSpeed As Integer, _
                            Optional DoFeed1 As Boolean = False, _
                            Optional DoFeed2 As Boolean = False, _
                            Optional DoFeed3 As Boolean = False, _
                            Optional DoFeed4 As Boolean = False, _
                            Optional DoFeed5 As Boolean = False)

        With frmMain
            ' Any direction other than "in" or "out" does nothing, and with no DoFeed flags set
            ' the method still sleeps through all 25 steps.
            If UCase(PassedInOrOut) = "IN" Then
                For counter As Integer = 1 To 25
                    If DoFeed1 Then .VideoFormForFeed1.Opacity = counter / 25
                    If DoFeed2 Then .VideoFormForFeed2.Opacity = counter / 25
                    If DoFeed3 Then .VideoFormForFeed3.Opacity = counter / 25
                    If DoFeed4 Then .VideoFormForFeed4.Opacity = counter / 25
                    If DoFeed5 Then .VideoFormForFeed5.Opacity = counter / 25
                    Application.DoEvents()
                    Thread.Sleep(PassedSpeed)
                Next
                If DoFeed1 Then .VideoFormForFeed1.Opacity = 1
                If DoFeed2 Then .VideoFormForFeed2.Opacity = 1
                If DoFeed3 Then .VideoFormForFeed3.Opacity = 1
                If DoFeed4 Then .VideoFormForFeed4.Opacity = 1
                If DoFeed5 Then .VideoFormForFeed5.Opacity = 1
            End If
            If UCase(PassedInOrOut) = "OUT" Then
                For counter As Integer = 25 To 1 Step -1
                    If DoFeed1 Then .VideoFormForFeed1.Opacity = counter / 25
                    If DoFeed2 Then .VideoFormForFeed2.Opacity = counter / 25
                    If DoFeed3 Then .VideoFormForFeed3.Opacity = counter / 25
                    If DoFeed4 Then .VideoFormForFeed4.Opacity = counter / 25
                    If DoFeed5 Then .VideoFormForFeed5.Opacity = counter / 25
                    Application.DoEvents()
                    Thread.Sleep(PassedSpeed)
                Next
                ' The fade-out loop stops at 1/25, so these assignments are what bring the windows
                ' to fully transparent.
                If DoFeed1 Then .VideoFormForFeed1.Opacity = 0
                If DoFeed2 Then .VideoFormForFeed2.Opacity = 0
                If DoFeed3 Then .VideoFormForFeed3.Opacity = 0
                If DoFeed4 Then .VideoFormForFeed4.Opacity = 0
                If DoFeed5 Then .VideoFormForFeed5.Opacity = 0
            End If
        End With

    End Sub

    ''' <summary>
    ''' The icon is made from an HICON handle created from the bitmap, so the bitmap is disposed
    ''' once that handle exists; GetImage's Image result is narrowed to Bitmap here.
    ''' </summary>
    Friend Function GetIcon(ByVal PassedName As String) As Icon

        Dim returnBitmap As Bitmap = GetImage(PassedName)
        Dim returnIcon As Icon = Icon.FromHandle(returnBitmap.GetHicon())
        returnBitmap.Dispose()
        Return returnIcon

    End Function

    ''' <summary>
    ''' Image keys are a two-letter colour prefix plus "16" plus the name: "Save" gives "BL16Save",
    ''' and an override of "red" gives "RE16Save"; the two special names are looked up unprefixed,
    ''' matched case-insensitively.
    ''' </summary>
    Friend Function GetImage(ByVal PassedName As String, Optional PassedColorOverRide As String = "") As Image
        If PassedName = "PridaTia" Or PassedName = "Facebook" Then
            Return frmMain.ilMenuAndToolbar.Images.Item(PassedName)
        Else
            If PassedColorOverRide = "" Then
                Return frmMain.ilMenuAndToolbar.Images.Item("BL16" & PassedName)
            Else
                Return frmMain.ilMenuAndToolbar.Images.Item(Left(PassedColorOverRide.ToUpper(), 2) & "16" & PassedName)
            End If
        End If
    End Function

#Region "MCI Declares"

    ''' <summary>
    ''' The ANSI variant writes the message into lpstrBuffer, so the caller must pass a string
    ''' already sized, for example with Space(n), and give that size as uLength.
    ''' </summary>
    Public Declare Function mciGetErrorString Lib "winmm.dll" Alias "mciGetErrorStringA" (ByVal dwError As Integer, ByVal lpstrBuffer As String, ByVal uLength As Integer) As Integer


#End Region

#Region "Bit Blt and constants"
    ''' <summary>
    ''' GDI block transfer of a rectangle from one device context to another; dwRop chooses how
    ''' source and destination pixels combine, and a nonzero return means success.
    ''' </summary>
    Friend Declare Function BitBlt Lib "gdi32" _
    (ByVal hDestDC As IntPtr, _
    ByVal x As Integer, _
    ByVal y As Integer, _
    ByVal nWidth As Integer, _
    ByVal nHeight As Integer, _
    ByVal hSrcDC As IntPtr, _
    ByVal xSrc As Integer, _
    ByVal ySrc As Integer, _
    ByVal dwRop As Integer) As Integer


    ''' <summary>
    ''' Raster operation that copies source pixels straight to the destination, ignoring what was
    ''' there before.
    ''' </summary>
    Public Const SRCCOPY As Integer = &HCC0020


#End Region

End Module
