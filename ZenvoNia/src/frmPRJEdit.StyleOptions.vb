' Handles the style controls of the projector display template editor. Almost every colour, font,
' spacing, alignment, shadow, outline, frame, gradient, region and background handler ends with
' the same three steps: set Dirty, call ApplySelectionsToPDT, then call DoPreview(False). Colour
' buttons share ColorDialog1, and the chosen colour is written into the BackColor of a picture box
' swatch. The background choice is held in BackGroundSelection as a file path or one of the
' markers "Live" or "None". PreviousBackGroundSelection keeps the last chosen file so that
' clearing a marker can restore it.
Option Compare Text

Partial Public Class frmPRJEdit
    Inherits System.Windows.Forms.Form

    Private Sub cmdAltTextFont_Click(sender As System.Object, e As System.EventArgs) Handles cmdAltTextFont.Click

        ' The dialog is seeded with the label's font name and style at size 1. MinSize and MaxSize
        ' are both 12, and the size is never read back from the dialog, so only the face and style
        ' matter here.
        FontDialog1.Font = New System.Drawing.Font(lblAltTextFont.Font.Name, 1, lblAltTextFont.Font.Style)

        FontDialog1.MinSize = 12
        FontDialog1.MaxSize = 12
        FontDialog1.ShowDialog(Me)
        ' The new font takes the dialog's name and style but keeps the label's current size, which
        ' this picker never touches. ShowDialog's result is not checked, so after Cancel the
        ' dialog still holds the seeded name and style and the label keeps them.
        lblAltTextFont.Font = New System.Drawing.Font(FontDialog1.Font.Name, lblAltTextFont.Font.Size, FontDialog1.Font.Style)
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub


    Private Sub cmdMainTextColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdMainTextColor.Click
        ' ColorDialog1 is shared by every colour button, so it is seeded from this swatch each
        ' time and opens on this setting's current colour rather than the last one picked
        ' elsewhere.
        With ColorDialog1
            .Color = picMainTextColor.BackColor
            .ShowDialog(Me)
            picMainTextColor.BackColor = .Color
        End With
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)
    End Sub

    Private Sub chkTitleAuthorTransparantBackground_CheckedChanged(sender As System.Object, e As System.EventArgs)

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub chkCopyrightTransparantBackground_CheckedChanged(sender As System.Object, e As System.EventArgs)

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub cmdFrameColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdFrameColor.Click
        With ColorDialog1
            .Color = picFrameColor.BackColor
            .ShowDialog(Me)
            picFrameColor.BackColor = .Color
        End With
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)
    End Sub

    Private Sub chkFrame_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkFrame.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    ''' <summary>
    ''' Checking a radio button in this group raises CheckedChanged on both the button turning on
    ''' and the one turning off. One spacing change therefore runs the apply-and-preview steps
    ''' twice.
    ''' </summary>
    Private Sub optSpacingMin_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optSpacingMin.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optSpacingMedLow_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optSpacingMedLow.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optSpacingMed_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optSpacingMed.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optSpacingMedHigh_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optSpacingMedHigh.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optSpacingMax_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optSpacingMax.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    ''' <summary>
    ''' The same double firing applies to the alignment buttons: moving from Left to Centered runs
    ''' the steps once for each button.
    ''' </summary>
    Private Sub optCenteredLeft_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optCenteredLeft.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optCentered_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optCentered.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optCenteredRight_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optCenteredRight.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub udShadowLevel_ValueChanged(sender As System.Object, e As System.EventArgs) Handles udShadowLevel.ValueChanged

        ' An out-of-range value is reset to 3. That assignment raises ValueChanged again, so the
        ' handler re-enters with 3 and the apply-and-preview steps run for the nested call as well
        ' as this one.
        If udShadowLevel.Value < udShadowLevel.Minimum Or _
           udShadowLevel.Value > udShadowLevel.Maximum Then
            udShadowLevel.Value = 3
        End If

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub udOutlineLevel_ValueChanged(sender As System.Object, e As System.EventArgs) Handles udOutlineLevel.ValueChanged

        If udOutlineLevel.Value < udOutlineLevel.Minimum Or _
            udOutlineLevel.Value > udOutlineLevel.Maximum Then
            udOutlineLevel.Value = 3
        End If

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    ''' <summary>
    ''' The four shadow direction buttons form one group, so each change fires twice, once for the
    ''' old direction and once for the new.
    ''' </summary>
    Private Sub optShadowUpLeft_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optShadowUpLeft.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optShadowDownLeft_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optShadowDownLeft.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optShadowUpRight_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optShadowUpRight.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optShadowDownRight_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optShadowDownRight.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub udAltFontSize_ValueChanged(sender As System.Object, e As System.EventArgs) Handles udAltFontSize.ValueChanged

        ' Here an out-of-range size is reset to 0 rather than 3. As with the level controls, the
        ' assignment re-raises ValueChanged and re-enters this handler.
        If udAltFontSize.Value < udAltFontSize.Minimum Or _
            udAltFontSize.Value > udAltFontSize.Maximum Then
            udAltFontSize.Value = 0
        End If

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub udMainFontSize_ValueChanged(sender As System.Object, e As System.EventArgs) Handles udMainFontSize.ValueChanged

        If udMainFontSize.Value < udMainFontSize.Minimum Or _
            udMainFontSize.Value > udMainFontSize.Maximum Then
            udMainFontSize.Value = 0
        End If

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub


    Private Sub cmdShadowColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdShadowColor.Click

        With ColorDialog1
            .Color = picShadowColor.BackColor
            .ShowDialog(Me)
            picShadowColor.BackColor = .Color
        End With
        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub cmdOutlineColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdOutlineColor.Click

        With ColorDialog1
            .Color = picOutlineColor.BackColor
            .ShowDialog(Me)
            picOutlineColor.BackColor = .Color
        End With

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub


    Private Sub cmdBackgroundPicVid_Click(sender As System.Object, e As System.EventArgs) Handles cmdBackgroundPicVid.Click

        Dim FileSelected As String

        ' The picker's result is compared with an empty string. An empty result is treated as no
        ' selection, and then nothing changes, not even Dirty.
        FileSelected = InputPictureOrVideoSingle(GetGraphicsFolder(False))
        If FileSelected <> "" Then

            ' This is stored before chkLiveVideo is unchecked. If live video was on, unchecking
            ' raises chkLiveVideo_CheckedChanged, which copies PreviousBackGroundSelection into
            ' BackGroundSelection, so that handler picks up the new file instead of the old one.
            PreviousBackGroundSelection = FileSelected

            chkLiveVideo.Checked = False

            lblBackgroundFilename.Text = NoPath(FileSelected) 'strip off path

            ' This is assigned here too because, when live video was already off, no
            ' CheckedChanged event fires and this is the only place the new file is recorded.
            BackGroundSelection = FileSelected

            Dirty = True
            ApplySelectionsToPDT()
            DoPreview(False)

        End If

    End Sub

    Private Sub cmdBackColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdBackColor.Click

        With ColorDialog1
            .Color = picBackgroundColor.BackColor
            .ShowDialog(Me)
            picBackgroundColor.BackColor = .Color
        End With

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub


    ''' <summary>
    ''' The gradient and vignette options form one radio group, so a single change fires both the
    ''' old and the new button's handler.
    ''' </summary>
    Private Sub optHGrad_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optHGrad.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optVgrad_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optVgrad.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optVignette_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optVignette.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub cmdGradVigColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdGradVigColor.Click

        With ColorDialog1
            .Color = picGradVigColor.BackColor
            .ShowDialog(Me)
            picGradVigColor.BackColor = .Color
        End With

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optTAFrameBox_CheckedChanged(sender As System.Object, e As System.EventArgs)

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optTAFrameNoTop_CheckedChanged(sender As System.Object, e As System.EventArgs)

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optTAFrameShadow_CheckedChanged(sender As System.Object, e As System.EventArgs)

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub


    Private Sub cmdTAFrameColor_Click(sender As System.Object, e As System.EventArgs)

        With ColorDialog1
            .Color = picTAFrameColor.BackColor
            .ShowDialog(Me)
            picTAFrameColor.BackColor = .Color
        End With

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub chkTitleAuthorTransparantBackground_CheckedChanged_1(sender As System.Object, e As System.EventArgs)

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub chkCopyrightTransparantBackground_CheckedChanged_1(sender As System.Object, e As System.EventArgs)

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub chkTitleAuthorTransparantBackground_CheckedChanged_2(sender As System.Object, e As System.EventArgs) Handles chkTitleAuthorTransparantBackground.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub chkCopyrightTransparantBackground_CheckedChanged_2(sender As System.Object, e As System.EventArgs) Handles chkCopyrightTransparantBackground.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    ''' <summary>
    ''' The feed checkboxes only redraw the preview; they neither set Dirty nor call
    ''' ApplySelectionsToPDT. Because this is MouseClick rather than CheckedChanged, toggling a box
    ''' from the keyboard does not redraw.
    ''' </summary>
    Private Sub chkFeed1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkFeed1.MouseClick

        DoPreview(False)

    End Sub

    Private Sub chkFeed3_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkFeed3.MouseClick

        DoPreview(False)


    End Sub

    Private Sub chkFeed2_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkFeed2.MouseClick

        DoPreview(False)

    End Sub

    Private Sub chkFeed5_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkFeed5.MouseClick

        DoPreview(False)

    End Sub

    Private Sub chkFeed4_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkFeed4.MouseClick

        DoPreview(False)

    End Sub

    Private Sub lbSelectRegion_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles lbSelectRegion.SelectedValueChanged

        ' The display region is assigned to MyPDT straight from the list text, before
        ' ApplySelectionsToPDT runs, rather than through the shared steps.
        MyPDT.DisplayRegion = RegionFromDescription(lbSelectRegion.Text)

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optTAFrameNoTop_CheckedChanged_1(sender As System.Object, e As System.EventArgs) Handles optTAFrameNoTop.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optTAFrameBox_CheckedChanged_1(sender As System.Object, e As System.EventArgs) Handles optTAFrameBox.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optTAFrameShadow_CheckedChanged_1(sender As System.Object, e As System.EventArgs) Handles optTAFrameShadow.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub cmdAltTextColor_Click(sender As System.Object, e As System.EventArgs) Handles cmdAltTextColor.Click

        With ColorDialog1
            .Color = picAltTextColor.BackColor
            .ShowDialog(Me)
            picAltTextColor.BackColor = .Color
        End With

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub


    ''' <summary>
    ''' This is the only handler here that calls DoPreview with True; all the others pass False.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles cmdPreviewOnPrimary.Click

        DoPreview(True)

    End Sub

    Private Sub chkLiveVideo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkLiveVideo.CheckedChanged

        ' "Live" is a marker, not a file path. Unchecking restores the last chosen file from
        ' PreviousBackGroundSelection.
        If chkLiveVideo.Checked = True Then
            BackGroundSelection = "Live"
        Else
            BackGroundSelection = PreviousBackGroundSelection
        End If

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

        ' Preview on primary is available only while live video is off. The button state is set
        ' after the preview refresh.
        cmdPreviewOnPrimary.Enabled = Not chkLiveVideo.Checked

    End Sub

    Private Sub cmdTAFrameColor_Click1(sender As System.Object, e As System.EventArgs) Handles cmdTAFrameColor.Click

        With ColorDialog1
            .Color = picTAFrameColor.BackColor
            .ShowDialog(Me)
            picTAFrameColor.BackColor = .Color
        End With

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub optTAFrameNone_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optTAFrameNone.CheckedChanged

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub cmdRegionToDefault_Click(sender As System.Object, e As System.EventArgs) Handles cmdRegionToDefault.Click

        ' Clearing the selection can raise SelectedValueChanged and run the list handler first.
        ' The "Whole screen" region assigned next then replaces whatever that handler set.
        lbSelectRegion.SelectedIndex = -1
        Dirty = True
        MyPDT.DisplayRegion = RegionFromDescription("Whole screen")
        ' The region is looked up by the "Whole screen" description and then renamed "Default", so
        ' it is stored under a different name from the list entry.
        MyPDT.DisplayRegion.RegionName = "Default"
        ApplySelectionsToPDT()
        DoPreview(False)

    End Sub

    Private Sub cmdHelp_Click(sender As System.Object, e As System.EventArgs) Handles cmdHelp.Click

        frmHelp.GototHelpPage("Tutorials\ProjectorDisplayTemplates\ProjectorDisplayTemplates1.html")
        ' The page is set before the form is shown, and the form is shown owned by this editor
        ' only if it is hidden, so an open help window is reused.
        If frmHelp.Visible = False Then frmHelp.Show(Me)

    End Sub

    Private Sub chkNoBackground_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkNoBackground.CheckedChanged

        If chkNoBackground.Checked = True Then
            ' "None" is a marker, not a file. Unchecking restores live video if checked, else PreviousBackGroundSelection.
            BackGroundSelection = "None"
        ElseIf chkLiveVideo.Checked = True Then
            BackGroundSelection = "Live"
        Else
            BackGroundSelection = PreviousBackGroundSelection
        End If

        Dirty = True
        ApplySelectionsToPDT()
        DoPreview(False)

        ' The button state follows the live video checkbox only, the same rule as in
        ' chkLiveVideo_CheckedChanged.
        cmdPreviewOnPrimary.Enabled = Not chkLiveVideo.Checked

    End Sub


End Class
