''' <summary>
''' Lets the user set the recorder input level with a scroll bar. The form's load restores the saved
''' level and applies the light theme colour. Each scroll saves the value, then passes it to the
''' main form's capture control.
''' </summary>
Public Class frmAudioRecorderInputLevel
    Private Sub HScrollBar1_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        'change recording level
        Try
            ' The setting is stored before the capture call, so the value persists even if that
            ' call throws and the error is swallowed.
            My.Settings.SoundRecorderInputLevel = HScrollBar1.Value
            Dim Result As Integer = frmMain.AxVideoCapX1Recorder.SetMasterAudioVolume(7, My.Settings.SoundRecorderInputLevel)
        Catch
        End Try
    End Sub

    Private Sub frmAudioRecorderInputLevel_Load(sender As Object, e As EventArgs) Handles Me.Load
        HScrollBar1.Value = My.Settings.SoundRecorderInputLevel
        Me.BackColor = GetLightColor()
    End Sub
End Class
