' Passes projector commands between program instances through a small Jet database whose Command
' table holds one row. A sender calls SendRemoteCommand, which overwrites that row with a
' numbered, serialized command. A receiver calls RetrieveRemoteCommand to read the row and rebuild
' the command, then ExecuteRemoteCommand to play it on the slave feeds through its own feed
' controller. Each path opens the database, fills the shared dataset, works on row 0 and closes
' the connection, and MyFeed chooses which file is opened. Option Compare Text makes every string
' comparison here case-insensitive, including the command-type and feed-name cases.
Option Compare Text
Option Explicit On
Public Class clsNetworkRemoteController
    ''' <summary>
    ''' Methods that catch a failure fill these in, so a caller can report why it got False or
    ''' Nothing. OpenDatabaseFileNew resets both through ErrorClear before it tries to open the
    ''' file.
    ''' </summary>
    Friend ErrorDescription As String = "", ErrorNumber As Integer = 0
    Friend MyFeed As clsProjector 'If instance is connected to a feed through a specific feed controller, then MyFeed identifies the feed. If the feed is the MasterNetworkRemoteController instance, then MyFeed is Nothing because it is connected to ALL feeds.
    Friend SendCommandID As Integer '  Senders uses this to count the number of commands in sender database. Sends CommandID.
    ''' <summary>
    ''' Stays at -1 until RetrieveRemoteCommand reads a row. After that it holds the CommandID of
    ''' the last row read, whether or not that row held a command.
    ''' </summary>
    Friend RetrieveCommandID As Integer = -1
    Friend myFeedController As New clsFeedController
    ''' <summary>
    ''' The command builder derives its update statement from this select. That lets
    ''' SendRemoteCommand write the edited row back with Update.
    ''' </summary>
    Private SqlStringNew As String = "SELECT * FROM Command"
    Private DatasetNew As New DataSet
    Private ConNew As New OleDb.OleDbConnection
    Private DataAdapterNew As New OleDb.OleDbDataAdapter(SqlStringNew, ConNew)
    Private CommandBuilderNew As New OleDb.OleDbCommandBuilder(DataAdapterNew)
    Private RowNew As DataRow 'one row of data
    Private NumberOfRowsNew As Long 'Number of rows in Command table
    Private CommandData As String = ""
    Friend TableNew As DataTable
    Public Sub New()
        Log.WriteEntry("NetworkRemoteController class constructor called")
    End Sub
    ''' <summary>
    ''' Returns Nothing when the open fails, when the row holds an empty string or "No command", or
    ''' when reading throws (for example on an empty table), in which case ErrorDescription holds
    ''' the message.
    ''' </summary>
    Friend Function RetrieveRemoteCommand() As clsNetworkRemoteCommand
        'This code reads the next command to execute out of the network remote database and returns the command selected.
        'On entry, MyFeed is set to the feed identifying this feed controller.
        If OpenDatabaseFileNew() Then
            Try
                'Read the record
                RowNew = DatasetNew.Tables.Item("Command").Rows(0)
                RetrieveCommandID = CInt(RowNew.Item("CommandID")) 'Basically an AutoIncrement field
                CommandData = CStr(RowNew.Item("CommandData"))
                ' Because of Option Compare Text, "NO COMMAND" in any casing also counts as no
                ' command.
                If CommandData <> "" And CommandData <> "No command" Then
                    RetrieveRemoteCommand = New clsNetworkRemoteCommand 'the command
                    RetrieveRemoteCommand.LoadFromString(CommandData)
                Else
                    RetrieveRemoteCommand = Nothing
                End If
                ErrorDescription = ""
            Catch ex As Exception
                ErrorDescription = ex.Message
            End Try
        End If
        ' Runs whether or not the open succeeded, because CloseDatabaseFileNew ignores any error
        ' from Close.
        CloseDatabaseFileNew()
    End Function
    ''' <summary>
    ''' Returns False and sets the error fields when the open or the write fails. Example: with
    ''' SendCommandID at 7, the row gets CommandID "7", the command's CommandUniqueID becomes 7, and
    ''' the counter moves on to 8.
    ''' </summary>
    Friend Function SendRemoteCommand(ByVal PassedCommand As clsNetworkRemoteCommand) As Boolean
        'Write a new remote network command to the database.
        'On entry the feed controller object identifies which projector feed is being targeted.
        SendRemoteCommand = False
        If OpenDatabaseFileNew() Then
            Try
                RowNew = DatasetNew.Tables.Item("Command").Rows(0) 'Set to first row - there is only one row
                RowNew.Item("CommandID") = SendCommandID.ToString
                PassedCommand.CommandUniqueID = SendCommandID
                RowNew.Item("CommandData") = PassedCommand.ToString 'Make the object a string
                ' The counter moves on before Update runs, so an ID is used up even if the write
                ' then throws.
                SendCommandID += 1
                ' Update writes back the modified row from the dataset that OpenDatabaseFileNew
                ' filled during this same open.
                DataAdapterNew.Update(DatasetNew, "Command") 'Update dataset if record to dataset
                SendRemoteCommand = True
            Catch ex As Exception
                SendRemoteCommand = False
                ErrorDescription = ex.Message
            End Try
        End If
        CloseDatabaseFileNew()
    End Function
    ''' <summary>
    ''' On success, TableNew and NumberOfRowsNew describe the freshly filled Command table. When the
    ''' file is missing it returns False with error 53; when anything else fails it returns False
    ''' with the caught error.
    ''' </summary>
    Friend Function OpenDatabaseFileNew() As Boolean
        'On entry, MyFeed determines which database is being accessed
        If FileExists(CommandDatabasePath()) Then
            ErrorClear()
            Try
                ' The connection is closed first so that its connection string can be replaced,
                ' since MyFeed may now point to a different file.
                ConNew.Close()
                ConNew.ConnectionString = "PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source = " & CommandDatabasePath()
                ConNew.Open()
                ' Clearing drops the rows from the previous open, so that row 0 comes from this
                ' fill.
                DatasetNew.Clear()
                DataAdapterNew.Fill(DatasetNew, "Command") 'Add records to DataSet
                TableNew = DatasetNew.Tables("Command")
                NumberOfRowsNew = DatasetNew.Tables("Command").Rows.Count 'Set number of rows in table
                OpenDatabaseFileNew = True
            Catch ex As Exception
                ErrorNumber = Err.Number
                ErrorDescription = Err.Description
                OpenDatabaseFileNew = False
            End Try
        Else
            ' 53 matches the Visual Basic runtime's file-not-found error number.
            ErrorNumber = 53
            ErrorDescription = "File not found"
            OpenDatabaseFileNew = False
        End If
    End Function
    Friend Sub CloseDatabaseFileNew()
        Try
            ConNew.Close()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Example: for a feed whose FeedNumber is 3, the path is GetNetworkRemoteDatabasePath()
    ''' followed by "Network Remote Feed3.whn". With MyFeed Nothing, the slave database path is used
    ''' instead.
    ''' </summary>
    Private Function CommandDatabasePath() As String
        'On entry, MyFeed determines which database is being accessed
        If MyFeed Is Nothing Then
            CommandDatabasePath = NetworkRemoteSlaveDatabasePath
        Else
            CommandDatabasePath = GetNetworkRemoteDatabasePath() & "Network Remote Feed" & MyFeed.Settings.FeedNumber.ToString & ".whn"
        End If
    End Function
    ''' <summary>
    ''' Sends every display to the projectors in NetworkRemoteSlaveFeedList through
    ''' myFeedController. Returns True even for a command type that no case matches, and False with
    ''' the error recorded when a step throws. Override1 and Override2 are not read.
    ''' </summary>
    Friend Function ExecuteRemoteCommand(ByVal PassedCommand As clsNetworkRemoteCommand, Optional ByVal Override1 As String = "", Optional ByVal Override2 As String = "") As Boolean
        'Execute a network remote command
        If myFeedController.Logo.DisplayRegion Is Nothing Then myFeedController.Logo.LoadFromString(My.Settings.LogoSettings)
        ExecuteRemoteCommand = True
        ' Five default song transitions, one for each index from 1 to 5, are built before the
        ' command type is checked. Only "Show text" passes them on.
        Dim myTransition As clsTransition, TransitionList As List(Of clsTransition) = New List(Of clsTransition) 'Create a transition using default values
        For i As Integer = 1 To 5
            myTransition = New clsTransition : myTransition.LoadDefaultForSongs(i) : TransitionList.Add(myTransition)
        Next
        Try
            Select Case PassedCommand.CommandType
                Case "Show text"
                    With PassedCommand
                        If .Transition IsNot Nothing Then 'Transition exists
                            ' A transition carried by the command replaces all five defaults with
                            ' separate clones of itself.
                            TransitionList.Clear()
                            For i As Integer = 1 To 5
                                TransitionList.Add(.Transition.Clone)
                            Next
                        End If
                        Dim myFileCollection As New List(Of String)
                        For i As Integer = 1 To 5
                            myFileCollection.Add(.CommandFilename)
                        Next
                        myFeedController.UseAnnouncementOverrides = CBool(.UseAnnouncementOverrides)
                        myFeedController.UseBibleOverrides = CBool(.UseBibleOverrides)
                        myFeedController.UseLogoOverrides = CBool(.UseLogoOverrides)
                        If .RegionOverride IsNot Nothing Then myFeedController.AnnouncementDisplayRegionForProjection = .RegionOverride.RegionName
                        myFeedController.AnnouncementTextBoxStyleForProjection = .OverrideTitleAuthorFrameStyle
                        myFeedController.ShowText(.CommandText, TransitionList, NetworkRemoteSlaveFeedList, .Title, .Author, .Copyright, .Key, .HymnalNumber, .UpNextTitle, .UpNextLine, myFileCollection, "")
                    End With

                Case "Show picture"
                    'Copy to temp folder so don't affect other network instances
                    FileIO.FileSystem.CopyFile(PathOnly(NetworkRemoteSlaveDatabasePath) & "NRPicture" & ExtentionOnly(PassedCommand.CommandFilename), GetTempFolder() & "NRPicture" & ExtentionOnly(PassedCommand.CommandFilename), True)
                    myFeedController.ShowPicture(GetTempFolder() & "NRPicture" & ExtentionOnly(PassedCommand.CommandFilename), NetworkRemoteSlaveFeedList)
                Case "Show PPTPicture"
                    'Copy to temp folder so don't affect other network instances
                    FileIO.FileSystem.CopyFile(PathOnly(NetworkRemoteSlaveDatabasePath) & "NRPicture" & ExtentionOnly(PassedCommand.CommandFilename), GetTempFolder() & "NRPicture" & ExtentionOnly(PassedCommand.CommandFilename), True)
                    myFeedController.ShowPPTPicture(GetTempFolder() & "NRPicture" & ExtentionOnly(PassedCommand.CommandFilename), NetworkRemoteSlaveFeedList)
                Case "Show web"
                    myFeedController.ShowWeb(PassedCommand.CommandData, NetworkRemoteSlaveFeedList, False, False)
                Case "Clear all"
                    myFeedController.ClearAll(Color.Black, NetworkRemoteSlaveFeedList, True, -1)
                Case "Clear words"
                    Dim myFilename As String = PassedCommand.CommandFilename
                    AllSymbolsToSpecialFolders(myFilename)
                    For Each myProjector As clsProjector In NetworkRemoteSlaveFeedList
                        With myProjector
                            ' Each projector reloads its template from the command's file if that
                            ' file exists, otherwise from its feed's default. A projector whose
                            ' feed name is not Feed 1 to Feed 5 keeps its template.
                            Select Case .FeedName
                                Case "Feed 1"
                                    If FileExists(myFilename) Then
                                        .PDT.LoadFromPrj(myFilename, 0, False, "")
                                    Else
                                        .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1, 0, False, "")
                                    End If
                                Case "Feed 2"
                                    If FileExists(myFilename) Then
                                        .PDT.LoadFromPrj(myFilename, 0, False, "")
                                    Else
                                        .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed2, 0, False, "")
                                    End If
                                Case "Feed 3"
                                    If FileExists(myFilename) Then
                                        .PDT.LoadFromPrj(myFilename, 0, False, "")
                                    Else
                                        .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed3, 0, False, "")
                                    End If
                                Case "Feed 4"
                                    If FileExists(myFilename) Then
                                        .PDT.LoadFromPrj(myFilename, 0, False, "")
                                    Else
                                        .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed4, 0, False, "")
                                    End If
                                Case "Feed 5"
                                    If FileExists(myFilename) Then
                                        .PDT.LoadFromPrj(myFilename, 0, False, "")
                                    Else
                                        .PDT.LoadFromPrj(My.Settings.DefaultProjectorDisplayTemplateSongsFeed5, 0, False, "")
                                    End If
                            End Select
                        End With
                    Next
                    ' The words are cleared only after every template has been reloaded.
                    myFeedController.ClearToBackground(NetworkRemoteSlaveFeedList, False)
                Case "Show logo picture"
                    'Copy to temp folder so don't affect other network instances
                    FileIO.FileSystem.CopyFile(PathOnly(NetworkRemoteSlaveDatabasePath) & "NRPicture" & ExtentionOnly(PassedCommand.CommandFilename), GetTempFolder() & "NRPicture" & ExtentionOnly(PassedCommand.CommandFilename), True)
                    myFeedController.ShowLogoPicture(GetTempFolder() & "NRPicture" & ExtentionOnly(PassedCommand.CommandFilename), NetworkRemoteSlaveFeedList, False)
                Case "Show message"
                    Dim PassedMessage As New clsMessage
                    PassedMessage.LoadFromString(PassedCommand.CommandText)
                    myFeedController.ShowMessage(NetworkRemoteSlaveFeedList, PassedMessage)
                Case "End message"
                    myFeedController.EndMessage(NetworkRemoteSlaveFeedList)
            End Select
        Catch ex As Exception
            ErrorNumber = Err.Number
            ErrorDescription = Err.Description
            ExecuteRemoteCommand = False
        End Try
    End Function
    ''' <summary>
    ''' Err.Clear resets the Visual Basic error object as well as this class's copies of the error.
    ''' </summary>
    Friend Sub ErrorClear()
        ErrorNumber = 0
        ErrorDescription = ""
        Err.Clear()
    End Sub
End Class
