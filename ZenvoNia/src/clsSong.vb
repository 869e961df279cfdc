' Holds one song's metadata, lyric pieces and layout settings, and tracks unsaved edits through
' the Dirty flag, which most setters raise. The print, display and projector getters substitute
' generated defaults when nothing usable is stored, so callers never see an empty format list.
' PRJDefaults and ProjectorDisplayTemplateFilenames work as a pair of five-slot lists, where a
' flag of "True" hides the stored filename. Option Compare Text makes every string comparison here
' case-insensitive, so "default" and "TRUE" match too.
Option Compare Text

Public Class clsSong
    ''' <summary>
    ''' Its setter does not raise Dirty, and neither do the setters of ShowTitleAuthorCopyrightOn,
    ''' FirstLine, PRJDefaults and RecordId.
    ''' </summary>
    Public Property CreationDate() As Date
    Public Property ShowTitleAuthorCopyrightOn() As String
        Get
            ' Appending "" turns a Nothing field into an empty string, so callers get "" rather
            ' than Nothing; FirstLine, Notes, User1 and User2 do the same, while Title, Author and
            ' the other plain getters can return Nothing.
            Return m_ShowTitleAuthorCopyrightOn & ""
        End Get
        Set(ByVal value As String)
            m_ShowTitleAuthorCopyrightOn = value
        End Set
    End Property
    Dim m_ShowTitleAuthorCopyrightOn As String

    Public Property FirstLine() As String
        Get
            Return m_FirstLine & ""
        End Get
        Set(ByVal value As String)
            m_FirstLine = value
        End Set
    End Property
    Dim m_FirstLine As String

    ''' <summary>
    ''' Only the setters raise this flag, so adding to or removing from a list returned by a getter
    ''' leaves Dirty unchanged.
    ''' </summary>
    Public Property Dirty() As Boolean
    Public Property Lyrics() As List(Of clsSongPiece)
        Get
            Return m_Lyrics
        End Get
        Set(ByVal value As List(Of clsSongPiece))
            m_Lyrics = value
            Dirty = True
        End Set
    End Property
    ''' <summary>
    ''' Starts as an empty list, while m_PlayOrder and m_Transitions start as Nothing until they are
    ''' assigned.
    ''' </summary>
    Dim m_Lyrics As New List(Of clsSongPiece)

    Public Property PrintFormat() As List(Of clsFormatSong)
        Get
            ' The field can be Nothing because the setter accepts Nothing without checking.
            If IsNothing(m_PrintFormat) Then
                Return modPublicFunctionsAndSubs.SongTools.CreateDefaultPrintFormat(Me)
            Else
                ' The generated default is returned without being stored in m_PrintFormat, so
                ' edits made to it are kept only if the caller assigns it back through the setter.
                If m_PrintFormat.Count = 0 Then Return modPublicFunctionsAndSubs.SongTools.CreateDefaultPrintFormat(Me)
                ' A stored list whose first entry is titled "Default" is treated as a request for
                ' the generated format, even if later entries exist.
                If m_PrintFormat(0).SongPieceTitle = "Default" Then
                    Return modPublicFunctionsAndSubs.SongTools.CreateDefaultPrintFormat(Me)
                End If
            End If
            Return m_PrintFormat
        End Get
        Set(ByVal value As List(Of clsFormatSong))
            m_PrintFormat = value
            Dirty = True
        End Set
    End Property

    Dim m_PrintFormat As New List(Of clsFormatSong)

    Public Property DisplayFormat() As List(Of clsFormatSong)
        Get
            If IsNothing(m_DisplayFormat) Then
                Return modPublicFunctionsAndSubs.SongTools.CreateDefaultDisplayFormat(Me)
            Else
                If m_DisplayFormat.Count = 0 Then Return modPublicFunctionsAndSubs.SongTools.CreateDefaultDisplayFormat(Me)
                If m_DisplayFormat(0).SongPieceTitle = "Default" Then
                    Return modPublicFunctionsAndSubs.SongTools.CreateDefaultDisplayFormat(Me)
                End If
            End If
            Return m_DisplayFormat
        End Get
        Set(ByVal value As List(Of clsFormatSong))
            m_DisplayFormat = value
            Dirty = True
        End Set
    End Property

    Dim m_DisplayFormat As New List(Of clsFormatSong)

    Public Property ProjectorDisplayTemplateFilenames() As List(Of String)
        Get
            If IsNothing(m_PRJDefaults) Then
                InitializePRJDefaults()
            End If
            ' A list with fewer than five entries is thrown away and rebuilt as five "True" flags,
            ' so any "False" entries it held are lost.
            If m_PRJDefaults.Count < 5 Then
                InitializePRJDefaults()
            End If
            Dim SongsPrjDefaults As New List(Of String)
            ' Always yields exactly five entries. A slot whose PRJDefaults flag is "True" reports
            ' "Default", as does a slot with no stored filename; otherwise it reports the stored
            ' filename at the same index.
            For intcount As Integer = 0 To 4
                ' For example, flags False, True, False, False, False with stored filenames "a"
                ' and "b" give "a", "Default", "Default", "Default", "Default". Slot 1 is blocked
                ' by its flag, and slots 2 to 4 have no stored filename.
                If m_PRJDefaults(intcount) = "True" OrElse IsNothing(m_ProjectorDisplayTemplateFilenames) OrElse m_ProjectorDisplayTemplateFilenames.Count <= intcount Then
                    SongsPrjDefaults.Add("Default")
                Else
                    SongsPrjDefaults.Add(m_ProjectorDisplayTemplateFilenames(intcount))
                End If
            Next
            ' A new list is built on each call, so changing it does not change the stored
            ' filenames.
            Return SongsPrjDefaults
        End Get
        Set(ByVal value As List(Of String))
            m_ProjectorDisplayTemplateFilenames = value
            Dirty = True
        End Set
    End Property
    'ProjectorDisplayTemplateFilenames as strings
    Dim m_ProjectorDisplayTemplateFilenames As List(Of String)
    ''' <summary>
    ''' Returns the raw stored list, which may be Nothing or have any length, with no check against
    ''' the PRJDefaults flags.
    ''' </summary>
    Public ReadOnly Property ProjectorDisplayTemplateFilenamesIgnoringUseDefaults() As List(Of String)
        Get
            Return m_ProjectorDisplayTemplateFilenames
        End Get
    End Property
    ''' <summary>
    ''' Sets all five slots to "True", so every projector template falls back to "Default".
    ''' </summary>
    Friend Sub InitializePRJDefaults()
        m_PRJDefaults = New List(Of String)
        For intCount As Integer = 0 To 4
            m_PRJDefaults.Add("True")
        Next
    End Sub
    Public Property PRJDefaults() As List(Of String)
        Get
            If IsNothing(m_PRJDefaults) Then
                InitializePRJDefaults()
            End If
            If m_PRJDefaults.Count < 5 Then
                InitializePRJDefaults()
            End If
            Return m_PRJDefaults
        End Get
        Set(ByVal value As List(Of String))
            ' Stored as given with no length check; the getter replaces a list shorter than five
            ' entries on its next read.
            m_PRJDefaults = value
        End Set
    End Property
    Dim m_PRJDefaults As List(Of String)

    Public Property CCLINumber() As String
        Get
            Return m_CCLINumber
        End Get
        Set(ByVal value As String)
            m_CCLINumber = value
            Dirty = True
        End Set
    End Property
    Dim m_CCLINumber As String

    Public Property RecordId() As Long

    Public Property Title() As String
        Get
            Return m_Title
        End Get
        Set(ByVal value As String)
            m_Title = value
            Dirty = True
        End Set
    End Property
    Dim m_Title As String

    Public Property Author() As String
        Get
            Return m_Author
        End Get
        Set(ByVal value As String)
            m_Author = value
            Dirty = True
        End Set
    End Property
    Dim m_Author As String

    Public Property Copyright() As String
        Get
            Return m_Copyright
        End Get
        Set(ByVal value As String)
            m_Copyright = value
            Dirty = True
        End Set
    End Property
    Dim m_Copyright As String

    Public Property Publisher() As String
        Get
            Return m_Publisher
        End Get
        Set(ByVal value As String)
            m_Publisher = value
            Dirty = True
        End Set
    End Property
    Dim m_Publisher As String

    Public Property Key() As String
        Get
            Return m_Key
        End Get
        Set(ByVal value As String)
            m_Key = value
            Dirty = True
        End Set
    End Property
    Dim m_Key As String

    Public Property Category() As String
        Get
            Return m_Category
        End Get
        Set(ByVal value As String)
            m_Category = value
            Dirty = True
        End Set
    End Property
    Dim m_Category As String

    Public Property PlayOrder() As List(Of String)
        Get
            Return m_PlayOrder
        End Get
        Set(ByVal value As List(Of String))
            m_PlayOrder = value
            Dirty = True
        End Set
    End Property
    Dim m_PlayOrder As List(Of String)

    Public Property Notes() As String
        Get
            Return m_Notes & ""
        End Get
        Set(ByVal value As String)
            m_Notes = value
            Dirty = True
        End Set
    End Property
    Dim m_Notes As String

    Public Property User1() As String
        Get
            Return m_User1 & ""
        End Get
        Set(ByVal value As String)
            m_User1 = value
            Dirty = True
        End Set
    End Property
    Dim m_User1 As String

    Public Property User2() As String
        Get
            Return m_User2 & ""
        End Get
        Set(ByVal value As String)
            m_User2 = value
            Dirty = True
        End Set
    End Property
    Dim m_User2 As String

    Public Property HymnalNumber() As String
        Get
            Return m_HymnalNumber
        End Get
        Set(ByVal value As String)
            m_HymnalNumber = value
            Dirty = True
        End Set
    End Property
    Dim m_HymnalNumber As String

    Public Property Transitions() As List(Of clsTransition)
        Get
            Return m_Transitions
        End Get
        Set(ByVal value As List(Of clsTransition))
            m_Transitions = value
            Dirty = True
        End Set
    End Property
    Dim m_Transitions As List(Of clsTransition)


    Friend Function TooltipText() As String
        ' The & operator treats Nothing as an empty string. With Title "A", Author "B" and the
        ' rest Nothing, the result is "A By: B" followed by three spaces and "-Double-click to
        ' select."
        TooltipText = Me.Title & " By: " & Me.Author & " " & Me.Copyright & " " & Me.Publisher & " -Double-click to select."
    End Function


End Class
