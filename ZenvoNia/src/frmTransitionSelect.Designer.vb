<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransitionSelect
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
        Me.lbTransitions = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbTransColor = New System.Windows.Forms.GroupBox()
        Me.optTransitionToBackground = New System.Windows.Forms.RadioButton()
        Me.cmdSelectTransColor = New System.Windows.Forms.Button()
        Me.picTransToColor = New System.Windows.Forms.PictureBox()
        Me.optTransToColor = New System.Windows.Forms.RadioButton()
        Me.optTransToBlack = New System.Windows.Forms.RadioButton()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdPreviewInPrimary = New System.Windows.Forms.Button()
        Me.gbFeeds = New System.Windows.Forms.GroupBox()
        Me.lblFeed5TransTo = New System.Windows.Forms.Label()
        Me.lblFeed4TransTo = New System.Windows.Forms.Label()
        Me.lblFeed3TransTo = New System.Windows.Forms.Label()
        Me.lblFeed2TransTo = New System.Windows.Forms.Label()
        Me.lblFeed1TransTo = New System.Windows.Forms.Label()
        Me.picFeed5 = New System.Windows.Forms.PictureBox()
        Me.picFeed4 = New System.Windows.Forms.PictureBox()
        Me.picFeed3 = New System.Windows.Forms.PictureBox()
        Me.picFeed2 = New System.Windows.Forms.PictureBox()
        Me.picFeed1 = New System.Windows.Forms.PictureBox()
        Me.lblFeed5TransSpeed = New System.Windows.Forms.Label()
        Me.lblFeed4TransSpeed = New System.Windows.Forms.Label()
        Me.lblFeed3TransSpeed = New System.Windows.Forms.Label()
        Me.lblFeed3TransType = New System.Windows.Forms.Label()
        Me.lblFeed2TransSpeed = New System.Windows.Forms.Label()
        Me.lblFeed1TransSpeed = New System.Windows.Forms.Label()
        Me.lblFeed5TransType = New System.Windows.Forms.Label()
        Me.lblFeed4TransType = New System.Windows.Forms.Label()
        Me.lblFeed2TransType = New System.Windows.Forms.Label()
        Me.lblFeed1TransType = New System.Windows.Forms.Label()
        Me.cmdFeed5 = New System.Windows.Forms.Button()
        Me.cmdFeed4 = New System.Windows.Forms.Button()
        Me.cmdFeed3 = New System.Windows.Forms.Button()
        Me.cmdFeed2 = New System.Windows.Forms.Button()
        Me.cmdFeed1 = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.gbSpeed = New System.Windows.Forms.GroupBox()
        Me.lblSpeedChangesApplyToAllFeeds = New System.Windows.Forms.Label()
        Me.lblTransitionInSpeedNumber = New System.Windows.Forms.Label()
        Me.lblTransitionOutSpeedNumber = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.hscrTransitionInSpeed = New System.Windows.Forms.HScrollBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.hscrTransitionOutSpeed = New System.Windows.Forms.HScrollBar()
        Me.gbTransColor.SuspendLayout()
        CType(Me.picTransToColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFeeds.SuspendLayout()
        CType(Me.picFeed5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSpeed.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbTransitions
        '
        Me.lbTransitions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTransitions.FormattingEnabled = True
        Me.lbTransitions.ItemHeight = 15
        Me.lbTransitions.Location = New System.Drawing.Point(74, 27)
        Me.lbTransitions.Name = "lbTransitions"
        Me.lbTransitions.ScrollAlwaysVisible = True
        Me.lbTransitions.Size = New System.Drawing.Size(216, 289)
        Me.lbTransitions.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(74, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select a transition:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbTransColor
        '
        Me.gbTransColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTransColor.Controls.Add(Me.optTransitionToBackground)
        Me.gbTransColor.Controls.Add(Me.cmdSelectTransColor)
        Me.gbTransColor.Controls.Add(Me.picTransToColor)
        Me.gbTransColor.Controls.Add(Me.optTransToColor)
        Me.gbTransColor.Controls.Add(Me.optTransToBlack)
        Me.gbTransColor.Location = New System.Drawing.Point(364, 22)
        Me.gbTransColor.Name = "gbTransColor"
        Me.gbTransColor.Size = New System.Drawing.Size(326, 130)
        Me.gbTransColor.TabIndex = 4
        Me.gbTransColor.TabStop = False
        Me.gbTransColor.Text = "Transition to color"
        '
        'optTransitionToBackground
        '
        Me.optTransitionToBackground.AutoSize = True
        Me.optTransitionToBackground.Location = New System.Drawing.Point(92, 27)
        Me.optTransitionToBackground.Name = "optTransitionToBackground"
        Me.optTransitionToBackground.Size = New System.Drawing.Size(143, 17)
        Me.optTransitionToBackground.TabIndex = 25
        Me.optTransitionToBackground.TabStop = True
        Me.optTransitionToBackground.Text = "Transition to background"
        Me.optTransitionToBackground.UseVisualStyleBackColor = True
        '
        'cmdSelectTransColor
        '
        Me.cmdSelectTransColor.Enabled = False
        Me.cmdSelectTransColor.Location = New System.Drawing.Point(101, 96)
        Me.cmdSelectTransColor.Name = "cmdSelectTransColor"
        Me.cmdSelectTransColor.Size = New System.Drawing.Size(89, 23)
        Me.cmdSelectTransColor.TabIndex = 24
        Me.cmdSelectTransColor.Text = "Select color..."
        Me.cmdSelectTransColor.UseVisualStyleBackColor = True
        '
        'picTransToColor
        '
        Me.picTransToColor.BackColor = System.Drawing.Color.Black
        Me.picTransToColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTransToColor.Location = New System.Drawing.Point(196, 98)
        Me.picTransToColor.Name = "picTransToColor"
        Me.picTransToColor.Size = New System.Drawing.Size(20, 20)
        Me.picTransToColor.TabIndex = 23
        Me.picTransToColor.TabStop = False
        '
        'optTransToColor
        '
        Me.optTransToColor.AutoSize = True
        Me.optTransToColor.Location = New System.Drawing.Point(92, 73)
        Me.optTransToColor.Name = "optTransToColor"
        Me.optTransToColor.Size = New System.Drawing.Size(136, 17)
        Me.optTransToColor.TabIndex = 1
        Me.optTransToColor.TabStop = True
        Me.optTransToColor.Text = "Transition to other color"
        Me.optTransToColor.UseVisualStyleBackColor = True
        '
        'optTransToBlack
        '
        Me.optTransToBlack.AutoSize = True
        Me.optTransToBlack.Location = New System.Drawing.Point(92, 50)
        Me.optTransToBlack.Name = "optTransToBlack"
        Me.optTransToBlack.Size = New System.Drawing.Size(112, 17)
        Me.optTransToBlack.TabIndex = 0
        Me.optTransToBlack.TabStop = True
        Me.optTransToBlack.Text = "Transition to black"
        Me.optTransToBlack.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(676, 483)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Enabled = False
        Me.cmdOK.Location = New System.Drawing.Point(581, 483)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdPreviewInPrimary
        '
        Me.cmdPreviewInPrimary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPreviewInPrimary.Location = New System.Drawing.Point(12, 483)
        Me.cmdPreviewInPrimary.Name = "cmdPreviewInPrimary"
        Me.cmdPreviewInPrimary.Size = New System.Drawing.Size(259, 23)
        Me.cmdPreviewInPrimary.TabIndex = 9
        Me.cmdPreviewInPrimary.Text = "Preview (Click or press ESC to return)"
        Me.cmdPreviewInPrimary.UseVisualStyleBackColor = True
        '
        'gbFeeds
        '
        Me.gbFeeds.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbFeeds.Controls.Add(Me.lblFeed5TransTo)
        Me.gbFeeds.Controls.Add(Me.lblFeed4TransTo)
        Me.gbFeeds.Controls.Add(Me.lblFeed3TransTo)
        Me.gbFeeds.Controls.Add(Me.lblFeed2TransTo)
        Me.gbFeeds.Controls.Add(Me.lblFeed1TransTo)
        Me.gbFeeds.Controls.Add(Me.picFeed5)
        Me.gbFeeds.Controls.Add(Me.picFeed4)
        Me.gbFeeds.Controls.Add(Me.picFeed3)
        Me.gbFeeds.Controls.Add(Me.picFeed2)
        Me.gbFeeds.Controls.Add(Me.picFeed1)
        Me.gbFeeds.Controls.Add(Me.lblFeed5TransSpeed)
        Me.gbFeeds.Controls.Add(Me.lblFeed4TransSpeed)
        Me.gbFeeds.Controls.Add(Me.lblFeed3TransSpeed)
        Me.gbFeeds.Controls.Add(Me.lblFeed3TransType)
        Me.gbFeeds.Controls.Add(Me.lblFeed2TransSpeed)
        Me.gbFeeds.Controls.Add(Me.lblFeed1TransSpeed)
        Me.gbFeeds.Controls.Add(Me.lblFeed5TransType)
        Me.gbFeeds.Controls.Add(Me.lblFeed4TransType)
        Me.gbFeeds.Controls.Add(Me.lblFeed2TransType)
        Me.gbFeeds.Controls.Add(Me.lblFeed1TransType)
        Me.gbFeeds.Controls.Add(Me.cmdFeed5)
        Me.gbFeeds.Controls.Add(Me.cmdFeed4)
        Me.gbFeeds.Controls.Add(Me.cmdFeed3)
        Me.gbFeeds.Controls.Add(Me.cmdFeed2)
        Me.gbFeeds.Controls.Add(Me.cmdFeed1)
        Me.gbFeeds.Location = New System.Drawing.Point(12, 337)
        Me.gbFeeds.Name = "gbFeeds"
        Me.gbFeeds.Size = New System.Drawing.Size(739, 130)
        Me.gbFeeds.TabIndex = 10
        Me.gbFeeds.TabStop = False
        Me.gbFeeds.Text = "Click the feeds to apply the selected transition to"
        '
        'lblFeed5TransTo
        '
        Me.lblFeed5TransTo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeed5TransTo.Location = New System.Drawing.Point(593, 97)
        Me.lblFeed5TransTo.Name = "lblFeed5TransTo"
        Me.lblFeed5TransTo.Size = New System.Drawing.Size(140, 16)
        Me.lblFeed5TransTo.TabIndex = 23
        Me.lblFeed5TransTo.Text = "Background"
        Me.lblFeed5TransTo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFeed4TransTo
        '
        Me.lblFeed4TransTo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeed4TransTo.Location = New System.Drawing.Point(447, 97)
        Me.lblFeed4TransTo.Name = "lblFeed4TransTo"
        Me.lblFeed4TransTo.Size = New System.Drawing.Size(140, 16)
        Me.lblFeed4TransTo.TabIndex = 22
        Me.lblFeed4TransTo.Text = "Background"
        Me.lblFeed4TransTo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFeed3TransTo
        '
        Me.lblFeed3TransTo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeed3TransTo.Location = New System.Drawing.Point(301, 97)
        Me.lblFeed3TransTo.Name = "lblFeed3TransTo"
        Me.lblFeed3TransTo.Size = New System.Drawing.Size(140, 16)
        Me.lblFeed3TransTo.TabIndex = 21
        Me.lblFeed3TransTo.Text = "Background"
        Me.lblFeed3TransTo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFeed2TransTo
        '
        Me.lblFeed2TransTo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeed2TransTo.Location = New System.Drawing.Point(155, 97)
        Me.lblFeed2TransTo.Name = "lblFeed2TransTo"
        Me.lblFeed2TransTo.Size = New System.Drawing.Size(140, 16)
        Me.lblFeed2TransTo.TabIndex = 20
        Me.lblFeed2TransTo.Text = "Background"
        Me.lblFeed2TransTo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFeed1TransTo
        '
        Me.lblFeed1TransTo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeed1TransTo.Location = New System.Drawing.Point(8, 97)
        Me.lblFeed1TransTo.Name = "lblFeed1TransTo"
        Me.lblFeed1TransTo.Size = New System.Drawing.Size(140, 16)
        Me.lblFeed1TransTo.TabIndex = 15
        Me.lblFeed1TransTo.Text = "Background"
        Me.lblFeed1TransTo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picFeed5
        '
        Me.picFeed5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picFeed5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed5.Location = New System.Drawing.Point(651, 97)
        Me.picFeed5.Name = "picFeed5"
        Me.picFeed5.Size = New System.Drawing.Size(23, 22)
        Me.picFeed5.TabIndex = 19
        Me.picFeed5.TabStop = False
        '
        'picFeed4
        '
        Me.picFeed4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picFeed4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed4.Location = New System.Drawing.Point(503, 97)
        Me.picFeed4.Name = "picFeed4"
        Me.picFeed4.Size = New System.Drawing.Size(23, 22)
        Me.picFeed4.TabIndex = 18
        Me.picFeed4.TabStop = False
        '
        'picFeed3
        '
        Me.picFeed3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picFeed3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed3.Location = New System.Drawing.Point(358, 97)
        Me.picFeed3.Name = "picFeed3"
        Me.picFeed3.Size = New System.Drawing.Size(23, 22)
        Me.picFeed3.TabIndex = 17
        Me.picFeed3.TabStop = False
        '
        'picFeed2
        '
        Me.picFeed2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picFeed2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed2.Location = New System.Drawing.Point(212, 97)
        Me.picFeed2.Name = "picFeed2"
        Me.picFeed2.Size = New System.Drawing.Size(23, 22)
        Me.picFeed2.TabIndex = 16
        Me.picFeed2.TabStop = False
        '
        'picFeed1
        '
        Me.picFeed1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picFeed1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed1.Location = New System.Drawing.Point(64, 97)
        Me.picFeed1.Name = "picFeed1"
        Me.picFeed1.Size = New System.Drawing.Size(23, 22)
        Me.picFeed1.TabIndex = 15
        Me.picFeed1.TabStop = False
        '
        'lblFeed5TransSpeed
        '
        Me.lblFeed5TransSpeed.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeed5TransSpeed.Location = New System.Drawing.Point(593, 76)
        Me.lblFeed5TransSpeed.Name = "lblFeed5TransSpeed"
        Me.lblFeed5TransSpeed.Size = New System.Drawing.Size(140, 16)
        Me.lblFeed5TransSpeed.TabIndex = 15
        Me.lblFeed5TransSpeed.Text = "Default  Default"
        Me.lblFeed5TransSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFeed4TransSpeed
        '
        Me.lblFeed4TransSpeed.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeed4TransSpeed.Location = New System.Drawing.Point(447, 76)
        Me.lblFeed4TransSpeed.Name = "lblFeed4TransSpeed"
        Me.lblFeed4TransSpeed.Size = New System.Drawing.Size(140, 16)
        Me.lblFeed4TransSpeed.TabIndex = 14
        Me.lblFeed4TransSpeed.Text = "Default  Default"
        Me.lblFeed4TransSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFeed3TransSpeed
        '
        Me.lblFeed3TransSpeed.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeed3TransSpeed.Location = New System.Drawing.Point(301, 76)
        Me.lblFeed3TransSpeed.Name = "lblFeed3TransSpeed"
        Me.lblFeed3TransSpeed.Size = New System.Drawing.Size(140, 16)
        Me.lblFeed3TransSpeed.TabIndex = 13
        Me.lblFeed3TransSpeed.Text = "Default  Default"
        Me.lblFeed3TransSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFeed3TransType
        '
        Me.lblFeed3TransType.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeed3TransType.Location = New System.Drawing.Point(301, 54)
        Me.lblFeed3TransType.Name = "lblFeed3TransType"
        Me.lblFeed3TransType.Size = New System.Drawing.Size(140, 16)
        Me.lblFeed3TransType.TabIndex = 12
        Me.lblFeed3TransType.Text = "Default  Default"
        Me.lblFeed3TransType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFeed2TransSpeed
        '
        Me.lblFeed2TransSpeed.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeed2TransSpeed.Location = New System.Drawing.Point(155, 76)
        Me.lblFeed2TransSpeed.Name = "lblFeed2TransSpeed"
        Me.lblFeed2TransSpeed.Size = New System.Drawing.Size(140, 16)
        Me.lblFeed2TransSpeed.TabIndex = 11
        Me.lblFeed2TransSpeed.Text = "Default  Default"
        Me.lblFeed2TransSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFeed1TransSpeed
        '
        Me.lblFeed1TransSpeed.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeed1TransSpeed.Location = New System.Drawing.Point(8, 76)
        Me.lblFeed1TransSpeed.Name = "lblFeed1TransSpeed"
        Me.lblFeed1TransSpeed.Size = New System.Drawing.Size(140, 16)
        Me.lblFeed1TransSpeed.TabIndex = 10
        Me.lblFeed1TransSpeed.Text = "Default  Default"
        Me.lblFeed1TransSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFeed5TransType
        '
        Me.lblFeed5TransType.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeed5TransType.Location = New System.Drawing.Point(593, 54)
        Me.lblFeed5TransType.Name = "lblFeed5TransType"
        Me.lblFeed5TransType.Size = New System.Drawing.Size(140, 16)
        Me.lblFeed5TransType.TabIndex = 9
        Me.lblFeed5TransType.Text = "Default  Default"
        Me.lblFeed5TransType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFeed4TransType
        '
        Me.lblFeed4TransType.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeed4TransType.Location = New System.Drawing.Point(447, 54)
        Me.lblFeed4TransType.Name = "lblFeed4TransType"
        Me.lblFeed4TransType.Size = New System.Drawing.Size(140, 16)
        Me.lblFeed4TransType.TabIndex = 8
        Me.lblFeed4TransType.Text = "Default  Default"
        Me.lblFeed4TransType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFeed2TransType
        '
        Me.lblFeed2TransType.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeed2TransType.Location = New System.Drawing.Point(155, 54)
        Me.lblFeed2TransType.Name = "lblFeed2TransType"
        Me.lblFeed2TransType.Size = New System.Drawing.Size(140, 16)
        Me.lblFeed2TransType.TabIndex = 6
        Me.lblFeed2TransType.Text = "Default  Default"
        Me.lblFeed2TransType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFeed1TransType
        '
        Me.lblFeed1TransType.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeed1TransType.Location = New System.Drawing.Point(8, 54)
        Me.lblFeed1TransType.Name = "lblFeed1TransType"
        Me.lblFeed1TransType.Size = New System.Drawing.Size(142, 16)
        Me.lblFeed1TransType.TabIndex = 5
        Me.lblFeed1TransType.Text = "Default  Default"
        Me.lblFeed1TransType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdFeed5
        '
        Me.cmdFeed5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdFeed5.Location = New System.Drawing.Point(593, 28)
        Me.cmdFeed5.Name = "cmdFeed5"
        Me.cmdFeed5.Size = New System.Drawing.Size(140, 23)
        Me.cmdFeed5.TabIndex = 4
        Me.cmdFeed5.Text = "Feed5"
        Me.cmdFeed5.UseVisualStyleBackColor = True
        '
        'cmdFeed4
        '
        Me.cmdFeed4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdFeed4.Location = New System.Drawing.Point(447, 28)
        Me.cmdFeed4.Name = "cmdFeed4"
        Me.cmdFeed4.Size = New System.Drawing.Size(140, 23)
        Me.cmdFeed4.TabIndex = 3
        Me.cmdFeed4.Text = "Feed4"
        Me.cmdFeed4.UseVisualStyleBackColor = True
        '
        'cmdFeed3
        '
        Me.cmdFeed3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdFeed3.Location = New System.Drawing.Point(301, 28)
        Me.cmdFeed3.Name = "cmdFeed3"
        Me.cmdFeed3.Size = New System.Drawing.Size(140, 23)
        Me.cmdFeed3.TabIndex = 2
        Me.cmdFeed3.Text = "Feed3"
        Me.cmdFeed3.UseVisualStyleBackColor = True
        '
        'cmdFeed2
        '
        Me.cmdFeed2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdFeed2.Location = New System.Drawing.Point(155, 28)
        Me.cmdFeed2.Name = "cmdFeed2"
        Me.cmdFeed2.Size = New System.Drawing.Size(140, 23)
        Me.cmdFeed2.TabIndex = 1
        Me.cmdFeed2.Text = "Feed2"
        Me.cmdFeed2.UseVisualStyleBackColor = True
        '
        'cmdFeed1
        '
        Me.cmdFeed1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdFeed1.Location = New System.Drawing.Point(8, 28)
        Me.cmdFeed1.Name = "cmdFeed1"
        Me.cmdFeed1.Size = New System.Drawing.Size(140, 23)
        Me.cmdFeed1.TabIndex = 0
        Me.cmdFeed1.Text = "Feed1"
        Me.cmdFeed1.UseVisualStyleBackColor = True
        '
        'gbSpeed
        '
        Me.gbSpeed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSpeed.Controls.Add(Me.lblSpeedChangesApplyToAllFeeds)
        Me.gbSpeed.Controls.Add(Me.lblTransitionInSpeedNumber)
        Me.gbSpeed.Controls.Add(Me.lblTransitionOutSpeedNumber)
        Me.gbSpeed.Controls.Add(Me.Label3)
        Me.gbSpeed.Controls.Add(Me.hscrTransitionInSpeed)
        Me.gbSpeed.Controls.Add(Me.Label2)
        Me.gbSpeed.Controls.Add(Me.hscrTransitionOutSpeed)
        Me.gbSpeed.Location = New System.Drawing.Point(364, 171)
        Me.gbSpeed.Name = "gbSpeed"
        Me.gbSpeed.Size = New System.Drawing.Size(326, 145)
        Me.gbSpeed.TabIndex = 16
        Me.gbSpeed.TabStop = False
        Me.gbSpeed.Text = "Transition speed"
        '
        'lblSpeedChangesApplyToAllFeeds
        '
        Me.lblSpeedChangesApplyToAllFeeds.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpeedChangesApplyToAllFeeds.Location = New System.Drawing.Point(6, 111)
        Me.lblSpeedChangesApplyToAllFeeds.Name = "lblSpeedChangesApplyToAllFeeds"
        Me.lblSpeedChangesApplyToAllFeeds.Size = New System.Drawing.Size(314, 29)
        Me.lblSpeedChangesApplyToAllFeeds.TabIndex = 22
        Me.lblSpeedChangesApplyToAllFeeds.Text = "* Speed changes automatically apply to all feeds *"
        Me.lblSpeedChangesApplyToAllFeeds.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTransitionInSpeedNumber
        '
        Me.lblTransitionInSpeedNumber.AutoSize = True
        Me.lblTransitionInSpeedNumber.Location = New System.Drawing.Point(206, 69)
        Me.lblTransitionInSpeedNumber.Name = "lblTransitionInSpeedNumber"
        Me.lblTransitionInSpeedNumber.Size = New System.Drawing.Size(19, 13)
        Me.lblTransitionInSpeedNumber.TabIndex = 21
        Me.lblTransitionInSpeedNumber.Text = "40"
        '
        'lblTransitionOutSpeedNumber
        '
        Me.lblTransitionOutSpeedNumber.AutoSize = True
        Me.lblTransitionOutSpeedNumber.Location = New System.Drawing.Point(212, 20)
        Me.lblTransitionOutSpeedNumber.Name = "lblTransitionOutSpeedNumber"
        Me.lblTransitionOutSpeedNumber.Size = New System.Drawing.Size(19, 13)
        Me.lblTransitionOutSpeedNumber.TabIndex = 20
        Me.lblTransitionOutSpeedNumber.Text = "40"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(83, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 15)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Transition in speed:"
        '
        'hscrTransitionInSpeed
        '
        Me.hscrTransitionInSpeed.LargeChange = 5
        Me.hscrTransitionInSpeed.Location = New System.Drawing.Point(36, 86)
        Me.hscrTransitionInSpeed.Maximum = 54
        Me.hscrTransitionInSpeed.Minimum = 1
        Me.hscrTransitionInSpeed.Name = "hscrTransitionInSpeed"
        Me.hscrTransitionInSpeed.Size = New System.Drawing.Size(216, 17)
        Me.hscrTransitionInSpeed.TabIndex = 18
        Me.hscrTransitionInSpeed.Value = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(83, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 15)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Transition out speed:"
        '
        'hscrTransitionOutSpeed
        '
        Me.hscrTransitionOutSpeed.LargeChange = 5
        Me.hscrTransitionOutSpeed.Location = New System.Drawing.Point(36, 37)
        Me.hscrTransitionOutSpeed.Maximum = 54
        Me.hscrTransitionOutSpeed.Minimum = 1
        Me.hscrTransitionOutSpeed.Name = "hscrTransitionOutSpeed"
        Me.hscrTransitionOutSpeed.Size = New System.Drawing.Size(216, 17)
        Me.hscrTransitionOutSpeed.TabIndex = 16
        Me.hscrTransitionOutSpeed.Value = 1
        '
        'frmTransitionSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(763, 518)
        Me.Controls.Add(Me.gbSpeed)
        Me.Controls.Add(Me.gbFeeds)
        Me.Controls.Add(Me.cmdPreviewInPrimary)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.gbTransColor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbTransitions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTransitionSelect"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select transition for:"
        Me.gbTransColor.ResumeLayout(False)
        Me.gbTransColor.PerformLayout()
        CType(Me.picTransToColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFeeds.ResumeLayout(False)
        CType(Me.picFeed5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSpeed.ResumeLayout(False)
        Me.gbSpeed.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbTransitions As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbTransColor As System.Windows.Forms.GroupBox
    Friend WithEvents optTransToColor As System.Windows.Forms.RadioButton
    Friend WithEvents optTransToBlack As System.Windows.Forms.RadioButton
    Friend WithEvents cmdSelectTransColor As System.Windows.Forms.Button
    Friend WithEvents picTransToColor As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdPreviewInPrimary As System.Windows.Forms.Button
    Friend WithEvents gbFeeds As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFeed5 As System.Windows.Forms.Button
    Friend WithEvents cmdFeed4 As System.Windows.Forms.Button
    Friend WithEvents cmdFeed3 As System.Windows.Forms.Button
    Friend WithEvents cmdFeed2 As System.Windows.Forms.Button
    Friend WithEvents cmdFeed1 As System.Windows.Forms.Button
    Friend WithEvents lblFeed2TransType As System.Windows.Forms.Label
    Friend WithEvents lblFeed1TransType As System.Windows.Forms.Label
    Friend WithEvents lblFeed5TransType As System.Windows.Forms.Label
    Friend WithEvents lblFeed4TransType As System.Windows.Forms.Label
    Friend WithEvents optTransitionToBackground As System.Windows.Forms.RadioButton
    Friend WithEvents lblFeed1TransSpeed As System.Windows.Forms.Label
    Friend WithEvents lblFeed3TransSpeed As System.Windows.Forms.Label
    Friend WithEvents lblFeed3TransType As System.Windows.Forms.Label
    Friend WithEvents lblFeed2TransSpeed As System.Windows.Forms.Label
    Friend WithEvents lblFeed5TransSpeed As System.Windows.Forms.Label
    Friend WithEvents lblFeed4TransSpeed As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents picFeed5 As System.Windows.Forms.PictureBox
    Friend WithEvents picFeed4 As System.Windows.Forms.PictureBox
    Friend WithEvents picFeed3 As System.Windows.Forms.PictureBox
    Friend WithEvents picFeed2 As System.Windows.Forms.PictureBox
    Friend WithEvents picFeed1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblFeed2TransTo As System.Windows.Forms.Label
    Friend WithEvents lblFeed1TransTo As System.Windows.Forms.Label
    Friend WithEvents lblFeed5TransTo As System.Windows.Forms.Label
    Friend WithEvents lblFeed4TransTo As System.Windows.Forms.Label
    Friend WithEvents lblFeed3TransTo As System.Windows.Forms.Label
    Friend WithEvents gbSpeed As System.Windows.Forms.GroupBox
    Friend WithEvents lblSpeedChangesApplyToAllFeeds As System.Windows.Forms.Label
    Friend WithEvents lblTransitionInSpeedNumber As System.Windows.Forms.Label
    Friend WithEvents lblTransitionOutSpeedNumber As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents hscrTransitionInSpeed As System.Windows.Forms.HScrollBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents hscrTransitionOutSpeed As System.Windows.Forms.HScrollBar
End Class
