<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowTitleOn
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
        Me.lblSelectingFor = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblSongName = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optSelected = New System.Windows.Forms.RadioButton()
        Me.optNever = New System.Windows.Forms.RadioButton()
        Me.optAll = New System.Windows.Forms.RadioButton()
        Me.optDefault = New System.Windows.Forms.RadioButton()
        Me.lstPieces = New System.Windows.Forms.ListBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSelectingFor
        '
        Me.lblSelectingFor.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblSelectingFor.AutoSize = True
        Me.lblSelectingFor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectingFor.Location = New System.Drawing.Point(71, 20)
        Me.lblSelectingFor.Name = "lblSelectingFor"
        Me.lblSelectingFor.Size = New System.Drawing.Size(274, 15)
        Me.lblSelectingFor.TabIndex = 0
        Me.lblSelectingFor.Text = "Selecting title/author/copyright display options for:"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(289, 357)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(126, 23)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK + Next song"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(289, 386)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(126, 23)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel + Next song"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblSongName
        '
        Me.lblSongName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblSongName.AutoSize = True
        Me.lblSongName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSongName.Location = New System.Drawing.Point(181, 46)
        Me.lblSongName.Name = "lblSongName"
        Me.lblSongName.Size = New System.Drawing.Size(77, 16)
        Me.lblSongName.TabIndex = 9
        Me.lblSongName.Text = "Song name"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.optSelected)
        Me.Panel1.Controls.Add(Me.optNever)
        Me.Panel1.Controls.Add(Me.optAll)
        Me.Panel1.Controls.Add(Me.optDefault)
        Me.Panel1.Controls.Add(Me.lstPieces)
        Me.Panel1.Location = New System.Drawing.Point(12, 82)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(249, 327)
        Me.Panel1.TabIndex = 14
        '
        'optSelected
        '
        Me.optSelected.AutoSize = True
        Me.optSelected.Location = New System.Drawing.Point(10, 81)
        Me.optSelected.Name = "optSelected"
        Me.optSelected.Size = New System.Drawing.Size(147, 17)
        Me.optSelected.TabIndex = 18
        Me.optSelected.TabStop = True
        Me.optSelected.Text = "Show on selected pieces:"
        Me.optSelected.UseVisualStyleBackColor = True
        '
        'optNever
        '
        Me.optNever.AutoSize = True
        Me.optNever.Location = New System.Drawing.Point(10, 52)
        Me.optNever.Name = "optNever"
        Me.optNever.Size = New System.Drawing.Size(82, 17)
        Me.optNever.TabIndex = 17
        Me.optNever.TabStop = True
        Me.optNever.Text = "Show never"
        Me.optNever.UseVisualStyleBackColor = True
        '
        'optAll
        '
        Me.optAll.AutoSize = True
        Me.optAll.Location = New System.Drawing.Point(10, 29)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(120, 17)
        Me.optAll.TabIndex = 16
        Me.optAll.TabStop = True
        Me.optAll.Text = "Show on every slide"
        Me.optAll.UseVisualStyleBackColor = True
        '
        'optDefault
        '
        Me.optDefault.AutoSize = True
        Me.optDefault.Location = New System.Drawing.Point(10, 6)
        Me.optDefault.Name = "optDefault"
        Me.optDefault.Size = New System.Drawing.Size(235, 17)
        Me.optDefault.TabIndex = 15
        Me.optDefault.TabStop = True
        Me.optDefault.Text = "Default (show on 1st slide shown, once only)"
        Me.optDefault.UseVisualStyleBackColor = True
        '
        'lstPieces
        '
        Me.lstPieces.FormattingEnabled = True
        Me.lstPieces.Location = New System.Drawing.Point(10, 104)
        Me.lstPieces.Name = "lstPieces"
        Me.lstPieces.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstPieces.Size = New System.Drawing.Size(147, 212)
        Me.lstPieces.TabIndex = 14
        '
        'frmShowTitleOn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 423)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblSongName)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblSelectingFor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShowTitleOn"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Title, author, and copyright display options"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSelectingFor As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblSongName As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optSelected As System.Windows.Forms.RadioButton
    Friend WithEvents optNever As System.Windows.Forms.RadioButton
    Friend WithEvents optAll As System.Windows.Forms.RadioButton
    Friend WithEvents optDefault As System.Windows.Forms.RadioButton
    Friend WithEvents lstPieces As System.Windows.Forms.ListBox
End Class
