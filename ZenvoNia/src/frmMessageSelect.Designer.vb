<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessageSelect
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
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.gbMessageType = New System.Windows.Forms.GroupBox
        Me.chkMessageScroll = New System.Windows.Forms.CheckBox
        Me.chkMessageFlash = New System.Windows.Forms.CheckBox
        Me.optMessageBox = New System.Windows.Forms.RadioButton
        Me.optMessageBanner = New System.Windows.Forms.RadioButton
        Me.gbMessageBannerLocation = New System.Windows.Forms.GroupBox
        Me.optMessageBannerCenter = New System.Windows.Forms.RadioButton
        Me.optMessageBannerBottom = New System.Windows.Forms.RadioButton
        Me.optMessageBannerTop = New System.Windows.Forms.RadioButton
        Me.gbMessageBanner = New System.Windows.Forms.GroupBox
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.udMessageDuration = New System.Windows.Forms.NumericUpDown
        Me.gbMessageBoxLocation = New System.Windows.Forms.GroupBox
        Me.optMessageBoxLowerRight = New System.Windows.Forms.RadioButton
        Me.optMessageBoxLowerLeft = New System.Windows.Forms.RadioButton
        Me.optMessageBoxUpperRight = New System.Windows.Forms.RadioButton
        Me.optMessageBoxUpperLeft = New System.Windows.Forms.RadioButton
        Me.gbMessageType.SuspendLayout()
        Me.gbMessageBannerLocation.SuspendLayout()
        Me.gbMessageBanner.SuspendLayout()
        CType(Me.udMessageDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbMessageBoxLocation.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(261, 220)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Enabled = False
        Me.cmdOK.Location = New System.Drawing.Point(180, 220)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'gbMessageType
        '
        Me.gbMessageType.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.gbMessageType.Controls.Add(Me.chkMessageScroll)
        Me.gbMessageType.Controls.Add(Me.chkMessageFlash)
        Me.gbMessageType.Controls.Add(Me.optMessageBox)
        Me.gbMessageType.Controls.Add(Me.optMessageBanner)
        Me.gbMessageType.Location = New System.Drawing.Point(12, 15)
        Me.gbMessageType.MaximumSize = New System.Drawing.Size(200, 100)
        Me.gbMessageType.MinimumSize = New System.Drawing.Size(115, 65)
        Me.gbMessageType.Name = "gbMessageType"
        Me.gbMessageType.Size = New System.Drawing.Size(150, 65)
        Me.gbMessageType.TabIndex = 7
        Me.gbMessageType.TabStop = False
        Me.gbMessageType.Text = "Message type:"
        '
        'chkMessageScroll
        '
        Me.chkMessageScroll.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkMessageScroll.AutoSize = True
        Me.chkMessageScroll.Location = New System.Drawing.Point(87, 46)
        Me.chkMessageScroll.Name = "chkMessageScroll"
        Me.chkMessageScroll.Size = New System.Drawing.Size(50, 17)
        Me.chkMessageScroll.TabIndex = 3
        Me.chkMessageScroll.Text = "scroll"
        Me.chkMessageScroll.UseVisualStyleBackColor = True
        '
        'chkMessageFlash
        '
        Me.chkMessageFlash.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkMessageFlash.AutoSize = True
        Me.chkMessageFlash.Location = New System.Drawing.Point(22, 46)
        Me.chkMessageFlash.Name = "chkMessageFlash"
        Me.chkMessageFlash.Size = New System.Drawing.Size(51, 17)
        Me.chkMessageFlash.TabIndex = 2
        Me.chkMessageFlash.Text = "Flash"
        Me.chkMessageFlash.UseVisualStyleBackColor = True
        '
        'optMessageBox
        '
        Me.optMessageBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.optMessageBox.AutoSize = True
        Me.optMessageBox.Location = New System.Drawing.Point(87, 23)
        Me.optMessageBox.Name = "optMessageBox"
        Me.optMessageBox.Size = New System.Drawing.Size(43, 17)
        Me.optMessageBox.TabIndex = 1
        Me.optMessageBox.Text = "Box"
        Me.optMessageBox.UseVisualStyleBackColor = True
        '
        'optMessageBanner
        '
        Me.optMessageBanner.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.optMessageBanner.AutoSize = True
        Me.optMessageBanner.Checked = True
        Me.optMessageBanner.Location = New System.Drawing.Point(22, 23)
        Me.optMessageBanner.Name = "optMessageBanner"
        Me.optMessageBanner.Size = New System.Drawing.Size(59, 17)
        Me.optMessageBanner.TabIndex = 0
        Me.optMessageBanner.TabStop = True
        Me.optMessageBanner.Text = "Banner"
        Me.optMessageBanner.UseVisualStyleBackColor = True
        '
        'gbMessageBannerLocation
        '
        Me.gbMessageBannerLocation.Controls.Add(Me.optMessageBannerCenter)
        Me.gbMessageBannerLocation.Controls.Add(Me.optMessageBannerBottom)
        Me.gbMessageBannerLocation.Controls.Add(Me.optMessageBannerTop)
        Me.gbMessageBannerLocation.Location = New System.Drawing.Point(199, 15)
        Me.gbMessageBannerLocation.MaximumSize = New System.Drawing.Size(200, 100)
        Me.gbMessageBannerLocation.Name = "gbMessageBannerLocation"
        Me.gbMessageBannerLocation.Size = New System.Drawing.Size(134, 65)
        Me.gbMessageBannerLocation.TabIndex = 19
        Me.gbMessageBannerLocation.TabStop = False
        Me.gbMessageBannerLocation.Text = "Location:"
        '
        'optMessageBannerCenter
        '
        Me.optMessageBannerCenter.AutoSize = True
        Me.optMessageBannerCenter.Location = New System.Drawing.Point(47, 42)
        Me.optMessageBannerCenter.Name = "optMessageBannerCenter"
        Me.optMessageBannerCenter.Size = New System.Drawing.Size(56, 17)
        Me.optMessageBannerCenter.TabIndex = 6
        Me.optMessageBannerCenter.Text = "Center"
        Me.optMessageBannerCenter.UseVisualStyleBackColor = True
        '
        'optMessageBannerBottom
        '
        Me.optMessageBannerBottom.AutoSize = True
        Me.optMessageBannerBottom.Location = New System.Drawing.Point(73, 19)
        Me.optMessageBannerBottom.Name = "optMessageBannerBottom"
        Me.optMessageBannerBottom.Size = New System.Drawing.Size(58, 17)
        Me.optMessageBannerBottom.TabIndex = 5
        Me.optMessageBannerBottom.Text = "Bottom"
        Me.optMessageBannerBottom.UseVisualStyleBackColor = True
        '
        'optMessageBannerTop
        '
        Me.optMessageBannerTop.AutoSize = True
        Me.optMessageBannerTop.Checked = True
        Me.optMessageBannerTop.Location = New System.Drawing.Point(11, 19)
        Me.optMessageBannerTop.Name = "optMessageBannerTop"
        Me.optMessageBannerTop.Size = New System.Drawing.Size(44, 17)
        Me.optMessageBannerTop.TabIndex = 4
        Me.optMessageBannerTop.TabStop = True
        Me.optMessageBannerTop.Text = "Top"
        Me.optMessageBannerTop.UseVisualStyleBackColor = True
        '
        'gbMessageBanner
        '
        Me.gbMessageBanner.Controls.Add(Me.txtMessage)
        Me.gbMessageBanner.Location = New System.Drawing.Point(16, 98)
        Me.gbMessageBanner.Name = "gbMessageBanner"
        Me.gbMessageBanner.Size = New System.Drawing.Size(320, 84)
        Me.gbMessageBanner.TabIndex = 20
        Me.gbMessageBanner.TabStop = False
        Me.gbMessageBanner.Text = "Banner message:"
        '
        'txtMessage
        '
        Me.txtMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessage.BackColor = System.Drawing.Color.White
        Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMessage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMessage.Location = New System.Drawing.Point(8, 19)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(305, 22)
        Me.txtMessage.TabIndex = 7
        Me.txtMessage.WordWrap = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 191)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Duration (secs):"
        '
        'udMessageDuration
        '
        Me.udMessageDuration.Location = New System.Drawing.Point(99, 188)
        Me.udMessageDuration.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.udMessageDuration.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udMessageDuration.Name = "udMessageDuration"
        Me.udMessageDuration.Size = New System.Drawing.Size(34, 20)
        Me.udMessageDuration.TabIndex = 21
        Me.udMessageDuration.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'gbMessageBoxLocation
        '
        Me.gbMessageBoxLocation.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.gbMessageBoxLocation.Controls.Add(Me.optMessageBoxLowerRight)
        Me.gbMessageBoxLocation.Controls.Add(Me.optMessageBoxLowerLeft)
        Me.gbMessageBoxLocation.Controls.Add(Me.optMessageBoxUpperRight)
        Me.gbMessageBoxLocation.Controls.Add(Me.optMessageBoxUpperLeft)
        Me.gbMessageBoxLocation.Location = New System.Drawing.Point(199, 15)
        Me.gbMessageBoxLocation.Name = "gbMessageBoxLocation"
        Me.gbMessageBoxLocation.Size = New System.Drawing.Size(134, 65)
        Me.gbMessageBoxLocation.TabIndex = 23
        Me.gbMessageBoxLocation.TabStop = False
        Me.gbMessageBoxLocation.Text = "Location:"
        '
        'optMessageBoxLowerRight
        '
        Me.optMessageBoxLowerRight.AutoSize = True
        Me.optMessageBoxLowerRight.Location = New System.Drawing.Point(74, 42)
        Me.optMessageBoxLowerRight.Name = "optMessageBoxLowerRight"
        Me.optMessageBoxLowerRight.Size = New System.Drawing.Size(51, 17)
        Me.optMessageBoxLowerRight.TabIndex = 3
        Me.optMessageBoxLowerRight.Text = "Lo-Rt"
        Me.optMessageBoxLowerRight.UseVisualStyleBackColor = True
        '
        'optMessageBoxLowerLeft
        '
        Me.optMessageBoxLowerLeft.AutoSize = True
        Me.optMessageBoxLowerLeft.Location = New System.Drawing.Point(11, 42)
        Me.optMessageBoxLowerLeft.Name = "optMessageBoxLowerLeft"
        Me.optMessageBoxLowerLeft.Size = New System.Drawing.Size(49, 17)
        Me.optMessageBoxLowerLeft.TabIndex = 2
        Me.optMessageBoxLowerLeft.Text = "Lo-Lf"
        Me.optMessageBoxLowerLeft.UseVisualStyleBackColor = True
        '
        'optMessageBoxUpperRight
        '
        Me.optMessageBoxUpperRight.AutoSize = True
        Me.optMessageBoxUpperRight.Checked = True
        Me.optMessageBoxUpperRight.Location = New System.Drawing.Point(73, 19)
        Me.optMessageBoxUpperRight.Name = "optMessageBoxUpperRight"
        Me.optMessageBoxUpperRight.Size = New System.Drawing.Size(53, 17)
        Me.optMessageBoxUpperRight.TabIndex = 1
        Me.optMessageBoxUpperRight.TabStop = True
        Me.optMessageBoxUpperRight.Text = "Up-Rt"
        Me.optMessageBoxUpperRight.UseVisualStyleBackColor = True
        '
        'optMessageBoxUpperLeft
        '
        Me.optMessageBoxUpperLeft.AutoSize = True
        Me.optMessageBoxUpperLeft.Location = New System.Drawing.Point(11, 19)
        Me.optMessageBoxUpperLeft.Name = "optMessageBoxUpperLeft"
        Me.optMessageBoxUpperLeft.Size = New System.Drawing.Size(51, 17)
        Me.optMessageBoxUpperLeft.TabIndex = 0
        Me.optMessageBoxUpperLeft.Text = "Up-Lf"
        Me.optMessageBoxUpperLeft.UseVisualStyleBackColor = True
        '
        'frmMessageSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(352, 255)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.udMessageDuration)
        Me.Controls.Add(Me.gbMessageBanner)
        Me.Controls.Add(Me.gbMessageBannerLocation)
        Me.Controls.Add(Me.gbMessageType)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.gbMessageBoxLocation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMessageSelect"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select message options and click 'OK'"
        Me.gbMessageType.ResumeLayout(False)
        Me.gbMessageType.PerformLayout()
        Me.gbMessageBannerLocation.ResumeLayout(False)
        Me.gbMessageBannerLocation.PerformLayout()
        Me.gbMessageBanner.ResumeLayout(False)
        Me.gbMessageBanner.PerformLayout()
        CType(Me.udMessageDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbMessageBoxLocation.ResumeLayout(False)
        Me.gbMessageBoxLocation.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents gbMessageType As System.Windows.Forms.GroupBox
    Friend WithEvents chkMessageScroll As System.Windows.Forms.CheckBox
    Friend WithEvents chkMessageFlash As System.Windows.Forms.CheckBox
    Friend WithEvents optMessageBox As System.Windows.Forms.RadioButton
    Friend WithEvents optMessageBanner As System.Windows.Forms.RadioButton
    Friend WithEvents gbMessageBannerLocation As System.Windows.Forms.GroupBox
    Friend WithEvents optMessageBannerCenter As System.Windows.Forms.RadioButton
    Friend WithEvents optMessageBannerBottom As System.Windows.Forms.RadioButton
    Friend WithEvents optMessageBannerTop As System.Windows.Forms.RadioButton
    Friend WithEvents gbMessageBanner As System.Windows.Forms.GroupBox
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents udMessageDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbMessageBoxLocation As System.Windows.Forms.GroupBox
    Friend WithEvents optMessageBoxLowerRight As System.Windows.Forms.RadioButton
    Friend WithEvents optMessageBoxLowerLeft As System.Windows.Forms.RadioButton
    Friend WithEvents optMessageBoxUpperRight As System.Windows.Forms.RadioButton
    Friend WithEvents optMessageBoxUpperLeft As System.Windows.Forms.RadioButton
End Class
