' A four-step wizard that collects a file to launch, a window mode, an optional feed and a title,
' then either saves that launch configuration or launches it at once. StepIndex chooses which
' group box SetupForStep shows. Next and Back fade the form out, move StepIndex, rebuild the page
' and fade it back in. Input handlers set Dirty, which Cancel checks before discarding work.
' ProcessFromSelections turns the current controls into a clsProcess, which both Save and Launch
' now use.
Option Compare Text
Option Explicit On
Public Class frmOtherCreate
    ''' <summary>
    ''' Current wizard page: 0 filename, 1 window mode, 2 feed, 3 title and save. Page 2 is passed
    ''' over when there is no feed to choose.
    ''' </summary>
    Private StepIndex As Integer = 0
    ''' <summary>
    ''' True once any input has changed since the form loaded or was last saved. While it is true,
    ''' Cancel and Done/Close ask before closing.
    ''' </summary>
    Private Dirty As Boolean = False

    ''' <summary>
    ''' Each option group writes its property only when one of its buttons is checked. If none is
    ''' checked, RunWindowMode or Feed keeps whatever value a new clsProcess starts with.
    ''' </summary>
    Private Function ProcessFromSelections() As clsProcess
        ProcessFromSelections = New clsProcess
        With ProcessFromSelections
            .Title = txtTitle.Text
            .FileName = txtFilename.Text

            If optLaunchMaximized.Checked Then
                .RunWindowMode = clsProcess.WindowMode.Maximized
            End If
            If optLaunchWindowedWithBorders.Checked Then
                .RunWindowMode = clsProcess.WindowMode.WindowedWithBorder
            End If
            If optLaunchWindowedWithoutBorders.Checked Then
                .RunWindowMode = clsProcess.WindowMode.WindowedNoBorder
            End If

            If optFeed1.Checked Then
                .Feed = "Feed 1"
            End If
            If optFeed2.Checked Then
                .Feed = "Feed 2"
            End If
            If optFeed3.Checked Then
                .Feed = "Feed 3"
            End If
            If optFeed4.Checked Then
                .Feed = "Feed 4"
            End If
            If optFeed5.Checked Then
                .Feed = "Feed 5"
            End If
            If optNoFeed.Checked Then
                .Feed = "None"
            End If

            ' The checkbox value is copied straight across, whatever page the wizard is on.
            .IsBackground = chkAutoOnOff.Checked
        End With
    End Function

    Private Sub frmOtherCreate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightLightColor()
        Me.Icon = GetIcon("Other")

        lblFilename.BackColor = GetMediumColor()

        gbFilename.BackColor = GetLightLightColor()
        gbTitleLaunchSave.BackColor = GetLightLightColor()
        gbWindowOptions.BackColor = GetLightLightColor()

        ' This is the same step-0 text that SetupForStep sets, so both need editing together.
        lblInstructions.Text = "First you need to select what application or document you want to launch. locate the application's executable (.exe) file, or document file, then drag and drop it below or click the browse button to browse for it. Then click 'Next'."
        ' Cleared last, after all the setup above, so that a fresh form closes without a discard
        ' prompt.
        Dirty = False
    End Sub

    ''' <summary>
    ''' On the last page the button reads Done/Close and goes through cmdCancel, so the Dirty prompt
    ''' still applies. The fade-out comes before the step change so the page rebuild is not seen.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If StepIndex < 3 Then
            Call FadeFormOut(Me, 3, True)
            StepIndex += 1
            SetupForStep("Forward")
            Call FadeFormIn(Me, 3, Nothing)
        Else
            cmdCancel.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' ForwardOrBackward matters only at page 2. When no feed choice applies, StepIndex moves one
    ''' further in the same direction and that page is built here. Example: Next from 1 gives 2,
    ''' then 3, and the title page is shown; Back from 3 gives 2, then 1, and the window page is
    ''' shown.
    ''' </summary>
    Private Sub SetupForStep(ByVal ForwardOrBackward As String)

        cmdNext.Text = "Next"
        SetAllGroupboxesInvisible()
        Select Case StepIndex
            Case 0 ' enter "filename"
                lblInstructions.Text = "First you need to select what application or document you want to launch. locate the application's executable (.exe) file, or document file, then drag and drop it below or click the browse button to browse for it. Then click 'Next'."
                gbFilename.Visible = True
                cmdBack.Enabled = False
                ' Entering page 0 with an empty filename keeps Next disabled until text arrives.
                cmdNext.Enabled = If(txtFilename.Text = "", False, True)
            Case 1 ' choose window settings
                lblInstructions.Text = "Select how you would like the application or document's window to appear on the projector, then click 'Next'."
                gbWindowOptions.Visible = True
                cmdBack.Enabled = True
                ' Next is enabled only if one of the three window modes is already chosen.
                cmdNext.Enabled = optLaunchMaximized.Checked Or optLaunchWindowedWithBorders.Checked Or optLaunchWindowedWithoutBorders.Checked
            Case 2 ' choose screen to launch on
                ' The feed page appears only outside PreviewEverythingMode and only when
                ' frmMain.FeedList holds more than one feed.
                If Not PreviewEverythingMode And frmMain.FeedList.Count > 1 Then
                    lblInstructions.Text = "Select the projector/feed you want to show this application or document on, or select 'Do not move to any feed'. When you are done click 'Next'."
                    gbSelectFeed.Visible = True
                    cmdNext.Enabled = optFeed1.Checked Or optFeed2.Checked Or optFeed3.Checked Or optFeed4.Checked Or optFeed5.Checked Or optNoFeed.Checked
                Else
                    ' These skip branches copy the page 3 and page 1 setup below and above, so
                    ' changes to those pages must be made in both places.
                    If ForwardOrBackward = "Forward" Then
                        StepIndex += 1
                        lblInstructions.Text = "Now you can enter a title and click save to save this launch configuration for future use, or just click 'Launch now'."
                        gbTitleLaunchSave.Visible = True
                        cmdNext.Text = "Done/Close"
                        cmdNext.Enabled = If(txtTitle.Text = "", False, True)
                    Else
                        StepIndex -= 1
                        lblInstructions.Text = "Select how you would like the application or document's window to appear on the projector, then click 'Next'."
                        gbWindowOptions.Visible = True
                        cmdNext.Enabled = optLaunchMaximized.Checked Or optLaunchWindowedWithBorders.Checked Or optLaunchWindowedWithoutBorders.Checked
                    End If

                End If
                ' Back stays enabled on every page-2 path, including both skip branches.
                cmdBack.Enabled = True

            Case 3 ' enter title and save
                lblInstructions.Text = "Now you can enter a title and click save to save this launch configuration for future use, or just click 'Launch now'."
                gbTitleLaunchSave.Visible = True
                cmdNext.Text = "Done/Close"
                cmdBack.Enabled = True
                cmdNext.Enabled = If(txtTitle.Text = "", False, True)
        End Select

    End Sub

    ''' <summary>
    ''' The form is closed only when nothing has changed or the operator confirms; answering No
    ''' leaves it open.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Answering No leaves Dirty true, so the check below skips Close.
        If Dirty Then
            If MsgBox("Are you sure you want to exit and discard the selections you've made so far?", MsgBoxStyle.YesNo, "Confirm cancel") = MsgBoxResult.Yes Then
                Dirty = False
            End If
        End If

        If Not Dirty Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Any edit enables Next, even one that empties the box. The empty check in SetupForStep runs
    ''' only when page 0 is entered.
    ''' </summary>
    Private Sub txtFilename_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilename.TextChanged
        Dirty = True
        cmdNext.Enabled = True
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being cleared as well as the one being set. Both mark
    ''' Dirty and enable Next.
    ''' </summary>
    Private Sub optFeed1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFeed1.CheckedChanged
        Dirty = True
        cmdNext.Enabled = True
    End Sub

    Private Sub optFeed2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFeed2.CheckedChanged
        Dirty = True
        cmdNext.Enabled = True
    End Sub

    Private Sub optFeed3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFeed3.CheckedChanged
        Dirty = True
        cmdNext.Enabled = True

    End Sub

    Private Sub optFeed4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFeed4.CheckedChanged
        Dirty = True
        cmdNext.Enabled = True

    End Sub

    Private Sub optFeed5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFeed5.CheckedChanged
        Dirty = True
        cmdNext.Enabled = True

    End Sub

    Private Sub txtTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged
        ' Any '*' or '|' that is typed or pasted is stripped before the title is judged empty or
        ' not.
        txtTitle.Text = Replace(txtTitle.Text, "*", "")
        txtTitle.Text = Replace(txtTitle.Text, "|", "")
        Dirty = True
        ' Save, Launch now and Done/Close all need a non-empty title after stripping.
        cmdSave.Enabled = If(txtTitle.Text = "", False, True)
        cmdLaunchNow.Enabled = If(txtTitle.Text = "", False, True)
        cmdNext.Enabled = If(txtTitle.Text = "", False, True)
    End Sub

    ''' <summary>
    ''' Next's text and state are reset here, then SetupForStep overwrites them for the target page.
    ''' Back is disabled on page 0, so StepIndex does not drop below zero through this handler.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        cmdNext.Text = "Next"
        cmdNext.Enabled = True
        Call FadeFormOut(Me, 3, True)
        StepIndex -= 1
        SetupForStep("Backward")
        Call FadeFormIn(Me, 3, Nothing)
    End Sub

    Private Sub SetAllGroupboxesInvisible()
        gbFilename.Visible = False
        gbSelectFeed.Visible = False
        gbTitleLaunchSave.Visible = False
        gbWindowOptions.Visible = False
    End Sub

    ''' <summary>
    ''' Save refuses a title that already appears in frmMain.lstOtherConfigured and leaves the form
    ''' open so another title can be entered.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim TitleFound As Boolean = False

        Dim d As Object
        For Each d In frmMain.lstOtherConfigured.Items
            ' Because of Option Compare Text, this comparison ignores case, so "Slides" counts as
            ' a match for "slides".
            If d = txtTitle.Text Then
                TitleFound = True
            End If
        Next

        If TitleFound Then
            MsgBox("A saved launch-other item with that title already exists. Please enter a different title and try again.", MsgBoxStyle.Information, "Title must be unique")
        Else
            ' Reads the saved list, appends the new entry and writes the list back. frmMain's list
            ' is then rebuilt from the saved titles in stored order, so it matches the settings.
            Dim cs As List(Of clsProcess) = ProcessListFromMySettings(False)

            cs.Add(ProcessFromSelections())
            SaveProcessListToMySettings(cs)

            frmMain.lstOtherConfigured.Items.Clear()
            For Each c As clsProcess In cs
                frmMain.lstOtherConfigured.Items.Add(c.Title)
            Next
            cs.Clear()
            cs = Nothing
            ' Dirty is cleared after a successful save so that closing does not prompt, but the
            ' form stays open.
            Dirty = False
        End If
    End Sub

    ''' <summary>
    ''' Launching neither saves nor clears Dirty, so closing afterwards still asks for confirmation.
    ''' </summary>
    Private Sub cmdLaunchNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLaunchNow.Click
        frmMain.LaunchOther(ProcessFromSelections())
    End Sub

    Private Sub cmdFilename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFilename.Click
        ' A path is taken only if FileExists accepts it. Any other result leaves the current
        ' filename as it is.
        Dim f As String = InputFileSingle("Select application executable (.exe) file or document to launch", GetDesktopFolder, "", True, "All file types|*.*", "Open", "")
        If FileExists(f) Then
            txtFilename.Text = f
        End If
    End Sub

    Private Sub lblFilename_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lblFilename.DragDrop
        ' A single dropped path goes into txtFilename, and its TextChanged handler then marks
        ' Dirty and enables Next. Several dropped paths are refused with a message.
        Dim f() As String = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
        If f IsNot Nothing AndAlso f(0) <> "" AndAlso f.Count > 0 Then
            If f.Count = 1 Then
                txtFilename.Text = f(0)
            Else
                MsgBox("You dragged and dropped multiple files but you can only launch one at a time. Select just the one you want to launch and try again.", MsgBoxStyle.Information, "Can't launch multiple files at once")
            End If
        End If
    End Sub

    Private Sub lblFilename_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lblFilename.DragEnter
        ' Only file drops are accepted. Other data gets DragDropEffects.None and shows the no-drop
        ' cursor.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' The three window-mode options behave like the feed options: they mark Dirty and enable Next.
    ''' </summary>
    Private Sub optLaunchMaximized_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLaunchMaximized.CheckedChanged
        Dirty = True
        cmdNext.Enabled = True
    End Sub

    Private Sub optLaunchWindowedWithBorders_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLaunchWindowedWithBorders.CheckedChanged
        Dirty = True
        cmdNext.Enabled = True
    End Sub

    Private Sub optLaunchWindowedWithoutBorders_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLaunchWindowedWithoutBorders.CheckedChanged
        Dirty = True
        cmdNext.Enabled = True
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        ' The help page is chosen before showing the window, and the form is shown owned by this
        ' one only when it is hidden.
        frmHelp.GototHelpPage("LaunchOther.html")
        If Not frmHelp.Visible Then frmHelp.Show(Me)
    End Sub

    Private Sub optNoFeed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNoFeed.CheckedChanged
        Dirty = True
        cmdNext.Enabled = True
    End Sub

    ''' <summary>
    ''' Only Dirty is set here. No page's Next test reads this checkbox.
    ''' </summary>
    Private Sub chkAutoOnOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoOnOff.CheckedChanged
        Dirty = True

    End Sub
End Class
