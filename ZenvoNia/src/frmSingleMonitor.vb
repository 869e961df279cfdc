' Shows a one-monitor prompt whose buttons set PreviewEverythingMode and close, just close, or
' open the multiple-monitor help page, while the checkbox drives ShowSingleMonitorPrompt.
Option Compare Text
Public Class frmSingleMonitor

    Private Sub frmSingleMonitor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Written again on close, so the setting matches the box even if it was never clicked.
        My.Settings.ShowSingleMonitorPrompt = Not chkDontShow.Checked
    End Sub
    Private Sub frmSingleMonitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.BackColor = GetLightLightColor()
        Label1.ForeColor = GetDarkDarkColor()
    End Sub
    Private Sub chkDontShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDontShow.CheckedChanged
        My.Settings.ShowSingleMonitorPrompt = Not chkDontShow.Checked
    End Sub
    Private Sub cmdSingleMonDemoMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSingleMonDemoMode.Click
        ' Set before closing; this flag, not a DialogResult, is how the caller learns the
        ' choice.
        PreviewEverythingMode = True
        Me.Close()
    End Sub
    Private Sub cmdNoSingleMonitorDemoMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNoSingleMonitorDemoMode.Click
        ' Leaves PreviewEverythingMode as it was.
        Me.Close()
    End Sub
    Private Sub cmdSingleMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSingleMonitor.Click
        With frmHelp
            .GototHelpPage("MultipleMonitors.html")
            ' Modal with this form as owner, so the prompt waits until help closes.
            .ShowDialog(Me)
        End With
    End Sub

End Class
