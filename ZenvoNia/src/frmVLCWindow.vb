Option Compare Text

''' <summary>
''' The DVD player window used when playback goes through VLC. VlcControl1 plays the disc in the DVD
''' drive; the feed controller places, shows and hides the window and drives playback through the
''' members below. Timer1 stops a clip at its out point. A user close docks the video back instead of
''' destroying the form.
''' </summary>
Public Class frmVLCWindow
    ''' <summary>
    ''' Off while the window is being placed, so SetScale leaves the picture as it is.
    ''' </summary>
    Friend AllowSetScale As Boolean = True
    Private InternalClipOutTime As String = ""

    ''' <summary>
    ''' Opens the disc in the chosen DVD drive the first time.
    ''' </summary>
    Friend Sub Play()
        If VlcControl1.Media = "" Then SetDVDDrive(My.Settings.DVDDrive)
        VlcControl1.Play()
    End Sub

    Friend Sub Pause()
        VlcControl1.Pause()
    End Sub

    Friend Sub StopVLC()
        ClipOutTime = ""
        VlcControl1.Stop()
    End Sub

    Friend Sub NextChapter()
        VlcControl1.Chapter += 1
    End Sub

    Friend Sub PrevChapter()
        If VlcControl1.Chapter > 0 Then VlcControl1.Chapter -= 1
    End Sub

    ''' <summary>
    ''' Fits the picture to the window, unless scaling is not allowed now.
    ''' </summary>
    Friend Sub SetScale(Optional ByVal PassedOverrideDontAllow As Boolean = False)
        If AllowSetScale And Not PassedOverrideDontAllow Then VlcControl1.Bounds = Me.ClientRectangle
    End Sub

    ''' <summary>
    ''' A drive such as "d:\" becomes the location VLC opens, "dvd:///d:/". An empty drive leaves the
    ''' choice to VLC.
    ''' </summary>
    Friend Sub SetDVDDrive(ByVal PassedDrive As String)
        VlcControl1.Media = "dvd:///" & Replace(PassedDrive, "\", "/")
    End Sub

    ''' <summary>
    ''' TimeSpan.MinValue until a disc has been opened, so no resume point is kept then.
    ''' </summary>
    Friend Property Time As TimeSpan
        Get
            If VlcControl1.Media = "" Then Return TimeSpan.MinValue
            Return VlcControl1.Time
        End Get
        Set(ByVal value As TimeSpan)
            VlcControl1.Time = value
        End Set
    End Property

    Friend Property Rate As Double
        Get
            Return VlcControl1.Rate
        End Get
        Set(ByVal value As Double)
            VlcControl1.Rate = value
        End Set
    End Property

    Friend Property Title As Integer
        Get
            Return VlcControl1.Title
        End Get
        Set(ByVal value As Integer)
            VlcControl1.Title = value
        End Set
    End Property

    ''' <summary>
    ''' The place in the disc as a fraction from 0 to 1.
    ''' </summary>
    Friend ReadOnly Property Position As Double
        Get
            Return VlcControl1.Position
        End Get
    End Property

    ''' <summary>
    ''' The out point of the clip playing, as "hh:mm:ss", or "" for none. Setting one starts Timer1.
    ''' </summary>
    Friend Property ClipOutTime As String
        Get
            Return InternalClipOutTime
        End Get
        Set(ByVal value As String)
            InternalClipOutTime = value
            Timer1.Enabled = (value <> "")
        End Set
    End Property

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ClipOutTime <> "" AndAlso DVDPlayState = "Playing" AndAlso VlcControl1.Time >= TimeSpan.Parse(ClipOutTime) Then
            ' Cleared first so the play button is clicked only once.
            ClipOutTime = ""
            frmMain.cmdDVDPlay.PerformClick()
        End If
    End Sub

    Private Sub frmVLCWindow_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Try
                My.Settings.frmDVDDocked = True
                frmMain.DockDVDVideoWindow(False)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Escape stops playback through the play button's own handler, then hides the window.
    ''' </summary>
    Private Sub frmVLCWindow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If DVDPlayState = "Playing" Then frmMain.cmdDVDPlay.PerformClick()
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' In preview, focus goes back to the main window while the video stays on top.
    ''' </summary>
    Private Sub VlcControl1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VlcControl1.MouseUp
        If DVDPreview Then
            frmMain.Focus()
            Me.BringToFront()
        End If
    End Sub

    Private Sub frmVLCWindow_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        SetScale()
        frmDVDCover.SyncDVDCoverWindowPosition(New Rectangle(Me.Left, Me.Top, Me.Width, Me.Height))
    End Sub

    ''' <summary>
    ''' Only floating geometry is saved, so the docked layout never overwrites the pop-out place.
    ''' </summary>
    Private Sub frmVLCWindow_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        If My.Settings.frmDVDDocked = False Then
            My.Settings.frmDVDUndockedHeight = Me.Height
            My.Settings.frmDVDUndockedLeft = Me.Left
            My.Settings.frmDVDUnDockedTop = Me.Top
            My.Settings.frmDVDUndockedWidth = Me.Width
        End If
    End Sub

End Class
