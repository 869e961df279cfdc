<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp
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
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.cmdPrev = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdHome = New System.Windows.Forms.Button()
        Me.chkQuickStartOnStartup = New System.Windows.Forms.CheckBox()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdTutorials = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AllowWebBrowserDrop = False
        Me.WebBrowser1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser1.Location = New System.Drawing.Point(1, 34)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(783, 628)
        Me.WebBrowser1.TabIndex = 0
        '
        'cmdPrev
        '
        Me.cmdPrev.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdPrev.Enabled = False
        Me.cmdPrev.Location = New System.Drawing.Point(12, 5)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(23, 23)
        Me.cmdPrev.TabIndex = 1
        Me.cmdPrev.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdNext.Enabled = False
        Me.cmdNext.Location = New System.Drawing.Point(41, 5)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(23, 23)
        Me.cmdNext.TabIndex = 2
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdHome
        '
        Me.cmdHome.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdHome.Location = New System.Drawing.Point(87, 5)
        Me.cmdHome.Name = "cmdHome"
        Me.cmdHome.Size = New System.Drawing.Size(73, 23)
        Me.cmdHome.TabIndex = 3
        Me.cmdHome.Text = "Home"
        Me.cmdHome.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.cmdHome, "Go to table of contents")
        Me.cmdHome.UseVisualStyleBackColor = True
        '
        'chkQuickStartOnStartup
        '
        Me.chkQuickStartOnStartup.AutoSize = True
        Me.chkQuickStartOnStartup.Location = New System.Drawing.Point(378, 9)
        Me.chkQuickStartOnStartup.Name = "chkQuickStartOnStartup"
        Me.chkQuickStartOnStartup.Size = New System.Drawing.Size(184, 17)
        Me.chkQuickStartOnStartup.TabIndex = 4
        Me.chkQuickStartOnStartup.Text = "Show quick start guide on startup"
        Me.chkQuickStartOnStartup.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        Me.cmdSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdSearch.Location = New System.Drawing.Point(262, 5)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(23, 23)
        Me.cmdSearch.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmdSearch, "Search help topics and tutorials")
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdPrint.Location = New System.Drawing.Point(291, 5)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(23, 23)
        Me.cmdPrint.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmdPrint, "Print current help topic")
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdTutorials
        '
        Me.cmdTutorials.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdTutorials.Location = New System.Drawing.Point(166, 5)
        Me.cmdTutorials.Name = "cmdTutorials"
        Me.cmdTutorials.Size = New System.Drawing.Size(73, 23)
        Me.cmdTutorials.TabIndex = 7
        Me.cmdTutorials.Text = "Tutorials"
        Me.cmdTutorials.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.cmdTutorials, "Go to table of contents")
        Me.cmdTutorials.UseVisualStyleBackColor = True
        '
        'frmHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 662)
        Me.Controls.Add(Me.cmdTutorials)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.chkQuickStartOnStartup)
        Me.Controls.Add(Me.cmdHome)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdPrev)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Name = "frmHelp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PridaTia help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents cmdPrev As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdHome As System.Windows.Forms.Button
    Friend WithEvents chkQuickStartOnStartup As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdTutorials As System.Windows.Forms.Button
End Class
