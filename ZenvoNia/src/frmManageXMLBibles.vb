' Edits the list of OpenSong Bible files kept in settings as one pipe-separated string. On load
' the setting is split into BibleList, and the list box shows each entry without path or
' extension. Removing an entry drops the same index from both the box and the list, and OK joins
' the list back into the setting. Option Compare Text makes string comparisons here
' case-insensitive.
Option Compare Text

Public Class frmManageXMLBibles

    ''' <summary>
    ''' Kept in the same order as the lstBibles items, so a list box index picks the matching entry
    ''' here.
    ''' </summary>
    Dim BibleList As New List(Of String)

    Private Sub frmManageXMLBibles_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightColor()
        lstBibles.BackColor = GetLightLightColor()
        Me.Icon = GetIcon("Bible")
        PopulateBibleList()
        PopulateBibleListBox()
    End Sub

    Private Sub PopulateBibleListBox()
        lstBibles.Items.Clear()

        For Each Bib In BibleList
            lstBibles.Items.Add(NoPath(NoExt(Bib)))
        Next

    End Sub

    Private Sub PopulateBibleList()
        Try
            ' If splitting fails, the list is emptied instead.
            BibleList = Split(My.Settings.OpenSongBibles, "|").ToList()
        Catch ex As Exception
            BibleList.Clear()
        End Try

    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        ' Closes rather than disposes, so Mono enables the window that opened it again.
        Close()
    End Sub

    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        Dim TempBibleArray As String = ""

        For Each Bib In BibleList
            ' A separator goes only before the second and later entries, so A and B give "A|B".
            If TempBibleArray <> "" Then
                TempBibleArray += "|"
            End If
            TempBibleArray += Bib
        Next

        My.Settings.OpenSongBibles = TempBibleArray
        Close()

    End Sub

    Private Sub cmdAddBible_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddBible.Click
        Dim ImportForm As New frmOpenSongImport
        ImportForm.ShowDialog(Me)
        ' Reloading from settings replaces BibleList, so removals not yet saved with OK are
        ' dropped.
        PopulateBibleList()
        PopulateBibleListBox()

    End Sub

    Private Sub cndHelp_Click(sender As System.Object, e As System.EventArgs) Handles cndHelp.Click
        frmHelp.GototHelpPage("Tutorials\XMLBibles\xmlbible1.html")
        If frmHelp.Visible = False Then frmHelp.Show(Me)
    End Sub

    Private Sub cmdRemoveSelected_Click(sender As System.Object, e As System.EventArgs) Handles cmdRemoveSelected.Click
        Dim selected = lstBibles.SelectedIndex
        ' SelectedIndex is -1 when nothing is selected.
        If selected < 0 Then Exit Sub
        lstBibles.Items.RemoveAt(selected)
        BibleList.RemoveAt(selected)
    End Sub
End Class
