Option Compare Text

''' <summary>
''' An announcement: titled slides of text (with optional alternate-language text) that the song
''' controller shows like a song's pieces, with its own five templates, five transitions, display
''' region and text box. Stored as one "|"-delimited line of nine fields, in the order
''' Title|Templates|TemplateDefaults|Transitions|Region|TextBoxStyle|TextBoxColor|FrameColor|Slides.
''' ToString and LoadFromString must keep that order. The slides come last and take the rest of the
''' line, so their text may hold "|"; a "|" in the title shifts every later field.
''' </summary>
Public Class clsAnnouncement
    Private Const Delimiter As String = "|"

    Public Property Title As String = ""
    Public Property TextPieces As New List(Of clsSongPiece)
    ' One entry per feed, feed 1 first: a template path (or symbol path), or "Default".
    Public Property ProjectorDisplayTemplates As List(Of String) = SongTools.CreateDefaultTemplateList()
    ' One "True"/"False" per feed: "True" means that feed uses the default announcement template.
    Public Property PRJDefaultList As List(Of String) = SongTools.CreateDefaultPRJsUseDefaultList()
    Public Property Transitions As New List(Of clsTransition)
    Public Property DisplayRegion As clsRegion = RegionFromDescription("Whole screen")
    ' "None", "Plain", "Shadowed" or "Framed".
    Public Property TextBoxStyle As String = "None"
    ' OLE colours of the text box and of its frame or shadow.
    Public Property TextBoxColor As Integer
    Public Property FrameColor As Integer

    ''' <summary>
    ''' Slides play in the order they were typed, so the play order is the slide titles in order.
    ''' </summary>
    Public ReadOnly Property PlayOrder As List(Of String)
        Get
            Dim Order As New List(Of String)
            For Each Piece As clsSongPiece In TextPieces
                Order.Add(Piece.PieceTitle)
            Next
            Return Order
        End Get
    End Property

    Public Overrides Function ToString() As String
        Dim TransitionString As String = ""
        ' Transitions are joined by "*" (each is itself seven space-separated fields).
        For Each T As clsTransition In Transitions
            If TransitionString <> "" Then TransitionString &= "*"
            TransitionString &= T.ToString
        Next
        Return Title & Delimiter &
            ProjDisplayTemplateOrTransitionListToDelimitedString(ProjectorDisplayTemplates, "*") & Delimiter &
            ProjDisplayTemplateOrTransitionListToDelimitedString(PRJDefaultList, "*") & Delimiter &
            TransitionString & Delimiter &
            DisplayRegion.ToStringForSave & Delimiter &
            TextBoxStyle & Delimiter &
            TextBoxColor.ToString & Delimiter &
            FrameColor.ToString & Delimiter &
            SongTools.SongPiecesToLyricString(TextPieces)
    End Function

    Friend Sub LoadFromString(ByVal PassedString As String)
        ' Fields are read in order, as in WholeSongFromString. A field that cannot be read ends the
        ' parse; the fields before it keep their loaded values and the rest keep their defaults.
        Dim Fields() As String = Split(PassedString, Delimiter, 9)
        Try
            Title = Fields(0)
            ProjectorDisplayTemplates = ProjDisplayTemplateOrTransitionStringToList(Fields(1), "*")
            PRJDefaultList = ProjDisplayTemplateOrTransitionStringToList(Fields(2), "*")
            Transitions = New List(Of clsTransition)
            For Each Part As String In Split(Fields(3), "*")
                If Part <> "" Then
                    Dim T As New clsTransition
                    T.LoadFromString(Part)
                    Transitions.Add(T)
                End If
            Next
            DisplayRegion = New clsRegion
            DisplayRegion.LoadFromString(Fields(4))
            TextBoxStyle = Fields(5)
            TextBoxColor = CInt(Fields(6))
            FrameColor = CInt(Fields(7))
            TextPieces = SongTools.LyricStringToSongPieces(Fields(8))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The title, then each slide as a "&lt;slide title&gt;" line followed by its text, the same
    ''' layout the announcement editor uses.
    ''' </summary>
    Friend Function QuickViewText() As String
        Dim Text As String = Title
        For Each Piece As clsSongPiece In TextPieces
            Text &= vbCrLf & vbCrLf & "<" & Piece.PieceTitle & ">" & vbCrLf & Piece.PieceText
        Next
        Return Text
    End Function

    ''' <summary>
    ''' Width in PassedLabel's font of the widest slide line, of the passed slides or else of all.
    ''' </summary>
    Friend Function LongestLineSize(ByVal PassedLabel As Label, Optional ByVal PassedLyricList As List(Of clsSongPiece) = Nothing) As Integer
        If PassedLyricList Is Nothing Then PassedLyricList = TextPieces
        Return SongTools.LongestLineSize(Nothing, PassedLabel, PassedLyricList)
    End Function
End Class
