<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSongView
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
        Me.txtSongView = New System.Windows.Forms.TextBox()
        Me.lblTextWidth = New System.Windows.Forms.Label()
        Me.picPreview = New System.Windows.Forms.PictureBox()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtSongView
        '
        Me.txtSongView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSongView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSongView.Location = New System.Drawing.Point(0, 2)
        Me.txtSongView.Multiline = True
        Me.txtSongView.Name = "txtSongView"
        Me.txtSongView.Size = New System.Drawing.Size(284, 262)
        Me.txtSongView.TabIndex = 0
        Me.txtSongView.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSongView.WordWrap = False
        '
        'lblTextWidth
        '
        Me.lblTextWidth.AutoSize = True
        Me.lblTextWidth.Location = New System.Drawing.Point(50, 228)
        Me.lblTextWidth.Name = "lblTextWidth"
        Me.lblTextWidth.Size = New System.Drawing.Size(66, 13)
        Me.lblTextWidth.TabIndex = 2
        Me.lblTextWidth.Text = "lblTextWidth"
        Me.lblTextWidth.Visible = False
        '
        'picPreview
        '
        Me.picPreview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picPreview.Location = New System.Drawing.Point(0, 0)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(284, 262)
        Me.picPreview.TabIndex = 3
        Me.picPreview.TabStop = False
        Me.picPreview.Visible = False
        '
        'frmSongView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.ControlBox = False
        Me.Controls.Add(Me.picPreview)
        Me.Controls.Add(Me.lblTextWidth)
        Me.Controls.Add(Me.txtSongView)
        Me.DoubleBuffered = True
        Me.Name = "frmSongView"
        Me.Opacity = 0.5R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSongView As System.Windows.Forms.TextBox
    Friend WithEvents lblTextWidth As System.Windows.Forms.Label
    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
End Class
