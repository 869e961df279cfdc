''' <summary>
''' Asks, while a suitcase is unpacked, whether something that already exists is overwritten.
''' Result is "Yes", "Yes to all", "No", "No to all" or "Cancelled"; closing the window any other
''' way answers "Cancelled", which stops the unpack.
''' </summary>
Public Class frmSuitcasePrompt

    Friend Result As String = "Cancelled"

    Private Sub frmSuitcasePrompt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightColor()
        Me.Icon = GetIcon("Import")
        lblPrompt.ForeColor = GetDarkDarkColor()
    End Sub

    Private Sub cmdYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYes.Click
        Result = "Yes"
        Me.Close()
    End Sub

    Private Sub cmdYesToAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYesToAll.Click
        Result = "Yes to all"
        Me.Close()
    End Sub

    Private Sub cmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo.Click
        Result = "No"
        Me.Close()
    End Sub

    Private Sub cmdNoToAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNoToAll.Click
        Result = "No to all"
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Result = "Cancelled"
        Me.Close()
    End Sub

End Class
