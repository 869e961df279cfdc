' Stand-in for Microsoft Excel's automation object ("Excel.Application"), which the song browser's
' export makes through CreateObject. There is no COM here: Mono's CreateObject makes the class whose
' ProgId fits. It keeps the workbooks, sheets and cells it is given, and SaveAs writes the sheet's
' cells to the named file as text rows (one line a row, cells separated by tabs), adding Excel's
' default extension (.xls) to a name that has none, as Excel does.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Global.ExcelStandIn

    <ProgId("Excel.Application")>
    Public Class Application
        Public Property SheetsInNewWorkbook As Integer = 1
        Public ReadOnly Property Workbooks As New Workbooks(Me)

        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly App As Application
        Private ReadOnly Items As New List(Of Workbook)

        Friend Sub New(ByVal App As Application)
            Me.App = App
        End Sub

        ''' <summary>The open workbook at a one-based index; throws when there is none.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Workbook
            Get
                If Index < 1 OrElse Index > Items.Count Then Throw New ArgumentOutOfRangeException(NameOf(Index), "No workbook " & Index & ".")
                Return Items(Index - 1)
            End Get
        End Property

        Public Function Add() As Workbook
            Dim Book As New Workbook(App.SheetsInNewWorkbook)
            Items.Add(Book)
            Return Book
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly SheetList As New List(Of Worksheet)

        Friend Sub New(ByVal SheetCount As Integer)
            For i As Integer = 1 To Math.Max(1, SheetCount)
                SheetList.Add(New Worksheet With {.Name = "Sheet" & i})
            Next
        End Sub

        Public ReadOnly Property Sheets(ByVal Index As Integer) As Worksheet
            Get
                Return SheetList(Index - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly Values As New Dictionary(Of Point, Object)

        Public Property Name As String

        ''' <summary>Reading gives the cell (a Range); setting stores the cell's value.</summary>
        Public Property Cells(ByVal Row As Integer, ByVal Column As Integer) As Object
            Get
                Return New Range
            End Get
            Set(ByVal value As Object)
                Values(New Point(Column, Row)) = value
            End Set
        End Property

        Public ReadOnly Property Columns As Worksheet
            Get
                Return Me
            End Get
        End Property

        Public Function Range(ByVal Cell1 As Object, ByVal Cell2 As Object) As Range
            Return DirectCast(Cell1, Range)
        End Function

        ''' <summary>Writes rows 1 to the last used row, each with columns 1 to the last used column.</summary>
        Public Sub SaveAs(ByVal FileName As String)
            If Path.GetExtension(FileName) = "" Then FileName &= ".xls"
            Dim LastRow As Integer = 0, LastColumn As Integer = 0
            For Each Cell As Point In Values.Keys
                LastRow = Math.Max(LastRow, Cell.Y)
                LastColumn = Math.Max(LastColumn, Cell.X)
            Next
            Using Writer As New StreamWriter(FileName)
                For Row As Integer = 1 To LastRow
                    Dim Line As New List(Of String)
                    For Column As Integer = 1 To LastColumn
                        Dim Value As Object = Nothing
                        Values.TryGetValue(New Point(Column, Row), Value)
                        Line.Add(If(Value Is Nothing, "", Value.ToString()))
                    Next
                    Writer.WriteLine(String.Join(vbTab, Line))
                Next
            End Using
        End Sub
    End Class

    Public Class Range
        Public ReadOnly Property EntireColumn As Range
            Get
                Return Me
            End Get
        End Property

        ''' <summary>Text rows have no column widths to fit.</summary>
        Public Sub AutoFit()
        End Sub
    End Class
End Namespace
