Option Compare Text

''' <summary>
''' The action run when the feed clock's alarm goes off or the count-up/down timer ends (settings
''' AlarmCurrentAction and TimerCurrentAction). Type names the action ("Show message", "Play
''' video", "Play countdown video", "Play audio", "Play CD track", "Show logo", "Clear to black",
''' "Show picture", or "Do nothing"); Filename is its file; Extra1 holds a message's string, a CD
''' track number or a video's loop flag, and Extra2 an alarm video's loop flag.
''' Stored as Type~Filename~Extra2~Extra1. Extra1 comes last and takes the rest of the string,
''' because a message stored there may contain any character, "~" included.
''' </summary>
Public Class clsAlarmEvent
    Private Const Delimiter As String = "~"

    Public Property Type As String = "Do nothing"
    Public Property Filename As String = ""
    Public Property Extra1 As String = ""
    Public Property Extra2 As String = ""

    ''' <summary>
    ''' Resets to no action, so nothing from an earlier action type carries over.
    ''' </summary>
    Friend Sub Clear()
        Type = "Do nothing"
        Filename = ""
        Extra1 = ""
        Extra2 = ""
    End Sub

    Public Overrides Function ToString() As String
        Return Type & Delimiter & Filename & Delimiter & Extra2 & Delimiter & Extra1
    End Function

    ''' <summary>
    ''' Missing fields are left empty, so the setting's default "Do nothing" loads as that type.
    ''' </summary>
    Friend Sub LoadFromString(ByVal PassedString As String)
        Dim Fields() As String = Split(PassedString, Delimiter, 4)
        Clear()
        Type = Fields(0)
        If Fields.Length > 1 Then Filename = Fields(1)
        If Fields.Length > 2 Then Extra2 = Fields(2)
        If Fields.Length > 3 Then Extra1 = Fields(3)
    End Sub
End Class
