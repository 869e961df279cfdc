''' <summary>
''' OK and Cancel hide the form rather than close it, so the caller can still read DialogResult,
''' udAutorunTime (0 to 999) and chkDefault, and can show the same instance again.
''' </summary>
Public Class frmCueListAutorunTimePrompt
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Closes for other reasons still go ahead, but are reported as Cancel too.
    ''' </summary>
    Private Sub frmCueListAutorunTimePrompt_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' An answer given by OK or Cancel stands (Mono raises this for their Hide).
        If Me.DialogResult <> Windows.Forms.DialogResult.None Then Exit Sub
        If e.CloseReason = CloseReason.UserClosing Then
            'cancel the close so that the form is only hidden and keeps working when shown again
            e.Cancel = True
        End If
        'treat closing the form like a click on 'Cancel'
        Me.cmdCancel.PerformClick()
    End Sub

    Private Sub frmCueListAutorunTimePrompt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightLightColor()
        Me.Label1.ForeColor = GetDarkDarkColor()
        Me.Label2.ForeColor = GetDarkDarkColor()
        Me.Icon = GetIcon("Play")
    End Sub
End Class
