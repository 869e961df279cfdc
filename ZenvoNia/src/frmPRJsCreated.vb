' Shows a list of newly created projector display templates in a themed window. Print reformats
' the text, drops each " background" and doubles every line break, then prints it in Courier New.
' The printer font setting is switched only for the duration of the call and then restored.
Option Compare Text

Public Class frmPRJsCreated

    Private Sub frmPRJsCreated_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        ' Clearing the selection length stops the text box from showing its contents highlighted
        ' each time the window is activated.
        txtPDTs.SelectionLength = 0
    End Sub

    Private Sub frmPRJsCreated_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = GetIcon("Projector")
        Me.BackColor = GetLightColor()
        Label1.BackColor = GetLightColor()
        txtPDTs.BackColor = GetLightLightColor()
        cmdPrint.Image = GetImage("Print", "")
    End Sub

    Private Sub cmdPrint_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrint.Click

        Dim prntr As New frmPrintPreview
        Dim MyText As String
        ' The user's printer font is saved here and written back after printing, so the Courier
        ' New override does not persist in My.Settings.
        Dim KeepPrinterFont As String = My.Settings.PrinterFontName

        My.Settings.PrinterFontName = "Courier New"

        MyText = Replace(txtPDTs.Text, " background", "")
        MyText = Replace(MyText, vbCrLf, vbCrLf & vbCrLf)

        prntr.PrintTextSimple(MyText, "New projector display templates", -1)

        My.Settings.PrinterFontName = KeepPrinterFont

        prntr.Dispose()

    End Sub

    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
