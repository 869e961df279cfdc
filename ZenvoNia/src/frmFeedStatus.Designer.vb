<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeedStatus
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
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.dgvFeedStatus = New System.Windows.Forms.DataGridView()
		Me.FeedNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.FeedName = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.FeedDetected = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.FeedEnabled = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.FeedVisible = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.FeedBusy = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.FeedLocked = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.WindowsMonitorNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.FeedCurrentTask = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.CurrentText = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cmdUnlockUnbusy = New System.Windows.Forms.Button()
		Me.cmdClose = New System.Windows.Forms.Button()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		CType(Me.dgvFeedStatus, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'dgvFeedStatus
		'
		Me.dgvFeedStatus.AllowUserToAddRows = False
		Me.dgvFeedStatus.AllowUserToDeleteRows = False
		Me.dgvFeedStatus.AllowUserToResizeRows = False
		Me.dgvFeedStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvFeedStatus.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
		Me.dgvFeedStatus.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
		Me.dgvFeedStatus.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFeedStatus.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.dgvFeedStatus.ColumnHeadersHeight = 30
		Me.dgvFeedStatus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.dgvFeedStatus.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FeedNumber, Me.FeedName, Me.FeedDetected, Me.FeedEnabled, Me.FeedVisible, Me.FeedBusy, Me.FeedLocked, Me.WindowsMonitorNumber, Me.FeedCurrentTask, Me.CurrentText})
		Me.dgvFeedStatus.Location = New System.Drawing.Point(12, 12)
		Me.dgvFeedStatus.MultiSelect = False
		Me.dgvFeedStatus.Name = "dgvFeedStatus"
		Me.dgvFeedStatus.ReadOnly = True
		Me.dgvFeedStatus.RowHeadersVisible = False
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(3)
        Me.dgvFeedStatus.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvFeedStatus.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFeedStatus.ShowEditingIcon = False
		Me.dgvFeedStatus.Size = New System.Drawing.Size(760, 212)
		Me.dgvFeedStatus.TabIndex = 0
		'
		'FeedNumber
		'
		Me.FeedNumber.HeaderText = ""
		Me.FeedNumber.Name = "FeedNumber"
		Me.FeedNumber.ReadOnly = True
		Me.FeedNumber.Width = 19
		'
		'FeedName
		'
		Me.FeedName.HeaderText = "Feed name"
		Me.FeedName.Name = "FeedName"
		Me.FeedName.ReadOnly = True
		Me.FeedName.Width = 97
		'
		'FeedDetected
		'
		Me.FeedDetected.HeaderText = "Detected"
		Me.FeedDetected.Name = "FeedDetected"
		Me.FeedDetected.ReadOnly = True
		Me.FeedDetected.Width = 83
		'
		'FeedEnabled
		'
		Me.FeedEnabled.HeaderText = "Enabled"
		Me.FeedEnabled.Name = "FeedEnabled"
		Me.FeedEnabled.ReadOnly = True
		Me.FeedEnabled.Width = 78
		'
		'FeedVisible
		'
		Me.FeedVisible.HeaderText = "Visible"
		Me.FeedVisible.Name = "FeedVisible"
		Me.FeedVisible.ReadOnly = True
		Me.FeedVisible.Width = 70
		'
		'FeedBusy
		'
		Me.FeedBusy.HeaderText = "Busy"
		Me.FeedBusy.Name = "FeedBusy"
		Me.FeedBusy.ReadOnly = True
		Me.FeedBusy.Width = 59
		'
		'FeedLocked
		'
		Me.FeedLocked.HeaderText = "Locked"
		Me.FeedLocked.Name = "FeedLocked"
		Me.FeedLocked.ReadOnly = True
		Me.FeedLocked.Width = 72
		'
		'WindowsMonitorNumber
		'
		Me.WindowsMonitorNumber.HeaderText = "Win mon#"
		Me.WindowsMonitorNumber.Name = "WindowsMonitorNumber"
		Me.WindowsMonitorNumber.ReadOnly = True
		Me.WindowsMonitorNumber.Width = 93
		'
		'FeedCurrentTask
		'
		Me.FeedCurrentTask.HeaderText = "Current task"
		Me.FeedCurrentTask.Name = "FeedCurrentTask"
		Me.FeedCurrentTask.ReadOnly = True
		Me.FeedCurrentTask.Width = 103
		'
		'CurrentText
		'
		Me.CurrentText.HeaderText = "Text"
		Me.CurrentText.Name = "CurrentText"
		Me.CurrentText.ReadOnly = True
		Me.CurrentText.Width = 58
		'
		'cmdUnlockUnbusy
		'
		Me.cmdUnlockUnbusy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdUnlockUnbusy.Location = New System.Drawing.Point(495, 249)
		Me.cmdUnlockUnbusy.Name = "cmdUnlockUnbusy"
		Me.cmdUnlockUnbusy.Size = New System.Drawing.Size(196, 23)
		Me.cmdUnlockUnbusy.TabIndex = 1
		Me.cmdUnlockUnbusy.Text = "Unlock/unbusy all feeds"
		Me.cmdUnlockUnbusy.UseVisualStyleBackColor = True
		'
		'cmdClose
		'
		Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdClose.Location = New System.Drawing.Point(697, 249)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.Size = New System.Drawing.Size(75, 23)
		Me.cmdClose.TabIndex = 2
		Me.cmdClose.Text = "Close"
		Me.cmdClose.UseVisualStyleBackColor = True
		'
		'Timer1
		'
		Me.Timer1.Interval = 250
		'
		'frmFeedStatus
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(784, 284)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdUnlockUnbusy)
		Me.Controls.Add(Me.dgvFeedStatus)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmFeedStatus"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "PridaTia feed status display"
		CType(Me.dgvFeedStatus, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

	Friend WithEvents dgvFeedStatus As System.Windows.Forms.DataGridView
    Friend WithEvents cmdUnlockUnbusy As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents FeedNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedDetected As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedEnabled As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedVisible As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedBusy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedLocked As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WindowsMonitorNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FeedCurrentTask As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CurrentText As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
