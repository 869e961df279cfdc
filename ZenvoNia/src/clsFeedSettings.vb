' Holds one output feed's display settings (text margins, per-content transitions, clock look,
' live video indices and display toggles) and converts most of them to and from a single
' pipe-separated string. SaveToString joins the fields in a fixed order, and LoadfromString sets
' defaults and then reads the fields back by the same positions, so the two must change together.
' SaveToMySettings and LoadFromMySettings use the feed's name to pick one of six My.Settings
' strings and go through those two methods. The load and save methods report failure by returning
' False and filling ErrorNumber and ErrorDescription.
Option Compare Text

Public Class clsFeedSettings
    Friend FeedNumber As Integer
    ''' <summary>
    ''' These two are set only in the catch blocks of the load and save methods, and nothing here
    ''' resets them on success, so they can still describe an earlier failure.
    ''' </summary>
    Friend ErrorNumber As Integer = 0
    Friend ErrorDescription As String = ""
    Friend DoingPrimaryMonitor As Boolean = False 'If this is the one 'Automatic' uses
    Private InternalDefaultRegion As String
    Private InternalTextMarginTop As Integer
    Private InternalTextMarginBottom As Integer
    Private InternalTextMarginLeft As Integer
    Private InternalTextMarginRight As Integer
    ''' <summary>
    ''' LoadfromString creates each transition object; until it runs these are Nothing, and
    ''' SaveToString calls ToString on every one of them.
    ''' </summary>
    Private InternalClearAllTransition As clsTransition
    Private InternalClearWordsTransition As clsTransition
    Private InternalShowPictureTransition As clsTransition
    Private InternalShowPPTPictureTransition As clsTransition
    Private InternalShowVideoTransition As clsTransition
    Private InternalShowLogoTransition As clsTransition
    Private InternalShowWebTransition As clsTransition
    Private InternalShowDVDTransition As clsTransition
    Private InternalShowNextPieceTitle As Boolean
    Private InternalShowNextPieceFirstLine As Boolean
    Private InternalShowSongHymnalNumber As Boolean
    Private InternalShowKey As Boolean
    Private InternalMonitorOutputNumber As Short
    Private InternalFeedDetected As Boolean 'This doesn't get saved
    Private InternalFeedEnabled As Boolean
    ''' <summary>
    ''' FeedName is not part of the saved string; it is the key that picks which My.Settings slot
    ''' the save and load methods use.
    ''' </summary>
    Private InternalFeedName As String
    ''' <summary>
    ''' Written first in the saved string and read back from index 0; LoadfromString defaults it to
    ''' the FeedName value.
    ''' </summary>
    Private InternalUserFeedName As String
    Private InternalAltLanguage As Boolean
    Private InternalNetworkRemoteMasterEnable As Boolean
    Private InternalEnableTransitions As Boolean
    Private InternalClockStyle As String
    ''' <summary>
    ''' Colors are kept as OLE color integers, the form ColorTranslator.ToOle gives in
    ''' LoadfromString.
    ''' </summary>
    Private InternalClockTextColor As Integer
    Private InternalClockBackColor As Integer
    Private InternalClockSize As String
    Private InternalLiveVideoDeviceIndex As Short
    Private InternalLiveVideoResolutionIndex As Integer
    Private InternalLiveVideoCaptureRateIndex As Short
    Private InternalShowChordsWhenPresent As Boolean
    Private InternalRemoveExtraSpaces As Boolean
    ''' <summary>
    ''' LoadfromString defaults this to -1 and reads it from the last field, index 32.
    ''' </summary>
    Private InternalUserOverrideMonitorNumber As Short

    Public Property DefaultRegion As String
        Get
            Return InternalDefaultRegion
        End Get
        Set(value As String)
            InternalDefaultRegion = value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as a String over an Integer field, so each get and set goes through Visual Basic's
    ''' implicit string/integer conversion, and setting non-numeric text throws
    ''' InvalidCastException.
    ''' </summary>
    Public Property TextMarginTop As String
        Get
            Return InternalTextMarginTop
        End Get
        Set(value As String)
            InternalTextMarginTop = value
        End Set
    End Property

    Public Property TextMarginBottom As Integer
        Get
            Return InternalTextMarginBottom
        End Get
        Set(value As Integer)
            InternalTextMarginBottom = value
        End Set
    End Property

    Public Property TextMarginLeft As Integer
        Get
            Return InternalTextMarginLeft
        End Get
        Set(value As Integer)
            InternalTextMarginLeft = value
        End Set
    End Property

    Public Property TextMarginRight As Integer
        Get
            Return InternalTextMarginRight
        End Get
        Set(value As Integer)
            InternalTextMarginRight = value
        End Set
    End Property

    Public Property ClearAllTransition As clsTransition
        Get
            Return InternalClearAllTransition
        End Get
        Set(value As clsTransition)
            InternalClearAllTransition = value
        End Set
    End Property

    Public Property ClearWordsTransition As clsTransition
        Get
            Return InternalClearWordsTransition
        End Get
        Set(value As clsTransition)
            InternalClearWordsTransition = value
        End Set
    End Property

    Public Property ShowPictureTransition As clsTransition
        Get
            Return InternalShowPictureTransition
        End Get
        Set(value As clsTransition)
            InternalShowPictureTransition = value
        End Set
    End Property

    Public Property ShowPPTPictureTransition As clsTransition
        Get
            Return InternalShowPPTPictureTransition
        End Get
        Set(value As clsTransition)
            InternalShowPPTPictureTransition = value
        End Set
    End Property

    Public Property VideoTransition As clsTransition
        Get
            Return InternalShowVideoTransition
        End Get
        Set(value As clsTransition)
            InternalShowVideoTransition = value
        End Set
    End Property

    Public Property ShowLogoTransition As clsTransition
        Get
            Return InternalShowLogoTransition
        End Get
        Set(value As clsTransition)
            InternalShowLogoTransition = value
        End Set
    End Property

    Public Property ShowWebTransition As clsTransition
        Get
            Return InternalShowWebTransition
        End Get
        Set(value As clsTransition)
            InternalShowWebTransition = value
        End Set
    End Property

    Public Property ShowDVDTransition As clsTransition
        Get
            Return InternalShowDVDTransition
        End Get
        Set(value As clsTransition)
            InternalShowDVDTransition = value
        End Set
    End Property

    Public Property ShowNextPieceTitle As Boolean
        Get
            Return InternalShowNextPieceTitle
        End Get
        Set(value As Boolean)
            InternalShowNextPieceTitle = value
        End Set
    End Property

    Public Property ShowNextPieceFirstLine As Boolean
        Get
            Return InternalShowNextPieceFirstLine
        End Get
        Set(value As Boolean)
            InternalShowNextPieceFirstLine = value
        End Set
    End Property

    Public Property ShowSongHymnalNumber As Boolean
        Get
            Return InternalShowSongHymnalNumber
        End Get
        Set(value As Boolean)
            InternalShowSongHymnalNumber = value
        End Set
    End Property

    Public Property ShowKey As Boolean
        Get
            Return InternalShowKey
        End Get
        Set(value As Boolean)
            InternalShowKey = value
        End Set
    End Property

    Public Property MonitorOutputNumber As Short
        Get
            Return InternalMonitorOutputNumber
        End Get
        Set(value As Short)
            InternalMonitorOutputNumber = value
        End Set
    End Property

    Public Property FeedDetected As Boolean
        Get
            Return InternalFeedDetected
        End Get
        Set(value As Boolean)
            InternalFeedDetected = value
        End Set
    End Property

    Public Property FeedEnabled As Boolean
        Get
            Return InternalFeedEnabled
        End Get
        Set(value As Boolean)
            InternalFeedEnabled = value
        End Set
    End Property

    Public Property FeedName As String
        Get
            Return InternalFeedName
        End Get
        Set(value As String)
            InternalFeedName = modPublicFunctionsAndSubs.RemoveAllDelimiters(value)
        End Set
    End Property

    Public Property UserFeedName As String
        Get
            Return InternalUserFeedName
        End Get
        Set(value As String)
            ' Because this name is the first field of the pipe-separated string, a '|' left in it
            ' would shift every later field when the string is loaded.
            InternalUserFeedName = modPublicFunctionsAndSubs.RemoveAllDelimiters(value)
        End Set
    End Property

    Public Property AltLanguage As Boolean
        Get
            Return InternalAltLanguage
        End Get
        Set(value As Boolean)
            InternalAltLanguage = value
        End Set
    End Property

    Public Property NetworkRemoteMasterEnable As Boolean
        Get
            Return InternalNetworkRemoteMasterEnable
        End Get
        Set(value As Boolean)
            InternalNetworkRemoteMasterEnable = value
        End Set
    End Property

    Public Property EnableTransitions As Boolean
        Get
            Return InternalEnableTransitions
        End Get
        Set(value As Boolean)
            InternalEnableTransitions = value
        End Set
    End Property

    Public Property ClockStyle As String
        Get
            Return InternalClockStyle
        End Get
        Set(value As String)
            InternalClockStyle = value
        End Set
    End Property

    Public Property ClockTextColor As Integer
        Get
            Return InternalClockTextColor
        End Get
        Set(value As Integer)
            InternalClockTextColor = value
        End Set
    End Property

    Public Property ClockBackColor As Integer
        Get
            Return InternalClockBackColor
        End Get
        Set(value As Integer)
            InternalClockBackColor = value
        End Set
    End Property

    Public Property ClockSize As String
        Get
            Return InternalClockSize
        End Get
        Set(value As String)
            InternalClockSize = value
        End Set
    End Property

    ''' <summary>
    ''' The device, resolution and capture-rate indices are also copied to and from
    ''' clsLiveVideoSettings by the two methods at the end of the class.
    ''' </summary>
    Public Property LiveVideoDeviceIndex As Short
        Get
            Return InternalLiveVideoDeviceIndex
        End Get
        Set(value As Short)
            InternalLiveVideoDeviceIndex = value
        End Set
    End Property

    Public Property LiveVideoResolutionIndex As Integer
        Get
            Return InternalLiveVideoResolutionIndex
        End Get
        Set(value As Integer)
            InternalLiveVideoResolutionIndex = value
        End Set
    End Property

    Public Property LiveVideoCaptureRateIndex As Short
        Get
            Return InternalLiveVideoCaptureRateIndex
        End Get
        Set(value As Short)
            InternalLiveVideoCaptureRateIndex = value
        End Set
    End Property

    Public Property ShowChordsWhenPresent As Boolean
        Get
            Return InternalShowChordsWhenPresent
        End Get
        Set(value As Boolean)
            InternalShowChordsWhenPresent = value
        End Set
    End Property

    Public Property RemoveExtraSpaces As Boolean
        Get
            Return InternalRemoveExtraSpaces
        End Get
        Set(value As Boolean)
            InternalRemoveExtraSpaces = value
        End Set
    End Property

    Public Property UserOverrideMonitorNumber As Short
        Get
            Return InternalUserOverrideMonitorNumber
        End Get
        Set(value As Short)
            InternalUserOverrideMonitorNumber = value
        End Set
    End Property

    Friend Function SaveToString() As String
        ' Fields are joined with '|' by position: 0 user feed name, 1 monitor output number, 2 to
        ' 10 flags and device index, 11 to 18 the eight transitions (clear all, clear words, logo,
        ' picture, PPT picture, video, web, DVD) through their own ToString, 19 to 27 region,
        ' clock and margins (bottom, left, top, right), and 28 to 32 resolution, capture rate,
        ' chords, extra spaces and monitor override. Booleans are written as True or False.
        SaveToString = "" &
            InternalUserFeedName & "|" &
            InternalMonitorOutputNumber.ToString & "|" &
            InternalFeedEnabled.ToString & "|" &
            InternalNetworkRemoteMasterEnable.ToString & "|" &
            InternalLiveVideoDeviceIndex.ToString & "|" &
            InternalAltLanguage.ToString & "|" &
            InternalEnableTransitions.ToString & "|" &
            InternalShowKey.ToString & "|" &
            InternalShowSongHymnalNumber.ToString & "|" &
            InternalShowNextPieceTitle.ToString & "|" &
            InternalShowNextPieceFirstLine.ToString & "|" &
            InternalClearAllTransition.ToString & "|" &
            InternalClearWordsTransition.ToString & "|" &
            InternalShowLogoTransition.ToString & "|" &
            InternalShowPictureTransition.ToString & "|" &
            InternalShowPPTPictureTransition.ToString & "|" &
            InternalShowVideoTransition.ToString & "|" &
            InternalShowWebTransition.ToString & "|" &
            InternalShowDVDTransition.ToString & "|" &
            InternalDefaultRegion & "|" &
            InternalClockStyle & "|" &
            InternalClockTextColor.ToString & "|" &
            InternalClockBackColor.ToString & "|" &
            InternalClockSize & "|" &
            InternalTextMarginBottom.ToString & "|" &
            InternalTextMarginLeft.ToString & "|" &
            InternalTextMarginTop.ToString & "|" &
            InternalTextMarginRight.ToString & "|" &
            InternalLiveVideoResolutionIndex.ToString & "|" &
            InternalLiveVideoCaptureRateIndex.ToString & "|" &
            InternalShowChordsWhenPresent.ToString & "|" &
            InternalRemoveExtraSpaces.ToString & "|" &
            InternalUserOverrideMonitorNumber.ToString
    End Function

    Friend Function LoadfromString(ByVal PassedString As String) As Boolean
        ' Err.Clear resets only the Visual Basic Err object; ErrorNumber and ErrorDescription keep
        ' their earlier values unless this load fails.
        Err.Clear()

        'Initialize with default values
        InternalUserOverrideMonitorNumber = -1
        ' Defaults are set before parsing so that any field the string does not reach keeps a
        ' known value; FeedEnabled and MonitorOutputNumber get no default here and keep whatever
        ' they held.
        InternalEnableTransitions = True
        InternalAltLanguage = False

        ' Each transition is replaced by a new object loaded with a default spec through
        ' clsTransition.LoadFromString, so a string that ends before indices 11 to 18 still leaves
        ' usable transitions, and objects held elsewhere from before are not changed.
        InternalClearAllTransition = New clsTransition
        InternalClearAllTransition.LoadFromString("Nothing 0 Black FadeIn 40 True 0")
        InternalClearWordsTransition = New clsTransition
        InternalClearWordsTransition.LoadFromString("Nothing 0 Background FadeIn 40 True 0")
        InternalShowLogoTransition = New clsTransition
        InternalShowLogoTransition.LoadFromString("Fade 40 Background FadeIn 40 True 0")
        InternalShowPictureTransition = New clsTransition
        InternalShowPictureTransition.LoadFromString("Nothing 40 Black FadeIn 40 True 0")
        InternalShowPPTPictureTransition = New clsTransition
        InternalShowPPTPictureTransition.LoadFromString("Nothing 40 Black FadeIn 40 True 0")
        InternalShowVideoTransition = New clsTransition
        InternalShowVideoTransition.LoadFromString("Nothing 40 Black FadeIn 40 True 0")
        InternalShowWebTransition = New clsTransition
        InternalShowWebTransition.LoadFromString("Nothing 40 Black FadeIn 40 True 0")
        InternalShowDVDTransition = New clsTransition
        InternalShowDVDTransition.LoadFromString("Nothing 40 Black FadeIn 40 True 0")

        ' The user name falls back to the fixed feed name and is then replaced from index 0, which
        ' Split always provides.
        InternalUserFeedName = InternalFeedName
        InternalNetworkRemoteMasterEnable = False
        InternalShowKey = False
        InternalShowSongHymnalNumber = False
        InternalShowNextPieceTitle = False
        InternalShowNextPieceFirstLine = False
        InternalDefaultRegion = "Whole screen"
        InternalClockStyle = "None"
        InternalClockTextColor = ColorTranslator.ToOle(Color.White)
        InternalClockBackColor = ColorTranslator.ToOle(Color.Black)
        InternalClockSize = "Small"
        InternalTextMarginBottom = 0
        InternalTextMarginLeft = 0
        InternalTextMarginTop = 0
        InternalTextMarginRight = 0
        InternalShowChordsWhenPresent = False
        InternalLiveVideoDeviceIndex = 0
        InternalLiveVideoResolutionIndex = 0
        InternalLiveVideoCaptureRateIndex = 0
        InternalRemoveExtraSpaces = False

        Try
            'Being replaced with mysettings
            Dim VarArray() As String
            Dim I As Integer
            ' The full format gives 33 entries, indices 0 to 32. A shorter string makes the first
            ' missing index throw, which is caught below: for example, a 31-entry string loads
            ' through index 30 (chords), leaves RemoveExtraSpaces False and
            ' UserOverrideMonitorNumber -1, and returns False.
            VarArray = Split(PassedString, "|")
            I = 0

            'Changed, when adding more items, see if you can increase the index by one
            'to insert the new stuff and AVOID changing these! Leave the index the same for existing items so you don't
            'wipe out their settings before converting to mysettings.

            InternalUserFeedName = VarArray(0)
            ' Each flag compares its upper-cased text with TRUE, so True or true gives True and
            ' any other text, a number included, gives False without an error. Index 1 is not read
            ' back here.
            InternalFeedEnabled = UCase(VarArray(2)) = "TRUE"
            InternalNetworkRemoteMasterEnable = UCase(VarArray(3)) = "TRUE"
            ' Numeric fields convert from text implicitly; text that does not convert, or a value
            ' such as 70000 that overflows a Short, throws and ends the load at that field with
            ' False.
            InternalLiveVideoDeviceIndex = VarArray(4)
            InternalAltLanguage = UCase(VarArray(5)) = "TRUE"
            InternalEnableTransitions = UCase(VarArray(6)) = "TRUE"
            InternalShowKey = UCase(VarArray(7)) = "TRUE"
            InternalShowSongHymnalNumber = UCase(VarArray(8)) = "TRUE"
            InternalShowNextPieceTitle = UCase(VarArray(9)) = "TRUE"
            InternalShowNextPieceFirstLine = UCase(VarArray(10)) = "TRUE"
            ' Each transition parses its own field through clsTransition.LoadFromString; an
            ' exception from it is caught below like any other.
            InternalClearAllTransition.LoadFromString(VarArray(11))
            InternalClearWordsTransition.LoadFromString(VarArray(12))
            InternalShowLogoTransition.LoadFromString(VarArray(13))
            InternalShowPictureTransition.LoadFromString(VarArray(14))
            InternalShowPPTPictureTransition.LoadFromString(VarArray(15))
            InternalShowVideoTransition.LoadFromString(VarArray(16))
            InternalShowWebTransition.LoadFromString(VarArray(17))
            InternalShowDVDTransition.LoadFromString(VarArray(18))
            InternalDefaultRegion = VarArray(19)
            InternalClockStyle = VarArray(20)
            InternalClockTextColor = VarArray(21)
            InternalClockBackColor = VarArray(22)
            InternalClockSize = VarArray(23)
            InternalTextMarginBottom = VarArray(24)
            InternalTextMarginLeft = VarArray(25)
            InternalTextMarginTop = VarArray(26)
            InternalTextMarginRight = VarArray(27)
            ' Margins outside 0 to 200 are reset to 0 rather than moved to the nearest bound, so
            ' 250 becomes 0, not 200, and -5 becomes 0. These checks go through the public
            ' properties, so the top margin's String value is turned into a Double with CDbl for a
            ' numeric comparison.
            If TextMarginBottom < 0 Then TextMarginBottom = 0
            If TextMarginBottom > 200 Then TextMarginBottom = 0
            If CDbl(TextMarginTop) < 0 Then TextMarginTop = 0
            If CDbl(TextMarginTop) > 200 Then TextMarginTop = 0
            If TextMarginLeft < 0 Then TextMarginLeft = 0
            If TextMarginLeft > 200 Then TextMarginLeft = 0
            If TextMarginRight < 0 Then TextMarginRight = 0
            If TextMarginRight > 200 Then TextMarginRight = 0
            InternalLiveVideoResolutionIndex = VarArray(28)
            InternalLiveVideoCaptureRateIndex = VarArray(29)
            InternalShowChordsWhenPresent = UCase(VarArray(30)) = "TRUE"
            InternalRemoveExtraSpaces = UCase(VarArray(31)) = "TRUE"
            ' Index 32 is the last field, so reaching the Return means the whole format was
            ' present.
            InternalUserOverrideMonitorNumber = VarArray(32)

            Return True
        Catch
            ' The caller gets the number and text of the first failing conversion or missing
            ' index; fields assigned before it keep their loaded values.
            ErrorNumber = Err.Number
            ErrorDescription = Err.Description
            Return False
        End Try
    End Function

    Friend Function SaveToMySettings() As Boolean
        Err.Clear()
        Try
            ' Select Case compares under Option Compare Text, so feed 0 also matches. A name
            ' outside Feed 0 to Feed 5 writes nothing and still returns True. This only assigns
            ' the in-memory My.Settings value; nothing here calls My.Settings.Save.
            Select Case FeedName
                Case "Feed 0"
                    My.Settings.Feed0Settings = SaveToString()
                Case "Feed 1"
                    My.Settings.Feed1Settings = SaveToString()
                Case "Feed 2"
                    My.Settings.Feed2Settings = SaveToString()
                Case "Feed 3"
                    My.Settings.Feed3Settings = SaveToString()
                Case "Feed 4"
                    My.Settings.Feed4Settings = SaveToString()
                Case "Feed 5"
                    My.Settings.Feed5Settings = SaveToString()
            End Select
            Return True
        Catch ex As Exception
            ErrorNumber = Err.Number
            ErrorDescription = Err.Description
            Err.Clear()
            Log.WriteEntry(ex.Source & " Feed settings 'SaveToMySettings' error: " & ex.Message)
            Return False
        End Try
    End Function

    Friend Function LoadFromMySettings() As Boolean
        Err.Clear()
        Try
            ' Starts as True, so a feed name that matches no slot returns True with no field
            ' changed, not even the defaults that LoadfromString would set.
            LoadFromMySettings = True
            Select Case InternalFeedName
                Case "Feed 0"
                    LoadFromMySettings = LoadfromString(My.Settings.Feed0Settings)
                Case "Feed 1"
                    LoadFromMySettings = LoadfromString(My.Settings.Feed1Settings)
                Case "Feed 2"
                    LoadFromMySettings = LoadfromString(My.Settings.Feed2Settings)
                Case "Feed 3"
                    LoadFromMySettings = LoadfromString(My.Settings.Feed3Settings)
                Case "Feed 4"
                    LoadFromMySettings = LoadfromString(My.Settings.Feed4Settings)
                Case "Feed 5"
                    LoadFromMySettings = LoadfromString(My.Settings.Feed5Settings)
            End Select
            Return LoadFromMySettings
        Catch ex As Exception
            ErrorNumber = Err.Number
            ErrorDescription = Err.Description
            Log.WriteEntry(ex.Source & " Feed settings 'LoadFromMySettings' error: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Resets only the region, device index, remote-master flag, enabled flag, user name, the four
    ''' display toggles and the margins; transitions, clock, resolution, capture rate, chords, extra
    ''' spaces and the monitor override keep their values. FeedEnabled becomes True here, while
    ''' LoadfromString gives it no default.
    ''' </summary>
    Friend Sub SetDefaultValues()
        InternalDefaultRegion = "Whole screen"
        InternalLiveVideoDeviceIndex = 0
        InternalNetworkRemoteMasterEnable = False
        InternalNetworkRemoteMasterEnable = False
        InternalFeedEnabled = True
        InternalUserFeedName = ""
        InternalShowKey = False
        InternalShowSongHymnalNumber = False
        InternalShowNextPieceTitle = False
        InternalShowNextPieceFirstLine = False
        InternalTextMarginBottom = 0
        InternalTextMarginLeft = 0
        InternalTextMarginTop = 0
        InternalTextMarginRight = 0
    End Sub

    ''' <summary>
    ''' Copies the three indices one by one; a Nothing argument throws NullReferenceException at the
    ''' first member read.
    ''' </summary>
    Friend Sub ApplyLiveVideoSettingsFromClass(ByVal PassedLiveVidSettings As clsLiveVideoSettings)
        'Load settings from a live video settings class object
        With PassedLiveVidSettings
            InternalLiveVideoDeviceIndex = .LiveVideoDeviceIndex
            InternalLiveVideoResolutionIndex = .LiveVideoResolutionIndex
            InternalLiveVideoCaptureRateIndex = .LiveVideoCaptureRateIndex
        End With
    End Sub

    ''' <summary>
    ''' Builds a new, separate object by writing the three indices in the same
    ''' device|resolution|rate form that clsLiveVideoSettings.ToString uses and parsing it back. The
    ''' text comes from numeric fields, so each value converts back unchanged: 2, 5 and 1 become
    ''' 2|5|1 and return indices 2, 5 and 1.
    ''' </summary>
    Friend Function LiveVideoSettingsToClass() As clsLiveVideoSettings
        'Save settings into a live video settings class object
        Dim TempLiveVidSettings As New clsLiveVideoSettings
        With TempLiveVidSettings
            .SetDefaultValues()
            Dim TempString As String = InternalLiveVideoDeviceIndex.ToString & "|" & InternalLiveVideoResolutionIndex.ToString & "|" & InternalLiveVideoCaptureRateIndex.ToString
            .LoadfromString(TempString)
        End With
        Return TempLiveVidSettings
    End Function

End Class
