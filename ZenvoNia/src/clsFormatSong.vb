' Carries a song piece title and a full-text flag as two plain get/set properties, with no checks
' and no defaults beyond those of their types.
Option Compare Text

Public Class clsFormatSong
    Private InternalSongPieceTitle As String
    Private InternalShowFullText As Boolean
    Public Property SongPieceTitle As String
        Get
            Return InternalSongPieceTitle
        End Get
        Set(value As String)
            InternalSongPieceTitle = value
        End Set
    End Property
    Public Property ShowFullText As Boolean
        Get
            Return InternalShowFullText
        End Get
        Set(value As Boolean)
            InternalShowFullText = value
        End Set
    End Property
End Class
