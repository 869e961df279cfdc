' Stand-in for the Jet 4.0 OLE DB provider (System.Data.OleDb), which Mono does not implement.
' The program's connection strings are taken as written; the file named by "Data Source" is a
' SQLite database, and Mono.Data.Sqlite does the work. Columns declared INTEGER fill as Int32 and
' DATETIME as DateTime, as Jet's Long Integer and Date/Time do, keys given by the database on
' insert are read back, and a unique-index violation reports "duplicate" as Jet does.
Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace OleDb

    Public Class OleDbConnection
        Friend ReadOnly Inner As New SqliteConnection
        Private ConnectionText As String = ""

        ''' <summary>
        ''' Returns the value of one key of a Jet connection string, such as "Data Source", with
        ''' Windows path separators turned into this platform's.
        ''' </summary>
        Friend Shared Function DataSource(ConnectionText As String) As String
            For Each Part As String In ConnectionText.Split(";"c)
                Dim Pair() As String = Part.Split(New Char() {"="c}, 2)
                If Pair.Length = 2 AndAlso String.Equals(Pair(0).Trim, "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return Pair(1).Trim.Replace("\"c, Path.DirectorySeparatorChar)
                End If
            Next
            Return ""
        End Function

        Public Property ConnectionString As String
            Get
                Return ConnectionText
            End Get
            Set(value As String)
                ConnectionText = value
                ' Jet opens only existing files; SQLite would otherwise create an empty one.
                Inner.ConnectionString = New SqliteConnectionStringBuilder With {.DataSource = DataSource(value), .FailIfMissing = True}.ConnectionString
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Friend ReadOnly Inner As SqliteDataAdapter
        Private KeyColumn As String = ""

        Public Sub New(SelectCommandText As String, SelectConnection As OleDbConnection)
            Inner = New SqliteDataAdapter(New SqliteCommand(SelectCommandText, SelectConnection.Inner))
            AddHandler Inner.RowUpdated, AddressOf ReadBackKey
        End Sub

        ''' <summary>
        ''' Before the first fill the table's columns are declared with Jet's types, so that Fill
        ''' converts SQLite's Int64 values. A missing table fails in Fill with SQLite's error.
        ''' </summary>
        Public Function Fill(DataSet As DataSet, SrcTable As String) As Integer
            Dim TableName As String = Regex.Match(Inner.SelectCommand.CommandText, "FROM\s+\[?([^\]]+?)\]?\s*$", RegexOptions.IgnoreCase).Groups(1).Value
            Dim Table As DataTable = DataSet.Tables(SrcTable)
            Dim DeclareColumns As Boolean = Table Is Nothing OrElse Table.Columns.Count = 0
            Dim Info As New SqliteCommand("SELECT name, type, pk FROM pragma_table_info(@Table)", Inner.SelectCommand.Connection)
            Info.Parameters.AddWithValue("@Table", TableName)
            KeyColumn = ""
            Using Reader As SqliteDataReader = Info.ExecuteReader
                Do While Reader.Read
                    If CLng(Reader("pk")) = 1 Then KeyColumn = CStr(Reader("name"))
                    If DeclareColumns Then
                        If Table Is Nothing Then Table = DataSet.Tables.Add(SrcTable)
                        Dim ColumnType As Type = GetType(String)
                        Select Case CStr(Reader("type")).ToUpperInvariant
                            Case "INTEGER" : ColumnType = GetType(Integer)
                            Case "DATETIME" : ColumnType = GetType(Date)
                        End Select
                        Table.Columns.Add(CStr(Reader("name")), ColumnType)
                    End If
                Loop
            End Using
            Return Inner.Fill(DataSet, SrcTable)
        End Function

        Public Function Update(DataSet As DataSet, SrcTable As String) As Integer
            Try
                Return Inner.Update(DataSet, SrcTable)
            Catch ex As SqliteException When ex.ErrorCode = SQLiteErrorCode.Constraint AndAlso ex.Message.Contains("UNIQUE")
                Throw New DataException("The change was not made because it would create duplicate values in a unique index or key (" & ex.Message & ").", ex)
            End Try
        End Function

        ''' <summary>
        ''' A row inserted without its key takes the one SQLite gave it, so that the row can be
        ''' updated or deleted later.
        ''' </summary>
        Private Sub ReadBackKey(sender As Object, e As RowUpdatedEventArgs)
            If e.StatementType = StatementType.Insert AndAlso e.Status = UpdateStatus.Continue AndAlso KeyColumn <> "" AndAlso IsDBNull(e.Row(KeyColumn)) Then
                e.Row(KeyColumn) = New SqliteCommand("SELECT last_insert_rowid()", Inner.SelectCommand.Connection).ExecuteScalar
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Gives the adapter the INSERT, UPDATE and DELETE statements that its Update runs.
    ''' </summary>
    Public Class OleDbCommandBuilder
        Private ReadOnly Inner As SqliteCommandBuilder

        Public Sub New(Adapter As OleDbDataAdapter)
            Inner = New SqliteCommandBuilder(Adapter.Inner)
        End Sub
    End Class

End Namespace

Namespace JRO

    ''' <summary>
    ''' Stand-in for the JRO JetEngine of the Jet Replication Objects library: CompactDatabase
    ''' writes a compacted copy of the source file with SQLite's VACUUM INTO.
    ''' </summary>
    Public Class JetEngine
        Public Sub CompactDatabase(SourceConnection As String, DestConnection As String)
            Dim Source As New OleDb.OleDbConnection With {.ConnectionString = SourceConnection}
            Source.Open()
            Try
                Dim Vacuum As New SqliteCommand("VACUUM INTO @Destination", Source.Inner)
                Vacuum.Parameters.AddWithValue("@Destination", OleDb.OleDbConnection.DataSource(DestConnection))
                Vacuum.ExecuteNonQuery()
            Finally
                Source.Close()
            End Try
        End Sub
    End Class

End Namespace
