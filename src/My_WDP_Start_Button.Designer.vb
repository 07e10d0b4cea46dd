<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class My_WDP_Start_Button
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(My_WDP_Start_Button))
        Dim GradientStops1 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops2 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops3 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops4 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops5 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops6 As ColorBlend2 = New ColorBlend2()
        Me.AnimationTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.DescriptionLabel = New GradientLabel()
        Me.FullScreenLabel = New GradientLabel()
        Me.ExtraFilesCheckBox = New System.Windows.Forms.CheckBox()
        Me.RestoreButton = New GradientLabel()
        Me.WebsiteLink = New GradientLabel()
        Me.ApplyButton = New GradientLabel()
        Me.PreviewPictureBox = New System.Windows.Forms.PictureBox()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.TitleLabel = New GradientLabel()
        Me.ContentPanel.SuspendLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AnimationTimer
        '
        Me.AnimationTimer.Interval = 450
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.ProgressBar)
        Me.ContentPanel.Controls.Add(Me.DescriptionLabel)
        Me.ContentPanel.Controls.Add(Me.FullScreenLabel)
        Me.ContentPanel.Controls.Add(Me.ExtraFilesCheckBox)
        Me.ContentPanel.Controls.Add(Me.RestoreButton)
        Me.ContentPanel.Controls.Add(Me.WebsiteLink)
        Me.ContentPanel.Controls.Add(Me.ApplyButton)
        Me.ContentPanel.Controls.Add(Me.PreviewPictureBox)
        Me.ContentPanel.Controls.Add(Me.LogoPictureBox)
        Me.ContentPanel.Controls.Add(Me.TitleLabel)
        resources.ApplyResources(Me.ContentPanel, "Panel1")
        Me.ContentPanel.Name = "Panel1"
        '
        'ProgressBar
        '
        resources.ApplyResources(Me.ProgressBar, "ProgressBar1")
        Me.ProgressBar.Maximum = 14
        Me.ProgressBar.Name = "ProgressBar1"
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.DescriptionLabel.SetBorderColor(System.Drawing.Color.Transparent)
        Me.DescriptionLabel.SetBorderWidth(1.0!)
        Me.DescriptionLabel.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.DescriptionLabel.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        resources.ApplyResources(Me.DescriptionLabel, "MyWDSB_Desc")
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.FromArgb(0, 64, 64)
        GradientStops1.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops1.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.DescriptionLabel.SetGradientStops(GradientStops1)
        Me.DescriptionLabel.SetOutlineWidth(14)
        Me.DescriptionLabel.SetOutlineColor(System.Drawing.Color.White)
        Me.DescriptionLabel.SetHoverEffect(False)
        Me.DescriptionLabel.Name = "MyWDSB_Desc"
        Me.DescriptionLabel.SetPulseInterval(25)
        '
        'FullScreenLabel
        '
        Me.FullScreenLabel.BackColor = System.Drawing.Color.Transparent
        Me.FullScreenLabel.SetBorderColor(System.Drawing.Color.Transparent)
        Me.FullScreenLabel.SetBorderWidth(1.0!)
        Me.FullScreenLabel.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.FullScreenLabel.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        resources.ApplyResources(Me.FullScreenLabel, "MyWDPSMB_CheckBoxFullSreen_Desc")
        Me.FullScreenLabel.ForeColor = System.Drawing.Color.FromArgb(0, 64, 64)
        GradientStops2.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops2.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.FullScreenLabel.SetGradientStops(GradientStops2)
        Me.FullScreenLabel.SetOutlineWidth(14)
        Me.FullScreenLabel.SetOutlineColor(System.Drawing.Color.White)
        Me.FullScreenLabel.SetHoverEffect(False)
        Me.FullScreenLabel.Name = "MyWDPSMB_CheckBoxFullSreen_Desc"
        Me.FullScreenLabel.SetPulseInterval(25)
        '
        'ExtraFilesCheckBox
        '
        resources.ApplyResources(Me.ExtraFilesCheckBox, "CheckBox2")
        Me.ExtraFilesCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.ExtraFilesCheckBox.Name = "CheckBox2"
        Me.ExtraFilesCheckBox.UseVisualStyleBackColor = False
        '
        'RestoreButton
        '
        Me.RestoreButton.BackColor = System.Drawing.Color.Transparent
        Me.RestoreButton.SetBorderEnabled(True)
        Me.RestoreButton.SetBorderColor(System.Drawing.Color.White)
        Me.RestoreButton.SetBorderWidth(2.0!)
        Me.RestoreButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RestoreButton.SetFillStyle(GradientLabel.GradientStyle.Gradient)
        Me.RestoreButton.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        resources.ApplyResources(Me.RestoreButton, "MyWDSB_Restore")
        Me.RestoreButton.ForeColor = System.Drawing.Color.MediumBlue
        GradientStops3.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(128, 0, 0), System.Drawing.Color.FromArgb(0, 128, 0), System.Drawing.Color.Navy})
        GradientStops3.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.RestoreButton.SetGradientStops(GradientStops3)
        Me.RestoreButton.SetOutlineWidth(14)
        Me.RestoreButton.SetOutlineColor(System.Drawing.Color.White)
        Me.RestoreButton.SetHoverEffect(True)
        Me.RestoreButton.SetHoverColor(System.Drawing.Color.FromArgb(192, 255, 255))
        Me.RestoreButton.Name = "MyWDSB_Restore"
        Me.RestoreButton.SetPulseInterval(25)
        '
        'WebsiteLink
        '
        Me.WebsiteLink.BackColor = System.Drawing.Color.Transparent
        Me.WebsiteLink.SetBorderColor(System.Drawing.Color.Transparent)
        Me.WebsiteLink.SetBorderWidth(1.0!)
        resources.ApplyResources(Me.WebsiteLink, "GLabel4")
        Me.WebsiteLink.SetFillStyle(GradientLabel.GradientStyle.Gradient)
        Me.WebsiteLink.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
        Me.WebsiteLink.ForeColor = System.Drawing.Color.MediumBlue
        GradientStops4.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(0, 128, 128), System.Drawing.Color.FromArgb(255, 0, 0), System.Drawing.Color.FromArgb(0, 128, 128)})
        GradientStops4.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.WebsiteLink.SetGradientStops(GradientStops4)
        Me.WebsiteLink.SetOutlineWidth(14)
        Me.WebsiteLink.SetOutlineColor(System.Drawing.Color.White)
        Me.WebsiteLink.SetHoverEffect(True)
        Me.WebsiteLink.SetHoverColor(System.Drawing.Color.FromArgb(255, 255, 192))
        Me.WebsiteLink.Name = "GLabel4"
        Me.WebsiteLink.SetPulseInterval(25)
        '
        'ApplyButton
        '
        Me.ApplyButton.BackColor = System.Drawing.Color.Transparent
        Me.ApplyButton.SetBorderEnabled(True)
        Me.ApplyButton.SetBorderColor(System.Drawing.Color.White)
        Me.ApplyButton.SetBorderWidth(2.0!)
        Me.ApplyButton.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ApplyButton, "MyWDSB_Apply")
        Me.ApplyButton.SetFillStyle(GradientLabel.GradientStyle.Gradient)
        Me.ApplyButton.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        Me.ApplyButton.ForeColor = System.Drawing.Color.MediumBlue
        GradientStops5.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(128, 0, 0), System.Drawing.Color.FromArgb(0, 128, 0), System.Drawing.Color.Navy})
        GradientStops5.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.ApplyButton.SetGradientStops(GradientStops5)
        Me.ApplyButton.SetOutlineWidth(14)
        Me.ApplyButton.SetOutlineColor(System.Drawing.Color.White)
        Me.ApplyButton.SetHoverEffect(True)
        Me.ApplyButton.SetHoverColor(System.Drawing.Color.FromArgb(192, 255, 255))
        Me.ApplyButton.Name = "MyWDSB_Apply"
        Me.ApplyButton.SetPulseInterval(25)
        '
        'PreviewPictureBox
        '
        Me.PreviewPictureBox.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.PreviewPictureBox, "PictureBox2")
        Me.PreviewPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PreviewPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PreviewPictureBox.Name = "PictureBox2"
        Me.PreviewPictureBox.TabStop = False
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LogoPictureBox, "PictureBox1")
        Me.LogoPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LogoPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LogoPictureBox.Name = "PictureBox1"
        Me.LogoPictureBox.TabStop = False
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.SetBorderColor(System.Drawing.Color.Transparent)
        Me.TitleLabel.SetBorderWidth(1.0!)
        resources.ApplyResources(Me.TitleLabel, "GLabel1")
        Me.TitleLabel.SetFillStyle(GradientLabel.GradientStyle.Gradient)
        Me.TitleLabel.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
        Me.TitleLabel.ForeColor = System.Drawing.Color.MediumBlue
        GradientStops6.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(0, 128, 128), System.Drawing.Color.FromArgb(255, 0, 0), System.Drawing.Color.FromArgb(0, 128, 128)})
        GradientStops6.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.TitleLabel.SetGradientStops(GradientStops6)
        Me.TitleLabel.SetOutlineWidth(14)
        Me.TitleLabel.SetOutlineColor(System.Drawing.Color.White)
        Me.TitleLabel.SetHoverEffect(False)
        Me.TitleLabel.Name = "GLabel1"
        Me.TitleLabel.SetPulseInterval(25)
        '
        'My_WDP_Start_Button
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.Controls.Add(Me.ContentPanel)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "My_WDP_Start_Button"
        Me.ContentPanel.ResumeLayout(False)
        Me.ContentPanel.PerformLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PreviewPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents TitleLabel As GradientLabel
    Friend WithEvents DescriptionLabel As GradientLabel
    Friend WithEvents ApplyButton As GradientLabel
    Friend WithEvents AnimationTimer As System.Windows.Forms.Timer
    Friend WithEvents WebsiteLink As GradientLabel
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents RestoreButton As GradientLabel
    Friend WithEvents FullScreenLabel As GradientLabel
    Friend WithEvents ExtraFilesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
End Class
