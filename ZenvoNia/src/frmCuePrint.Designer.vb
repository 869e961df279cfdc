<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCuePrint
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
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkFormatUseAltLang = New System.Windows.Forms.CheckBox()
        Me.chkFormatIncludeKey = New System.Windows.Forms.CheckBox()
        Me.chkAnnouncementFullText = New System.Windows.Forms.CheckBox()
        Me.chkBibleFullText = New System.Windows.Forms.CheckBox()
        Me.chkSongsFulltext = New System.Windows.Forms.CheckBox()
        Me.chkSepPage = New System.Windows.Forms.CheckBox()
        Me.cmdFont = New System.Windows.Forms.Button()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkFormatChords = New System.Windows.Forms.CheckBox()
        Me.optFullTextQuick = New System.Windows.Forms.RadioButton()
        Me.optFullTextFormatted = New System.Windows.Forms.RadioButton()
        Me.lblMeasure1 = New System.Windows.Forms.Label()
        Me.lblMeasure2 = New System.Windows.Forms.Label()
        Me.chkFormatIncludeHymnal = New System.Windows.Forms.CheckBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.Location = New System.Drawing.Point(273, 307)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(75, 23)
        Me.cmdPrint.TabIndex = 7
        Me.cmdPrint.Text = "Print..."
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(354, 307)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.chkFormatIncludeKey)
        Me.GroupBox2.Controls.Add(Me.chkAnnouncementFullText)
        Me.GroupBox2.Controls.Add(Me.chkFormatIncludeHymnal)
        Me.GroupBox2.Controls.Add(Me.chkBibleFullText)
        Me.GroupBox2.Controls.Add(Me.chkSongsFulltext)
        Me.GroupBox2.Controls.Add(Me.chkSepPage)
        Me.GroupBox2.Controls.Add(Me.cmdFont)
        Me.GroupBox2.Controls.Add(Me.lblFont)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(417, 274)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        '
        'chkFormatUseAltLang
        '
        Me.chkFormatUseAltLang.AutoSize = True
        Me.chkFormatUseAltLang.Location = New System.Drawing.Point(219, 51)
        Me.chkFormatUseAltLang.Name = "chkFormatUseAltLang"
        Me.chkFormatUseAltLang.Size = New System.Drawing.Size(136, 17)
        Me.chkFormatUseAltLang.TabIndex = 2
        Me.chkFormatUseAltLang.Text = "Use alternate language"
        Me.chkFormatUseAltLang.UseVisualStyleBackColor = True
        '
        'chkFormatIncludeKey
        '
        Me.chkFormatIncludeKey.AutoSize = True
        Me.chkFormatIncludeKey.Location = New System.Drawing.Point(261, 172)
        Me.chkFormatIncludeKey.Name = "chkFormatIncludeKey"
        Me.chkFormatIncludeKey.Size = New System.Drawing.Size(81, 17)
        Me.chkFormatIncludeKey.TabIndex = 1
        Me.chkFormatIncludeKey.Text = "Include key"
        Me.chkFormatIncludeKey.UseVisualStyleBackColor = True
        Me.chkFormatIncludeKey.Visible = False
        '
        'chkAnnouncementFullText
        '
        Me.chkAnnouncementFullText.AutoSize = True
        Me.chkAnnouncementFullText.Location = New System.Drawing.Point(27, 198)
        Me.chkAnnouncementFullText.Name = "chkAnnouncementFullText"
        Me.chkAnnouncementFullText.Size = New System.Drawing.Size(202, 17)
        Me.chkAnnouncementFullText.TabIndex = 4
        Me.chkAnnouncementFullText.Text = "Print/copy full text of announcements"
        Me.chkAnnouncementFullText.UseVisualStyleBackColor = True
        '
        'chkBibleFullText
        '
        Me.chkBibleFullText.AutoSize = True
        Me.chkBibleFullText.Location = New System.Drawing.Point(27, 175)
        Me.chkBibleFullText.Name = "chkBibleFullText"
        Me.chkBibleFullText.Size = New System.Drawing.Size(182, 17)
        Me.chkBibleFullText.TabIndex = 3
        Me.chkBibleFullText.Text = "Print/copy full text of bible verses"
        Me.chkBibleFullText.UseVisualStyleBackColor = True
        '
        'chkSongsFulltext
        '
        Me.chkSongsFulltext.AutoSize = True
        Me.chkSongsFulltext.Location = New System.Drawing.Point(27, 19)
        Me.chkSongsFulltext.Name = "chkSongsFulltext"
        Me.chkSongsFulltext.Size = New System.Drawing.Size(154, 17)
        Me.chkSongsFulltext.TabIndex = 0
        Me.chkSongsFulltext.Text = "Print/copy full text of songs"
        Me.chkSongsFulltext.UseVisualStyleBackColor = True
        '
        'chkSepPage
        '
        Me.chkSepPage.AutoSize = True
        Me.chkSepPage.Location = New System.Drawing.Point(27, 221)
        Me.chkSepPage.Name = "chkSepPage"
        Me.chkSepPage.Size = New System.Drawing.Size(191, 17)
        Me.chkSepPage.TabIndex = 5
        Me.chkSepPage.Text = "Print each item on a separate page"
        Me.chkSepPage.UseVisualStyleBackColor = True
        Me.chkSepPage.Visible = False
        '
        'cmdFont
        '
        Me.cmdFont.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFont.Location = New System.Drawing.Point(279, 195)
        Me.cmdFont.Name = "cmdFont"
        Me.cmdFont.Size = New System.Drawing.Size(80, 23)
        Me.cmdFont.TabIndex = 6
        Me.cmdFont.Text = "Print font..."
        Me.cmdFont.UseVisualStyleBackColor = True
        '
        'lblFont
        '
        Me.lblFont.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFont.AutoSize = True
        Me.lblFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFont.Location = New System.Drawing.Point(365, 195)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(38, 25)
        Me.lblFont.TabIndex = 10
        Me.lblFont.Text = "Aa"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkFormatUseAltLang)
        Me.GroupBox1.Controls.Add(Me.chkFormatChords)
        Me.GroupBox1.Controls.Add(Me.optFullTextQuick)
        Me.GroupBox1.Controls.Add(Me.optFullTextFormatted)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(18, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(385, 81)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Song full text options:"
        '
        'chkFormatChords
        '
        Me.chkFormatChords.AutoSize = True
        Me.chkFormatChords.Location = New System.Drawing.Point(219, 27)
        Me.chkFormatChords.Name = "chkFormatChords"
        Me.chkFormatChords.Size = New System.Drawing.Size(96, 17)
        Me.chkFormatChords.TabIndex = 3
        Me.chkFormatChords.Text = "Include chords"
        Me.chkFormatChords.UseVisualStyleBackColor = True
        '
        'optFullTextQuick
        '
        Me.optFullTextQuick.AutoSize = True
        Me.optFullTextQuick.Checked = True
        Me.optFullTextQuick.Location = New System.Drawing.Point(28, 25)
        Me.optFullTextQuick.Name = "optFullTextQuick"
        Me.optFullTextQuick.Size = New System.Drawing.Size(128, 17)
        Me.optFullTextQuick.TabIndex = 1
        Me.optFullTextQuick.TabStop = True
        Me.optFullTextQuick.Text = "Use 'print/copy quick'"
        Me.optFullTextQuick.UseVisualStyleBackColor = True
        '
        'optFullTextFormatted
        '
        Me.optFullTextFormatted.AutoSize = True
        Me.optFullTextFormatted.Location = New System.Drawing.Point(28, 49)
        Me.optFullTextFormatted.Name = "optFullTextFormatted"
        Me.optFullTextFormatted.Size = New System.Drawing.Size(146, 17)
        Me.optFullTextFormatted.TabIndex = 2
        Me.optFullTextFormatted.Text = "Use 'print/copy formatted'"
        Me.optFullTextFormatted.UseVisualStyleBackColor = True
        '
        'lblMeasure1
        '
        Me.lblMeasure1.AutoSize = True
        Me.lblMeasure1.Location = New System.Drawing.Point(9, 320)
        Me.lblMeasure1.Name = "lblMeasure1"
        Me.lblMeasure1.Size = New System.Drawing.Size(29, 13)
        Me.lblMeasure1.TabIndex = 9
        Me.lblMeasure1.Text = "WW"
        Me.lblMeasure1.Visible = False
        '
        'lblMeasure2
        '
        Me.lblMeasure2.AutoSize = True
        Me.lblMeasure2.Location = New System.Drawing.Point(12, 307)
        Me.lblMeasure2.Name = "lblMeasure2"
        Me.lblMeasure2.Size = New System.Drawing.Size(13, 13)
        Me.lblMeasure2.TabIndex = 10
        Me.lblMeasure2.Text = ".."
        Me.lblMeasure2.Visible = False
        '
        'chkFormatIncludeHymnal
        '
        Me.chkFormatIncludeHymnal.AutoSize = True
        Me.chkFormatIncludeHymnal.Location = New System.Drawing.Point(201, 152)
        Me.chkFormatIncludeHymnal.Name = "chkFormatIncludeHymnal"
        Me.chkFormatIncludeHymnal.Size = New System.Drawing.Size(135, 17)
        Me.chkFormatIncludeHymnal.TabIndex = 0
        Me.chkFormatIncludeHymnal.Text = "Include hymnal number"
        Me.chkFormatIncludeHymnal.UseVisualStyleBackColor = True
        Me.chkFormatIncludeHymnal.Visible = False
        '
        'frmCuePrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(441, 342)
        Me.Controls.Add(Me.lblMeasure2)
        Me.Controls.Add(Me.lblMeasure1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCuePrint"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Printing cue list:"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAnnouncementFullText As System.Windows.Forms.CheckBox
    Friend WithEvents chkBibleFullText As System.Windows.Forms.CheckBox
    Friend WithEvents chkSongsFulltext As System.Windows.Forms.CheckBox
    Friend WithEvents chkSepPage As System.Windows.Forms.CheckBox
    Friend WithEvents cmdFont As System.Windows.Forms.Button
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optFullTextQuick As System.Windows.Forms.RadioButton
    Friend WithEvents optFullTextFormatted As System.Windows.Forms.RadioButton
    Friend WithEvents chkFormatIncludeKey As System.Windows.Forms.CheckBox
    Friend WithEvents chkFormatUseAltLang As System.Windows.Forms.CheckBox
    Friend WithEvents chkFormatChords As System.Windows.Forms.CheckBox
    Friend WithEvents lblMeasure1 As System.Windows.Forms.Label
    Friend WithEvents lblMeasure2 As System.Windows.Forms.Label
    Friend WithEvents chkFormatIncludeHymnal As System.Windows.Forms.CheckBox
End Class
