<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNetworkRemoteSlave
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
        Me.chkFeed1 = New System.Windows.Forms.CheckBox()
        Me.chkFeed2 = New System.Windows.Forms.CheckBox()
        Me.chkFeed3 = New System.Windows.Forms.CheckBox()
        Me.chkFeed4 = New System.Windows.Forms.CheckBox()
        Me.chkFeed5 = New System.Windows.Forms.CheckBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(220, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Network remote slave mode running in feeds:"
        '
        'chkFeed1
        '
        Me.chkFeed1.Enabled = False
        Me.chkFeed1.Location = New System.Drawing.Point(12, 40)
        Me.chkFeed1.Name = "chkFeed1"
        Me.chkFeed1.Size = New System.Drawing.Size(81, 17)
        Me.chkFeed1.TabIndex = 1
        Me.chkFeed1.Text = "Feed1"
        Me.chkFeed1.UseVisualStyleBackColor = True
        '
        'chkFeed2
        '
        Me.chkFeed2.Enabled = False
        Me.chkFeed2.Location = New System.Drawing.Point(99, 40)
        Me.chkFeed2.Name = "chkFeed2"
        Me.chkFeed2.Size = New System.Drawing.Size(81, 17)
        Me.chkFeed2.TabIndex = 2
        Me.chkFeed2.Text = "Feed2"
        Me.chkFeed2.UseVisualStyleBackColor = True
        '
        'chkFeed3
        '
        Me.chkFeed3.Enabled = False
        Me.chkFeed3.Location = New System.Drawing.Point(186, 40)
        Me.chkFeed3.Name = "chkFeed3"
        Me.chkFeed3.Size = New System.Drawing.Size(81, 17)
        Me.chkFeed3.TabIndex = 3
        Me.chkFeed3.Text = "Feed3"
        Me.chkFeed3.UseVisualStyleBackColor = True
        '
        'chkFeed4
        '
        Me.chkFeed4.Enabled = False
        Me.chkFeed4.Location = New System.Drawing.Point(273, 40)
        Me.chkFeed4.Name = "chkFeed4"
        Me.chkFeed4.Size = New System.Drawing.Size(81, 17)
        Me.chkFeed4.TabIndex = 4
        Me.chkFeed4.Text = "Feed4"
        Me.chkFeed4.UseVisualStyleBackColor = True
        '
        'chkFeed5
        '
        Me.chkFeed5.Enabled = False
        Me.chkFeed5.Location = New System.Drawing.Point(360, 40)
        Me.chkFeed5.Name = "chkFeed5"
        Me.chkFeed5.Size = New System.Drawing.Size(81, 17)
        Me.chkFeed5.TabIndex = 5
        Me.chkFeed5.Text = "Feed5"
        Me.chkFeed5.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(291, 116)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(147, 23)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "Close and deactivate"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(402, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "You can move this window but closing it will deactivate network remote slave mode."
        '
        'frmNetworkRemoteSlave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 151)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.chkFeed5)
        Me.Controls.Add(Me.chkFeed4)
        Me.Controls.Add(Me.chkFeed3)
        Me.Controls.Add(Me.chkFeed2)
        Me.Controls.Add(Me.chkFeed1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmNetworkRemoteSlave"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Network remote slave mode enabled"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkFeed1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFeed2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFeed3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFeed4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFeed5 As System.Windows.Forms.CheckBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
