<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZensaNorMetroColorSet_Share_Upload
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
        Dim GradientStops1 As ColorBlend2 = New ColorBlend2
        Dim GradientStops2 As ColorBlend2 = New ColorBlend2
        Dim GradientStops3 As ColorBlend2 = New ColorBlend2
        Dim GradientStops4 As ColorBlend2 = New ColorBlend2
        Dim GradientStops5 As ColorBlend2 = New ColorBlend2
        Dim GradientStops6 As ColorBlend2 = New ColorBlend2
        Me.GLabel1 = New GradientLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.MyWDSMB_ColorBoxDesc = New GradientLabel
        Me.ColorSwatchPicture = New System.Windows.Forms.PictureBox
        Me.UploadPanel = New System.Windows.Forms.Panel
        Me.NameLabel = New GradientLabel
        Me.KeyLabel = New GradientLabel
        Me.DescriptionLabel = New GradientLabel
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox
        Me.KeyTextBox = New System.Windows.Forms.TextBox
        Me.NameTextBox = New System.Windows.Forms.TextBox
        Me.ApplyButton = New GradientLabel
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.ImagePicture = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        CType(Me.ColorSwatchPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UploadPanel.SuspendLayout()
        CType(Me.ImagePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GLabel1
        '
        Me.GLabel1.BackColor = System.Drawing.Color.Transparent
        Me.GLabel1.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GLabel1.SetBorderWidth(1.0!)
        Me.GLabel1.SetFillStyle(GradientLabel.GradientStyle.Gradient)
        Me.GLabel1.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
        Me.GLabel1.Font = New System.Drawing.Font("Book Antiqua", 25.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.GLabel1.ForeColor = System.Drawing.Color.MediumBlue
        GradientStops1.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))})
        GradientStops1.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.GLabel1.SetGradientStops(GradientStops1)
        Me.GLabel1.SetOutlineWidth(14)
        Me.GLabel1.SetOutlineColor(System.Drawing.Color.White)
        Me.GLabel1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GLabel1.Location = New System.Drawing.Point(7, 6)
        Me.GLabel1.SetHoverEffect(False)
        Me.GLabel1.Name = "GLabel1"
        Me.GLabel1.SetPulseInterval(25)
        Me.GLabel1.Size = New System.Drawing.Size(614, 66)
        Me.GLabel1.TabIndex = 28
        Me.GLabel1.Text = "ZensaNorMetroColorSetCusto"
        Me.GLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ProgressBar)
        Me.Panel1.Controls.Add(Me.ApplyButton)
        Me.Panel1.Controls.Add(Me.UploadPanel)
        Me.Panel1.Controls.Add(Me.GLabel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(684, 582)
        Me.Panel1.TabIndex = 29
        '
        'MyWDSMB_ColorBoxDesc
        '
        Me.MyWDSMB_ColorBoxDesc.BackColor = System.Drawing.Color.Transparent
        Me.MyWDSMB_ColorBoxDesc.SetBorderColor(System.Drawing.Color.Transparent)
        Me.MyWDSMB_ColorBoxDesc.SetBorderWidth(1.0!)
        Me.MyWDSMB_ColorBoxDesc.SetFillStyle(GradientLabel.GradientStyle.Plain)
        Me.MyWDSMB_ColorBoxDesc.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.MyWDSMB_ColorBoxDesc.Font = New System.Drawing.Font("Portable User Interface", 12.0!, System.Drawing.FontStyle.Italic)
        Me.MyWDSMB_ColorBoxDesc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops2.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops2.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.MyWDSMB_ColorBoxDesc.SetGradientStops(GradientStops2)
        Me.MyWDSMB_ColorBoxDesc.SetOutlineWidth(10)
        Me.MyWDSMB_ColorBoxDesc.SetOutlineColor(System.Drawing.Color.Gainsboro)
        Me.MyWDSMB_ColorBoxDesc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MyWDSMB_ColorBoxDesc.Location = New System.Drawing.Point(462, 205)
        Me.MyWDSMB_ColorBoxDesc.SetHoverEffect(False)
        Me.MyWDSMB_ColorBoxDesc.Name = "MyWDSMB_ColorBoxDesc"
        Me.MyWDSMB_ColorBoxDesc.SetPulseInterval(25)
        Me.MyWDSMB_ColorBoxDesc.Size = New System.Drawing.Size(156, 112)
        Me.MyWDSMB_ColorBoxDesc.TabIndex = 35
        Me.MyWDSMB_ColorBoxDesc.Text = "Click here to select an image"
        Me.MyWDSMB_ColorBoxDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ColorSwatchPicture
        '
        Me.ColorSwatchPicture.BackColor = System.Drawing.Color.Green
        Me.ColorSwatchPicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ColorSwatchPicture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ColorSwatchPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorSwatchPicture.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ColorSwatchPicture.Location = New System.Drawing.Point(513, 142)
        Me.ColorSwatchPicture.Name = "PictureBox2"
        Me.ColorSwatchPicture.Size = New System.Drawing.Size(60, 60)
        Me.ColorSwatchPicture.TabIndex = 34
        Me.ColorSwatchPicture.TabStop = False
        '
        'UploadPanel
        '
        Me.UploadPanel.BackColor = System.Drawing.Color.White
        Me.UploadPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.UploadPanel.Controls.Add(Me.ImagePicture)
        Me.UploadPanel.Controls.Add(Me.NameTextBox)
        Me.UploadPanel.Controls.Add(Me.KeyTextBox)
        Me.UploadPanel.Controls.Add(Me.DescriptionTextBox)
        Me.UploadPanel.Controls.Add(Me.DescriptionLabel)
        Me.UploadPanel.Controls.Add(Me.KeyLabel)
        Me.UploadPanel.Controls.Add(Me.NameLabel)
        Me.UploadPanel.Controls.Add(Me.ColorSwatchPicture)
        Me.UploadPanel.Controls.Add(Me.MyWDSMB_ColorBoxDesc)
        Me.UploadPanel.Location = New System.Drawing.Point(28, 75)
        Me.UploadPanel.Name = "Panel2"
        Me.UploadPanel.Size = New System.Drawing.Size(644, 454)
        Me.UploadPanel.TabIndex = 36
        '
        'NameLabel
        '
        Me.NameLabel.BackColor = System.Drawing.Color.Transparent
        Me.NameLabel.SetBorderColor(System.Drawing.Color.Transparent)
        Me.NameLabel.SetBorderWidth(1.0!)
        Me.NameLabel.SetFillStyle(GradientLabel.GradientStyle.Plain)
        Me.NameLabel.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.NameLabel.Font = New System.Drawing.Font("Portable User Interface", 12.0!, System.Drawing.FontStyle.Italic)
        Me.NameLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops3.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops3.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.NameLabel.SetGradientStops(GradientStops3)
        Me.NameLabel.SetOutlineWidth(10)
        Me.NameLabel.SetOutlineColor(System.Drawing.Color.Gainsboro)
        Me.NameLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NameLabel.Location = New System.Drawing.Point(22, 201)
        Me.NameLabel.SetHoverEffect(False)
        Me.NameLabel.Name = "GLabel4"
        Me.NameLabel.SetPulseInterval(25)
        Me.NameLabel.Size = New System.Drawing.Size(98, 29)
        Me.NameLabel.TabIndex = 36
        Me.NameLabel.Text = "Title Name:"
        Me.NameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'KeyLabel
        '
        Me.KeyLabel.BackColor = System.Drawing.Color.Transparent
        Me.KeyLabel.SetBorderColor(System.Drawing.Color.Transparent)
        Me.KeyLabel.SetBorderWidth(1.0!)
        Me.KeyLabel.SetFillStyle(GradientLabel.GradientStyle.Plain)
        Me.KeyLabel.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.KeyLabel.Font = New System.Drawing.Font("Portable User Interface", 12.0!, System.Drawing.FontStyle.Italic)
        Me.KeyLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops4.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops4.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.KeyLabel.SetGradientStops(GradientStops4)
        Me.KeyLabel.SetOutlineWidth(10)
        Me.KeyLabel.SetOutlineColor(System.Drawing.Color.Gainsboro)
        Me.KeyLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.KeyLabel.Location = New System.Drawing.Point(22, 243)
        Me.KeyLabel.SetHoverEffect(False)
        Me.KeyLabel.Name = "GLabel3"
        Me.KeyLabel.SetPulseInterval(25)
        Me.KeyLabel.Size = New System.Drawing.Size(98, 32)
        Me.KeyLabel.TabIndex = 37
        Me.KeyLabel.Text = "Artist"
        Me.KeyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.DescriptionLabel.SetBorderColor(System.Drawing.Color.Transparent)
        Me.DescriptionLabel.SetBorderWidth(1.0!)
        Me.DescriptionLabel.SetFillStyle(GradientLabel.GradientStyle.Plain)
        Me.DescriptionLabel.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.DescriptionLabel.Font = New System.Drawing.Font("Portable User Interface", 12.0!, System.Drawing.FontStyle.Italic)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops5.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops5.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.DescriptionLabel.SetGradientStops(GradientStops5)
        Me.DescriptionLabel.SetOutlineWidth(10)
        Me.DescriptionLabel.SetOutlineColor(System.Drawing.Color.Gainsboro)
        Me.DescriptionLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DescriptionLabel.Location = New System.Drawing.Point(26, 281)
        Me.DescriptionLabel.SetHoverEffect(False)
        Me.DescriptionLabel.Name = "GLabel2"
        Me.DescriptionLabel.SetPulseInterval(25)
        Me.DescriptionLabel.Size = New System.Drawing.Size(407, 36)
        Me.DescriptionLabel.TabIndex = 38
        Me.DescriptionLabel.Text = "Desc"
        Me.DescriptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(26, 320)
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = "TextBox3"
        Me.DescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.DescriptionTextBox.Size = New System.Drawing.Size(592, 127)
        Me.DescriptionTextBox.TabIndex = 39
        '
        'KeyTextBox
        '
        Me.KeyTextBox.Font = New System.Drawing.Font("Portable User Interface", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyTextBox.Location = New System.Drawing.Point(139, 248)
        Me.KeyTextBox.Name = "TextBox2"
        Me.KeyTextBox.Size = New System.Drawing.Size(303, 22)
        Me.KeyTextBox.TabIndex = 40
        '
        'NameTextBox
        '
        Me.NameTextBox.Font = New System.Drawing.Font("Portable User Interface", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTextBox.Location = New System.Drawing.Point(139, 205)
        Me.NameTextBox.Name = "TextBox1"
        Me.NameTextBox.Size = New System.Drawing.Size(303, 22)
        Me.NameTextBox.TabIndex = 41
        '
        'ApplyButton
        '
        Me.ApplyButton.BackColor = System.Drawing.Color.Transparent
        Me.ApplyButton.SetBorderEnabled(True)
        Me.ApplyButton.SetBorderColor(System.Drawing.Color.White)
        Me.ApplyButton.SetBorderWidth(2.0!)
        Me.ApplyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ApplyButton.SetFillStyle(GradientLabel.GradientStyle.Gradient)
        Me.ApplyButton.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        Me.ApplyButton.Font = New System.Drawing.Font("Book Antiqua", 11.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.ApplyButton.ForeColor = System.Drawing.Color.MediumBlue
        GradientStops6.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.Navy})
        GradientStops6.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.ApplyButton.SetGradientStops(GradientStops6)
        Me.ApplyButton.SetOutlineWidth(14)
        Me.ApplyButton.SetOutlineColor(System.Drawing.Color.White)
        Me.ApplyButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ApplyButton.Location = New System.Drawing.Point(539, 538)
        Me.ApplyButton.SetHoverEffect(True)
        Me.ApplyButton.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.ApplyButton.Name = "ZensaNorCusto_Apply"
        Me.ApplyButton.SetPulseInterval(25)
        Me.ApplyButton.Size = New System.Drawing.Size(133, 35)
        Me.ApplyButton.TabIndex = 37
        Me.ApplyButton.Text = "Upload"
        Me.ApplyButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar
        '
        Me.ProgressBar.BackColor = System.Drawing.Color.White
        Me.ProgressBar.Location = New System.Drawing.Point(28, 538)
        Me.ProgressBar.Name = "ProgressBar1"
        Me.ProgressBar.Size = New System.Drawing.Size(505, 35)
        Me.ProgressBar.TabIndex = 38
        Me.ProgressBar.Visible = False
        '
        'ImagePicture
        '
        Me.ImagePicture.BackColor = System.Drawing.Color.White
        Me.ImagePicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImagePicture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImagePicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImagePicture.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ImagePicture.Location = New System.Drawing.Point(71, 3)
        Me.ImagePicture.Name = "PictureBox1"
        Me.ImagePicture.Size = New System.Drawing.Size(337, 190)
        Me.ImagePicture.TabIndex = 42
        Me.ImagePicture.TabStop = False
        '
        'ZensaNorMetroColorSet_Share_Upload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(684, 582)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ZensaNorMetroColorSet_Share_Upload"
        Me.Text = "ZensaNorMetroColorSet_Share_Upload"
        Me.Panel1.ResumeLayout(False)
        CType(Me.ColorSwatchPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UploadPanel.ResumeLayout(False)
        Me.UploadPanel.PerformLayout()
        CType(Me.ImagePicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GLabel1 As GradientLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UploadPanel As System.Windows.Forms.Panel
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KeyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionLabel As GradientLabel
    Friend WithEvents KeyLabel As GradientLabel
    Friend WithEvents NameLabel As GradientLabel
    Friend WithEvents ColorSwatchPicture As System.Windows.Forms.PictureBox
    Friend WithEvents MyWDSMB_ColorBoxDesc As GradientLabel
    Friend WithEvents ApplyButton As GradientLabel
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents ImagePicture As System.Windows.Forms.PictureBox
End Class
