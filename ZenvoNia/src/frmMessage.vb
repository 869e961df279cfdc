''' <summary>
''' Hides instead of closing so the same instance can be shown again.
''' </summary>
Public Class frmMessage

    Friend Sub Initialize(ByVal PassedTitle As String, ByVal PassedMessage As String, ByVal PassedShowCheckbox As Boolean, ByVal PassedIcon As String)
        Me.Text = PassedTitle
        Me.lblMessage.Text = PassedMessage
        Try
            ' If the icon cannot be loaded, the current icon is kept.
            Me.Icon = GetIcon(PassedIcon)
        Catch ex As Exception

        End Try

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frmMessage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close of a modeless message is turned into a hide. Other close reasons, and a
        ' shown dialog (whose owner Mono enables again only when it is closed), still close it.
        If e.CloseReason = CloseReason.UserClosing And Not Me.Modal Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
End Class
