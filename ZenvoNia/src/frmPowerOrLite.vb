''' <summary>
''' Dialog that records an edition choice: loading applies the shared icon and light background, and
''' OK saves the choice and releases the form.
''' </summary>
Public Class frmPowerOrLite

    Private Sub frmPowerOrLite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = modPublicFunctionsAndSubs.GetIcon("PridaTia")
        Me.BackColor = modPublicFunctionsAndSubs.GetLightLightColor()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Stores False when the lite option is unchecked.
        My.Settings.DemoLite = Me.optLiteEdition.Checked
        ' A disposed form cannot be shown again, so a new instance is needed to ask once more.
        Me.Dispose()
    End Sub

End Class
