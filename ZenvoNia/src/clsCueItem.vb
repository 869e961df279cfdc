' Holds one entry of a cue list and flattens it to and from a single delimited string. ToString
' joins nine fields in a fixed order and LoadFromString splits them back by position, so the two
' must always change together. For Bible items, PopulateFromVerseList packs verses into ItemData
' with a second delimiter and ToBibleVerseList unpacks them. That delimiter differs from the field
' delimiter, so a whole verse list fits inside one field. Option Compare Text makes string
' comparisons here, such as the item type check in ToolTipText, case-insensitive.
Option Compare Text

Imports ZenvoNia.modPublicFunctionsAndSubs
Imports VB = Microsoft.VisualBasic

Public Class clsCueItem

    Friend ErrorNumber As Integer
    Friend ErrorDescription As String

    ''' <summary>
    ''' Separates verses inside ItemData, so a Bible payload can sit inside a single field of
    ''' ToString's output without splitting it.
    ''' </summary>
    Friend BibleVerseDelimiter As String = Chr(6)
    ''' <summary>
    ''' Separates the fields that ToString writes and LoadFromString splits.
    ''' </summary>
    Private CueItemDelimiter As String = Chr(5)
    Private InternalTitle As String = ""
    Private InternalItemType As String = ""
    ''' <summary>
    ''' Unlike the other strings this starts as Nothing until it is set or loaded; string
    ''' concatenation in ToString treats it as empty.
    ''' </summary>
    Private InternalNotes As String
    Private InternalItemData As String = ""
    Private InternalAutorunTime As Integer = 0
    Private InternalAudioPlayerCommand As String = ""
    Private InternalExtra1 As String = ""

    ''' <summary>
    ''' Copies every backing field, including the error fields and the in and out points, so the
    ''' copy can be edited without touching this item.
    ''' </summary>
    Friend Function Clone() As clsCueItem
        Dim NewCueItem As New clsCueItem
        With NewCueItem
            .AudioPlayerCommand = InternalAudioPlayerCommand
            .AutorunTime = InternalAutorunTime
            .ErrorDescription = ErrorDescription
            .ErrorNumber = ErrorNumber
            .ItemData = InternalItemData
            .ItemType = InternalItemType
            .Title = InternalTitle
            .Notes = InternalNotes
            .InPoint = InternalInPoint
            .OutPoint = InternalOutPoint
            .Extra1 = InternalExtra1
        End With
        Return NewCueItem
    End Function

    Friend Function ToolTipText() As String
        ' Because of Option Compare Text, "song" or "SONG" also takes this branch, which parses
        ' ItemData as a whole song to build its tooltip.
        Select Case InternalItemType
            Case "Song"
                Return SongTools.WholeSongFromString(InternalItemData).TooltipText
            Case Else
                Return InternalTitle + " " + InternalItemType
        End Select
    End Function

#Region "Properties"
    Public Property Title() As String
        Get
            Return InternalTitle
        End Get
        Set(ByVal value As String)
            InternalTitle = value
        End Set
    End Property

    Public Property ItemType() As String
        Get
            Return InternalItemType
        End Get
        Set(ByVal value As String)
            InternalItemType = value
        End Set
    End Property

    Public Property Notes() As String
        Get
            Return InternalNotes
        End Get
        Set(ByVal value As String)
            InternalNotes = value
        End Set
    End Property

    Public Property ItemData() As String
        Get
            Return InternalItemData
        End Get
        Set(ByVal value As String)
            InternalItemData = value
        End Set
    End Property

    Public Property AutorunTime() As Integer
        Get
            Return InternalAutorunTime
        End Get
        Set(ByVal value As Integer)
            InternalAutorunTime = value
        End Set
    End Property

    Public Property AudioPlayerCommand() As String
        Get
            Return InternalAudioPlayerCommand
        End Get
        Set(ByVal value As String)
            InternalAudioPlayerCommand = value
        End Set
    End Property

    Public Property Extra1() As String
        Get
            Return InternalExtra1
        End Get
        Set(ByVal value As String)
            InternalExtra1 = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Does nothing when the list is Nothing or empty; otherwise it turns this item into a Bible
    ''' item titled by the passed reference.
    ''' </summary>
    Friend Sub PopulateFromVerseList(ByVal PassedVerseList As List(Of clsBibleVerse), ByVal PassedReference As String)
        If Not (PassedVerseList Is Nothing) Then
            If PassedVerseList.Count > 0 Then
                ' Each verse is appended with a trailing delimiter and the last one is trimmed
                ' off, so verses A and B give A, delimiter, B.
                InternalItemData = ""
                For Each MyBibleVerse As clsBibleVerse In PassedVerseList
                    InternalItemData &= MyBibleVerse.ToString & BibleVerseDelimiter
                Next
                'Remove the last delimiter character:
                InternalItemData = VB.Left(InternalItemData, Len(InternalItemData) - 1)

                InternalItemType = "Bible"

                'Now create the title
                InternalTitle = PassedReference
                ' Notes and Extra1 are reset so values from an earlier use of this item do not
                ' carry over; AutorunTime, AudioPlayerCommand and the in and out points are kept.
                InternalNotes = ""
                InternalExtra1 = ""

            End If
        End If
    End Sub

    Friend Function ToBibleVerseList() As List(Of clsBibleVerse)
        Dim Counter As Integer
        Dim MyStrings() As String
        Dim MyBibleVerse As clsBibleVerse
        Dim RetVal As List(Of clsBibleVerse)

        ' An empty ItemData splits into one empty string, so the result then holds one verse
        ' populated from an empty string rather than no verses.
        MyStrings = Split(InternalItemData, BibleVerseDelimiter)
        RetVal = New List(Of clsBibleVerse)
        For Counter = 0 To MyStrings.Count - 1
            MyBibleVerse = New clsBibleVerse
            MyBibleVerse.PopulateFromString(MyStrings(Counter))
            RetVal.Add(MyBibleVerse)
        Next Counter
        Return RetVal
    End Function

    ''' <summary>
    ''' LoadFromString stores -1 here when the field is blank or not numeric, while a freshly
    ''' created item holds 0.
    ''' </summary>
    Private InternalInPoint As Integer
    Public Property InPoint As Integer
        Get
            Return InternalInPoint
        End Get
        Set(ByVal value As Integer)
            InternalInPoint = value
        End Set
    End Property

    Private InternalOutPoint As Integer
    Public Property OutPoint As Integer
        Get
            Return InternalOutPoint
        End Get
        Set(ByVal value As Integer)
            InternalOutPoint = value
        End Set
    End Property

    ''' <summary>
    ''' Field order is title, type, data, notes, autorun time, audio command, in point, out point,
    ''' Extra1, and LoadFromString reads them back by these positions.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return InternalTitle + CueItemDelimiter + InternalItemType + CueItemDelimiter + InternalItemData + CueItemDelimiter + _
            InternalNotes + CueItemDelimiter + InternalAutorunTime.ToString + CueItemDelimiter + _
            InternalAudioPlayerCommand + CueItemDelimiter + InternalInPoint.ToString + CueItemDelimiter + InternalOutPoint.ToString + CueItemDelimiter + InternalExtra1

    End Function

    Friend Sub LoadFromString(ByVal PassedString As String)
        Dim MyStrings() As String
        ' Positions 0 through 7 are indexed directly, so a string with fewer than eight fields
        ' raises an index error; only the ninth field, Extra1, may be absent.
        MyStrings = Split(PassedString, CueItemDelimiter)
        InternalTitle = MyStrings(0)
        InternalItemType = MyStrings(1)
        InternalItemData = MyStrings(2)
        InternalNotes = MyStrings(3)
        ' The text is converted implicitly to Integer, so a non-numeric autorun field throws here.
        InternalAutorunTime = MyStrings(4)
        InternalAudioPlayerCommand = MyStrings(5)
        ' A blank or non-numeric field gives -1, so "abc" becomes -1 and "120" becomes 120.
        If MyStrings(6) = "" Or Not (IsNumeric(MyStrings(6))) Then
            InternalInPoint = -1
        Else
            InternalInPoint = CInt(MyStrings(6))
        End If
        If MyStrings(7) = "" Or Not (IsNumeric(MyStrings(7))) Then
            InternalOutPoint = -1
        Else
            InternalOutPoint = CInt(MyStrings(7))
        End If

        ' A string with only eight fields has no index 8; the exception is swallowed and Extra1
        ' keeps its previous value.
        Try
            InternalExtra1 = MyStrings(8)
        Catch
            'No worries
        End Try
    End Sub
End Class
