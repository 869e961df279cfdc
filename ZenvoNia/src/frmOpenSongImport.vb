Option Compare Text

''' <summary>
''' Adds an OpenSong or Zephania XML Bible file to the installed XML Bibles. Adding appends its
''' path to My.Settings.OpenSongBibles ("|"-separated); the file is read in place, never copied.
''' </summary>
Public Class frmOpenSongImport

    ''' <summary>
    ''' Sets the dialog up for choosing an XML Bible and clears any earlier choice, as the default
    ''' instance is shown again each time.
    ''' </summary>
    Friend Sub SetupForBibles()
        Me.Text = "Add XML Bible"
        lblInstructions.Text = "Select an OpenSong or Zephania XML Bible file, then click 'Add'. The file stays where it is, so keep it in place after adding it."
        txtFilename.Text = ""
    End Sub

    Private Sub frmOpenSongImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = GetLightColor()
        Me.Icon = GetIcon("Bible")
        SetupForBibles()
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim Selected As String = InputFileSingle("Select XML Bible file", GetMyDocumentsFolder(), ".xml", True, "XML Bible files|*.xml|All files|*.*", "Open", "")
        If Selected <> "" Then txtFilename.Text = Selected
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim BibleFilename As String = Trim(txtFilename.Text)
        If Not FileExists(BibleFilename) Then
            MsgBox("Select an XML Bible file first.", MsgBoxStyle.Exclamation, "File not found")
            Exit Sub
        End If
        ' Installed Bibles are listed and looked up by file name alone, so two files with the same
        ' name cannot both be installed.
        If XMLBibleNameToFilename(NoPath(BibleFilename)) <> "" Then
            MsgBox("An XML Bible named " & NoPath(BibleFilename) & " is already installed.", MsgBoxStyle.Exclamation, "Already installed")
            Exit Sub
        End If
        Dim FileText As String
        Try
            ' Read the same way as the Bible lookups read it.
            Using Reader As New IO.StreamReader(BibleFilename, System.Text.Encoding.Default)
                FileText = Reader.ReadToEnd
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "XML Bible read error")
            Exit Sub
        End Try
        If frmMain.BibleData.XMLGetType(FileText) = clsBibleData.XMLBibleType.Unrecognized Then
            MsgBox(NoPath(BibleFilename) & " is not an OpenSong or Zephania XML Bible.", MsgBoxStyle.Exclamation, "Unrecognized Bible XML format")
            Exit Sub
        End If

        If My.Settings.OpenSongBibles <> "" Then My.Settings.OpenSongBibles &= "|"
        My.Settings.OpenSongBibles &= BibleFilename
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
