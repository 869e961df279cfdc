' Hosts a video control set to DVD input and lets the main form drive playback through its play
' button. On load the control is sized to fill the form, and BuildGraph selects the DVD input,
' adds the closed-captioning feature and builds the graph. Only after that does it read the active
' DVD input and its admin object. A timer stops playback once the current time passes ClipOutTime,
' and Escape or a user close hands the window back to the main form. With Option Compare Text, the
' string checks against "Playing" and "Past" ignore case.
Option Compare Text
Imports MSVidCtlLib
Public Class frmDVD
    Public oVidWebAdm As MSVidCtlLib.MSVidWebDVDAdm
    Public WithEvents oVidWebDVD As MSVidCtlLib.MSVidWebDVD
    'Closed captioning
    Dim g_msCC As MSVidClosedCaptioning
    Friend ClipOutTime As String

    Private Sub frmDVD_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close made by the user is cancelled, so the form stays alive. The docked flag is
        ' set before calling DockDVDVideoWindow, and any failure there is swallowed so the cancel
        ' still holds.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Try
                My.Settings.frmDVDDocked = True
                frmMain.DockDVDVideoWindow(False)
            Catch
            End Try
        End If
    End Sub

    Private Sub frmDVD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' AscW turns the character into its code so it can be compared with the Escape key value,
        ' 27.
        If AscW(e.KeyChar) = Keys.Escape Then
            If DVDPlayState = "Playing" Then frmMain.cmdDVDPlay.PerformClick()
            Me.Hide()
        End If
    End Sub
    Private Sub frmDVD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyLoad()
    End Sub

    Friend Sub MyLoad()
        ' The control is placed at the origin and fills the client area; the anchors set below
        ' keep it filled when the form resizes.
        With oVideoControl
            .Top = 0
            .Left = 0
            .Width = Me.DisplayRectangle.Width
            .Height = Me.DisplayRectangle.Height
            .Visible = True
        End With

        Try
            With oVideoControl
                .Anchor = AnchorStyles.Top + AnchorStyles.Bottom + AnchorStyles.Left + AnchorStyles.Right
            End With

            ' BuildGraph reports its own errors through On Error, so this Catch mainly covers the
            ' anchor step.
            BuildGraph()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error initializing DVD player")
        End Try
    End Sub


    Sub BuildGraph()
        On Error GoTo Err_Handler

        ' The order is needed: pick the input, add features, then Build. InputActive and DVDAdm
        ' are read only after the graph exists.
        oVideoControl.View("DVD:")

        AddCC()
        oVideoControl.Build()

        oVidWebDVD = oVideoControl.InputActive

        oVidWebAdm = oVidWebDVD.DVDAdm

        Exit Sub
Err_Handler:
        MsgBox("Could not initialize DVD playback. This computer might not have a Windows compatible DVD codec installed. See the 'Frequently asked questions' or DVD player help topics for help. Error: " & Err.Number & "  " & Err.Description, MsgBoxStyle.OkOnly)
    End Sub
    Sub AddCC()
        Try
            Dim sfCCFeature As IMSVidFeature
            Dim all As MSVidFeatures = New MSVidFeaturesClass()
            ' A matching feature is added to the active set before Build, so it becomes part of
            ' the graph. Any failure is swallowed, so missing captioning does not stop DVD setup.
            For Each sfCCFeature In oVideoControl.FeaturesAvailable
                If sfCCFeature.ClassID = "{7F9CB14D-48E4-43B6-9346-1AEBC39C64D3}" Then 'find the CC feature
                    oVideoControl.FeaturesActive.Add(sfCCFeature)

                    all.Add(sfCCFeature)
                    g_msCC = CType(sfCCFeature, MSVidClosedCaptioning)
                End If
            Next sfCCFeature
        Catch
        End Try
    End Sub

    Private Sub oVidWebDVD_DVDNotify(ByVal lEventCode As Integer, ByVal lParam1 As Object, ByVal lParam2 As Object)
        Beep()
    End Sub

    Friend Sub ResizeVideo()

    End Sub

    Private Sub oVideoControl_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSVidCtlLib._IMSVidCtlEvents_KeyPressEvent) Handles oVideoControl.KeyPressEvent
        'WHPE make the pressing of the ESC key exit out of the DVD full-screen mode (kind of a way for the user to say they are finished with DVD playback )
        If e.keyAscii = Keys.Escape Then
            If DVDPlayState = "Playing" Then Call frmMain.cmdDVDPlay.PerformClick()
            Me.Hide()
        Else
            ' In preview, any other key focuses the main form and then raises this window back
            ' above it.
            If DVDPreview Then
                frmMain.Focus()
                Me.BringToFront()
            End If
        End If
    End Sub

    Private Sub oVideoControl_MouseUpEvent(ByVal sender As Object, ByVal e As AxMSVidCtlLib._IMSVidCtlEvents_MouseUpEvent)
        If DVDPreview Then
            frmMain.Focus()
            Me.BringToFront()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' If the comparison throws, sCompare stays empty, so that tick makes no change.
        On Error Resume Next
        If DVDPlayState = "Playing" Then
            Dim sCompare As String = ""
            sCompare = DVDClipCompareTime(ClipOutTime, oVidWebDVD.CurrentTime)
            If sCompare = "Past" Then
                ' The timer is disabled before the click, so the stop is sent only once.
                Timer1.Enabled = False
                frmMain.cmdDVDPlay.PerformClick()
            End If
        End If
    End Sub

    Private Sub frmDVD_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The cover follows every size change. For example, when undocked, 100,100 at 800x600
        ' gives a cover at 108,130 sized 784x562.
        frmDVDCover.SyncDVDCoverWindowPosition(New Rectangle(Me.Left, Me.Top, Me.Width, Me.Height))
    End Sub


    'This handles the resize event for this window
    Private Sub frmDVD_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' Only undocked geometry is saved, so a docked layout never overwrites the pop-out size.
        If My.Settings.frmDVDDocked = False Then
            'Save user preference so next time the window pops out of the docked position when a DVD video is playing it pops back out at this position/size
            My.Settings.frmDVDUndockedHeight = Me.Height
            My.Settings.frmDVDUndockedLeft = Me.Left
            My.Settings.frmDVDUnDockedTop = Me.Top
            My.Settings.frmDVDUndockedWidth = Me.Width
        End If
        frmDVDCover.SyncDVDCoverWindowPosition(New Rectangle(Me.Left, Me.Top, Me.Width, Me.Height))
    End Sub
End Class
