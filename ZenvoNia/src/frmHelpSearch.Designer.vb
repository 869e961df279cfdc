<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelpSearch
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
        Me.lvwResults = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSearchPhrase = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.chkSearchTutorials = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lvwResults
        '
        Me.lvwResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvwResults.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwResults.HideSelection = false
        Me.lvwResults.Location = New System.Drawing.Point(216, 57)
        Me.lvwResults.MultiSelect = false
        Me.lvwResults.Name = "lvwResults"
        Me.lvwResults.Size = New System.Drawing.Size(193, 171)
        Me.lvwResults.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwResults.TabIndex = 4
        Me.lvwResults.UseCompatibleStateImageBehavior = false
        Me.lvwResults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 300
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(292, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Results:"
        '
        'txtSearchPhrase
        '
        Me.txtSearchPhrase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearchPhrase.Location = New System.Drawing.Point(12, 57)
        Me.txtSearchPhrase.Name = "txtSearchPhrase"
        Me.txtSearchPhrase.Size = New System.Drawing.Size(144, 20)
        Me.txtSearchPhrase.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Search for:"
        '
        'cmdSearch
        '
        Me.cmdSearch.Enabled = false
        Me.cmdSearch.Location = New System.Drawing.Point(12, 83)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(75, 23)
        Me.cmdSearch.TabIndex = 1
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.UseVisualStyleBackColor = true
        '
        'chkSearchTutorials
        '
        Me.chkSearchTutorials.AutoSize = true
        Me.chkSearchTutorials.Checked = true
        Me.chkSearchTutorials.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSearchTutorials.Location = New System.Drawing.Point(12, 168)
        Me.chkSearchTutorials.Name = "chkSearchTutorials"
        Me.chkSearchTutorials.Size = New System.Drawing.Size(120, 17)
        Me.chkSearchTutorials.TabIndex = 3
        Me.chkSearchTutorials.Text = "Also search tutorials"
        Me.chkSearchTutorials.UseVisualStyleBackColor = true
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(9, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(319, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Double-click an item in the results list to select that topic or tutorial."
        '
        'frmHelpSearch
        '
        Me.AcceptButton = Me.cmdSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(421, 239)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkSearchTutorials)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSearchPhrase)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lvwResults)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmHelpSearch"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search help and tutorial topics:"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents lvwResults As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSearchPhrase As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents chkSearchTutorials As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
End Class
