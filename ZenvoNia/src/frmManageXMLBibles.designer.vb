<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageXMLBibles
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
        Me.lstBibles = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdRemoveSelected = New System.Windows.Forms.Button
        Me.cmdAddBible = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cndHelp = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstBibles
        '
        Me.lstBibles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstBibles.FormattingEnabled = True
        Me.lstBibles.Location = New System.Drawing.Point(58, 42)
        Me.lstBibles.Name = "lstBibles"
        Me.lstBibles.Size = New System.Drawing.Size(213, 238)
        Me.lstBibles.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(304, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Installed XML Bibles:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cmdRemoveSelected
        '
        Me.cmdRemoveSelected.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdRemoveSelected.Location = New System.Drawing.Point(58, 286)
        Me.cmdRemoveSelected.Name = "cmdRemoveSelected"
        Me.cmdRemoveSelected.Size = New System.Drawing.Size(213, 23)
        Me.cmdRemoveSelected.TabIndex = 2
        Me.cmdRemoveSelected.Text = "Removed selected Bible"
        Me.cmdRemoveSelected.UseVisualStyleBackColor = True
        '
        'cmdAddBible
        '
        Me.cmdAddBible.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdAddBible.Location = New System.Drawing.Point(58, 315)
        Me.cmdAddBible.Name = "cmdAddBible"
        Me.cmdAddBible.Size = New System.Drawing.Size(213, 23)
        Me.cmdAddBible.TabIndex = 3
        Me.cmdAddBible.Text = "Add Bible...."
        Me.cmdAddBible.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(79, 372)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(241, 372)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cndHelp
        '
        Me.cndHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cndHelp.Location = New System.Drawing.Point(160, 372)
        Me.cndHelp.Name = "cndHelp"
        Me.cndHelp.Size = New System.Drawing.Size(75, 23)
        Me.cndHelp.TabIndex = 6
        Me.cndHelp.Text = "Help"
        Me.cndHelp.UseVisualStyleBackColor = True
        '
        'frmManageXMLBibles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(328, 407)
        Me.Controls.Add(Me.cndHelp)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdAddBible)
        Me.Controls.Add(Me.cmdRemoveSelected)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstBibles)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmManageXMLBibles"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Manage XML Bibles"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstBibles As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdRemoveSelected As System.Windows.Forms.Button
    Friend WithEvents cmdAddBible As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cndHelp As System.Windows.Forms.Button
End Class
