Public Class frmEnterKey

    Private Sub frmEnterKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = GetIcon("Key")
    End Sub

    ''' <summary>
    ''' Dispose, not Hide, so typed values are discarded.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Dispose()
    End Sub

End Class
