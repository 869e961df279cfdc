Option Compare Text
Public Class frmSongUsageReport
    Friend NothingToReport As Boolean = False 'this flag is set by the populate report routine if the report data sent to it by the report initiator is null or the list has no items in it.

    Private Sub frmSongUsageReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'set the colours on the form
        dgvUsage.AlternatingRowsDefaultCellStyle.BackColor = GetLightColor()
        Me.BackColor = GetLightColor()
        dgvUsage.BackgroundColor = Color.White

        Icon = GetIcon("Tracking")
    End Sub

    Friend Sub PopulateReport(ByVal PassedReportList As List(Of clsUsageReportItem), Optional ByVal PassedCaption As String = "")
        If PassedCaption <> "" Then Me.Text = PassedCaption 'a caption is usually passed for most reports, but when we call the report from report history, we want the caption that was stored at the time the report was saved.

        Dim CurrentRow As Integer = 0

        If PassedReportList IsNot Nothing Then 'only proceed if we received a valid report.

            If PassedReportList.Count > 0 Then 'only proceed if we actually have data to report!
                ' The grid is cleared only when there is data, so an empty or missing list leaves
                ' any existing rows in place.
                dgvUsage.Rows.Clear()
                Try
                    For Each ListItem In PassedReportList
                        If ListItem.Song.Title IsNot Nothing Then 'we will only proceed if the report is not for a specific user. If it is for a specific user, we will get an empty song item. We can test against that on the title
                            ' Rows were cleared above and user-added rows are off, so the row just
                            ' added sits at index CurrentRow. CurrentRow only advances when a row
                            ' is added, so skipped items leave no gaps.
                            dgvUsage.Rows.Add(1)
                            dgvUsage.Rows(CurrentRow).Cells("Title").Value = ListItem.Song.Title
                            dgvUsage.Rows(CurrentRow).Cells("CCLINumber").Value = ListItem.Song.CCLINumber.ToString
                            dgvUsage.Rows(CurrentRow).Cells("FirstLine").Value = ListItem.Song.FirstLine
                            dgvUsage.Rows(CurrentRow).Cells("SongCreated").Value = ListItem.Created.ToString
                            dgvUsage.Rows(CurrentRow).Cells("Projected").Value = ListItem.TotalProjectionUsages
                            dgvUsage.Rows(CurrentRow).Cells("Printed").Value = ListItem.TotalPrintUsages
                            dgvUsage.Rows(CurrentRow).Cells("Copied").Value = ListItem.TotalCopyUsages
                            dgvUsage.Rows(CurrentRow).Cells("Total").Value = ListItem.TotalUsages
                            CurrentRow += 1
                        End If
                    Next
                Catch ex As Exception
                    ' Rows added before the failure stay in the grid.
                    DisplayErrorMessage(ex, "Song usage report display error")
                End Try
            Else
                MsgBox("There is no song usage activity in the selected time period.")
                NothingToReport = True
            End If
        Else
            MsgBox("Usage tracking report error: " & SongData.ErrorDescription)
            NothingToReport = True
        End If
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Dim CurrentFontCapture As String = My.Settings.PrinterFontName
        My.Settings.PrinterFontName = "Courier new" 'set the printer font to a fixed width font (a requirement for the simple printing format) and save the current one and restore later.
        Dim PrintForm As New frmPrintPreview
        Dim GridContents As String = GridContentsToText()
        PrintForm.PrintTextSimple(GridContents, Me.Text, -1)
        ' Put the user's printer font back so later printouts use it again.
        My.Settings.PrinterFontName = CurrentFontCapture
    End Sub

    Private Function GridContentsToText() As String
        Dim PrintForm As New frmPrintPreview
        Dim Title As String
        Dim CCLINumber As String
        Dim FirstLine As String
        Dim Created As String
        Dim Total As String
        Dim Projected As String
        Dim Printed As String
        Dim Copied As String

        Dim GridText As String
        GridText = "Title             |CCLI#     |Cr.|Proj.|Print|Copy |Total" & vbNewLine & vbNewLine 'start with the column headers.

        ' The grid does not allow user-added rows, so there is no blank new row at the end to
        ' format.
        For Each DataRow In dgvUsage.Rows
            ' Every cell must hold a value, since ToString is called on each one. PopulateReport
            ' fills all eight cells of every row it adds.
            Title = DataRow.cells("Title").Value.ToString
            CCLINumber = DataRow.cells("CCLINumber").Value.ToString
            FirstLine = DataRow.cells("FirstLine").Value.ToString
            Created = DataRow.cells("SongCreated").Value.ToString
            Total = DataRow.cells("Total").Value.ToString
            Projected = DataRow.cells("Projected").Value.ToString
            Printed = DataRow.cells("Printed").Value.ToString
            Copied = DataRow.cells("Copied").Value.ToString
            ' Each field is cut or padded to exactly the width of its header column, so the "|"
            ' separators line up in a fixed-width font. Title gets 18 characters: a 25-character
            ' title keeps its first 18, a 13-character title gets 5 spaces, and one of exactly 18
            ' is left alone.
            If Title.Length >= 19 Then
                Title = Title.Substring(0, 18)
            ElseIf Title.Length < 18 Then
                Title &= Space(18 - Title.Length)
            End If
            If CCLINumber.Length >= 11 Then
                CCLINumber = CCLINumber.Substring(0, 10)
            ElseIf CCLINumber.Length < 10 Then
                CCLINumber &= Space(10 - CCLINumber.Length)
            End If
            If FirstLine.Length >= 13 Then
                FirstLine = FirstLine.Substring(0, 12)
            ElseIf FirstLine.Length < 12 Then
                FirstLine &= Space(12 - FirstLine.Length)
            End If
            ' Only the first 3 characters of the creation date string are kept, to fit the "Cr."
            ' header.
            If Created.Length >= 4 Then
                Created = Created.Substring(0, 3)
            ElseIf Created.Length < 3 Then
                Created &= Space(3 - Created.Length)
            End If
            If Projected.Length >= 6 Then
                Projected = Projected.Substring(0, 5)
            ElseIf Projected.Length < 5 Then
                Projected &= Space(5 - Projected.Length)
            End If
            If Printed.Length >= 6 Then
                Printed = Printed.Substring(0, 5)
            ElseIf Printed.Length < 5 Then
                Printed &= Space(5 - Printed.Length)
            End If
            If Copied.Length >= 6 Then
                Copied = Copied.Substring(0, 5)
            ElseIf Copied.Length < 5 Then
                Copied &= Space(5 - Copied.Length)
            End If
            If Total.Length >= 8 Then
                Total = Total.Substring(0, 7)
            ElseIf Total.Length < 7 Then
                Total &= Space(7 - Total.Length)
            End If
            GridText &= Title & "|" & CCLINumber & "|" & Created & "|" & Projected & "|" & Printed & "|" & Copied & "|" & Total & vbNewLine

        Next
        Return GridText
    End Function

    Private Sub cmdCopy_Click(sender As Object, e As EventArgs) Handles cmdCopy.Click
        Clipboard.Clear()
        ' The window caption goes first so the pasted report keeps its title.
        Clipboard.SetText(Me.Text & vbNewLine & vbNewLine & GridContentsToText)
        MsgBox("Report copied to Windows clipboard for pasting into other applications. When pasting into another application you should use a proportional font like 'Consolas' or 'Courier new' so the rows line up properly.")
    End Sub
End Class
