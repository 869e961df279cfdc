''' <summary>
''' Asks whether an existing export file is replaced. The caller reads Response: "Yes", "Yes to
''' all", "No" or "Cancel"; closing the window any other way answers "Cancel".
''' </summary>
Public Class frmPrompt

    Friend Response As String = "Cancel"

    Private Sub frmPrompt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightColor()
        Me.Icon = GetIcon("Export")
        lblFilename.ForeColor = GetDarkDarkColor()
    End Sub

    Private Sub cmdYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYes.Click
        Response = "Yes"
        Me.Close()
    End Sub

    Private Sub cmdYesToAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYesToAll.Click
        Response = "Yes to all"
        Me.Close()
    End Sub

    Private Sub cmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo.Click
        Response = "No"
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Response = "Cancel"
        Me.Close()
    End Sub

End Class
