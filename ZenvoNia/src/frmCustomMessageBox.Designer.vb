<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomMessageBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomMessageBox))
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.cmdErrorDetails = New System.Windows.Forms.Button()
        Me.cmdErrorAction = New System.Windows.Forms.Button()
        Me.lblErrorLink = New System.Windows.Forms.LinkLabel()
        Me.txtErrorDetails = New System.Windows.Forms.TextBox()
        Me.gbErrordetails = New System.Windows.Forms.GroupBox()
        Me.cmdCopyToClipboard = New System.Windows.Forms.Button()
        Me.cmdCloseDetails = New System.Windows.Forms.Button()
        Me.cmdCloseDetails2 = New System.Windows.Forms.Button()
        Me.gbErrordetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(380, 278)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.Location = New System.Drawing.Point(461, 278)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(75, 23)
        Me.cmdHelp.TabIndex = 1
        Me.cmdHelp.Text = "Help..."
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(12, 9)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(524, 117)
        Me.lblMessage.TabIndex = 2
        Me.lblMessage.Text = resources.GetString("lblMessage.Text")
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdErrorDetails
        '
        Me.cmdErrorDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdErrorDetails.Location = New System.Drawing.Point(15, 278)
        Me.cmdErrorDetails.Name = "cmdErrorDetails"
        Me.cmdErrorDetails.Size = New System.Drawing.Size(115, 23)
        Me.cmdErrorDetails.TabIndex = 3
        Me.cmdErrorDetails.Text = "Error details..."
        Me.cmdErrorDetails.UseVisualStyleBackColor = True
        '
        'cmdErrorAction
        '
        Me.cmdErrorAction.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdErrorAction.Location = New System.Drawing.Point(167, 201)
        Me.cmdErrorAction.Name = "cmdErrorAction"
        Me.cmdErrorAction.Size = New System.Drawing.Size(216, 23)
        Me.cmdErrorAction.TabIndex = 4
        Me.cmdErrorAction.Text = "Error Action..."
        Me.cmdErrorAction.UseVisualStyleBackColor = True
        Me.cmdErrorAction.Visible = False
        '
        'lblErrorLink
        '
        Me.lblErrorLink.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorLink.Location = New System.Drawing.Point(15, 141)
        Me.lblErrorLink.Name = "lblErrorLink"
        Me.lblErrorLink.Size = New System.Drawing.Size(521, 23)
        Me.lblErrorLink.TabIndex = 5
        Me.lblErrorLink.TabStop = True
        Me.lblErrorLink.Text = "LinkLabel1"
        Me.lblErrorLink.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtErrorDetails
        '
        Me.txtErrorDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtErrorDetails.BackColor = System.Drawing.Color.White
        Me.txtErrorDetails.Location = New System.Drawing.Point(6, 23)
        Me.txtErrorDetails.Multiline = True
        Me.txtErrorDetails.Name = "txtErrorDetails"
        Me.txtErrorDetails.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtErrorDetails.Size = New System.Drawing.Size(431, 161)
        Me.txtErrorDetails.TabIndex = 6
        '
        'gbErrordetails
        '
        Me.gbErrordetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbErrordetails.Controls.Add(Me.cmdCloseDetails2)
        Me.gbErrordetails.Controls.Add(Me.cmdCopyToClipboard)
        Me.gbErrordetails.Controls.Add(Me.cmdCloseDetails)
        Me.gbErrordetails.Controls.Add(Me.txtErrorDetails)
        Me.gbErrordetails.Location = New System.Drawing.Point(12, 85)
        Me.gbErrordetails.Name = "gbErrordetails"
        Me.gbErrordetails.Size = New System.Drawing.Size(443, 216)
        Me.gbErrordetails.TabIndex = 7
        Me.gbErrordetails.TabStop = False
        Me.gbErrordetails.Text = "Error details"
        Me.gbErrordetails.Visible = False
        '
        'cmdCopyToClipboard
        '
        Me.cmdCopyToClipboard.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdCopyToClipboard.Location = New System.Drawing.Point(164, 190)
        Me.cmdCopyToClipboard.Name = "cmdCopyToClipboard"
        Me.cmdCopyToClipboard.Size = New System.Drawing.Size(115, 23)
        Me.cmdCopyToClipboard.TabIndex = 9
        Me.cmdCopyToClipboard.Text = "Copy to clipboard"
        Me.cmdCopyToClipboard.UseVisualStyleBackColor = True
        '
        'cmdCloseDetails
        '
        Me.cmdCloseDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCloseDetails.Location = New System.Drawing.Point(416, 0)
        Me.cmdCloseDetails.Name = "cmdCloseDetails"
        Me.cmdCloseDetails.Size = New System.Drawing.Size(21, 23)
        Me.cmdCloseDetails.TabIndex = 8
        Me.cmdCloseDetails.Text = "X"
        Me.cmdCloseDetails.UseVisualStyleBackColor = True
        '
        'cmdCloseDetails2
        '
        Me.cmdCloseDetails2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdCloseDetails2.Location = New System.Drawing.Point(302, 190)
        Me.cmdCloseDetails2.Name = "cmdCloseDetails2"
        Me.cmdCloseDetails2.Size = New System.Drawing.Size(115, 23)
        Me.cmdCloseDetails2.TabIndex = 10
        Me.cmdCloseDetails2.Text = "Close error details"
        Me.cmdCloseDetails2.UseVisualStyleBackColor = True
        '
        'frmCustomMessageBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(548, 313)
        Me.Controls.Add(Me.gbErrordetails)
        Me.Controls.Add(Me.lblErrorLink)
        Me.Controls.Add(Me.cmdErrorAction)
        Me.Controls.Add(Me.cmdErrorDetails)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustomMessageBox"
        Me.Text = "PridaTia"
        Me.gbErrordetails.ResumeLayout(False)
        Me.gbErrordetails.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents cmdErrorDetails As System.Windows.Forms.Button
    Friend WithEvents cmdErrorAction As System.Windows.Forms.Button
    Friend WithEvents lblErrorLink As System.Windows.Forms.LinkLabel
    Friend WithEvents txtErrorDetails As System.Windows.Forms.TextBox
    Friend WithEvents gbErrordetails As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents cmdCloseDetails As System.Windows.Forms.Button
    Friend WithEvents cmdCloseDetails2 As System.Windows.Forms.Button
End Class
