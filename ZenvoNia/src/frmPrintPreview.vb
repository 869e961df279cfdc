Imports System.Drawing.Printing

''' <summary>
''' Preview and printing of plain text for every print job. The text is set in the printer font
''' from My.Settings, wrapped at spaces to the page's margin bounds and split into pages by the
''' font height; PrintListSimple starts each entry of its list on a new page. A title, when given,
''' heads every page with the page number. The preview is modal, so the Print calls return once it
''' is closed.
''' </summary>
Public Class frmPrintPreview

    ' Text to print. Each section starts on a new page.
    Private Sections As New List(Of String)
    Private DocTitle As String = ""
    ' A song's record ID (> 0) records the print in the song usage.
    Private SongRecordId As Long = -1
    Private PrintFont As Font

    ' Layout position while pages are laid out.
    Private SectionIndex As Integer
    Private PendingLines As New List(Of String)
    Private LineIndex As Integer
    Private PageNumber As Integer

    ' Preview navigation. PagesWithoutPrinter holds the pages drawn when no printer is installed.
    Private PageCount As Integer
    Private CurrentPage As Integer
    Private PagesWithoutPrinter As New List(Of Image)

    Friend Sub PrintTextSimple(ByVal PassedText As String, ByVal PassedTitle As String, ByVal PassedRecordId As Long)
        Sections.Clear()
        Sections.Add(PassedText)
        ShowPreview(PassedTitle, PassedRecordId)
    End Sub

    Friend Sub PrintListSimple(ByVal PassedList As List(Of String), ByVal PassedTitle As String)
        Sections.Clear()
        Sections.AddRange(PassedList)
        If Sections.Count = 0 Then Sections.Add("")
        ShowPreview(PassedTitle, -1)
    End Sub

    Private Sub ShowPreview(ByVal PassedTitle As String, ByVal PassedRecordId As Long)
        DocTitle = PassedTitle.Trim
        SongRecordId = PassedRecordId
        ' The font is read now: some callers change the printer font only around this call.
        Dim Style As FontStyle = FontStyle.Regular
        If My.Settings.PrinterFontBold Then Style = Style Or FontStyle.Bold
        If My.Settings.PrinterFontItalic Then Style = Style Or FontStyle.Italic
        If My.Settings.PrinterFontUnderline Then Style = Style Or FontStyle.Underline
        PrintFont = New Font(My.Settings.PrinterFontName, My.Settings.PrinterFontSize, Style)
        If DocTitle <> "" Then PrintDocument1.DocumentName = DocTitle Else PrintDocument1.DocumentName = "PridaTia printout"

        CurrentPage = 0
        If PrintDocument1.PrinterSettings.IsValid Then
            PrintPreviewControl1.Document = PrintDocument1
        Else
            ' Without a printer there are no printer pages to preview, so the pages are laid out
            ' on Letter paper with one inch margins, in hundredths of an inch like a printer page.
            PrintPreviewControl1.Visible = False
            picPreview.Visible = True
            StartLayout()
            Dim MorePages As Boolean = True
            Do While MorePages
                Dim Page As New Bitmap(850, 1100)
                Page.SetResolution(100, 100)
                Using g As Graphics = Graphics.FromImage(Page)
                    g.Clear(Color.White)
                    MorePages = LayOutPage(g, New Rectangle(100, 100, 650, 900))
                End Using
                PagesWithoutPrinter.Add(Page)
            Loop
            PageCount = PagesWithoutPrinter.Count
            ShowPage()
        End If
        Me.ShowDialog()
    End Sub

    Private Sub frmPrintPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = GetIcon("Print")
        pnlButtons.BackColor = GetLightColor()
        cmdPrint.Image = GetImage("Print", "")
        cmdPrint.ImageAlign = ContentAlignment.MiddleLeft
    End Sub

    Private Sub frmPrintPreview_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        picPreview.Image = Nothing
        For Each Page As Image In PagesWithoutPrinter
            Page.Dispose()
        Next
        PagesWithoutPrinter.Clear()
    End Sub

    Private Sub StartLayout()
        SectionIndex = 0
        PageNumber = 0
        LoadSection()
    End Sub

    Private Sub LoadSection()
        Dim SectionText As String = Replace(Replace(Sections(SectionIndex), vbCrLf, vbLf), vbCr, vbLf)
        PendingLines = New List(Of String)(Split(SectionText, vbLf))
        LineIndex = 0
    End Sub

    ''' <summary>
    ''' Draws the next page inside PassedBounds and returns True while more pages follow.
    ''' </summary>
    Private Function LayOutPage(ByVal g As Graphics, ByVal PassedBounds As Rectangle) As Boolean
        Dim LineHeight As Single = PrintFont.GetHeight(g)
        Dim y As Single = PassedBounds.Top
        PageNumber += 1
        If DocTitle <> "" Then
            Dim PageText As String = "Page " & PageNumber
            g.DrawString(DocTitle, PrintFont, Brushes.Black, PassedBounds.Left, y)
            g.DrawString(PageText, PrintFont, Brushes.Black, PassedBounds.Right - g.MeasureString(PageText, PrintFont).Width, y)
            y += LineHeight * 2
        End If

        Dim LinesOnPage As Integer = 0
        Do While LineIndex < PendingLines.Count
            ' At least one line goes on each page, however large the font.
            If y + LineHeight > PassedBounds.Bottom AndAlso LinesOnPage > 0 Then Return True
            Dim LineText As String = PendingLines(LineIndex)
            Dim Fits As Integer = CharsThatFit(g, LineText, PassedBounds.Width)
            If Fits < LineText.Length Then
                ' The rest of a wrapped line continues on the next line.
                Dim Rest As String = LineText.Substring(Fits).TrimStart(" "c)
                LineText = LineText.Substring(0, Fits)
                If Rest = "" Then LineIndex += 1 Else PendingLines(LineIndex) = Rest
            Else
                LineIndex += 1
            End If
            g.DrawString(LineText, PrintFont, Brushes.Black, PassedBounds.Left, y)
            y += LineHeight
            LinesOnPage += 1
        Loop

        SectionIndex += 1
        If SectionIndex < Sections.Count Then
            LoadSection()
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Number of leading characters of PassedText that fit in PassedWidth, ending before the last
    ''' space that fits so words stay whole; a word wider than the page is split. At least 1.
    ''' </summary>
    Private Function CharsThatFit(ByVal g As Graphics, ByVal PassedText As String, ByVal PassedWidth As Single) As Integer
        If g.MeasureString(PassedText, PrintFont).Width <= PassedWidth Then Return PassedText.Length
        Dim Low As Integer = 1
        Dim High As Integer = PassedText.Length - 1
        Do While Low < High
            Dim Middle As Integer = (Low + High + 1) \ 2
            If g.MeasureString(PassedText.Substring(0, Middle), PrintFont).Width <= PassedWidth Then Low = Middle Else High = Middle - 1
        Loop
        Dim LastSpace As Integer = PassedText.LastIndexOf(" "c, Low)
        If LastSpace > 0 Then Return LastSpace
        Return Low
    End Function

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        StartLayout()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        e.HasMorePages = LayOutPage(e.Graphics, e.MarginBounds)
    End Sub

    Private Sub PrintDocument1_EndPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PrintDocument1.EndPrint
        PageCount = PageNumber
        ShowPageNumber()
    End Sub

    Private Sub ShowPage()
        If CurrentPage > PageCount - 1 Then CurrentPage = PageCount - 1
        If CurrentPage < 0 Then CurrentPage = 0
        If PagesWithoutPrinter.Count > 0 Then
            picPreview.Image = PagesWithoutPrinter(CurrentPage)
        Else
            PrintPreviewControl1.StartPage = CurrentPage
        End If
        ShowPageNumber()
    End Sub

    Private Sub ShowPageNumber()
        lblPage.Text = "Page " & (CurrentPage + 1) & " of " & PageCount
        cmdPrevious.Enabled = CurrentPage > 0
        cmdNext.Enabled = CurrentPage < PageCount - 1
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        CurrentPage -= 1
        ShowPage()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        CurrentPage += 1
        ShowPage()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        If Not PrintDocument1.PrinterSettings.IsValid Then
            MsgBox("No printer is installed on this computer. Install a printer, then print again.", MsgBoxStyle.Exclamation, "No printer")
            Exit Sub
        End If
        Using PD As New PrintDialog
            PD.Document = PrintDocument1
            If PD.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        End Using
        Try
            ' The preview may have left its own controller on the document.
            PrintDocument1.PrintController = New StandardPrintController
            PrintDocument1.Print()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Print error")
            Exit Sub
        End Try
        If SongRecordId > 0 AndAlso My.Settings.SongUsageTrackingEnabled Then SongData.RecordSongUsage(CInt(SongRecordId), "Print", 1, Date.Today)
        Me.Close()
    End Sub

End Class
