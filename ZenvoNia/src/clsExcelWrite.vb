''' <summary>
''' Collects a grid of strings in Rows and writes it to a new Excel workbook through late-bound COM
''' automation, which needs Excel installed. RowIndex and CellIndex form a cursor used by
''' CurrentRow, CurrentCell and CellCount, which throw when the cursor falls outside Rows.
''' WriteExcelFile ignores that cursor and walks every row and cell itself. It reports failure by
''' returning False and leaving the reason in ErrorMessage instead of throwing.
''' </summary>
Public Class clsExcelWrite
    Public ErrorMessage As String = ""
    Private InternalRows As New List(Of List(Of String))
    Private InternalRowIndex As Integer
    Private InternalCellIndex As Integer

    Public Property Rows As List(Of List(Of String))
        Get
            Return InternalRows
        End Get
        Set(value As List(Of List(Of String)))
            InternalRows = value
        End Set
    End Property

    Public Property RowIndex As Integer
        Get
            Return InternalRowIndex
        End Get
        Set(value As Integer)
            InternalRowIndex = value
        End Set
    End Property

    Public Property CellIndex As Integer
        Get
            Return InternalCellIndex
        End Get
        Set(value As Integer)
            InternalCellIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Reads or replaces a whole row at the zero-based RowIndex; CurrentCell additionally indexes
    ''' that row by CellIndex.
    ''' </summary>
    Public Property CurrentRow As List(Of String)
        Get
            Return InternalRows(RowIndex)
        End Get
        Set(value As List(Of String))
            InternalRows(RowIndex) = value
        End Set
    End Property

    Public Property CurrentCell As String
        Get
            Return InternalRows(RowIndex)(CellIndex)
        End Get
        Set(value As String)
            InternalRows(RowIndex)(CellIndex) = value
        End Set
    End Property

    Public ReadOnly Property RowCount
        Get
            Return InternalRows.Count
        End Get
    End Property

    ''' <summary>
    ''' Counts only the row at RowIndex, since rows may differ in length.
    ''' </summary>
    Public ReadOnly Property CellCount
        Get
            Return InternalRows(RowIndex).Count
        End Get
    End Property


    ''' <summary>
    ''' Returns True when every cell is blank after trimming, including a row with no cells, and
    ''' stops at the first non-blank cell.
    ''' </summary>
    Private Function IsEmptyRow(ByVal PassedRow As List(Of String)) As Boolean
        Dim RetVal As Boolean = True
        For Each CellOne As String In PassedRow
            If CellOne.Trim.Length > 0 Then
                RetVal = False
                Exit For
            End If
        Next
        Return RetVal
    End Function

    Public Function WriteExcelFile(ByVal PassedFilename As String, Optional ByVal PassedOverWriteIfExists As Boolean = False) As Boolean
        ' Cleared first so a message from an earlier call is not mistaken for one from this call.
        ErrorMessage = ""
        ' Excel cells are 1-based while Rows is 0-based, so these counters track the Excel
        ' position and the list is read at one less.
        Dim MyRowIndex As Integer = 1
        Dim MyCellIndex As Integer = 1
        Dim ExcelApp As Object = Nothing
        Try
            'Start with the file itself.
            If FileIO.FileSystem.FileExists(PassedFilename) Then
                ' An existing file is deleted only when overwrite is requested; otherwise nothing
                ' is created and False is returned.
                If PassedOverWriteIfExists Then
                    Try
                        FileIO.FileSystem.DeleteFile(PassedFilename)
                    Catch ex As Exception
                        ErrorMessage = "Error trying to delete/overwrite existing file: " & PassedFilename & ": " & ex.Message
                        Return False
                    End Try
                Else
                    ErrorMessage = "File: " & PassedFilename & " already exists."
                    Return False
                End If
            End If

            'Open Excel
            Try
                ' Late binding through the ProgID needs no compile-time reference to Excel; any
                ' failure here is reported as Excel being unavailable.
                ExcelApp = CreateObject("Excel.Application")
            Catch
                ErrorMessage = "Could not open Excel, this feature requires Microsoft Excel."
                Return False
            End Try
            'Make a workbook with a single worksheet:
            ExcelApp.SheetsInNewWorkbook = 1
            Dim MyExcelWorkbook As Object
            ' SheetsInNewWorkbook is set just before this, so a newly added workbook has exactly
            ' one sheet; Workbooks(1) throws when none is open, and the Catch adds one.
            Try
                MyExcelWorkbook = ExcelApp.Workbooks(1)
            Catch ex As Exception
                MyExcelWorkbook = ExcelApp.Workbooks.Add
            End Try

            Dim MyWorksheet As Object
            MyWorksheet = MyExcelWorkbook.Sheets(1)
            With MyWorksheet
                .Name = "PridaTia song browse results"
                'Write the values:
                For Each MyRow As List(Of String) In Rows
                    For Each MyString As String In MyRow
                        ' Reads by index rather than through MyString, so Excel cell (2, 3)
                        ' receives Rows(1)(2).
                        MyWorksheet.Cells(MyRowIndex, MyCellIndex) = Rows(MyRowIndex - 1)(MyCellIndex - 1)
                        'Now check to see if this the last cell in the row, and if so resize the column to auto-width
                        If MyCellIndex = MyRow.Count Then
                            ' Runs only on each row's last cell, so rows of three cells fit column
                            ' 3; any other column is fitted only if some row ends in it.
                            .Columns.Range(MyWorksheet.Cells(MyRowIndex, MyCellIndex), MyWorksheet.Cells(MyRowIndex, MyCellIndex)).EntireColumn.AutoFit()
                        End If
                        MyCellIndex += 1
                    Next 'Move to next cell (String) in the row
                    MyCellIndex = 1
                    MyRowIndex += 1
                Next 'Move to next row
            End With 'with MyWorksheet

            'Now save and exit.  Don't forget to clean these objects from memory (delete pointer references to them):
            MyWorksheet.SaveAs(PassedFilename)
            ' Quitting closes the Excel instance started above once the file is saved.
            MyWorksheet = Nothing
            ExcelApp.Quit()
            ExcelApp = Nothing
            Return True
        Catch ex As Exception
            ErrorMessage = ex.Message
            ' DisplayAlerts is turned off so Quit does not stop to prompt about the unsaved
            ' workbook; errors during this cleanup are ignored so ErrorMessage keeps the first
            ' cause.
            If ExcelApp IsNot Nothing Then
                Try
                    ExcelApp.DisplayAlerts = False
                    ExcelApp.Quit()
                Catch
                End Try
                ExcelApp = Nothing
            End If
            Return False
        End Try

    End Function

End Class
