<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNurseryMessage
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
        Me.picMessage = New System.Windows.Forms.PictureBox()
        Me.lblMeasure = New System.Windows.Forms.Label()
        Me.tmrAnimate = New System.Windows.Forms.Timer(Me.components)
        Me.tmrEnd = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picMessage
        '
        Me.picMessage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picMessage.Location = New System.Drawing.Point(0, 0)
        Me.picMessage.Name = "picMessage"
        Me.picMessage.Size = New System.Drawing.Size(284, 60)
        Me.picMessage.TabIndex = 0
        Me.picMessage.TabStop = False
        '
        'lblMeasure
        '
        Me.lblMeasure.AutoSize = True
        Me.lblMeasure.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasure.Location = New System.Drawing.Point(0, 0)
        Me.lblMeasure.Name = "lblMeasure"
        Me.lblMeasure.Size = New System.Drawing.Size(0, 32)
        Me.lblMeasure.TabIndex = 1
        Me.lblMeasure.Visible = False
        '
        'tmrAnimate
        '
        Me.tmrAnimate.Interval = 25
        '
        'tmrEnd
        '
        Me.tmrEnd.Interval = 10000
        '
        'frmNurseryMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(284, 60)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblMeasure)
        Me.Controls.Add(Me.picMessage)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNurseryMessage"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        CType(Me.picMessage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picMessage As System.Windows.Forms.PictureBox
    Friend WithEvents lblMeasure As System.Windows.Forms.Label
    Friend WithEvents tmrAnimate As System.Windows.Forms.Timer
    Friend WithEvents tmrEnd As System.Windows.Forms.Timer
End Class
