<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelocatePrompt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRelocatePrompt))
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.gbRelocate = New System.Windows.Forms.GroupBox()
        Me.optRelocateGraphics = New System.Windows.Forms.RadioButton()
        Me.optRelocateData = New System.Windows.Forms.RadioButton()
        Me.optRelocateBoth = New System.Windows.Forms.RadioButton()
        Me.gbCreateFolders = New System.Windows.Forms.GroupBox()
        Me.OptDontCreateAndCopy = New System.Windows.Forms.RadioButton()
        Me.optCreateAndCopy = New System.Windows.Forms.RadioButton()
        Me.gbFinalize = New System.Windows.Forms.GroupBox()
        Me.lblCreateAndCopy = New System.Windows.Forms.Label()
        Me.lblReloactedTo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblFoldersToRelocate = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdPrev = New System.Windows.Forms.Button()
        Me.gbSelectFolder = New System.Windows.Forms.GroupBox()
        Me.lblFolderLocation = New System.Windows.Forms.Label()
        Me.cmdSelectFolder = New System.Windows.Forms.Button()
        Me.gbRelocate.SuspendLayout()
        Me.gbCreateFolders.SuspendLayout()
        Me.gbFinalize.SuspendLayout()
        Me.gbSelectFolder.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdNext
        '
        Me.cmdNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNext.Enabled = False
        Me.cmdNext.Location = New System.Drawing.Point(277, 282)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(75, 23)
        Me.cmdNext.TabIndex = 0
        Me.cmdNext.Text = "Next"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(358, 282)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.Location = New System.Drawing.Point(448, 282)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(75, 23)
        Me.cmdHelp.TabIndex = 2
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'lblInstructions
        '
        Me.lblInstructions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInstructions.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.Location = New System.Drawing.Point(12, 23)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(511, 132)
        Me.lblInstructions.TabIndex = 3
        Me.lblInstructions.Text = resources.GetString("lblInstructions.Text")
        '
        'gbRelocate
        '
        Me.gbRelocate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbRelocate.Controls.Add(Me.optRelocateGraphics)
        Me.gbRelocate.Controls.Add(Me.optRelocateData)
        Me.gbRelocate.Controls.Add(Me.optRelocateBoth)
        Me.gbRelocate.Location = New System.Drawing.Point(23, 175)
        Me.gbRelocate.Name = "gbRelocate"
        Me.gbRelocate.Size = New System.Drawing.Size(508, 74)
        Me.gbRelocate.TabIndex = 4
        Me.gbRelocate.TabStop = False
        Me.gbRelocate.Text = "Relocate the data folder, graphics folder, or both?"
        '
        'optRelocateGraphics
        '
        Me.optRelocateGraphics.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optRelocateGraphics.AutoSize = True
        Me.optRelocateGraphics.Location = New System.Drawing.Point(364, 41)
        Me.optRelocateGraphics.Name = "optRelocateGraphics"
        Me.optRelocateGraphics.Size = New System.Drawing.Size(133, 17)
        Me.optRelocateGraphics.TabIndex = 2
        Me.optRelocateGraphics.Text = "Relocate graphics only"
        Me.optRelocateGraphics.UseVisualStyleBackColor = True
        '
        'optRelocateData
        '
        Me.optRelocateData.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optRelocateData.AutoSize = True
        Me.optRelocateData.Location = New System.Drawing.Point(206, 41)
        Me.optRelocateData.Name = "optRelocateData"
        Me.optRelocateData.Size = New System.Drawing.Size(114, 17)
        Me.optRelocateData.TabIndex = 1
        Me.optRelocateData.Text = "Relocate data only"
        Me.optRelocateData.UseVisualStyleBackColor = True
        '
        'optRelocateBoth
        '
        Me.optRelocateBoth.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optRelocateBoth.AutoSize = True
        Me.optRelocateBoth.Location = New System.Drawing.Point(8, 41)
        Me.optRelocateBoth.Name = "optRelocateBoth"
        Me.optRelocateBoth.Size = New System.Drawing.Size(156, 17)
        Me.optRelocateBoth.TabIndex = 0
        Me.optRelocateBoth.Text = "Relocate data and graphics"
        Me.optRelocateBoth.UseVisualStyleBackColor = True
        '
        'gbCreateFolders
        '
        Me.gbCreateFolders.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbCreateFolders.Controls.Add(Me.OptDontCreateAndCopy)
        Me.gbCreateFolders.Controls.Add(Me.optCreateAndCopy)
        Me.gbCreateFolders.Location = New System.Drawing.Point(85, 95)
        Me.gbCreateFolders.Name = "gbCreateFolders"
        Me.gbCreateFolders.Size = New System.Drawing.Size(508, 74)
        Me.gbCreateFolders.TabIndex = 5
        Me.gbCreateFolders.TabStop = False
        Me.gbCreateFolders.Text = "Create new folder(s) and copy files?"
        '
        'OptDontCreateAndCopy
        '
        Me.OptDontCreateAndCopy.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.OptDontCreateAndCopy.AutoSize = True
        Me.OptDontCreateAndCopy.Location = New System.Drawing.Point(284, 41)
        Me.OptDontCreateAndCopy.Name = "OptDontCreateAndCopy"
        Me.OptDontCreateAndCopy.Size = New System.Drawing.Size(189, 17)
        Me.OptDontCreateAndCopy.TabIndex = 2
        Me.OptDontCreateAndCopy.Text = "Do not create folder(s) or copy files"
        Me.OptDontCreateAndCopy.UseVisualStyleBackColor = True
        '
        'optCreateAndCopy
        '
        Me.optCreateAndCopy.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optCreateAndCopy.AutoSize = True
        Me.optCreateAndCopy.Location = New System.Drawing.Point(43, 41)
        Me.optCreateAndCopy.Name = "optCreateAndCopy"
        Me.optCreateAndCopy.Size = New System.Drawing.Size(164, 17)
        Me.optCreateAndCopy.TabIndex = 1
        Me.optCreateAndCopy.Text = "Create folder(s) and copy files"
        Me.optCreateAndCopy.UseVisualStyleBackColor = True
        '
        'gbFinalize
        '
        Me.gbFinalize.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFinalize.Controls.Add(Me.lblCreateAndCopy)
        Me.gbFinalize.Controls.Add(Me.lblReloactedTo)
        Me.gbFinalize.Controls.Add(Me.Label3)
        Me.gbFinalize.Controls.Add(Me.lblFoldersToRelocate)
        Me.gbFinalize.Controls.Add(Me.Label1)
        Me.gbFinalize.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFinalize.Location = New System.Drawing.Point(526, 23)
        Me.gbFinalize.Name = "gbFinalize"
        Me.gbFinalize.Size = New System.Drawing.Size(508, 232)
        Me.gbFinalize.TabIndex = 5
        Me.gbFinalize.TabStop = False
        Me.gbFinalize.Text = "Confirm selections then click 'Proceed'"
        Me.gbFinalize.Visible = False
        '
        'lblCreateAndCopy
        '
        Me.lblCreateAndCopy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCreateAndCopy.AutoSize = True
        Me.lblCreateAndCopy.Location = New System.Drawing.Point(6, 115)
        Me.lblCreateAndCopy.Name = "lblCreateAndCopy"
        Me.lblCreateAndCopy.Size = New System.Drawing.Size(251, 17)
        Me.lblCreateAndCopy.TabIndex = 4
        Me.lblCreateAndCopy.Text = "New folders created and files copied?"
        '
        'lblReloactedTo
        '
        Me.lblReloactedTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReloactedTo.AutoSize = True
        Me.lblReloactedTo.Location = New System.Drawing.Point(6, 186)
        Me.lblReloactedTo.Name = "lblReloactedTo"
        Me.lblReloactedTo.Size = New System.Drawing.Size(38, 17)
        Me.lblReloactedTo.TabIndex = 3
        Me.lblReloactedTo.Text = "Path"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(6, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(496, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "The folders will be relocated to:"
        '
        'lblFoldersToRelocate
        '
        Me.lblFoldersToRelocate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFoldersToRelocate.AutoSize = True
        Me.lblFoldersToRelocate.Location = New System.Drawing.Point(6, 65)
        Me.lblFoldersToRelocate.Name = "lblFoldersToRelocate"
        Me.lblFoldersToRelocate.Size = New System.Drawing.Size(144, 17)
        Me.lblFoldersToRelocate.TabIndex = 1
        Me.lblFoldersToRelocate.Text = "Data and/or graphics"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(6, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(496, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "The following PridaTia folders will be relocated:"
        '
        'cmdPrev
        '
        Me.cmdPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrev.Location = New System.Drawing.Point(196, 282)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(75, 23)
        Me.cmdPrev.TabIndex = 6
        Me.cmdPrev.Text = "Previous"
        Me.cmdPrev.UseVisualStyleBackColor = True
        Me.cmdPrev.Visible = False
        '
        'gbSelectFolder
        '
        Me.gbSelectFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSelectFolder.Controls.Add(Me.lblFolderLocation)
        Me.gbSelectFolder.Controls.Add(Me.cmdSelectFolder)
        Me.gbSelectFolder.Location = New System.Drawing.Point(51, 31)
        Me.gbSelectFolder.Name = "gbSelectFolder"
        Me.gbSelectFolder.Size = New System.Drawing.Size(508, 74)
        Me.gbSelectFolder.TabIndex = 7
        Me.gbSelectFolder.TabStop = False
        Me.gbSelectFolder.Text = "Select folder location"
        '
        'lblFolderLocation
        '
        Me.lblFolderLocation.AutoSize = True
        Me.lblFolderLocation.Location = New System.Drawing.Point(6, 55)
        Me.lblFolderLocation.Name = "lblFolderLocation"
        Me.lblFolderLocation.Size = New System.Drawing.Size(95, 13)
        Me.lblFolderLocation.TabIndex = 1
        Me.lblFolderLocation.Text = "Selected location: "
        '
        'cmdSelectFolder
        '
        Me.cmdSelectFolder.Location = New System.Drawing.Point(159, 21)
        Me.cmdSelectFolder.Name = "cmdSelectFolder"
        Me.cmdSelectFolder.Size = New System.Drawing.Size(191, 23)
        Me.cmdSelectFolder.TabIndex = 0
        Me.cmdSelectFolder.Text = "Click to select folder location..."
        Me.cmdSelectFolder.UseVisualStyleBackColor = True
        '
        'frmRelocatePrompt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(535, 317)
        Me.Controls.Add(Me.gbFinalize)
        Me.Controls.Add(Me.gbSelectFolder)
        Me.Controls.Add(Me.gbCreateFolders)
        Me.Controls.Add(Me.gbRelocate)
        Me.Controls.Add(Me.cmdPrev)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdNext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRelocatePrompt"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select the PridaTia folders that you want to share"
        Me.gbRelocate.ResumeLayout(False)
        Me.gbRelocate.PerformLayout()
        Me.gbCreateFolders.ResumeLayout(False)
        Me.gbCreateFolders.PerformLayout()
        Me.gbFinalize.ResumeLayout(False)
        Me.gbFinalize.PerformLayout()
        Me.gbSelectFolder.ResumeLayout(False)
        Me.gbSelectFolder.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents gbRelocate As System.Windows.Forms.GroupBox
    Friend WithEvents optRelocateGraphics As System.Windows.Forms.RadioButton
    Friend WithEvents optRelocateData As System.Windows.Forms.RadioButton
    Friend WithEvents optRelocateBoth As System.Windows.Forms.RadioButton
    Friend WithEvents gbCreateFolders As System.Windows.Forms.GroupBox
    Friend WithEvents OptDontCreateAndCopy As System.Windows.Forms.RadioButton
    Friend WithEvents optCreateAndCopy As System.Windows.Forms.RadioButton
    Friend WithEvents gbFinalize As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblReloactedTo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblFoldersToRelocate As System.Windows.Forms.Label
    Friend WithEvents lblCreateAndCopy As System.Windows.Forms.Label
    Friend WithEvents cmdPrev As System.Windows.Forms.Button
    Friend WithEvents gbSelectFolder As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSelectFolder As System.Windows.Forms.Button
    Friend WithEvents lblFolderLocation As System.Windows.Forms.Label
End Class
