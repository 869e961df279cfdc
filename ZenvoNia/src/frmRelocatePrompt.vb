' Runs a four-page wizard that moves the program's data and graphics folders to a shared root
' folder by saving new paths in My.Settings. HelperStep is the page index (0 choose folders, 1
' create or reuse, 2 pick root, 3 confirm), and it is shared by Next, Prev and PerformStep, which
' redraws the page for the current value. cmdSelectFolder_Click checks the chosen root and stores
' it in RootFolderLocation. The final Next then copies the files if asked, saves the settings and
' ends the process. Option Compare Text makes every = and <> string test here case-insensitive.
Option Compare Text

Public Class frmRelocatePrompt

    ''' <summary>
    ''' Read by SelectedPathOK; a value of "Data" switches which current folder a candidate path
    ''' must avoid.
    ''' </summary>
    Private Mode As String = ""
    ''' <summary>
    ''' Wizard page index from 0 to 3; Next raises it, Prev lowers it, and PerformStep reads it.
    ''' </summary>
    Private HelperStep As Integer = 0
    Private DataFolderLocation As String = ""
    Private GraphicsFolderLocation As String = ""
    ''' <summary>
    ''' Parent folder that gets "\data\" and "\graphics\" appended. It is cleared on page 1 and on
    ''' any failed check, and an empty value keeps Next disabled on page 2.
    ''' </summary>
    Private RootFolderLocation As String = ""
    ''' <summary>
    ''' A single dialog kept for the form's lifetime, so each call to SelectFolderLocation reuses
    ''' it.
    ''' </summary>
    Private FB As New FolderBrowserDialog
    ''' <summary>
    ''' Dialog caption for the folder browser, set by PerformStep on pages 2 and 3 and passed to
    ''' SelectFolderLocation.
    ''' </summary>
    Private Prompt As String = ""

    Private Sub frmRelocatePrompt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.BackColor = GetLightColor()

        ' Puts the confirmation box where the instructions label sits, so on page 3 it covers the
        ' instructions.
        gbFinalize.Top = lblInstructions.Top
        gbFinalize.Left = lblInstructions.Left

        ' Only the form's direct children are checked, so a group box nested inside another
        ' container keeps its colour.
        For Each MyControl As Control In Me.Controls
            If TypeName(MyControl) = "GroupBox" Then MyControl.BackColor = GetLightLightColor()
        Next

        ' All three page boxes are stacked at (23,175), so whichever one is brought to the front
        ' is the visible page; gbRelocate starts in front because HelperStep starts at 0.
        gbRelocate.BringToFront()
        gbRelocate.Top = 175
        gbRelocate.Left = 23
        gbCreateFolders.Top = 175
        gbCreateFolders.Left = 23
        gbSelectFolder.Top = 175
        gbSelectFolder.Left = 23

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' On pages 0 to 2 this advances the page. On page 3 it carries out the relocation: data first,
    ''' then graphics, and graphics is skipped if data already failed.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

        ' Any Next click leaves at least page 1, so Prev can always be offered afterwards.
        cmdPrev.Visible = True

        Dim DataSucceeded As Boolean = False
        Dim GraphicsSucceeded As Boolean = False

        If HelperStep = 3 Then
            Dim ErrorMessage As String = ""
            Dim ErrorTitle As String = ""

            ' Both "Both" and "Data" relocate the data folder.
            If optRelocateBoth.Checked = True Or optRelocateData.Checked = True Then
                Try
                    ' When reusing existing folders no copying happens, yet DataSucceeded is still
                    ' set, so only the saved path changes.
                    If optCreateAndCopy.Checked = True Then

                        Dim Progress As New frmProgress
                        Progress.cmdCancel.Visible = False
                        Progress.Initialize("Copying data files, please standby", "Copying data files...", False, 0, Me)
                        Progress.Show(Me)
                        Progress.Refresh()

                        Try
                            Me.Cursor = Cursors.WaitCursor
                            Me.Refresh()
                            ' Copies the current data folder into root\data\ with overwrite on;
                            ' the user already agreed to overwrite when the root was chosen.
                            My.Computer.FileSystem.CopyDirectory(GetDataFolder(False), RootFolderLocation & "\data\", True)
                        Finally
                            Me.Cursor = Cursors.Default
                            Progress.Dispose()
                        End Try

                    End If
                    DataSucceeded = True
                Catch ex As Exception
                    ErrorMessage = ex.Message
                    ErrorTitle = "Error relocating data folder"
                End Try

            End If

            ' The ErrorMessage test stops graphics work after a data failure, so settings are
            ' never half-saved from a failed run.
            If (optRelocateBoth.Checked = True Or optRelocateGraphics.Checked = True) And ErrorMessage = "" Then
                Try
                    If optCreateAndCopy.Checked = True Then

                        ' The folder may already exist from the root selection step; creating it
                        ' again does not raise an error in My.Computer.FileSystem.
                        My.Computer.FileSystem.CreateDirectory(RootFolderLocation & "\graphics\")

                        Dim Progress As New frmProgress

                        Progress.cmdCancel.Visible = False
                        Progress.Initialize("Copying graphics files, please standby", "Copying graphics files...", False, 0, Me)
                        Progress.Show(Me)
                        Progress.Refresh()

                        Try
                            Me.Cursor = Cursors.WaitCursor
                            Me.Refresh()
                            My.Computer.FileSystem.CopyDirectory(GetGraphicsFolder(False), RootFolderLocation & "\graphics\", True)
                        Finally
                            Me.Cursor = Cursors.Default
                            Progress.Dispose()
                        End Try

                    End If
                    GraphicsSucceeded = True
                Catch ex As Exception
                    ErrorMessage = ex.Message
                    ErrorTitle = "Error relocating graphics folder"
                End Try

            End If

            ' Reached with no error only when every requested part succeeded, so each settings
            ' path is written only for the part that ran.
            If ErrorMessage = "" Then

                ' Stored paths end with a backslash, for example root D:\Share gives
                ' D:\Share\data\.
                If DataSucceeded = True Then My.Settings.DataPath = RootFolderLocation & "\data\"
                If GraphicsSucceeded = True Then My.Settings.GraphicsPath = RootFolderLocation & "\graphics\"
                My.Settings.Save()

                ' End stops the process at once without the usual form closing, so the new paths
                ' are first read on the next start.
                MsgBox("PridaTia will now close so the changes can take effect. You can restart PridaTia again immediately after closing.", MsgBoxStyle.OkOnly, "PridaTia needs to be restarted")
                End

            Else
                MsgBox(ErrorMessage, MsgBoxStyle.Exclamation, ErrorTitle)
            End If


        Else
            ' Steps 0 to 2 just advance; page 3's work happens only in the branch above.
            HelperStep += 1

            PerformStep()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds texts, button state and the front page box for HelperStep between a fade out and a
    ''' fade in. It has no case for values outside 0 to 3.
    ''' </summary>
    Private Sub PerformStep()
        FadeFormOut(Me, 1, True)

        Dim Action As String = ""

        Select Case HelperStep
            Case 0
                Me.Text = "Select the PridaTia folders that you want to share."
                lblInstructions.Text = "Relocating the data and graphics folders allows you to share data and background graphics between multiple computers over a network, internet, external hard drive or memory stick. It is highly recommended that you read the 'Relocating the data and graphics folders' help topic before proceeding. Click the 'Help' button for help, or make your selection and click 'Next' to continue."
                gbRelocate.BringToFront()
                cmdNext.Text = "Next"

                ' Next stays off on page 0 until one relocation choice is checked.
                cmdNext.Enabled = optRelocateBoth.Checked Or optRelocateData.Checked Or optRelocateGraphics.Checked

            Case 1

                ' If more than one option were checked, the last matching block would set the
                ' title and Action text.
                If optRelocateBoth.Checked = True Then
                    Me.Text = "Create new data and graphics folders and copy files?"
                    Action = "new data and graphics folders and copy the current PridaTia data and graphics folder contents to the new location. Otherwise select 'Do not create folder and copy files'."
                End If

                If optRelocateData.Checked = True Then
                    Me.Text = "Create new data folder and copy files?"
                    Action = "a new data folder and copy the current PridaTia data folder contents to the new location. Otherwise select 'Do not create folder and copy files'."
                End If

                If optRelocateGraphics.Checked = True Then
                    Me.Text = "Create new graphics folder and copy files?"
                    Action = "a new graphics folder and copy the current PridaTia graphics folder contents to the new location. Otherwise select 'Do not create folder and copy files'."
                End If

                lblInstructions.Text = "If this is the first computer to use the shared location select 'Create folder(s) and copy files' to create " & Action
                gbCreateFolders.BringToFront()
                ' Returning to page 1 discards any root chosen earlier, because the create or
                ' reuse choice decides how that root is checked.
                RootFolderLocation = ""
                lblFolderLocation.Text = "Selected location: "

                cmdNext.Text = "Next"

                ' The CheckedChanged handlers below also enable Next once either choice is made.
                cmdNext.Enabled = optCreateAndCopy.Checked Or OptDontCreateAndCopy.Checked

            Case 2

                cmdNext.Text = "Next"
                ' Coming back from page 3 keeps the root already checked, so Next is available
                ' again straight away.
                cmdNext.Enabled = Not (RootFolderLocation = "")

                gbSelectFolder.BringToFront()

                ' The Prompt set here becomes the folder dialog's description in
                ' cmdSelectFolder_Click.
                If optRelocateBoth.Checked = True Then
                    Prompt = "Select new location for the DATA and GRAPHICS folders."
                    Me.Text = "Select new location for the DATA and GRAPHICS folders."

                    If optCreateAndCopy.Checked = True Then
                        lblInstructions.Text = "Select the location where the new DATA and GRAPHICS folders will be created. If you're using online cloud storage like DropBox or SkyDrive, a network share, or removable storage, browse to the cloud storage, network share, or removable storage folder now. You might also want to create a 'PridaTia' folder at the desired location first. Do not select a folder that already has a 'data' folder or a 'graphics' folder."
                    Else
                        lblInstructions.Text = "Select the location where the new DATA and GRAPHICS folders are located. If you created a 'PridaTia' folder for the shared location, select it. Do not select the data or graphics folder itself, - select the folder that the data and graphics folders are located in."
                    End If

                End If

                If optRelocateData.Checked = True Then
                    Prompt = "Select new location for the DATA folder."
                    Me.Text = "Select new location for the DATA folder."
                    If optCreateAndCopy.Checked = True Then
                        lblInstructions.Text = "Select the location where the new DATA folder will be created. If you're using online cloud storage like DropBox or SkyDrive, a network share, or removable storage, browse to the cloud storage, network share, or removable storage folder now. You might also want to create a 'PridaTia' folder at the desired location first. Do not select a folder that already has a 'data' folder or a 'graphics' folder."
                    Else
                        lblInstructions.Text = "Select the location where the new DATA folder is located. If you created a 'PridaTia' folder for the shared location, select it. Do not select the data folder itself, - select the folder that the data folder is located in."
                    End If
                End If

                If optRelocateGraphics.Checked = True Then
                    Prompt = "Select new location for the GRAPHICS folder."
                    Me.Text = "Select new location for the GRAPHICS folder."
                    If optCreateAndCopy.Checked = True Then
                        lblInstructions.Text = "Select the location where the new GRAPHICS folder will be created. If you're using online cloud storage like DropBox or SkyDrive, a network share, or removable storage, browse to the cloud storage, network share, or removable storage folder now. You might also want to create a 'PridaTia' folder at the desired location first. Do not select a folder that already has a 'data' folder or a 'graphics' folder."
                    Else
                        lblInstructions.Text = "Select the location where the new GRAPHICS folder is located. If you created a 'PridaTia' folder for the shared location, select it. Do not select the graphics folder itself, - select the folder that the graphics folder is located in."
                    End If
                End If

            Case 3

                ' Made visible here and hidden again by Prev.
                gbFinalize.Visible = True

                Prompt = "Confirm selections."
                Me.Text = "Confirm selections"

                ' Shows the root only; the data and graphics subfolders are added when the
                ' settings are saved.
                lblReloactedTo.Text = RootFolderLocation
                If optCreateAndCopy.Checked Then
                    lblCreateAndCopy.Text = "New folders created and files copied? YES"
                Else
                    lblCreateAndCopy.Text = "New folders created and files copied? NO"
                End If
                If optRelocateBoth.Checked = True Then
                    lblFoldersToRelocate.Text = "DATA and GRAPHICS"
                End If
                If optRelocateData.Checked = True Then
                    lblFoldersToRelocate.Text = "DATA"
                End If
                If optRelocateGraphics.Checked = True Then
                    lblFoldersToRelocate.Text = "GRAPHICS"
                End If
                gbFinalize.BringToFront()
                cmdNext.Text = "Proceed"

        End Select

        ' Undoes the fade started at the top once the new page is set up.
        FadeFormIn(Me, 1, Nothing)

    End Sub

    ''' <summary>
    ''' Returns the dialog's SelectedPath whatever button closed it, and the caller treats an empty
    ''' result as a cancel.
    ''' </summary>
    Private Function SelectFolderLocation(ByVal PassedPrompt As String, ByVal PassedShowNewFolderButton As Boolean) As String
        With FB
            .Description = PassedPrompt
            .RootFolder = DesktopFolderNumber
            ' The New Folder button is offered only when the folders are to be created.
            .ShowNewFolderButton = PassedShowNewFolderButton
            .ShowDialog(Me)

            SelectFolderLocation = .SelectedPath

        End With

    End Function

    ''' <summary>
    ''' Opens the help topic on sharing, and shows the help window only if it is not already
    ''' visible.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        frmHelp.GototHelpPage("NetworkSharing.html")
        If frmHelp.Visible = False Then frmHelp.Show(Me)
    End Sub

    ''' <summary>
    ''' Rejects any path under Program Files, and any path containing the other current folder,
    ''' picked by Mode.
    ''' </summary>
    Private Function SelectedPathOK(ByVal PassedPath As String) As Boolean
        ' ToUpper is needed because String.Contains is ordinal and ignores Option Compare Text;
        ' "c:\program files\x" is rejected just like "C:\Program Files\x".
        If PassedPath.ToUpper.Contains("PROGRAM FILES") Then Return False

        ' Unlike the test above, this Contains is case-sensitive; if the data folder were
        ' C:\App\data\, then C:\App\data\Shared would be rejected when Mode is not "Data".
        If Not Mode = "Data" And PassedPath.Contains(GetDataFolder(False)) Then Return False
        If Mode = "Data" And PassedPath.Contains(GetGraphicsFolder(False)) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Maps the option buttons to "Both", "Data" or "Graphics"; any state without Both or Data
    ''' counts as "Graphics".
    ''' </summary>
    Private Function GetDataOrGraphicsOrBoth() As String
        If optRelocateBoth.Checked = True Then
            Return "Both"
        Else
            If optRelocateData.Checked = True Then
                Return "Data"
            Else
                Return "Graphics"
            End If
        End If
    End Function

    Private Function GetCreateFoldersAndCopy() As Boolean
        Return optCreateAndCopy.Checked
    End Function

    ''' <summary>
    ''' The visibility is computed before the decrement. From page 1 the test 1 &gt; 1 is false, so
    ''' Prev hides on page 0; from page 2 it stays shown on page 1.
    ''' </summary>
    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        gbFinalize.Visible = False
        cmdPrev.Visible = HelperStep > 1
        HelperStep -= 1
        PerformStep()
    End Sub

    ''' <summary>
    ''' These handlers enable Next whether the option was checked or unchecked.
    ''' </summary>
    Private Sub optCreateAndCopy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCreateAndCopy.CheckedChanged
        cmdNext.Enabled = True
    End Sub

    Private Sub OptDontCreateAndCopy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptDontCreateAndCopy.CheckedChanged
        cmdNext.Enabled = True
    End Sub

    Private Sub optRelocateBoth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRelocateBoth.CheckedChanged
        cmdNext.Enabled = True
    End Sub

    Private Sub optRelocateData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRelocateData.CheckedChanged
        cmdNext.Enabled = True
    End Sub

    Private Sub optRelocateGraphics_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRelocateGraphics.CheckedChanged
        cmdNext.Enabled = True
    End Sub

    ''' <summary>
    ''' Checks the chosen root against the create or reuse choice. On success it stores the root and
    ''' enables Next; on any problem it clears the root.
    ''' </summary>
    Private Sub cmdSelectFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectFolder.Click
        Dim Problem As Boolean = False
        ' The New Folder button appears only when creating folders.
        RootFolderLocation = SelectFolderLocation(Prompt, optCreateAndCopy.Checked)


        ' An empty path closes the whole wizard through Cancel, not just the dialog.
        If RootFolderLocation = "" Then
            'Folder selection cancelled
            cmdCancel.PerformClick()
        Else
            ' In create mode, missing subfolders are made now, and existing ones need the user's
            ' consent to overwrite during the later copy.
            If optCreateAndCopy.Checked = True Then

                If optRelocateBoth.Checked = True Or optRelocateData.Checked = True Then
                    ' Answering No marks a problem; answering Yes keeps the folder for the later
                    ' copy with overwrite.
                    If FolderExists(RootFolderLocation & "\data\") = True Then
                        If MsgBox("The folder you selected already has a 'data' folder. If there are any files in it with the same name they will be over-written with the files being copied (including your song database file). Are you sure you want to do this? Click 'Yes' to over-write the files or 'No to cancel.", MsgBoxStyle.YesNo, "'Data' folder already exists!") = MsgBoxResult.No Then Problem = True
                    Else
                        ' A failure here, such as a read-only location, rejects the root instead
                        ' of failing later during the copy.
                        Try
                            My.Computer.FileSystem.CreateDirectory(RootFolderLocation & "\data")
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error creating data folder")
                            Problem = True
                        End Try

                    End If
                End If


                If optRelocateBoth.Checked = True Or optRelocateGraphics.Checked = True Then
                    If FolderExists(RootFolderLocation & "\graphics\") = True Then
                        If MsgBox("The folder you selected already has a 'graphics' folder. If there are any files in it with the same name they will be over-written with the files being copied. Are you sure you want to do this? Click 'Yes' to over-write the files or 'No to cancel.", MsgBoxStyle.YesNo, "'Graphics' folder already exists!") = MsgBoxResult.No Then Problem = True
                    Else
                        Try
                            My.Computer.FileSystem.CreateDirectory(RootFolderLocation & "\graphics")
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error creating graphics folder")
                            Problem = True
                        End Try

                    End If
                End If
            Else
                ' folders not being created and copied, - check to see if the ones being relocated exist
                If optRelocateGraphics.Checked = True Then
                    ' a graphics-only relocation leaves the data folder where it is
                ElseIf FolderExists(RootFolderLocation & "\data\") = True Then
                    'Check for important sub-folders
                    If (FolderExists(RootFolderLocation & "\data\Bible versions") = False) Or (FolderExists(RootFolderLocation & "\data\Display Templates") = False) Then
                        ' A data folder without both the "Bible versions" and "Display Templates"
                        ' subfolders is treated as incomplete.
                        MsgBox("The location you selected has a data folder but is missing some other files or folders. If this is a cloud-storage from DropBox, Skydrive, or some other cloud service it might need more time to sync.", MsgBoxStyle.Exclamation, "Some files or folders missing in data folder")
                        Problem = True
                    End If
                Else
                    ' Reuse mode needs an existing data folder for Both and Data relocations.
                    MsgBox("The location you selected does not have a data folder. If you've already performed this operation on another computer and selected 'Create and copy', there should be a data folder present.", MsgBoxStyle.Exclamation, "'Data' folder not found")
                    Problem = True
                End If

                ' optRelocateData being False means Both or Graphics, so those choices need an
                ' existing graphics folder.
                If optRelocateData.Checked = False And FolderExists(RootFolderLocation & "\graphics\") = False Then
                    MsgBox("The location you selected does not have a graphics folder. If you've already performed this operation on another computer and selected 'Create and copy', there should be a graphics folder present.", MsgBoxStyle.Exclamation, "'Graphics' folder not found")
                    Problem = True
                End If

            End If

            ' A rejected root is cleared so the label and the saved path never show an unchecked
            ' location.
            If Problem Then
                RootFolderLocation = ""
                lblFolderLocation.Text = "Selected location: "
            Else
                cmdNext.Enabled = True
                lblFolderLocation.Text = "Selected location: " & RootFolderLocation
            End If


        End If
    End Sub

End Class
