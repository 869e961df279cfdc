Option Compare Text
Option Explicit On

Imports ICSharpCode.SharpZipLib.Zip

Public Class clsSuitcase

    Friend CueList As New List(Of clsCueItem)
    Friend CueController As New clsCueController
    Friend ccListView As New clsCueControllerListView
    Friend ccMyListView As New ListView
    Friend ErrorMessage As String

    Friend Function PackSuitcase(ByVal PassedCueListFilename As String, ByVal PassedIncludeBackgrounds As Boolean, ByVal PassedSuitcaseFilename As String) As Boolean
        Dim FileList As New List(Of String)
        Dim PDTList As New List(Of String)
        Dim BackgroundList As New List(Of String)
        Dim SongListIndex As Integer
        Dim DefaultsPDT As New clsPDT
        Dim newTempFilename As String
        Dim OKSoFar As Boolean
        Dim sw As IO.StreamWriter

        OKSoFar = True

        Try
            frmMain.Cursor = Cursors.WaitCursor

            ccListView.MyListView = ccMyListView
            CueController.SongList = frmMain.SongList
            CueController.MyListView = ccListView
            CueController.CueList = CueList

            'clean out the temp folder to remove previous unwanted files
            Try
                Kill(GetTempFolder() & "*.*")
            Catch
            End Try

            'first file is the cue list file itself
            newTempFilename = PassedCueListFilename
            AllSymbolsToSpecialFolders(newTempFilename)
            FileIO.FileSystem.CopyFile(newTempFilename, GetTempFolder() & NoPath(newTempFilename))
            AllSpecialFoldersToSymbols(newTempFilename)
            FileList.Add(newTempFilename)

            'load the cuelist so that we can access all the details of all the items in it
            CueController.LoadCue(PassedCueListFilename, True)

            For Each aCueItem As clsCueItem In CueController.CueList
                Select Case aCueItem.ItemType
                    Case "Song"
                        If PassedIncludeBackgrounds = True Then

                            Dim tmpSong As clsSong
                            tmpSong = SongTools.WholeSongFromString(aCueItem.ItemData)
                            'get the whole song from the memory song list as that is most likely to be accurate
                            SongListIndex = SongTools.GetSongIndexFromTitle(tmpSong.Title, frmMain.SongList)
                            If SongListIndex <> -1 Then tmpSong = frmMain.SongList(SongListIndex)

                            With tmpSong
                                For Each DisplayTemplate As String In .ProjectorDisplayTemplateFilenames
                                    'add any projector display templates to the list unless they are flagged as defaults as they will always exist
                                    If .PRJDefaults(.ProjectorDisplayTemplateFilenames.IndexOf(DisplayTemplate)) <> "True" Then
                                        'first copy the project display templates to the temp folder
                                        newTempFilename = DisplayTemplate
                                        AllSymbolsToSpecialFolders(newTempFilename)
                                        If Not FileIO.FileSystem.FileExists(GetTempFolder() & NoPath(newTempFilename)) Then
                                            If FileIO.FileSystem.FileExists(newTempFilename) Then
                                                FileIO.FileSystem.CopyFile(newTempFilename, GetTempFolder() & NoPath(newTempFilename))
                                                AllSpecialFoldersToSymbols(newTempFilename)
                                                PDTList.Add(newTempFilename)
                                            Else
                                                MsgBox("cannot find projector display template: " & newTempFilename & ". This template will not be included in the suitcase.")
                                            End If
                                        End If

                                        'load the projector display templates and get any background files and copy them to the temp folder
                                        If DefaultsPDT.LoadFromPrj(newTempFilename, 0, True, "") = True Then
                                            If DefaultsPDT.UseBackgroundImage = True And DefaultsPDT.BackgroundFilename <> "" Then
                                                newTempFilename = DefaultsPDT.BackgroundFilename
                                                AllSymbolsToSpecialFolders(newTempFilename)
                                                If Not FileIO.FileSystem.FileExists(GetTempFolder() & NoPath(newTempFilename)) Then
                                                    FileIO.FileSystem.CopyFile(newTempFilename, GetTempFolder() & NoPath(newTempFilename))
                                                    AllSpecialFoldersToSymbols(newTempFilename)
                                                    BackgroundList.Add(newTempFilename)
                                                End If
                                            End If
                                        End If

                                    End If
                                Next
                            End With

                        End If

                    Case "Announcement"

                        If PassedIncludeBackgrounds = True Then
                            Dim WorkingAnnouncement As New clsAnnouncement
                            With WorkingAnnouncement
                                .LoadFromString(aCueItem.ItemData)

                                For Each DisplayTemplate As String In .ProjectorDisplayTemplates
                                    'add any projector display templates to the list unless they are flagged as defaults as they will always exist
                                    If .PRJDefaultList(.ProjectorDisplayTemplates.IndexOf(DisplayTemplate)) <> "True" Then
                                        newTempFilename = DisplayTemplate
                                        AllSymbolsToSpecialFolders(newTempFilename)
                                        If Not FileIO.FileSystem.FileExists(GetTempFolder() & NoPath(newTempFilename)) Then
                                            If FileIO.FileSystem.FileExists(newTempFilename) Then
                                                FileIO.FileSystem.CopyFile(newTempFilename, GetTempFolder() & NoPath(newTempFilename))
                                                AllSpecialFoldersToSymbols(newTempFilename)
                                                PDTList.Add(newTempFilename)
                                            Else
                                                MsgBox("cannot find projector display template: " & newTempFilename & ". This template will not be included in the suitcase.")
                                            End If
                                        End If

                                        'load the projector display templates and get any background files and copy them to the temp folder
                                        If DefaultsPDT.LoadFromPrj(newTempFilename, 0, True, "") = True Then
                                            If DefaultsPDT.UseBackgroundImage = True And DefaultsPDT.BackgroundFilename <> "" Then
                                                newTempFilename = DefaultsPDT.BackgroundFilename
                                                AllSymbolsToSpecialFolders(newTempFilename)
                                                If Not FileIO.FileSystem.FileExists(GetTempFolder() & NoPath(newTempFilename)) Then
                                                    FileIO.FileSystem.CopyFile(newTempFilename, GetTempFolder() & NoPath(newTempFilename))
                                                    AllSpecialFoldersToSymbols(newTempFilename)
                                                    BackgroundList.Add(newTempFilename)
                                                End If
                                            End If
                                        End If

                                    End If
                                Next
                            End With
                        End If

                    Case "Video"
                        newTempFilename = aCueItem.ItemData
                        AllSymbolsToSpecialFolders(newTempFilename)
                        If Not FileIO.FileSystem.FileExists(GetTempFolder() & NoPath(newTempFilename)) Then
                            FileIO.FileSystem.CopyFile(newTempFilename, GetTempFolder() & NoPath(newTempFilename))
                            AllSpecialFoldersToSymbols(newTempFilename)
                            FileList.Add(newTempFilename)
                        End If

                    Case "Audio"
                        Dim WorkingAudio As New clsAudioClip
                        WorkingAudio.LoadFromString(aCueItem.ItemData)
                        newTempFilename = WorkingAudio.Filename
                        AllSymbolsToSpecialFolders(newTempFilename)
                        If Not FileIO.FileSystem.FileExists(GetTempFolder() & NoPath(newTempFilename)) Then
                            FileIO.FileSystem.CopyFile(newTempFilename, GetTempFolder() & NoPath(newTempFilename))
                            AllSpecialFoldersToSymbols(newTempFilename)
                            FileList.Add(newTempFilename)
                        End If

                    Case "AudioPlayList"

                        'split the playlist up into its respective parts and work on each part
                        Dim AudioParts() As String
                        AudioParts = Split(aCueItem.ItemData, "*")
                        For Each APart As String In AudioParts
                            Dim WorkingAudio As New clsAudioClip
                            WorkingAudio.LoadFromString(APart)
                            newTempFilename = WorkingAudio.Filename
                            AllSymbolsToSpecialFolders(newTempFilename)
                            If Not FileIO.FileSystem.FileExists(GetTempFolder() & NoPath(newTempFilename)) Then
                                FileIO.FileSystem.CopyFile(newTempFilename, GetTempFolder() & NoPath(newTempFilename))
                                AllSpecialFoldersToSymbols(newTempFilename)
                                FileList.Add(newTempFilename)
                            End If
                        Next

                    Case "Impress"
                        newTempFilename = aCueItem.ItemData
                        AllSymbolsToSpecialFolders(newTempFilename)
                        If Not FileIO.FileSystem.FileExists(GetTempFolder() & NoPath(newTempFilename)) Then
                            FileIO.FileSystem.CopyFile(newTempFilename, GetTempFolder() & NoPath(newTempFilename))
                            AllSpecialFoldersToSymbols(newTempFilename)
                            FileList.Add(newTempFilename)
                        End If

                    Case "PowerPoint"
                        newTempFilename = aCueItem.ItemData
                        AllSymbolsToSpecialFolders(newTempFilename)
                        If Not FileIO.FileSystem.FileExists(GetTempFolder() & NoPath(newTempFilename)) Then
                            FileIO.FileSystem.CopyFile(newTempFilename, GetTempFolder() & NoPath(newTempFilename))
                            AllSpecialFoldersToSymbols(newTempFilename)
                            FileList.Add(newTempFilename)
                        End If

                    Case "Picture"
                        newTempFilename = aCueItem.ItemData
                        AllSymbolsToSpecialFolders(newTempFilename)
                        If Not FileIO.FileSystem.FileExists(GetTempFolder() & NoPath(newTempFilename)) Then
                            FileIO.FileSystem.CopyFile(newTempFilename, GetTempFolder() & NoPath(newTempFilename))
                            AllSpecialFoldersToSymbols(newTempFilename)
                            FileList.Add(newTempFilename)
                        End If

                    Case "Picture slideshow"

                        Dim Pictures() As String
                        'split the picture slideshow up into its respective parts and work on each part
                        Pictures = Split(aCueItem.ItemData, "*")
                        For Each Pic As String In Pictures
                            newTempFilename = Pic
                            AllSymbolsToSpecialFolders(newTempFilename)
                            If Not FileIO.FileSystem.FileExists(GetTempFolder() & NoPath(newTempFilename)) Then
                                FileIO.FileSystem.CopyFile(newTempFilename, GetTempFolder() & NoPath(newTempFilename))
                                AllSpecialFoldersToSymbols(newTempFilename)
                                FileList.Add(newTempFilename)
                            End If
                        Next

                    Case "Macros"
                        'don't need to add any files for this
                    Case "Other"
                        'don't need to add any files for this
                    Case "Bible"
                        'don't need to add any files for this
                    Case "CDTrack"
                        'don't need to add any files for this
                    Case "CDPlayList"
                        'don't need to add any files for this
                    Case "DVDClip"
                        'don't need to add any files for this
                    Case "Spontaneous"
                        'don't need to add any files for this
                    Case "Logo"
                        'don't need to add any files for this
                    Case "Clear all"
                        'don't need to add any files for this
                    Case "Clear to background"
                        'don't need to add any files for this
                    Case "Message"
                        'don't need to add any files for this
                    Case "Web"
                        'don't need to add any files for this
                End Select
            Next

            'open a file for writing the file list
            sw = New IO.StreamWriter(GetTempFolder() & "WHPEFileNames.txt")

            'write the file list to the file
            For Each ItemOnList As String In FileList
                If FileList.IndexOf(ItemOnList) <> FileList.Count - 1 Then
                    sw.Write(ItemOnList & "*")
                Else
                    sw.Write(ItemOnList)
                End If
            Next

            'close the file
            sw.Close()

            If PassedIncludeBackgrounds = True Then

                'create backgrounds file list file
                sw = New IO.StreamWriter(GetTempFolder() & "WHPEBackgroundFilenames.txt")

                'write the background file list to the file
                For Each ItemOnList As String In BackgroundList
                    If BackgroundList.IndexOf(ItemOnList) <> BackgroundList.Count - 1 Then
                        sw.Write(ItemOnList & "*")
                    Else
                        sw.Write(ItemOnList)
                    End If
                Next

                sw.Close()

                'create PDT file list file
                sw = New IO.StreamWriter(GetTempFolder() & "WHPEPDTFilenames.txt")

                'write the PDT file list to the file
                For Each ItemOnList As String In PDTList
                    If PDTList.IndexOf(ItemOnList) <> PDTList.Count - 1 Then
                        sw.Write(ItemOnList & "*")
                    Else
                        sw.Write(ItemOnList)
                    End If
                Next

                sw.Close()

            End If

            'zip up the suitcase using temp folder using SharpZipLib
            Dim FZ As New FastZip
            FZ.CreateEmptyDirectories = False
            FZ.CreateZip(PassedSuitcaseFilename, GetTempFolder(), False, "")

            'clean out the temp folder again
            Try
                Kill(GetTempFolder() & "*.*")
            Catch
            End Try

            sw.Dispose()

        Catch Ex As Exception
            OKSoFar = False
            ErrorMessage = Ex.Message
        End Try

        frmMain.Cursor = Cursors.Default
        Return OKSoFar

    End Function

    Friend Function UnPackSuitcase(ByVal PassedSuitcaseFilename As String, ByVal PassedIncludeBackgrounds As Boolean) As Boolean

        Dim OKSoFar As Boolean
        OKSoFar = True

        Dim WorkingSongController As New clsSongController
        Dim ImportSongs As Boolean
        ImportSongs = False

        'rules for what to do when a file already exists on this computer
        Dim SuitcaseImportOrExportConfigFiles As String = "Prompt"
        Dim SuitcaseImportOrExportProjectorDisplayTemplates As String = "Prompt"
        Dim SuitcaseImportOrExportBackgrounds As String = "Prompt"
        Dim SuitcaseImportOrExportSongs As String = "Prompt"

        Dim SuitcasePromptReply As MsgBoxResult = MsgBoxResult.No
        Dim PromptReply As String = ""

        Dim FileList As New List(Of String)
        Dim NewFileList As New List(Of String)
        Dim CueListFilename As String = ""
        Dim OriginalFolderList As New List(Of String)
        Dim NewFolderList As New List(Of String)

        'first clear out the temp folder
        Try
            Kill(GetTempFolder() & "*.*")
        Catch
        End Try

        'make details form for unpack progress - very long operation
        Dim P As New frmUnpackProgress
        Dim S As New frmSuitcaseFolderDoesntExist

        'Initialise the unpack progress form
        With P
            .Label1.Text = "Extracting files to temp folder..."
            P.Show(frmMain)
            Application.DoEvents()
            .ProgressBar1.Maximum = 10
            .ProgressBar1.Value = 10

            'make the fast zip object to do the extraction
            Dim FZ As New FastZip
            FZ.CreateEmptyDirectories = False

            Try
                'first extract the files from the zip file to the temp folder
                FZ.ExtractZip(PassedSuitcaseFilename, GetTempFolder(), "")

                Application.DoEvents()

                'setup the progres display and subtract two as there is always a filename file unless the only thing in the suitcase is the cuelist.
                .Label1.Text = "Copying files..."
                .ProgressBar1.Maximum = IO.Directory.GetFiles(GetTempFolder()).Count - 2
                .ProgressBar1.Value = 0

                'work out the file copy paths - first if a file list exists
                If FileExists(GetTempFolder() & "WHPEFileNames.txt") = True Then

                    'first open the file and read in the contents to a single string variable
                    Dim sr As New IO.StreamReader(GetTempFolder() & "WHPEFileNames.txt")
                    Dim FileListString As String
                    FileListString = sr.ReadToEnd()

                    'then split the string into a string array
                    sr.Close()
                    Dim FileListArray() As String
                    FileListArray = Split(FileListString, "*")

                    'only read in the string aray if it exists. Check the 0 element instead of the upper bound as if it is the odd empty file there will sill be a element zero.
                    If FileListArray.Count > 0 Then
                        'scan through the string array to find the list of files that we need to reveiw for copy
                        For Each FileListItem As String In FileListArray
                            Try
                                .ProgressBar1.Value += 1
                            Catch

                            End Try

                            'if unpack has been cancelled then exit before doing again
                            If P.Cancelled = True Then
                                Exit For
                            End If

                            'test that we don't have an empty string - which can happen
                            If FileListItem <> "" Then

                                Dim FilenameWithPossibleEnvironmentVariables As String
                                FilenameWithPossibleEnvironmentVariables = FileListItem
                                AllSymbolsToSpecialFolders(FilenameWithPossibleEnvironmentVariables)

                                'if the file is a cue file then change the original folder to the current data folder - we are going to lose the original folder that it came from here.
                                'but we already have the extraction folder so can do this
                                If LCase(ExtentionOnly(FilenameWithPossibleEnvironmentVariables)) = ".cue" Then
                                    FilenameWithPossibleEnvironmentVariables = GetDataFolder(False) & NoPath(FilenameWithPossibleEnvironmentVariables)
                                    CueListFilename = FilenameWithPossibleEnvironmentVariables
                                End If

                                'Check if the containing folder exists before we even check the file itself exists. If the folder doesn't exist then we need to prompt for what to do
                                If modPublicFunctionsAndSubs.FolderExists(PathOnly(FilenameWithPossibleEnvironmentVariables)) = False Then

                                    'check if we already supplied a substitute folder. If there is a substitute available then use that folder
                                    If OriginalFolderList.Contains(PathOnly(FilenameWithPossibleEnvironmentVariables)) = True Then
                                        'this is only carried out if we already chose a substitute folder for another file in the same folder. If so add the file and its new name to the lists
                                        FileList.Add(FilenameWithPossibleEnvironmentVariables)
                                        AllSpecialFoldersToSymbols(FileList(FileList.IndexOf(FilenameWithPossibleEnvironmentVariables)))
                                        FilenameWithPossibleEnvironmentVariables = NewFolderList(OriginalFolderList.IndexOf(PathOnly(FilenameWithPossibleEnvironmentVariables))) & NoPath(FilenameWithPossibleEnvironmentVariables) 'add new folder name to original file name to produce the new file name
                                        NewFileList.Add(FilenameWithPossibleEnvironmentVariables)
                                        AllSpecialFoldersToSymbols(NewFileList(NewFileList.IndexOf(FilenameWithPossibleEnvironmentVariables)))

                                    Else

                                        With S
                                            .Selection = ""
                                            .SelectedFolder = ""
                                            .Label1.Text = "The original folder location for the file: " & FilenameWithPossibleEnvironmentVariables & " doesn't exist on this computer. Please select the action you would like to take then click 'Ok' or click cancel to abort the entire unpack operation."
                                            'ensure that the parent is set to the P as we are the ones in modal dialog at the moment.
                                            .ShowDialog(P)
                                            If .Selection = "Cancelled" Then P.Cancelled = True
                                            'carry out operation from selection above
                                            If .Selection = "Select new" Then
                                                If .SelectedFolder <> "" Then
                                                    'this is only carried out if this is the first file in the folder that fails. If so add the folders, the file and its new name to the lists
                                                    NewFolderList.Add(.SelectedFolder)
                                                    OriginalFolderList.Add(PathOnly(FilenameWithPossibleEnvironmentVariables))
                                                    FileList.Add(FilenameWithPossibleEnvironmentVariables)
                                                    AllSpecialFoldersToSymbols(FileList(FileList.IndexOf(FilenameWithPossibleEnvironmentVariables)))
                                                    FilenameWithPossibleEnvironmentVariables = .SelectedFolder & NoPath(FilenameWithPossibleEnvironmentVariables)
                                                    NewFileList.Add(FilenameWithPossibleEnvironmentVariables)
                                                    AllSpecialFoldersToSymbols(NewFileList(NewFileList.IndexOf(FilenameWithPossibleEnvironmentVariables)))
                                                Else
                                                    .Selection = "Skip"
                                                End If
                                            End If
                                            'if they reply cancel then we don't do anything and go on to the next file. 
                                        End With
                                    End If

                                End If

                                'test if we need to quit before doing the whole thing again
                                If P.Cancelled = True Then Exit For

                                'now we can start doing all the copying from files extraction folder to network space
                                If FileExists(FilenameWithPossibleEnvironmentVariables) = False Then
                                    'only a file that we have never seen before
                                    If S.Selection <> "Skip" Then FileIO.FileSystem.CopyFile(GetTempFolder() & NoPath(FilenameWithPossibleEnvironmentVariables), FilenameWithPossibleEnvironmentVariables, False)
                                Else
                                    'test that filename is not cueist file - if it is then always prompt
                                    If ExtentionOnly(FilenameWithPossibleEnvironmentVariables) = ".cue" Then
                                        SuitcasePromptReply = MsgBox("The cue list file: " & FilenameWithPossibleEnvironmentVariables & " already exists on this computer. Do you want to overwrite it with the one from the suitcase?", MsgBoxStyle.YesNoCancel, "Overwrite cue list file?")
                                        Select Case SuitcasePromptReply
                                            Case MsgBoxResult.Yes 'This is the magic line that does all the work
                                                FileIO.FileSystem.CopyFile(GetTempFolder() & NoPath(FilenameWithPossibleEnvironmentVariables), FilenameWithPossibleEnvironmentVariables, True)
                                            Case MsgBoxResult.No
                                            Case MsgBoxResult.Cancel
                                                P.Cancelled = True
                                        End Select
                                    Else
                                        'if there is no preset rule to use then go look at it on the go otherwise just jump to the pre selected rule for this type of file 
                                        If S.Selection <> "Skip" Then
                                            Select Case SuitcaseImportOrExportConfigFiles

                                                Case "Prompt"
                                                    PromptReply = SuitcasePrompt("The file: " & FilenameWithPossibleEnvironmentVariables & " already exists on this computer. Do you want to overwrite it with the one from the suitcase?", "Overwite file?")
                                                    If PromptReply = "Yes" Then
                                                        'This is the magic line that does all the work
                                                        FileIO.FileSystem.CopyFile(GetTempFolder() & NoPath(FilenameWithPossibleEnvironmentVariables), FilenameWithPossibleEnvironmentVariables, True)
                                                    End If
                                                    If PromptReply = "Yes to all" Then
                                                        SuitcaseImportOrExportConfigFiles = "Always"
                                                        'This is the magic line that does all the work
                                                        FileIO.FileSystem.CopyFile(GetTempFolder() & NoPath(FilenameWithPossibleEnvironmentVariables), FilenameWithPossibleEnvironmentVariables, True)
                                                    ElseIf PromptReply = "No to all" Then
                                                        SuitcaseImportOrExportConfigFiles = "Never"
                                                    ElseIf PromptReply = "Cancelled" Then
                                                        P.Cancelled = True
                                                    End If
                                                Case "Never"
                                                Case "Always"
                                                    'This is the magic line that does all the work
                                                    FileIO.FileSystem.CopyFile(GetTempFolder() & NoPath(FilenameWithPossibleEnvironmentVariables), FilenameWithPossibleEnvironmentVariables, True)
                                            End Select
                                        End If
                                    End If
                                End If
                                S.Selection = ""
                            End If
                        Next

                    End If
                End If

                'move the extracted projector display templates (pdt's) to their home location
                'first reset variable that controls if we want to ask about importing before each group of files
                SuitcaseImportOrExportConfigFiles = "Prompt"
                If FileExists(GetTempFolder() & "WHPEPDTFilenames.txt") = True And My.Settings.SuitcaseIncludeBackgrounds = True Then

                    .Label1.Text = "Copying projector display templates"
                    Application.DoEvents()

                    'first open the file and read in the contents to a single string variable
                    Dim sr As New IO.StreamReader(GetTempFolder() & "WHPEPDTFilenames.txt")
                    Dim PDTFileListString As String
                    PDTFileListString = sr.ReadToEnd()

                    'then split the string into a string array
                    sr.Close()
                    Dim PDTFileListArray() As String
                    PDTFileListArray = Split(PDTFileListString, "*")

                    'only read in the string aray if it exists. Check the 0 element instead of the upper bound as if it is the odd empty file there will sill be a element zero.
                    If PDTFileListArray.Count > 0 Then
                        'scan through the string array to find the list of files that we need to reveiw for copy
                        For Each PDTFileListItem As String In PDTFileListArray
                            Try
                                .ProgressBar1.Value += 1
                            Catch

                            End Try

                            'if unpack has been cancelled then exit before doing again
                            If P.Cancelled = True Then
                                Exit For
                            End If

                            'test that we don't have an empty string - which can happen
                            If PDTFileListItem <> "" Then

                                Dim FilenameWithPossibleEnvironmentVariables As String
                                FilenameWithPossibleEnvironmentVariables = PDTFileListItem
                                AllSymbolsToSpecialFolders(FilenameWithPossibleEnvironmentVariables)

                                'Check if the containing folder exists before we even check the file itself exists. If the folder doesn't exist then we need to prompt for what to do
                                If modPublicFunctionsAndSubs.FolderExists(PathOnly(FilenameWithPossibleEnvironmentVariables)) = False Then

                                    With S
                                        .Selection = ""
                                        .SelectedFolder = ""
                                        .Label1.Text = "The original folder location for the file: " & FilenameWithPossibleEnvironmentVariables & " doesn't exist on this computer. Please select the action you would like to take then click 'Ok' or click cancel to abort the entire unpack operation."
                                        'ensure that the parent is set to the P as we are the ones in modal dialog at the moment.
                                        .ShowDialog(P)
                                        If .Selection = "Cancelled" Then P.Cancelled = True
                                        'carry out operation from selection above
                                        If .Selection = "Select new" Then
                                            If .SelectedFolder <> "" Then
                                                'add the file and its new name to the lists
                                                FileList.Add(FilenameWithPossibleEnvironmentVariables)
                                                AllSpecialFoldersToSymbols(FileList(FileList.IndexOf(FilenameWithPossibleEnvironmentVariables)))
                                                FilenameWithPossibleEnvironmentVariables = .SelectedFolder & NoPath(FilenameWithPossibleEnvironmentVariables)
                                                NewFileList.Add(FilenameWithPossibleEnvironmentVariables)
                                                AllSpecialFoldersToSymbols(NewFileList(NewFileList.IndexOf(FilenameWithPossibleEnvironmentVariables)))
                                            Else
                                                .Selection = "Cancelled"
                                            End If
                                        End If
                                    End With
                                End If

                                'now we can start doing all the copying from files extraction folder to network space
                                If FileExists(FilenameWithPossibleEnvironmentVariables) = False Then
                                    'only a file that we have never seen before
                                    If S.Selection <> "Skip" Then FileIO.FileSystem.CopyFile(GetTempFolder() & NoPath(FilenameWithPossibleEnvironmentVariables), FilenameWithPossibleEnvironmentVariables, False)
                                Else
                                    If S.Selection <> "Skip" Then

                                        'if there is no preset rule to use then go look at it on the go otherwise just jump to the pre selected rule for this type of file 
                                        Select Case SuitcaseImportOrExportConfigFiles

                                            Case "Prompt"
                                                PromptReply = SuitcasePrompt("The projector display template: " & FilenameWithPossibleEnvironmentVariables & " already exists on this computer. Do you want to overwrite it with the one from the suitcase?", "Overwite template file?")
                                                If PromptReply = "Yes" Then
                                                    'This is the magic line that does all the work
                                                    FileIO.FileSystem.CopyFile(GetTempFolder() & NoPath(FilenameWithPossibleEnvironmentVariables), FilenameWithPossibleEnvironmentVariables, True)
                                                End If
                                                If PromptReply = "Yes to all" Then
                                                    SuitcaseImportOrExportConfigFiles = "Always"
                                                    'This is the magic line that does all the work
                                                    FileIO.FileSystem.CopyFile(GetTempFolder() & NoPath(FilenameWithPossibleEnvironmentVariables), FilenameWithPossibleEnvironmentVariables, True)
                                                ElseIf PromptReply = "No to all" Then
                                                    SuitcaseImportOrExportConfigFiles = "Never"
                                                ElseIf PromptReply = "Cancelled" Then
                                                    P.Cancelled = True
                                                End If
                                            Case "Never"
                                            Case "Always"
                                                'This is the magic line that does all the work
                                                FileIO.FileSystem.CopyFile(GetTempFolder() & NoPath(FilenameWithPossibleEnvironmentVariables), FilenameWithPossibleEnvironmentVariables, True)
                                        End Select
                                    End If
                                End If
                                S.Selection = ""
                            End If
                        Next

                    End If
                End If

                'reset variable that controls if we want to ask about importing before each group of files
                SuitcaseImportOrExportConfigFiles = "Prompt"
                If FileExists(GetTempFolder() & "WHPEBackgroundFilenames.txt") = True And My.Settings.SuitcaseIncludeBackgrounds = True Then

                    .Label1.Text = "Copying background graphics"
                    Application.DoEvents()

                    'first open the file and read in the contents to a single string variable
                    Dim sr As New IO.StreamReader(GetTempFolder() & "WHPEBackgroundFilenames.txt")
                    Dim BackgroundFileListString As String
                    BackgroundFileListString = sr.ReadToEnd()

                    'then split the string into a string array
                    sr.Close()
                    Dim BackgroundFileListArray() As String
                    BackgroundFileListArray = Split(BackgroundFileListString, "*")

                    'only read in the string aray if it exists. Check the 0 element instead of the upper bound as if it is the odd empty file there will sill be a element zero.
                    If BackgroundFileListArray.Count > 0 Then
                        If BackgroundFileListArray(0) <> "" Then
                            'scan through the string array to find the list of files that we need to reveiw for copy
                            For Each BackgroundFileListItem As String In BackgroundFileListArray
                                Try
                                    .ProgressBar1.Value += 1
                                Catch

                                End Try

                                'if unpack has been cancelled then exit before doing again
                                If P.Cancelled = True Then
                                    Exit For
                                End If

                                'test that we don't have an empty string - which can happen
                                If BackgroundFileListItem <> "" Then

                                    Dim FilenameWithPossibleEnvironmentVariables As String
                                    FilenameWithPossibleEnvironmentVariables = BackgroundFileListItem
                                    AllSymbolsToSpecialFolders(FilenameWithPossibleEnvironmentVariables)

                                    'Check if the containing folder exists before we even check the file itself exists. If the folder doesn't exist then we need to prompt for what to do
                                    If modPublicFunctionsAndSubs.FolderExists(PathOnly(FilenameWithPossibleEnvironmentVariables)) = False Then

                                        With S
                                            .Selection = ""
                                            .SelectedFolder = ""
                                            .Label1.Text = "The original folder location for the file: " & FilenameWithPossibleEnvironmentVariables & " doesn't exist on this computer. Please select the action you would like to take then click 'Ok' or click cancel to abort the entire unpack operation."
                                            'ensure that the parent is set to the P as we are the ones in modal dialog at the moment.
                                            .ShowDialog(P)
                                            If .Selection = "Cancelled" Then P.Cancelled = True
                                            'carry out operation from selection above
                                            If .Selection = "Select new" Then
                                                If .SelectedFolder <> "" Then
                                                    'add the file and its new name to the lists
                                                    FileList.Add(FilenameWithPossibleEnvironmentVariables)
                                                    AllSpecialFoldersToSymbols(FileList(FileList.IndexOf(FilenameWithPossibleEnvironmentVariables)))
                                                    FilenameWithPossibleEnvironmentVariables = .SelectedFolder & NoPath(FilenameWithPossibleEnvironmentVariables)
                                                    NewFileList.Add(FilenameWithPossibleEnvironmentVariables)
                                                    AllSpecialFoldersToSymbols(NewFileList(NewFileList.IndexOf(FilenameWithPossibleEnvironmentVariables)))
                                                Else
                                                    .Selection = "Cancelled"
                                                End If
                                            End If
                                        End With
                                    End If

                                    'now we can start doing all the copying from files extraction folder to network space
                                    If FileExists(FilenameWithPossibleEnvironmentVariables) = False Then
                                        'only a file that we have never seen before
                                        If S.Selection <> "Skip" Then FileIO.FileSystem.CopyFile(GetTempFolder() & NoPath(FilenameWithPossibleEnvironmentVariables), FilenameWithPossibleEnvironmentVariables, False)
                                    Else
                                        If S.Selection <> "Skip" Then
                                            'if there is no preset rule to use then go look at it on the go otherwise just jump to the pre selected rule for this type of file 
                                            Select Case SuitcaseImportOrExportConfigFiles

                                                Case "Prompt"
                                                    PromptReply = SuitcasePrompt("The background file: " & FilenameWithPossibleEnvironmentVariables & " already exists on this computer. Do you want to overwrite it with the one from the suitcase?", "Overwite background file?")
                                                    If PromptReply = "Yes" Then
                                                        'This is the magic line that does all the work
                                                        FileIO.FileSystem.CopyFile(GetTempFolder() & NoPath(FilenameWithPossibleEnvironmentVariables), FilenameWithPossibleEnvironmentVariables, True)
                                                    End If
                                                    If PromptReply = "Yes to all" Then
                                                        SuitcaseImportOrExportConfigFiles = "Always"
                                                        'This is the magic line that does all the work
                                                        FileIO.FileSystem.CopyFile(GetTempFolder() & NoPath(FilenameWithPossibleEnvironmentVariables), FilenameWithPossibleEnvironmentVariables, True)
                                                    ElseIf PromptReply = "No to all" Then
                                                        SuitcaseImportOrExportConfigFiles = "Never"
                                                    ElseIf PromptReply = "Cancelled" Then
                                                        P.Cancelled = True
                                                    End If
                                                Case "Never"
                                                Case "Always"
                                                    'This is the magic line that does all the work
                                                    FileIO.FileSystem.CopyFile(GetTempFolder() & NoPath(FilenameWithPossibleEnvironmentVariables), FilenameWithPossibleEnvironmentVariables, True)
                                            End Select
                                        End If
                                    End If
                                    S.Selection = ""
                                End If
                            Next
                        End If
                    End If
                End If

                .Label1.Text = "Fixing cue list and importing songs..."
                .ProgressBar1.Value = .ProgressBar1.Maximum
                Application.DoEvents()

                'now fix the cuelist file to reflect the new paths we have just cached in the lists
                If FileExists(CueListFilename) = True Then 'just do a quick check to make sure that something exists to import.

                    Dim WorkingCueController As New clsCueController
                    Dim WorkingProjectorList As New List(Of clsProjector)
                    Dim WorkingTabpage As New TabPage
                    Dim WorkingPlayOrder As New clsPlayOrder
                    Dim WorkingNotes As New clsNotes

                    With WorkingCueController
                        .Initialize(frmMain, frmMain.SongList, WorkingTabpage, frmMain.ilMenuAndToolbar, WorkingProjectorList, WorkingSongController, WorkingPlayOrder, WorkingNotes) 'So that we can get songs loaded.
                        .LoadCue(CueListFilename, False)
                    End With

                    For Each OldPath As String In FileList
                        For Each CueItem As clsCueItem In WorkingCueController.CueList
                            If InStr(CueItem.ItemData, OldPath, CompareMethod.Text) > 0 Then
                                CueItem.ItemData = Replace(CueItem.ItemData, OldPath, NewFileList(FileList.IndexOf(OldPath)))
                            End If
                        Next
                    Next

                    'import song
                    PromptReply = "No"
                    For Each CueItem As clsCueItem In WorkingCueController.CueList
                        With CueItem
                            If .ItemType = "Song" Then
                                Try
                                    'first load the song from the cue string
                                    Dim SS As clsSong
                                    SS = SongTools.WholeSongFromString(.ItemData)

                                    If IsNothing(frmMain.lvwSongs.FindItemWithText(SS.Title, True, 0, False)) = True Then
                                        'add the song to the main song list and database
                                        frmMain.SongList.Add(SS)
                                        SongData.AddSongToDatabase(SS)
                                        ImportSongs = True
                                    Else
                                        If InStr(PromptReply, "all", CompareMethod.Text) = 0 Then
                                            PromptReply = SuitcasePrompt("The song: " & SS.Title & " is already present in your song database. Would you like to replace it with the song from this suitcase? Click yes to replace the song: " & SS.Title & " in your song database with the one from this suitcase. Click no to leave the song in your song database as it is.", "Overwrite song?")
                                        End If
                                        If PromptReply = "Yes" Or PromptReply = "Yes to all" Then
                                            'replace existing song with the one from the suitcase
                                            SS.RecordId = frmMain.SongList(frmMain.lvwSongs.FindItemWithText(SS.Title, True, 0, False).Index).RecordId
                                            frmMain.SongList(frmMain.lvwSongs.FindItemWithText(SS.Title, True, 0, False).Index) = SS
                                            ImportSongs = True
                                            If SongData.UpdateSongInDatabase(SS) = False Then
                                                MsgBox(SongData.ErrorDescription, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Song update error")
                                            End If

                                        End If
                                    End If
                                Catch ex As Exception
                                    DisplayErrorMessage(ex, "Suitcase unpack error: Error adding song to database")
                                End Try
                            End If
                        End With
                    Next

                    If ImportSongs = True Then frmMain.RefreshAfterSongEdit()

                    WorkingCueController.SaveCueListToFile(CueListFilename, False)

                    WorkingCueController = Nothing
                    WorkingProjectorList = Nothing
                    WorkingTabpage = Nothing

                End If

                'clean the temp folder
                Try
                    Kill(GetTempFolder() & "*.*")
                Catch
                End Try

            Catch Ex As Exception
                OKSoFar = False
                ErrorMessage = Ex.Message
            End Try

            If P.Cancelled = True Then
                OKSoFar = False
                ErrorMessage = "Unpack operation cancelled"
            Else
                If OKSoFar = True Then
                    If MsgBox("Would you like to open the cue list from this suitcase now?", MsgBoxStyle.YesNo, "Open cue list?") = MsgBoxResult.Yes Then
                        frmMain.cmdNewCue.PerformClick()
                        frmMain.CueControllers(frmMain.ActiveCueListIndex).LoadCueListFromFile(CueListFilename, True)
                    End If
                End If
            End If

            .Dispose()
            S.Dispose()
        End With
        Return OKSoFar

    End Function

    Private Function SuitcasePrompt(ByVal PassedPrompt As String, ByVal PassedTitle As String) As String
        'setup the prompt form
        Dim frmSP As New frmSuitcasePrompt

        'setup the prompt form content
        With frmSP
            .lblPrompt.Text = PassedPrompt
            .Text = PassedTitle
            .ShowDialog(frmMain)
            SuitcasePrompt = .Result
            .Dispose()
        End With
    End Function

End Class
