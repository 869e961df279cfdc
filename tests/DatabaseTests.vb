Imports ZenvoNia

' The song database through the program's SongData: songs, duplicates, usage and the
' compact/repair of the file.
Public Class DatabaseTests

    Private ReadOnly Main As frmMain = MainForm()

    ''' <summary>
    ''' Reads every song back through PopulateSongListWithAllSongsNew and asserts that read
    ''' succeeded. It then picks the song with exactly this title: SingleOrDefault gives Nothing
    ''' when no song has it and throws when two do, so a leftover duplicate fails the test here.
    ''' </summary>
    Private Shared Function Stored(ByVal Title As String) As clsSong
        Dim L As New List(Of clsSong)
        Assert.True(SongData.PopulateSongListWithAllSongsNew(L))
        Return L.SingleOrDefault(Function(s) s.Title = Title)
    End Function

    <Fact>
    Public Sub SongIsAddedReadChangedAndDeletedAndADuplicateTitleIsRefused()
        Ui(Sub()
               Dim Song = NewSong("Database hymn", "first words")
               ' "Never" is set before the add so the read-back below shows that this field is
               ' stored and read, not just left at its value.
               Song.ShowTitleAuthorCopyrightOn = "Never"
               Assert.True(SongData.AddSongToDatabase(Song))
               Dim Read = Stored("Database hymn")
               ' The assertion expects AddSongToDatabase to give the passed song the same RecordId
               ' that the stored row carries.
               Assert.Equal(Song.RecordId, Read.RecordId)
               Assert.Equal("Never", Read.ShowTitleAuthorCopyrightOn)
               Assert.Equal("first words", Read.Lyrics(0).PieceText.Trim)

               Read.Author = "J. Newton"
               Assert.True(SongData.UpdateSongInDatabase(Read))
               Assert.Equal("J. Newton", Stored("Database hymn").Author)

               ' Same title, different lyrics: the add must return False, and the reason is left
               ' in SongData.ErrorDescription rather than thrown.
               Assert.False(SongData.AddSongToDatabase(NewSong("Database hymn", "other words")))
               Assert.Contains("duplicate", SongData.ErrorDescription, StringComparison.OrdinalIgnoreCase)

               ' Deleting frees the fixed title, so the next run's first add is not refused as a
               ' duplicate.
               SongData.DeleteSongByRecordID(Read.RecordId)
               Assert.Null(Stored("Database hymn"))
           End Sub)
    End Sub

    <Fact>
    Public Sub UsageIsRecordedAndReportedPerSong()
        Ui(Sub()
               ' The GUID suffix makes the title unique, so the Single on the report below matches
               ' only this run's song.
               Dim Title = "Usage hymn " & Guid.NewGuid().ToString("N")
               Dim Song = NewSong(Title, "sung words")
               Assert.True(SongData.AddSongToDatabase(Song))
               ' Today gets two Print records and one Copy record. The Print 30 days back falls
               ' outside the report's range (yesterday to today), so the totals are 2 and 1, not 3
               ' and 1.
               Assert.True(SongData.RecordSongUsage(CInt(Song.RecordId), "Print", 1, Today))
               Assert.True(SongData.RecordSongUsage(CInt(Song.RecordId), "Print", 1, Today))
               Assert.True(SongData.RecordSongUsage(CInt(Song.RecordId), "Copy", 1, Today))
               Assert.True(SongData.RecordSongUsage(CInt(Song.RecordId), "Print", 1, Today.AddDays(-30)))
               Dim Item = SongData.NewUsageReport(Today.AddDays(-1), Today, 0).Single(Function(u) u.Song.Title = Title)
               Assert.Equal(2, Item.TotalPrintUsages())
               Assert.Equal(1, Item.TotalCopyUsages())
               SongData.DeleteSongByRecordID(Song.RecordId)
           End Sub)
    End Sub

    <Fact>
    Public Sub CompactedDatabaseStillOpensWithItsSongsAndTheOriginalIsKept()
        ' The folder's file list is taken before the compact, so the one file that appears
        ' afterwards can be picked out as the kept original.
        Dim DbFile = GetSongDatabasePathAndFilename()
        Dim Folder = Path.GetDirectoryName(DbFile)
        Dim Before = Directory.GetFiles(Folder).ToList()
        ' Cleared so that only the compact's own message box is compared below.
        Messages.Clear()
        Ui(Sub() Click(Main, "mnuCompactrepairSongDatabaseFile"))
        ' The success message has no title of its own; an error's is "Compact/repair error".
        Assert.Equal({"OK ZenvoNia"}, Messages)
        ' Single fails if the compact left no new file in the folder, or more than one.
        Dim Backup = Directory.GetFiles(Folder).Except(Before).Single()
        ' The fixture song must still be readable from the compacted file.
        Assert.NotNull(Ui(Function() Stored("Fixture song")))
        ' The kept copy is removed so the folder is as it was for later runs.
        File.Delete(Backup)
    End Sub

End Class
