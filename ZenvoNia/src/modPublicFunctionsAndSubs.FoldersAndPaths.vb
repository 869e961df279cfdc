Option Compare Text
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.IO
Imports System.Text.RegularExpressions

Partial Module modPublicFunctionsAndSubs

    Friend Function GetImageKey(ByVal PassedName As String) As String
        ' Keys are the name with the "BL16" prefix, for example "Save" gives "BL16Save". They must
        ' match the names used in the image list built by getImageListName.
        Return "BL16" & PassedName
    End Function
    Friend Function getImageListName(ByVal PassedIconName As String) As String
        Return "BL16" & PassedIconName
    End Function
    Friend Function AppPath() As String
        ' Ends in the platform's separator ("\" on Windows), so file names can be appended
        ' directly, as with "LiveVideoPreview.jpg", and Image.FromFile finds them under Mono too.
        Return IO.Path.GetDirectoryName(Application.ExecutablePath) & IO.Path.DirectorySeparatorChar
    End Function
    ''' <summary>
    ''' The full path with the platform's separators: GDI+ and path comparisons take a "\" path
    ''' literally under Mono.
    ''' </summary>
    Friend Function PlatformPath(ByVal PassedPath As String) As String
        Return IO.Path.GetFullPath(PassedPath.Replace("\"c, IO.Path.DirectorySeparatorChar))
    End Function
    Private Function MyGetMyDocumentsFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\"
    End Function
    Private Function MyGetMyVideosFolder() As String
        Try
            Return Environment.GetFolderPath(Environment.SpecialFolder.MyVideos) & "\"
        Catch
            ' Returns whatever GetMyDocumentsFolder holds at the time of the call, so that field
            ' must already be set.
            Return GetMyDocumentsFolder
        End Try
    End Function
    Private Function MyGetMyMusicFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.MyMusic) & "\"
    End Function

    Private Function MyGetDesktopFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\"
    End Function
    Private Function MyGetNetworkFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.NetworkShortcuts) & "\"
    End Function
    Friend Function GetMyComputer() As String
        Return "::{20D04FE0-3AEA-1069-A2D8-08002B30309D}"
    End Function
    Private Function MyGetMyPicturesFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.MyPictures) & "\"
    End Function
    Friend Function GetTempFolder() As String
        ' Returns the path to the folder that this prog uses for copying and testing theme files in
        Dim s As String = GetSharedDocFolder & "ZenvoNia Edition\data\temp\"
        ' CreateDirectory also creates any missing parent folders. The check is repeated on every
        ' call, so a deleted folder is recreated.
        If FolderExists(s) = False Then IO.Directory.CreateDirectory(s)
        Return s
    End Function
    Friend Function GetRecordedAudioFolder() As String
        Dim s As String = GetSharedDocFolder & "ZenvoNia Edition\data\Recorded audio\"
        If FolderExists(s) = False Then IO.Directory.CreateDirectory(s)
        Return s
    End Function
    Friend Function FolderExists(ByVal PassedFolder As String) As Boolean
        Return IO.Directory.Exists(PassedFolder)
    End Function
    Friend Function FileExists(ByVal PassedFileName As String) As Boolean
        Return IO.File.Exists(PassedFileName)
    End Function

    ''' <summary>
    ''' Delete a file without prompting or returning an error.
    ''' </summary>
    ''' <param name="PassedFileName">The path and file name of the file to be deleted.</param>
    ''' <remarks></remarks>
    Friend Sub FileDelete(ByVal PassedFileName)
        Try
            IO.File.Delete(PassedFileName)
        Catch : End Try
    End Sub
    Friend Function NoPath(ByVal PassedFilename As String) As String
        ' strips everything except the filename itself from a path
        Return IO.Path.GetFileName(PassedFilename)
    End Function
    Friend Function PathOnly(ByVal PassedFilename As String) As String
        ' strips the filename off the end of a string
        ' if not a valid path returns ""
        Try
            ' The result always ends in "\". Invalid path characters make GetDirectoryName throw,
            ' and the error is returned as "" instead.
            Return System.IO.Path.GetDirectoryName(PassedFilename) & "\"
        Catch
            Return ""
        End Try
    End Function
    Friend Function NoExt(ByVal PassedFilename As String) As String
        ' return file name and path, but no extension
        Return PathOnly(PassedFilename) & System.IO.Path.GetFileNameWithoutExtension(PassedFilename)
    End Function
    Friend Function ExtentionOnly(ByVal PassedFileName As String) As String
        ' returns just the extension on the end of a file name, including the dot (IE ".PPT" or ".PDF" or ".EXE"...)
        Return IO.Path.GetExtension(PassedFileName)
    End Function
    Private Function MyGetAppDataFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ZenvoNia Edition\"
    End Function

    Function GetDataFolder(Optional ByVal ForceNonRelocatedPath As Boolean = False) As String
        ' Get path to the data folder
        If My.Settings.DataPath = "Default" Or ForceNonRelocatedPath Then
            GetDataFolder = GetSharedDocFolder & "ZenvoNia Edition\data\"
        Else
            GetDataFolder = My.Settings.DataPath
            ' A relocated path may be stored without its trailing "\". Callers append file names
            ' directly, so one is added.
            If Right(GetDataFolder, 1) <> "\" Then GetDataFolder &= "\"
            ' The message is only shown once per run, but the relocated path is still returned
            ' while it is unavailable.
            If Not FolderExists(GetDataFolder) AndAlso Not AlreadyPromptedForPathNotFound Then
                MsgBox("The PridaTia data folder has been relocated to a folder that is currently unavailable. If it is located on a network share then make sure the computer hosting the folder is turned on and connected to the network.", MsgBoxStyle.Information, "Data folder not found")
                AlreadyPromptedForPathNotFound = True
            End If
        End If
    End Function

    Function GetWallPaperFolder() As String
        ' Get path to the wallpaper folder, creating it if it is missing
        If Not FolderExists(GetDataFolder(True) & "Wallpaper\") Then CreateDirectory(GetDataFolder(True) & "Wallpaper")
        Return GetDataFolder(True) & "Wallpaper\"
    End Function

    Friend Function GetOldDataFolder() As String
        ' Get path to the data folder
        Return GetSharedDocFolder & "PridaTia\data\"

    End Function

    Friend Function GetSongDatabasePathAndFilename() As String
        ' Get path and filename for Songs database
        Return GetDataFolder() & GetSongDatabaseFilename()
    End Function
    Function GetSongDatabaseFilename() As String
        ' Get filename for Songs database
        ' If we're using a custom record database name then return that, otherwise use the default
        If InStr(UCase(Command()), "SONG FILE:") > 0 Then
            ' The text after "SONG FILE:" is taken, wherever InStr finds the marker on the command
            ' line. For example, "Song File:
            ' Hymns.mdb" gives "Hymns.mdb".
            GetSongDatabaseFilename = Trim(Command.Substring(InStr(UCase(Command()), "SONG FILE:") + 9))
        Else
            GetSongDatabaseFilename = My.Settings.SongDatabaseFilename
        End If
    End Function
    Private Function MyGetLogFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ZenvoNia Edition\logs\"
    End Function

    Private Function MyGetSharedDocFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & "\"
    End Function
    Private Function MyGetPublicVideosFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonVideos) & "\"
    End Function
    Private Function MyGetPublicMusicFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonMusic) & "\"
    End Function
    Private Function MyGetPublicPicturesFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonPictures) & "\"
    End Function

    ' ReSharper disable once MemberCanBePrivate.Global
    Friend Function GetGraphicsFolder(Optional ByVal ForceNonRelocatedPath As Boolean = False) As String
        ' Get path to the graphics folder
        If My.Settings.GraphicsPath = "Default" Or ForceNonRelocatedPath Then
            GetGraphicsFolder = GetSharedDocFolder & "ZenvoNia Edition\Graphics\"
        Else
            GetGraphicsFolder = My.Settings.GraphicsPath
            If Right(GetGraphicsFolder, 1) <> "\" Then GetGraphicsFolder &= "\"
            If Not FolderExists(GetGraphicsFolder) AndAlso Not AlreadyPromptedForPathNotFound Then
                MsgBox("The PridaTia graphics folder has been relocated to a folder that is currently unavailable. If it is located on a network share then make sure the computer hosting the folder is turned on and connected to the network.", MsgBoxStyle.Information, "Graphics folder not found")
                AlreadyPromptedForPathNotFound = True
            End If
        End If

    End Function

    Friend Function GetCountdownVideoFolder() As String
        ' Get path to the Countdown videos folder
        Return GetGraphicsFolder() & "Countdown videos\"
    End Function

    ''' <summary>
    ''' Get the path to the macro folder
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function GetMacroFolder() As String
        ' Get path to the macros folder
        Return GetDataFolder() & "macros\"
    End Function

    ''' <summary>
    ''' Passed a fully expanded data path filename, strip out the default data path and replace it with a symbol to indicate the new data path.<br/>
    ''' Because this is a user-setting-based path it varies between installed computers.<br/>
    ''' If it is not found to be within the default data path then just returns the original unaltered path.
    ''' </summary>
    ''' <param name="PassedFilename">File name to convert the default data path in</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ConvertFullDefaultDataPathToSymbol(ByVal PassedFilename As String _
                                                 , Optional ByVal UseOldVersionDefaultDataPath As Boolean = False) As String
        If UseOldVersionDefaultDataPath = True Then
            ' Using original data folder
            If Len(PassedFilename) <= Len(GetSharedDocFolder & "PridaTia\data") Then ConvertFullDefaultDataPathToSymbol = PassedFilename : Exit Function
            ' Option Compare Text makes this prefix test case-insensitive. The old folder is
            ' matched without its trailing "\", so the remainder begins with "\". For example,
            ' "<shared docs>PridaTia\data\Songs\a.prj" gives "DefaultDataFolder\Songs\a.prj".
            If Left(PassedFilename, Len(GetSharedDocFolder & "PridaTia\data")) = GetSharedDocFolder & "PridaTia\data" Then
                ConvertFullDefaultDataPathToSymbol = "DefaultDataFolder" & Right(PassedFilename, Len(PassedFilename) - Len(GetSharedDocFolder & "PridaTia\data"))
            Else : ConvertFullDefaultDataPathToSymbol = PassedFilename : End If
        Else
            ' Using current data folder
            If Len(PassedFilename) <= Len(GetDataFolder()) Then ConvertFullDefaultDataPathToSymbol = PassedFilename : Exit Function
            If Left(PassedFilename, Len(GetDataFolder())) = GetDataFolder() Then
                ' GetDataFolder always ends in "\", so the symbol supplies its own separator. For
                ' example, "<data>Songs\a.prj" gives "DefaultDataFolder\Songs\a.prj".
                ConvertFullDefaultDataPathToSymbol = "DefaultDataFolder\" & Right(PassedFilename, Len(PassedFilename) - Len(GetDataFolder()))
            Else : ConvertFullDefaultDataPathToSymbol = PassedFilename : End If
        End If
    End Function

    ''' <summary>
    ''' Converts a full path that is stored in the old default data folder to the full path to the same file in the new default data folder, no matter where it is.
    ''' </summary>
    ''' <param name="PassedFilename"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ConvertOldDefaultDataPathToNew(ByVal PassedFilename As String) As String
        ' Only this exact old folder text is replaced, wherever it occurs in the string. Any other
        ' path comes back unchanged.
        Return Replace(PassedFilename, "C:\Documents and Settings\All Users\Documents\PridaTia\data\", GetDataFolder())
    End Function

    ''' <summary>
    ''' Passed a data path filename with the symbol for the user-dependant default data path, converts to a full path to
    ''' the default data folder that is suitable for the current user of this computer. If it is not found then just returns
    ''' the original, unaltered path.
    ''' </summary>
    ''' <param name="PassedFilename">File name to convert</param>
    ''' <param name="ConvertToOldDataPath">If True returns the folder and filename in the old default data folder (original data path location)</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ConvertSymbolToFullDefaultDataPath(ByVal PassedFilename As String, Optional ByVal ConvertToOldDataPath As Boolean = False) As String
        If ConvertToOldDataPath = True Then
            ' Make old data path
            If Len(PassedFilename) >= Len("DefaultDataFolder\") Then
                If Left(PassedFilename, Len("DefaultDataFolder\")) = "DefaultDataFolder\" Then
                    ' GetOldDataFolder ignores the relocated DataPath setting, so this always
                    ' points under the shared documents folder.
                    ConvertSymbolToFullDefaultDataPath = GetOldDataFolder() & Right(PassedFilename, Len(PassedFilename) - Len("DefaultDataFolder\"))
                Else : ConvertSymbolToFullDefaultDataPath = PassedFilename : End If
            Else : ConvertSymbolToFullDefaultDataPath = PassedFilename : End If
            ' If the result has no path at all then it is a bare filename, so it is taken to be in the old data folder
            If ConvertSymbolToFullDefaultDataPath <> "" And
               ConvertSymbolToFullDefaultDataPath <> "Default" And
               ConvertSymbolToFullDefaultDataPath = NoPath(ConvertSymbolToFullDefaultDataPath) Then
                ConvertSymbolToFullDefaultDataPath = GetOldDataFolder() & ConvertSymbolToFullDefaultDataPath ' Add the old data path onto the front
            End If
        Else
            ' Make new data path
            If Len(PassedFilename) >= Len("DefaultDataFolder\") Then
                If Left(PassedFilename, Len("DefaultDataFolder\")) = "DefaultDataFolder\" Then
                    ConvertSymbolToFullDefaultDataPath = GetDataFolder() & Right(PassedFilename, Len(PassedFilename) - Len("DefaultDataFolder\"))
                Else : ConvertSymbolToFullDefaultDataPath = PassedFilename : End If
            Else : ConvertSymbolToFullDefaultDataPath = PassedFilename : End If
            ' If the result has no path at all then it is a bare filename, so it is taken to be in the data folder
            If ConvertSymbolToFullDefaultDataPath <> "" And
               ConvertSymbolToFullDefaultDataPath <> "Default" And
               ConvertSymbolToFullDefaultDataPath = NoPath(ConvertSymbolToFullDefaultDataPath) Then
                ConvertSymbolToFullDefaultDataPath = GetDataFolder() & ConvertSymbolToFullDefaultDataPath ' Add the new data path onto the front
            End If
        End If

    End Function

    ''' <summary>
    ''' Passed a full template data path filename, strip out the template path and replace it with a symbol to indicate the new data path.<br/>
    ''' Because this is a user-setting-based path it varies between installed computers.<br/>
    ''' If it is not found to be within the default template path then just returns the original unaltered path.
    ''' </summary>
    ''' <param name="PassedFilename">File name to convert the default template path in</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ConvertFullTemplateDataPathToSymbol(ByVal PassedFilename As String _
                                                 , Optional ByVal UseOldVersionDefaultDataPath As Boolean = False) As String
        ' "" and "Default" are not file names, so they are never turned into symbols.
        If PassedFilename = "" Or PassedFilename = "Default" Then ConvertFullTemplateDataPathToSymbol = PassedFilename : Exit Function
        If UseOldVersionDefaultDataPath = True Then
            ' Using original old data folder
            If Len(PassedFilename) <= Len(GetOldDataFolder() & "Display templates\") Then ConvertFullTemplateDataPathToSymbol = PassedFilename : Exit Function
            If Left(PassedFilename, Len(GetOldDataFolder() & "Display templates\")) = GetOldDataFolder() & "Display templates\" Then
                ConvertFullTemplateDataPathToSymbol = "DefaultTemplateFolder\" & Right(PassedFilename, Len(PassedFilename) - Len(GetOldDataFolder() & "Display templates\"))
            Else : ConvertFullTemplateDataPathToSymbol = PassedFilename : End If
        Else
            ' Using current data folder
            If Len(PassedFilename) <= Len(GetDataFolder() & "Display templates\") Then ConvertFullTemplateDataPathToSymbol = PassedFilename : Exit Function
            If Left(PassedFilename, Len(GetDataFolder() & "Display templates\")) = GetDataFolder() & "Display templates\" Then
                ConvertFullTemplateDataPathToSymbol = "DefaultTemplateFolder\" & Right(PassedFilename, Len(PassedFilename) - Len(GetDataFolder() & "Display templates\"))
            Else : ConvertFullTemplateDataPathToSymbol = PassedFilename : End If
        End If
    End Function

    ''' <summary>
    ''' Passed a template data path filename with the symbol for the user-dependant default template path, converts to a full path to
    ''' the default data folder that is suitable for the current user of this computer. If it is not found then just returns
    ''' the original, unaltered path.
    ''' </summary>
    ''' <param name="PassedFilename">File name to convert</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ConvertSymbolToFullTemplateDataPath(ByVal PassedFilename As String) As String
        If Len(PassedFilename) >= Len("DefaultTemplateFolder\") Then
            If Left(PassedFilename, Len("DefaultTemplateFolder\")) = "DefaultTemplateFolder\" Then
                ' For example, "DefaultTemplateFolder\Hymn.tpl" gives "<data>Display
                ' templates\Hymn.tpl".
                ConvertSymbolToFullTemplateDataPath = GetDataFolder() & "Display templates\" & Right(PassedFilename, Len(PassedFilename) - Len("DefaultTemplateFolder\"))
            Else : ConvertSymbolToFullTemplateDataPath = PassedFilename : End If
        Else : ConvertSymbolToFullTemplateDataPath = PassedFilename : End If
        ' If the result has no path at all then it is a bare filename, so it is taken to be in the templates folder
        If ConvertSymbolToFullTemplateDataPath <> "" And
           ConvertSymbolToFullTemplateDataPath <> "Default" And
           ConvertSymbolToFullTemplateDataPath = NoPath(ConvertSymbolToFullTemplateDataPath) Then
            ConvertSymbolToFullTemplateDataPath = GetDataFolder() & "Display templates\" & ConvertSymbolToFullTemplateDataPath
        End If
    End Function
    Function GetTemplateFolder() As String
        ' Get path to the display templates folder
        Return GetDataFolder() & "Display templates\"
    End Function
    ''' <summary>
    ''' Passed a full filename to a graphic image file, convert the default folder path part of it to a symbol which will allow the new system default folder to be substituted for the path on the user's computer when reading the file in.
    ''' </summary>
    ''' <param name="PassedFilename"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ConvertFullDefaultGraphicsPathToSymbol(ByVal PassedFilename As String) As String
        ' Unlike the data folder version, this uses >=, so a path equal to the graphics folder
        ' becomes the bare "DefaultGraphicsFolder\".
        If Len(PassedFilename) >= Len(GetGraphicsFolder()) Then
            If Left(PassedFilename, Len(GetGraphicsFolder())) = GetGraphicsFolder() Then
                Return "DefaultGraphicsFolder\" & Right(PassedFilename, Len(PassedFilename) - Len(GetGraphicsFolder()))
            Else : Return PassedFilename : End If
        Else : Return PassedFilename : End If
    End Function
    ''' <summary>
    ''' Passed a filename with a symbol for the system default graphics folder, converts it to a full path to that folder on the user's computer.
    ''' </summary>
    ''' <param name="PassedFilename"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ConvertSymbolToFullDefaultGraphicsPath(ByVal PassedFilename As String) As String
        If Len(PassedFilename) >= Len("DefaultGraphicsFolder\") Then
            If Left(PassedFilename, Len("DefaultGraphicsFolder\")) = "DefaultGraphicsFolder\" Then
                ConvertSymbolToFullDefaultGraphicsPath = GetGraphicsFolder() & Right(PassedFilename, Len(PassedFilename) - Len("DefaultGraphicsFolder\"))
            Else : ConvertSymbolToFullDefaultGraphicsPath = PassedFilename : End If
        Else : ConvertSymbolToFullDefaultGraphicsPath = PassedFilename : End If
        ' A bare file name is taken to be in the graphics folder, while "" and "Default" stay as
        ' they are.
        If ConvertSymbolToFullDefaultGraphicsPath <> "" And
           ConvertSymbolToFullDefaultGraphicsPath <> "Default" And
           ConvertSymbolToFullDefaultGraphicsPath = NoPath(ConvertSymbolToFullDefaultGraphicsPath) Then
            ConvertSymbolToFullDefaultGraphicsPath = GetGraphicsFolder() & ConvertSymbolToFullDefaultGraphicsPath
        End If
    End Function

    Friend Function ConvertprjFilenameToprjPreviewFilename(ByVal PassedprjFilename As String) As String
        ' Passed the filename of a .prj project file derive the name of the .prjPreview file from it and put that extension on the end
        Return ConvertSymbolToFullDefaultDataPath(PassedprjFilename) & ".ForPreview.bmp"
    End Function
    Friend Function VideoFilenameToPicturePreviewFilename(ByVal PassedPictureFilename As String) As String
        ' "Live" is compared case-insensitively under Option Compare Text. It maps to the single
        ' live preview file, whatever device was used.
        If PassedPictureFilename = "Live" Then Return LiveVideoPreviewPicFilename
        ' Return the path and filename for the image that is to be used as a preview picture for a video.
        Return ConvertSymbolToFullDefaultGraphicsPath(PassedPictureFilename) & ".ForPreview.jpg"
    End Function
    Friend Sub CreateVideoPictureFileForPreview(ByVal PassedVideoFilename As String, ByVal PassedVideoDeviceIndex As Short, Optional ByVal PassedOutputPathAndFilename As String = "", Optional ByVal PassedQualityPerCent As Integer = 90, Optional ByVal PassedVideoPosition As Integer = -1)
        ' Passed a video filename, CreateVideoPictureFileForPreview creates a preview picture of the first frame of the video and saves it to an image
        ' file with the same name but an extension of ".ForPreview.jpg".<br/><br/>
        ' Passed a video name of "LIVE" it will grab a picture from the VideoDeviceIndex and save it to the live video preview picture file.<br/><br/>
        ' outputfilename is the full path and filename of the output jpg file to save the picture to. If this filename
        'is passed then the default .ForPreview.jpg file is left unaltered on the disk
        Dim OutputFileName As String = ""
        Try
            If PassedVideoFilename <> "Live" Then
                With frmMain.AxVideoCapX1ForPictures
                    .SetAudioVolume(0)
                    ' Any file left open in the player by an earlier call is closed before this
                    ' one is opened.
                    .PlayerClose()
                    .PlayerOpen(PassedVideoFilename)
                    .PlayerStart()
                    ' -1 means no seek. A failed seek is ignored, so the frame is grabbed from
                    ' wherever playback is.
                    If PassedVideoPosition <> -1 Then
                        Try
                            .PlayerSetPos(PassedVideoPosition)
                        Catch : End Try
                    End If
                    .SetAudioVolume(0)
                    ' When an output path is passed, the standard .ForPreview.jpg file is left
                    ' untouched.
                    If PassedOutputPathAndFilename = "" Then
                        ' No path and filename has been passed. Therefore calculate the standard default preview picture filename
                        ' (which is used by the thumbnail preview button) and save the picture there
                        OutputFileName = VideoFilenameToPicturePreviewFilename(PassedVideoFilename)
                        .SaveFrameJPG(VideoFilenameToPicturePreviewFilename(PassedVideoFilename), PassedQualityPerCent)
                    Else
                        ' A path and filename has been passed. Therefore save the picture to it
                        OutputFileName = PassedOutputPathAndFilename
                        .SaveFrameJPG(PassedOutputPathAndFilename, PassedQualityPerCent)
                    End If
                    .PlayerClose()
                End With
            Else
                With frmMain.AxVideoCapX1ForPictures
                    Try
                        .SetAudioVolume(0)
                        ' The device index must be set before connecting, because it selects the
                        ' device that Connected opens.
                        .VideoDeviceIndex = PassedVideoDeviceIndex
                        .Connected = True
                        .ConnectionState()
                        ' Lets queued window messages run before the frame is saved.
                        Application.DoEvents()
                        If PassedOutputPathAndFilename = "" Then
                            ' No path and filename has been passed. Therefore calculate the standard default preview picture filename
                            ' (which is used by the thumbnail preview button) and save the picture there
                            OutputFileName = LiveVideoPreviewPicFilename
                            .SaveFrameJPG(LiveVideoPreviewPicFilename, PassedQualityPerCent)
                        Else
                            ' A path and filename has been passed. Therefore save the picture to it
                            OutputFileName = PassedOutputPathAndFilename
                            .SaveFrameJPG(PassedOutputPathAndFilename, PassedQualityPerCent)
                        End If
                        .Connected = False
                        .Preview = False
                    Catch
                        Try : .Connected = False : .Preview = False : Catch : End Try
                        ' If the video capture fails to capture a picture then display the default
                        ' picture instead (which is what is displayed if the capture works but no video signal).
                        If PassedOutputPathAndFilename = "" Then
                            ' No path and filename has been passed. Therefore calculate the standard default preview picture filename
                            ' (which is used by the thumbnail preview button) and save the picture there
                            If Not FileExists(LiveVideoPreviewPicFilename) Then
                                ' The standard picture is copied only when no live preview file
                                ' exists yet, so an earlier successful grab is kept rather than
                                ' overwritten.
                                Try : CopyFile(AppPath() & "LiveVideoPreview.jpg", LiveVideoPreviewPicFilename) : Catch : End Try ' Try to copy a standard black error picture to the live video preview picture filename.
                            End If
                        End If
                    End Try
                End With
            End If
        Catch ex As Exception
            ' Failures with a live device are silent here; the live branch handles its own errors.
            If PassedVideoFilename <> "Live" Then HandleVideoCodecError(ex.Message)
        End Try
        ' This runs after the catch above as well, so for a file the existence of the output
        ' picture is the final test of success. It also runs when the failure happened before
        ' OutputFileName was set. Live grabs never report errors here.
        If PassedVideoFilename <> "Live" Then If Not FileExists(OutputFileName) Then HandleVideoCodecError("Could not create video preview picture.")
    End Sub
    Friend Sub HandleVideoCodecError(ByVal PassedErrorMessage As String, Optional ByVal PassedCallingForm As Form = Nothing)
        ' Somehow in the past few years recent updates have made the system unable to read any videos. Because the standard ZoomPlayer.NET
        ' video codec is used this could be any number of things, including that Microsoft or someone else at a software house has
        ' messed with DirectShow. Whatever the problem, this is how to handle "system unable to read the file" errors.
        Dim f As New frmCustomMessageBox
        With f
            .Initialize("Codec error", PassedErrorMessage)
            ' Without a calling form the dialog is centred on the screen. With one, it is owned by
            ' that form and centred on it. Both are modal.
            If PassedCallingForm Is Nothing Then
                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog()
            Else
                .StartPosition = FormStartPosition.CenterParent
                .ShowDialog(PassedCallingForm)
            End If
        End With
    End Sub
    Friend Function GetDayNameFromString(ByVal PassedDay As String, ByVal PassedMonth As String, ByVal PassedYear As String) As String
        ' Returns the full name of the day for a particular date.
        ' Passed the three parts of a date.. IE: 03, 01, 2008 (Jan 3rd 2008)
        ' returns the name of the day ("Thursday" in this example)
        Dim MyDayOfWeek As DayOfWeek
        ' The invariant culture reads month/day/year, so the month is placed first. Invalid parts
        ' make Date.Parse throw.
        Dim MyDate As Date = Date.Parse(PassedMonth & "/" & PassedDay & "/" & PassedYear, Globalization.CultureInfo.InvariantCulture)
        MyDayOfWeek = MyDate.DayOfWeek
        ' DayOfWeek.ToString always gives the English day name, whatever the user's culture.
        Return MyDayOfWeek.ToString
    End Function
    ''' <summary>
    ''' Passed a picture filename this routine handles all the decisions and traps 
    ''' to load it into the image control invisibly, delete the file when loaded (optionally)
    ''' and returns the Image object. If a problem occurs then returns Nothing.
    ''' </summary>
    ''' <param name="PassedPictureFile">Picture file to load from</param>
    ''' <param name="DeleteWhenLoaded">Optional. Defaults to False: Delete file when loaded and dispose handle so file can be overwritten</param>
    ''' <param name="Width">Optional. Defaults to -1: Width of thumbnail when created</param>
    ''' <param name="Height">Optional. Defaults to -1: Height of thumbnail when created</param>
    ''' <returns>Returns the Image object if successful or Nothing if there is a problem</returns>
    Friend Function LoadImageFromFile(ByVal PassedPictureFile As String _
                                                          , Optional ByVal DeleteWhenLoaded As Boolean = False _
                                                          , Optional ByVal Width As Integer = -1 _
                                                          , Optional ByVal Height As Integer = -1) As Image
        ' Nothing is the result for any failure, so callers must test for it.
        LoadImageFromFile = Nothing
        Try
            ' The file is read whole and closed at once, so DeleteWhenLoaded can remove it straight
            ' afterwards. The image keeps the copy in memory as its stream, and its own format.
            LoadImageFromFile = Image.FromStream(New MemoryStream(IO.File.ReadAllBytes(PassedPictureFile)))
            ' The file is only deleted after a successful load, because a failed load jumps to the
            ' catch block first.
            If DeleteWhenLoaded = True Then FileDelete(PassedPictureFile)  ' Delete image file
        Catch ex As Exception
            ' File names containing "live video" or "livevideo" fail without a message, because a
            ' live preview picture may not exist yet. Nothing is still returned for them.
            If InStr(LCase(PassedPictureFile), "live video") = 0 And
               InStr(LCase(PassedPictureFile), "livevideo") = 0 Then
                DisplayErrorMessage(ex, "Error loading picture: " & NoPath(PassedPictureFile))
            End If
        End Try
    End Function
    ''' <summary>
    ''' Returns True if the screen coordinates passed as LEFT and TOP are within the working
    ''' area of the screens in this system's display. Returns False if the top or the left
    ''' coordinate is not within any screen. This happens if the system
    ''' has multiple screens and the screen where the window was last placed in that arrangement
    ''' is no longer present.
    ''' </summary>
    ''' <param name="PassedLeft">Left screen coordinate to check for on screen display coordinates. This must be adjusted for the width of the screen as
    ''' this system assumes that screen locations are given from the bottom left of the window form and not the top left as elsewhere</param>
    ''' <param name="PassedTop">Top screen coordinate to check for on screen display coordinates</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ScreenCoordinatesOK(ByVal PassedLeft As Long, ByVal PassedTop As Long, ByVal PassedForm As Form) As Boolean
        Dim ThisScreen As Integer
        Dim i As Boolean = False
        Dim j As Boolean = False
        For ThisScreen = 0 To Screen.AllScreens.GetUpperBound(0)
            ' The top and left are tested on separate axes across all screens, so the top may
            ' match one screen and the left another. Right and bottom edges are exclusive.
            If PassedTop < Screen.AllScreens(ThisScreen).WorkingArea.Top + Screen.AllScreens(ThisScreen).WorkingArea.Height And
                     PassedTop >= Screen.AllScreens(ThisScreen).WorkingArea.Top Then i = True
            If PassedLeft < Screen.AllScreens(ThisScreen).WorkingArea.Left + Screen.AllScreens(ThisScreen).WorkingArea.Width And
                     PassedLeft >= Screen.AllScreens(ThisScreen).WorkingArea.Left Then j = True
        Next
        ScreenCoordinatesOK = i And j
    End Function

    Function NumberOfLines(ByVal PassedText As String, Optional ByVal PassedDelimiter As String = "|") As Integer
        ' returns the number of lines that are in text passed to the routine
        ' count the number of lines by counting the number of line delimiters used by this progaram plus one
        ' (because there is no delimiter at the end of the last line.
        ' This function returns 1 if no delimiter is present in the text.
        Return UBound(Split(PassedText, PassedDelimiter, , CompareMethod.Text)) + 1
    End Function

    Function NumericOnly(ByVal PassedString As String) As String
        ' Remove all non-numeric characters from the input string
        NumericOnly = ""
        For Each ch As Char In PassedString
            ' Tested one character at a time, so for example "Ps 23:4" gives "234".
            If IsNumeric(ch) Then NumericOnly += ch
        Next
    End Function

    Function NonNumericOnly(ByVal PassedString As String) As String
        ' Remove all numeric characters from the input string
        NonNumericOnly = ""
        For Each ch As Char In PassedString
            If Not IsNumeric(ch) Then NonNumericOnly += ch
        Next
    End Function

    Public Function GetLine(ByVal LineNumber As Long, ByVal PassedText As String, Optional ByVal PassedDelimiter As String = "|") As String
        ' Get a specific line of a multi-line string made mainly for using "|" to denote a line and crlf to denote
        ' that a crlf is required at that point when transferring to a txtbox.
        ' returns the test of the line number requested. Can be a zerolength string if lineno is beyond the end of the text
        Dim SplitString As String()
        GetLine = ""
        If LineNumber <= 0 Then Exit Function
        SplitString = Split(PassedText, PassedDelimiter, , CompareMethod.Text)
        ' Lines are numbered from 1, so GetLine(2, "a|b|c") gives "b". A line number of 0 or less,
        ' or past the last line, gives "".
        If LineNumber > SplitString.Count Then Exit Function Else Return SplitString(LineNumber - 1)
    End Function

End Module
