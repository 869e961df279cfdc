' Holds one command sent over the network, with its content, display overrides, song details and a
' transition, and turns it into, or reads it back from, one text line joined by "~". ToString
' writes 24 fields and LoadFromString reads them back by index in the same order, so both must
' change together. The region travels as its name and the transition as its own string text, both
' rebuilt on loading. Clear resets every field except the transition before reuse, and
' ErrorDescription keeps the message of a failed load.
Option Compare Text
Option Explicit On
Option Strict On
Public Class clsNetworkRemoteCommand
    'this defines a message that goes over the network
    Private Delimiter As String = "~"
    ''' <summary>
    ''' Written only when LoadFromString fails and reset by Clear; a later successful load leaves an
    ''' older message in place.
    ''' </summary>
    Friend ErrorDescription As String = ""

    Private InternalCommandUniqueID As Integer
    Public Property CommandUniqueID() As Integer
        Get
            Return Me.InternalCommandUniqueID
        End Get
        Set(ByVal Value As Integer)
            Me.InternalCommandUniqueID = Value
        End Set
    End Property

    Private InternalCommandType As String
    Public Property CommandType() As String
        Get
            Return Me.InternalCommandType
        End Get
        Set(ByVal Value As String)
            Me.InternalCommandType = Value
        End Set
    End Property

    Private InternalCommandFilename As String
    Public Property CommandFilename() As String
        Get
            Return Me.InternalCommandFilename
        End Get
        Set(ByVal value As String)
            Me.InternalCommandFilename = value
        End Set
    End Property

    Private InternalCommandText As String
    Public Property CommandText() As String
        Get
            Return Me.InternalCommandText
        End Get
        Set(ByVal Value As String)
            Me.InternalCommandText = Value
        End Set
    End Property

    Private InternalCommandData As String
    Public Property CommandData() As String
        Get
            Return Me.InternalCommandData
        End Get
        Set(ByVal Value As String)
            Me.InternalCommandData = Value
        End Set
    End Property

    Private InternalRegionOverride As clsRegion
    Public Property RegionOverride() As clsRegion
        'home/range/other region/ etc.
        Get
            Return Me.InternalRegionOverride
        End Get
        Set(ByVal Value As clsRegion)
            Me.InternalRegionOverride = Value
        End Set
    End Property

    Private InternalLineSpacingOverride As Single
    Public Property LineSpacingOverride() As Single
        Get
            Return Me.InternalLineSpacingOverride
        End Get
        Set(ByVal Value As Single)
            Me.InternalLineSpacingOverride = Value
        End Set
    End Property

    Private InternalHorizCentOverride As String
    Public Property HorizCentOverride() As String
        Get
            Return Me.InternalHorizCentOverride
        End Get
        Set(ByVal Value As String)
            'how the text is aligned horizantally on the screen
            Me.InternalHorizCentOverride = Value
        End Set
    End Property

    ''' <summary>
    ''' Held as text; LoadFromString normalizes this field and the announcement and logo flags to
    ''' "True" or "False" through CBool, while UseBibleCenterFirstLine is kept exactly as sent.
    ''' </summary>
    Private InternalUseBibleOverrides As String
    Public Property UseBibleOverrides() As String
        Get
            Return Me.InternalUseBibleOverrides
        End Get
        Set(ByVal Value As String)
            Me.InternalUseBibleOverrides = Value
        End Set
    End Property

    Private InternalUseAnnouncementOverrides As String
    Public Property UseAnnouncementOverrides() As String
        Get
            Return Me.InternalUseAnnouncementOverrides
        End Get
        Set(ByVal Value As String)
            Me.InternalUseAnnouncementOverrides = Value
        End Set
    End Property

    Private InternalUseLogoOverrides As String
    Public Property UseLogoOverrides() As String
        Get
            Return Me.InternalUseLogoOverrides
        End Get
        Set(ByVal Value As String)
            Me.InternalUseLogoOverrides = Value
        End Set
    End Property

    Private InternalUseBibleCenterFirstLine As String
    Public Property UseBibleCenterFirstLine() As String
        Get
            Return Me.InternalUseBibleCenterFirstLine
        End Get
        Set(ByVal Value As String)
            Me.InternalUseBibleCenterFirstLine = Value
        End Set
    End Property

    Private InternalOverrideTATransparantBackground As String
    Public Property OverrideTATransparantBackground() As String
        Get
            Return Me.InternalOverrideTATransparantBackground
        End Get
        Set(ByVal Value As String)
            Me.InternalOverrideTATransparantBackground = Value
        End Set
    End Property

    Private InternalOverrideTitleAuthorBackColor As Integer
    Public Property OverrideTitleAuthorBackColor() As Integer
        Get
            Return Me.InternalOverrideTitleAuthorBackColor
        End Get
        Set(ByVal Value As Integer)
            Me.InternalOverrideTitleAuthorBackColor = Value
        End Set
    End Property

    Private InternalOverrideTitleAuthorFrameColor As Integer
    Public Property OverrideTitleAuthorFrameColor() As Integer
        Get
            Return Me.InternalOverrideTitleAuthorFrameColor
        End Get
        Set(ByVal Value As Integer)
            Me.InternalOverrideTitleAuthorFrameColor = Value
        End Set
    End Property

    Private InternalOverrideTitleAuthorFrameStyle As String
    Public Property OverrideTitleAuthorFrameStyle() As String
        Get
            Return Me.InternalOverrideTitleAuthorFrameStyle
        End Get
        Set(ByVal Value As String)
            Me.InternalOverrideTitleAuthorFrameStyle = Value
        End Set
    End Property

    Private InternalTitle As String
    Public Property Title() As String
        Get
            Return Me.InternalTitle
        End Get
        Set(ByVal Value As String)
            Me.InternalTitle = Value
        End Set
    End Property

    Private InternalAuthor As String
    Public Property Author() As String
        Get
            Return Me.InternalAuthor
        End Get
        Set(ByVal Value As String)
            Me.InternalAuthor = Value
        End Set
    End Property

    Private InternalCopyright As String
    Public Property Copyright() As String
        Get
            Return Me.InternalCopyright
        End Get
        Set(ByVal Value As String)
            Me.InternalCopyright = Value
        End Set
    End Property

    Private InternalKey As String
    Public Property Key() As String
        Get
            Return Me.InternalKey
        End Get
        Set(ByVal Value As String)
            Me.InternalKey = Value
        End Set
    End Property

    Private InternalHymnalNumber As String
    Public Property HymnalNumber() As String
        Get
            Return Me.InternalHymnalNumber
        End Get
        Set(ByVal Value As String)
            Me.InternalHymnalNumber = Value
        End Set
    End Property

    Private InternalUpNextTitle As String
    Public Property UpNextTitle() As String
        Get
            Return Me.InternalUpNextTitle
        End Get
        Set(ByVal Value As String)
            Me.InternalUpNextTitle = Value
        End Set
    End Property

    Private InternalUpNextLine As String
    Public Property UpNextLine() As String
        Get
            Return Me.InternalUpNextLine
        End Get
        Set(ByVal Value As String)
            Me.InternalUpNextLine = Value
        End Set
    End Property

    Private InternalTransition As clsTransition
    Public Property Transition() As clsTransition
        Get
            ' With no transition stored, each read builds a new default from
            ' LoadDefaultForSongs(1) and returns it without storing it. Changes made to that
            ' returned object are therefore lost, and ToString always has a transition to write.
            If InternalTransition Is Nothing Then
                Dim TempT As New clsTransition
                TempT.LoadDefaultForSongs(1)
                Return TempT
            End If
            Return InternalTransition
        End Get
        Set(ByVal value As clsTransition)
            ' The field receives the result of value.Clone rather than value itself; value must
            ' not be Nothing, since Clone is called on it.
            InternalTransition = New clsTransition
            InternalTransition = value.Clone
        End Set
    End Property

    Public Overrides Function ToString() As String
        'returns the data exactly as defined by the comands we want to follow
        Dim Temp As String
        Dim ReturnString As String

        ' A missing region is written as an empty field, which LoadFromString turns back into
        ' Nothing.
        If Me.InternalRegionOverride Is Nothing = True Then
            Temp = ""
        Else
            Temp = Me.InternalRegionOverride.RegionName
        End If

        ' Field order: 0 data, 1 filename, 2 text, 3 type, 4 ID, 5 horizontal alignment, 6 line
        ' spacing, 7 to 10 title/author background and frame settings, 11 region name, 12 to 15
        ' override settings, 16 to 22 song details and up-next lines, 23 transition.
        ' LoadFromString reads the same indexes.
        ReturnString = InternalCommandData & Delimiter & InternalCommandFilename & _
            Delimiter & InternalCommandText & Delimiter & InternalCommandType & Delimiter & _
            InternalCommandUniqueID.ToString & Delimiter & InternalHorizCentOverride & _
            Delimiter & InternalLineSpacingOverride.ToString & Delimiter & _
            InternalOverrideTATransparantBackground & Delimiter & _
            InternalOverrideTitleAuthorBackColor.ToString & Delimiter & _
            InternalOverrideTitleAuthorFrameColor.ToString & Delimiter & _
            InternalOverrideTitleAuthorFrameStyle & Delimiter & Temp & Delimiter & _
            InternalUseAnnouncementOverrides & _
            Delimiter & InternalUseBibleCenterFirstLine & _
            Delimiter & InternalUseBibleOverrides & _
            Delimiter & InternalUseLogoOverrides & Delimiter & InternalTitle & _
            Delimiter & InternalAuthor & Delimiter & InternalCopyright & _
            Delimiter & InternalKey & Delimiter & InternalHymnalNumber & _
            Delimiter & InternalUpNextTitle & Delimiter & InternalUpNextLine & _
            Delimiter & Me.Transition.ToString

        Return ReturnString
    End Function

    ''' <summary>
    ''' The argument is converted with CStr before the Try, so an object that cannot become a string
    ''' raises to the caller. Inside the Try, a missing index or a failed conversion stops the load,
    ''' stores the message in ErrorDescription and returns False. Fields set before that point stay
    ''' overwritten, and anything past index 23 is ignored.
    ''' </summary>
    Friend Function LoadFromString(ByVal PassedString As Object) As Boolean
        'loads the data from the arguement from this data to be acted upon
        Dim TempArray() As String
        Dim ReturnValue As Boolean = True

        TempArray = Microsoft.VisualBasic.Split(CStr(PassedString), Delimiter, , CompareMethod.Text)
        Try
            InternalCommandData = TempArray(0)
            InternalCommandFilename = TempArray(1)
            InternalCommandText = TempArray(2)
            InternalCommandType = TempArray(3)
            InternalCommandUniqueID = CInt(TempArray(4))
            InternalHorizCentOverride = TempArray(5)
            ' CSng parses with the current culture, so a spacing sent as "1.5" only reads back as
            ' 1.5 where the receiver uses the same decimal separator as the sender's ToString.
            InternalLineSpacingOverride = CSng(TempArray(6))
            InternalOverrideTATransparantBackground = TempArray(7)
            InternalOverrideTitleAuthorBackColor = CInt(TempArray(8))
            InternalOverrideTitleAuthorFrameColor = CInt(TempArray(9))
            InternalOverrideTitleAuthorFrameStyle = TempArray(10)
            ' An empty name means no region override; otherwise the name that ToString wrote is
            ' handed to RegionFromDescription to rebuild the region.
            Dim TempRegionName As String = TempArray(11)
            If TempRegionName = "" Then
                RegionOverride = Nothing
            Else
                RegionOverride = RegionFromDescription(TempRegionName)
            End If
            ' CBool then CStr turns text such as "true" or "1" into "True". Empty text, which
            ' Clear leaves in these flags, throws and makes the load return False.
            InternalUseAnnouncementOverrides = CStr(CBool(TempArray(12)))
            InternalUseBibleCenterFirstLine = TempArray(13)
            InternalUseBibleOverrides = CStr(CBool(TempArray(14)))
            InternalUseLogoOverrides = CStr(CBool(TempArray(15)))
            InternalTitle = TempArray(16)
            InternalAuthor = TempArray(17)
            InternalCopyright = TempArray(18)
            InternalKey = TempArray(19)
            InternalHymnalNumber = TempArray(20)
            InternalUpNextTitle = TempArray(21)
            InternalUpNextLine = TempArray(22)
            ' A new transition object is created so the loaded text is not applied on top of one
            ' stored earlier or shared with another command.
            Me.InternalTransition = New clsTransition
            InternalTransition.LoadFromString(TempArray(23))
        Catch ex As Exception
            ErrorDescription = ex.Message
            ReturnValue = False
        End Try

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Resets the command so a reused instance carries nothing from an earlier command: text fields
    ''' become empty, numeric ones -1 and the region Nothing. The stored transition is left as it
    ''' is, so Transition still returns it.
    ''' </summary>
    Friend Sub Clear()
        Me.InternalHorizCentOverride = ""
        Me.InternalLineSpacingOverride = -1
        Me.InternalRegionOverride = Nothing
        Me.InternalOverrideTitleAuthorFrameStyle = ""
        Me.InternalOverrideTitleAuthorFrameColor = -1
        Me.InternalOverrideTitleAuthorBackColor = -1
        Me.InternalOverrideTATransparantBackground = ""
        Me.InternalUseBibleCenterFirstLine = ""
        Me.InternalUseBibleOverrides = ""
        Me.InternalUseLogoOverrides = ""
        Me.InternalUseAnnouncementOverrides = ""
        Me.InternalCommandData = ""
        Me.InternalCommandFilename = ""
        Me.InternalCommandText = ""
        Me.InternalCommandType = ""
        Me.InternalCommandUniqueID = -1
        Me.InternalTitle = ""
        Me.InternalAuthor = ""
        Me.InternalCopyright = ""
        Me.InternalKey = ""
        Me.InternalHymnalNumber = ""
        Me.InternalUpNextTitle = ""
        Me.InternalUpNextLine = ""
        ErrorDescription = ""
    End Sub
End Class
