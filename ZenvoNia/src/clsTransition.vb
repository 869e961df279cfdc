' Holds one pair of out and in transition settings and converts them to and from a space-separated
' text form. ToString writes seven fields in a fixed order, and LoadFromString reads them back by
' position in that same order, so the two must change together. Each LoadDefaultFor sub reads an
' application setting holding one such string per feed, separated by "*", and passes the chosen
' entry to LoadFromString. Feed number 0 stands for the feed named in PrimaryMonitorFeed. Clone
' copies all seven properties, and SetToNone resets them to no transition.
Option Compare Text

Public Class clsTransition
    Public Property UseDefault() As Boolean
    Public Property OutTransitionType() As String
    Public Property InTransitionType() As String
    Public Property OutTransitionSpeed() As Integer
    Public Property InTransitionSpeed() As Integer
    Public Property TransitionOutTo() As String
    Public Property TransitionOutToColor() As Integer

    Public Overrides Function ToString() As String
        ' Field order is out type, out speed, out target, in type, in speed, use-default flag,
        ' color; with LoadFromString's defaults this gives "None 40 Background FadeIn 40 False 0".
        Return Me.OutTransitionType & " " & Me.OutTransitionSpeed.ToString & " " & Me.TransitionOutTo & " " & Me.InTransitionType & " " & Me.InTransitionSpeed.ToString & " " & Me.UseDefault.ToString & " " & Me.TransitionOutToColor.ToString
    End Function

    Friend Sub LoadFromString(ByVal PassedString As String)
        'This sub will load a transition setting from a formatted text string
        Dim arrTransitions() As String

        ' Fields are found only by position after splitting on single spaces, so no field value
        ' may contain a space.
        arrTransitions = Split(PassedString, " ")

        'Lets set some default values in case there is a problem
        Me.OutTransitionType = "None"
        ' These defaults are set before parsing so that any field the string does not supply keeps
        ' a usable value.
        Me.OutTransitionSpeed = 40
        Me.TransitionOutTo = "Background"
        Me.InTransitionType = "FadeIn"
        Me.InTransitionSpeed = 40
        Me.UseDefault = False
        Me.TransitionOutToColor = 0

        ' Assignments run in order and the first failure (a missing index or a non-numeric CInt)
        ' ends parsing; fields already read keep their parsed values and the rest keep the
        ' defaults above.
        Try
            Me.OutTransitionType = arrTransitions(0)
            Me.OutTransitionSpeed = CInt(arrTransitions(1))
            Me.TransitionOutTo = arrTransitions(2)
            Me.InTransitionType = arrTransitions(3)
            Me.InTransitionSpeed = CInt(arrTransitions(4))
            ' A five-field string such as "Wipe 20 Black FadeIn 30" has Count 5, so UseDefault
            ' becomes True; reading index 6 then throws and the color stays 0.
            If arrTransitions.Count > 5 Then
                ' Under Option Compare Text this match ignores case, so "true" also counts.
                Me.UseDefault = (arrTransitions(5) = "True")
            Else
                Me.UseDefault = True
            End If
            ' The color is present only when there are seven or more fields; with six, this index
            ' throws and the color stays 0.
            Me.TransitionOutToColor = CInt(arrTransitions(6))
        Catch ex As Exception
            'do nothing... but use defaults...
        End Try
    End Sub

    ''' <summary>
    ''' Entry n-1 of the "*"-separated setting belongs to feed n, so feed 2 reads entry 1. A feed
    ''' number beyond the stored entries throws here, outside LoadFromString's Try, and reaches the
    ''' caller.
    ''' </summary>
    Friend Sub LoadDefaultForSongs(ByVal PassedFeedNumber As Integer)
        'This sub should load the default song transitions from the settings.
        Dim strTransitions() As String

        strTransitions = Split(My.Settings.DefaultTransitionsSongs, "*")

        If PassedFeedNumber = 0 Then
            Me.LoadFromString(strTransitions(modPublicFunctionsAndSubs.GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber - 1))
        Else
            Me.LoadFromString(strTransitions(PassedFeedNumber - 1))
        End If
        ' The stored flag is overridden, so song defaults always come back marked as defaults.
        Me.UseDefault = True
    End Sub

    ''' <summary>
    ''' Every property is a value type or an immutable string, so later changes to the copy do not
    ''' affect this object.
    ''' </summary>
    Friend Function Clone() As clsTransition
        Dim clsTrans As New clsTransition

        With clsTrans
            .InTransitionSpeed = Me.InTransitionSpeed
            .InTransitionType = Me.InTransitionType
            .OutTransitionSpeed = Me.OutTransitionSpeed
            .TransitionOutTo = Me.TransitionOutTo
            .OutTransitionType = Me.OutTransitionType
            .UseDefault = Me.UseDefault
            .TransitionOutToColor = Me.TransitionOutToColor
        End With

        Clone = clsTrans
    End Function

    ''' <summary>
    ''' UseDefault is cleared so the result is not treated as a default setting; the speeds are 30,
    ''' not the 40 that LoadFromString falls back to.
    ''' </summary>
    Friend Sub SetToNone()
        'Set transitions of this object to "none"
        Me.InTransitionSpeed = 30
        Me.OutTransitionSpeed = 30
        Me.InTransitionType = "None"
        Me.OutTransitionType = "None"
        Me.TransitionOutTo = "Background"
        Me.TransitionOutToColor = 0
        Me.UseDefault = False
    End Sub

    ''' <summary>
    ''' Uses the same per-feed lookup as LoadDefaultForSongs, but keeps the UseDefault value parsed
    ''' from the stored entry.
    ''' </summary>
    Friend Sub LoadDefaultForFadeToBackground(ByVal PassedFeedNumber As Integer)
        'Set the transitions for Fade to Background to their defaults (from settings)
        Dim strTransitions() As String

        strTransitions = Split(My.Settings.FadeToBackgroundTransitions, "*")

        If PassedFeedNumber = 0 Then
            Me.LoadFromString(strTransitions(modPublicFunctionsAndSubs.GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber - 1))
        Else
            Me.LoadFromString(strTransitions(PassedFeedNumber - 1))
        End If
    End Sub

    ''' <summary>
    ''' Uses the same lookup on the fade-to-black setting; UseDefault comes from the stored entry.
    ''' </summary>
    Friend Sub LoadDefaultForFadeToBlack(ByVal PassedFeedNumber As Integer)
        'Set the transitions for Fade to black to the defaults (from settings)
        Dim strTransitions() As String

        strTransitions = Split(My.Settings.FadeToBlackTransitions, "*")

        If PassedFeedNumber = 0 Then
            Me.LoadFromString(strTransitions(modPublicFunctionsAndSubs.GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber - 1))
        Else
            Me.LoadFromString(strTransitions(PassedFeedNumber - 1))
        End If
    End Sub

    ''' <summary>
    ''' Uses the same lookup on the web setting; UseDefault comes from the stored entry.
    ''' </summary>
    Friend Sub LoadDefaultForWeb(ByVal PassedFeedNumber As Integer)
        'Set the transitions for web sites to the defaults (from settings)
        Dim strTransitions() As String

        strTransitions = Split(My.Settings.ShowWebTransitions, "*")
        If PassedFeedNumber = 0 Then
            Me.LoadFromString(strTransitions(modPublicFunctionsAndSubs.GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber - 1))
        Else
            Me.LoadFromString(strTransitions(PassedFeedNumber - 1))
        End If
    End Sub

    Friend Sub LoadDefaultForVideo(ByVal PassedFeedNumber As Integer)
        'Set the transitions for video to the defaults (from settings)
        Dim strTransitions() As String

        strTransitions = Split(My.Settings.ShowVideoTransitions, "*")
        If PassedFeedNumber = 0 Then
            Me.LoadFromString(strTransitions(modPublicFunctionsAndSubs.GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber - 1))
        Else
            Me.LoadFromString(strTransitions(PassedFeedNumber - 1))
        End If
    End Sub

    ''' <summary>
    ''' Like LoadDefaultForSongs, this forces UseDefault to True after loading.
    ''' </summary>
    Friend Sub LoadDefaultForAnnouncements(ByVal PassedFeedNumber As Integer)
        'Set the transitions for announcements to the defaults (from settings)
        Dim strTransitions() As String

        strTransitions = Split(My.Settings.AnnouncementTransitions, "*")
        If PassedFeedNumber = 0 Then
            Me.LoadFromString(strTransitions(modPublicFunctionsAndSubs.GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber - 1))
        Else
            Me.LoadFromString(strTransitions(PassedFeedNumber - 1))
        End If
        Me.UseDefault = True
    End Sub

    ''' <summary>
    ''' Uses the same lookup on the bible setting and keeps the parsed UseDefault value.
    ''' </summary>
    Friend Sub LoadDefaultForBible(ByVal PassedFeedNumber As Integer)
        'Set the transitions for the bible to the defaults (from settings)
        Dim strTransitions() As String

        strTransitions = Split(My.Settings.BibleTransitions, "*")
        If PassedFeedNumber = 0 Then
            Me.LoadFromString(strTransitions(modPublicFunctionsAndSubs.GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber - 1))
        Else
            Me.LoadFromString(strTransitions(PassedFeedNumber - 1))
        End If
    End Sub

    Friend Sub LoadDefaultForPictures(ByVal PassedFeedNumber As Integer)
        'Set the transitions for pictures to the defaults (from settings)
        Dim strTransitions() As String

        strTransitions = Split(My.Settings.ShowPictureTransitions, "*")
        If PassedFeedNumber = 0 Then
            Me.LoadFromString(strTransitions(modPublicFunctionsAndSubs.GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber - 1))
        Else
            Me.LoadFromString(strTransitions(PassedFeedNumber - 1))
        End If
    End Sub
    Friend Sub LoadDefaultForPPTPictures(ByVal PassedFeedNumber As Integer)
        'Set the transitions for presentation pictures to the defaults (from settings)
        Dim strTransitions() As String

        strTransitions = Split(My.Settings.ShowPPTPictureTransitions, "*")
        If PassedFeedNumber = 0 Then
            Me.LoadFromString(strTransitions(modPublicFunctionsAndSubs.GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber - 1))
        Else
            Me.LoadFromString(strTransitions(PassedFeedNumber - 1))
        End If
    End Sub

    ''' <summary>
    ''' Uses the same lookup on the logo setting and keeps the parsed UseDefault value.
    ''' </summary>
    Friend Sub LoadDefaultForLogo(ByVal PassedFeedNumber As Integer)
        'Set the transitions for the logo to the defaults (from settings)
        Dim strTransitions() As String

        strTransitions = Split(My.Settings.ShowLogoTransitions, "*")
        If PassedFeedNumber = 0 Then
            Me.LoadFromString(strTransitions(modPublicFunctionsAndSubs.GetFeedFromFeedName(My.Settings.PrimaryMonitorFeed).Settings.FeedNumber - 1))
        Else
            Me.LoadFromString(strTransitions(PassedFeedNumber - 1))
        End If
    End Sub

End Class
