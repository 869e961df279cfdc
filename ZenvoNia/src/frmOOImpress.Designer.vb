<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOOImpress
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
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.chkAutoStart = New System.Windows.Forms.CheckBox()
        Me.cmdShowNow = New System.Windows.Forms.Button()
        Me.cmdAddToCue = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Label1"
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(12, 38)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(400, 44)
        Me.lblInstructions.TabIndex = 5
        Me.lblInstructions.Text = "The presentation opens in Open Office Impress, outside of PridaTia. Hide the PridaTia projector feed on the screen the slideshow runs on, or it will cover the slideshow."
        '
        'chkAutoStart
        '
        Me.chkAutoStart.AutoSize = True
        Me.chkAutoStart.Checked = True
        Me.chkAutoStart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoStart.Location = New System.Drawing.Point(15, 90)
        Me.chkAutoStart.Name = "chkAutoStart"
        Me.chkAutoStart.Size = New System.Drawing.Size(136, 17)
        Me.chkAutoStart.TabIndex = 0
        Me.chkAutoStart.Text = "Auto-start presentation"
        Me.chkAutoStart.UseVisualStyleBackColor = True
        '
        'cmdShowNow
        '
        Me.cmdShowNow.Location = New System.Drawing.Point(175, 120)
        Me.cmdShowNow.Name = "cmdShowNow"
        Me.cmdShowNow.Size = New System.Drawing.Size(75, 23)
        Me.cmdShowNow.TabIndex = 1
        Me.cmdShowNow.Text = "Show now"
        Me.cmdShowNow.UseVisualStyleBackColor = True
        '
        'cmdAddToCue
        '
        Me.cmdAddToCue.Location = New System.Drawing.Point(256, 120)
        Me.cmdAddToCue.Name = "cmdAddToCue"
        Me.cmdAddToCue.Size = New System.Drawing.Size(75, 23)
        Me.cmdAddToCue.TabIndex = 2
        Me.cmdAddToCue.Text = "Add to cue"
        Me.cmdAddToCue.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(337, 120)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmOOImpress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(424, 155)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdAddToCue)
        Me.Controls.Add(Me.cmdShowNow)
        Me.Controls.Add(Me.chkAutoStart)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOOImpress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Open Office Impress presentation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents chkAutoStart As System.Windows.Forms.CheckBox
    Friend WithEvents cmdShowNow As System.Windows.Forms.Button
    Friend WithEvents cmdAddToCue As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
