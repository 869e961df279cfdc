' Loads a live-video settings object into the options form's live-video controls. The controls are
' reset to defaults, then the video form for the current feed is stopped and switched to the
' configured device. The device name and resolutions it reports fill the text box and resolution
' combo.
Option Compare Text
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    Private Sub SetLiveVideoControlsFromClass(ByVal PassedLiveVideoFeedSettings As clsLiveVideoSettings)
        SettingControls = True
        cboLiveVideoCaptureRes.Items.Clear()
        'first set all the controls to their default values...
        LiveVideoControlsToDefaultValues()
        With PassedLiveVideoFeedSettings
            udLiveVideoDeviceIndex.Value = .LiveVideoDeviceIndex

            Dim f As frmVideo
            ' Feed numbers 1 to 4 pick their own feed, and any other value falls through to feed5.
            Select Case CurrentLiveVideoFeed
                Case 1
                    f = frmMain.feed1.VideoForm
                Case 2
                    f = frmMain.Feed2.VideoForm
                Case 3
                    f = frmMain.Feed3.VideoForm
                Case 4
                    f = frmMain.feed4.VideoForm
                Case Else
                    f = frmMain.feed5.VideoForm
            End Select

            f.PlayerStop()
            f.AxVideoCapX1.VideoDeviceIndex = .LiveVideoDeviceIndex
            Dim ResolutionList As List(Of String) = f.GetLiveVideoInfo(PassedLiveVideoFeedSettings, True)
            If Not ResolutionList Is Nothing Then
                ' The first entry is the device name, and removing it leaves only resolutions, so
                ' a three-item list yields two combo entries.
                Me.txtLiveVideoDetectedDeviceName.Text = ResolutionList(0)
                ResolutionList.RemoveAt(0)
                For Each Resolution As String In ResolutionList
                    cboLiveVideoCaptureRes.Items.Add(Resolution)
                Next
            Else
                cboLiveVideoCaptureRes.Items.Add("Resolution info not available")
            End If
            ' An out-of-range saved index is swallowed, which leaves the selection at -1 from the
            ' defaults.
            Try
                cboLiveVideoCaptureRes.SelectedIndex = .LiveVideoResolutionIndex
            Catch
            End Try
            cboLiveVideoCaptureRate.SelectedIndex = .LiveVideoCaptureRateIndex
        End With
        SettingControls = False
    End Sub

    Private Sub LiveVideoControlsToDefaultValues()
        Me.txtLiveVideoDetectedDeviceName.Text = "None detected"
        cboLiveVideoCaptureRes.SelectedIndex = -1
        cboLiveVideoCaptureRate.SelectedIndex = 0
        udLiveVideoDeviceIndex.Value = 0
    End Sub

End Class
