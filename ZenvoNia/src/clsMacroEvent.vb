' Holds one macro event as seven values and turns it into, or reads it back from, a single text
' line with the values joined by "~". ToString writes type, duration, filename and four data
' values in that order. LoadFromString reads them back by the same positions, so the two methods
' must change together. Option Compare Text makes string comparisons in this file ignore case.
Option Compare Text
Option Explicit On
Option Strict On
Public Class clsMacroEvent
    ''' <summary>
    ''' The separator is not escaped, so a field whose text holds "~" shifts every later field when
    ''' the line is read back.
    ''' </summary>
    Private Delimiter As String = "~"
    Private InternalEventType As String
    Public Property EventType() As String
        Get
            Return InternalEventType
        End Get
        Set(ByVal Value As String)
            InternalEventType = Value
        End Set
    End Property

    Private InternalEventDuration As Long
    Public Property EventDuration() As Long
        Get
            Return InternalEventDuration
        End Get
        Set(ByVal Value As Long)
            InternalEventDuration = Value
        End Set
    End Property

    Private InternalEventFilename As String
    Public Property EventFilename() As String
        Get
            Return InternalEventFilename
        End Get
        Set(ByVal Value As String)
            InternalEventFilename = Value
        End Set
    End Property

    Private InternalEventData1 As String
    Public Property EventData1() As String
        Get
            Return InternalEventData1
        End Get
        Set(ByVal Value As String)
            InternalEventData1 = Value
        End Set
    End Property

    Private InternalEventData2 As String
    Public Property EventData2() As String
        Get
            Return InternalEventData2
        End Get
        Set(ByVal Value As String)
            InternalEventData2 = Value
        End Set
    End Property

    Private InternalEventData3 As String
    Public Property EventData3() As String
        Get
            Return InternalEventData3
        End Get
        Set(ByVal Value As String)
            InternalEventData3 = Value
        End Set
    End Property

    Private InternalEventData4 As String
    Public Property EventData4() As String
        Get
            Return InternalEventData4
        End Get
        Set(ByVal Value As String)
            InternalEventData4 = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns False when the line has fewer than seven fields or the second field is not a number
    ''' CLng accepts; fields assigned before the failure keep their new values, and fields after the
    ''' seventh are ignored. Example: "A~5~f~1~2~3~4" gives type A, duration 5, filename f and data
    ''' 1 to 4.
    ''' </summary>
    Public Function LoadFromString(ByVal PassedString As String) As Boolean
        Dim TempArray() As String
        Dim ReturnValue As Boolean
        ReturnValue = True
        TempArray = Microsoft.VisualBasic.Split(PassedString, Delimiter, , CompareMethod.Text)
        Try
            Me.InternalEventType = TempArray(0)
            Me.InternalEventDuration = CLng(TempArray(1))
            Me.InternalEventFilename = TempArray(2)
            Me.InternalEventData1 = TempArray(3)
            Me.InternalEventData2 = TempArray(4)
            Me.InternalEventData3 = TempArray(5)
            Me.InternalEventData4 = TempArray(6)
        Catch
            ReturnValue = False
        End Try
        Return ReturnValue
    End Function

    Public Overrides Function ToString() As String
        Dim ReturnString As String
        ' Nothing strings join as empty text, so an unset field still yields its position and the
        ' line keeps seven fields for LoadFromString.
        ReturnString = Me.InternalEventType & Delimiter & Me.InternalEventDuration.ToString & Delimiter & _
            Me.InternalEventFilename & Delimiter & Me.InternalEventData1 & Delimiter & _
            Me.InternalEventData2 & Delimiter & Me.InternalEventData3 & Delimiter & _
            Me.InternalEventData4
        Return ReturnString
    End Function

    Public Sub New()
        'nothing for now
    End Sub

End Class
