<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSuitcaseFolderDoesntExist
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
        Me.gbAction = New System.Windows.Forms.GroupBox()
        Me.optCreate = New System.Windows.Forms.RadioButton()
        Me.optSelectNew = New System.Windows.Forms.RadioButton()
        Me.optSkip = New System.Windows.Forms.RadioButton()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.gbAction.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(460, 75)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "The original folder location for the file doesn't exist on this computer."
        '
        'gbAction
        '
        Me.gbAction.Controls.Add(Me.optSkip)
        Me.gbAction.Controls.Add(Me.optSelectNew)
        Me.gbAction.Controls.Add(Me.optCreate)
        Me.gbAction.Location = New System.Drawing.Point(12, 90)
        Me.gbAction.Name = "gbAction"
        Me.gbAction.Size = New System.Drawing.Size(460, 96)
        Me.gbAction.TabIndex = 0
        Me.gbAction.TabStop = False
        Me.gbAction.Text = "Action:"
        '
        'optCreate
        '
        Me.optCreate.AutoSize = True
        Me.optCreate.Checked = True
        Me.optCreate.Location = New System.Drawing.Point(16, 22)
        Me.optCreate.Name = "optCreate"
        Me.optCreate.Size = New System.Drawing.Size(262, 17)
        Me.optCreate.TabIndex = 0
        Me.optCreate.TabStop = True
        Me.optCreate.Text = "Create the original folder and copy the file into it"
        Me.optCreate.UseVisualStyleBackColor = True
        '
        'optSelectNew
        '
        Me.optSelectNew.AutoSize = True
        Me.optSelectNew.Location = New System.Drawing.Point(16, 45)
        Me.optSelectNew.Name = "optSelectNew"
        Me.optSelectNew.Size = New System.Drawing.Size(366, 17)
        Me.optSelectNew.TabIndex = 1
        Me.optSelectNew.Text = "Select another folder (used for all other files from the same original folder)"
        Me.optSelectNew.UseVisualStyleBackColor = True
        '
        'optSkip
        '
        Me.optSkip.AutoSize = True
        Me.optSkip.Location = New System.Drawing.Point(16, 68)
        Me.optSkip.Name = "optSkip"
        Me.optSkip.Size = New System.Drawing.Size(85, 17)
        Me.optSkip.TabIndex = 2
        Me.optSkip.Text = "Skip this file"
        Me.optSkip.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(316, 198)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(397, 198)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmSuitcaseFolderDoesntExist
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(484, 233)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.gbAction)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSuitcaseFolderDoesntExist"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Folder doesn't exist"
        Me.gbAction.ResumeLayout(False)
        Me.gbAction.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbAction As System.Windows.Forms.GroupBox
    Friend WithEvents optCreate As System.Windows.Forms.RadioButton
    Friend WithEvents optSelectNew As System.Windows.Forms.RadioButton
    Friend WithEvents optSkip As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
