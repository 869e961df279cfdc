<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNetworkRemoteSlavePrompt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNetworkRemoteSlavePrompt))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSelectRCFile = New System.Windows.Forms.Button()
        Me.chkShowInPrimaryMonitor = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkFeed5 = New System.Windows.Forms.CheckBox()
        Me.chkFeed4 = New System.Windows.Forms.CheckBox()
        Me.chkFeed3 = New System.Windows.Forms.CheckBox()
        Me.chkFeed2 = New System.Windows.Forms.CheckBox()
        Me.chkFeed1 = New System.Windows.Forms.CheckBox()
        Me.chkAutoSlave = New System.Windows.Forms.CheckBox()
        Me.chkAutoStart = New System.Windows.Forms.CheckBox()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(560, 183)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdHelp.Location = New System.Drawing.Point(497, 379)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(75, 23)
        Me.cmdHelp.TabIndex = 11
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(497, 352)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSelectRCFile
        '
        Me.cmdSelectRCFile.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdSelectRCFile.Location = New System.Drawing.Point(135, 158)
        Me.cmdSelectRCFile.Name = "cmdSelectRCFile"
        Me.cmdSelectRCFile.Size = New System.Drawing.Size(314, 23)
        Me.cmdSelectRCFile.TabIndex = 0
        Me.cmdSelectRCFile.Text = "Select remote control file for computer+feed to slave to..."
        Me.cmdSelectRCFile.UseVisualStyleBackColor = True
        '
        'chkShowInPrimaryMonitor
        '
        Me.chkShowInPrimaryMonitor.AutoSize = True
        Me.chkShowInPrimaryMonitor.Location = New System.Drawing.Point(15, 77)
        Me.chkShowInPrimaryMonitor.Name = "chkShowInPrimaryMonitor"
        Me.chkShowInPrimaryMonitor.Size = New System.Drawing.Size(130, 17)
        Me.chkShowInPrimaryMonitor.TabIndex = 6
        Me.chkShowInPrimaryMonitor.Text = "Run in primary monitor"
        Me.chkShowInPrimaryMonitor.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkFeed5)
        Me.GroupBox1.Controls.Add(Me.chkFeed4)
        Me.GroupBox1.Controls.Add(Me.chkFeed3)
        Me.GroupBox1.Controls.Add(Me.chkFeed2)
        Me.GroupBox1.Controls.Add(Me.chkFeed1)
        Me.GroupBox1.Controls.Add(Me.chkShowInPrimaryMonitor)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 209)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(556, 100)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select feeds to run in slave mode:"
        '
        'chkFeed5
        '
        Me.chkFeed5.Enabled = False
        Me.chkFeed5.Location = New System.Drawing.Point(439, 41)
        Me.chkFeed5.Name = "chkFeed5"
        Me.chkFeed5.Size = New System.Drawing.Size(100, 17)
        Me.chkFeed5.TabIndex = 5
        Me.chkFeed5.Text = "Feed5"
        Me.chkFeed5.UseVisualStyleBackColor = True
        '
        'chkFeed4
        '
        Me.chkFeed4.Enabled = False
        Me.chkFeed4.Location = New System.Drawing.Point(333, 41)
        Me.chkFeed4.Name = "chkFeed4"
        Me.chkFeed4.Size = New System.Drawing.Size(100, 17)
        Me.chkFeed4.TabIndex = 4
        Me.chkFeed4.Text = "Feed4"
        Me.chkFeed4.UseVisualStyleBackColor = True
        '
        'chkFeed3
        '
        Me.chkFeed3.Enabled = False
        Me.chkFeed3.Location = New System.Drawing.Point(227, 41)
        Me.chkFeed3.Name = "chkFeed3"
        Me.chkFeed3.Size = New System.Drawing.Size(100, 17)
        Me.chkFeed3.TabIndex = 3
        Me.chkFeed3.Text = "Feed3"
        Me.chkFeed3.UseVisualStyleBackColor = True
        '
        'chkFeed2
        '
        Me.chkFeed2.Enabled = False
        Me.chkFeed2.Location = New System.Drawing.Point(121, 41)
        Me.chkFeed2.Name = "chkFeed2"
        Me.chkFeed2.Size = New System.Drawing.Size(100, 17)
        Me.chkFeed2.TabIndex = 2
        Me.chkFeed2.Text = "Feed2"
        Me.chkFeed2.UseVisualStyleBackColor = True
        '
        'chkFeed1
        '
        Me.chkFeed1.Enabled = False
        Me.chkFeed1.Location = New System.Drawing.Point(15, 41)
        Me.chkFeed1.Name = "chkFeed1"
        Me.chkFeed1.Size = New System.Drawing.Size(100, 17)
        Me.chkFeed1.TabIndex = 1
        Me.chkFeed1.Text = "Feed1"
        Me.chkFeed1.UseVisualStyleBackColor = True
        '
        'chkAutoSlave
        '
        Me.chkAutoSlave.AutoSize = True
        Me.chkAutoSlave.Location = New System.Drawing.Point(16, 343)
        Me.chkAutoSlave.Name = "chkAutoSlave"
        Me.chkAutoSlave.Size = New System.Drawing.Size(351, 17)
        Me.chkAutoSlave.TabIndex = 7
        Me.chkAutoSlave.Text = "Automaitically re-slave with above settings when entering slave mode"
        Me.chkAutoSlave.UseVisualStyleBackColor = True
        '
        'chkAutoStart
        '
        Me.chkAutoStart.AutoSize = True
        Me.chkAutoStart.Location = New System.Drawing.Point(16, 370)
        Me.chkAutoStart.Name = "chkAutoStart"
        Me.chkAutoStart.Size = New System.Drawing.Size(353, 17)
        Me.chkAutoStart.TabIndex = 8
        Me.chkAutoStart.Text = "Automaitically re-slave with above settings when starting PridaTia"
        Me.chkAutoStart.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStart.Location = New System.Drawing.Point(497, 323)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(75, 23)
        Me.cmdStart.TabIndex = 9
        Me.cmdStart.Text = "Start"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'frmNetworkRemoteSlavePrompt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(585, 414)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.chkAutoStart)
        Me.Controls.Add(Me.chkAutoSlave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdSelectRCFile)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNetworkRemoteSlavePrompt"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select network remote slave options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSelectRCFile As System.Windows.Forms.Button
    Friend WithEvents chkShowInPrimaryMonitor As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkFeed5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFeed4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFeed3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFeed2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFeed1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoSlave As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoStart As System.Windows.Forms.CheckBox
    Friend WithEvents cmdStart As System.Windows.Forms.Button
End Class
