' Holds one on-screen message and its display settings, and turns them into, or reads them back
' from, a single line joined by "|". ToString and LoadFromString use the same ten positions, so a
' field added to one must be added to the other at the same index. Colors are kept as Integer
' values, and the flags as Boolean values written as True or False text.
Option Compare Text
Option Explicit On
Option Strict On
Public Class clsMessage
    'this is like clsSong, except it doesn't need nearly as much
    Private Delimiter As String = "|"


    Private InternalText As String
    Public Property Text() As String
        Get
            Return InternalText
        End Get
        Set(ByVal Value As String)
            InternalText = Value
        End Set
    End Property

    Private InternalStyle As String
    Public Property Style() As String
        Get
            Return InternalStyle
        End Get
        Set(ByVal Value As String)
            InternalStyle = Value
        End Set
    End Property

    Private InternalFlash As Boolean
    Public Property Flash() As Boolean
        Get
            Return InternalFlash
        End Get
        Set(ByVal Value As Boolean)
            InternalFlash = Value
        End Set
    End Property

    Private InternalDuration As Decimal
    Public Property Duration() As Decimal
        Get
            Return InternalDuration
        End Get
        Set(ByVal Value As Decimal)
            InternalDuration = Value
        End Set
    End Property

    Private InternalBackColor As Integer
    Public Property BackColor() As Integer
        Get
            Return InternalBackColor
        End Get
        Set(ByVal Value As Integer)
            InternalBackColor = Value
        End Set
    End Property

    Private InternalTextColor As Integer
    Public Property TextColor() As Integer
        Get
            Return InternalTextColor
        End Get
        Set(ByVal Value As Integer)
            InternalTextColor = Value
        End Set
    End Property

    Private InternalTransparantBackground As Boolean
    Public Property TransparantBackground() As Boolean
        Get
            Return InternalTransparantBackground
        End Get
        Set(ByVal Value As Boolean)
            InternalTransparantBackground = Value
        End Set
    End Property

    Private InternalLocation As String
    Public Property Location() As String
        Get
            Return InternalLocation
        End Get
        Set(ByVal Value As String)
            InternalLocation = Value
        End Set
    End Property

    Private InternalScroll As Boolean
    Public Property Scroll() As Boolean
        Get
            Return Me.InternalScroll
        End Get
        Set(ByVal value As Boolean)
            Me.InternalScroll = value
        End Set
    End Property

    Private InternalSize As String
    Public Property Size() As String
        Get
            Return Me.InternalSize
        End Get
        Set(ByVal value As String)
            Me.InternalSize = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        'returns: announcementtext|style|flash|scroll|duration|backcolor|textcolor|transparantbackground|location|size
        'everything not text needs to become a string and concatinated
        Dim ReturnString As String

        ' Boolean and numeric values are written with ToString under the current culture, so a
        ' duration of 2.5 may be written as "2,5"; CDec in LoadFromString reads it back only under
        ' a culture with the same decimal separator.
        ReturnString = Me.InternalText & Delimiter & Me.InternalStyle & Delimiter & _
            InternalFlash.ToString & Delimiter & InternalScroll.ToString & Delimiter & _
            Me.InternalDuration.ToString & Delimiter & InternalBackColor.ToString & Delimiter & _
            InternalTextColor.ToString & Delimiter & _
            InternalTransparantBackground.ToString & Delimiter & _
            Me.InternalLocation & Delimiter & Me.InternalSize

        Return ReturnString
    End Function

    ''' <summary>
    ''' No error handling is done here. Fewer than ten fields raise an IndexOutOfRangeException to
    ''' the caller, and a value that CBool, CDec or CInt cannot convert raises an
    ''' InvalidCastException to the caller. Either happens after the earlier fields were already
    ''' overwritten, and extra fields past the tenth are ignored.
    ''' </summary>
    Friend Sub LoadFromString(ByVal PassedString As String)
        'fills this values as defined by the passed string 
        Dim TempArray() As String
        TempArray = Microsoft.VisualBasic.Split(PassedString, Delimiter, , CompareMethod.Text)

        'returns: announcementtext|style|flash|scroll|duration|backcolor|textcolor|transparantbackground|location|size
        InternalText = TempArray(0)
        InternalStyle = TempArray(1)
        ' CBool accepts "True" or "False" in any case and also numeric text, where 0 gives False
        ' and any other number gives True.
        InternalFlash = CBool(TempArray(2))
        InternalScroll = CBool(TempArray(3))
        Me.InternalDuration = CDec(TempArray(4))
        ' Example: a BackColor of 255 is written by ToString as "255" and comes back through CInt
        ' unchanged; negative values round-trip the same way.
        Me.InternalBackColor = CInt(TempArray(5))
        Me.InternalTextColor = CInt(TempArray(6))
        Me.InternalTransparantBackground = CBool(TempArray(7))
        Me.InternalLocation = TempArray(8)
        Me.InternalSize = TempArray(9)

    End Sub
End Class
