''' <summary>
''' Progress of a suitcase unpack. The unpack fills Label1 and ProgressBar1 and polls Cancelled
''' between files.
''' </summary>
Public Class frmUnpackProgress

    Friend Cancelled As Boolean = False

    Private Sub frmUnpackProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetMediumColor()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' The unpack stops at its next check; files already copied stay.
        Cancelled = True
        cmdCancel.Enabled = False
    End Sub

End Class
