''' <summary>
''' Shows a prompt whose Start and Cancel buttons both just hide the form instead of closing it. The
''' time spinner starts from the saved default autorun time. Every later change is written back to
''' settings.
''' </summary>
Public Class frmAutorunAndMacroPrompt

    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        Me.Hide()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Hide()
    End Sub

    Private AllowAutorunTimeClick As Boolean = False

    Private Sub frmAutorunAndMacroPrompt_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = GetLightLightColor()
        GroupBox1.BackColor = Color.White
        Icon = GetIcon("Play")
        Label1.ForeColor = GetDarkDarkColor()
        udAutorunTime.Value = My.Settings.CueListAutorunDefaultTime
        ' The flag is raised only after the spinner is loaded, so the ValueChanged event from that
        ' load does not write the setting back.
        AllowAutorunTimeClick = True
    End Sub

    Private Sub udAutorunTime_ValueChanged(sender As Object, e As EventArgs) Handles udAutorunTime.ValueChanged
        If AllowAutorunTimeClick Then
            My.Settings.CueListAutorunDefaultTime = CInt(udAutorunTime.Value)
        End If
    End Sub
End Class
