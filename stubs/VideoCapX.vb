' Stand-in for the VideoCapX ActiveX control (AxVIDEOCAPXLib / VIDEOCAPXLib): the video/audio
' capture device and media player on the main form and on every feed's video form. A device and
' renderer, not rebuilt: a plain Control that keeps the file, position, size, volumes and
' settings it is given. The position runs with the clock while a clip of known length plays (a
' WAV file's length is read from its header; other files have no known length and keep the
' position given), and PlayerEnd is raised when it reaches that length. There is no capture
' device here: the capture file named by CapFilename is written at StartCapture and holds no
' samples (a WAV header in the format given, for PCM).
Imports System.ComponentModel
Imports System.IO

Namespace Global.VIDEOCAPXLib
    Public Enum vcxVideoRendererEnum
        vcxVR_Default
        vcxVR_DxImage
        vcxVR_DxImage9
        vcxVR_GDI
    End Enum
End Namespace

Namespace Global.AxVIDEOCAPXLib

    Public Class _DVideoCapXEvents_KeyDownEvent
        Public keyCode As Short
        Public Sub New(ByVal keyCode As Short)
            Me.keyCode = keyCode
        End Sub
    End Class

    Public Class _DVideoCapXEvents_MouseDownEvent
    End Class

    Public Class _DVideoCapXEvents_MouseUpEvent
    End Class

    Public Class AxVideoCapX
        Inherits Control
        Implements ISupportInitialize

        Public Event KeyDownEvent(ByVal sender As Object, ByVal e As _DVideoCapXEvents_KeyDownEvent)
        Public Event MouseDownEvent(ByVal sender As Object, ByVal e As _DVideoCapXEvents_MouseDownEvent)
        Public Event MouseUpEvent(ByVal sender As Object, ByVal e As _DVideoCapXEvents_MouseUpEvent)
        Public Event PlayerEnd As EventHandler

        Public Property OcxState As AxHost.State
        Public Property Connected As Boolean
        Public Property Preview As Boolean
        Public Property VideoDeviceIndex As Integer
        Public Property AudioInputIndex As Integer
        Public Property CaptureAudio As Boolean
        Public Property CaptureRate As Integer
        Public Property VideoCodecQuality As Integer
        Public Property VideoRenderer As VIDEOCAPXLib.vcxVideoRendererEnum
        Public Property CapFilename As String = ""

        Private PlayerFile As String = ""
        Private LengthMS As Integer
        Private PositionMS As Double
        Private Playing As Boolean
        Private EndRaised As Boolean
        Private ReadOnly Clock As New Stopwatch
        Private WithEvents EndTimer As New System.Windows.Forms.Timer With {.Interval = 50}
        Private PlayerSize As Size = Size.Empty
        ' A player starts at full volume (0 silent .. 100 full).
        Private AudioVolume As Integer = 100
        Private ReadOnly MasterVolumes As New Dictionary(Of Integer, Integer)
        Private FormatTag As Integer = 1, Channels As Integer = 1, SamplesPerSec As Integer = 44100
        Private AvgBytesPerSec As Integer = 88200, BlockAlign As Integer = 2, BitsPerSample As Integer = 16

        Public Sub New()
            BackColor = Color.Black
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            RaiseEvent KeyDownEvent(Me, New _DVideoCapXEvents_KeyDownEvent(CShort(e.KeyValue)))
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            RaiseEvent MouseDownEvent(Me, New _DVideoCapXEvents_MouseDownEvent)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            RaiseEvent MouseUpEvent(Me, New _DVideoCapXEvents_MouseUpEvent)
        End Sub

