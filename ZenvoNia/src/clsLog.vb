' Manages a per-run text log file: the constructor builds a base name from the product name and
' today's date, then calls CreateLogFile, which makes the folder, reserves the next free numbered
' file and deletes files older than the retention period. WriteEntry then appends lines to that
' reserved file. Failures never throw to the caller; each public method returns False and records
' the exception text, which ErrorMessage exposes.
Option Compare Text

Public Class clsLog
    ' Log file support module
    ' This module based on: http://support.microsoft.com/kb/891526

    Private LogEnable As Boolean = True
    ''' <summary>
    ''' Holds the message of the most recent failure; CreateLogFile and WriteEntry clear it when
    ''' they start, so it describes only the last call.
    ''' </summary>
    Private InternalErrorMessage As String = ""
    Private InternalLogFolder As String
    Private InternalBaseFileName As String
    Private InternalDaysToKeepFiles As Integer
    Private InternalCurrentFilename As String

    Public Sub New()
        Try
            InternalLogFolder = GetLogFolder()
            ' Spaces are stripped and slashes become underscores so the result is one plain file
            ' name, e.g. product "My App" gives "MyApp_" plus the MM_dd_yyyy date plus "_Log.txt".
            InternalBaseFileName = Replace(Application.ProductName & "_" & Format(Date.Today, "MM_dd_yyyy") & "_Log.txt", " ", "")
            InternalBaseFileName = Replace(InternalBaseFileName, "/", "_")
            InternalDaysToKeepFiles = 30
            ' A failure here only shows a message box; the object is still constructed, so callers
            ' should check ErrorMessage or the results of later calls.
            If CreateLogFile() = False Then MsgBox(InternalErrorMessage, MsgBoxStyle.Exclamation, "Error creating log file")
        Catch ex As Exception
            InternalErrorMessage = ex.Message
            MsgBox(InternalErrorMessage, MsgBoxStyle.Exclamation, "Error instantiating log class")
        End Try
    End Sub

    ' Exposed public read-only properties
    Public ReadOnly Property ErrorMessage() As String
        Get
            ErrorMessage = InternalErrorMessage
        End Get
    End Property

    Public ReadOnly Property LogFolder() As String
        Get
            LogFolder = InternalLogFolder
        End Get
    End Property

    Public ReadOnly Property BaseFilename() As String
        Get
            BaseFilename = InternalBaseFileName
        End Get
    End Property

    Public ReadOnly Property DaysToKeepFiles() As Integer
        Get
            DaysToKeepFiles = InternalDaysToKeepFiles
        End Get
    End Property

    Public ReadOnly Property CurrentFilename() As String
        Get
            CurrentFilename = InternalCurrentFilename
        End Get
    End Property

    ' Exposed public functions
    Public Function CreateLogFile() As Boolean
        CreateLogFile = True
        InternalErrorMessage = ""
        If LogEnable = True Then
            Try
                'If the directory doesn't exist, create it.
                If FolderExists(InternalLogFolder) = False Then
                    FileIO.FileSystem.CreateDirectory(InternalLogFolder)
                End If
                ' Compute filename to use
                InternalCurrentFilename = NoPath(NextAvailableFilenameLog(InternalLogFolder & InternalBaseFileName))
                ' Creating and immediately disposing the writer leaves an empty file on disk,
                ' which reserves the name so the next run picks a higher suffix.
                Dim FileObject As IO.StreamWriter = IO.File.CreateText(InternalLogFolder & InternalCurrentFilename)
                FileObject.Dispose()

                Dim File As String
                ' Every file in the folder is checked; TimeSpan.Days counts whole days, so with 30
                ' days to keep, a file last written 30 days 23 hours ago stays and one 31 days old
                ' is deleted.
                For Each File In My.Computer.FileSystem.GetFiles(InternalLogFolder)
                    If Date.Now.Subtract(IO.File.GetLastWriteTime(File)).Days > InternalDaysToKeepFiles Then
                        My.Computer.FileSystem.DeleteFile(File)
                    End If
                Next

            Catch ex As Exception
                ' Any exception, in folder creation, file creation or cleanup, stops the remaining
                ' steps of this method.
                CreateLogFile = False
                InternalErrorMessage = ex.Message
            End Try
        End If
    End Function

    Public Function WriteEntry(ByVal PassedEntry As String) As Boolean
        WriteEntry = True
        InternalErrorMessage = ""
        If LogEnable = True Then
            Try
                ' Each call opens, appends and closes the file, so every entry reaches disk at
                ' once, one line per entry.
                IO.File.AppendAllText(InternalLogFolder & InternalCurrentFilename, PassedEntry & vbCrLf)
            Catch ex As Exception
                WriteEntry = False
                InternalErrorMessage = ex.Message
            End Try
        End If
    End Function

    ' Internal helper functions, not exposed publicly
    Private Function NextAvailableFilenameLog(ByVal PassedFilename As String) As String
        ' The first log for a base name gets " -000" before the extension, e.g. "Foo_Log.txt"
        ' becomes "Foo_Log -000.txt" if that file does not yet exist.
        If FileExists(PathOnly(PassedFilename) & NoPath(NoExt(PassedFilename)) & " -000" & ExtentionOnly(PassedFilename)) Then
            Dim Index As Integer
            Dim TempName As String
            Dim TestName As String

            TestName = PathOnly(PassedFilename) & NoPath(NoExt(PassedFilename)) & " -000" & ExtentionOnly(PassedFilename)
            Index = 1
            While FileExists(TestName)
                TempName = " -"
                Dim I As Integer

                ' Later candidates pad Index to seven digits, so Index 1 gives " -0000001" and
                ' Index 42 gives " -0000042"; the loop returns the first name not on disk.
                If Index < 1000000 Then
                    For I = 1 To (7 - Index.ToString.Length)
                        TempName = TempName & "0"
                    Next
                    TempName = TempName & Index.ToString
                End If
                TestName = PathOnly(PassedFilename) & NoPath(NoExt(PassedFilename)) & TempName & ExtentionOnly(PassedFilename)
                Index += 1
            End While

            NextAvailableFilenameLog = TestName
        Else
            'First one available, just use it.
            NextAvailableFilenameLog = PathOnly(PassedFilename) & NoPath(NoExt(PassedFilename)) & " -000" & ExtentionOnly(PassedFilename)
        End If
    End Function

End Class
