' Lets the user choose what to include from the active cue list, then either prints it through the
' print preview form or copies it as text to the clipboard. The caller sets DoingPrintOrCopy
' before showing the form, and that choice decides the button caption, the icon, whether the font
' controls appear, and which branch cmdPrint_Click takes. The checkboxes are loaded from
' My.Settings on Load and saved back as soon as they change. Option Compare Text makes the "Print"
' comparisons case-insensitive, so "print" also selects printing.
Option Compare Text

Public Class frmCuePrint
    ''' <summary>
    ''' Backing store for DoingPrintOrCopy; only the property setter writes it, so the UI and the
    ''' stored value stay in step.
    ''' </summary>
    Private InternalDoingPrintOrCopy As String 'When displaying this form, it can be to either print or copy. This tells you which.
    Public Property DoingPrintOrCopy As String     'Sets the Text of the cmdPrint button
        Set(value As String)
            InternalDoingPrintOrCopy = value

            ' Any value other than "Print" is treated as copy mode. The font picker is hidden
            ' there because the copied text carries no font.
            If value = "Print" Then
                cmdPrint.Text = "Print..."
                Me.Icon = GetIcon("Print")

                cmdFont.Visible = True
                lblFont.Visible = True

            Else
                cmdPrint.Text = "Copy..."
                Me.Icon = GetIcon("Copy")

                cmdFont.Visible = False
                lblFont.Visible = False

            End If
        End Set
        Get
            Return InternalDoingPrintOrCopy
        End Get
    End Property
    Private Sub frmCuePrint_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'Colours:
        Me.BackColor = GetLightLightColor()
        GroupBox2.BackColor = GetLightColor()

        'Setting options saved in the Settings window:
        Dim ThisFontStyle As New FontStyle
        ' Starts from Regular and ORs in each saved style flag, so bold, italic and underline can
        ' combine. For example, bold plus underline gives Bold Or Underline.
        ThisFontStyle = FontStyle.Regular
        If My.Settings.PrinterFontBold = True Then
            ThisFontStyle = FontStyle.Bold
        End If
        If My.Settings.PrinterFontItalic = True Then
            ThisFontStyle = ThisFontStyle Or FontStyle.Italic
        End If
        If My.Settings.PrinterFontUnderline = True Then
            ThisFontStyle = ThisFontStyle Or FontStyle.Underline
        End If
        ' Keeps the label's own size and changes only the face and style, so the label previews
        ' the printer font without growing.
        lblFont.Font = New Font(My.Settings.PrinterFontName, lblFont.Font.Size, ThisFontStyle)

        ' Setting Checked here fires the CheckedChanged handlers, which write the same values
        ' straight back to My.Settings.
        chkFormatIncludeHymnal.Checked = My.Settings.FormattedCPIncludeHymnal
        chkFormatIncludeKey.Checked = My.Settings.FormattedCPIncludeKey
        chkFormatUseAltLang.Checked = My.Settings.FormattedCPUseAltLang
        chkFormatChords.Checked = My.Settings.FormattedCPIncludeChords

        ' Unchecking the box in the light edition also fires its handler, so FormattedCPUseAltLang
        ' is saved as False.
        If LightEdition = True Then
            'Disabling the option to use alternate language:
            chkFormatUseAltLang.Checked = False
            chkFormatUseAltLang.Visible = False
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdFont_Click(sender As System.Object, e As System.EventArgs) Handles cmdFont.Click
        'Setting options saved in the Settings window:
        Dim ThisFontStyle As New FontStyle
        ThisFontStyle = FontStyle.Regular
        If My.Settings.PrinterFontBold = True Then
            ThisFontStyle = FontStyle.Bold
        End If
        If My.Settings.PrinterFontItalic = True Then
            ThisFontStyle = ThisFontStyle Or FontStyle.Italic
        End If
        If My.Settings.PrinterFontUnderline = True Then
            ThisFontStyle = ThisFontStyle Or FontStyle.Underline
        End If
        ' Preloads the dialog with the saved font, including its size, so it opens on the current
        ' choice.
        FontDialog1.Font = New Font(My.Settings.PrinterFontName, My.Settings.PrinterFontSize, ThisFontStyle)

        ' The dialog result is not checked. Whatever font the dialog holds afterwards is written
        ' to the settings below.
        FontDialog1.ShowDialog()

        With FontDialog1.Font
            My.Settings.PrinterFontName = .Name
            My.Settings.PrinterFontBold = .Bold
            My.Settings.PrinterFontItalic = .Italic
            My.Settings.PrinterFontUnderline = .Underline
            My.Settings.PrinterFontSize = .Size
            ThisFontStyle = FontStyle.Regular
            If FontDialog1.Font.Bold = True Then
                ThisFontStyle = FontStyle.Bold
            End If
            If FontDialog1.Font.Italic = True Then
                ThisFontStyle = ThisFontStyle Or FontStyle.Italic
            End If
            If FontDialog1.Font.Underline = True Then
                ThisFontStyle = ThisFontStyle Or FontStyle.Underline
            End If
            ' As on Load, the label uses the chosen face and style at its own size. Only the saved
            ' settings keep the size picked in the dialog.
            lblFont.Font = New Font(My.Settings.PrinterFontName, lblFont.Font.Size, ThisFontStyle)
        End With
    End Sub


    Private Sub cmdPrint_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrint.Click
        ' An empty list skips all output and only shows a message. The form closes either way.
        If frmMain.CueControllers(frmMain.ActiveCueListIndex).CueList.Count > 0 Then


            ' Builds the text for the whole list at once. Copy mode and continuous printing use it
            ' directly; separate-page mode rebuilds it item by item below.
            Dim StringToPrintOrCopy As String = CueListToCopyPrintString(frmMain.CueControllers(frmMain.ActiveCueListIndex).CueList, chkSongsFulltext.Checked, chkAnnouncementFullText.Checked, chkBibleFullText.Checked, DoingPrintOrCopy, optFullTextFormatted.Checked, chkFormatChords.Checked, chkFormatUseAltLang.Checked)

            If DoingPrintOrCopy = "Print" Then
                ' Defaults to Ok, so printing goes ahead unless the chord warning is shown and the
                ' user cancels it.
                Dim PromptForWarning As MsgBoxResult = MsgBoxResult.Ok

                'If they are printing chords and using a variable-width font, throw up the warning:
                If chkFormatChords.Checked AndAlso Not IsFixedWidthFont(lblFont.Font) Then
                    PromptForWarning = MsgBox("When you are including chords you need to use a fixed-width font like 'Consolas' or 'Courier New' or the chords will not line up with the lyrics properly. Click 'OK' to proceed anyway or 'Cancel' to abort.", MsgBoxStyle.OkCancel, "Chords require fixed-width font")
                End If
                If PromptForWarning = MsgBoxResult.Ok Then
                    Dim p As New frmPrintPreview
                    If chkSepPage.Checked = True Then
                        'Printing each item on a separate page:
                        Dim oneItemList As New List(Of clsCueItem)
                        Dim ListToPrint As New List(Of String)
                        For Each Item As clsCueItem In frmMain.CueControllers(frmMain.ActiveCueListIndex).CueList
                            oneItemList.Clear()
                            oneItemList.Add(Item)
                            StringToPrintOrCopy = CueListToCopyPrintString(oneItemList, chkSongsFulltext.Checked, chkAnnouncementFullText.Checked, chkBibleFullText.Checked, DoingPrintOrCopy, optFullTextFormatted.Checked, chkFormatChords.Checked, chkFormatUseAltLang.Checked)
                            ListToPrint.Add(StringToPrintOrCopy)
                        Next
                        ' Every page shares the same title, built from the selected cue list tab's
                        ' caption.
                        p.PrintListSimple(ListToPrint, "Cue list: " & frmMain.tabCueList.SelectedTab.Text)
                    Else
                        'Just printing one continuous chunk
                        p.PrintTextSimple(StringToPrintOrCopy, "Cue list: " & frmMain.tabCueList.SelectedTab.Text & vbNewLine, -1)
                    End If
                End If
            Else
                ' The note appears only while chords are included and the user has not turned it
                ' off. Ticking the note's checkbox sets PromptFixedWidthCopy to False, which stops
                ' future prompts.
                If My.Settings.PromptFixedWidthCopy And chkFormatChords.Checked Then
                    Using p As New frmMessage
                        With p
                            .Initialize("Note: chords require a fixed-width font", "Copy to clipboad successful. When pasting songs with chords, the program you paste the song text into must be set to use a fixed-width font like 'Consolas' or 'Courier New'. Otherwise the chords will not line-up properly with the lyrics.", True, "Song")
                            .ShowDialog(Me)
                            My.Settings.PromptFixedWidthCopy = Not (.CheckBox1.Checked)
                        End With
                    End Using
                End If

                ' The clipboard text starts with the tab caption and a blank line, then the
                ' formatted list.
                Clipboard.Clear()
                Clipboard.SetText("Cue list: " & frmMain.tabCueList.SelectedTab.Text & vbNewLine & vbNewLine & StringToPrintOrCopy)
                MsgBox("Cue list: " & frmMain.tabCueList.SelectedTab.Text & " copied to the Windows clipboard.")
            End If
        Else
            If DoingPrintOrCopy = "Print" Then
                MsgBox("The current cue list is empty. Either add some items or open a cue list, then try again.", MsgBoxStyle.OkOnly, "Nothing to print")
            Else
                MsgBox("The current cue list is empty. Either add some items or open a cue list, then try again.", MsgBoxStyle.OkOnly, "Nothing to copy")
            End If

        End If
        ' Runs after printing, copying or the empty-list message, so the form is always
        ' single-use.
        Me.Close()
    End Sub

    Private Sub chkSongsFulltext_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSongsFulltext.CheckedChanged
        'If not printing full text of songs then the option of full text is disabled:
        GroupBox1.Enabled = chkSongsFulltext.Checked
    End Sub


    Private Sub chkFormatIncludeHymnal_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkFormatIncludeHymnal.CheckedChanged
        ' These handlers save each change immediately, so the choices persist even if the user
        ' cancels.
        My.Settings.FormattedCPIncludeHymnal = chkFormatIncludeHymnal.Checked
    End Sub

    Private Sub chkFormatIncludeKey_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkFormatIncludeKey.CheckedChanged
        My.Settings.FormattedCPIncludeKey = chkFormatIncludeKey.Checked
    End Sub

    Private Sub chkFormatUseAltLang_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkFormatUseAltLang.CheckedChanged
        My.Settings.FormattedCPUseAltLang = chkFormatUseAltLang.Checked
    End Sub
    Private Sub optFullTextFormatted_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optFullTextFormatted.CheckedChanged
    End Sub

    Private Sub chkFormatChords_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkFormatChords.CheckedChanged
        My.Settings.FormattedCPIncludeChords = chkFormatChords.Checked
    End Sub

    ''' <summary>
    ''' Applies the same font to two labels and treats equal widths as fixed-width. This only works
    ''' if the labels size themselves to their text and hold strings of equal length whose widths
    ''' differ in a proportional font.
    ''' </summary>
    Private Function IsFixedWidthFont(ByVal PassedFont As Font) As Boolean
        lblMeasure1.Font = PassedFont
        lblMeasure2.Font = PassedFont
        Return lblMeasure1.Width = lblMeasure2.Width
    End Function
End Class
