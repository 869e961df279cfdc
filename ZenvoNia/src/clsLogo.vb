' Holds the settings of a logo, either a single picture or video file ("Simple") or styled text
' drawn through display templates, and converts them to and from one delimited string for saving.
' ShowLogo sends the logo to a list of feeds through the shared feed controller, switching its
' override flags around the display call and then marking each feed's tab. Option Compare Text
' makes the string tests here case-insensitive.
Option Compare Text

Public Class clsLogo

    ''' <summary>
    ''' Separates the saved fields; no field may contain "|" or the split in LoadFromString shifts
    ''' every later field.
    ''' </summary>
    Private Delimiter As String = "|"
    Friend MyFeedController As clsFeedController

    Private InternalFontSizeAdjust As Integer
    Private InternalType As String
    Private InternalSimpleFilename As String
    Private InternalComplexText As String
    Private InternalComplexPDTFilenames As List(Of String)
    Private InternalComplexBoxstyle As String
    Private InternalComplexBoxColor As Integer
    Private InternalComplexShadowColor As Integer
    Private InternalDisplayRegion As clsRegion
    Private InternalSimpleStretch As Boolean

    Public Sub New()
    End Sub

    Public Property FontSizeAdjust() As Integer
        Get
            Return InternalFontSizeAdjust
        End Get
        Set(ByVal value As Integer)
            InternalFontSizeAdjust = value
        End Set
    End Property

    Public Property Type() As String
        Get
            Return InternalType
        End Get
        Set(ByVal value As String)
            InternalType = value
        End Set
    End Property

    Public Property SimpleFilename() As String
        Get
            Return InternalSimpleFilename
        End Get
        Set(ByVal value As String)
            InternalSimpleFilename = value
        End Set
    End Property

    Public Property ComplexText() As String
        Get
            Return InternalComplexText
        End Get
        Set(ByVal value As String)
            InternalComplexText = value
        End Set
    End Property

    Public Property ComplexPDTFilenames() As List(Of String)
        Get
            Return InternalComplexPDTFilenames
        End Get
        Set(ByVal value As List(Of String))
            InternalComplexPDTFilenames = value
        End Set
    End Property

    Public Property ComplexBoxstyle() As String
        Get
            Return InternalComplexBoxstyle
        End Get
        Set(ByVal value As String)
            InternalComplexBoxstyle = value
        End Set
    End Property

    Public Property ComplexBoxColor() As Integer
        Get
            Return InternalComplexBoxColor
        End Get
        Set(ByVal value As Integer)
            InternalComplexBoxColor = value
        End Set
    End Property

    Public Property ComplexShadowColor() As Integer
        Get
            Return InternalComplexShadowColor
        End Get
        Set(ByVal value As Integer)
            InternalComplexShadowColor = value
        End Set
    End Property

    Public Property DisplayRegion() As clsRegion
        Get
            Return InternalDisplayRegion
        End Get
        Set(ByVal value As clsRegion)
            InternalDisplayRegion = value
        End Set
    End Property

    Public Property SimpleStretch() As Boolean
        Get
            Return InternalSimpleStretch
        End Get
        Set(ByVal value As Boolean)
            InternalSimpleStretch = value
        End Set
    End Property

    ''' <summary>
    ''' Writes ten fields in the fixed order LoadFromString reads them back by index; the template
    ''' list is nested with "*" as its own delimiter, and DisplayRegion must be set because its
    ''' ToStringForSave is called.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return InternalType & Delimiter & InternalSimpleFilename & Delimiter & InternalComplexText & Delimiter & _
                ProjDisplayTemplateOrTransitionListToDelimitedString(InternalComplexPDTFilenames, "*") & Delimiter & _
                InternalComplexBoxstyle & Delimiter & InternalComplexBoxColor.ToString & Delimiter & InternalComplexShadowColor.ToString & Delimiter & _
                InternalDisplayRegion.ToStringForSave & Delimiter & InternalFontSizeAdjust.ToString & Delimiter & SimpleStretch.ToString
    End Function

    Friend Sub LoadFromString(ByVal PassedString As String)
        ' Pieces 0 to 8 are required: a shorter string throws IndexOutOfRangeException, and CInt
        ' throws on a non-numeric color or size field.
        Dim Pieces() As String = Split(PassedString, Delimiter)
        InternalType = Pieces(0)
        InternalSimpleFilename = Pieces(1)
        InternalComplexText = Pieces(2)
        InternalComplexPDTFilenames = ProjDisplayTemplateOrTransitionStringToList(Pieces(3), "*")
        InternalComplexBoxstyle = Pieces(4)
        InternalComplexBoxColor = CInt(Pieces(5))
        InternalComplexShadowColor = CInt(Pieces(6))
        InternalDisplayRegion = New clsRegion
        InternalDisplayRegion.LoadFromString(Pieces(7))
        InternalFontSizeAdjust = CInt(Pieces(8))

        'Default to simple stretch if it doesn't exist (couldn't load it)
        InternalSimpleStretch = True
        ' Strings saved without the tenth field make Pieces(9) throw, which is swallowed to keep
        ' the True default; the comparison ignores case.
        Try
            InternalSimpleStretch = (Pieces(9) = "True")
        Catch ex As Exception
            'Just use the default
        End Try
    End Sub

    Friend Sub ShowLogo(PassedFeeds As List(Of clsProjector))
        ' Nothing or an empty list returns before the feed controller is touched.
        If PassedFeeds Is Nothing OrElse PassedFeeds.Count <= 0 Then Exit Sub
        FeedZeroTransition.LoadDefaultForLogo(0)
        ' Logo overrides are on and the Bible and announcement ones off while the logo is shown;
        ' logo overrides are reset after the display call.
        MyFeedController.UseLogoOverrides = True
        MyFeedController.UseBibleOverrides = False
        MyFeedController.UseAnnouncementOverrides = False
        Dim ShowLogoTransitionsList As List(Of clsTransition) = TransitionStringToList(My.Settings.ShowLogoTransitions)
        Dim LogoDisplayPDTs As New List(Of String)
        LogoDisplayPDTs = CopyStringList(Me.ComplexPDTFilenames)
        ' The first template name is used for feed 0, so ComplexPDTFilenames must hold at least
        ' one entry even for a Simple logo.
        Feed0PDTFilename = LogoDisplayPDTs(0)
        ' Any Type other than "Simple", in any letter case, takes the text path.
        If Me.Type = "Simple" Then
            ' A bare file name is resolved against the graphics folder and written back into
            ' SimpleFilename, so ToString saves the full path afterwards.
            If Me.SimpleFilename = NoPath(Me.SimpleFilename) Then Me.SimpleFilename = GetGraphicsFolder(False) & Me.SimpleFilename
            ' Video files are previewed and then played with the logo transitions; any other file
            ' is shown as a still picture, both using SimpleStretch.
            If isVideoExtention(ExtentionOnly(Me.SimpleFilename)) Then
                MyFeedController.VideoPreview(Me.SimpleFilename, PassedFeeds)
                MyFeedController.VideoPlay(Me.SimpleFilename, PassedFeeds, True, ShowLogoTransitionsList, True, False, Me.SimpleStretch.ToString, True, False, -1, -1)
            Else
                MyFeedController.ShowLogoPicture(Me.SimpleFilename, PassedFeeds, Me.SimpleStretch)
            End If
        Else
            MyFeedController.UseLogoOverrides = True
            ' The text path passes the copied template list, so the controller gets its own copy
            ' rather than this logo's list.
            MyFeedController.ShowText(Me.ComplexText, ShowLogoTransitionsList, PassedFeeds, "", "", "", "", "", "", "", LogoDisplayPDTs, "")
        End If
        MyFeedController.UseLogoOverrides = False
        ' Each passed feed's tab is marked as showing the logo, whichever path ran.
        For Each Feed As clsProjector In PassedFeeds
            frmMain.SetFeedTabStatus(Feed.FeedName, FeedStatusTypes.ShowLogo)
        Next
    End Sub
End Class
