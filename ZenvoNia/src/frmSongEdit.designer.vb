Partial Class frmSongEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSongEdit))
        Me.txtPrimaryLanguageLyrics = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAuthor = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCategory = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtHymnalNumber = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCCLINumber = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCopyright = New System.Windows.Forms.TextBox()
        Me.txtPublisher = New System.Windows.Forms.TextBox()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtCustom2 = New System.Windows.Forms.TextBox()
        Me.txtCustom1 = New System.Windows.Forms.TextBox()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.pnlSongControllerVerses = New System.Windows.Forms.Panel()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.pnlSongControllerOthers = New System.Windows.Forms.Panel()
        Me.VScrollBar2 = New System.Windows.Forms.VScrollBar()
        Me.lblPreviewTitle = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdFile = New System.Windows.Forms.ToolStripDropDownButton()
        Me.cmdBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdRestoreSongDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdImportText = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdImportCCLI = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpenLyricsImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpenSongImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSundayPlusImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExportToTextFileQuick = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpenLyricsExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpenSongXMLExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdImportWH = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdChangePassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCreateDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdNewSong = New System.Windows.Forms.ToolStripButton()
        Me.cmdDeleteSong = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuPrintQuick = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintCurrentSongAltLang = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrintFormatted = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdEdit = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuPasteFromCCLI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCopySongQuick = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopySongQuickAltLang = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCopySongFormatted = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCreateACopyOfTheCurrentSongInDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuStats = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuShowHidePreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFormatLines = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCurrentSongAllCaps = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCurrentSongAllLowerCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCurrentSongNoPunctuation = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPreviousSong = New System.Windows.Forms.ToolStripButton()
        Me.cmdBrowse = New System.Windows.Forms.ToolStripButton()
        Me.cmdNextSong = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdHelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpSongEditing = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpGettingStarted = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpQuickStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpTutorials = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.PrimaryLanguagePage = New System.Windows.Forms.TabPage()
        Me.ChordsTabPage = New System.Windows.Forms.TabPage()
        Me.txtChords = New System.Windows.Forms.TextBox()
        Me.AlternateLanguagePage = New System.Windows.Forms.TabPage()
        Me.txtAlternateLanguageLyrics = New System.Windows.Forms.TextBox()
        Me.gbPlayOrder = New System.Windows.Forms.GroupBox()
        Me.lstPlayOrder = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnuPlayOrder = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPlayOrderRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.lstPieces = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnuSongPieces = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddSelectedPiecesToPlayOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblMeasure = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlLineLengthIndicator = New System.Windows.Forms.Panel()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.RapidSpellAsYouTypePri = New Keyoti.RapidSpell.RapidSpellAsYouType(Me.components)
        Me.RapidSpellAsYouTypeAlt = New Keyoti.RapidSpell.RapidSpellAsYouType(Me.components)
        Me.cmdNewPiece = New System.Windows.Forms.Button()
        Me.cmdSplitPiece = New System.Windows.Forms.Button()
        Me.pnlSongControllerVerses.SuspendLayout()
        Me.pnlSongControllerOthers.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.PrimaryLanguagePage.SuspendLayout()
        Me.ChordsTabPage.SuspendLayout()
        Me.AlternateLanguagePage.SuspendLayout()
        Me.gbPlayOrder.SuspendLayout()
        Me.mnuPlayOrder.SuspendLayout()
        Me.mnuSongPieces.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPrimaryLanguageLyrics
        '
        Me.txtPrimaryLanguageLyrics.AllowDrop = True
        Me.txtPrimaryLanguageLyrics.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPrimaryLanguageLyrics.BackColor = System.Drawing.Color.White
        Me.txtPrimaryLanguageLyrics.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrimaryLanguageLyrics.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrimaryLanguageLyrics.Location = New System.Drawing.Point(0, 5)
        Me.txtPrimaryLanguageLyrics.Multiline = True
        Me.txtPrimaryLanguageLyrics.Name = "txtPrimaryLanguageLyrics"
        Me.txtPrimaryLanguageLyrics.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPrimaryLanguageLyrics.Size = New System.Drawing.Size(275, 357)
        Me.txtPrimaryLanguageLyrics.TabIndex = 10
        Me.txtPrimaryLanguageLyrics.WordWrap = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 237)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Lyrics:"
        '
        'txtTitle
        '
        Me.txtTitle.AllowDrop = True
        Me.txtTitle.BackColor = System.Drawing.Color.White
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtTitle.Location = New System.Drawing.Point(7, 54)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(201, 20)
        Me.txtTitle.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Title"
        '
        'txtAuthor
        '
        Me.txtAuthor.AllowDrop = True
        Me.txtAuthor.BackColor = System.Drawing.Color.White
        Me.txtAuthor.Location = New System.Drawing.Point(7, 94)
        Me.txtAuthor.Name = "txtAuthor"
        Me.txtAuthor.Size = New System.Drawing.Size(201, 20)
        Me.txtAuthor.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Author"
        '
        'txtCategory
        '
        Me.txtCategory.AllowDrop = True
        Me.txtCategory.BackColor = System.Drawing.Color.White
        Me.txtCategory.Location = New System.Drawing.Point(7, 133)
        Me.txtCategory.Name = "txtCategory"
        Me.txtCategory.Size = New System.Drawing.Size(201, 20)
        Me.txtCategory.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Category"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(221, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Hymnal #"
        '
        'txtHymnalNumber
        '
        Me.txtHymnalNumber.AllowDrop = True
        Me.txtHymnalNumber.BackColor = System.Drawing.Color.White
        Me.txtHymnalNumber.Location = New System.Drawing.Point(224, 94)
        Me.txtHymnalNumber.Name = "txtHymnalNumber"
        Me.txtHymnalNumber.Size = New System.Drawing.Size(66, 20)
        Me.txtHymnalNumber.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(224, 117)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "CCLI song #"
        '
        'txtCCLINumber
        '
        Me.txtCCLINumber.AllowDrop = True
        Me.txtCCLINumber.BackColor = System.Drawing.Color.White
        Me.txtCCLINumber.Location = New System.Drawing.Point(224, 133)
        Me.txtCCLINumber.Name = "txtCCLINumber"
        Me.txtCCLINumber.Size = New System.Drawing.Size(66, 20)
        Me.txtCCLINumber.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 195)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Publisher"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 156)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Copyright date"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(221, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Key"
        '
        'txtCopyright
        '
        Me.txtCopyright.AllowDrop = True
        Me.txtCopyright.BackColor = System.Drawing.Color.White
        Me.txtCopyright.Location = New System.Drawing.Point(7, 172)
        Me.txtCopyright.Name = "txtCopyright"
        Me.txtCopyright.Size = New System.Drawing.Size(123, 20)
        Me.txtCopyright.TabIndex = 3
        '
        'txtPublisher
        '
        Me.txtPublisher.AllowDrop = True
        Me.txtPublisher.BackColor = System.Drawing.Color.White
        Me.txtPublisher.Location = New System.Drawing.Point(7, 211)
        Me.txtPublisher.Name = "txtPublisher"
        Me.txtPublisher.Size = New System.Drawing.Size(123, 20)
        Me.txtPublisher.TabIndex = 4
        '
        'txtKey
        '
        Me.txtKey.AllowDrop = True
        Me.txtKey.BackColor = System.Drawing.Color.White
        Me.txtKey.Location = New System.Drawing.Point(224, 54)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(66, 20)
        Me.txtKey.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(133, 156)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Custom1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(133, 195)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Custom2"
        '
        'txtCustom2
        '
        Me.txtCustom2.AllowDrop = True
        Me.txtCustom2.BackColor = System.Drawing.Color.White
        Me.txtCustom2.Location = New System.Drawing.Point(136, 211)
        Me.txtCustom2.Name = "txtCustom2"
        Me.txtCustom2.Size = New System.Drawing.Size(154, 20)
        Me.txtCustom2.TabIndex = 9
        '
        'txtCustom1
        '
        Me.txtCustom1.AllowDrop = True
        Me.txtCustom1.BackColor = System.Drawing.Color.White
        Me.txtCustom1.Location = New System.Drawing.Point(136, 172)
        Me.txtCustom1.Name = "txtCustom1"
        Me.txtCustom1.Size = New System.Drawing.Size(154, 20)
        Me.txtCustom1.TabIndex = 8
        '
        'cmdApply
        '
        Me.cmdApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdApply.Location = New System.Drawing.Point(302, 593)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(99, 22)
        Me.cmdApply.TabIndex = 18
        Me.cmdApply.Text = "&Apply"
        Me.cmdApply.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(302, 619)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(99, 22)
        Me.cmdOK.TabIndex = 19
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(411, 619)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(65, 22)
        Me.cmdCancel.TabIndex = 20
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'pnlSongControllerVerses
        '
        Me.pnlSongControllerVerses.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlSongControllerVerses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSongControllerVerses.Controls.Add(Me.VScrollBar1)
        Me.pnlSongControllerVerses.Location = New System.Drawing.Point(488, 50)
        Me.pnlSongControllerVerses.Name = "pnlSongControllerVerses"
        Me.pnlSongControllerVerses.Size = New System.Drawing.Size(252, 591)
        Me.pnlSongControllerVerses.TabIndex = 26
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VScrollBar1.Location = New System.Drawing.Point(233, 0)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(17, 589)
        Me.VScrollBar1.TabIndex = 0
        '
        'pnlSongControllerOthers
        '
        Me.pnlSongControllerOthers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlSongControllerOthers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSongControllerOthers.Controls.Add(Me.VScrollBar2)
        Me.pnlSongControllerOthers.Location = New System.Drawing.Point(743, 50)
        Me.pnlSongControllerOthers.Name = "pnlSongControllerOthers"
        Me.pnlSongControllerOthers.Size = New System.Drawing.Size(252, 591)
        Me.pnlSongControllerOthers.TabIndex = 27
        '
        'VScrollBar2
        '
        Me.VScrollBar2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VScrollBar2.Location = New System.Drawing.Point(233, 0)
        Me.VScrollBar2.Name = "VScrollBar2"
        Me.VScrollBar2.Size = New System.Drawing.Size(17, 589)
        Me.VScrollBar2.TabIndex = 0
        '
        'lblPreviewTitle
        '
        Me.lblPreviewTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreviewTitle.Location = New System.Drawing.Point(489, 31)
        Me.lblPreviewTitle.Name = "lblPreviewTitle"
        Me.lblPreviewTitle.Size = New System.Drawing.Size(504, 16)
        Me.lblPreviewTitle.TabIndex = 28
        Me.lblPreviewTitle.Text = "Song preview:"
        Me.lblPreviewTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdFile, Me.ToolStripSeparator17, Me.cmdNewSong, Me.cmdDeleteSong, Me.ToolStripSeparator18, Me.cmdPrint, Me.ToolStripSeparator19, Me.cmdEdit, Me.ToolStripSeparator8, Me.mnuTools, Me.ToolStripButton1, Me.cmdPreviousSong, Me.cmdBrowse, Me.cmdNextSong, Me.ToolStripSeparator7, Me.cmdHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1002, 25)
        Me.ToolStrip1.TabIndex = 30
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdFile
        '
        Me.cmdFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdBackup, Me.cmdRestoreSongDatabase, Me.ToolStripSeparator1, Me.cmdImportText, Me.cmdImportCCLI, Me.mnuOpenLyricsImport, Me.mnuOpenSongImport, Me.mnuSundayPlusImport, Me.ToolStripSeparator15, Me.mnuExportToTextFileQuick, Me.mnuOpenLyricsExport, Me.mnuOpenSongXMLExport, Me.ToolStripSeparator3, Me.cmdImportWH, Me.ToolStripSeparator2, Me.cmdPassword, Me.cmdChangePassword, Me.ToolStripSeparator5, Me.mnuCreateDatabase, Me.mnuSelectDatabase})
        Me.cmdFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.Size = New System.Drawing.Size(38, 22)
        Me.cmdFile.Text = "File"
        '
        'cmdBackup
        '
        Me.cmdBackup.Name = "cmdBackup"
        Me.cmdBackup.Size = New System.Drawing.Size(397, 22)
        Me.cmdBackup.Text = "Backup song database..."
        '
        'cmdRestoreSongDatabase
        '
        Me.cmdRestoreSongDatabase.Name = "cmdRestoreSongDatabase"
        Me.cmdRestoreSongDatabase.Size = New System.Drawing.Size(397, 22)
        Me.cmdRestoreSongDatabase.Text = "Restore song database..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(394, 6)
        '
        'cmdImportText
        '
        Me.cmdImportText.Name = "cmdImportText"
        Me.cmdImportText.Size = New System.Drawing.Size(397, 22)
        Me.cmdImportText.Text = "Import songs from text files..."
        '
        'cmdImportCCLI
        '
        Me.cmdImportCCLI.Name = "cmdImportCCLI"
        Me.cmdImportCCLI.Size = New System.Drawing.Size(397, 22)
        Me.cmdImportCCLI.Text = "Import song from CCLI Song Select text files..."
        '
        'mnuOpenLyricsImport
        '
        Me.mnuOpenLyricsImport.Name = "mnuOpenLyricsImport"
        Me.mnuOpenLyricsImport.Size = New System.Drawing.Size(397, 22)
        Me.mnuOpenLyricsImport.Text = "Import songs from Open Lyrics XML song files..."
        '
        'mnuOpenSongImport
        '
        Me.mnuOpenSongImport.Name = "mnuOpenSongImport"
        Me.mnuOpenSongImport.Size = New System.Drawing.Size(397, 22)
        Me.mnuOpenSongImport.Text = "Import songs from Open Song XML song files..."
        '
        'mnuSundayPlusImport
        '
        Me.mnuSundayPlusImport.Name = "mnuSundayPlusImport"
        Me.mnuSundayPlusImport.Size = New System.Drawing.Size(397, 22)
        Me.mnuSundayPlusImport.Text = "Import songs from Sunday Plus .ptf files..."
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(394, 6)
        '
        'mnuExportToTextFileQuick
        '
        Me.mnuExportToTextFileQuick.Name = "mnuExportToTextFileQuick"
        Me.mnuExportToTextFileQuick.Size = New System.Drawing.Size(397, 22)
        Me.mnuExportToTextFileQuick.Text = "Export songs to text files..."
        '
        'mnuOpenLyricsExport
        '
        Me.mnuOpenLyricsExport.Name = "mnuOpenLyricsExport"
        Me.mnuOpenLyricsExport.Size = New System.Drawing.Size(397, 22)
        Me.mnuOpenLyricsExport.Text = "Export songs to Open Lyrics XML files..."
        '
        'mnuOpenSongXMLExport
        '
        Me.mnuOpenSongXMLExport.Name = "mnuOpenSongXMLExport"
        Me.mnuOpenSongXMLExport.Size = New System.Drawing.Size(397, 22)
        Me.mnuOpenSongXMLExport.Text = "Export songs to Open Song XML files..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(394, 6)
        '
        'cmdImportWH
        '
        Me.cmdImportWH.Name = "cmdImportWH"
        Me.cmdImportWH.Size = New System.Drawing.Size(397, 22)
        Me.cmdImportWH.Text = "Import songs from another PridaTia song database file..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(394, 6)
        '
        'cmdPassword
        '
        Me.cmdPassword.Name = "cmdPassword"
        Me.cmdPassword.Size = New System.Drawing.Size(397, 22)
        Me.cmdPassword.Text = "Enable password protection..."
        '
        'cmdChangePassword
        '
        Me.cmdChangePassword.Name = "cmdChangePassword"
        Me.cmdChangePassword.Size = New System.Drawing.Size(397, 22)
        Me.cmdChangePassword.Text = "Change password..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(394, 6)
        '
        'mnuCreateDatabase
        '
        Me.mnuCreateDatabase.Name = "mnuCreateDatabase"
        Me.mnuCreateDatabase.Size = New System.Drawing.Size(397, 22)
        Me.mnuCreateDatabase.Text = "Create a new song database..."
        '
        'mnuSelectDatabase
        '
        Me.mnuSelectDatabase.Name = "mnuSelectDatabase"
        Me.mnuSelectDatabase.Size = New System.Drawing.Size(397, 22)
        Me.mnuSelectDatabase.Text = "Select song database..."
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
        '
        'cmdNewSong
        '
        Me.cmdNewSong.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdNewSong.Image = CType(resources.GetObject("cmdNewSong.Image"), System.Drawing.Image)
        Me.cmdNewSong.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNewSong.Name = "cmdNewSong"
        Me.cmdNewSong.Size = New System.Drawing.Size(80, 22)
        Me.cmdNewSong.Text = "&New song"
        '
        'cmdDeleteSong
        '
        Me.cmdDeleteSong.Image = CType(resources.GetObject("cmdDeleteSong.Image"), System.Drawing.Image)
        Me.cmdDeleteSong.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDeleteSong.Name = "cmdDeleteSong"
        Me.cmdDeleteSong.Size = New System.Drawing.Size(89, 22)
        Me.cmdDeleteSong.Text = "&Delete song"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 25)
        '
        'cmdPrint
        '
        Me.cmdPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrintQuick, Me.mnuPrintCurrentSongAltLang, Me.ToolStripSeparator11, Me.mnuPrintFormatted})
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(29, 22)
        Me.cmdPrint.Text = "Print"
        '
        'mnuPrintQuick
        '
        Me.mnuPrintQuick.Name = "mnuPrintQuick"
        Me.mnuPrintQuick.Size = New System.Drawing.Size(314, 22)
        Me.mnuPrintQuick.Text = "Print current song quick, primary language..."
        '
        'mnuPrintCurrentSongAltLang
        '
        Me.mnuPrintCurrentSongAltLang.Name = "mnuPrintCurrentSongAltLang"
        Me.mnuPrintCurrentSongAltLang.Size = New System.Drawing.Size(314, 22)
        Me.mnuPrintCurrentSongAltLang.Text = "Print current song quick, alternate language..."
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(311, 6)
        '
        'mnuPrintFormatted
        '
        Me.mnuPrintFormatted.Name = "mnuPrintFormatted"
        Me.mnuPrintFormatted.Size = New System.Drawing.Size(314, 22)
        Me.mnuPrintFormatted.Text = "Print current song formatted..."
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 25)
        '
        'cmdEdit
        '
        Me.cmdEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPasteFromCCLI, Me.ToolStripSeparator4, Me.mnuCopySongQuick, Me.mnuCopySongQuickAltLang, Me.ToolStripSeparator10, Me.mnuCopySongFormatted, Me.ToolStripSeparator16, Me.mnuCreateACopyOfTheCurrentSongInDatabase})
        Me.cmdEdit.Image = CType(resources.GetObject("cmdEdit.Image"), System.Drawing.Image)
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(29, 22)
        Me.cmdEdit.Text = "Edit"
        '
        'mnuPasteFromCCLI
        '
        Me.mnuPasteFromCCLI.Name = "mnuPasteFromCCLI"
        Me.mnuPasteFromCCLI.Size = New System.Drawing.Size(375, 22)
        Me.mnuPasteFromCCLI.Text = "Paste from CCLI Song Select, Word doc, etc"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(372, 6)
        '
        'mnuCopySongQuick
        '
        Me.mnuCopySongQuick.Name = "mnuCopySongQuick"
        Me.mnuCopySongQuick.Size = New System.Drawing.Size(375, 22)
        Me.mnuCopySongQuick.Text = "Copy current song to clipboard quick, primary language"
        '
        'mnuCopySongQuickAltLang
        '
        Me.mnuCopySongQuickAltLang.Name = "mnuCopySongQuickAltLang"
        Me.mnuCopySongQuickAltLang.Size = New System.Drawing.Size(375, 22)
        Me.mnuCopySongQuickAltLang.Text = "Copy current song to clipboard quick, alternate language"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(372, 6)
        '
        'mnuCopySongFormatted
        '
        Me.mnuCopySongFormatted.Name = "mnuCopySongFormatted"
        Me.mnuCopySongFormatted.Size = New System.Drawing.Size(375, 22)
        Me.mnuCopySongFormatted.Text = "Copy current song to clipboard formatted..."
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(372, 6)
        '
        'mnuCreateACopyOfTheCurrentSongInDatabase
        '
        Me.mnuCreateACopyOfTheCurrentSongInDatabase.Name = "mnuCreateACopyOfTheCurrentSongInDatabase"
        Me.mnuCreateACopyOfTheCurrentSongInDatabase.Size = New System.Drawing.Size(375, 22)
        Me.mnuCreateACopyOfTheCurrentSongInDatabase.Text = "Create a copy of the current song"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'mnuTools
        '
        Me.mnuTools.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStats, Me.ToolStripSeparator6, Me.mnuShowHidePreview, Me.ToolStripSeparator12, Me.mnuFormatLines, Me.mnuCurrentSongAllCaps, Me.mnuCurrentSongAllLowerCase, Me.ToolStripMenuItem1, Me.mnuCurrentSongNoPunctuation, Me.ToolStripSeparator20, Me.mnuOptions})
        Me.mnuTools.Image = CType(resources.GetObject("mnuTools.Image"), System.Drawing.Image)
        Me.mnuTools.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(29, 22)
        Me.mnuTools.Text = "Tools"
        '
        'mnuStats
        '
        Me.mnuStats.Name = "mnuStats"
        Me.mnuStats.Size = New System.Drawing.Size(237, 22)
        Me.mnuStats.Text = "Song database stats..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(234, 6)
        '
        'mnuShowHidePreview
        '
        Me.mnuShowHidePreview.Name = "mnuShowHidePreview"
        Me.mnuShowHidePreview.Size = New System.Drawing.Size(237, 22)
        Me.mnuShowHidePreview.Text = "Show/hide song preview"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(234, 6)
        '
        'mnuFormatLines
        '
        Me.mnuFormatLines.Name = "mnuFormatLines"
        Me.mnuFormatLines.Size = New System.Drawing.Size(237, 22)
        Me.mnuFormatLines.Text = "Format line lengths"
        '
        'mnuCurrentSongAllCaps
        '
        Me.mnuCurrentSongAllCaps.Name = "mnuCurrentSongAllCaps"
        Me.mnuCurrentSongAllCaps.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCurrentSongAllCaps.Size = New System.Drawing.Size(237, 22)
        Me.mnuCurrentSongAllCaps.Text = "Make all caps"
        '
        'mnuCurrentSongAllLowerCase
        '
        Me.mnuCurrentSongAllLowerCase.Name = "mnuCurrentSongAllLowerCase"
        Me.mnuCurrentSongAllLowerCase.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuCurrentSongAllLowerCase.Size = New System.Drawing.Size(237, 22)
        Me.mnuCurrentSongAllLowerCase.Text = "Make all lower case"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(237, 22)
        Me.ToolStripMenuItem1.Text = "Capitalize first line"
        '
        'mnuCurrentSongNoPunctuation
        '
        Me.mnuCurrentSongNoPunctuation.Name = "mnuCurrentSongNoPunctuation"
        Me.mnuCurrentSongNoPunctuation.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuCurrentSongNoPunctuation.Size = New System.Drawing.Size(237, 22)
        Me.mnuCurrentSongNoPunctuation.Text = "Remove all punctuation"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(234, 6)
        '
        'mnuOptions
        '
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(237, 22)
        Me.mnuOptions.Text = "More song options..."
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(6, 25)
        '
        'cmdPreviousSong
        '
        Me.cmdPreviousSong.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdPreviousSong.Image = CType(resources.GetObject("cmdPreviousSong.Image"), System.Drawing.Image)
        Me.cmdPreviousSong.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPreviousSong.Name = "cmdPreviousSong"
        Me.cmdPreviousSong.Size = New System.Drawing.Size(23, 22)
        Me.cmdPreviousSong.Text = "Prev song"
        Me.cmdPreviousSong.ToolTipText = "Previous song"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdBrowse.Image = CType(resources.GetObject("cmdBrowse.Image"), System.Drawing.Image)
        Me.cmdBrowse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(83, 22)
        Me.cmdBrowse.Text = "&Browse songs"
        '
        'cmdNextSong
        '
        Me.cmdNextSong.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdNextSong.Image = CType(resources.GetObject("cmdNextSong.Image"), System.Drawing.Image)
        Me.cmdNextSong.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNextSong.Name = "cmdNextSong"
        Me.cmdNextSong.Size = New System.Drawing.Size(23, 22)
        Me.cmdNextSong.Text = "Next song"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'cmdHelp
        '
        Me.cmdHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpAbout, Me.ToolStripSeparator13, Me.mnuHelpSongEditing, Me.mnuHelpGettingStarted, Me.mnuHelpQuickStart, Me.mnuHelpContents, Me.mnuHelpTutorials, Me.ToolStripSeparator14, Me.mnuWebsite})
        Me.cmdHelp.Image = CType(resources.GetObject("cmdHelp.Image"), System.Drawing.Image)
        Me.cmdHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(61, 22)
        Me.cmdHelp.Text = "Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(204, 22)
        Me.mnuHelpAbout.Text = "About..."
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(201, 6)
        '
        'mnuHelpSongEditing
        '
        Me.mnuHelpSongEditing.Name = "mnuHelpSongEditing"
        Me.mnuHelpSongEditing.Size = New System.Drawing.Size(204, 22)
        Me.mnuHelpSongEditing.Text = "Help with song editing..."
        '
        'mnuHelpGettingStarted
        '
        Me.mnuHelpGettingStarted.Name = "mnuHelpGettingStarted"
        Me.mnuHelpGettingStarted.Size = New System.Drawing.Size(204, 22)
        Me.mnuHelpGettingStarted.Text = "Getting started manual..."
        '
        'mnuHelpQuickStart
        '
        Me.mnuHelpQuickStart.Name = "mnuHelpQuickStart"
        Me.mnuHelpQuickStart.Size = New System.Drawing.Size(204, 22)
        Me.mnuHelpQuickStart.Text = "Quick start guide..."
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Size = New System.Drawing.Size(204, 22)
        Me.mnuHelpContents.Text = "Help contents..."
        '
        'mnuHelpTutorials
        '
        Me.mnuHelpTutorials.Name = "mnuHelpTutorials"
        Me.mnuHelpTutorials.Size = New System.Drawing.Size(204, 22)
        Me.mnuHelpTutorials.Text = "Tutorials..."
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(201, 6)
        '
        'mnuWebsite
        '
        Me.mnuWebsite.Name = "mnuWebsite"
        Me.mnuWebsite.Size = New System.Drawing.Size(204, 22)
        Me.mnuWebsite.Text = "Web site..."
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.PrimaryLanguagePage)
        Me.TabControl1.Controls.Add(Me.ChordsTabPage)
        Me.TabControl1.Controls.Add(Me.AlternateLanguagePage)
        Me.TabControl1.Location = New System.Drawing.Point(7, 253)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(283, 388)
        Me.TabControl1.TabIndex = 13
        '
        'PrimaryLanguagePage
        '
        Me.PrimaryLanguagePage.Controls.Add(Me.txtPrimaryLanguageLyrics)
        Me.PrimaryLanguagePage.Location = New System.Drawing.Point(4, 22)
        Me.PrimaryLanguagePage.Name = "PrimaryLanguagePage"
        Me.PrimaryLanguagePage.Padding = New System.Windows.Forms.Padding(3)
        Me.PrimaryLanguagePage.Size = New System.Drawing.Size(275, 362)
        Me.PrimaryLanguagePage.TabIndex = 0
        Me.PrimaryLanguagePage.Text = "Primary language"
        Me.PrimaryLanguagePage.UseVisualStyleBackColor = True
        '
        'ChordsTabPage
        '
        Me.ChordsTabPage.Controls.Add(Me.txtChords)
        Me.ChordsTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ChordsTabPage.Name = "ChordsTabPage"
        Me.ChordsTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ChordsTabPage.Size = New System.Drawing.Size(275, 362)
        Me.ChordsTabPage.TabIndex = 2
        Me.ChordsTabPage.Text = "Chords"
        Me.ChordsTabPage.UseVisualStyleBackColor = True
        '
        'txtChords
        '
        Me.txtChords.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtChords.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtChords.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChords.Location = New System.Drawing.Point(0, 5)
        Me.txtChords.Multiline = True
        Me.txtChords.Name = "txtChords"
        Me.txtChords.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtChords.Size = New System.Drawing.Size(275, 362)
        Me.txtChords.TabIndex = 0
        Me.txtChords.WordWrap = False
        '
        'AlternateLanguagePage
        '
        Me.AlternateLanguagePage.Controls.Add(Me.txtAlternateLanguageLyrics)
        Me.AlternateLanguagePage.Location = New System.Drawing.Point(4, 22)
        Me.AlternateLanguagePage.Name = "AlternateLanguagePage"
        Me.AlternateLanguagePage.Padding = New System.Windows.Forms.Padding(3)
        Me.AlternateLanguagePage.Size = New System.Drawing.Size(275, 362)
        Me.AlternateLanguagePage.TabIndex = 1
        Me.AlternateLanguagePage.Text = "Alternate language"
        Me.AlternateLanguagePage.UseVisualStyleBackColor = True
        '
        'txtAlternateLanguageLyrics
        '
        Me.txtAlternateLanguageLyrics.AllowDrop = True
        Me.txtAlternateLanguageLyrics.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAlternateLanguageLyrics.BackColor = System.Drawing.Color.White
        Me.txtAlternateLanguageLyrics.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAlternateLanguageLyrics.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAlternateLanguageLyrics.Location = New System.Drawing.Point(0, 5)
        Me.txtAlternateLanguageLyrics.Multiline = True
        Me.txtAlternateLanguageLyrics.Name = "txtAlternateLanguageLyrics"
        Me.txtAlternateLanguageLyrics.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAlternateLanguageLyrics.Size = New System.Drawing.Size(275, 362)
        Me.txtAlternateLanguageLyrics.TabIndex = 11
        Me.txtAlternateLanguageLyrics.WordWrap = False
        '
        'gbPlayOrder
        '
        Me.gbPlayOrder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbPlayOrder.Controls.Add(Me.lstPlayOrder)
        Me.gbPlayOrder.Controls.Add(Me.lstPieces)
        Me.gbPlayOrder.Controls.Add(Me.Label15)
        Me.gbPlayOrder.Controls.Add(Me.Label14)
        Me.gbPlayOrder.Controls.Add(Me.Label13)
        Me.gbPlayOrder.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.gbPlayOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPlayOrder.Location = New System.Drawing.Point(300, 40)
        Me.gbPlayOrder.Name = "gbPlayOrder"
        Me.gbPlayOrder.Size = New System.Drawing.Size(176, 434)
        Me.gbPlayOrder.TabIndex = 35
        Me.gbPlayOrder.TabStop = False
        Me.gbPlayOrder.Text = "Play order:"
        '
        'lstPlayOrder
        '
        Me.lstPlayOrder.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lstPlayOrder.AllowDrop = True
        Me.lstPlayOrder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstPlayOrder.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.lstPlayOrder.ContextMenuStrip = Me.mnuPlayOrder
        Me.lstPlayOrder.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstPlayOrder.LabelWrap = False
        Me.lstPlayOrder.Location = New System.Drawing.Point(89, 118)
        Me.lstPlayOrder.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.lstPlayOrder.Name = "lstPlayOrder"
        Me.lstPlayOrder.ShowGroups = False
        Me.lstPlayOrder.Size = New System.Drawing.Size(85, 310)
        Me.lstPlayOrder.TabIndex = 37
        Me.lstPlayOrder.UseCompatibleStateImageBehavior = False
        Me.lstPlayOrder.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 120
        '
        'mnuPlayOrder
        '
        Me.mnuPlayOrder.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPlayOrderRemove})
        Me.mnuPlayOrder.Name = "mnuPlayOrder"
        Me.mnuPlayOrder.Size = New System.Drawing.Size(204, 26)
        '
        'mnuPlayOrderRemove
        '
        Me.mnuPlayOrderRemove.Name = "mnuPlayOrderRemove"
        Me.mnuPlayOrderRemove.Size = New System.Drawing.Size(203, 22)
        Me.mnuPlayOrderRemove.Text = "Remove selected item(s)"
        '
        'lstPieces
        '
        Me.lstPieces.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lstPieces.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstPieces.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lstPieces.ContextMenuStrip = Me.mnuSongPieces
        Me.lstPieces.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstPieces.LabelWrap = False
        Me.lstPieces.Location = New System.Drawing.Point(2, 118)
        Me.lstPieces.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.lstPieces.Name = "lstPieces"
        Me.lstPieces.ShowGroups = False
        Me.lstPieces.Size = New System.Drawing.Size(85, 310)
        Me.lstPieces.TabIndex = 36
        Me.lstPieces.UseCompatibleStateImageBehavior = False
        Me.lstPieces.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 120
        '
        'mnuSongPieces
        '
        Me.mnuSongPieces.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddSelectedPiecesToPlayOrder})
        Me.mnuSongPieces.Name = "mnuSongPieces"
        Me.mnuSongPieces.Size = New System.Drawing.Size(244, 26)
        '
        'mnuAddSelectedPiecesToPlayOrder
        '
        Me.mnuAddSelectedPiecesToPlayOrder.Name = "mnuAddSelectedPiecesToPlayOrder"
        Me.mnuAddSelectedPiecesToPlayOrder.Size = New System.Drawing.Size(243, 22)
        Me.mnuAddSelectedPiecesToPlayOrder.Text = "Add selected piece to play order"
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(164, 73)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "To build a play order drag and drop song pieces from the song pieces box to the p" & _
            "lay order box. Use right-click to remove items."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(86, 101)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 15)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Play order"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(-1, 101)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 15)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "Song pieces"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(291, 488)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 13)
        Me.Label16.TabIndex = 37
        Me.Label16.Text = "Line length"
        '
        'lblMeasure
        '
        Me.lblMeasure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMeasure.AutoSize = True
        Me.lblMeasure.Location = New System.Drawing.Point(426, 504)
        Me.lblMeasure.Name = "lblMeasure"
        Me.lblMeasure.Size = New System.Drawing.Size(48, 13)
        Me.lblMeasure.TabIndex = 38
        Me.lblMeasure.Text = "Measure"
        Me.lblMeasure.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.pnlLineLengthIndicator)
        Me.Panel1.Location = New System.Drawing.Point(291, 504)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(102, 17)
        Me.Panel1.TabIndex = 39
        '
        'pnlLineLengthIndicator
        '
        Me.pnlLineLengthIndicator.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlLineLengthIndicator.Location = New System.Drawing.Point(0, 0)
        Me.pnlLineLengthIndicator.Name = "pnlLineLengthIndicator"
        Me.pnlLineLengthIndicator.Size = New System.Drawing.Size(100, 15)
        Me.pnlLineLengthIndicator.TabIndex = 0
        '
        'RapidSpellAsYouTypePri
        '
        Me.RapidSpellAsYouTypePri.AddMenuText = "Add"
        Me.RapidSpellAsYouTypePri.AllowAnyCase = False
        Me.RapidSpellAsYouTypePri.AllowMixedCase = False
        Me.RapidSpellAsYouTypePri.AutoCorrectEnabled = True
        Me.RapidSpellAsYouTypePri.CheckAsYouType = True
        Me.RapidSpellAsYouTypePri.CheckCompoundWords = False
        Me.RapidSpellAsYouTypePri.CheckDisabledTextBoxes = False
        Me.RapidSpellAsYouTypePri.CheckReadOnlyTextBoxes = False
        Me.RapidSpellAsYouTypePri.ConsiderationRange = 500
        Me.RapidSpellAsYouTypePri.ContextMenuStripEnabled = True
        Me.RapidSpellAsYouTypePri.DictFilePath = Nothing
        Me.RapidSpellAsYouTypePri.FindCapitalizedSuggestions = True
        Me.RapidSpellAsYouTypePri.GUILanguage = Keyoti.RapidSpell.LanguageType.English
        Me.RapidSpellAsYouTypePri.IgnoreAllMenuText = "Ignore All"
        Me.RapidSpellAsYouTypePri.IgnoreCapitalizedWords = False
        Me.RapidSpellAsYouTypePri.IgnoreIncorrectSentenceCapitalization = True
        Me.RapidSpellAsYouTypePri.IgnoreInEnglishLowerCaseI = False
        Me.RapidSpellAsYouTypePri.IgnoreMenuText = "Ignore"
        Me.RapidSpellAsYouTypePri.IgnoreURLsAndEmailAddresses = True
        Me.RapidSpellAsYouTypePri.IgnoreWordsWithDigits = True
        Me.RapidSpellAsYouTypePri.IgnoreXML = True
        Me.RapidSpellAsYouTypePri.IncludeUserDictionaryInSuggestions = False
        Me.RapidSpellAsYouTypePri.LanguageParser = Keyoti.RapidSpell.LanguageType.English
        Me.RapidSpellAsYouTypePri.LookIntoHyphenatedText = False
        Me.RapidSpellAsYouTypePri.OptionsEnabled = True
        Me.RapidSpellAsYouTypePri.OptionsFileName = "RapidSpell_UserSettings.xml"
        Me.RapidSpellAsYouTypePri.OptionsStorageLocation = Keyoti.RapidSpell.Options.UserOptions.StorageType.IsolatedStorage
        Me.RapidSpellAsYouTypePri.RemoveDuplicateWordText = "Remove duplicate word"
        Me.RapidSpellAsYouTypePri.SeparateHyphenWords = False
        Me.RapidSpellAsYouTypePri.ShowAddMenuOption = True
        Me.RapidSpellAsYouTypePri.ShowCutCopyPasteMenuOnTextBoxBase = True
        Me.RapidSpellAsYouTypePri.ShowSuggestionsContextMenu = True
        Me.RapidSpellAsYouTypePri.ShowSuggestionsWhenTextIsSelected = False
        Me.RapidSpellAsYouTypePri.SuggestionsMethod = Keyoti.RapidSpell.SuggestionsMethodType.HunspellNoSplitSuggestions
        Me.RapidSpellAsYouTypePri.SuggestSplitWords = True
        Me.RapidSpellAsYouTypePri.TextBoxBase = Nothing
        Me.RapidSpellAsYouTypePri.TextComponent = Nothing
        Me.RapidSpellAsYouTypePri.UnderlineColor = System.Drawing.Color.Red
        Me.RapidSpellAsYouTypePri.UnderlineStyle = Keyoti.RapidSpell.UnderlineStyle.SquigglyUnderline
        Me.RapidSpellAsYouTypePri.UpdateAllTextBoxes = True
        Me.RapidSpellAsYouTypePri.UserDictionaryFile = Nothing
        Me.RapidSpellAsYouTypePri.V2Parser = True
        Me.RapidSpellAsYouTypePri.WarnDuplicates = False
        '
        'RapidSpellAsYouTypeAlt
        '
        Me.RapidSpellAsYouTypeAlt.AddMenuText = "Add"
        Me.RapidSpellAsYouTypeAlt.AllowAnyCase = False
        Me.RapidSpellAsYouTypeAlt.AllowMixedCase = False
        Me.RapidSpellAsYouTypeAlt.AutoCorrectEnabled = True
        Me.RapidSpellAsYouTypeAlt.CheckAsYouType = True
        Me.RapidSpellAsYouTypeAlt.CheckCompoundWords = False
        Me.RapidSpellAsYouTypeAlt.CheckDisabledTextBoxes = False
        Me.RapidSpellAsYouTypeAlt.CheckReadOnlyTextBoxes = False
        Me.RapidSpellAsYouTypeAlt.ConsiderationRange = 500
        Me.RapidSpellAsYouTypeAlt.ContextMenuStripEnabled = True
        Me.RapidSpellAsYouTypeAlt.DictFilePath = Nothing
        Me.RapidSpellAsYouTypeAlt.FindCapitalizedSuggestions = True
        Me.RapidSpellAsYouTypeAlt.GUILanguage = Keyoti.RapidSpell.LanguageType.English
        Me.RapidSpellAsYouTypeAlt.IgnoreAllMenuText = "Ignore All"
        Me.RapidSpellAsYouTypeAlt.IgnoreCapitalizedWords = False
        Me.RapidSpellAsYouTypeAlt.IgnoreIncorrectSentenceCapitalization = True
        Me.RapidSpellAsYouTypeAlt.IgnoreInEnglishLowerCaseI = False
        Me.RapidSpellAsYouTypeAlt.IgnoreMenuText = "Ignore"
        Me.RapidSpellAsYouTypeAlt.IgnoreURLsAndEmailAddresses = True
        Me.RapidSpellAsYouTypeAlt.IgnoreWordsWithDigits = True
        Me.RapidSpellAsYouTypeAlt.IgnoreXML = True
        Me.RapidSpellAsYouTypeAlt.IncludeUserDictionaryInSuggestions = False
        Me.RapidSpellAsYouTypeAlt.LanguageParser = Keyoti.RapidSpell.LanguageType.English
        Me.RapidSpellAsYouTypeAlt.LookIntoHyphenatedText = False
        Me.RapidSpellAsYouTypeAlt.OptionsEnabled = True
        Me.RapidSpellAsYouTypeAlt.OptionsFileName = "RapidSpell_UserSettings.xml"
        Me.RapidSpellAsYouTypeAlt.OptionsStorageLocation = Keyoti.RapidSpell.Options.UserOptions.StorageType.IsolatedStorage
        Me.RapidSpellAsYouTypeAlt.RemoveDuplicateWordText = "Remove duplicate word"
        Me.RapidSpellAsYouTypeAlt.SeparateHyphenWords = False
        Me.RapidSpellAsYouTypeAlt.ShowAddMenuOption = True
        Me.RapidSpellAsYouTypeAlt.ShowCutCopyPasteMenuOnTextBoxBase = True
        Me.RapidSpellAsYouTypeAlt.ShowSuggestionsContextMenu = True
        Me.RapidSpellAsYouTypeAlt.ShowSuggestionsWhenTextIsSelected = False
        Me.RapidSpellAsYouTypeAlt.SuggestionsMethod = Keyoti.RapidSpell.SuggestionsMethodType.HunspellNoSplitSuggestions
        Me.RapidSpellAsYouTypeAlt.SuggestSplitWords = True
        Me.RapidSpellAsYouTypeAlt.TextBoxBase = Nothing
        Me.RapidSpellAsYouTypeAlt.TextComponent = Nothing
        Me.RapidSpellAsYouTypeAlt.UnderlineColor = System.Drawing.Color.Red
        Me.RapidSpellAsYouTypeAlt.UnderlineStyle = Keyoti.RapidSpell.UnderlineStyle.SquigglyUnderline
        Me.RapidSpellAsYouTypeAlt.UpdateAllTextBoxes = True
        Me.RapidSpellAsYouTypeAlt.UserDictionaryFile = Nothing
        Me.RapidSpellAsYouTypeAlt.V2Parser = True
        Me.RapidSpellAsYouTypeAlt.WarnDuplicates = False
        '
        'cmdNewPiece
        '
        Me.cmdNewPiece.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNewPiece.Location = New System.Drawing.Point(291, 535)
        Me.cmdNewPiece.Name = "cmdNewPiece"
        Me.cmdNewPiece.Size = New System.Drawing.Size(110, 21)
        Me.cmdNewPiece.TabIndex = 40
        Me.cmdNewPiece.Text = "New song &piece"
        Me.cmdNewPiece.UseVisualStyleBackColor = True
        '
        'cmdSplitPiece
        '
        Me.cmdSplitPiece.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSplitPiece.Location = New System.Drawing.Point(292, 560)
        Me.cmdSplitPiece.Name = "cmdSplitPiece"
        Me.cmdSplitPiece.Size = New System.Drawing.Size(109, 21)
        Me.cmdSplitPiece.TabIndex = 41
        Me.cmdSplitPiece.Text = "&Split piece at cursor"
        Me.cmdSplitPiece.UseVisualStyleBackColor = True
        '
        'frmSongEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(1002, 649)
        Me.Controls.Add(Me.cmdSplitPiece)
        Me.Controls.Add(Me.cmdNewPiece)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblMeasure)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.gbPlayOrder)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblPreviewTitle)
        Me.Controls.Add(Me.pnlSongControllerOthers)
        Me.Controls.Add(Me.pnlSongControllerVerses)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.txtCustom1)
        Me.Controls.Add(Me.txtCustom2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtPublisher)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.txtCopyright)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtCCLINumber)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtHymnalNumber)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCategory)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtAuthor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1019, 800)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 600)
        Me.Name = "frmSongEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Editing songs in:"
        Me.pnlSongControllerVerses.ResumeLayout(False)
        Me.pnlSongControllerOthers.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.PrimaryLanguagePage.ResumeLayout(False)
        Me.PrimaryLanguagePage.PerformLayout()
        Me.ChordsTabPage.ResumeLayout(False)
        Me.ChordsTabPage.PerformLayout()
        Me.AlternateLanguagePage.ResumeLayout(False)
        Me.AlternateLanguagePage.PerformLayout()
        Me.gbPlayOrder.ResumeLayout(False)
        Me.mnuPlayOrder.ResumeLayout(False)
        Me.mnuSongPieces.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
