''' <summary>
''' Holds four independent strings, each exposed through a read-write property that passes values
''' straight to and from its private field with no checks or conversion.
''' </summary>
Public Class clsSongPiece
    ''' <summary>
    ''' All four fields start as Nothing, so a getter returns Nothing until its setter runs.
    ''' </summary>
    Private InternalPieceText As String
    Private InternalAltLangPieceText As String
    Private InternalPieceTitle As String
    Private InternalNotes As String

    Public Property PieceText As String
        Get
            Return InternalPieceText
        End Get
        Set(value As String)
            InternalPieceText = value
        End Set
    End Property

    ''' <summary>
    ''' Stored separately from PieceText; setting one never changes the other.
    ''' </summary>
    Public Property AltLangPieceText As String
        Get
            Return InternalAltLangPieceText
        End Get
        Set(value As String)
            InternalAltLangPieceText = value
        End Set
    End Property

    Public Property PieceTitle As String
        Get
            Return InternalPieceTitle
        End Get
        Set(value As String)
            InternalPieceTitle = value
        End Set
    End Property

    Public Property Notes As String
        Get
            Return InternalNotes
        End Get
        Set(value As String)
            InternalNotes = value
        End Set
    End Property
End Class
