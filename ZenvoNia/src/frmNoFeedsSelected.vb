''' <summary>
''' Tells the user that an item was not projected because no feed check box is ticked. Shown
''' modally by ShowNoFeedsSelectedMessage.
''' </summary>
Public Class frmNoFeedsSelected

    Private Sub frmNoFeedsSelected_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightColor()
        Me.Icon = GetIcon("Exclamation")
        Label1.ForeColor = GetDarkDarkColor()
    End Sub

    Private Sub frmNoFeedsSelected_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' ShowNoFeedsSelectedMessage raises this flag so that the prompt is not stacked while it is
        ' up; lowering it here lets the next show with no feeds prompt again.
        ShowingNoFeedsSelectedPrompt = False
    End Sub

End Class
