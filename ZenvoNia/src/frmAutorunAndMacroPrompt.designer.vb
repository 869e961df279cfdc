<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutorunAndMacroPrompt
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
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblAutorunTime = New System.Windows.Forms.Label()
        Me.udAutorunTime = New System.Windows.Forms.NumericUpDown()
        Me.chkPrimMon = New System.Windows.Forms.CheckBox()
        Me.chkLoop = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.udAutorunTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdStart
        '
        Me.cmdStart.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdStart.Location = New System.Drawing.Point(179, 268)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(75, 23)
        Me.cmdStart.TabIndex = 0
        Me.cmdStart.Text = "Start"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(260, 268)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblAutorunTime)
        Me.GroupBox1.Controls.Add(Me.udAutorunTime)
        Me.GroupBox1.Controls.Add(Me.chkPrimMon)
        Me.GroupBox1.Controls.Add(Me.chkLoop)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 84)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(323, 147)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Options:"
        '
        'lblAutorunTime
        '
        Me.lblAutorunTime.AutoSize = True
        Me.lblAutorunTime.Location = New System.Drawing.Point(121, 115)
        Me.lblAutorunTime.Name = "lblAutorunTime"
        Me.lblAutorunTime.Size = New System.Drawing.Size(159, 13)
        Me.lblAutorunTime.TabIndex = 7
        Me.lblAutorunTime.Text = "Default time per slide in seconds"
        Me.lblAutorunTime.Visible = False
        '
        'udAutorunTime
        '
        Me.udAutorunTime.Location = New System.Drawing.Point(71, 111)
        Me.udAutorunTime.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.udAutorunTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udAutorunTime.Name = "udAutorunTime"
        Me.udAutorunTime.Size = New System.Drawing.Size(46, 20)
        Me.udAutorunTime.TabIndex = 6
        Me.udAutorunTime.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udAutorunTime.Visible = False
        '
        'chkPrimMon
        '
        Me.chkPrimMon.AutoSize = True
        Me.chkPrimMon.Location = New System.Drawing.Point(77, 74)
        Me.chkPrimMon.Name = "chkPrimMon"
        Me.chkPrimMon.Size = New System.Drawing.Size(158, 17)
        Me.chkPrimMon.TabIndex = 5
        Me.chkPrimMon.Text = "Also show in primary monitor"
        Me.chkPrimMon.UseVisualStyleBackColor = True
        '
        'chkLoop
        '
        Me.chkLoop.AutoSize = True
        Me.chkLoop.Location = New System.Drawing.Point(77, 41)
        Me.chkLoop.Name = "chkLoop"
        Me.chkLoop.Size = New System.Drawing.Size(112, 17)
        Me.chkLoop.TabIndex = 4
        Me.chkLoop.Text = "Loop continuously"
        Me.chkLoop.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(323, 37)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Select options then click 'Start' to begin."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAutorunAndMacroPrompt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(347, 303)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdStart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutorunAndMacroPrompt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAutorunAndMacroPrompt"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.udAutorunTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPrimMon As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoop As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAutorunTime As System.Windows.Forms.Label
    Friend WithEvents udAutorunTime As System.Windows.Forms.NumericUpDown
End Class
