Option Compare Text

Public Class frmMacroRecording
    Friend MyCueController As clsCueController
    'As I see it, the code in here is not very generalized with respect to the main macro controller class business logic stuff,
    'because this form only exists (and thus mostly works) through the frmRadar interface for recording the macro.

    Private Sub frmMacroRecording_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Title-bar closing is cancelled and routed through Cancel so the discard prompt still
        ' applies; other close reasons, such as application exit, close normally.
        If e.CloseReason = Windows.Forms.CloseReason.UserClosing Then
            e.Cancel = True
            cmdCancel.PerformClick()
        End If
    End Sub

    Private Sub frmMacroRecording_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BackColor = GetLightLightColor()
        Label1.BackColor = GetLightLightColor()
        Label1.ForeColor = GetDarkDarkColor()
        Icon = GetIcon("Record")
        ' StartPosition is Manual, so these saved values place the window.
        Top = My.Settings.MacroRecordWindowTop
        Left = My.Settings.MacroRecordWindowLeft
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Defaults to Yes so that, with nothing recorded, Cancel ends at once without asking.
        Dim result As MsgBoxResult = MsgBoxResult.Yes

        If MyCueController.MyMacroController.Dirty Then
            result = MsgBox("Are you sure you want to stop macro recording and discard your recorded events?", MsgBoxStyle.YesNo, "Confirm discard")
        End If

        ' Answering No leaves recording running.
        If result = MsgBoxResult.Yes Then
            MyCueController.MyMacroController.EndRecording(True)
            My.Settings.MacroRecordWindowLeft = Left
            My.Settings.MacroRecordWindowTop = Top
            Me.Hide()
        End If
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        MyCueController.MyMacroController.EndRecording(False)
        My.Settings.MacroRecordWindowLeft = Left
        My.Settings.MacroRecordWindowTop = Top

        AllowNoFeedsSelectedPrompt = True

        Me.Hide()
    End Sub
End Class
