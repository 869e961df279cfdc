<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWallpaperSelectFeed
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
        Me.picFeed1 = New System.Windows.Forms.PictureBox()
        Me.picFeed2 = New System.Windows.Forms.PictureBox()
        Me.picFeed3 = New System.Windows.Forms.PictureBox()
        Me.picFeed5 = New System.Windows.Forms.PictureBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picFeed4 = New System.Windows.Forms.PictureBox()
        CType(Me.picFeed1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFeed4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picFeed1
        '
        Me.picFeed1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picFeed1.BackColor = System.Drawing.Color.Black
        Me.picFeed1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picFeed1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed1.InitialImage = Nothing
        Me.picFeed1.Location = New System.Drawing.Point(13, 91)
        Me.picFeed1.Name = "picFeed1"
        Me.picFeed1.Size = New System.Drawing.Size(134, 104)
        Me.picFeed1.TabIndex = 0
        Me.picFeed1.TabStop = False
        '
        'picFeed2
        '
        Me.picFeed2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picFeed2.BackColor = System.Drawing.Color.Black
        Me.picFeed2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picFeed2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed2.InitialImage = Nothing
        Me.picFeed2.Location = New System.Drawing.Point(169, 91)
        Me.picFeed2.Name = "picFeed2"
        Me.picFeed2.Size = New System.Drawing.Size(134, 104)
        Me.picFeed2.TabIndex = 2
        Me.picFeed2.TabStop = False
        '
        'picFeed3
        '
        Me.picFeed3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picFeed3.BackColor = System.Drawing.Color.Black
        Me.picFeed3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picFeed3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed3.InitialImage = Nothing
        Me.picFeed3.Location = New System.Drawing.Point(325, 91)
        Me.picFeed3.Name = "picFeed3"
        Me.picFeed3.Size = New System.Drawing.Size(134, 104)
        Me.picFeed3.TabIndex = 4
        Me.picFeed3.TabStop = False
        '
        'picFeed5
        '
        Me.picFeed5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picFeed5.BackColor = System.Drawing.Color.Black
        Me.picFeed5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picFeed5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed5.InitialImage = Nothing
        Me.picFeed5.Location = New System.Drawing.Point(637, 91)
        Me.picFeed5.Name = "picFeed5"
        Me.picFeed5.Size = New System.Drawing.Size(134, 104)
        Me.picFeed5.TabIndex = 8
        Me.picFeed5.TabStop = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(615, 237)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 11
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(696, 237)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(762, 50)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Note: This will change your Windows desktop background on all displays. The origin" & _
            "al setting can be restored in the 'Personalization' section of Windows Control P" & _
            "anel."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(784, 272)
        Me.ShapeContainer1.TabIndex = 14
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BackColor = System.Drawing.Color.White
        Me.RectangleShape1.BorderColor = System.Drawing.Color.RoyalBlue
        Me.RectangleShape1.BorderWidth = 6
        Me.RectangleShape1.Location = New System.Drawing.Point(-150, 210)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(138, 108)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(758, 25)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Current projected images"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picFeed4
        '
        Me.picFeed4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picFeed4.BackColor = System.Drawing.Color.Black
        Me.picFeed4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picFeed4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFeed4.InitialImage = Nothing
        Me.picFeed4.Location = New System.Drawing.Point(481, 91)
        Me.picFeed4.Name = "picFeed4"
        Me.picFeed4.Size = New System.Drawing.Size(134, 104)
        Me.picFeed4.TabIndex = 16
        Me.picFeed4.TabStop = False
        '
        'frmWallpaperSelectFeed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 272)
        Me.Controls.Add(Me.picFeed4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.picFeed5)
        Me.Controls.Add(Me.picFeed3)
        Me.Controls.Add(Me.picFeed2)
        Me.Controls.Add(Me.picFeed1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWallpaperSelectFeed"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Click on a feed picture to select it then click OK"
        CType(Me.picFeed1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFeed4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picFeed1 As System.Windows.Forms.PictureBox
    Friend WithEvents picFeed2 As System.Windows.Forms.PictureBox
    Friend WithEvents picFeed3 As System.Windows.Forms.PictureBox
    Friend WithEvents picFeed5 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picFeed4 As System.Windows.Forms.PictureBox
End Class
