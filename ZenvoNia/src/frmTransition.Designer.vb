<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransition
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
    Me.pbxTransition4 = New System.Windows.Forms.PictureBox()
    Me.pbxTransition3 = New System.Windows.Forms.PictureBox()
    Me.pbxTransition2 = New System.Windows.Forms.PictureBox()
    Me.pbxTransition1 = New System.Windows.Forms.PictureBox()
    CType(Me.pbxTransition4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pbxTransition3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pbxTransition2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pbxTransition1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'pbxTransition4
    '
    Me.pbxTransition4.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.pbxTransition4.BackColor = System.Drawing.Color.Black
    Me.pbxTransition4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.pbxTransition4.Location = New System.Drawing.Point(56, 61)
    Me.pbxTransition4.Name = "pbxTransition4"
    Me.pbxTransition4.Size = New System.Drawing.Size(173, 112)
    Me.pbxTransition4.TabIndex = 9
    Me.pbxTransition4.TabStop = False
    Me.pbxTransition4.Visible = False
    '
    'pbxTransition3
    '
    Me.pbxTransition3.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.pbxTransition3.BackColor = System.Drawing.Color.Black
    Me.pbxTransition3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.pbxTransition3.Location = New System.Drawing.Point(56, 69)
    Me.pbxTransition3.Name = "pbxTransition3"
    Me.pbxTransition3.Size = New System.Drawing.Size(173, 112)
    Me.pbxTransition3.TabIndex = 8
    Me.pbxTransition3.TabStop = False
    Me.pbxTransition3.Visible = False
    '
    'pbxTransition2
    '
    Me.pbxTransition2.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.pbxTransition2.BackColor = System.Drawing.Color.Black
    Me.pbxTransition2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.pbxTransition2.Location = New System.Drawing.Point(56, 78)
    Me.pbxTransition2.Name = "pbxTransition2"
    Me.pbxTransition2.Size = New System.Drawing.Size(173, 112)
    Me.pbxTransition2.TabIndex = 7
    Me.pbxTransition2.TabStop = False
    Me.pbxTransition2.Visible = False
    '
    'pbxTransition1
    '
    Me.pbxTransition1.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.pbxTransition1.BackColor = System.Drawing.Color.Black
    Me.pbxTransition1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.pbxTransition1.InitialImage = Nothing
    Me.pbxTransition1.Location = New System.Drawing.Point(56, 89)
    Me.pbxTransition1.Name = "pbxTransition1"
    Me.pbxTransition1.Size = New System.Drawing.Size(173, 112)
    Me.pbxTransition1.TabIndex = 6
    Me.pbxTransition1.TabStop = False
    Me.pbxTransition1.Visible = False
    '
    'frmTransition
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
    Me.BackColor = System.Drawing.Color.Black
    Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.CausesValidation = False
    Me.ClientSize = New System.Drawing.Size(284, 262)
    Me.ControlBox = False
    Me.Controls.Add(Me.pbxTransition4)
    Me.Controls.Add(Me.pbxTransition3)
    Me.Controls.Add(Me.pbxTransition2)
    Me.Controls.Add(Me.pbxTransition1)
    Me.DoubleBuffered = True
    Me.ForeColor = System.Drawing.Color.Transparent
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmTransition"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "Form1"
    Me.TopMost = True
    CType(Me.pbxTransition4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pbxTransition3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pbxTransition2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pbxTransition1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents pbxTransition4 As System.Windows.Forms.PictureBox
  Friend WithEvents pbxTransition3 As System.Windows.Forms.PictureBox
  Friend WithEvents pbxTransition2 As System.Windows.Forms.PictureBox
  Friend WithEvents pbxTransition1 As System.Windows.Forms.PictureBox
End Class
