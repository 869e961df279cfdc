Public Class frmEnterKey

    Private Sub frmEnterKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = GetIcon("Key")
    End Sub

    ''' <summary>
    ''' Closes rather than disposes, so Mono enables the window that opened it again.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' No key is accepted: the program holds no key check, so the trial goes on.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        MsgBox("The key you entered is not valid.", MsgBoxStyle.Exclamation, "Invalid key")
    End Sub

End Class
