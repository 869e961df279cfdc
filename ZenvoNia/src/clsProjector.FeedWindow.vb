' Sets up and rebuilds the on-screen windows of one projector feed on its monitor. InitializeFeed
' runs first: it picks the feed's settings, sizes frmTrans and frmStill to the monitor, gives
' frmStill a 32bpp off-screen bitmap with its Graphics, and sizes the mini-view bitmap.
' Reinitialize repeats the window and buffer setup from the current Monitor. It swaps in new
' bitmaps before disposing the old ones, and ends by clearing Busy. SetVisible and SetTopMost hold
' Busy at True while they change the windows, and ResizebmpMiniView replaces the mini-view bitmap
' and its Graphics as a pair.
Option Compare Text
Option Explicit On
Option Strict Off

Imports System.Drawing.Text
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Drawing

Partial Public Class clsProjector
	'Allgemeine Eigenschaften

    'Overlay Fenster


	Public Sub InitializeFeed(ByVal PassedMonitor As strMonitor, ByVal PassedMiniViewPicturebox As PictureBox, ByVal FeedNumber As Integer)
		'alle Eigenschaften werden eingestellt

        MyNetworkRemoteController = New clsNetworkRemoteController
        ' Gives the remote controller a back reference to this feed, so it can reach the feed
        ' after construction.
        MyNetworkRemoteController.MyFeed = Me


		Monitor = PassedMonitor
        picMiniView = PassedMiniViewPicturebox
        ' A FeedNumber outside 0 to 5 matches no case and leaves Settings as it was.
        Select Case FeedNumber
            Case 0
                Settings = Feed0Settings
            Case 1
                Settings = Feed1Settings
            Case 2
                Settings = Feed2Settings
            Case 3
                Settings = Feed3Settings
            Case 4
                Settings = Feed4Settings
            Case 5
                Settings = Feed5Settings
        End Select

        With frmTrans
            .Cursor = Nothing
            .AllowTransparency = True
            .TransparencyKey = TransparantBackgroundColor
            .Top = Monitor.Top
            .Left = Monitor.Left
            .Width = Monitor.Width
            .Height = Monitor.Height
            .Opacity = 1
            .BackColor = Color.Black
            .Visible = False
            .Refresh()
            ' Lets pending window messages run so the hidden, resized window is settled before
            ' frmStill is configured.
            Application.DoEvents()
        End With


        'Initialisiere Overlay Fenster
        With frmStill
			.AllowTransparency = True
			.TransparencyKey = TransparantBackgroundColor
			.Top = Monitor.Top
			.Left = Monitor.Left
            .Width = Monitor.Width
            .Height = Monitor.Height
			.Opacity = 1
			.BackColor = Color.Black

			.bmBuffer = New Bitmap(Monitor.Width, Monitor.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
			.bmBuffer.MakeTransparent(TransparantBackgroundColor) 'Make whole bitmap transparent - solid colors wil remain opaque
			.gBuffer = Graphics.FromImage(.bmBuffer)
			' Fills the whole buffer with the colour both forms use as TransparencyKey, so every
			' area nothing is drawn on matches the key.
			.gBuffer.Clear(TransparantBackgroundColor)
			.gBuffer.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
			.gBuffer.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighSpeed
			' If setting AntiAlias throws, the buffer falls back to the system default text
			' rendering.
			Try
				.gBuffer.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
			Catch
				.gBuffer.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
			End Try
		End With

        ' The message window scrolls a tenth of the monitor width per step, for example 192 pixels
        ' on a 1920-pixel-wide monitor.
        frmMessage.ScrollPixels = Monitor.Width / 10
        ResizebmpMiniView()
        ' The text window owns the message window, which a window manager then keeps over it: the
        ' active text window, borderless and as big as the screen, is otherwise kept over every window.
        frmMessage.Owner = frmStill


        'At application startup, hide for Feed 0.
        'We don't want a black window on your production monitor.
        If Not FeedName = "Feed 0" _
        And Not (Monitor.WHMonitorNumber = 1) Then frmStill.Show()

        Application.DoEvents()

        FrameWidth = 15

    End Sub

    ''' <summary>
    ''' Each block has its own Try, so a failure in one block does not stop the others, and Busy is
    ''' always reset at the end.
    ''' </summary>
    Friend Sub Reinitialize()
        Try
            With frmTrans
                .Cursor = Nothing
                .AllowTransparency = True
                .TransparencyKey = TransparantBackgroundColor
                .Top = Monitor.Top
                .Left = Monitor.Left
                .Width = Monitor.Width
                .Height = Monitor.Height
                .Opacity = 1
                .BackColor = Color.Black
                .Visible = False
                .Refresh()
                Application.DoEvents()
            End With
        Catch
        End Try

        With frmStill
            Try
                .AllowTransparency = True
                .TransparencyKey = TransparantBackgroundColor
                .Top = Monitor.Top
                .Left = Monitor.Left
                .Width = Monitor.Width
                .Height = Monitor.Height
                .Opacity = 1
                .BackColor = Color.Black

                ' The old bitmap and Graphics are kept until the new ones exist. The Graphics is
                ' disposed before the bitmap it draws into.
                Dim OldBuffer As Bitmap = .bmBuffer
                Dim OldGraphics As Graphics = .gBuffer
                .bmBuffer = New Bitmap(Monitor.Width, Monitor.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                .bmBuffer.MakeTransparent(TransparantBackgroundColor) 'Make whole bitmap transparent - solid colors wil remain opaque
                .gBuffer = Graphics.FromImage(.bmBuffer)
                If OldGraphics IsNot Nothing Then OldGraphics.Dispose()
                ' frmTrans may still show the old buffer itself, as DrawText hands it over.
                If frmTrans.BackgroundImage Is OldBuffer Then frmTrans.BackgroundImage = Nothing
                If OldBuffer IsNot Nothing Then OldBuffer.Dispose()
                .gBuffer.Clear(TransparantBackgroundColor)

                .gBuffer.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
                .gBuffer.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighSpeed

            Catch
            End Try
            ' This sits outside the buffer's Try, so it still runs when building the new buffer
            ' failed part way.
            Try
                .gBuffer.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
            Catch
                .gBuffer.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
            End Try
        End With


        Try
            ' Same scroll step as in InitializeFeed, taken from the possibly changed monitor
            ' width.
            frmMessage.ScrollPixels = Monitor.Width / 10
            ResizebmpMiniView()
        Catch
        End Try

        Busy = False
    End Sub

	Friend Sub SetVisible(ByVal PassedVisibility As Boolean)

        Busy = True


		Visible = PassedVisibility
		' frmTrans is hidden whatever visibility is passed, and only frmStill follows the
		' argument. DoEvents lets the hide take effect before frmStill changes.
		frmTrans.Visible = False
		Application.DoEvents()


        frmStill.Visible = PassedVisibility

        Busy = False
	End Sub

    Friend Sub SetTopMost(ByVal PassedTopMost As Boolean)
        Busy = True
        frmStill.TopMost = PassedTopMost
        Busy = False
    End Sub

    ''' <summary>
    ''' With PassedWidth 0 the size comes from picMiniView and PassedHeight is ignored. For example,
    ''' (0, 500) still copies the picture box size.
    ''' </summary>
    Friend Sub ResizebmpMiniView(Optional ByVal PassedWidth As Integer = 0, Optional ByVal PassedHeight As Integer = 0)
        Try
            'Set MiniView size
            Dim OldMiniView As Bitmap = bmpMiniView
            Dim OldMiniViewGraphics As Graphics = gMiniView
            If PassedWidth = 0 Then
                ' A picture box with zero width or height makes this Bitmap constructor throw. The
                ' Catch then keeps the previous bitmap and Graphics unchanged.
                bmpMiniView = New Bitmap(picMiniView.Width, picMiniView.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Else
                bmpMiniView = New Bitmap(PassedWidth, PassedHeight, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            End If
            gMiniView = Graphics.FromImage(bmpMiniView)
            ' The old Graphics is disposed before the old bitmap, and only after the new pair is
            ' assigned, so bmpMiniView and gMiniView never refer to disposed objects.
            If OldMiniViewGraphics IsNot Nothing Then OldMiniViewGraphics.Dispose()
            If OldMiniView IsNot Nothing Then OldMiniView.Dispose()
            gMiniView.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
            gMiniView.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighSpeed
            gMiniView.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        Catch
        End Try
    End Sub
End Class
