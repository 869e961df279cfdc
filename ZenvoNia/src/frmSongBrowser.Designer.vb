<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSongBrowser
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSongBrowser))
        Me.dgvSongs = New System.Windows.Forms.DataGridView()
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Author = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Publisher = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Category = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Key = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HymnalNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FirstLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Copyright = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Notes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Custom1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Custom2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSelectSong = New System.Windows.Forms.Button()
        Me.cmdAddToCue = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboFilterList = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFilterContains = New System.Windows.Forms.TextBox()
        Me.cmdApplyFilter = New System.Windows.Forms.Button()
        Me.cmdClearFilter = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdOKColumns = New System.Windows.Forms.Button()
        Me.cmdSelectColumnsClose = New System.Windows.Forms.Button()
        Me.cmdCancelColumns = New System.Windows.Forms.Button()
        Me.cmdApplyColumns = New System.Windows.Forms.Button()
        Me.clbColumns = New System.Windows.Forms.CheckedListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdEditSong = New System.Windows.Forms.Button()
        Me.tmrPreview = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdFile = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuExportIncludeHeaders = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportToTextFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportToExcelFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdEdit = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuCopyIncludeHeaders = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyToClipboardNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyToClipboardTabdelimited = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdOptions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuSelectColumns = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdHelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpGettingStarted = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpQuickStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpTutorials = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.dgvSongs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvSongs
        '
        Me.dgvSongs.AllowUserToAddRows = False
        Me.dgvSongs.AllowUserToDeleteRows = False
        Me.dgvSongs.AllowUserToOrderColumns = True
        Me.dgvSongs.AllowUserToResizeRows = False
        Me.dgvSongs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSongs.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSongs.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvSongs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSongs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Title, Me.Author, Me.Publisher, Me.Category, Me.Key, Me.HymnalNumber, Me.FirstLine, Me.Copyright, Me.Notes, Me.Custom1, Me.Custom2})
        Me.dgvSongs.Location = New System.Drawing.Point(12, 78)
        Me.dgvSongs.MultiSelect = False
        Me.dgvSongs.Name = "dgvSongs"
        Me.dgvSongs.ReadOnly = True
        Me.dgvSongs.RowHeadersVisible = False
        Me.dgvSongs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSongs.Size = New System.Drawing.Size(754, 389)
        Me.dgvSongs.TabIndex = 0
        '
        'Title
        '
        Me.Title.FillWeight = 125.0!
        Me.Title.HeaderText = "Title"
        Me.Title.Name = "Title"
        Me.Title.ReadOnly = True
        '
        'Author
        '
        Me.Author.HeaderText = "Author"
        Me.Author.Name = "Author"
        Me.Author.ReadOnly = True
        '
        'Publisher
        '
        Me.Publisher.HeaderText = "Publisher"
        Me.Publisher.Name = "Publisher"
        Me.Publisher.ReadOnly = True
        '
        'Category
        '
        Me.Category.HeaderText = "Category"
        Me.Category.Name = "Category"
        Me.Category.ReadOnly = True
        '
        'Key
        '
        Me.Key.FillWeight = 35.0!
        Me.Key.HeaderText = "Key"
        Me.Key.Name = "Key"
        Me.Key.ReadOnly = True
        '
        'HymnalNumber
        '
        Me.HymnalNumber.FillWeight = 45.0!
        Me.HymnalNumber.HeaderText = "Number"
        Me.HymnalNumber.Name = "HymnalNumber"
        Me.HymnalNumber.ReadOnly = True
        '
        'FirstLine
        '
        Me.FirstLine.HeaderText = "First line"
        Me.FirstLine.Name = "FirstLine"
        Me.FirstLine.ReadOnly = True
        '
        'Copyright
        '
        Me.Copyright.FillWeight = 50.0!
        Me.Copyright.HeaderText = "Copyright"
        Me.Copyright.Name = "Copyright"
        Me.Copyright.ReadOnly = True
        Me.Copyright.Visible = False
        '
        'Notes
        '
        Me.Notes.FillWeight = 50.0!
        Me.Notes.HeaderText = "Notes"
        Me.Notes.Name = "Notes"
        Me.Notes.ReadOnly = True
        Me.Notes.Visible = False
        '
        'Custom1
        '
        Me.Custom1.FillWeight = 40.0!
        Me.Custom1.HeaderText = "Custom 1"
        Me.Custom1.Name = "Custom1"
        Me.Custom1.ReadOnly = True
        Me.Custom1.Visible = False
        '
        'Custom2
        '
        Me.Custom2.FillWeight = 40.0!
        Me.Custom2.HeaderText = "Custom 2"
        Me.Custom2.Name = "Custom2"
        Me.Custom2.ReadOnly = True
        Me.Custom2.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(705, 38)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(61, 23)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSelectSong
        '
        Me.cmdSelectSong.Location = New System.Drawing.Point(523, 38)
        Me.cmdSelectSong.Name = "cmdSelectSong"
        Me.cmdSelectSong.Size = New System.Drawing.Size(85, 23)
        Me.cmdSelectSong.TabIndex = 6
        Me.cmdSelectSong.Text = "Select song"
        Me.cmdSelectSong.UseVisualStyleBackColor = True
        '
        'cmdAddToCue
        '
        Me.cmdAddToCue.Location = New System.Drawing.Point(614, 38)
        Me.cmdAddToCue.Name = "cmdAddToCue"
        Me.cmdAddToCue.Size = New System.Drawing.Size(85, 23)
        Me.cmdAddToCue.TabIndex = 7
        Me.cmdAddToCue.Text = "Add to cue"
        Me.cmdAddToCue.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Search:"
        '
        'cboFilterList
        '
        Me.cboFilterList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilterList.FormattingEnabled = True
        Me.cboFilterList.Items.AddRange(New Object() {"Lyrics", "Title", "Author", "Publisher", "Category", "Key", "Hymnal #", "First line"})
        Me.cboFilterList.Location = New System.Drawing.Point(55, 40)
        Me.cboFilterList.Name = "cboFilterList"
        Me.cboFilterList.Size = New System.Drawing.Size(79, 21)
        Me.cboFilterList.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(138, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "contains:"
        '
        'txtFilterContains
        '
        Me.txtFilterContains.Location = New System.Drawing.Point(187, 40)
        Me.txtFilterContains.Name = "txtFilterContains"
        Me.txtFilterContains.Size = New System.Drawing.Size(118, 20)
        Me.txtFilterContains.TabIndex = 0
        '
        'cmdApplyFilter
        '
        Me.cmdApplyFilter.Location = New System.Drawing.Point(311, 38)
        Me.cmdApplyFilter.Name = "cmdApplyFilter"
        Me.cmdApplyFilter.Size = New System.Drawing.Size(42, 23)
        Me.cmdApplyFilter.TabIndex = 3
        Me.cmdApplyFilter.Text = "Apply"
        Me.cmdApplyFilter.UseVisualStyleBackColor = True
        '
        'cmdClearFilter
        '
        Me.cmdClearFilter.Location = New System.Drawing.Point(359, 38)
        Me.cmdClearFilter.Name = "cmdClearFilter"
        Me.cmdClearFilter.Size = New System.Drawing.Size(40, 23)
        Me.cmdClearFilter.TabIndex = 4
        Me.cmdClearFilter.Text = "Clear"
        Me.cmdClearFilter.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmdOKColumns)
        Me.Panel1.Controls.Add(Me.cmdSelectColumnsClose)
        Me.Panel1.Controls.Add(Me.cmdCancelColumns)
        Me.Panel1.Controls.Add(Me.cmdApplyColumns)
        Me.Panel1.Controls.Add(Me.clbColumns)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(224, 134)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(327, 295)
        Me.Panel1.TabIndex = 11
        Me.Panel1.Visible = False
        '
        'cmdOKColumns
        '
        Me.cmdOKColumns.Location = New System.Drawing.Point(123, 253)
        Me.cmdOKColumns.Name = "cmdOKColumns"
        Me.cmdOKColumns.Size = New System.Drawing.Size(62, 22)
        Me.cmdOKColumns.TabIndex = 11
        Me.cmdOKColumns.Text = "Ok"
        Me.cmdOKColumns.UseVisualStyleBackColor = True
        '
        'cmdSelectColumnsClose
        '
        Me.cmdSelectColumnsClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSelectColumnsClose.BackgroundImage = CType(resources.GetObject("cmdSelectColumnsClose.BackgroundImage"), System.Drawing.Image)
        Me.cmdSelectColumnsClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSelectColumnsClose.Location = New System.Drawing.Point(306, -2)
        Me.cmdSelectColumnsClose.Name = "cmdSelectColumnsClose"
        Me.cmdSelectColumnsClose.Size = New System.Drawing.Size(20, 19)
        Me.cmdSelectColumnsClose.TabIndex = 13
        Me.cmdSelectColumnsClose.UseVisualStyleBackColor = True
        '
        'cmdCancelColumns
        '
        Me.cmdCancelColumns.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdCancelColumns.Location = New System.Drawing.Point(218, 252)
        Me.cmdCancelColumns.Name = "cmdCancelColumns"
        Me.cmdCancelColumns.Size = New System.Drawing.Size(71, 23)
        Me.cmdCancelColumns.TabIndex = 12
        Me.cmdCancelColumns.Text = "Cancel"
        Me.cmdCancelColumns.UseVisualStyleBackColor = True
        '
        'cmdApplyColumns
        '
        Me.cmdApplyColumns.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdApplyColumns.Location = New System.Drawing.Point(36, 252)
        Me.cmdApplyColumns.Name = "cmdApplyColumns"
        Me.cmdApplyColumns.Size = New System.Drawing.Size(71, 23)
        Me.cmdApplyColumns.TabIndex = 10
        Me.cmdApplyColumns.Text = "Apply"
        Me.cmdApplyColumns.UseVisualStyleBackColor = True
        '
        'clbColumns
        '
        Me.clbColumns.CheckOnClick = True
        Me.clbColumns.FormattingEnabled = True
        Me.clbColumns.Items.AddRange(New Object() {"Title", "Author", "Publisher", "Category", "Key", "HymnalNumber", "FirstLine", "Copyright", "Notes", "Custom1", "Custom2"})
        Me.clbColumns.Location = New System.Drawing.Point(64, 45)
        Me.clbColumns.Name = "clbColumns"
        Me.clbColumns.Size = New System.Drawing.Size(193, 184)
        Me.clbColumns.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(108, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Select columns:"
        '
        'cmdEditSong
        '
        Me.cmdEditSong.Location = New System.Drawing.Point(432, 38)
        Me.cmdEditSong.Name = "cmdEditSong"
        Me.cmdEditSong.Size = New System.Drawing.Size(85, 23)
        Me.cmdEditSong.TabIndex = 5
        Me.cmdEditSong.Text = "Edit song"
        Me.cmdEditSong.UseVisualStyleBackColor = True
        '
        'tmrPreview
        '
        Me.tmrPreview.Interval = 250
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdFile, Me.cmdEdit, Me.cmdOptions, Me.cmdHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(775, 25)
        Me.ToolStrip1.TabIndex = 12
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdFile
        '
        Me.cmdFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExportIncludeHeaders, Me.mnuExportToTextFile, Me.mnuExportToExcelFile})
        Me.cmdFile.Image = CType(resources.GetObject("cmdFile.Image"), System.Drawing.Image)
        Me.cmdFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.Size = New System.Drawing.Size(54, 22)
        Me.cmdFile.Text = "File"
        '
        'mnuExportIncludeHeaders
        '
        Me.mnuExportIncludeHeaders.Checked = True
        Me.mnuExportIncludeHeaders.CheckOnClick = True
        Me.mnuExportIncludeHeaders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuExportIncludeHeaders.Name = "mnuExportIncludeHeaders"
        Me.mnuExportIncludeHeaders.Size = New System.Drawing.Size(252, 22)
        Me.mnuExportIncludeHeaders.Text = "Include headers"
        '
        'mnuExportToTextFile
        '
        Me.mnuExportToTextFile.Name = "mnuExportToTextFile"
        Me.mnuExportToTextFile.Size = New System.Drawing.Size(252, 22)
        Me.mnuExportToTextFile.Text = "Export search results to text file..."
        '
        'mnuExportToExcelFile
        '
        Me.mnuExportToExcelFile.Name = "mnuExportToExcelFile"
        Me.mnuExportToExcelFile.Size = New System.Drawing.Size(252, 22)
        Me.mnuExportToExcelFile.Text = "Export search results to Excel file..."
        '
        'cmdEdit
        '
        Me.cmdEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopyIncludeHeaders, Me.mnuCopyToClipboardNormal, Me.mnuCopyToClipboardTabdelimited})
        Me.cmdEdit.Image = CType(resources.GetObject("cmdEdit.Image"), System.Drawing.Image)
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(56, 22)
        Me.cmdEdit.Text = "Edit"
        '
        'mnuCopyIncludeHeaders
        '
        Me.mnuCopyIncludeHeaders.Checked = True
        Me.mnuCopyIncludeHeaders.CheckOnClick = True
        Me.mnuCopyIncludeHeaders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuCopyIncludeHeaders.Name = "mnuCopyIncludeHeaders"
        Me.mnuCopyIncludeHeaders.Size = New System.Drawing.Size(327, 22)
        Me.mnuCopyIncludeHeaders.Text = "Include headers"
        '
        'mnuCopyToClipboardNormal
        '
        Me.mnuCopyToClipboardNormal.Name = "mnuCopyToClipboardNormal"
        Me.mnuCopyToClipboardNormal.Size = New System.Drawing.Size(327, 22)
        Me.mnuCopyToClipboardNormal.Text = "Copy search results to clipboard normal..."
        '
        'mnuCopyToClipboardTabdelimited
        '
        Me.mnuCopyToClipboardTabdelimited.Name = "mnuCopyToClipboardTabdelimited"
        Me.mnuCopyToClipboardTabdelimited.Size = New System.Drawing.Size(327, 22)
        Me.mnuCopyToClipboardTabdelimited.Text = "Copy search results to clipboard tab-delimited..."
        '
        'cmdOptions
        '
        Me.cmdOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSelectColumns})
        Me.cmdOptions.Image = CType(resources.GetObject("cmdOptions.Image"), System.Drawing.Image)
        Me.cmdOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOptions.Name = "cmdOptions"
        Me.cmdOptions.Size = New System.Drawing.Size(78, 22)
        Me.cmdOptions.Text = "Options"
        '
        'mnuSelectColumns
        '
        Me.mnuSelectColumns.Name = "mnuSelectColumns"
        Me.mnuSelectColumns.Size = New System.Drawing.Size(163, 22)
        Me.mnuSelectColumns.Text = "Select columns..."
        '
        'cmdHelp
        '
        Me.cmdHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpAbout, Me.ToolStripSeparator1, Me.mnuHelp, Me.mnuHelpGettingStarted, Me.mnuHelpQuickStart, Me.mnuHelpTutorials, Me.mnuHelpContents, Me.ToolStripSeparator2, Me.mnuWebsite})
        Me.cmdHelp.Image = CType(resources.GetObject("cmdHelp.Image"), System.Drawing.Image)
        Me.cmdHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(61, 22)
        Me.cmdHelp.Text = "Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(219, 22)
        Me.mnuHelpAbout.Text = "About..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(216, 6)
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(219, 22)
        Me.mnuHelp.Text = "Song search+Browse help..."
        '
        'mnuHelpGettingStarted
        '
        Me.mnuHelpGettingStarted.Name = "mnuHelpGettingStarted"
        Me.mnuHelpGettingStarted.Size = New System.Drawing.Size(219, 22)
        Me.mnuHelpGettingStarted.Text = "Getting started manual..."
        '
        'mnuHelpQuickStart
        '
        Me.mnuHelpQuickStart.Name = "mnuHelpQuickStart"
        Me.mnuHelpQuickStart.Size = New System.Drawing.Size(219, 22)
        Me.mnuHelpQuickStart.Text = "Quick start guide..."
        '
        'mnuHelpTutorials
        '
        Me.mnuHelpTutorials.Name = "mnuHelpTutorials"
        Me.mnuHelpTutorials.Size = New System.Drawing.Size(219, 22)
        Me.mnuHelpTutorials.Text = "Tutorials..."
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Size = New System.Drawing.Size(219, 22)
        Me.mnuHelpContents.Text = "Help contents..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(216, 6)
        '
        'mnuWebsite
        '
        Me.mnuWebsite.Name = "mnuWebsite"
        Me.mnuWebsite.Size = New System.Drawing.Size(219, 22)
        Me.mnuWebsite.Text = "Web site..."
        '
        'frmSongBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(775, 479)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmdEditSong)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdClearFilter)
        Me.Controls.Add(Me.cmdApplyFilter)
        Me.Controls.Add(Me.txtFilterContains)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboFilterList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdAddToCue)
        Me.Controls.Add(Me.cmdSelectSong)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.dgvSongs)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(790, 515)
        Me.Name = "frmSongBrowser"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Browsing songs in: "
        Me.TopMost = True
        CType(Me.dgvSongs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvSongs As System.Windows.Forms.DataGridView
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSelectSong As System.Windows.Forms.Button
    Friend WithEvents cmdAddToCue As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboFilterList As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFilterContains As System.Windows.Forms.TextBox
    Friend WithEvents cmdApplyFilter As System.Windows.Forms.Button
    Friend WithEvents cmdClearFilter As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdCancelColumns As System.Windows.Forms.Button
    Friend WithEvents cmdApplyColumns As System.Windows.Forms.Button
    Friend WithEvents clbColumns As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdSelectColumnsClose As System.Windows.Forms.Button
    Friend WithEvents cmdOKColumns As System.Windows.Forms.Button
    Friend WithEvents cmdEditSong As System.Windows.Forms.Button
    Friend WithEvents Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Author As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Publisher As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Category As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Key As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HymnalNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FirstLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Copyright As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Notes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Custom1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Custom2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tmrPreview As System.Windows.Forms.Timer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdFile As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuExportToTextFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExportToExcelFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuCopyToClipboardNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyToClipboardTabdelimited As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdOptions As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuSelectColumns As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpGettingStarted As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpQuickStart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpTutorials As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuWebsite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyIncludeHeaders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuExportIncludeHeaders As System.Windows.Forms.ToolStripMenuItem
End Class
