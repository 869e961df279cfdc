' Holds a Bible passage range as strings (title, primary and alternate-language text and version,
' and the from/to book, chapter and verse) and turns it into one delimited line and back. ToString
' joins eleven fields in a fixed order, and LoadFromString splits a line on Delimiter and assigns
' the pieces by position in that same order, so the two methods must change together. The
' alternate-language title and books are kept only through their properties and are not part of
' either string form.
Option Compare Text

Public Class clsBiblePassage
    ''' <summary>
    ''' Separator used by both ToString and LoadFromString. A field value that contains it splits
    ''' into extra pieces when read back, which shifts every later field by one position.
    ''' </summary>
    Private Delimiter As String = "~"
    ''' <summary>
    ''' Holds the exception message from the last LoadFromString that failed. It is not cleared on a
    ''' later success, so read it only after a False return.
    ''' </summary>
    Friend ErrorDescription As String = ""

    Private InternalTitle As String
    Public Property Title() As String
        Get
            Return InternalTitle
        End Get
        Set(ByVal value As String)
            InternalTitle = value
        End Set
    End Property

    Private InternalAltLangTitle As String
    Public Property AltLangTitle() As String
        Get
            Return InternalAltLangTitle
        End Get
        Set(ByVal value As String)
            InternalAltLangTitle = value
        End Set
    End Property

    Private InternalAltLangText As String
    Public Property AltLangText() As String
        Get
            Return InternalAltLangText
        End Get
        Set(ByVal value As String)
            InternalAltLangText = value
        End Set
    End Property

    Private InternalText As String
    Public Property Text() As String
        Get
            Return InternalText
        End Get
        Set(ByVal value As String)
            InternalText = value
        End Set
    End Property

    Private InternalAltLangFromBook As String
    Public Property AltLangFromBook() As String
        Get
            Return InternalAltLangFromBook
        End Get
        Set(ByVal value As String)
            InternalAltLangFromBook = value
        End Set
    End Property

    Private InternalFromBook As String
    Public Property FromBook() As String
        Get
            Return InternalFromBook
        End Get
        Set(ByVal value As String)
            InternalFromBook = value
        End Set
    End Property

    Private InternalAltLangToBook As String
    Public Property AltLangToBook() As String
        Get
            Return InternalAltLangToBook
        End Get
        Set(ByVal value As String)
            InternalAltLangToBook = value
        End Set
    End Property

    Private InternalToBook As String
    Public Property ToBook() As String
        Get
            Return InternalToBook
        End Get
        Set(ByVal value As String)
            InternalToBook = value
        End Set
    End Property


    Private InternalFromChapter As String
    Public Property FromChapter() As String
        Get
            Return InternalFromChapter
        End Get
        Set(ByVal value As String)
            InternalFromChapter = value
        End Set
    End Property

    Private InternalToChapter As String
    Public Property ToChapter() As String
        Get
            Return InternalToChapter
        End Get
        Set(ByVal value As String)
            InternalToChapter = value
        End Set
    End Property

    Private InternalFromVerse As String
    Public Property FromVerse() As String
        Get
            Return InternalFromVerse
        End Get
        Set(ByVal value As String)
            InternalFromVerse = value
        End Set
    End Property

    Private InternalToVerse As String
    Public Property ToVerse() As String
        Get
            Return InternalToVerse
        End Get
        Set(ByVal value As String)
            InternalToVerse = value
        End Set
    End Property

    Private InternalVersion As String
    Public Property Version() As String
        Get
            Return InternalVersion
        End Get
        Set(ByVal value As String)
            InternalVersion = value
        End Set
    End Property

    Private InternalAltLangVersion As String
    Public Property AltLangVersion() As String
        Get
            Return InternalAltLangVersion
        End Get
        Set(ByVal value As String)
            InternalAltLangVersion = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Dim ReturnValue As String = ""

        ' Fields are joined in the order Title, Text, AltLangText, Version, AltLangVersion,
        ' FromBook, ToBook, FromChapter, ToChapter, FromVerse, ToVerse. Only the first joint uses
        ' modPublicFunctionsAndSubs.CueCopyPasteDelimiter; each later joint uses Delimiter. A
        ' field that is Nothing concatenates as an empty string.
        ReturnValue = InternalTitle & modPublicFunctionsAndSubs.CueCopyPasteDelimiter & InternalText & Me.Delimiter _
            & InternalAltLangText & Me.Delimiter & InternalVersion & Me.Delimiter & InternalAltLangVersion & Me.Delimiter _
            & InternalFromBook & Me.Delimiter & InternalToBook & Me.Delimiter _
            & InternalFromChapter & Me.Delimiter & InternalToChapter & Me.Delimiter & InternalFromVerse & Me.Delimiter & InternalToVerse

        Return ReturnValue

    End Function


    Friend Function LoadFromString(ByVal PassedString As String) As Boolean
        ' Returns true if the passed string could be parsed

        Dim ReturnValue As Boolean = True
        Dim Splitstring() As String

        ' Split keeps empty pieces, so "a~~b" gives three entries with an empty middle one, and an
        ' empty field still holds its position.
        Splitstring = Split(PassedString, Me.Delimiter, , CompareMethod.Text)

        ' Pieces are assigned in order until one is missing. For "T~X~Y", Title, Text and
        ' AltLangText are set, then index 3 throws, so the later fields keep their old values and
        ' the method returns False. Pieces past the eleventh are ignored.
        Try
            InternalTitle = Splitstring(0)
            InternalText = Splitstring(1)
            InternalAltLangText = Splitstring(2)
            InternalVersion = Splitstring(3)
            InternalAltLangVersion = Splitstring(4)

            InternalFromBook = Splitstring(5)
            InternalToBook = Splitstring(6)
            InternalFromChapter = Splitstring(7)
            InternalToChapter = Splitstring(8)
            InternalFromVerse = Splitstring(9)
            InternalToVerse = Splitstring(10)
        Catch ex As Exception
            ReturnValue = False
            ErrorDescription = ex.Message
        End Try

        Return ReturnValue

    End Function


End Class
