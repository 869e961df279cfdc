' Stand-in for the Vlc.DotNet media player library (Vlc.DotNet.Core / Forms / Interop) over VLC's
' libvlc, used for DVD playback when VLC is chosen. A player and renderer, not rebuilt: VlcContext
' keeps the paths and log options it is given, and VlcControl (hosted by the program's
' frmVLCWindow) keeps the media, time, position, rate, title and chapter it is given. It decodes
' nothing, so the length of the media is not known (zero) and the time does not run by itself.
Namespace Global.Vlc.DotNet.Core

    Public Enum VlcLogVerbosities
        None
    End Enum

    Public Class VlcLogOptions
        Public Property LogInFile As Boolean
        Public Property ShowLoggerConsole As Boolean
        Public Property Verbosity As VlcLogVerbosities
    End Class

    Public Class VlcStartupOptions
        Public ReadOnly Property LogOptions As New VlcLogOptions
    End Class

    Public NotInheritable Class VlcContext
        Private Sub New()
        End Sub

        Public Shared Property LibVlcDllsPath As String
        Public Shared Property LibVlcPluginsPath As String
        Public Shared ReadOnly Property StartupOptions As New VlcStartupOptions

        ' libvlc is not loaded here: there is nothing to start or to close.
        Public Shared Sub Initialize()
        End Sub

        Public Shared Sub CloseAll()
        End Sub
    End Class
End Namespace

Namespace Global.Vlc.DotNet.Forms

    ''' <summary>The player's picture area; keeps the state a media-player window sets and reads back.</summary>
    Public Class VlcControl
        Inherits Control

        ''' <summary>The file path or media location (for example "dvd:///d:/") to play.</summary>
        Public Property Media As String = ""
        Public ReadOnly Property IsPlaying As Boolean
        Public Property Time As TimeSpan = TimeSpan.Zero
        ''' <summary>The place in the media as a fraction from 0 to 1.</summary>
        Public Property Position As Double
        Public Property Rate As Double = 1
        Public Property Title As Integer
        Public Property Chapter As Integer

        ''' <summary>Zero: nothing is decoded, so the length of the media is not known.</summary>
        Public ReadOnly Property Length As TimeSpan
            Get
                Return TimeSpan.Zero
            End Get
        End Property

        Public Sub New()
            BackColor = Color.Black
        End Sub

        Public Sub Play()
            _IsPlaying = True
        End Sub

        Public Sub Pause()
            _IsPlaying = False
        End Sub

        ''' <summary>Stops and goes back to the start of the media.</summary>
        Public Sub [Stop]()
            _IsPlaying = False
            Time = TimeSpan.Zero
            Position = 0
        End Sub
    End Class
End Namespace
