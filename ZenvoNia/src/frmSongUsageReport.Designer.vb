<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSongUsageReport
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
        Me.dgvUsage = New System.Windows.Forms.DataGridView()
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CCLINumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FirstLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SongCreated = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Projected = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Printed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Copied = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdCopy = New System.Windows.Forms.Button()
        CType(Me.dgvUsage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvUsage
        '
        Me.dgvUsage.AllowUserToAddRows = False
        Me.dgvUsage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvUsage.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvUsage.BackgroundColor = System.Drawing.Color.White
        Me.dgvUsage.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUsage.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Title, Me.CCLINumber, Me.FirstLine, Me.SongCreated, Me.Projected, Me.Printed, Me.Copied, Me.Total})
        Me.dgvUsage.Location = New System.Drawing.Point(12, 12)
        Me.dgvUsage.MultiSelect = False
        Me.dgvUsage.Name = "dgvUsage"
        Me.dgvUsage.ReadOnly = True
        Me.dgvUsage.RowHeadersVisible = False
        Me.dgvUsage.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUsage.Size = New System.Drawing.Size(755, 437)
        Me.dgvUsage.TabIndex = 0
        '
        'Title
        '
        Me.Title.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Title.FillWeight = 40.0!
        Me.Title.HeaderText = "Title"
        Me.Title.Name = "Title"
        Me.Title.ReadOnly = True
        '
        'CCLINumber
        '
        Me.CCLINumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CCLINumber.FillWeight = 10.0!
        Me.CCLINumber.HeaderText = "CCLI#"
        Me.CCLINumber.Name = "CCLINumber"
        Me.CCLINumber.ReadOnly = True
        '
        'FirstLine
        '
        Me.FirstLine.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FirstLine.FillWeight = 40.0!
        Me.FirstLine.HeaderText = "First line"
        Me.FirstLine.Name = "FirstLine"
        Me.FirstLine.ReadOnly = True
        '
        'SongCreated
        '
        Me.SongCreated.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.SongCreated.FillWeight = 10.0!
        Me.SongCreated.HeaderText = "Created"
        Me.SongCreated.Name = "SongCreated"
        Me.SongCreated.ReadOnly = True
        '
        'Projected
        '
        Me.Projected.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Projected.FillWeight = 10.0!
        Me.Projected.HeaderText = "Projected"
        Me.Projected.Name = "Projected"
        Me.Projected.ReadOnly = True
        '
        'Printed
        '
        Me.Printed.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Printed.FillWeight = 10.0!
        Me.Printed.HeaderText = "Printed"
        Me.Printed.Name = "Printed"
        Me.Printed.ReadOnly = True
        '
        'Copied
        '
        Me.Copied.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Copied.FillWeight = 10.0!
        Me.Copied.HeaderText = "Copied"
        Me.Copied.Name = "Copied"
        Me.Copied.ReadOnly = True
        '
        'Total
        '
        Me.Total.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Total.FillWeight = 10.0!
        Me.Total.HeaderText = "Total"
        Me.Total.Name = "Total"
        Me.Total.ReadOnly = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.Location = New System.Drawing.Point(527, 461)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(75, 23)
        Me.cmdPrint.TabIndex = 1
        Me.cmdPrint.Text = "Print..."
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(692, 461)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdCopy
        '
        Me.cmdCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopy.Location = New System.Drawing.Point(608, 461)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(75, 23)
        Me.cmdCopy.TabIndex = 3
        Me.cmdCopy.Text = "Copy"
        Me.cmdCopy.UseVisualStyleBackColor = True
        '
        'frmSongUsageReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(779, 496)
        Me.Controls.Add(Me.cmdCopy)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.dgvUsage)
        Me.MaximizeBox = False
        Me.Name = "frmSongUsageReport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Song usage report"
        CType(Me.dgvUsage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvUsage As System.Windows.Forms.DataGridView
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdCopy As System.Windows.Forms.Button
    Friend WithEvents Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CCLINumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FirstLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SongCreated As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Projected As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Printed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Copied As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Total As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
