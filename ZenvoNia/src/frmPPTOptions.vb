' A dialog that asks how to use a chosen PowerPoint file: import its slides as pictures, or launch
' it in PowerPoint while one projector feed is hidden. On load the form restores the last choices
' from a pipe-delimited setting, and it writes them back every time it closes, including on
' Cancel. The radio-button handlers keep the options consistent. Import disables the feed and
' autostart controls. Launch re-enables them and selects the saved default feed. The choices then
' either become a cue item or are acted on at once.
Option Compare Text
Public Class frmPPTOptions

    'Properties
    Public Property Filename() As String
        Get
            ' Set this before the form is shown, because Add to Cue and Show Now read it.
            Return InternalFilename
        End Get
        Set(ByVal value As String)
            InternalFilename = value
            ' The title label shows only the file name, without its folder.
            lblTitle.Text = NoPath(value)
        End Set
    End Property

    ''' <summary>
    ''' Passed unchanged to AddCueItem as the insert position; it stays -1 unless a caller sets it.
    ''' </summary>
    Public Property CuePosition() As Integer
        Get
            Return InternalCuePosition
        End Get
        Set(ByVal value As Integer)
            InternalCuePosition = value
        End Set
    End Property

    'Member variables
    Private ImportInstructions As String
    Private NormalInstructions As String
    Private InternalFilename As String
    ''' <summary>
    ''' Feed setting read by the launch-option handler.
    ''' </summary>
    Private InternalCuePosition As Integer = -1

    Private Sub frmPPTOptions_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveSelectionsToMySettings()
    End Sub

    ''' <summary>
    ''' Writes four fields, such as "Launch|1|True|False": the mode, the feed number, autostart and
    ''' the 2003 checkbox. If no feed option is checked, the feed field is left out. The string then
    ''' has only three fields, and RestoreSelectionsFromMySettings ignores it.
    ''' </summary>
    Private Sub SaveSelectionsToMySettings()
        'This saves all selections as default selections that will
        'automatically set the form up the same way next time

        Try

            Dim NewSettingsString As String
            'First write import/launch setting
            If optImport.Checked Then
                NewSettingsString = "Import|"
            Else
                NewSettingsString = "Launch|"
            End If
            'Now feed to turn off setting
            If optFeedNone.Checked Then
                NewSettingsString &= "0|"
            ElseIf optFeed1.Checked Then
                NewSettingsString &= "1|"
            ElseIf optFeed2.Checked Then
                NewSettingsString &= "2|"
            ElseIf optFeed3.Checked Then
                NewSettingsString &= "3|"
            ElseIf optFeed4.Checked Then
                NewSettingsString &= "4|"
            ElseIf optFeed5.Checked Then
                NewSettingsString &= "5|"
            End If
            'Add autostart setting
            NewSettingsString &= chkAutoStart.Checked.ToString & "|"
            'Now 2003
            NewSettingsString &= chkUse2003.Checked.ToString

            My.Settings.PPTOptions = NewSettingsString

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error saving selections as new default settings.")
        End Try
    End Sub
    Private Sub RestoreSelectionsFromMySettings()
        'This restores all your previous selections no matter what

        Try
            ' Option Compare Text makes the comparisons below case-insensitive, so "launch" or
            ' "true" also match.
            If My.Settings.PPTOptions <> "" Then
                If My.Settings.PPTOptions.Contains("|") Then
                    Dim SplitSettings() As String = My.Settings.PPTOptions.Split(CChar("|"))
                    ' Any string that doesn't split into exactly four fields is skipped whole,
                    ' which leaves the designer defaults in place.
                    If SplitSettings.Count = 4 Then
                        'Launch or import
                        Select Case SplitSettings(0)
                            ' Checking a radio button here raises its CheckedChanged handler, so
                            ' the instructions text and the enabled state of the feed group update
                            ' as a side effect.
                            Case "Launch"
                                optLaunchWithPPT.Checked = True
                            Case "Import"
                                optImport.Checked = True
                        End Select
                        'Feed to hide
                        Select Case SplitSettings(1)
                            ' The string field is converted to a number for these comparisons. A
                            ' non-numeric field throws, and the Catch below reports it. A value
                            ' outside 0–5 changes nothing.
                            Case 0
                                optFeedNone.Checked = True
                            Case 1
                                optFeed1.Checked = True
                            Case 2
                                optFeed2.Checked = True
                            Case 3
                                optFeed3.Checked = True
                            Case 4
                                optFeed4.Checked = True
                            Case 5
                                optFeed5.Checked = True
                        End Select
                        'Autostart
                        chkAutoStart.Checked = (SplitSettings(2) = "True")
                        'Use 2003
                        chkUse2003.Checked = (SplitSettings(3) = "True")
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error restoring previous selections")
        End Try
    End Sub
    Private Sub frmPPTOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The light edition offers only feed 1, so the higher feed options are hidden and the
        ' launch text names feed 1.
        If LightEdition = True Then
            optFeed2.Visible = False
            optFeed3.Visible = False
            optFeed4.Visible = False
            optFeed5.Visible = False
            NormalInstructions = "'Launch with PowerPoint' launches your slideshow the same way it would outside of PridaTia. Note that you have to hide feed 1 or you won't see the PowerPoint show. To have PridaTia do this for you automatically, just select feed 1 below. It will automatically return to normal when PowerPoint is closed."
        Else
            NormalInstructions = "'Launch with PowerPoint' launches your slideshow the same way it would outside of PridaTia. Note that you have to hide the PridaTia projector feed that the PowerPoint show runs in or it will block the PowerPoint show. To have PridaTia do this for you automatically just select the feed below. It will automatically return to normal when PowerPoint is closed."
        End If
        ' Both instruction texts must be assigned before RestoreSelectionsFromMySettings runs,
        ' because the option handlers it triggers copy one of them into lblInstructions.
        ImportInstructions = "'Import as picture slideshow' creates a picture slideshow of all of the slides in the presentation, and you can then click the pictures to project them. With this feature you gain the ability to show your PowerPoint on multiple feeds, but animations within slides will not work. With the Power Edition you can use 'Cue list auto-run' or Macro record and playback to automatically loop through them."

        'First set colors
        Me.Icon = GetIcon("PowerPoint")
        Me.BackColor = GetLightColor()
        gbLaunchOptions.BackColor = GetLightLightColor()
        gbFeedToTurnOff.BackColor = GetLightLightColor()
        lblTitle.ForeColor = GetDarkDarkColor()

        'Set instructions
        lblInstructions.Text = ImportInstructions

        'Set previous selections
        RestoreSelectionsFromMySettings()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdAddToCue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddToCue.Click
        'This just adds a new cue item
        Dim NewItem As New clsCueItem
        With NewItem
            'Add if not import only
            If optImport.Checked = False Then
                ' Only launch items get -1 here; import items keep the cue item's own autorun
                ' value.
                .AutorunTime = -1
            End If
            'Finish adding general properties
            .ItemData = Filename
            .ItemType = "PowerPoint"
            If chkAutoStart.Checked Then
                ' InPoint 1 records autostart and OutPoint 1 records import mode; other values are
                ' left as the cue item sets them.
                .InPoint = 1
            End If
            If optImport.Checked Then
                .OutPoint = 1
            End If
            .Title = NoPath(Filename)
            If optFeedNone.Checked Then
                ' The feed to hide is stored as text, with "-1" meaning none. Example: feed 3
                ' gives "3".
                .Extra1 = CType(-1, String)
            End If
            If optFeed1.Checked Then
                .Extra1 = CType(1, String)
            End If
            If optFeed2.Checked Then
                .Extra1 = CType(2, String)
            End If
            If optFeed3.Checked Then
                .Extra1 = CType(3, String)
            End If
            If optFeed4.Checked Then
                .Extra1 = CType(4, String)
            End If
            If optFeed5.Checked Then
                .Extra1 = CType(5, String)
            End If
            ' The chosen feed is converted back to a number and remembered as the default that the
            ' launch handler selects next time.
            My.Settings.PPTDefaultFeedToTurnOff = CType(.Extra1, Short)
        End With

        ' Adds the item to whichever cue list is active in the main form, then refreshes that
        ' form's notes for the current item.
        frmMain.CueControllers(frmMain.ActiveCueListIndex).AddCueItem(NewItem, CuePosition)
        frmMain.SetNotesToCurrentCueItem()
        MsgBox("PowerPoint slideshow: " & NoPath(Filename) & " added to cue list.")
        Me.Close()
    End Sub

    Private Sub cmdShowNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowNow.Click
        If optImport.Checked Then
            'Import
            PowerPointImport(Filename, _
                             frmMain.CueControllers(frmMain.ActiveCueListIndex).MyPictureBrowser, _
                             False, _
                             False, _
                             False)
            ' Import never hides a feed, so the shared disable number is reset to -1.
            PowerPointFeedDisableNumber = -1
        Else
            'Launch
            'First set FeedToTurnOff
            If optFeedNone.Checked Then
                PowerPointFeedDisableNumber = -1
            End If
            If optFeed1.Checked Then
                PowerPointFeedDisableNumber = 1
            End If
            If optFeed2.Checked Then
                PowerPointFeedDisableNumber = 2
            End If
            If optFeed3.Checked Then
                PowerPointFeedDisableNumber = 3
            End If
            If optFeed4.Checked Then
                PowerPointFeedDisableNumber = 4
            End If
            If optFeed5.Checked Then
                PowerPointFeedDisableNumber = 5
            End If

            ' Stored before the launch, so the choice becomes the default even if PowerPointLaunch
            ' fails.
            My.Settings.PPTDefaultFeedToTurnOff = PowerPointFeedDisableNumber
            'Now do launch
            PowerPointLaunch(Filename, chkAutoStart.Checked, Me)
        End If
        'Lastly close
        Me.Close()
    End Sub

    ''' <summary>
    ''' The handler doesn't test Checked, so it runs whenever this button's state changes, either
    ''' way. Forcing "None" and disabling the group means import never carries a feed to hide.
    ''' </summary>
    Private Sub optImport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optImport.CheckedChanged

        'When checked it changes controls accordingly
        lblInstructions.Text = ImportInstructions
        chkAutoStart.Enabled = False
        chkUse2003.Enabled = False
        optFeedNone.Checked = True
        gbFeedToTurnOff.Enabled = False
    End Sub

    Private Sub optLaunchWithPPT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLaunchWithPPT.CheckedChanged

        'When checked it changes controls accordingly
        lblInstructions.Text = NormalInstructions
        chkAutoStart.Enabled = True
        chkUse2003.Enabled = True

        ' Example: a saved default of 3 in the light edition is rewritten to 1, because options
        ' 2–5 are hidden there.
        If LightEdition And My.Settings.PPTDefaultFeedToTurnOff > 1 Then
            'If we're in the light edition, then a 1 is the highest feed that's available, so set it to one regardless
            My.Settings.PPTDefaultFeedToTurnOff = CType(1, Short)
        End If
        ' A default of -1 or 0 matches no case, so the current selection stays, for example the
        ' "None" that import set.
        Select Case My.Settings.PPTDefaultFeedToTurnOff
            Case 1
                optFeed1.Checked = True
            Case 2
                optFeed2.Checked = True
            Case 3
                optFeed3.Checked = True
            Case 4
                optFeed4.Checked = True
            Case 5
                optFeed5.Checked = True
        End Select
        gbFeedToTurnOff.Enabled = True
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        ' The tutorial folder path is expected to end with a separator, because the page path is
        ' appended directly.
        Dim FileURL As String = modPublicFunctionsAndSubs.GetTutorialFolder & "Powerpoint\Powerpoint1.html"
        frmTutorial.ShowAndLoadTutorialFromOneURL(FileURL, True)
        ' Shown with the main form as owner only when it isn't already open; an open tutorial
        ' window is reused with the new page.
        If frmTutorial.Visible = False Then
            frmTutorial.Show(frmMain)
        End If
    End Sub

End Class
