Option Compare Text

''' <summary>
''' One verse in the primary and alternate languages, with the reference line shown at the top of
''' its slide.
''' </summary>
Public Class clsBibleVerse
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

    Private InternalAltLangBookTitle As String
    Public Property AltLangBookTitle() As String
        Get
            Return InternalAltLangBookTitle
        End Get
        Set(ByVal value As String)
            InternalAltLangBookTitle = value
        End Set
    End Property

    Private InternalBookTitle As String
    Public Property BookTitle() As String
        Get
            Return InternalBookTitle
        End Get
        Set(ByVal value As String)
            InternalBookTitle = value
        End Set
    End Property

    Private InternalBookNumber As Integer
    Public Property BookNumber() As Integer
        Get
            Return InternalBookNumber
        End Get
        Set(ByVal value As Integer)
            InternalBookNumber = value
        End Set
    End Property

    Private InternalChapterNumber As Integer
    Public Property ChapterNumber() As Integer
        Get
            Return InternalChapterNumber
        End Get
        Set(ByVal value As Integer)
            InternalChapterNumber = value
        End Set
    End Property

    Private InternalVerseNumber As Integer
    Public Property VerseNumber() As Integer
        Get
            Return InternalVerseNumber
        End Get
        Set(ByVal value As Integer)
            InternalVerseNumber = value
        End Set
    End Property

    Private InternalVerseText As String
    Public Property VerseText() As String
        Get
            Return InternalVerseText
        End Get
        Set(ByVal value As String)
            InternalVerseText = value
        End Set
    End Property

    Private InternalAltLangVerseText As String
    Public Property AltLangVerseText() As String
        Get
            Return InternalAltLangVerseText
        End Get
        Set(ByVal value As String)
            InternalAltLangVerseText = value
        End Set
    End Property

    Private InternalReference As String    ' This would be the PRI LANG book name followed by the chapter followed by the verse - the top line of the slide.
    Public Property Reference() As String
        Get
            Return InternalReference
        End Get
        Set(ByVal value As String)
            InternalReference = value
        End Set
    End Property

    Private InternalAltLangReference As String ' As above but in alt lang.
    Public Property AltLangReference() As String
        Get
            Return InternalAltLangReference
        End Get
        Set(ByVal value As String)
            InternalAltLangReference = value
        End Set
    End Property

    ''' <summary>
    ''' Splits on carriage return only and drops the first line. When BibleBlankLineAfterReference
    ''' is on, it also drops the second line. The remaining lines are joined with CrLf. Example:
    ''' "John 3:16 KJV" CR "" CR "For God..." with the setting on gives "For God...". Empty text
    ''' yields "".
    ''' </summary>
    Friend Function PriLangVerseTextNoTitle() As String
        ' Returns the InternalVerseText with the top line removed (the top line is the Reference - e.g Matthew 1:1 NIV) and we remove the top line if it's set up to do that
        Dim ReturnValue As String
        Dim AllLines() As String
        Dim LineCounter As Integer

        Try
            AllLines = InternalVerseText.Split(ChrW(13))

            LineCounter = 0
            ReturnValue = ""
            For Each TempString As String In AllLines
                ' "Or" evaluates both sides, but both are plain comparisons, so evaluating both
                ' has no side effect.
                If (LineCounter < 1) Or (My.Settings.BibleBlankLineAfterReference And LineCounter < 2) Then
                    ' Rejig the verse text so it doesn't contain the first line - which is the Reference.
                Else
                    ' Build a new verse string
                    If ReturnValue.Length > 0 Then
                        ReturnValue = ReturnValue & ControlChars.CrLf
                    End If
                    ReturnValue = ReturnValue & TempString
                End If
                LineCounter = LineCounter + 1
            Next
        Catch
            ' If the text is Nothing, Split throws and the text is returned unchanged.
            ReturnValue = InternalVerseText
        End Try

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Same rules as PriLangVerseTextNoTitle, applied to the alternate-language text.
    ''' </summary>
    Friend Function AltLangVerseTextNoTitle() As String
        ' Returns the InternalAltLangVerseText with the top line removed (the top line is the Reference - e.g Matthew 1:1 NIV) and we remove the top line if it's set up to do that
        Dim ReturnValue As String
        Dim AllLines() As String
        Dim LineCounter As Integer

        Try
            AllLines = InternalAltLangVerseText.Split(ChrW(13))

            LineCounter = 0
            ReturnValue = ""
            For Each TempString As String In AllLines
                If (LineCounter < 1) Or (My.Settings.BibleBlankLineAfterReference And LineCounter < 2) Then
                    ' Rejig the verse text so it doesn't contain the first line - which is the Reference.
                Else
                    ' Build a new verse string
                    If ReturnValue.Length > 0 Then
                        ReturnValue = ReturnValue & ControlChars.CrLf
                    End If
                    ReturnValue = ReturnValue & TempString
                End If
                LineCounter = LineCounter + 1
            Next
        Catch
            ReturnValue = InternalAltLangVerseText
        End Try

        Return ReturnValue

    End Function

    Public Overrides Function ToString() As String
        Dim ReturnValue As String = ""
        ' Eleven "|"-separated fields in the same order as the indexes read by PopulateFromString.
        ' A "|" inside the verse text or a reference shifts every later field. String fields that
        ' are Nothing are written as empty.
        ReturnValue = Me.InternalBookTitle & "|" & Me.InternalBookNumber.ToString & "|" & Me.InternalChapterNumber.ToString & "|" & Me.InternalVerseNumber.ToString _
            & "|" & Me.InternalReference & "|" & Me.InternalVersion & "|" & Me.InternalVerseText _
            & "|" & InternalAltLangBookTitle & "|" & Me.InternalAltLangReference & "|" & Me.InternalAltLangVerseText _
            & "|" & Me.InternalAltLangVersion
        Return ReturnValue
    End Function


    Public Sub PopulateFromString(ByVal PassedString As String)
        Dim SplitString() As String

        SplitString = Split(PassedString, "|", , CompareMethod.Text)
        ' All errors are swallowed and the caller gets no signal. A missing part or a non-numeric
        ' number field stops the load at that field, and fields assigned before it keep their new
        ' values.
        Try
            InternalBookTitle = SplitString(0)
            InternalBookNumber = CInt(SplitString(1))
            InternalChapterNumber = CInt(SplitString(2))
            InternalVerseNumber = CInt(SplitString(3))
            InternalReference = SplitString(4)
            InternalVersion = SplitString(5)
            InternalVerseText = SplitString(6)
            InternalAltLangBookTitle = SplitString(7)
            InternalAltLangReference = SplitString(8)
            InternalAltLangVerseText = SplitString(9)
            InternalAltLangVersion = SplitString(10)
        Catch
        End Try

    End Sub
End Class
