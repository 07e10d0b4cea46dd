<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class My_WDP_Metro_background
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GradientStops1 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops2 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops3 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops4 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops5 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops6 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops7 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops8 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops9 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops10 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops11 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops12 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops13 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops14 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops15 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops16 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops17 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops18 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops19 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops20 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops21 As ColorBlend2 = New ColorBlend2()
        Dim GradientStops22 As ColorBlend2 = New ColorBlend2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(My_WDP_Metro_background))
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.SettingsGroup = New System.Windows.Forms.GroupBox()
        Me.OptionsPanel = New System.Windows.Forms.Panel()
        Me.ThirdCheckBox = New System.Windows.Forms.CheckBox()
        Me.ThirdTrackBar = New System.Windows.Forms.TrackBar()
        Me.OffsetTrackBar = New System.Windows.Forms.TrackBar()
        Me.FirstCheckBox = New System.Windows.Forms.CheckBox()
        Me.WorkProgress = New System.Windows.Forms.ProgressBar()
        Me.PreviewBox = New System.Windows.Forms.PictureBox()
        Me.ValueTrackBar = New System.Windows.Forms.TrackBar()
        Me.ExtraOptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.BrightnessTrackBar = New System.Windows.Forms.TrackBar()
        Me.ColorSwatch = New System.Windows.Forms.PictureBox()
        Me.MoreSettingsButton = New GradientLabel()
        Me.FixHeightDescription = New GradientLabel()
        Me.TransparencyDescription = New GradientLabel()
        Me.GradientLabelSix = New GradientLabel()
        Me.GradientLabelFive = New GradientLabel()
        Me.RightShiftDescription = New GradientLabel()
        Me.GradientLabelTen = New GradientLabel()
        Me.GradientLabelNine = New GradientLabel()
        Me.ExtraLabel = New GradientLabel()
        Me.FullScreenOldDescription = New GradientLabel()
        Me.RowsLabel = New GradientLabel()
        Me.FullScreenDescription = New GradientLabel()
        Me.RowsDescription = New GradientLabel()
        Me.GradientLabelTwo = New GradientLabel()
        Me.RestoreButton = New GradientLabel()
        Me.GradientLabelSeven = New GradientLabel()
        Me.TrackBarDescription = New GradientLabel()
        Me.ColorBoxDescription = New GradientLabel()
        Me.GradientLabelFour = New GradientLabel()
        Me.ImageDescription = New GradientLabel()
        Me.ApplyButton = New GradientLabel()
        Me.GradientLabelOne = New GradientLabel()
        Me.MainPanel.SuspendLayout()
        Me.SettingsGroup.SuspendLayout()
        Me.OptionsPanel.SuspendLayout()
        CType(Me.ThirdTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OffsetTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PreviewBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValueTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrightnessTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorSwatch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.MoreSettingsButton)
        Me.MainPanel.Controls.Add(Me.SettingsGroup)
        Me.MainPanel.Controls.Add(Me.WorkProgress)
        Me.MainPanel.Controls.Add(Me.PreviewBox)
        Me.MainPanel.Controls.Add(Me.RowsLabel)
        Me.MainPanel.Controls.Add(Me.FullScreenDescription)
        Me.MainPanel.Controls.Add(Me.RowsDescription)
        Me.MainPanel.Controls.Add(Me.GradientLabelTwo)
        Me.MainPanel.Controls.Add(Me.ValueTrackBar)
        Me.MainPanel.Controls.Add(Me.RestoreButton)
        Me.MainPanel.Controls.Add(Me.ExtraOptionCheckBox)
        Me.MainPanel.Controls.Add(Me.GradientLabelSeven)
        Me.MainPanel.Controls.Add(Me.TrackBarDescription)
        Me.MainPanel.Controls.Add(Me.ColorBoxDescription)
        Me.MainPanel.Controls.Add(Me.BrightnessTrackBar)
        Me.MainPanel.Controls.Add(Me.ColorSwatch)
        Me.MainPanel.Controls.Add(Me.GradientLabelFour)
        Me.MainPanel.Controls.Add(Me.ImageDescription)
        Me.MainPanel.Controls.Add(Me.ApplyButton)
        Me.MainPanel.Controls.Add(Me.GradientLabelOne)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = Localizer.jc(137627055)
        Me.MainPanel.Size = New System.Drawing.Size(1125, 510)
        Me.MainPanel.TabIndex = 32
        '
        'SettingsGroup
        '
        Me.SettingsGroup.BackColor = System.Drawing.Color.Black
        Me.SettingsGroup.Controls.Add(Me.OptionsPanel)
        Me.SettingsGroup.Controls.Add(Me.ExtraLabel)
        Me.SettingsGroup.Controls.Add(Me.FullScreenOldDescription)
        Me.SettingsGroup.Controls.Add(Me.FirstCheckBox)
        Me.SettingsGroup.Location = New System.Drawing.Point(792, 71)
        Me.SettingsGroup.Name = Localizer.jc(137626661)
        Me.SettingsGroup.Size = New System.Drawing.Size(321, 426)
        Me.SettingsGroup.TabIndex = 53
        Me.SettingsGroup.TabStop = False
        '
        'OptionsPanel
        '
        Me.OptionsPanel.Controls.Add(Me.FixHeightDescription)
        Me.OptionsPanel.Controls.Add(Me.TransparencyDescription)
        Me.OptionsPanel.Controls.Add(Me.GradientLabelSix)
        Me.OptionsPanel.Controls.Add(Me.ThirdCheckBox)
        Me.OptionsPanel.Controls.Add(Me.GradientLabelFive)
        Me.OptionsPanel.Controls.Add(Me.RightShiftDescription)
        Me.OptionsPanel.Controls.Add(Me.ThirdTrackBar)
        Me.OptionsPanel.Controls.Add(Me.OffsetTrackBar)
        Me.OptionsPanel.Controls.Add(Me.GradientLabelTen)
        Me.OptionsPanel.Controls.Add(Me.GradientLabelNine)
        Me.OptionsPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OptionsPanel.Location = New System.Drawing.Point(3, 132)
        Me.OptionsPanel.Name = Localizer.jc(137627431)
        Me.OptionsPanel.Size = New System.Drawing.Size(315, 291)
        Me.OptionsPanel.TabIndex = 59
        '
        'ThirdCheckBox
        '
        Me.ThirdCheckBox.AutoSize = True
        Me.ThirdCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.ThirdCheckBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ThirdCheckBox.Location = New System.Drawing.Point(8, 264)
        Me.ThirdCheckBox.Name = Localizer.jc(137626677)
        Me.ThirdCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.ThirdCheckBox.TabIndex = 57
        Me.ThirdCheckBox.UseVisualStyleBackColor = False
        '
        'ThirdTrackBar
        '
        Me.ThirdTrackBar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ThirdTrackBar.LargeChange = 10
        Me.ThirdTrackBar.Location = New System.Drawing.Point(35, 63)
        Me.ThirdTrackBar.Maximum = 128
        Me.ThirdTrackBar.Minimum = -128
        Me.ThirdTrackBar.Name = Localizer.jc(137635772)
        Me.ThirdTrackBar.Size = New System.Drawing.Size(104, 45)
        Me.ThirdTrackBar.TabIndex = 48
        Me.ThirdTrackBar.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'OffsetTrackBar
        '
        Me.OffsetTrackBar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OffsetTrackBar.LargeChange = 10
        Me.OffsetTrackBar.Location = New System.Drawing.Point(35, 180)
        Me.OffsetTrackBar.Maximum = 80
        Me.OffsetTrackBar.Minimum = -80
        Me.OffsetTrackBar.Name = Localizer.jc(137635724)
        Me.OffsetTrackBar.Size = New System.Drawing.Size(104, 45)
        Me.OffsetTrackBar.TabIndex = 53
        Me.OffsetTrackBar.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'FirstCheckBox
        '
        Me.FirstCheckBox.AutoSize = True
        Me.FirstCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.FirstCheckBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FirstCheckBox.Location = New System.Drawing.Point(11, 76)
        Me.FirstCheckBox.Name = Localizer.jc(137626800)
        Me.FirstCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.FirstCheckBox.TabIndex = 46
        Me.FirstCheckBox.UseVisualStyleBackColor = False
        '
        'WorkProgress
        '
        Me.WorkProgress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.WorkProgress.Location = New System.Drawing.Point(12, 273)
        Me.WorkProgress.Maximum = 5
        Me.WorkProgress.Name = Localizer.jc(137626740)
        Me.WorkProgress.Size = New System.Drawing.Size(400, 27)
        Me.WorkProgress.TabIndex = 52
        Me.WorkProgress.Visible = False
        '
        'PreviewBox
        '
        Me.PreviewBox.BackColor = System.Drawing.Color.Transparent
        Me.PreviewBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PreviewBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PreviewBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PreviewBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PreviewBox.Location = New System.Drawing.Point(12, 69)
        Me.PreviewBox.Name = Localizer.jc(137627029)
        Me.PreviewBox.Size = New System.Drawing.Size(400, 200)
        Me.PreviewBox.TabIndex = 23
        Me.PreviewBox.TabStop = False
        '
        'ValueTrackBar
        '
        Me.ValueTrackBar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ValueTrackBar.Location = New System.Drawing.Point(416, 272)
        Me.ValueTrackBar.Maximum = 100
        Me.ValueTrackBar.Name = Localizer.jc(137635740)
        Me.ValueTrackBar.Size = New System.Drawing.Size(104, 45)
        Me.ValueTrackBar.TabIndex = 43
        Me.ValueTrackBar.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'ExtraOptionCheckBox
        '
        Me.ExtraOptionCheckBox.AutoSize = True
        Me.ExtraOptionCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.ExtraOptionCheckBox.Checked = True
        Me.ExtraOptionCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ExtraOptionCheckBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ExtraOptionCheckBox.Location = New System.Drawing.Point(486, 391)
        Me.ExtraOptionCheckBox.Name = Localizer.jc(137626861)
        Me.ExtraOptionCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.ExtraOptionCheckBox.TabIndex = 38
        Me.ExtraOptionCheckBox.UseVisualStyleBackColor = False
        '
        'BrightnessTrackBar
        '
        Me.BrightnessTrackBar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BrightnessTrackBar.LargeChange = 10
        Me.BrightnessTrackBar.Location = New System.Drawing.Point(416, 190)
        Me.BrightnessTrackBar.Maximum = 100
        Me.BrightnessTrackBar.Name = Localizer.jc(137634298)
        Me.BrightnessTrackBar.Size = New System.Drawing.Size(104, 45)
        Me.BrightnessTrackBar.TabIndex = 32
        Me.BrightnessTrackBar.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'ColorSwatch
        '
        Me.ColorSwatch.BackColor = System.Drawing.Color.Green
        Me.ColorSwatch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ColorSwatch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ColorSwatch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ColorSwatch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ColorSwatch.Location = New System.Drawing.Point(438, 84)
        Me.ColorSwatch.Name = Localizer.jc(137636496)
        Me.ColorSwatch.Size = New System.Drawing.Size(60, 60)
        Me.ColorSwatch.TabIndex = 31
        Me.ColorSwatch.TabStop = False
        '
        'MoreSettingsButton
        '
        Me.MoreSettingsButton.BackColor = System.Drawing.Color.Transparent
        Me.MoreSettingsButton.SetBorderEnabled(True)
        Me.MoreSettingsButton.SetBorderColor(System.Drawing.Color.White)
        Me.MoreSettingsButton.SetBorderWidth(2.0!)
        Me.MoreSettingsButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MoreSettingsButton.SetFillStyle(GradientLabel.GradientStyle.Gradient)
        Me.MoreSettingsButton.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        Me.MoreSettingsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MoreSettingsButton.ForeColor = System.Drawing.Color.MediumBlue
        GradientStops1.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.Navy})
        GradientStops1.SetPositions(New Single() {0.0!, 0.5092593!, 1.0!})
        Me.MoreSettingsButton.SetGradientStops(GradientStops1)
        Me.MoreSettingsButton.SetOutlineWidth(14)
        Me.MoreSettingsButton.SetOutlineColor(System.Drawing.Color.White)
        Me.MoreSettingsButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MoreSettingsButton.Location = New System.Drawing.Point(576, 437)
        Me.MoreSettingsButton.SetHoverEffect(True)
        Me.MoreSettingsButton.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.MoreSettingsButton.Name = Localizer.jc(137635876)
        Me.MoreSettingsButton.SetPulseInterval(25)
        Me.MoreSettingsButton.Size = New System.Drawing.Size(131, 28)
        Me.MoreSettingsButton.TabIndex = 54
        Me.MoreSettingsButton.Text = "APPLY BACKGROUND"
        Me.MoreSettingsButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FixHeightDescription
        '
        Me.FixHeightDescription.BackColor = System.Drawing.Color.Transparent
        Me.FixHeightDescription.SetBorderColor(System.Drawing.Color.Transparent)
        Me.FixHeightDescription.SetBorderWidth(1.0!)
        Me.FixHeightDescription.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.FixHeightDescription.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.FixHeightDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic)
        Me.FixHeightDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops2.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops2.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.FixHeightDescription.SetGradientStops(GradientStops2)
        Me.FixHeightDescription.SetOutlineWidth(14)
        Me.FixHeightDescription.SetOutlineColor(System.Drawing.Color.White)
        Me.FixHeightDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FixHeightDescription.Location = New System.Drawing.Point(3, 0)
        Me.FixHeightDescription.SetHoverEffect(False)
        Me.FixHeightDescription.Name = Localizer.jc(137631247)
        Me.FixHeightDescription.SetPulseInterval(25)
        Me.FixHeightDescription.Size = New System.Drawing.Size(309, 61)
        Me.FixHeightDescription.TabIndex = 51
        Me.FixHeightDescription.Text = "Monitor: Auto Wallpaper Info Detection" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[ Check the correct infos befor" & _
            "e to apply the Wallpaper]"
        Me.FixHeightDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TransparencyDescription
        '
        Me.TransparencyDescription.BackColor = System.Drawing.Color.Transparent
        Me.TransparencyDescription.SetBorderColor(System.Drawing.Color.Transparent)
        Me.TransparencyDescription.SetBorderWidth(1.0!)
        Me.TransparencyDescription.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.TransparencyDescription.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.TransparencyDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic)
        Me.TransparencyDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops3.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops3.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.TransparencyDescription.SetGradientStops(GradientStops3)
        Me.TransparencyDescription.SetOutlineWidth(14)
        Me.TransparencyDescription.SetOutlineColor(System.Drawing.Color.White)
        Me.TransparencyDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TransparencyDescription.Location = New System.Drawing.Point(37, 245)
        Me.TransparencyDescription.SetHoverEffect(False)
        Me.TransparencyDescription.Name = Localizer.jc(137635860)
        Me.TransparencyDescription.SetPulseInterval(25)
        Me.TransparencyDescription.Size = New System.Drawing.Size(275, 46)
        Me.TransparencyDescription.TabIndex = 58
        Me.TransparencyDescription.Text = "Set a custom new size to  get a picture image with the size that you want (enlarg" & _
            "e only)."
        Me.TransparencyDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GradientLabelSix
        '
        Me.GradientLabelSix.BackColor = System.Drawing.Color.Transparent
        Me.GradientLabelSix.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GradientLabelSix.SetBorderWidth(1.0!)
        Me.GradientLabelSix.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.GradientLabelSix.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.GradientLabelSix.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic)
        Me.GradientLabelSix.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops4.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops4.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.GradientLabelSix.SetGradientStops(GradientStops4)
        Me.GradientLabelSix.SetOutlineWidth(14)
        Me.GradientLabelSix.SetOutlineColor(System.Drawing.Color.White)
        Me.GradientLabelSix.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GradientLabelSix.Location = New System.Drawing.Point(176, 69)
        Me.GradientLabelSix.SetHoverEffect(False)
        Me.GradientLabelSix.Name = Localizer.jc(137635436)
        Me.GradientLabelSix.SetPulseInterval(25)
        Me.GradientLabelSix.Size = New System.Drawing.Size(69, 28)
        Me.GradientLabelSix.TabIndex = 49
        Me.GradientLabelSix.Text = "off"
        Me.GradientLabelSix.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientLabelFive
        '
        Me.GradientLabelFive.BackColor = System.Drawing.Color.Transparent
        Me.GradientLabelFive.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GradientLabelFive.SetBorderWidth(1.0!)
        Me.GradientLabelFive.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.GradientLabelFive.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.GradientLabelFive.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic)
        Me.GradientLabelFive.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops5.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops5.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.GradientLabelFive.SetGradientStops(GradientStops5)
        Me.GradientLabelFive.SetOutlineWidth(14)
        Me.GradientLabelFive.SetOutlineColor(System.Drawing.Color.White)
        Me.GradientLabelFive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GradientLabelFive.Location = New System.Drawing.Point(251, 69)
        Me.GradientLabelFive.SetHoverEffect(False)
        Me.GradientLabelFive.Name = Localizer.jc(137635454)
        Me.GradientLabelFive.SetPulseInterval(25)
        Me.GradientLabelFive.Size = New System.Drawing.Size(36, 28)
        Me.GradientLabelFive.TabIndex = 50
        Me.GradientLabelFive.Text = "On"
        Me.GradientLabelFive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RightShiftDescription
        '
        Me.RightShiftDescription.BackColor = System.Drawing.Color.Transparent
        Me.RightShiftDescription.SetBorderColor(System.Drawing.Color.Transparent)
        Me.RightShiftDescription.SetBorderWidth(1.0!)
        Me.RightShiftDescription.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.RightShiftDescription.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.RightShiftDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic)
        Me.RightShiftDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops6.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops6.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.RightShiftDescription.SetGradientStops(GradientStops6)
        Me.RightShiftDescription.SetOutlineWidth(14)
        Me.RightShiftDescription.SetOutlineColor(System.Drawing.Color.White)
        Me.RightShiftDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RightShiftDescription.Location = New System.Drawing.Point(3, 114)
        Me.RightShiftDescription.SetHoverEffect(False)
        Me.RightShiftDescription.Name = Localizer.jc(137636055)
        Me.RightShiftDescription.SetPulseInterval(25)
        Me.RightShiftDescription.Size = New System.Drawing.Size(309, 63)
        Me.RightShiftDescription.TabIndex = 56
        Me.RightShiftDescription.Text = Localizer.jc(137636020)
        Me.RightShiftDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientLabelTen
        '
        Me.GradientLabelTen.BackColor = System.Drawing.Color.Transparent
        Me.GradientLabelTen.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GradientLabelTen.SetBorderWidth(1.0!)
        Me.GradientLabelTen.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.GradientLabelTen.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.GradientLabelTen.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic)
        Me.GradientLabelTen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops7.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops7.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.GradientLabelTen.SetGradientStops(GradientStops7)
        Me.GradientLabelTen.SetOutlineWidth(14)
        Me.GradientLabelTen.SetOutlineColor(System.Drawing.Color.White)
        Me.GradientLabelTen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GradientLabelTen.Location = New System.Drawing.Point(176, 186)
        Me.GradientLabelTen.SetHoverEffect(False)
        Me.GradientLabelTen.Name = Localizer.jc(137635401)
        Me.GradientLabelTen.SetPulseInterval(25)
        Me.GradientLabelTen.Size = New System.Drawing.Size(69, 28)
        Me.GradientLabelTen.TabIndex = 54
        Me.GradientLabelTen.Text = "off"
        Me.GradientLabelTen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientLabelNine
        '
        Me.GradientLabelNine.BackColor = System.Drawing.Color.Transparent
        Me.GradientLabelNine.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GradientLabelNine.SetBorderWidth(1.0!)
        Me.GradientLabelNine.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.GradientLabelNine.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.GradientLabelNine.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic)
        Me.GradientLabelNine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops8.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops8.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.GradientLabelNine.SetGradientStops(GradientStops8)
        Me.GradientLabelNine.SetOutlineWidth(14)
        Me.GradientLabelNine.SetOutlineColor(System.Drawing.Color.White)
        Me.GradientLabelNine.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GradientLabelNine.Location = New System.Drawing.Point(251, 186)
        Me.GradientLabelNine.SetHoverEffect(False)
        Me.GradientLabelNine.Name = Localizer.jc(137635416)
        Me.GradientLabelNine.SetPulseInterval(25)
        Me.GradientLabelNine.Size = New System.Drawing.Size(36, 28)
        Me.GradientLabelNine.TabIndex = 55
        Me.GradientLabelNine.Text = "On"
        Me.GradientLabelNine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExtraLabel
        '
        Me.ExtraLabel.BackColor = System.Drawing.Color.Transparent
        Me.ExtraLabel.SetBorderColor(System.Drawing.Color.White)
        Me.ExtraLabel.SetBorderWidth(2.0!)
        Me.ExtraLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExtraLabel.SetFillStyle(GradientLabel.GradientStyle.Gradient)
        Me.ExtraLabel.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        Me.ExtraLabel.Font = New System.Drawing.Font("Arial", 11.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.ExtraLabel.ForeColor = System.Drawing.Color.MediumBlue
        GradientStops9.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.Navy})
        GradientStops9.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.ExtraLabel.SetGradientStops(GradientStops9)
        Me.ExtraLabel.SetOutlineWidth(14)
        Me.ExtraLabel.SetOutlineColor(System.Drawing.Color.White)
        Me.ExtraLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ExtraLabel.Location = New System.Drawing.Point(15, 16)
        Me.ExtraLabel.SetHoverEffect(False)
        Me.ExtraLabel.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.ExtraLabel.Name = Localizer.jc(137627495)
        Me.ExtraLabel.SetPulseInterval(25)
        Me.ExtraLabel.Size = New System.Drawing.Size(287, 34)
        Me.ExtraLabel.TabIndex = 52
        Me.ExtraLabel.Text = "a) BACKGROUND COLOR MAKER"
        Me.ExtraLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FullScreenOldDescription
        '
        Me.FullScreenOldDescription.BackColor = System.Drawing.Color.Transparent
        Me.FullScreenOldDescription.SetBorderColor(System.Drawing.Color.Transparent)
        Me.FullScreenOldDescription.SetBorderWidth(1.0!)
        Me.FullScreenOldDescription.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.FullScreenOldDescription.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.FullScreenOldDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic)
        Me.FullScreenOldDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops10.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops10.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.FullScreenOldDescription.SetGradientStops(GradientStops10)
        Me.FullScreenOldDescription.SetOutlineWidth(14)
        Me.FullScreenOldDescription.SetOutlineColor(System.Drawing.Color.White)
        Me.FullScreenOldDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FullScreenOldDescription.Location = New System.Drawing.Point(32, 56)
        Me.FullScreenOldDescription.SetHoverEffect(False)
        Me.FullScreenOldDescription.Name = Localizer.jc(137631397)
        Me.FullScreenOldDescription.SetPulseInterval(25)
        Me.FullScreenOldDescription.Size = New System.Drawing.Size(283, 56)
        Me.FullScreenOldDescription.TabIndex = 47
        Me.FullScreenOldDescription.Text = "Opacity Color Bottom of the Wallpaper apply an OSD Background."
        Me.FullScreenOldDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RowsLabel
        '
        Me.RowsLabel.BackColor = System.Drawing.Color.Transparent
        Me.RowsLabel.SetBorderColor(System.Drawing.Color.Transparent)
        Me.RowsLabel.SetBorderWidth(1.0!)
        Me.RowsLabel.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.RowsLabel.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.RowsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic)
        Me.RowsLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops11.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops11.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.RowsLabel.SetGradientStops(GradientStops11)
        Me.RowsLabel.SetOutlineWidth(14)
        Me.RowsLabel.SetOutlineColor(System.Drawing.Color.White)
        Me.RowsLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RowsLabel.Location = New System.Drawing.Point(464, 326)
        Me.RowsLabel.SetHoverEffect(False)
        Me.RowsLabel.Name = Localizer.jc(137635370)
        Me.RowsLabel.SetPulseInterval(25)
        Me.RowsLabel.Size = New System.Drawing.Size(58, 28)
        Me.RowsLabel.TabIndex = 45
        Me.RowsLabel.Text = Localizer.jc(137636130)
        Me.RowsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FullScreenDescription
        '
        Me.FullScreenDescription.BackColor = System.Drawing.Color.Transparent
        Me.FullScreenDescription.SetBorderColor(System.Drawing.Color.Transparent)
        Me.FullScreenDescription.SetBorderWidth(1.0!)
        Me.FullScreenDescription.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.FullScreenDescription.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.FullScreenDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic)
        Me.FullScreenDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops12.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops12.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.FullScreenDescription.SetGradientStops(GradientStops12)
        Me.FullScreenDescription.SetOutlineWidth(14)
        Me.FullScreenDescription.SetOutlineColor(System.Drawing.Color.White)
        Me.FullScreenDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FullScreenDescription.Location = New System.Drawing.Point(506, 366)
        Me.FullScreenDescription.SetHoverEffect(False)
        Me.FullScreenDescription.Name = Localizer.jc(137636137)
        Me.FullScreenDescription.SetPulseInterval(25)
        Me.FullScreenDescription.Size = New System.Drawing.Size(280, 64)
        Me.FullScreenDescription.TabIndex = 40
        Me.FullScreenDescription.Text = Localizer.jc(137636115)
        Me.FullScreenDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RowsDescription
        '
        Me.RowsDescription.BackColor = System.Drawing.Color.Transparent
        Me.RowsDescription.SetBorderColor(System.Drawing.Color.Transparent)
        Me.RowsDescription.SetBorderWidth(1.0!)
        Me.RowsDescription.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.RowsDescription.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.RowsDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic)
        Me.RowsDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops13.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops13.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.RowsDescription.SetGradientStops(GradientStops13)
        Me.RowsDescription.SetOutlineWidth(14)
        Me.RowsDescription.SetOutlineColor(System.Drawing.Color.White)
        Me.RowsDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RowsDescription.Location = New System.Drawing.Point(524, 272)
        Me.RowsDescription.SetHoverEffect(False)
        Me.RowsDescription.Name = Localizer.jc(137636300)
        Me.RowsDescription.SetPulseInterval(25)
        Me.RowsDescription.Size = New System.Drawing.Size(257, 78)
        Me.RowsDescription.TabIndex = 42
        Me.RowsDescription.Text = Localizer.jc(137636260)
        Me.RowsDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientLabelTwo
        '
        Me.GradientLabelTwo.BackColor = System.Drawing.Color.Transparent
        Me.GradientLabelTwo.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GradientLabelTwo.SetBorderWidth(1.0!)
        Me.GradientLabelTwo.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.GradientLabelTwo.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.GradientLabelTwo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic)
        Me.GradientLabelTwo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops14.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops14.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.GradientLabelTwo.SetGradientStops(GradientStops14)
        Me.GradientLabelTwo.SetOutlineWidth(14)
        Me.GradientLabelTwo.SetOutlineColor(System.Drawing.Color.White)
        Me.GradientLabelTwo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GradientLabelTwo.Location = New System.Drawing.Point(428, 326)
        Me.GradientLabelTwo.SetHoverEffect(False)
        Me.GradientLabelTwo.Name = Localizer.jc(137627056)
        Me.GradientLabelTwo.SetPulseInterval(25)
        Me.GradientLabelTwo.Size = New System.Drawing.Size(30, 28)
        Me.GradientLabelTwo.TabIndex = 44
        Me.GradientLabelTwo.Text = "off"
        Me.GradientLabelTwo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.RestoreButton.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.RestoreButton.ForeColor = System.Drawing.Color.MediumBlue
        GradientStops15.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.Navy})
        GradientStops15.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.RestoreButton.SetGradientStops(GradientStops15)
        Me.RestoreButton.SetOutlineWidth(14)
        Me.RestoreButton.SetOutlineColor(System.Drawing.Color.White)
        Me.RestoreButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RestoreButton.Location = New System.Drawing.Point(12, 455)
        Me.RestoreButton.SetHoverEffect(True)
        Me.RestoreButton.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.RestoreButton.Name = Localizer.jc(137630575)
        Me.RestoreButton.SetPulseInterval(25)
        Me.RestoreButton.Size = New System.Drawing.Size(454, 40)
        Me.RestoreButton.TabIndex = 39
        Me.RestoreButton.Text = Localizer.jc(137630585)
        Me.RestoreButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientLabelSeven
        '
        Me.GradientLabelSeven.BackColor = System.Drawing.Color.Transparent
        Me.GradientLabelSeven.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GradientLabelSeven.SetBorderWidth(1.0!)
        Me.GradientLabelSeven.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.GradientLabelSeven.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.GradientLabelSeven.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic)
        Me.GradientLabelSeven.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops16.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops16.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.GradientLabelSeven.SetGradientStops(GradientStops16)
        Me.GradientLabelSeven.SetOutlineWidth(14)
        Me.GradientLabelSeven.SetOutlineColor(System.Drawing.Color.White)
        Me.GradientLabelSeven.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GradientLabelSeven.Location = New System.Drawing.Point(439, 240)
        Me.GradientLabelSeven.SetHoverEffect(False)
        Me.GradientLabelSeven.Name = Localizer.jc(137634280)
        Me.GradientLabelSeven.SetPulseInterval(25)
        Me.GradientLabelSeven.Size = New System.Drawing.Size(59, 28)
        Me.GradientLabelSeven.TabIndex = 35
        Me.GradientLabelSeven.Text = Localizer.jc(137635334)
        Me.GradientLabelSeven.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrackBarDescription
        '
        Me.TrackBarDescription.BackColor = System.Drawing.Color.Transparent
        Me.TrackBarDescription.SetBorderColor(System.Drawing.Color.Transparent)
        Me.TrackBarDescription.SetBorderWidth(1.0!)
        Me.TrackBarDescription.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.TrackBarDescription.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.TrackBarDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic)
        Me.TrackBarDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops17.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops17.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.TrackBarDescription.SetGradientStops(GradientStops17)
        Me.TrackBarDescription.SetOutlineWidth(14)
        Me.TrackBarDescription.SetOutlineColor(System.Drawing.Color.White)
        Me.TrackBarDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TrackBarDescription.Location = New System.Drawing.Point(516, 164)
        Me.TrackBarDescription.SetHoverEffect(False)
        Me.TrackBarDescription.Name = Localizer.jc(137630506)
        Me.TrackBarDescription.SetPulseInterval(25)
        Me.TrackBarDescription.Size = New System.Drawing.Size(270, 104)
        Me.TrackBarDescription.TabIndex = 34
        Me.TrackBarDescription.Text = "Do you want to use The Background and/or Wallpapers Custmo and/or Extra Options: " & _
            "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "( On-Off to be reuse )"
        Me.TrackBarDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ColorBoxDescription
        '
        Me.ColorBoxDescription.BackColor = System.Drawing.Color.Transparent
        Me.ColorBoxDescription.SetBorderColor(System.Drawing.Color.Transparent)
        Me.ColorBoxDescription.SetBorderWidth(1.0!)
        Me.ColorBoxDescription.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.ColorBoxDescription.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.ColorBoxDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic)
        Me.ColorBoxDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops18.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops18.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.ColorBoxDescription.SetGradientStops(GradientStops18)
        Me.ColorBoxDescription.SetOutlineWidth(14)
        Me.ColorBoxDescription.SetOutlineColor(System.Drawing.Color.White)
        Me.ColorBoxDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ColorBoxDescription.Location = New System.Drawing.Point(520, 73)
        Me.ColorBoxDescription.SetHoverEffect(False)
        Me.ColorBoxDescription.Name = Localizer.jc(137630647)
        Me.ColorBoxDescription.SetPulseInterval(25)
        Me.ColorBoxDescription.Size = New System.Drawing.Size(261, 85)
        Me.ColorBoxDescription.TabIndex = 33
        Me.ColorBoxDescription.Text = Localizer.jc(137635505)
        Me.ColorBoxDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientLabelFour
        '
        Me.GradientLabelFour.BackColor = System.Drawing.Color.Transparent
        Me.GradientLabelFour.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GradientLabelFour.SetBorderWidth(1.0!)
        Me.GradientLabelFour.SetFillStyle(GradientLabel.GradientStyle.Gradient)
        Me.GradientLabelFour.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
        Me.GradientLabelFour.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.GradientLabelFour.ForeColor = System.Drawing.Color.MediumBlue
        GradientStops19.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))})
        GradientStops19.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.GradientLabelFour.SetGradientStops(GradientStops19)
        Me.GradientLabelFour.SetOutlineWidth(14)
        Me.GradientLabelFour.SetOutlineColor(System.Drawing.Color.White)
        Me.GradientLabelFour.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GradientLabelFour.Location = New System.Drawing.Point(486, 472)
        Me.GradientLabelFour.SetHoverEffect(True)
        Me.GradientLabelFour.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)))
        Me.GradientLabelFour.Name = Localizer.jc(137627402)
        Me.GradientLabelFour.SetPulseInterval(25)
        Me.GradientLabelFour.Size = New System.Drawing.Size(300, 33)
        Me.GradientLabelFour.TabIndex = 30
        Me.GradientLabelFour.Text = "CREATE: Custom Wallpaper Set"
        Me.GradientLabelFour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ImageDescription
        '
        Me.ImageDescription.BackColor = System.Drawing.Color.Transparent
        Me.ImageDescription.SetBorderColor(System.Drawing.Color.Transparent)
        Me.ImageDescription.SetBorderWidth(1.0!)
        Me.ImageDescription.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.ImageDescription.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Me.ImageDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic)
        Me.ImageDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GradientStops20.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GradientStops20.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.ImageDescription.SetGradientStops(GradientStops20)
        Me.ImageDescription.SetOutlineWidth(14)
        Me.ImageDescription.SetOutlineColor(System.Drawing.Color.White)
        Me.ImageDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ImageDescription.Location = New System.Drawing.Point(12, 307)
        Me.ImageDescription.SetHoverEffect(False)
        Me.ImageDescription.Name = Localizer.jc(137630293)
        Me.ImageDescription.SetPulseInterval(25)
        Me.ImageDescription.Size = New System.Drawing.Size(400, 82)
        Me.ImageDescription.TabIndex = 28
        Me.ImageDescription.Text = "- a) Click Set as Default" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- b) Click Apply BackGround to apply only " & _
            "~ Background or you Apply the build Wallpaper too."
        Me.ImageDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.ApplyButton.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.ApplyButton.ForeColor = System.Drawing.Color.MediumBlue
        GradientStops21.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.Navy})
        GradientStops21.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.ApplyButton.SetGradientStops(GradientStops21)
        Me.ApplyButton.SetOutlineWidth(14)
        Me.ApplyButton.SetOutlineColor(System.Drawing.Color.White)
        Me.ApplyButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ApplyButton.Location = New System.Drawing.Point(12, 399)
        Me.ApplyButton.SetHoverEffect(True)
        Me.ApplyButton.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.ApplyButton.Name = Localizer.jc(137630419)
        Me.ApplyButton.SetPulseInterval(25)
        Me.ApplyButton.Size = New System.Drawing.Size(454, 40)
        Me.ApplyButton.TabIndex = 29
        Me.ApplyButton.Text = "a) FULLSCREEN NO BORDER"
        Me.ApplyButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GradientLabelOne
        '
        Me.GradientLabelOne.BackColor = System.Drawing.Color.Transparent
        Me.GradientLabelOne.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GradientLabelOne.SetBorderWidth(1.0!)
        Me.GradientLabelOne.Dock = System.Windows.Forms.DockStyle.Top
        Me.GradientLabelOne.SetFillStyle(GradientLabel.GradientStyle.Gradient)
        Me.GradientLabelOne.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
        Me.GradientLabelOne.Font = New System.Drawing.Font("Arial", 25.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.GradientLabelOne.ForeColor = System.Drawing.Color.MediumBlue
        GradientStops22.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))})
        GradientStops22.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.GradientLabelOne.SetGradientStops(GradientStops22)
        Me.GradientLabelOne.SetOutlineWidth(14)
        Me.GradientLabelOne.SetOutlineColor(System.Drawing.Color.White)
        Me.GradientLabelOne.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GradientLabelOne.Location = New System.Drawing.Point(0, 0)
        Me.GradientLabelOne.SetHoverEffect(False)
        Me.GradientLabelOne.Name = Localizer.jc(137627420)
        Me.GradientLabelOne.SetPulseInterval(25)
        Me.GradientLabelOne.Size = New System.Drawing.Size(1125, 66)
        Me.GradientLabelOne.TabIndex = 27
        Me.GradientLabelOne.Text = "Fabrikam My WDP Customizer"
        Me.GradientLabelOne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'My_WDP_Metro_background
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1125, 510)
        Me.Controls.Add(Me.MainPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "My_WDP_Metro_background"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fabrikam My WDP Customizer"
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        Me.SettingsGroup.ResumeLayout(False)
        Me.SettingsGroup.PerformLayout()
        Me.OptionsPanel.ResumeLayout(False)
        Me.OptionsPanel.PerformLayout()
        CType(Me.ThirdTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OffsetTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PreviewBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValueTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrightnessTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorSwatch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents GradientLabelFour As GradientLabel
    Friend WithEvents ImageDescription As GradientLabel
    Friend WithEvents ApplyButton As GradientLabel
    Friend WithEvents PreviewBox As System.Windows.Forms.PictureBox
    Friend WithEvents GradientLabelOne As GradientLabel
    Friend WithEvents GradientLabelSeven As GradientLabel
    Friend WithEvents TrackBarDescription As GradientLabel
    Friend WithEvents ColorBoxDescription As GradientLabel
    Friend WithEvents BrightnessTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents ColorSwatch As System.Windows.Forms.PictureBox
    Friend WithEvents ExtraOptionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FullScreenDescription As GradientLabel
    Friend WithEvents RestoreButton As GradientLabel
    Friend WithEvents RowsDescription As GradientLabel
    Friend WithEvents RowsLabel As GradientLabel
    Friend WithEvents GradientLabelTwo As GradientLabel
    Friend WithEvents ValueTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents FullScreenOldDescription As GradientLabel
    Friend WithEvents FirstCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GradientLabelFive As GradientLabel
    Friend WithEvents GradientLabelSix As GradientLabel
    Friend WithEvents ThirdTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents FixHeightDescription As GradientLabel
    Friend WithEvents WorkProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents SettingsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MoreSettingsButton As GradientLabel
    Friend WithEvents ExtraLabel As GradientLabel
    Friend WithEvents RightShiftDescription As GradientLabel
    Friend WithEvents OffsetTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents GradientLabelNine As GradientLabel
    Friend WithEvents GradientLabelTen As GradientLabel
    Friend WithEvents OptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents TransparencyDescription As GradientLabel
    Friend WithEvents ThirdCheckBox As System.Windows.Forms.CheckBox
End Class