#Region "Player"
        Public Sub PlayerOpen(ByVal FileName As String)
            If Not File.Exists(FileName) Then Throw New FileNotFoundException("File not found: " & FileName, FileName)
            PlayerClose()
            PlayerFile = FileName
            LengthMS = WavLengthMS(FileName)
        End Sub

        Public Sub PlayerClose()
            PlayerStop()
            PlayerFile = ""
            LengthMS = 0
            PositionMS = 0
        End Sub

        Public Sub PlayerStart()
            If Playing Then Return
            Playing = True
            Clock.Restart()
            EndTimer.Enabled = LengthMS > 0
        End Sub

        Public Sub PlayerStop()
            PositionMS = PlayerGetPos()
            Playing = False
            Clock.Reset()
            EndTimer.Enabled = False
        End Sub

        Public Sub PlayerSetPos(ByVal PositionInMS As Double)
            PositionMS = PositionInMS
            EndRaised = False
            If Playing Then Clock.Restart()
        End Sub

        ''' <summary>The position given, run on by the time played when the clip's length is known.</summary>
        Public Function PlayerGetPos() As Integer
            If Playing AndAlso LengthMS > 0 AndAlso PositionMS < LengthMS Then
                Return CInt(Math.Min(PositionMS + Clock.ElapsedMilliseconds * 1.0, LengthMS))
            End If
            Return CInt(PositionMS)
        End Function

        ''' <summary>0 when the length of the open file is not known.</summary>
        Public Function PlayerGetLenMS() As Integer
            Return LengthMS
        End Function

        Public Sub PlayerSetSize(ByVal Width As Integer, ByVal Height As Integer)
            PlayerSize = New Size(Width, Height)
        End Sub

        ''' <summary>No frames are decoded: the picture is the size the player was given (or the control's size).</summary>
        Public Sub PlayerGetVideoSize(ByRef Width As Integer, ByRef Height As Integer)
            Dim Shown As Size = If(PlayerSize.IsEmpty, Size, PlayerSize)
            Width = Shown.Width
            Height = Shown.Height
        End Sub

        ''' <summary>Stores and returns the volume; -1 only reads it.</summary>
        Public Function SetAudioVolume(ByVal Volume As Integer) As Integer
            If Volume <> -1 Then AudioVolume = Volume
            Return AudioVolume
        End Function

        ''' <summary>Stores and returns the level of a mixer line; -1 only reads it.</summary>
        Public Function SetMasterAudioVolume(ByVal MixerLine As Integer, ByVal Volume As Integer) As Integer
            If Volume <> -1 Then MasterVolumes(MixerLine) = Volume
            If Not MasterVolumes.ContainsKey(MixerLine) Then Return 100
            Return MasterVolumes(MixerLine)
        End Function

        ''' <summary>No frame has been decoded, so there is none to save.</summary>
        Public Sub SaveFrameJPG(ByVal FileName As String, ByVal QualityPercent As Integer)
            Throw New InvalidOperationException("No video frame to save.")
        End Sub

        Private Sub EndTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles EndTimer.Tick
            If Playing AndAlso Not EndRaised AndAlso PlayerGetPos() >= LengthMS Then
                EndRaised = True
                RaiseEvent PlayerEnd(Me, EventArgs.Empty)
            End If
        End Sub

        ''' <summary>The length of a RIFF WAVE file from its fmt and data chunks; 0 for any other file.</summary>
        Private Shared Function WavLengthMS(ByVal FileName As String) As Integer
            Try
                Using Reader As New BinaryReader(File.OpenRead(FileName))
                    If New String(Reader.ReadChars(4)) <> "RIFF" Then Return 0
                    Reader.ReadInt32()
                    If New String(Reader.ReadChars(4)) <> "WAVE" Then Return 0
                    Dim BytesPerSec As Integer = 0
                    Do While Reader.BaseStream.Position + 8 <= Reader.BaseStream.Length
                        Dim Id As New String(Reader.ReadChars(4))
                        Dim ChunkSize As Integer = Reader.ReadInt32()
                        Dim ChunkStart As Long = Reader.BaseStream.Position
                        If Id = "fmt " Then
                            Reader.ReadBytes(8)
                            BytesPerSec = Reader.ReadInt32()
                        ElseIf Id = "data" Then
                            If BytesPerSec <= 0 Then Return 0
                            Return CInt(ChunkSize * 1000L \ BytesPerSec)
                        End If
                        Reader.BaseStream.Position = ChunkStart + ChunkSize + (ChunkSize And 1)
                    Loop
                End Using
            Catch
            End Try
            Return 0
        End Function
#End Region

#Region "Capture"
        Public Sub SetAudioFormat(ByVal FormatTag As Integer, ByVal Channels As Integer, ByVal SamplesPerSec As Integer, ByVal AvgBytesPerSec As Integer, ByVal BlockAlign As Integer, ByVal BitsPerSample As Integer)
            Me.FormatTag = FormatTag
            Me.Channels = Channels
            Me.SamplesPerSec = SamplesPerSec
            Me.AvgBytesPerSec = AvgBytesPerSec
            Me.BlockAlign = BlockAlign
            Me.BitsPerSample = BitsPerSample
        End Sub

        ''' <summary>Writes the capture file; -1 means success.</summary>
        Public Function StartCapture() As Integer
            Using Writer As New BinaryWriter(File.Create(CapFilename))
                If FormatTag = 1 Then
                    Writer.Write("RIFF".ToCharArray())
                    Writer.Write(36)
                    Writer.Write("WAVEfmt ".ToCharArray())
                    Writer.Write(16)
                    Writer.Write(CShort(FormatTag))
                    Writer.Write(CShort(Channels))
                    Writer.Write(SamplesPerSec)
                    Writer.Write(AvgBytesPerSec)
                    Writer.Write(CShort(BlockAlign))
                    Writer.Write(CShort(BitsPerSample))
                    Writer.Write("data".ToCharArray())
                    Writer.Write(0)
                End If
            End Using
            Return -1
        End Function

        ' No samples arrive here, so the file written by StartCapture is already complete.
        Public Sub PauseCapture()
        End Sub

        Public Sub ResumeCapture()
        End Sub

        Public Sub StopCapture()
        End Sub

        ''' <summary>There are no audio inputs here.</summary>
        Public Function GetAudioInputCount() As Integer
            Return 0
        End Function

        ''' <summary>The input level of a capture device; there is none here.</summary>
        Public Sub SetAudioInputLevel(ByVal Level As Integer)
        End Sub

        ''' <summary>The capture format of a video device; there is none here.</summary>
        Public Sub SetVideoFormatEx(ByVal ResolutionIndex As Integer)
        End Sub

        Public Function ConnectionState() As Boolean
            Return Connected
        End Function

        Public Function GetVideoDeviceName(ByVal Index As Integer) As String
            Throw New ArgumentOutOfRangeException(NameOf(Index), "No video capture device.")
        End Function

        ''' <summary>Nothing: no video device, so no capabilities.</summary>
        Public Function GetVideoCaps() As Object
            Return Nothing
        End Function

        Public Sub GetVideoProcAmpValueRange(ByVal Index As Integer, ByRef Min As Integer, ByRef Max As Integer, ByRef [Step] As Integer, ByRef [Default] As Integer)
            Throw New ArgumentOutOfRangeException(NameOf(Index), "No video capture device.")
        End Sub

        Public ReadOnly Property VideoProcAmp(ByVal Index As Integer) As Integer
            Get
                Throw New ArgumentOutOfRangeException(NameOf(Index), "No video capture device.")
            End Get
        End Property
#End Region

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then EndTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
