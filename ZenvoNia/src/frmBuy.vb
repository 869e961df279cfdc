' Shows a purchase window with several ways to buy: opening an order web page, opening two local
' printable order forms after the user confirms, showing a phone message, or opening the key-entry
' dialog. On load it restyles a heading label and shows the number of registered days left.
Option Compare Text
Option Explicit On
Public Class frmBuy

    Private Sub frmBuy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.Label1
            Try
                ' Any failure creating this font is swallowed, so the label keeps its existing
                ' font and loading continues.
                .Font = New Font("Lucida Calligraphy", Me.Label1.Font.Size)
            Catch
            End Try
        End With

        Me.Label9.Text = RegisteredDaysLeft.ToString

        Try
            ' Repaints so the new font and day count appear at once; any error here is ignored.
            Refresh()
        Catch
        End Try

    End Sub

    Private Sub cmdOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOnline.Click
        Dim startInfo As New ProcessStartInfo("http://www.orders.example/howgetPE.htm")
        Process.Start(startInfo)
    End Sub

    Private Sub cmdMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMail.Click
        If MsgBox("Click OK to view two printable order forms (one for the Power Edition and one for the Lite Edition). Then print one out and mail it with a check or money order to:" & vbCrLf & vbCrLf & "Example Publishing" & vbCrLf & "100 Sample Street" & vbCrLf & "Sampletown, NJ 00000" & vbCrLf & vbCrLf & "If you are unable to print the form, just write the information on a piece of paper instead.", MsgBoxStyle.OkCancel, "Purchase by mail") = MsgBoxResult.Ok Then
            ' Both forms are looked for in the folder AppPath() returns, and they open only when
            ' the user picks OK.
            Dim startInfo2 As New ProcessStartInfo(AppPath() & "\OrderForm.htm")
            Dim startInfo3 As New ProcessStartInfo(AppPath() & "\OrderFormLE.htm")
            Process.Start(startInfo2)
            Process.Start(startInfo3)
        End If

    End Sub

    Private Sub cmdPhone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPhone.Click
        MsgBox("To purchase by phone call toll-free 1-800-555-0100 (US only or Skype)", MsgBoxStyle.OkOnly, "Purchase by phone")
    End Sub

    Private Sub cmdEnterKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnterKey.Click
        ' ShowDialog blocks this form until the key-entry window closes.
        frmEnterKey.ShowDialog()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closes rather than disposes, so Mono enables the window that opened it again.
        Close()

    End Sub
End Class
