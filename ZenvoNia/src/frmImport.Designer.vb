<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.txtSongPreview = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.clbFrom = New System.Windows.Forms.CheckedListBox()
        Me.cmdClearAll = New System.Windows.Forms.Button()
        Me.cmdSelectNew = New System.Windows.Forms.Button()
        Me.cmdFileSelectProceed = New System.Windows.Forms.Button()
        Me.cmdFileSelectcancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lstSongFiles = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(23, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 29)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select the songs you want to import, then click 'Import'."
        '
        'cmdImport
        '
        Me.cmdImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdImport.Location = New System.Drawing.Point(180, 486)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(68, 20)
        Me.cmdImport.TabIndex = 2
        Me.cmdImport.Text = "Import"
        Me.cmdImport.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(477, 486)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(68, 21)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Close"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'txtSongPreview
        '
        Me.txtSongPreview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSongPreview.Location = New System.Drawing.Point(277, 69)
        Me.txtSongPreview.Multiline = True
        Me.txtSongPreview.Name = "txtSongPreview"
        Me.txtSongPreview.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSongPreview.Size = New System.Drawing.Size(268, 399)
        Me.txtSongPreview.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(274, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Song view:"
        '
        'clbFrom
        '
        Me.clbFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clbFrom.CheckOnClick = True
        Me.clbFrom.FormattingEnabled = True
        Me.clbFrom.Location = New System.Drawing.Point(26, 69)
        Me.clbFrom.Name = "clbFrom"
        Me.clbFrom.Size = New System.Drawing.Size(225, 394)
        Me.clbFrom.TabIndex = 7
        '
        'cmdClearAll
        '
        Me.cmdClearAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdClearAll.Location = New System.Drawing.Point(103, 486)
        Me.cmdClearAll.Name = "cmdClearAll"
        Me.cmdClearAll.Size = New System.Drawing.Size(71, 21)
        Me.cmdClearAll.TabIndex = 8
        Me.cmdClearAll.Text = "Clear all"
        Me.cmdClearAll.UseVisualStyleBackColor = True
        '
        'cmdSelectNew
        '
        Me.cmdSelectNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSelectNew.Location = New System.Drawing.Point(26, 486)
        Me.cmdSelectNew.Name = "cmdSelectNew"
        Me.cmdSelectNew.Size = New System.Drawing.Size(71, 21)
        Me.cmdSelectNew.TabIndex = 9
        Me.cmdSelectNew.Text = "Select new"
        Me.cmdSelectNew.UseVisualStyleBackColor = True
        '
        'cmdFileSelectProceed
        '
        Me.cmdFileSelectProceed.Location = New System.Drawing.Point(12, 236)
        Me.cmdFileSelectProceed.Name = "cmdFileSelectProceed"
        Me.cmdFileSelectProceed.Size = New System.Drawing.Size(130, 23)
        Me.cmdFileSelectProceed.TabIndex = 14
        Me.cmdFileSelectProceed.Text = "Proceed with import..."
        Me.cmdFileSelectProceed.UseVisualStyleBackColor = True
        '
        'cmdFileSelectcancel
        '
        Me.cmdFileSelectcancel.Location = New System.Drawing.Point(418, 236)
        Me.cmdFileSelectcancel.Name = "cmdFileSelectcancel"
        Me.cmdFileSelectcancel.Size = New System.Drawing.Size(71, 23)
        Me.cmdFileSelectcancel.TabIndex = 15
        Me.cmdFileSelectcancel.Text = "Cancel"
        Me.cmdFileSelectcancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lstSongFiles)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cmdFileSelectcancel)
        Me.Panel1.Controls.Add(Me.cmdFileSelectProceed)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(504, 272)
        Me.Panel1.TabIndex = 16
        Me.Panel1.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Import songs from:"
        '
        'lstSongFiles
        '
        Me.lstSongFiles.FormattingEnabled = True
        Me.lstSongFiles.Location = New System.Drawing.Point(12, 58)
        Me.lstSongFiles.Name = "lstSongFiles"
        Me.lstSongFiles.Size = New System.Drawing.Size(477, 160)
        Me.lstSongFiles.TabIndex = 18
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(180, 236)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 23)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "Browse for file..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(42, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(406, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Select a song database file then click 'Proceed with import', or click 'Cancel' t" & _
            "o abort."
        '
        'frmImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(569, 531)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdSelectNew)
        Me.Controls.Add(Me.cmdClearAll)
        Me.Controls.Add(Me.clbFrom)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSongPreview)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdImport)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmImport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Importing songs"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdImport As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents txtSongPreview As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents clbFrom As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdClearAll As System.Windows.Forms.Button
    Friend WithEvents cmdSelectNew As System.Windows.Forms.Button
    Friend WithEvents cmdFileSelectProceed As System.Windows.Forms.Button
    Friend WithEvents cmdFileSelectcancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lstSongFiles As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
