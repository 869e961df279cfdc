<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewSharedLocations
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDataFolderLocation = New System.Windows.Forms.Label()
        Me.lblDataFolderStatus = New System.Windows.Forms.Label()
        Me.cmdOpenDataFolder = New System.Windows.Forms.Button()
        Me.gbDataFolder = New System.Windows.Forms.GroupBox()
        Me.gbGraphicsFolder = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdOpenGraphicsFolder = New System.Windows.Forms.Button()
        Me.lblGraphicsFolderLocation = New System.Windows.Forms.Label()
        Me.lblGraphicsFolderStatus = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.gbDataFolder.SuspendLayout()
        Me.gbGraphicsFolder.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data folder location:"
        '
        'lblDataFolderLocation
        '
        Me.lblDataFolderLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDataFolderLocation.Location = New System.Drawing.Point(6, 72)
        Me.lblDataFolderLocation.Name = "lblDataFolderLocation"
        Me.lblDataFolderLocation.Size = New System.Drawing.Size(504, 32)
        Me.lblDataFolderLocation.TabIndex = 1
        Me.lblDataFolderLocation.Text = "Data folder location"
        '
        'lblDataFolderStatus
        '
        Me.lblDataFolderStatus.AutoSize = True
        Me.lblDataFolderStatus.Location = New System.Drawing.Point(6, 28)
        Me.lblDataFolderStatus.Name = "lblDataFolderStatus"
        Me.lblDataFolderStatus.Size = New System.Drawing.Size(96, 13)
        Me.lblDataFolderStatus.TabIndex = 2
        Me.lblDataFolderStatus.Text = "Data folder status: "
        '
        'cmdOpenDataFolder
        '
        Me.cmdOpenDataFolder.Location = New System.Drawing.Point(9, 115)
        Me.cmdOpenDataFolder.Name = "cmdOpenDataFolder"
        Me.cmdOpenDataFolder.Size = New System.Drawing.Size(125, 23)
        Me.cmdOpenDataFolder.TabIndex = 3
        Me.cmdOpenDataFolder.Text = "Open data folder..."
        Me.cmdOpenDataFolder.UseVisualStyleBackColor = True
        '
        'gbDataFolder
        '
        Me.gbDataFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDataFolder.Controls.Add(Me.Label1)
        Me.gbDataFolder.Controls.Add(Me.cmdOpenDataFolder)
        Me.gbDataFolder.Controls.Add(Me.lblDataFolderLocation)
        Me.gbDataFolder.Controls.Add(Me.lblDataFolderStatus)
        Me.gbDataFolder.Location = New System.Drawing.Point(12, 21)
        Me.gbDataFolder.Name = "gbDataFolder"
        Me.gbDataFolder.Size = New System.Drawing.Size(523, 151)
        Me.gbDataFolder.TabIndex = 4
        Me.gbDataFolder.TabStop = False
        Me.gbDataFolder.Text = "Data folder"
        '
        'gbGraphicsFolder
        '
        Me.gbGraphicsFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbGraphicsFolder.Controls.Add(Me.Label2)
        Me.gbGraphicsFolder.Controls.Add(Me.cmdOpenGraphicsFolder)
        Me.gbGraphicsFolder.Controls.Add(Me.lblGraphicsFolderLocation)
        Me.gbGraphicsFolder.Controls.Add(Me.lblGraphicsFolderStatus)
        Me.gbGraphicsFolder.Location = New System.Drawing.Point(12, 183)
        Me.gbGraphicsFolder.Name = "gbGraphicsFolder"
        Me.gbGraphicsFolder.Size = New System.Drawing.Size(523, 151)
        Me.gbGraphicsFolder.TabIndex = 5
        Me.gbGraphicsFolder.TabStop = False
        Me.gbGraphicsFolder.Text = "Graphics folder"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Graphics folder location:"
        '
        'cmdOpenGraphicsFolder
        '
        Me.cmdOpenGraphicsFolder.Location = New System.Drawing.Point(9, 115)
        Me.cmdOpenGraphicsFolder.Name = "cmdOpenGraphicsFolder"
        Me.cmdOpenGraphicsFolder.Size = New System.Drawing.Size(125, 23)
        Me.cmdOpenGraphicsFolder.TabIndex = 3
        Me.cmdOpenGraphicsFolder.Text = "Open graphics folder..."
        Me.cmdOpenGraphicsFolder.UseVisualStyleBackColor = True
        '
        'lblGraphicsFolderLocation
        '
        Me.lblGraphicsFolderLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGraphicsFolderLocation.Location = New System.Drawing.Point(6, 72)
        Me.lblGraphicsFolderLocation.Name = "lblGraphicsFolderLocation"
        Me.lblGraphicsFolderLocation.Size = New System.Drawing.Size(504, 32)
        Me.lblGraphicsFolderLocation.TabIndex = 1
        Me.lblGraphicsFolderLocation.Text = "Graphics folder location"
        '
        'lblGraphicsFolderStatus
        '
        Me.lblGraphicsFolderStatus.AutoSize = True
        Me.lblGraphicsFolderStatus.Location = New System.Drawing.Point(6, 28)
        Me.lblGraphicsFolderStatus.Name = "lblGraphicsFolderStatus"
        Me.lblGraphicsFolderStatus.Size = New System.Drawing.Size(115, 13)
        Me.lblGraphicsFolderStatus.TabIndex = 2
        Me.lblGraphicsFolderStatus.Text = "Graphics folder status: "
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(460, 342)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmViewSharedLocations
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 371)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.gbGraphicsFolder)
        Me.Controls.Add(Me.gbDataFolder)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmViewSharedLocations"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "View data and graphics locations"
        Me.gbDataFolder.ResumeLayout(False)
        Me.gbDataFolder.PerformLayout()
        Me.gbGraphicsFolder.ResumeLayout(False)
        Me.gbGraphicsFolder.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDataFolderLocation As System.Windows.Forms.Label
    Friend WithEvents lblDataFolderStatus As System.Windows.Forms.Label
    Friend WithEvents cmdOpenDataFolder As System.Windows.Forms.Button
    Friend WithEvents gbDataFolder As System.Windows.Forms.GroupBox
    Friend WithEvents gbGraphicsFolder As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdOpenGraphicsFolder As System.Windows.Forms.Button
    Friend WithEvents lblGraphicsFolderLocation As System.Windows.Forms.Label
    Friend WithEvents lblGraphicsFolderStatus As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
