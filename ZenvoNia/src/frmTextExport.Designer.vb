<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTextExport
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
        Me.clstSongs = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSelectExxportFolder = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtExportFolder = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.cmdSelectAll = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkIncludePrintOrders = New System.Windows.Forms.CheckBox()
        Me.chkIncludePlayOrders = New System.Windows.Forms.CheckBox()
        Me.chkIncludeAltLang = New System.Windows.Forms.CheckBox()
        Me.chkIncludeChords = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'clstSongs
        '
        Me.clstSongs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clstSongs.CheckOnClick = True
        Me.clstSongs.FormattingEnabled = True
        Me.clstSongs.Location = New System.Drawing.Point(12, 31)
        Me.clstSongs.Name = "clstSongs"
        Me.clstSongs.Size = New System.Drawing.Size(246, 289)
        Me.clstSongs.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select song(s) to export"
        '
        'cmdSelectExxportFolder
        '
        Me.cmdSelectExxportFolder.Location = New System.Drawing.Point(267, 73)
        Me.cmdSelectExxportFolder.Name = "cmdSelectExxportFolder"
        Me.cmdSelectExxportFolder.Size = New System.Drawing.Size(186, 23)
        Me.cmdSelectExxportFolder.TabIndex = 2
        Me.cmdSelectExxportFolder.Text = "Select export folder..."
        Me.cmdSelectExxportFolder.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(264, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Export files to:"
        '
        'txtExportFolder
        '
        Me.txtExportFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExportFolder.Location = New System.Drawing.Point(267, 47)
        Me.txtExportFolder.Name = "txtExportFolder"
        Me.txtExportFolder.ReadOnly = True
        Me.txtExportFolder.Size = New System.Drawing.Size(415, 20)
        Me.txtExportFolder.TabIndex = 4
        '
        'cmdExport
        '
        Me.cmdExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExport.Location = New System.Drawing.Point(360, 331)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(156, 23)
        Me.cmdExport.TabIndex = 5
        Me.cmdExport.Text = "Export selected songs"
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSelectAll.Location = New System.Drawing.Point(96, 331)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.Size = New System.Drawing.Size(81, 23)
        Me.cmdSelectAll.TabIndex = 6
        Me.cmdSelectAll.Text = "Select all"
        Me.cmdSelectAll.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(523, 331)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "Cancel"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.Location = New System.Drawing.Point(607, 331)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(75, 23)
        Me.cmdHelp.TabIndex = 9
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkIncludePrintOrders)
        Me.GroupBox1.Controls.Add(Me.chkIncludePlayOrders)
        Me.GroupBox1.Controls.Add(Me.chkIncludeAltLang)
        Me.GroupBox1.Location = New System.Drawing.Point(271, 171)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(312, 128)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "These options are compatible with PridaTia import only:"
        '
        'chkIncludePrintOrders
        '
        Me.chkIncludePrintOrders.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkIncludePrintOrders.AutoSize = True
        Me.chkIncludePrintOrders.Location = New System.Drawing.Point(36, 86)
        Me.chkIncludePrintOrders.Name = "chkIncludePrintOrders"
        Me.chkIncludePrintOrders.Size = New System.Drawing.Size(116, 17)
        Me.chkIncludePrintOrders.TabIndex = 2
        Me.chkIncludePrintOrders.Text = "Include print orders"
        Me.chkIncludePrintOrders.UseVisualStyleBackColor = True
        '
        'chkIncludePlayOrders
        '
        Me.chkIncludePlayOrders.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkIncludePlayOrders.AutoSize = True
        Me.chkIncludePlayOrders.Location = New System.Drawing.Point(36, 63)
        Me.chkIncludePlayOrders.Name = "chkIncludePlayOrders"
        Me.chkIncludePlayOrders.Size = New System.Drawing.Size(115, 17)
        Me.chkIncludePlayOrders.TabIndex = 1
        Me.chkIncludePlayOrders.Text = "Include play orders"
        Me.chkIncludePlayOrders.UseVisualStyleBackColor = True
        '
        'chkIncludeAltLang
        '
        Me.chkIncludeAltLang.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkIncludeAltLang.AutoSize = True
        Me.chkIncludeAltLang.Location = New System.Drawing.Point(36, 40)
        Me.chkIncludeAltLang.Name = "chkIncludeAltLang"
        Me.chkIncludeAltLang.Size = New System.Drawing.Size(224, 17)
        Me.chkIncludeAltLang.TabIndex = 0
        Me.chkIncludeAltLang.Text = "Include alternate language lyrics if present"
        Me.chkIncludeAltLang.UseVisualStyleBackColor = True
        '
        'chkIncludeChords
        '
        Me.chkIncludeChords.AutoSize = True
        Me.chkIncludeChords.Location = New System.Drawing.Point(271, 122)
        Me.chkIncludeChords.Name = "chkIncludeChords"
        Me.chkIncludeChords.Size = New System.Drawing.Size(142, 17)
        Me.chkIncludeChords.TabIndex = 10
        Me.chkIncludeChords.Text = "Include chords if present"
        Me.chkIncludeChords.UseVisualStyleBackColor = True
        '
        'frmTextExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 372)
        Me.Controls.Add(Me.chkIncludeChords)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSelectAll)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.txtExportFolder)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdSelectExxportFolder)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.clstSongs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTextExport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Exporting songs to text files"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents clstSongs As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSelectExxportFolder As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtExportFolder As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents cmdSelectAll As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkIncludePrintOrders As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludePlayOrders As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeAltLang As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeChords As System.Windows.Forms.CheckBox
End Class
