<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormattedCopyPrint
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormattedCopyPrint))
        Me.cmdCopyPrint = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveFormat = New System.Windows.Forms.Button()
        Me.lvwFormat = New System.Windows.Forms.ListView()
        Me.Column1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Column2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnuFormat = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuRemoveItems = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSwitchTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.lvwPieces = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtPreview = New System.Windows.Forms.TextBox()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.cmdInsert = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblPrintOrder = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.cmdToggleText = New System.Windows.Forms.Button()
        Me.gbSpacing = New System.Windows.Forms.GroupBox()
        Me.optTripple = New System.Windows.Forms.RadioButton()
        Me.optDouble = New System.Windows.Forms.RadioButton()
        Me.optSingle = New System.Windows.Forms.RadioButton()
        Me.chkAltLang = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmdFont = New System.Windows.Forms.Button()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.chkIncludeKey = New System.Windows.Forms.CheckBox()
        Me.chkIncludeHymnalNumber = New System.Windows.Forms.CheckBox()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.chkChords = New System.Windows.Forms.CheckBox()
        Me.lblMeasure1 = New System.Windows.Forms.Label()
        Me.lblMeasure2 = New System.Windows.Forms.Label()
        Me.mnuFormat.SuspendLayout()
        Me.gbSpacing.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCopyPrint
        '
        Me.cmdCopyPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopyPrint.Location = New System.Drawing.Point(538, 510)
        Me.cmdCopyPrint.Name = "cmdCopyPrint"
        Me.cmdCopyPrint.Size = New System.Drawing.Size(84, 23)
        Me.cmdCopyPrint.TabIndex = 11
        Me.cmdCopyPrint.Text = "Copy/Print"
        Me.cmdCopyPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCopyPrint.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(715, 510)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(61, 23)
        Me.cmdClose.TabIndex = 12
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveFormat
        '
        Me.cmdSaveFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveFormat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSaveFormat.Location = New System.Drawing.Point(446, 510)
        Me.cmdSaveFormat.Name = "cmdSaveFormat"
        Me.cmdSaveFormat.Size = New System.Drawing.Size(86, 23)
        Me.cmdSaveFormat.TabIndex = 10
        Me.cmdSaveFormat.Text = "Save format"
        Me.cmdSaveFormat.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSaveFormat.UseVisualStyleBackColor = True
        '
        'lvwFormat
        '
        Me.lvwFormat.AllowDrop = True
        Me.lvwFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwFormat.AutoArrange = False
        Me.lvwFormat.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Column1, Me.Column2})
        Me.lvwFormat.ContextMenuStrip = Me.mnuFormat
        Me.lvwFormat.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwFormat.HideSelection = False
        Me.lvwFormat.LabelWrap = False
        Me.lvwFormat.Location = New System.Drawing.Point(212, 72)
        Me.lvwFormat.MultiSelect = False
        Me.lvwFormat.Name = "lvwFormat"
        Me.lvwFormat.Size = New System.Drawing.Size(210, 333)
        Me.lvwFormat.TabIndex = 1
        Me.lvwFormat.UseCompatibleStateImageBehavior = False
        Me.lvwFormat.View = System.Windows.Forms.View.Details
        '
        'Column1
        '
        Me.Column1.Text = ""
        Me.Column1.Width = 90
        '
        'Column2
        '
        Me.Column2.Text = ""
        Me.Column2.Width = 90
        '
        'mnuFormat
        '
        Me.mnuFormat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRemoveItems, Me.mnuSwitchTo})
        Me.mnuFormat.Name = "mnuFormat"
        Me.mnuFormat.Size = New System.Drawing.Size(204, 48)
        '
        'mnuRemoveItems
        '
        Me.mnuRemoveItems.Name = "mnuRemoveItems"
        Me.mnuRemoveItems.Size = New System.Drawing.Size(203, 22)
        Me.mnuRemoveItems.Text = "Remove selected item(s)"
        '
        'mnuSwitchTo
        '
        Me.mnuSwitchTo.Name = "mnuSwitchTo"
        Me.mnuSwitchTo.Size = New System.Drawing.Size(203, 22)
        Me.mnuSwitchTo.Text = "Switch to"
        '
        'lvwPieces
        '
        Me.lvwPieces.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwPieces.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.lvwPieces.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwPieces.HideSelection = False
        Me.lvwPieces.Location = New System.Drawing.Point(12, 72)
        Me.lvwPieces.Name = "lvwPieces"
        Me.lvwPieces.Size = New System.Drawing.Size(102, 333)
        Me.lvwPieces.TabIndex = 0
        Me.lvwPieces.UseCompatibleStateImageBehavior = False
        Me.lvwPieces.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 85
        '
        'txtPreview
        '
        Me.txtPreview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPreview.BackColor = System.Drawing.Color.White
        Me.txtPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreview.Location = New System.Drawing.Point(447, 72)
        Me.txtPreview.Multiline = True
        Me.txtPreview.Name = "txtPreview"
        Me.txtPreview.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtPreview.Size = New System.Drawing.Size(329, 405)
        Me.txtPreview.TabIndex = 38
        Me.txtPreview.TabStop = False
        Me.txtPreview.WordWrap = False
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(120, 121)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(60, 21)
        Me.cmdAdd.TabIndex = 2
        Me.cmdAdd.Text = "Add"
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(142, 285)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(64, 21)
        Me.cmdRemove.TabIndex = 4
        Me.cmdRemove.Text = "Remove"
        Me.cmdRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'cmdInsert
        '
        Me.cmdInsert.Location = New System.Drawing.Point(120, 147)
        Me.cmdInsert.Name = "cmdInsert"
        Me.cmdInsert.Size = New System.Drawing.Size(60, 21)
        Me.cmdInsert.TabIndex = 3
        Me.cmdInsert.Text = "Insert"
        Me.cmdInsert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdInsert.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Song parts:"
        '
        'lblPrintOrder
        '
        Me.lblPrintOrder.AutoSize = True
        Me.lblPrintOrder.Location = New System.Drawing.Point(286, 56)
        Me.lblPrintOrder.Name = "lblPrintOrder"
        Me.lblPrintOrder.Size = New System.Drawing.Size(63, 13)
        Me.lblPrintOrder.TabIndex = 43
        Me.lblPrintOrder.Text = "Print format:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(543, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Formatted print preview:"
        '
        'lblPrompt
        '
        Me.lblPrompt.Location = New System.Drawing.Point(12, 9)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(704, 37)
        Me.lblPrompt.TabIndex = 45
        Me.lblPrompt.Text = resources.GetString("lblPrompt.Text")
        '
        'cmdToggleText
        '
        Me.cmdToggleText.Location = New System.Drawing.Point(134, 311)
        Me.cmdToggleText.Name = "cmdToggleText"
        Me.cmdToggleText.Size = New System.Drawing.Size(72, 21)
        Me.cmdToggleText.TabIndex = 5
        Me.cmdToggleText.Text = "Toggle text"
        Me.cmdToggleText.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdToggleText.UseVisualStyleBackColor = True
        '
        'gbSpacing
        '
        Me.gbSpacing.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbSpacing.Controls.Add(Me.optTripple)
        Me.gbSpacing.Controls.Add(Me.optDouble)
        Me.gbSpacing.Controls.Add(Me.optSingle)
        Me.gbSpacing.Location = New System.Drawing.Point(12, 430)
        Me.gbSpacing.Name = "gbSpacing"
        Me.gbSpacing.Size = New System.Drawing.Size(159, 59)
        Me.gbSpacing.TabIndex = 46
        Me.gbSpacing.TabStop = False
        Me.gbSpacing.Text = "Line spacing"
        '
        'optTripple
        '
        Me.optTripple.AutoSize = True
        Me.optTripple.Location = New System.Drawing.Point(120, 36)
        Me.optTripple.Name = "optTripple"
        Me.optTripple.Size = New System.Drawing.Size(38, 17)
        Me.optTripple.TabIndex = 9
        Me.optTripple.TabStop = True
        Me.optTripple.Text = "3X"
        Me.optTripple.UseVisualStyleBackColor = True
        '
        'optDouble
        '
        Me.optDouble.AutoSize = True
        Me.optDouble.Location = New System.Drawing.Point(64, 36)
        Me.optDouble.Name = "optDouble"
        Me.optDouble.Size = New System.Drawing.Size(38, 17)
        Me.optDouble.TabIndex = 8
        Me.optDouble.TabStop = True
        Me.optDouble.Text = "2X"
        Me.optDouble.UseVisualStyleBackColor = True
        '
        'optSingle
        '
        Me.optSingle.AutoSize = True
        Me.optSingle.Location = New System.Drawing.Point(6, 36)
        Me.optSingle.Name = "optSingle"
        Me.optSingle.Size = New System.Drawing.Size(38, 17)
        Me.optSingle.TabIndex = 7
        Me.optSingle.TabStop = True
        Me.optSingle.Text = "1X"
        Me.optSingle.UseVisualStyleBackColor = True
        '
        'chkAltLang
        '
        Me.chkAltLang.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAltLang.AutoSize = True
        Me.chkAltLang.Location = New System.Drawing.Point(213, 516)
        Me.chkAltLang.Name = "chkAltLang"
        Me.chkAltLang.Size = New System.Drawing.Size(136, 17)
        Me.chkAltLang.TabIndex = 6
        Me.chkAltLang.Text = "Use alternate language"
        Me.chkAltLang.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'cmdFont
        '
        Me.cmdFont.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdFont.Location = New System.Drawing.Point(12, 510)
        Me.cmdFont.Name = "cmdFont"
        Me.cmdFont.Size = New System.Drawing.Size(75, 23)
        Me.cmdFont.TabIndex = 47
        Me.cmdFont.Text = "Font..."
        Me.cmdFont.UseVisualStyleBackColor = True
        '
        'lblFont
        '
        Me.lblFont.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFont.AutoSize = True
        Me.lblFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFont.Location = New System.Drawing.Point(93, 509)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(38, 25)
        Me.lblFont.TabIndex = 48
        Me.lblFont.Text = "Aa"
        '
        'chkIncludeKey
        '
        Me.chkIncludeKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkIncludeKey.AutoSize = True
        Me.chkIncludeKey.Location = New System.Drawing.Point(213, 436)
        Me.chkIncludeKey.Name = "chkIncludeKey"
        Me.chkIncludeKey.Size = New System.Drawing.Size(81, 17)
        Me.chkIncludeKey.TabIndex = 49
        Me.chkIncludeKey.Text = "Include key"
        Me.chkIncludeKey.UseVisualStyleBackColor = True
        '
        'chkIncludeHymnalNumber
        '
        Me.chkIncludeHymnalNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkIncludeHymnalNumber.AutoSize = True
        Me.chkIncludeHymnalNumber.Location = New System.Drawing.Point(213, 459)
        Me.chkIncludeHymnalNumber.Name = "chkIncludeHymnalNumber"
        Me.chkIncludeHymnalNumber.Size = New System.Drawing.Size(135, 17)
        Me.chkIncludeHymnalNumber.TabIndex = 50
        Me.chkIncludeHymnalNumber.Text = "Include hymnal number"
        Me.chkIncludeHymnalNumber.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.Location = New System.Drawing.Point(648, 510)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(61, 23)
        Me.cmdHelp.TabIndex = 52
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'chkChords
        '
        Me.chkChords.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkChords.AutoSize = True
        Me.chkChords.Location = New System.Drawing.Point(212, 493)
        Me.chkChords.Name = "chkChords"
        Me.chkChords.Size = New System.Drawing.Size(96, 17)
        Me.chkChords.TabIndex = 53
        Me.chkChords.Text = "Include chords"
        Me.chkChords.UseVisualStyleBackColor = True
        '
        'lblMeasure1
        '
        Me.lblMeasure1.AutoSize = True
        Me.lblMeasure1.Location = New System.Drawing.Point(380, 433)
        Me.lblMeasure1.Name = "lblMeasure1"
        Me.lblMeasure1.Size = New System.Drawing.Size(29, 13)
        Me.lblMeasure1.TabIndex = 54
        Me.lblMeasure1.Text = "WW"
        Me.lblMeasure1.Visible = False
        '
        'lblMeasure2
        '
        Me.lblMeasure2.AutoSize = True
        Me.lblMeasure2.Location = New System.Drawing.Point(380, 446)
        Me.lblMeasure2.Name = "lblMeasure2"
        Me.lblMeasure2.Size = New System.Drawing.Size(13, 13)
        Me.lblMeasure2.TabIndex = 55
        Me.lblMeasure2.Text = ".."
        Me.lblMeasure2.Visible = False
        '
        'frmFormattedCopyPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(789, 545)
        Me.Controls.Add(Me.lblMeasure2)
        Me.Controls.Add(Me.lblMeasure1)
        Me.Controls.Add(Me.chkChords)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.chkIncludeHymnalNumber)
        Me.Controls.Add(Me.chkIncludeKey)
        Me.Controls.Add(Me.lblFont)
        Me.Controls.Add(Me.cmdFont)
        Me.Controls.Add(Me.gbSpacing)
        Me.Controls.Add(Me.cmdToggleText)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.chkAltLang)
        Me.Controls.Add(Me.lblPrintOrder)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdInsert)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.txtPreview)
        Me.Controls.Add(Me.lvwPieces)
        Me.Controls.Add(Me.lvwFormat)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdCopyPrint)
        Me.Controls.Add(Me.cmdSaveFormat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFormattedCopyPrint"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Formatted song copy/print"
        Me.mnuFormat.ResumeLayout(False)
        Me.gbSpacing.ResumeLayout(False)
        Me.gbSpacing.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCopyPrint As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveFormat As System.Windows.Forms.Button
    Friend WithEvents lvwFormat As System.Windows.Forms.ListView
    Friend WithEvents lvwPieces As System.Windows.Forms.ListView
    Friend WithEvents txtPreview As System.Windows.Forms.TextBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents cmdInsert As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPrintOrder As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Column1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents Column2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdToggleText As System.Windows.Forms.Button
    Friend WithEvents gbSpacing As System.Windows.Forms.GroupBox
    Friend WithEvents optTripple As System.Windows.Forms.RadioButton
    Friend WithEvents optDouble As System.Windows.Forms.RadioButton
    Friend WithEvents optSingle As System.Windows.Forms.RadioButton
    Friend WithEvents chkAltLang As System.Windows.Forms.CheckBox
    Friend WithEvents mnuFormat As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuRemoveItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSwitchTo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cmdFont As System.Windows.Forms.Button
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents chkIncludeKey As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeHymnalNumber As System.Windows.Forms.CheckBox
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents chkChords As System.Windows.Forms.CheckBox
    Friend WithEvents lblMeasure1 As System.Windows.Forms.Label
    Friend WithEvents lblMeasure2 As System.Windows.Forms.Label
End Class
