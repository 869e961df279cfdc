' Holds a chord's text together with an integer position into the lyrics; the text defaults to an
' empty string and the position to zero, and neither setter checks its value.
Option Compare Text
Option Explicit On

Public Class clsChord

    Private InternalChordText As String = ""
    Public Property ChordText() As String
        Get
            Return InternalChordText
        End Get
        Set(ByVal value As String)
            InternalChordText = value
        End Set
    End Property

    Private InternalPositionIntoLyrics As Integer = 0
    Public Property PositionIntoLyrics() As Integer
        Get
            Return InternalPositionIntoLyrics
        End Get
        Set(ByVal value As Integer)
            InternalPositionIntoLyrics = value
        End Set
    End Property
End Class
