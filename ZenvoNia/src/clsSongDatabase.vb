' Loads and saves songs and song-usage records in a Jet database file over OLE DB, and converts
' rows of a legacy "Song List" table into clsSong objects. The Songs, RecordID and UsageTracking
' tables share the connection ConNew, so OpenDatabaseFileNew refills all three DataSets at once.
' Callers then read or change the in-memory DataTables, commit through adapters whose write
' commands come from OleDbCommandBuilder, and close. New record IDs come from a counter row in
' RecordID: GetNextRecordID advances it in memory, and CommitSongChangesToDatabase writes it back
' before the Songs table. Failures are reported through ErrorNumber and ErrorDescription instead
' of being thrown, and most entry points reset them first with ErrorClear.
Option Compare Text
Option Explicit On

''' <summary>
''' This class ONLY reads and writes the song data file
''' </summary>
''' <remarks>
''' Functionality should include populating songs from the database, saving songs to the databse, 
''' and currently the SVRS file was populated especially by manipulating the database manually. 
''' But if I can ever get a code sensiable SVRS file format it should be created here.
''' </remarks>
Public Class clsSongDatabase

    ''' <summary>
    ''' The adapter and command builder below are built from this query and ConOld during field
    ''' initialization, which runs in declaration order, so the string and the connection must stay
    ''' declared above them. ConOld gets its connection string only in OpenDatabaseFileOld.
    ''' </summary>
    Private SqlStringOld As String = "SELECT * FROM [Song List]"
    Private DatasetOld As New DataSet()
    Private ConOld As New OleDb.OleDbConnection()
    Private DataAdapterOld As New OleDb.OleDbDataAdapter(SqlStringOld, ConOld)
    ''' <summary>
    ''' The command builder generates the INSERT, UPDATE and DELETE commands that the adapter's
    ''' Update needs from the SELECT. The same pattern backs each of the four tables in this class.
    ''' </summary>
    Private CommandBuilderOld As New OleDb.OleDbCommandBuilder(DataAdapterOld)
    Private RowOld As DataRow
    Private NumberOfRowsOld As Long
    ''' <summary>
    ''' Points at the table filled by OpenDatabaseFileOld. The row lookups and
    ''' PopulateSongFromRowOld read it by index, so it only holds data after that call.
    ''' </summary>
    Friend TableOld As DataTable

    Private SqlStringNew As String = "SELECT * FROM Songs"
    Private DatasetNew As New DataSet()
    ''' <summary>
    ''' One connection serves the Songs, RecordID and UsageTracking adapters. That is why a single
    ''' OpenDatabaseFileNew loads all three tables and a single CloseDatabaseFileNew ends work on
    ''' all of them.
    ''' </summary>
    Private ConNew As New OleDb.OleDbConnection()
    Private DataAdapterNew As New OleDb.OleDbDataAdapter(SqlStringNew, ConNew)
    Private CommandBuilderNew As New OleDb.OleDbCommandBuilder(DataAdapterNew)
    Private RowNew As DataRow
    Private NumberOfRowsNew As Long
    ''' <summary>
    ''' Set by OpenDatabaseFileNew to the Songs table in DatasetNew. The row positions used by the
    ''' lookup and populate methods are indexes into it.
    ''' </summary>
    Friend TableNew As DataTable

    Private SqlStringRecordID As String = "SELECT * FROM RecordID"
    Private DatasetRecordID As New DataSet()
    Private DataAdapterRecordID As New OleDb.OleDbDataAdapter(SqlStringRecordID, ConNew)
    Private CommandBuilderRecordID As New OleDb.OleDbCommandBuilder(DataAdapterRecordID)
    Private RowRecordID As DataRow
    Private NumberOfRowsRecordID As Long
    Friend TableRecordID As DataTable
    ''' <summary>
    ''' Set when GetNextRecordID advances the counter and cleared after the counter row is written.
    ''' CommitSongChangesToDatabase therefore touches the RecordID table only when an ID has been
    ''' handed out.
    ''' </summary>
    Private RecordIDChanged As Boolean = False

    ''' <summary>
    ''' Holds the last record ID handed out by GetNextRecordID, and stays -1 until one is issued.
    ''' AddSongToDatabase copies it into the song after the row is added.
    ''' </summary>
    Private CurrentRecordID As Long = -1

    ''' <summary>
    ''' These fields are the error channel for the methods here. PurgeUsage uses an empty
    ''' ErrorDescription as its success test, and the commit methods set only ErrorDescription.
    ''' </summary>
    Friend ErrorDescription As String
    Friend ErrorNumber As Integer

    Private SqlStringUsageTracking As String = "SELECT * FROM UsageTracking"
    Private DatasetUsageTracking As New DataSet()
    Private DataAdapterUsageTracking As New OleDb.OleDbDataAdapter(SqlStringUsageTracking, ConNew)
    Private CommandBuilderUsageTracking As New OleDb.OleDbCommandBuilder(DataAdapterUsageTracking)
    Private RowUsageTracking As DataRow
    Private NumberOfRowsUsageTracking As Long
    ''' <summary>
    ''' Set by OpenDatabaseFileNew. PopulateUsageFromRow reads it by row index and PurgeUsage
    ''' deletes rows from it.
    ''' </summary>
    Friend TableUsageTracking As DataTable

    ''' <summary>
    ''' Builds one report item per song that either has usage rows dated inside the inclusive
    ''' begin–end window or was created inside it. Each usage is attached to its song by type, then
    ''' items whose total falls below PassedMinimumUsages are dropped. Returns Nothing when the
    ''' database does not open, when the end date is before the begin date, or when an exception
    ''' occurs; in the last case ErrorDescription and ErrorNumber describe it.
    ''' </summary>
    Friend Function NewUsageReport(ByVal PassedBeginDate As Date, ByVal PassedEndDate As Date, ByVal PassedMinimumUsages As Integer) As List(Of clsUsageReportItem)

        Dim DaysBetweenStartDates As Integer
        Dim DaysBetweenRows As Integer
        Dim counter As Integer
        Dim Song As clsSong
        Dim Usage As clsUsage
        Dim ReportItem As clsUsageReportItem
        Dim ReportList As List(Of clsUsageReportItem)
        Dim AddUsage As Boolean

        ' Gives the day count of the window. Example: an end date six days after the begin date
        ' gives 6, so usages dated 0 through 6 days after the begin date qualify. An end date
        ' before the begin date gives a negative value, and the report body is skipped.
        DaysBetweenStartDates = DateDiff(DateInterval.Day, PassedBeginDate, PassedEndDate)

        Dim ReportListTemp As New List(Of clsUsageReportItem)
        AddUsage = True
        Dim UsageList As New List(Of clsUsage)
        ' Holds distinct record IDs in first-seen order. ReportListTemp is filled in this same
        ' order, so IndexOf on this list gives the position of a song's report item when usages
        ' are attached below.
        Dim SongsFoundInUsageDatabase As New List(Of Integer)

        ErrorClear()
        ' Starting from Nothing means every early exit and every caught exception returns Nothing
        ' instead of a partial list.
        ReportList = Nothing

        Try
            'try should catch presence of incorrect database
            If OpenDatabaseFileNew(GetSongDatabasePathAndFilename) And DaysBetweenStartDates > -1 Then
                Usage = New clsUsage 'empty usage item
                'populate with items that meet the report date range
                For counter = 0 To NumberOfRowsUsageTracking - 1

                    Usage = New clsUsage
                    ' PopulateUsageFromRow calls ErrorClear on every row, so at this point the
                    ' error fields reflect only the latest row.
                    Usage = PopulateUsageFromRow(counter)

                    ' DateDiff by day counts calendar-day boundaries and ignores the time of day.
                    ' A usage at any time on the end date is therefore inside the window.
                    If DateDiff(DateInterval.Day, PassedBeginDate, Usage.UsageDate) > -1 And DateDiff(DateInterval.Day, PassedBeginDate, Usage.UsageDate) <= DaysBetweenStartDates Then
                        UsageList.Add(Usage)

                        If Not SongsFoundInUsageDatabase.Contains(Usage.RecordID) Then
                            SongsFoundInUsageDatabase.Add(Usage.RecordID)
                        End If

                    End If
                Next

                ' Songs created inside the window are taken from the in-memory frmMain.SongList,
                ' so a new song can appear in the report with no usages at all.
                For Each ListSong As clsSong In frmMain.SongList
                    DaysBetweenRows = DateDiff(DateInterval.Day, PassedBeginDate, ListSong.CreationDate)
                    If (DaysBetweenRows > -1 And DaysBetweenRows <= DaysBetweenStartDates) Then 'counts as a created song
                        If Not SongsFoundInUsageDatabase.Contains(ListSong.RecordId) Then
                            SongsFoundInUsageDatabase.Add(ListSong.RecordId)
                        End If
                    End If
                Next

                ' This loop variable is a local that hides the class field CurrentRecordID inside
                ' the loop; the field is not changed here.
                For Each CurrentRecordID As Integer In SongsFoundInUsageDatabase
                    Song = New clsSong
                    ReportItem = New clsUsageReportItem

                    ' The connection is still open, so PopulateSongFromDatabaseNew neither reopens
                    ' nor closes it, and it reads from the tables already loaded. The empty title
                    ' makes it look up by record ID. An ID with no Songs row leaves Song as a
                    ' blank clsSong.
                    PopulateSongFromDatabaseNew(GetSongDatabasePathAndFilename, Song, , CurrentRecordID)
                    ReportItem.Song = Song

                    ' Created is worked out again from the database row's creation date, not from
                    ' the frmMain.SongList entry.
                    DaysBetweenRows = DateDiff(DateInterval.Day, PassedBeginDate, Song.CreationDate)
                    If (DaysBetweenRows > -1 And DaysBetweenRows <= DaysBetweenStartDates) Then 'counts as a created song
                        ReportItem.Created = 1
                    Else
                        ReportItem.Created = 0
                    End If

                    ReportListTemp.Add(ReportItem)
                Next

                ' Everything after this point works on lists in memory. The Finally block closes
                ' the connection again, which has no effect on a closed connection.
                CloseDatabaseFileNew()

                ' Usage types other than Copy, Print and Projection go into no list. Select Case
                ' follows Option Compare Text here, so "copy" in any letter case matches "Copy".
                For Each ListUsage As clsUsage In UsageList
                    Select Case ListUsage.UsageType
                        Case "Copy"
                            ReportListTemp(SongsFoundInUsageDatabase.IndexOf(ListUsage.RecordID)).CopyUsages.Add(ListUsage)
                        Case "Print"
                            ReportListTemp(SongsFoundInUsageDatabase.IndexOf(ListUsage.RecordID)).PrintUsages.Add(ListUsage)
                        Case "Projection"
                            ReportListTemp(SongsFoundInUsageDatabase.IndexOf(ListUsage.RecordID)).ProjectionUsages.Add(ListUsage)
                    End Select
                Next

                ' Walks backward so that RemoveAt does not shift items that have not been checked
                ' yet.
                For counter = ReportListTemp.Count - 1 To 0 Step -1
                    If ReportListTemp(counter).TotalUsages < PassedMinimumUsages Then
                        ReportListTemp.RemoveAt(counter)
                    End If
                Next

                ReportList = ReportListTemp

            End If

        Catch ex As Exception
            ErrorDescription = ex.Message
            ErrorNumber = Err.Number
        Finally
            ' The inner Try keeps an exception from Close from replacing the result or the error
            ' already recorded.
            Try
                CloseDatabaseFileNew()
            Catch
            End Try
        End Try

        Return ReportList

    End Function

    ''' <summary>
    ''' Reads one row of TableUsageTracking by index, so OpenDatabaseFileNew must have run first. A
    ''' missing date becomes today and a missing quantity becomes 0; either one marks the row, which
    ''' forces its RecordID to -1, the value other methods here treat as no record. An exception
    ''' leaves the fields set so far, records the error and still returns the object. ErrorClear at
    ''' the start wipes any error the caller had recorded.
    ''' </summary>
    Private Function PopulateUsageFromRow(ByVal PassedRowNumber As Integer) As clsUsage

        Dim RowHadError As Boolean = False
        Dim Usage As clsUsage

        ErrorClear()
        Usage = New clsUsage

        Try

            If IsNothing(TableUsageTracking.Rows(PassedRowNumber).Field(Of Date)("UseDate")) Then
                Usage.UsageDate = Date.Today
                RowHadError = True
            Else
                Usage.UsageDate = TableUsageTracking.Rows(PassedRowNumber).Field(Of Date)("UseDate")
            End If

            If IsNothing(TableUsageTracking.Rows(PassedRowNumber).Field(Of Integer)("UseQuantity")) Then
                Usage.UsageQuantity = 0
                RowHadError = True
            Else
                Usage.UsageQuantity = TableUsageTracking.Rows(PassedRowNumber).Field(Of Integer)("UseQuantity")
            End If

            ' Prefixing "" turns a null column into an empty string. UsageType is then never
            ' Nothing, and such a usage simply matches no Select Case branch in NewUsageReport.
            Usage.UsageType = "" & TableUsageTracking.Rows(PassedRowNumber).Field(Of String)("UseType")

            If IsNothing(TableUsageTracking.Rows(PassedRowNumber).Field(Of Integer)("RecordID")) Then
                Usage.RecordID = -1
            Else
                Usage.RecordID = TableUsageTracking.Rows(PassedRowNumber).Field(Of Integer)("RecordID")
            End If

            If RowHadError Then
                Usage.RecordID = -1
            End If

        Catch ex As Exception
            ErrorDescription = ex.Message
            ErrorNumber = Err.Number
        End Try

        Return Usage

    End Function

    ''' <summary>
    ''' Appends one UsageTracking row and writes it to the file at once. Returns True only when the
    ''' adapter reports at least one row written; an exception returns False with the error fields
    ''' set. The Return inside Try still runs Finally, so the connection is closed on every path.
    ''' </summary>
    Friend Function RecordSongUsage(ByVal PassedSongRecordID As Integer, ByVal PassedUsageType As String, ByVal PassedQuantity As Integer, ByVal PassedDate As Date) As Boolean

        ErrorClear()

        Dim SaveOK As Boolean = True

        Try

            OpenDatabaseFileNew(GetSongDatabasePathAndFilename)
            ' NewRow gives a detached row with the table's columns. It joins the table, and is
            ' marked Added for the INSERT, only at Rows.Add below.
            RowUsageTracking = DatasetUsageTracking.Tables("UsageTracking").NewRow

            RowUsageTracking.Item("UseType") = PassedUsageType
            RowUsageTracking.Item("RecordID") = PassedSongRecordID
            RowUsageTracking.Item("UseQuantity") = PassedQuantity
            RowUsageTracking.Item("UseDate") = PassedDate

            DatasetUsageTracking.Tables("UsageTracking").Rows.Add(RowUsageTracking)

            If SaveOK Then
                ' A count of 0 covers both a failed Update and an Update that wrote nothing.
                SaveOK = (CommitUsageTrackingChangesToDatabase() <> 0)
            End If

            Return SaveOK

        Catch ex As Exception
            RecordSongUsage = False
            ErrorNumber = Err.Number
            ErrorDescription = ex.Message
        Finally
            CloseDatabaseFileNew()
        End Try

    End Function

    ''' <summary>
    ''' Deletes every usage row dated inside the inclusive begin–end window and writes the deletions
    ''' to the file. Returns True when ErrorDescription is empty at the end. An end date before the
    ''' begin date therefore touches nothing and still returns True, while a failed open or a failed
    ''' commit returns False.
    ''' </summary>
    Friend Function PurgeUsage(ByVal PassedBeginDate As Date, ByVal PassedEndDate As Date) As Boolean

        ErrorClear()

        Dim counter As Long
        Dim Usage As clsUsage
        Dim PurgeOK As Boolean = False

        Dim DaysBetweenStartDates As Integer = DateDiff(DateInterval.Day, PassedBeginDate, PassedEndDate)

        If DaysBetweenStartDates > -1 Then

            Try

                ' OpenDatabaseFileNew has already set ErrorNumber and ErrorDescription when it
                ' fails.
                If Not OpenDatabaseFileNew(GetSongDatabasePathAndFilename) Then
                    CloseDatabaseFileNew()
                    Return False
                End If
                Usage = New clsUsage 'empty usage item
                ' Walks backward so that each row is read before any row above it is deleted.
                ' DataRow.Delete marks a loaded row as Deleted, and reading the fields of a
                ' Deleted row throws, so deleted rows must not be visited again.
                For counter = NumberOfRowsUsageTracking - 1 To 0 Step -1

                    Usage = New clsUsage
                    ' PopulateUsageFromRow calls ErrorClear, so an error recorded for one row is
                    ' wiped when the next row is read. The final test therefore sees only the last
                    ' row's outcome and the commit.
                    Usage = PopulateUsageFromRow(counter)

                    If (DateDiff(DateInterval.Day, PassedBeginDate, Usage.UsageDate) > -1 And DateDiff(DateInterval.Day, PassedBeginDate, Usage.UsageDate) <= DaysBetweenStartDates) Then
                        ' Rows are only marked here; nothing leaves the file until the commit
                        ' issues the DELETE commands.
                        TableUsageTracking.Rows(counter).Delete()
                    End If

                Next

                ' A failing Update sets ErrorDescription, which makes PurgeOK False below; the
                ' returned row count itself is not used.
                CommitUsageTrackingChangesToDatabase()
                CloseDatabaseFileNew()

            Catch ex As Exception
                ErrorDescription = ex.Message
                ErrorNumber = Err.Number
            End Try

        End If

        PurgeOK = (ErrorDescription = "")

        Return PurgeOK

    End Function

    ''' <summary>
    ''' Err.Clear also matters to the On Error Resume Next loaders, which decide success by testing
    ''' Err.Description.
    ''' </summary>
    Friend Sub ErrorClear()
        ErrorNumber = 0
        ErrorDescription = ""
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Closes any earlier connection, points ConNew at the given Jet file, refills the Songs,
    ''' RecordID and UsageTracking tables with their row counts, and returns True. A missing file
    ''' returns False with error 53 and "File not found" without touching the connection. A failure
    ''' while opening or filling returns False with Err's number and text. On success the connection
    ''' stays open so callers can read rows and commit; they close it with CloseDatabaseFileNew.
    ''' </summary>
    Friend Function OpenDatabaseFileNew(ByVal PassedDatabaseFileName As String) As Boolean

        If FileExists(PassedDatabaseFileName) Then
            ErrorClear()
            Try
                ' ConnectionString cannot be changed while a connection is open, so it is closed
                ' first. Close on an already closed connection does nothing.
                ConNew.Close()
                ConNew.ConnectionString = "PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source = " & PassedDatabaseFileName
                ' Because the connection is open before Fill, the adapters leave it open
                ' afterwards instead of closing it after each fill.
                ConNew.Open()
                ' Clearing the DataSet before Fill stops a second open from stacking new rows on
                ' top of those from the previous load.
                DatasetNew.Clear() 'gets the dataset ready for new data
                DataAdapterNew.Fill(DatasetNew, "Songs") 'move data into the datset
                'debug purposes
                NumberOfRowsNew = DatasetNew.Tables("Songs").Rows.Count
                ' TableNew, like TableRecordID and TableUsageTracking below, is a reference into
                ' its DataSet and is refreshed on every open.
                TableNew = DatasetNew.Tables("Songs")

                DatasetRecordID.Clear()
                DataAdapterRecordID.Fill(DatasetRecordID, "RecordID")
                'debug purposes
                NumberOfRowsRecordID = DatasetRecordID.Tables("RecordID").Rows.Count
                TableRecordID = DatasetRecordID.Tables("RecordID")

                DatasetUsageTracking.Clear()
                DataAdapterUsageTracking.Fill(DatasetUsageTracking, "UsageTracking")
                'debug purposes
                NumberOfRowsUsageTracking = DatasetUsageTracking.Tables("UsageTracking").Rows.Count
                TableUsageTracking = DatasetUsageTracking.Tables("UsageTracking")

                OpenDatabaseFileNew = True
            Catch ex As Exception
                ErrorNumber = Err.Number
                ErrorDescription = Err.Description
                OpenDatabaseFileNew = False
            End Try
        Else
            ErrorNumber = 53
            ErrorDescription = "File not found"
            OpenDatabaseFileNew = False
        End If

    End Function

    ''' <summary>
    ''' Follows the same pattern as OpenDatabaseFileNew for the legacy table, but without a
    ''' file-existence check, so a missing file shows up as an error from Open.
    ''' </summary>
    Friend Function OpenDatabaseFileOld(ByVal PassedDatabaseFileName As String) As Boolean
        'Open the database file

        ErrorClear()

        Try

            ConOld.Close()
            ConOld.ConnectionString = ("PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source = " & PassedDatabaseFileName)
            ConOld.Open()
            DatasetOld.Clear() 'gets the dataset ready for new data
            DataAdapterOld.Fill(DatasetOld, "Song list") 'move data into the datset
            'debug purposes
            NumberOfRowsOld = DatasetOld.Tables("Song list").Rows.Count
            TableOld = DatasetOld.Tables("Song list")

            OpenDatabaseFileOld = True
        Catch
            ErrorNumber = Err.Number
            ErrorDescription = Err.Description
            OpenDatabaseFileOld = False
        End Try

    End Function

    ''' <summary>
    ''' Reads the counter from the first RecordID row, returns it and stores the value plus one.
    ''' Example: NextRecordID 120 returns 120, leaves 121 in the row and sets RecordIDChanged, so
    ''' the next CommitSongChangesToDatabase writes it. The RecordID table must hold at least one
    ''' row, or Rows(0) throws.
    ''' </summary>
    Private Function GetNextRecordID() As Long

        RowRecordID = DatasetRecordID.Tables("RecordID").Rows(0)
        CurrentRecordID = RowRecordID.Item("NextRecordID")

        GetNextRecordID = CurrentRecordID
        RowRecordID.Item("NextRecordID") = CurrentRecordID + 1
        RecordIDChanged = True

    End Function

    ''' <summary>
    ''' Builds a new Songs row from the song, gives it the next record ID and adds it to the
    ''' in-memory table; the caller commits. Error 5 while setting Title is reported as a duplicate
    ''' title and returns False before any ID is taken. Any other error on the Title line is ignored
    ''' and the row is still built. CreationDate is set to today whatever the song's own value.
    ''' </summary>
    Private Function AddSongRow(ByVal PassedSong As clsSong) As Boolean

        ErrorClear()
        RowNew = DatasetNew.Tables("Songs").NewRow

        Try
            RowNew.Item("Title") = PassedSong.Title 'if this fails then the song already exists
        Catch
            If Err.Number = 5 Then 'Duplicate error occurred
                ErrorNumber = 5
                ErrorDescription = "Duplicate title. A song of this name already exists in the song database."
                Return False
            End If
        End Try

        Try
            ' The ID is taken first. If a later column assignment throws, the counter has still
            ' advanced in DatasetRecordID and RecordIDChanged stays set.
            RowNew.Item("RecordID") = GetNextRecordID()

            ' Chr(1) and "*" in these columns must match the delimiters PopulateSongFromRowNew
            ' uses when it reads them back.
            RowNew.Item("Lyrics") = SongTools.SongPiecesToLyricString(PassedSong.Lyrics, Chr(1))
            RowNew.Item("Author") = PassedSong.Author
            RowNew.Item("SongKey") = PassedSong.Key
            RowNew.Item("ProjectorDisplayTemplate") = ProjDisplayTemplateOrTransitionListToDelimitedString(PassedSong.ProjectorDisplayTemplateFilenamesIgnoringUseDefaults, "*")
            RowNew.Item("PRJsUseDefault") = ProjDisplayTemplateOrTransitionListToDelimitedString(PassedSong.PRJDefaults, "*")
            RowNew.Item("User1") = PassedSong.User1
            RowNew.Item("User2") = PassedSong.User2
            RowNew.Item("Copyright") = PassedSong.Copyright
            RowNew.Item("Publisher") = PassedSong.Publisher
            RowNew.Item("Category") = PassedSong.Category
            RowNew.Item("PlayOrder") = SongTools.PlayOrderListToString(PassedSong.PlayOrder, Chr(1))
            RowNew.Item("Notes") = PassedSong.Notes
            RowNew.Item("CCLINumber") = PassedSong.CCLINumber
            RowNew.Item("DisplayFormat") = SongTools.SongFormatListToString(PassedSong.DisplayFormat, Chr(1))
            RowNew.Item("PrintFormat") = SongTools.SongFormatListToString(PassedSong.PrintFormat, Chr(1))
            RowNew.Item("HymnalNumber") = PassedSong.HymnalNumber
            RowNew.Item("CreationDate") = Date.Today
            ' No delimiter is passed here, and PopulateSongFromRowNew reads the column back
            ' through SongTools.TransitionStringToList, also without one.
            RowNew.Item("Transition") = SongTools.TransitionListToDelimitedString(PassedSong.Transitions)
            RowNew.Item("ShowTitleAuthorCopyrightOn") = PassedSong.ShowTitleAuthorCopyrightOn

            ' Rows.Add marks the row Added, so the next Songs Update issues an INSERT for it.
            DatasetNew.Tables("Songs").Rows.Add(RowNew)

            Return True
        Catch
            ErrorNumber = Err.Number
            ErrorDescription = Err.Description
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Finds the Songs row whose RecordID matches the song, overwrites every stored column with the
    ''' song's values, including Title and CreationDate, and commits at once. Returns True when the
    ''' commit reports at least one written row. A record ID not in the table yields row index -1,
    ''' so Rows(-1) throws and the Catch returns False. Error 5 is reported as a duplicate title.
    ''' </summary>
    Private Function UpdateSongRow(ByVal PassedSong As clsSong) As Boolean

        ErrorClear()
        Try

            RowNew = DatasetNew.Tables("Songs").Rows(GetRowByRecordIDNew(PassedSong.RecordId))

            RowNew.Item("CreationDate") = PassedSong.CreationDate
            RowNew.Item("Lyrics") = SongTools.SongPiecesToLyricString(PassedSong.Lyrics, Chr(1))
            RowNew.Item("Title") = PassedSong.Title
            RowNew.Item("Author") = PassedSong.Author
            RowNew.Item("SongKey") = PassedSong.Key
            RowNew.Item("ProjectorDisplayTemplate") = ProjDisplayTemplateOrTransitionListToDelimitedString(PassedSong.ProjectorDisplayTemplateFilenamesIgnoringUseDefaults, "*")
            RowNew.Item("PRJsUseDefault") = ProjDisplayTemplateOrTransitionListToDelimitedString(PassedSong.PRJDefaults, "*")
            RowNew.Item("Transition") = SongTools.TransitionListToDelimitedString(PassedSong.Transitions)
            RowNew.Item("User1") = PassedSong.User1
            RowNew.Item("User2") = PassedSong.User2
            RowNew.Item("Copyright") = PassedSong.Copyright
            RowNew.Item("Publisher") = PassedSong.Publisher
            RowNew.Item("Category") = PassedSong.Category
            RowNew.Item("PlayOrder") = SongTools.PlayOrderListToString(PassedSong.PlayOrder, Chr(1))
            RowNew.Item("Notes") = PassedSong.Notes
            RowNew.Item("CCLINumber") = PassedSong.CCLINumber
            RowNew.Item("DisplayFormat") = SongTools.SongFormatListToString(PassedSong.DisplayFormat, Chr(1))
            RowNew.Item("PrintFormat") = SongTools.SongFormatListToString(PassedSong.PrintFormat, Chr(1))
            RowNew.Item("ShowTitleAuthorCopyrightOn") = PassedSong.ShowTitleAuthorCopyrightOn
            RowNew.Item("HymnalNumber") = PassedSong.HymnalNumber

            ' The commit also writes the RecordID counter if an ID is pending.
            Return (CommitSongChangesToDatabase() <> 0)
        Catch
            ErrorNumber = Err.Number
            If Err.Number = 5 Then 'Duplicate error occurred
                ErrorDescription = "Duplicate title. A song of this name already exists in the song database."
            Else
                ErrorDescription = Err.Description
            End If
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes the RecordID counter row first, when an ID was handed out, then the Songs table, and
    ''' returns the number of Songs rows the adapter wrote. On an exception it returns 0 and sets
    ''' only ErrorDescription. Because the counter goes first, a failed Songs update still leaves
    ''' the advanced counter in the file.
    ''' </summary>
    Friend Function CommitSongChangesToDatabase() As Integer

        Try
            If RecordIDChanged Then
                DataAdapterRecordID.Update(DatasetRecordID, "RecordID")
                ' Cleared only after the counter Update succeeds; if that Update throws, the flag
                ' stays set.
                RecordIDChanged = False
            End If
            CommitSongChangesToDatabase = DataAdapterNew.Update(DatasetNew, "Songs")
        Catch ex As Exception
            CommitSongChangesToDatabase = 0
            ErrorDescription = "Error commiting song changes to database: " & ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns the number of rows written, or 0 when Update throws, with ErrorDescription set and
    ''' ErrorNumber left as it was.
    ''' </summary>
    Friend Function CommitUsageTrackingChangesToDatabase() As Integer

        Try
            ' Sends the INSERT and DELETE commands for rows that RecordSongUsage added or
            ' PurgeUsage marked Deleted. After a successful Update those rows count as unchanged.
            CommitUsageTrackingChangesToDatabase = DataAdapterUsageTracking.Update(DatasetUsageTracking, "UsageTracking")
        Catch ex As Exception
            CommitUsageTrackingChangesToDatabase = 0
            ErrorDescription = "Error commiting usage changes to database: " & ex.Message
        End Try

    End Function

    Friend Sub CloseDatabaseFileOld()
        ConOld.Close()
    End Sub

    ''' <summary>
    ''' Callers close both in their main path and in Finally; the second Close on a closed
    ''' connection has no effect.
    ''' </summary>
    Friend Sub CloseDatabaseFileNew()
        ConNew.Close()
    End Sub

    ''' <summary>
    ''' Clears the caller's list and fills it with one song per Songs row, in table order; an empty
    ''' filename means the default database path. On Error Resume Next lets a bad row fail partway
    ''' and still be added, so one faulty song does not stop the load. The result is False when any
    ''' error was raised, and ErrorDescription then names the first failing song's title.
    ''' </summary>
    Friend Function PopulateSongListWithAllSongsNew(ByRef PassedSongList As List(Of clsSong), Optional ByVal PassedFilename As String = "") As Boolean

        Dim FailedSongTitle As String = ""

        ErrorClear()

        If PassedFilename = "" Then
            PassedFilename = GetSongDatabasePathAndFilename()
        End If

        Dim NewSong As New clsSong

        ' From here to On Error GoTo 0, a failing statement is skipped and Err keeps the error.
        ' Nothing clears Err inside the loop, so once it is set it stays set.
        On Error Resume Next

        If OpenDatabaseFileNew(PassedFilename) Then

            ' The list is cleared only after a successful open, so a failed open leaves the
            ' caller's list as it was.
            PassedSongList.Clear()

            For loopCounter As Long = 0 To NumberOfRowsNew - 1

                NewSong = New clsSong
                PopulateSongFromRowNew(loopCounter, NewSong)
                PassedSongList.Add(NewSong)

                ' Records the title of the first song after which Err is set. The message below
                ' pairs it with Err.Description, which holds the most recent error.
                If Err.Description <> "" And FailedSongTitle = "" Then
                    FailedSongTitle = NewSong.Title
                End If

            Next

            'debug purposes
            PopulateSongListWithAllSongsNew = True

            If Err.Description <> "" Then
                ErrorNumber = Err.Number
                ErrorDescription = "An error occured loading song: " & FailedSongTitle & ". " & Err.Description
                PopulateSongListWithAllSongsNew = False
            End If
        Else
            ' On a failed open, ErrorNumber and ErrorDescription keep the values
            ' OpenDatabaseFileNew set, such as 53 and "File not found", unless this branch
            ' replaces them.
            If FailedSongTitle <> "" Then
                ErrorDescription = "An error occured opening your song database file: " & Err.Description
                ErrorNumber = Err.Number
            End If
            PopulateSongListWithAllSongsNew = False
        End If

        ' Runs on both paths; under Resume Next an error from Close is ignored.
        CloseDatabaseFileNew()

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Loads every legacy row into the caller's list through PopulateSongFromRowOld. The open
    ''' result is not checked and the list is cleared in any case. A failure shows up only through
    ''' Err at the end, which is copied to the error fields and then cleared so it does not carry
    ''' over to the caller.
    ''' </summary>
    Friend Function PopulateSongListWithAllSongsOld(ByRef PassedSongList As List(Of clsSong), ByVal PassedDatabaseFilename As String) As Boolean

        ErrorClear()

        Dim NewSong As New clsSong

        On Error Resume Next

        OpenDatabaseFileOld(PassedDatabaseFilename)

        PassedSongList.Clear()

        For loopCounter As Integer = 0 To NumberOfRowsOld - 1

            NewSong = New clsSong
            PopulateSongFromRowOld(loopCounter, NewSong)
            PassedSongList.Add(NewSong)

        Next

        'debug purposes
        PopulateSongListWithAllSongsOld = True

        If Err.Description <> "" Then
            ErrorNumber = Err.Number
            ErrorDescription = Err.Description
            PopulateSongListWithAllSongsOld = False
            Err.Clear()
        End If

        CloseDatabaseFileOld()

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Fills PassedSong from one legacy row, found by title or, when no title is given, by record
    ''' ID; the title wins when both are present. Each call opens and closes the legacy file.
    ''' Returns False when neither key is given or no row matches, and PassedSong is then left
    ''' unchanged.
    ''' </summary>
    Friend Function PopulateSongFromDatabaseOld(ByVal PassedDatabaseFileName As String, ByRef PassedSong As clsSong, _
                                             Optional ByVal PassedTitle As String = "", _
                                             Optional ByVal PassedRecordID As Integer = -1) As Boolean
        '--------------------------------------------------------------------------------
        ' PopulateSongFromDatabase
        '
        ' Called by any other procedure which needs the latest song informaiton directly
        ' from the database.
        '
        '--------------------------------------------------------------------------------
        Dim Index As Integer

        'if title supplied then find the row by title
        If PassedTitle <> "" Then

            OpenDatabaseFileOld(PassedDatabaseFileName)

            Index = GetRowByTitleOld(PassedTitle)

            If Index <> -1 Then 'index is a valid row then pass information from the row to the song object
                PopulateSongFromRowOld(Index, PassedSong)
                PopulateSongFromDatabaseOld = True

            Else 'index is not a valid row so error
                PopulateSongFromDatabaseOld = False

            End If

            CloseDatabaseFileOld()

        ElseIf PassedRecordID <> -1 Then
            OpenDatabaseFileOld(PassedDatabaseFileName)
            Index = GetRowByRecordIDOld(PassedRecordID)

            If Index <> -1 Then 'index is a valid row then pass information from the row to the song object
                PopulateSongFromRowOld(Index, PassedSong)
                PopulateSongFromDatabaseOld = True

            Else 'index is not a valid row so error
                PopulateSongFromDatabaseOld = False

            End If

            CloseDatabaseFileOld()

        Else ' no title or ID- so error
            PopulateSongFromDatabaseOld = False

        End If

    End Function

    ''' <summary>
    ''' Does the same lookup as the legacy version, against the Songs table. It opens the file only
    ''' when ConNew is closed, and then closes only what it opened. A caller that already holds the
    ''' connection open, as NewUsageReport does, therefore reads the tables from its own load with
    ''' no reload per song.
    ''' </summary>
    Friend Function PopulateSongFromDatabaseNew(ByVal PassedDatabaseFileName As String, ByRef PassedSong As clsSong, _
                                                      Optional ByVal PassedTitle As String = "", _
                                                      Optional ByVal PassedRecordID As Integer = -1) As Boolean
        '--------------------------------------------------------------------------------
        ' PopulateSongFromDatabase
        '
        ' Called by any other procedure which needs the latest song informaiton directly
        ' from the database.
        '
        '--------------------------------------------------------------------------------
        Dim Index As Integer
        ' True when this call opened the connection and so is responsible for closing it.
        Dim ConNotOpen As Boolean = False

        If PassedTitle <> "" Then

            If ConNew.State = ConnectionState.Closed Then
                ConNotOpen = True
                OpenDatabaseFileNew(PassedDatabaseFileName)
            End If

            Index = GetRowByTitleNew(PassedTitle)

            If Index <> -1 Then 'index is a valid row then pass information from the row to the song object
                PopulateSongFromRowNew(Index, PassedSong)
                PopulateSongFromDatabaseNew = True
            Else 'index is not a valid row so error
                PopulateSongFromDatabaseNew = False
            End If

            If ConNotOpen Then
                CloseDatabaseFileNew()
            End If

        ElseIf PassedRecordID <> -1 Then

            If ConNew.State = ConnectionState.Closed Then
                OpenDatabaseFileNew(PassedDatabaseFileName)
                ConNotOpen = True
            End If

            Index = GetRowByRecordIDNew(PassedRecordID)

            If Index <> -1 Then 'index is a valid row then pass information from the row to the song object
                PopulateSongFromRowNew(Index, PassedSong)
                PopulateSongFromDatabaseNew = True
            Else 'index is not a valid row so error
                PopulateSongFromDatabaseNew = False
            End If

            If ConNotOpen Then
                CloseDatabaseFileNew()
            End If

        Else ' no title or ID- so error
            PopulateSongFromDatabaseNew = False
        End If

    End Function

    ''' <summary>
    ''' Scans the legacy "Song" column for the first row equal to the title, ignoring case because
    ''' of Option Compare Text. When the loop ends without Exit For, VB leaves the counter at
    ''' Rows.Count. Example: 3 rows and no match end with loopCounter 3, which is not below 3, so -1
    ''' is returned.
    ''' </summary>
    Private Function GetRowByTitleOld(ByVal PassedTitle As String) As Integer

        Dim loopCounter As Integer

        For loopCounter = 0 To TableOld.Rows.Count - 1
            If TableOld.Rows(loopCounter).Field(Of String)("Song") = PassedTitle Then
                Exit For 'Exit as we found the song
            End If
        Next

        If loopCounter < TableOld.Rows.Count Then
            GetRowByTitleOld = loopCounter
        Else
            GetRowByTitleOld = -1
        End If

    End Function

    ''' <summary>
    ''' Runs the same scan over the Title column; with Option Compare Text, "amazing grace" finds a
    ''' row titled "Amazing Grace".
    ''' </summary>
    Private Function GetRowByTitleNew(ByVal PassedTitle As String) As Integer

        Dim loopCounter As Integer

        For loopCounter = 0 To TableNew.Rows.Count - 1
            If TableNew.Rows(loopCounter).Field(Of String)("Title") = PassedTitle Then
                Exit For 'Exit as we found the song
            End If
        Next

        If loopCounter < TableNew.Rows.Count Then
            GetRowByTitleNew = loopCounter
        Else
            GetRowByTitleNew = -1
        End If

    End Function

    ''' <summary>
    ''' The legacy ID column is read as a string, so the number is compared through its ToString
    ''' form.
    ''' </summary>
    Private Function GetRowByRecordIDOld(ByVal PassedRecordID As Long) As Integer

        Dim loopCounter As Integer

        For loopCounter = 0 To TableOld.Rows.Count - 1
            If TableOld.Rows(loopCounter).Field(Of String)("Unique Record ID") = PassedRecordID.ToString Then
                Exit For 'Exit as we found the song
            End If
        Next

        If loopCounter < TableOld.Rows.Count Then
            GetRowByRecordIDOld = loopCounter
        Else
            GetRowByRecordIDOld = -1
        End If

    End Function

    ''' <summary>
    ''' Uses a found flag instead of testing the counter after the loop. The first row with a
    ''' matching RecordID wins, and -1 means no match.
    ''' </summary>
    Private Function GetRowByRecordIDNew(ByVal PassedRecordID As Long) As Integer

        Dim FoundItem As Boolean = False
        Dim Counter As Long = 0
        Dim RecordNumberReturnItem As Integer

        For Counter = 0 To TableNew.Rows.Count - 1
            If TableNew.Rows(Counter).Field(Of Integer)("RecordID") = PassedRecordID Then
                FoundItem = True
                Exit For 'Exit as we found the song
            End If
        Next

        If FoundItem Then
            RecordNumberReturnItem = Counter
        Else
            RecordNumberReturnItem = -1
        End If

        Return RecordNumberReturnItem

    End Function

    ''' <summary>
    ''' Deletes the Songs row with this record ID and commits. An ID of -1 returns at once, and the
    ''' delete runs only when the table held more than one row at load time, so the last remaining
    ''' row is kept. The commit runs even when nothing was deleted.
    ''' </summary>
    Friend Sub DeleteSongByRecordID(ByVal PassedRecordID As Long)

        Dim RowNumber As Integer

        'Exit the deleting is nothing is found, do not want to destroy the file
        If PassedRecordID = -1 Then Exit Sub

        OpenDatabaseFileNew(GetSongDatabasePathAndFilename)

        'Don't want to delete the last remaining song in the file so >1
        RowNumber = GetRowByRecordIDNew(PassedRecordID)
        ' Example: with one row loaded, NumberOfRowsNew is 1, and that row stays even when its ID
        ' matches.
        If RowNumber > -1 And NumberOfRowsNew > 1 Then
            TableNew.Rows(RowNumber).Delete()
        End If

        CommitSongChangesToDatabase()
        CloseDatabaseFileNew()

    End Sub

    ''' <summary>
    ''' Converts one legacy row into the current song model; OpenDatabaseFileOld must have loaded
    ''' TableOld first. Text fields pass through RemoveAllDelimiters. The Stanza, Refrain and Bridge
    ''' columns become pieces titled "Verse n", "Chorus n" and "Bridge n", and a column holding
    ''' old-style sub-piece breaks becomes "Verse n-1", "Verse n-2" and so on. Lines holding only
    ''' "&gt;" or "&lt;" are dropped, and the play order and formats are rewritten to name the split
    ''' pieces. Template, transition and display settings get defaults where the row has none.
    ''' </summary>
    Private Sub PopulateSongFromRowOld(ByVal PassedRowNumber As Integer, ByRef PassedSong As clsSong)

        Dim Index As Integer
        Dim PrimaryLanguageText As String
        Dim AlternateLanguageText As String
        Dim TransitionList As String = ""         'Holds the transiton lists for the lyric pieces
        Dim SetupTemplateList As String = ""      'Holds the template list for the lyric pieces
        Dim PRJUseDefault As String = ""          'Holds the list of "ProjTemplateUseDefault" for the lyric pieces
        Dim VerseSubPiecesBackSlash() As String
        Dim VerseSubPiecesSlash() As String
        Dim TempLyricPiece As clsSongPiece                  'Temporary lyric piece used to add lyrics pieces to the song
        Dim TempVerseSubPieces As String
        Dim CharacterCount As Integer
        Dim ASongPiece As clsSongPiece
        Dim DocumentLines As List(Of String)
        Dim CurrentPlayOrder As String
        Dim FinalPlayOrder As List(Of String)
        Dim SongRow As DataRow

        SongRow = TableOld.Rows(PassedRowNumber)

        ' The legacy columns read here carry no creation date, so the song counts as created
        ' today.
        PassedSong.CreationDate = Date.Today
        ' The "" & makes each property a string even when the converter returns Nothing for a null
        ' column.
        PassedSong.Title = "" & RemoveAllDelimiters(SongRow.Field(Of String)("Song"))
        PassedSong.Author = "" & RemoveAllDelimiters(SongRow.Field(Of String)("Author name"))
        PassedSong.RecordId = "" & SongRow.Field(Of String)("Unique record ID")
        PassedSong.CCLINumber = "" & RemoveAllDelimiters(SongRow.Field(Of String)("CCLI #"))
        PassedSong.Publisher = "" & RemoveAllDelimiters(SongRow.Field(Of String)("Publisher"))
        'script puts the copyright in the "Date field" as a single year

        PassedSong.Copyright = "" & RemoveAllDelimiters(SongRow.Field(Of String)("Date"))

        If PassedSong.Copyright <> "" Then
            If Left(PassedSong.Copyright, 1) <> Chr(169) Then
                PassedSong.Copyright = Chr(169) & PassedSong.Copyright
            End If
        End If

        ' This value is replaced on every path by the play-order block further down.
        PassedSong.PlayOrder = SongTools.PlayOrderStringToList(SongRow.Field(Of String)("Play order"), Chr(1))
        PassedSong.Category = "" & RemoveAllDelimiters(SongRow.Field(Of String)("Song Category"))

        PassedSong.Key = "" & RemoveAllDelimiters(SongRow.Field(Of String)("Song Key"))
        PassedSong.Notes = "" & RemoveAllDelimiters(SongRow.Field(Of String)("Operator notes"))

        ' Column 19 is read by position. A value with no colon is taken whole. A value with a
        ' colon after the first character keeps the text before the colon plus two spaces, so
        ' "12:3" gives "12  " before RemoveAllDelimiters. A value starting with a colon matches
        ' neither branch and leaves HymnalNumber as it was.
        If SongRow.Field(Of String)(19) & "" <> "" Then

            If InStr(1, SongRow.Field(Of String)(19), ":") = 0 Then
                PassedSong.HymnalNumber = SongRow.Field(Of String)(19)
            ElseIf InStr(1, SongRow.Field(Of String)(19), ":") > 1 Then
                PassedSong.HymnalNumber = Left(SongRow.Field(Of String)(19), InStr(1, SongRow.Field(Of String)(19), ":") - 1) & "  "
            End If

            PassedSong.HymnalNumber = RemoveAllDelimiters(PassedSong.HymnalNumber)

        Else
            PassedSong.HymnalNumber = ""

        End If

        PassedSong.User1 = ""
        PassedSong.User2 = ""

        ' "Yes" matches in any letter case here because of Option Compare Text. An empty projector
        ' setup also falls back to Default for both the template and the transition.
        If SongRow.Field(Of String)("Use default setup") & "" = "Yes" Or "" & SongRow.Field(Of String)("Projector setup") = "" Then
            SetupTemplateList = "Default"
            TransitionList = "Default"
        Else
            ' The same setup text yields the template from its left part and, with the second
            ' argument True, the transition from the part after "|".
            SetupTemplateList = GetSetupFile("" & SongRow.Field(Of String)("Projector setup")) 'purpose is to call regardless of blank or not
            TransitionList = GetSetupFile("" & SongRow.Field(Of String)("Projector setup"), True)
        End If

        'convert blank song templates and transitions to "Default".
        If SetupTemplateList = "" Or UCase$(SetupTemplateList) = "DEFAULT VIDEO" Then
            SetupTemplateList = "Default"
        End If

        ' The lists are later joined with "*", so a transition containing "*" would split into
        ' extra items; such values fall back to Default.
        If TransitionList = "" Or InStr(TransitionList, "*") > 0 Then
            TransitionList = "Default"
        End If

        ' Each conversion feeds the next, so their order decides the final path form. The last
        ' step renames the DefaultDataFolder token to DefaultTemplateFolder regardless of letter
        ' case.
        SetupTemplateList = ConvertOldDefaultDataPathToNew(SetupTemplateList)
        SetupTemplateList = ConvertSymbolToFullDefaultDataPath(SetupTemplateList, True)
        SetupTemplateList = ConvertFullDefaultDataPathToSymbol(SetupTemplateList, True)
        SetupTemplateList = ConvertFullDefaultDataPathToSymbol(SetupTemplateList, False)
        SetupTemplateList = Replace(SetupTemplateList, "DefaultDataFolder", "DefaultTemplateFolder", , , CompareMethod.Text)

        TransitionList = ConvertOldDefaultDataPathToNew(TransitionList)
        TransitionList = ConvertSymbolToFullDefaultDataPath(TransitionList, True)
        TransitionList = ConvertFullDefaultDataPathToSymbol(TransitionList, True)
        TransitionList = ConvertFullDefaultDataPathToSymbol(TransitionList, False)
        TransitionList = Replace(TransitionList, "DefaultDataFolder", "DefaultTemplateFolder", , , CompareMethod.Text)

        ' Builds five "*"-separated entries: the template, the transition and three Defaults.
        ' Example: template "A" and a Default transition give "A*Default*Default*Default*Default".
        PassedSong.ProjectorDisplayTemplateFilenames = ProjDisplayTemplateOrTransitionStringToList(SetupTemplateList & "*" & TransitionList & "*Default*Default*Default", "*")
        PassedSong.Transitions = SongTools.TransitionStringToList("Default*Default*Default*Default*Default")
        ' Boolean.ToString yields "True" or "False". Example: template "A" with a Default
        ' transition gives "False*True*True*True*True".
        PassedSong.PRJDefaults = ProjDisplayTemplateOrTransitionStringToList((SetupTemplateList = "Default").ToString & "*" & (TransitionList = "Default").ToString & "*True*True*True", "*")

        PassedSong.Lyrics.Clear()

        TempLyricPiece = New clsSongPiece
        ' Stanza 1 to Stanza 12 are read in order, so verses keep their column numbers; blank
        ' columns are skipped without renumbering.
        For Index = 1 To 12

            If RemoveAllDelimiters(SongRow.Field(Of String)("Stanza " & Trim$(Index.ToString))) & "" <> "" Then

                ' Both halves come from splitting the column at a line holding only "*". A column
                ' without that line has all its text as primary and no alternate text.
                PrimaryLanguageText = RemoveAllDelimiters(PrimaryLanguageOnly(SongRow.Field(Of String)("Stanza " & Trim$(Index.ToString))))
                AlternateLanguageText = RemoveAllDelimiters(AlternateLanguageOnly(SongRow.Field(Of String)("Stanza " & Trim$(Index.ToString))))

                'old song compatability code multi pieces are stored as nonstantza by wehp and testing version code
                If PrimaryLanguageText <> "" Then
                    ' A backslash or slash directly before a carriage return marks an old
                    ' sub-piece break. Example: a primary text that splits into three parts and an
                    ' alternate that splits into two give Verse n-1 to Verse n-3, and the third
                    ' has empty alternate text.
                    If InStr(PrimaryLanguageText, "\" & Chr(13)) > 0 Or InStr(PrimaryLanguageText, "/" & Chr(13)) > 0 Then

                        'If this string contains an old style subpiece break then break the verse into sub pieces and add each indiviually to the new format
                        VerseSubPiecesSlash = BreakOldFormatPieceIntoSubPieces(PrimaryLanguageText)
                        VerseSubPiecesBackSlash = BreakOldFormatPieceIntoSubPieces(AlternateLanguageText)
                        CharacterCount = 0

                        ' CharacterCount holds the position of the current sub-piece. It indexes
                        ' both arrays and numbers the title.
                        For Each TempVerseSubPieces In VerseSubPiecesSlash
                            TempLyricPiece = New clsSongPiece
                            TempLyricPiece.PieceText = Replace(VerseSubPiecesSlash(CharacterCount), "\", "")

                            ' Alternate parts are paired with primary parts by position. When the
                            ' alternate has fewer parts, the extra primary parts get empty
                            ' alternate text.
                            If VerseSubPiecesBackSlash.Count > CharacterCount Then
                                TempLyricPiece.AltLangPieceText = Replace(VerseSubPiecesBackSlash(CharacterCount), "\", "")
                            Else
                                TempLyricPiece.AltLangPieceText = ""
                            End If

                            TempLyricPiece.PieceTitle = "Verse " & Trim$(Index.ToString) & "-" & (CharacterCount + 1).ToString

                            PassedSong.Lyrics.Add(TempLyricPiece)
                            CharacterCount += 1

                        Next

                    Else
                        TempLyricPiece = New clsSongPiece
                        TempLyricPiece.PieceText = Replace(PrimaryLanguageText, "\", "")
                        TempLyricPiece.AltLangPieceText = Replace(AlternateLanguageText, "\", "")
                        TempLyricPiece.Notes = ""
                        TempLyricPiece.PieceTitle = "Verse " & Trim$(Index.ToString)

                        PassedSong.Lyrics.Add(TempLyricPiece)
                    End If

                End If

            End If

        Next Index

        ' Add Refrains and Choruses to the Song
        For Index = 1 To 5
            ' Refrain columns 1 to 5 become Chorus pieces, placed after all verses. Unlike the
            ' verse loop, this loop has no separate check that the primary text is nonempty.
            If RemoveAllDelimiters(SongRow.Field(Of String)("Refrain " & Trim$(Index.ToString))) & "" <> "" Then

                PrimaryLanguageText = RemoveAllDelimiters(PrimaryLanguageOnly(SongRow.Field(Of String)("Refrain " & Trim$(Index.ToString))))
                AlternateLanguageText = RemoveAllDelimiters(AlternateLanguageOnly(SongRow.Field(Of String)("Refrain " & Trim$(Index.ToString))))

                If InStr(PrimaryLanguageText, "\" & Chr(13)) > 0 Or InStr(PrimaryLanguageText, "/" & Chr(13)) > 0 Then

                    'If this string contains an old style subpiece break then break the verse into sub pieces and add each indiviually to the new format
                    VerseSubPiecesSlash = BreakOldFormatPieceIntoSubPieces(PrimaryLanguageText)
                    VerseSubPiecesBackSlash = BreakOldFormatPieceIntoSubPieces(AlternateLanguageText)
                    CharacterCount = 0

                    For Each TempVerseSubPieces In VerseSubPiecesSlash
                        TempLyricPiece = New clsSongPiece
                        TempLyricPiece.PieceText = Replace(VerseSubPiecesSlash(CharacterCount), "\", "")

                        If VerseSubPiecesBackSlash.Count > CharacterCount Then
                            TempLyricPiece.AltLangPieceText = Replace(VerseSubPiecesBackSlash(CharacterCount), "\", "")
                        Else
                            TempLyricPiece.AltLangPieceText = ""
                        End If

                        TempLyricPiece.PieceTitle = "Chorus " & Trim$(Index.ToString) & "-" & (CharacterCount + 1).ToString

                        PassedSong.Lyrics.Add(TempLyricPiece)
                        CharacterCount += 1

                    Next
                Else
                    TempLyricPiece = New clsSongPiece
                    TempLyricPiece.PieceText = Replace(PrimaryLanguageText, "\", "")
                    TempLyricPiece.AltLangPieceText = Replace(AlternateLanguageText, "\", "")
                    TempLyricPiece.PieceTitle = "Chorus " & Trim$(Index.ToString)
                    PassedSong.Lyrics.Add(TempLyricPiece)
                End If
            End If
        Next Index

        ' Add Bridges to the Song
        For Index = 1 To 5
            ' Bridge columns 1 to 5 follow the choruses, with the same splitting rules.
            If RemoveAllDelimiters(SongRow.Field(Of String)("Bridge " & Trim$(Index.ToString))) & "" <> "" Then

                PrimaryLanguageText = RemoveAllDelimiters(PrimaryLanguageOnly(SongRow.Field(Of String)("Bridge " & Trim$(Index.ToString))))
                AlternateLanguageText = RemoveAllDelimiters(AlternateLanguageOnly(SongRow.Field(Of String)("Bridge " & Trim$(Index.ToString))))

                If InStr(PrimaryLanguageText, "\" & Chr(13)) > 0 Or InStr(PrimaryLanguageText, "/" & Chr(13)) > 0 Then

                    'If this string contains an old style subpiece break then break the verse into sub pieces and add each indiviually to the new format
                    VerseSubPiecesSlash = BreakOldFormatPieceIntoSubPieces(PrimaryLanguageText)
                    VerseSubPiecesBackSlash = BreakOldFormatPieceIntoSubPieces(AlternateLanguageText)
                    CharacterCount = 0

                    For Each TempVerseSubPieces In VerseSubPiecesSlash
                        TempLyricPiece = New clsSongPiece
                        TempLyricPiece.PieceText = Replace(VerseSubPiecesSlash(CharacterCount), "\", "")

                        If VerseSubPiecesBackSlash.Count > CharacterCount Then
                            TempLyricPiece.AltLangPieceText = Replace(VerseSubPiecesBackSlash(CharacterCount), "\", "")
                        Else
                            TempLyricPiece.AltLangPieceText = ""
                        End If

                        TempLyricPiece.PieceTitle = "Bridge " & Trim$(Index.ToString) & "-" & (CharacterCount + 1).ToString

                        PassedSong.Lyrics.Add(TempLyricPiece)
                        CharacterCount += 1

                    Next
                Else
                    TempLyricPiece = New clsSongPiece
                    TempLyricPiece.PieceText = Replace(PrimaryLanguageText, "\", "")
                    TempLyricPiece.AltLangPieceText = Replace(AlternateLanguageText, "\", "")
                    TempLyricPiece.PieceTitle = "Bridge " & Trim$(Index.ToString)
                    PassedSong.Lyrics.Add(TempLyricPiece)
                End If
            End If
        Next Index

        ' Guarantees at least one piece, which the FirstLine read of Lyrics(0) below depends on.
        If PassedSong.Lyrics.Count = 0 Then
            TempLyricPiece = New clsSongPiece
            TempLyricPiece.PieceText = ""
            TempLyricPiece.AltLangPieceText = ""
            TempLyricPiece.PieceTitle = "Verse 1"
            PassedSong.Lyrics.Add(TempLyricPiece)
        End If

        ' Drops lines that are exactly ">" or "<" from both texts and rejoins the rest with CRLF.
        ' Example: the three lines "a", ">" and "b" become "a" CRLF "b". Removal walks backward so
        ' that RemoveAt keeps the unvisited indexes valid.
        For Each ASongPiece In PassedSong.Lyrics
            If Not ASongPiece Is Nothing Then
                DocumentLines = Split(ASongPiece.PieceText, ControlChars.CrLf).ToList

                For Index = DocumentLines.Count - 1 To 0 Step -1
                    If DocumentLines(Index) = ">" Or DocumentLines(Index) = "<" Then
                        DocumentLines.RemoveAt(Index)
                    End If
                Next
                ASongPiece.PieceText = ""
                For Index = 0 To DocumentLines.Count - 1
                    ASongPiece.PieceText += DocumentLines(Index)
                    If (Index < DocumentLines.Count - 1) Then 'adding the last line adds a line so if it is not the last line then return
                        ASongPiece.PieceText += ControlChars.CrLf
                    End If
                Next

                ' Applies the same clean-up to the alternate-language text.
                DocumentLines = Split(ASongPiece.AltLangPieceText, ControlChars.CrLf).ToList
                For Index = DocumentLines.Count - 1 To 0 Step -1
                    If DocumentLines(Index) = ">" Or DocumentLines(Index) = "<" Then
                        DocumentLines.RemoveAt(Index)
                    End If
                Next
                ASongPiece.AltLangPieceText = ""
                For Index = 0 To DocumentLines.Count - 1
                    ASongPiece.AltLangPieceText += DocumentLines(Index)
                    If (Index < DocumentLines.Count - 1) Then 'adding the last line adds a line so if it is not the last line then return
                        ASongPiece.AltLangPieceText += ControlChars.CrLf
                    End If
                Next

            End If
        Next

        ' The legacy play order is split on CRLF, not Chr(1). An entry that names no existing
        ' piece is replaced by whichever of its "-1" to "-15" sub-pieces exist, and an entry
        ' matching neither is dropped. A null column compares equal to "" in VB and takes the
        ' default branch.
        If SongRow.Field(Of String)("Play order") <> "" Then

            PassedSong.PlayOrder = SongTools.PlayOrderStringToList(SongRow.Field(Of String)("Play order"), ControlChars.CrLf)
            FinalPlayOrder = New List(Of String)

            For Each CurrentPlayOrder In PassedSong.PlayOrder
                'Play order items that name a piece which was split into sub pieces
                'are expanded into the sub piece titles
                If SongTools.GetLyricPieceByPieceTitle(PassedSong, CurrentPlayOrder, False, False, False, "Single") = "" Then

                    For Index = 1 To 15

                        If SongTools.GetLyricPieceByPieceTitle(PassedSong, CurrentPlayOrder & "-" & Index.ToString, False, False, False, "Single") <> "" Then
                            FinalPlayOrder.Add(CurrentPlayOrder & "-" & Index.ToString)
                        End If

                    Next
                Else
                    FinalPlayOrder.Add(CurrentPlayOrder)
                End If

            Next

            PassedSong.PlayOrder = FinalPlayOrder

        Else
            ' With no stored play order, a default one is built from the pieces created above.
            PassedSong.PlayOrder = SongTools.CreateDefaultPlayOrder(PassedSong.Lyrics)
        End If

        PassedSong.DisplayFormat = New List(Of clsFormatSong)
        'Handle importing a format
        If "" & SongRow.Field(Of String)("Format") <> "" Then

            ' Print and display formats are parsed from the same Format column and then rewritten
            ' so their titles name the split pieces.
            PassedSong.PrintFormat = SongTools.SongFormatStringToList(SongRow.Field(Of String)("Format"), ControlChars.CrLf, True)
            PassedSong.DisplayFormat = SongTools.SongFormatStringToList(SongRow.Field(Of String)("Format"), ControlChars.CrLf, True)
            PassedSong.PrintFormat = PrintOrDisplayFormatPiecesOldToNew(PassedSong.PrintFormat, PassedSong)
            ' The True flag makes display entries expand into sub-pieces only when ShowFullText is
            ' set.
            PassedSong.DisplayFormat = PrintOrDisplayFormatPiecesOldToNew(PassedSong.DisplayFormat, PassedSong, True)

        Else
            SongTools.SetPrintFormatToDefault(PassedSong)
            SongTools.SetDisplayFormatToDefault(PassedSong)
        End If

        ' Column 18 is read by position, and an empty value becomes "Default".
        PassedSong.ShowTitleAuthorCopyrightOn = "" & SongRow.Field(Of String)(18)
        If PassedSong.ShowTitleAuthorCopyrightOn = "" Then
            PassedSong.ShowTitleAuthorCopyrightOn = "Default"
        End If

        SongRow = Nothing

        ' Lyrics(0) exists because of the empty-lyrics guard above.
        PassedSong.FirstLine = GetLine(1, PassedSong.Lyrics(0).PieceText, ControlChars.CrLf)

        ' Dirty is cleared last, after every property has been assigned.
        PassedSong.Dirty = False

    End Sub

    ''' <summary>
    ''' Splits a legacy setup string on ";" and "|". With ForSecondFeed True, it returns the text
    ''' after the first "|", or "" when there is none. Otherwise it returns the text before the
    ''' first ";"; with no ";", the text before the first "|"; with neither, the whole string.
    ''' Examples: "A;B|C" gives "A" and "C"; "A|C" gives "A" and "C"; "A" gives "A" and "". Every
    ''' result, empty included, passes through ConvertSymbolToFullTemplateDataPath.
    ''' </summary>
    Public Function GetSetupFile(ByVal SetupAndTransition As String, Optional ByVal ForSecondFeed As Boolean = False) As String

        If ForSecondFeed Then
            'The second feed is NOT_Alternte language
            'What it gets is the right part chunk of a song format template definition.
            If SetupAndTransition = "" Then 'no template
                GetSetupFile = ""
            ElseIf InStr(1, SetupAndTransition, "|") = 0 Then 'no transition
                GetSetupFile = ""
            Else
                ' Len minus the position of "|" is the number of characters after it, so Right
                ' returns everything past the first "|".
                GetSetupFile = Right(SetupAndTransition, Len(SetupAndTransition) - InStr(1, SetupAndTransition, "|"))
            End If

        Else  'here we are going for the left side of the song format template definition
            If SetupAndTransition = "" Then 'no template
                GetSetupFile = ""
            ElseIf InStr(1, SetupAndTransition, ";") = 0 Then
                If InStr(1, SetupAndTransition, "|") = 0 Then 'no pretransition but is a template
                    GetSetupFile = SetupAndTransition
                Else 'if no pretranstion but maybe it has a post transition
                    GetSetupFile = Left(SetupAndTransition, InStr(1, SetupAndTransition, "|") - 1)
                End If
            ElseIf InStr(1, SetupAndTransition, "|") = 0 Then 'no transition
                GetSetupFile = Left(SetupAndTransition, InStr(1, SetupAndTransition, ";") - 1)
            Else
                GetSetupFile = Left(SetupAndTransition, InStr(1, SetupAndTransition, ";") - 1)
            End If
        End If

        GetSetupFile = ConvertSymbolToFullTemplateDataPath(GetSetupFile)

    End Function

    ''' <summary>
    ''' Returns the text between the first ";" and the first "|", or everything after ";" when there
    ''' is no "|", and "" when there is no ";". Examples: "A;B|C" gives "B"; "A;B" gives "B"; "A|C"
    ''' gives "".
    ''' </summary>
    Public Function GetTransition(ByVal SetupAndTransition As String) As String

        If SetupAndTransition = "" Then
            GetTransition = ""
        ElseIf InStr(1, SetupAndTransition, ";") = 0 Then
            GetTransition = ""
        ElseIf InStr(1, SetupAndTransition, "|") = 0 Then 'if the transition separator is not found then take it all as the transition
            GetTransition = Right(SetupAndTransition, Len(SetupAndTransition) - InStr(1, SetupAndTransition, ";"))
        Else 'if it is found then take that as the only transition
            ' Mid starts one character past ";", and its length is the distance from there to "|",
            ' so neither separator is included.
            GetTransition = Mid(SetupAndTransition, InStr(1, SetupAndTransition, ";") + 1, InStr(1, SetupAndTransition, "|") - (InStr(1, SetupAndTransition, ";") + 1))
        End If

    End Function

    ''' <summary>
    ''' Returns new format entries that name pieces as they exist after splitting. An entry whose
    ''' title is an existing piece is copied. Otherwise each existing "-1" to "-15" sub-piece gets
    ''' its own entry with the same ShowFullText, and titles matching neither disappear. For the
    ''' display format, the expansion happens only for entries with ShowFullText set; the print
    ''' format expands every entry.
    ''' </summary>
    Private Function PrintOrDisplayFormatPiecesOldToNew(ByVal PassedOldFormat As List(Of clsFormatSong), ByVal PassedSong As clsSong, Optional ByVal DoingDisplayFormat As Boolean = False) As List(Of clsFormatSong)

        Dim CurrentFormat As clsFormatSong
        Dim ReturnFormat As New List(Of clsFormatSong)
        Dim TempFormat As clsFormatSong
        Dim counter2 As Integer

        For Each CurrentFormat In PassedOldFormat

            If SongTools.GetLyricPieceByPieceTitle(PassedSong, CurrentFormat.SongPieceTitle, False, False, False, "Single") = "" Then
                For counter2 = 1 To 15
                    If SongTools.GetLyricPieceByPieceTitle(PassedSong, CurrentFormat.SongPieceTitle & "-" & counter2.ToString, False, False, False, "Single") <> "" _
                    AndAlso (CurrentFormat.ShowFullText Or Not DoingDisplayFormat) Then
                        TempFormat = New clsFormatSong
                        TempFormat.SongPieceTitle = CurrentFormat.SongPieceTitle & "-" & counter2.ToString
                        TempFormat.ShowFullText = CurrentFormat.ShowFullText
                        ReturnFormat.Add(TempFormat)
                    End If
                Next
            Else
                TempFormat = New clsFormatSong
                TempFormat.SongPieceTitle = CurrentFormat.SongPieceTitle
                TempFormat.ShowFullText = CurrentFormat.ShowFullText
                ReturnFormat.Add(TempFormat)
            End If

        Next

        Return ReturnFormat

    End Function

    ''' <summary>
    ''' Turns both old break markers, a slash or a backslash on a line of its own, into a plain "/",
    ''' converts any remaining backslash to "/", and splits on "/". Example: "a" CRLF "/" CRLF "b"
    ''' becomes "a/b" and then the parts "a" and "b". Any slash inside the lyric text also starts a
    ''' new part.
    ''' </summary>
    Private Function BreakOldFormatPieceIntoSubPieces(ByVal PassedOldFormatPieces As String) As String()

        PassedOldFormatPieces = Replace(PassedOldFormatPieces, ControlChars.CrLf & "/" & ControlChars.CrLf, "/")
        'Debug old code for removing a line from a piece of text that might only
        'exist in some limited documents. This is here just in case but can be removed after a 1.8
        'safe period has passed.
        PassedOldFormatPieces = Replace(PassedOldFormatPieces, ControlChars.CrLf & "\" & ControlChars.CrLf, "/")
        PassedOldFormatPieces = Replace(PassedOldFormatPieces, "\", "/")
        BreakOldFormatPieceIntoSubPieces = Split(PassedOldFormatPieces, "/")

    End Function

    ''' <summary>
    ''' Returns the text before the first line holding only "*", or the whole field when there is no
    ''' such line.
    ''' </summary>
    Private Function PrimaryLanguageOnly(ByVal PassedOldSongField As String) As String

        Dim PrimarySecondaryLanguage() As String

        PrimarySecondaryLanguage = Split(PassedOldSongField, ControlChars.CrLf & "*" & ControlChars.CrLf)

        If PrimarySecondaryLanguage.Count > 1 Then
            PrimaryLanguageOnly = PrimarySecondaryLanguage(0)
        Else
            PrimaryLanguageOnly = PassedOldSongField
        End If

    End Function

    ''' <summary>
    ''' Returns the text between the first and second "*" separator lines, or "" when there is no
    ''' separator; text after a second separator is not used. Example: "a" CRLF "*" CRLF "b" gives
    ''' "b".
    ''' </summary>
    Private Function AlternateLanguageOnly(ByVal PassedOldSongField As String) As String

        Dim PrimarySecondaryLanguage() As String

        PrimarySecondaryLanguage = Split(PassedOldSongField, ControlChars.CrLf & "*" & ControlChars.CrLf)

        If PrimarySecondaryLanguage.Count > 1 Then
            AlternateLanguageOnly = PrimarySecondaryLanguage(1)
        Else
            AlternateLanguageOnly = ""
        End If

    End Function

    ''' <summary>
    ''' Reads one Songs row into the song, using the same column names and delimiters, Chr(1) and
    ''' "*", that AddSongRow and UpdateSongRow write; OpenDatabaseFileNew must have loaded TableNew
    ''' first. Empty template, use-default and transition columns leave the SongTools defaults in
    ''' place, and empty format columns get default formats. Unlike the legacy reader, most text
    ''' columns are assigned without "" &amp;, so a null column stays Nothing on the song.
    ''' </summary>
    Private Sub PopulateSongFromRowNew(ByVal PassedRowNumber As Integer, ByRef PassedSong As clsSong)

        Dim SongRow As DataRow
        SongRow = TableNew.Rows(PassedRowNumber)

        'This variable holds the info that came from the row object
        PassedSong.CreationDate = SongRow.Field(Of Date)("CreationDate")
        PassedSong.Title = SongRow.Field(Of String)("Title")
        PassedSong.Author = SongRow.Field(Of String)("Author")
        PassedSong.RecordId = SongRow.Field(Of Integer)("RecordID")
        PassedSong.CCLINumber = SongRow.Field(Of String)("CCLINumber")
        PassedSong.Publisher = SongRow.Field(Of String)("Publisher")

        PassedSong.Copyright = SongRow.Field(Of String)("Copyright")
        ' Reapplies the Chr(169) prefix on load; the check leaves an already prefixed value
        ' unchanged.
        If PassedSong.Copyright <> "" Then
            If Left(PassedSong.Copyright, 1) <> Chr(169) Then
                PassedSong.Copyright = Chr(169) & PassedSong.Copyright
            End If
        End If
        PassedSong.PlayOrder = SongTools.PlayOrderStringToList(SongRow.Field(Of String)("PlayOrder"), Chr(1))
        PassedSong.Category = SongRow.Field(Of String)("Category")

        PassedSong.Key = SongRow.Field(Of String)("SongKey")
        PassedSong.Notes = SongRow.Field(Of String)("Notes")
        PassedSong.HymnalNumber = SongRow.Field(Of String)("HymnalNumber")
        PassedSong.User1 = SongRow.Field(Of String)("User1")
        PassedSong.User2 = SongRow.Field(Of String)("User2")

        ' Defaults are assigned first and replaced only when the column holds text.
        PassedSong.ProjectorDisplayTemplateFilenames = SongTools.CreateDefaultTemplateList
        If "" & SongRow.Field(Of String)("ProjectorDisplayTemplate") <> "" Then
            PassedSong.ProjectorDisplayTemplateFilenames = ProjDisplayTemplateOrTransitionStringToList(SongRow.Field(Of String)("ProjectorDisplayTemplate"), "*")
        End If

        PassedSong.PRJDefaults = SongTools.CreateDefaultPRJsUseDefaultList
        If "" & SongRow.Field(Of String)("PRJsUseDefault") <> "" Then
            PassedSong.PRJDefaults = ProjDisplayTemplateOrTransitionStringToList(SongRow.Field(Of String)("PRJsUseDefault"), "*")
        End If

        PassedSong.Transitions = SongTools.CreateDefaultTransitionList
        If "" & SongRow.Field(Of String)("Transition") <> "" Then
            PassedSong.Transitions = SongTools.TransitionStringToList(SongRow.Field(Of String)("Transition"))
        End If

        ' The lyrics are in place before the default formats below are built from the song.
        PassedSong.Lyrics = SongTools.LyricStringToSongPieces(SongRow.Field(Of String)("Lyrics"), Chr(1))

        ' The default print format is applied to the song in place, while the default display
        ' format is returned and assigned.
        If "" & SongRow.Field(Of String)("PrintFormat") <> "" Then
            PassedSong.PrintFormat = SongTools.SongFormatStringToList("" & SongRow.Field(Of String)("PrintFormat"), Chr(1), False)
        Else
            'pc Version header now looks for print format, project format and constructs one appropriately 6/18/02
            SongTools.SetPrintFormatToDefault(PassedSong)
        End If

        If "" & SongRow.Field(Of String)("DisplayFormat") <> "" Then
            PassedSong.DisplayFormat = SongTools.SongFormatStringToList("" & SongRow.Field(Of String)("DisplayFormat"), Chr(1), False)
        Else
            PassedSong.DisplayFormat = SongTools.CreateDefaultDisplayFormat(PassedSong)
        End If

        PassedSong.ShowTitleAuthorCopyrightOn = "" & SongRow.Field(Of String)("ShowTitleAuthorCopyrightOn")
        If PassedSong.ShowTitleAuthorCopyrightOn = "" Then
            PassedSong.ShowTitleAuthorCopyrightOn = "Default"
        End If

        SongRow = Nothing

        ' An empty or missing lyric list makes Lyrics(0) throw. The empty Catch then leaves
        ' FirstLine as it was.
        Try
            PassedSong.FirstLine = GetLine(1, PassedSong.Lyrics(0).PieceText, ControlChars.CrLf)
        Catch
        End Try

        PassedSong.Dirty = False

    End Sub

    ''' <summary>
    ''' Opens the file, adds a row with a fresh record ID, writes that ID back into the caller's
    ''' song, and commits the counter and the row. Returns True only when the Songs update wrote a
    ''' row. A duplicate title or another row error returns False with the error fields set. Finally
    ''' closes the connection on every path.
    ''' </summary>
    Friend Function AddSongToDatabase(ByRef PassedSong As clsSong) As Boolean

        Dim SaveOK As Boolean = True
        ErrorClear()

        AddSongToDatabase = True

        Try

            OpenDatabaseFileNew(GetSongDatabasePathAndFilename)

            SaveOK = AddSongRow(PassedSong)

            If SaveOK Then
                ' Must follow AddSongRow, since GetNextRecordID sets CurrentRecordID while the row
                ' is built.
                PassedSong.RecordId = CurrentRecordID
                SaveOK = (CommitSongChangesToDatabase() <> 0)
            End If

            CloseDatabaseFileNew()

            Return SaveOK

        Catch
            AddSongToDatabase = False
            ErrorNumber = Err.Number
            ErrorDescription = Err.Description
        Finally
            CloseDatabaseFileNew()
        End Try

    End Function

    ''' <summary>
    ''' Opens the file and overwrites the song's row through UpdateSongRow, which already commits.
    ''' The result reflects UpdateSongRow alone; the extra commit after it writes only changes still
    ''' pending, and its count is ignored.
    ''' </summary>
    Friend Function UpdateSongInDatabase(ByVal PassedSong As clsSong) As Boolean

        ErrorClear()

        Dim SaveOK As Boolean = True

        Try

            OpenDatabaseFileNew(GetSongDatabasePathAndFilename)

            SaveOK = UpdateSongRow(PassedSong)

            If SaveOK Then
                ' After a successful Update the adapter accepts the changes, so this call normally
                ' finds nothing left to write.
                CommitSongChangesToDatabase()
            End If

            Return SaveOK

        Catch
            UpdateSongInDatabase = False
            ErrorNumber = Err.Number
            ErrorDescription = Err.Description

        Finally
            CloseDatabaseFileNew()
        End Try

    End Function

End Class
