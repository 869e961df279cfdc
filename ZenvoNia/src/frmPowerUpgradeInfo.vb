''' <summary>
''' Offers two actions: Close dismisses the dialog, while the website button starts the product
''' site's address as a new process and leaves the dialog open.
''' </summary>
Public Class frmPowerUpgradeInfo
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWebsite.Click
        Dim info As New System.Diagnostics.ProcessStartInfo("http://www.product-site.example")
        System.Diagnostics.Process.Start(info)
    End Sub
End Class
