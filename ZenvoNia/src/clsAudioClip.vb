Option Compare Text

''' <summary>
''' One entry of the audio player's playlist: a file (special folders may be symbols) with in and
''' out points in milliseconds, -1 meaning not marked. Stored as five "|"-delimited fields,
''' Filename|InPoint|OutPoint|ClipLength|TotalLength; playlists join these strings with "*", so
''' neither character may appear in a field. A plain file name with no "|" loads as that file with
''' no points marked.
''' </summary>
Public Class clsAudioClip
    Private Const Delimiter As String = "|"

    Public Property Filename As String = ""
    Public Property InPoint As Integer = -1
    Public Property OutPoint As Integer = -1
    ' Both are set to the measured file length in milliseconds when the clip is opened.
    Public Property ClipLength As Integer
    Public Property TotalLength As Integer

    ''' <summary>
    ''' Copies all five fields. Any added property must also be added here, in ToString and in
    ''' LoadFromString.
    ''' </summary>
    Friend Function Clone() As clsAudioClip
        Dim Clip As New clsAudioClip
        With Clip
            .Filename = Me.Filename
            .InPoint = Me.InPoint
            .OutPoint = Me.OutPoint
            .ClipLength = Me.ClipLength
            .TotalLength = Me.TotalLength
        End With
        Return Clip
    End Function

    Public Overrides Function ToString() As String
        Return Filename & Delimiter & InPoint.ToString & Delimiter & OutPoint.ToString & Delimiter &
            ClipLength.ToString & Delimiter & TotalLength.ToString
    End Function

    Friend Sub LoadFromString(ByVal PassedString As String)
        Dim Fields() As String = Split(PassedString, Delimiter)

        'defaults in case fields are missing
        Filename = Fields(0)
        InPoint = -1
        OutPoint = -1
        ClipLength = 0
        TotalLength = 0

        ' Fields are read in order. A missing or non-numeric field keeps the values already read
        ' and leaves the rest at their defaults.
        Try
            InPoint = CInt(Fields(1))
            OutPoint = CInt(Fields(2))
            ClipLength = CInt(Fields(3))
            TotalLength = CInt(Fields(4))
        Catch
        End Try
    End Sub
End Class
