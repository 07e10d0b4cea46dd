<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Launcher
    Inherits System.Windows.Forms.Form

    'Form écrase la méthode Dispose pour nettoyer la liste des composants.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Launcher))
        Dim Colors1 As ColorBlend2 = New ColorBlend2()
        Dim Colors2 As ColorBlend2 = New ColorBlend2()
        Dim Colors3 As ColorBlend2 = New ColorBlend2()
        Dim Colors4 As ColorBlend2 = New ColorBlend2()
        Dim Colors5 As ColorBlend2 = New ColorBlend2()
        Dim Colors6 As ColorBlend2 = New ColorBlend2()
        Dim Colors7 As ColorBlend2 = New ColorBlend2()
        Dim Colors8 As ColorBlend2 = New ColorBlend2()
        Dim Colors9 As ColorBlend2 = New ColorBlend2()
        Dim Colors10 As ColorBlend2 = New ColorBlend2()
        Dim Colors11 As ColorBlend2 = New ColorBlend2()
        Dim Colors12 As ColorBlend2 = New ColorBlend2()
        Dim Colors13 As ColorBlend2 = New ColorBlend2()
        Dim Colors14 As ColorBlend2 = New ColorBlend2()
        Dim Colors15 As ColorBlend2 = New ColorBlend2()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GLabel2 = New GradientLabel()
        Me.GLabel12 = New GradientLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.MCS = New GradientLabel()
        Me.MyWDPMCS_Desc = New GradientLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.ZensaNorCustomizer_StartMenuSwitcher = New GradientLabel()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.ZensaNorCustomizer_DescForceSnap = New GradientLabel()
        Me.ZensaNorCusto_Apply = New GradientLabel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ZensaNorCusto_RemWaterM = New GradientLabel()
        Me.ZensaNorCusto_Extra = New GradientLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.SB = New GradientLabel()
        Me.MyWDPSB_Desc = New GradientLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SMB = New GradientLabel()
        Me.MyWDPSMB_Desc = New GradientLabel()
        Me.GLabel4 = New GradientLabel()
        Me.GLabel1 = New GradientLabel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GLabel2)
        Me.Panel1.Controls.Add(Me.GLabel12)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.GLabel4)
        Me.Panel1.Controls.Add(Me.GLabel1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'GLabel2
        '
        Me.GLabel2.BackColor = System.Drawing.Color.Transparent
        Me.GLabel2.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GLabel2.SetBorderWidth(1.0!)
        Me.GLabel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GLabel2.SetFillStyle(GradientLabel.GradientStyle.Linear)
        Me.GLabel2.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
        resources.ApplyResources(Me.GLabel2, "GLabel2")
        Me.GLabel2.ForeColor = System.Drawing.Color.MediumBlue
        Colors1.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))})
        Colors1.SetPositions(New Single() {0.0!, 0.4969136!, 1.0!})
        Me.GLabel2.SetGradientStops(Colors1)
        Me.GLabel2.SetOutlineWidth(14)
        Me.GLabel2.SetOutlineColor(System.Drawing.Color.White)
        Me.GLabel2.SetHoverEffect(True)
        Me.GLabel2.SetHoverColor(System.Drawing.Color.Aqua)
        Me.GLabel2.Name = "GLabel2"
        Me.GLabel2.SetPulseInterval(25)
        '
        'GLabel12
        '
        Me.GLabel12.BackColor = System.Drawing.Color.Transparent
        Me.GLabel12.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GLabel12.SetBorderWidth(1.0!)
        Me.GLabel12.SetFillStyle(GradientLabel.GradientStyle.Linear)
        Me.GLabel12.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
        resources.ApplyResources(Me.GLabel12, "GLabel12")
        Me.GLabel12.ForeColor = System.Drawing.Color.MediumBlue
        Colors2.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))})
        Colors2.SetPositions(New Single() {0.0!, 0.4969136!, 1.0!})
        Me.GLabel12.SetGradientStops(Colors2)
        Me.GLabel12.SetOutlineWidth(14)
        Me.GLabel12.SetOutlineColor(System.Drawing.Color.White)
        Me.GLabel12.SetHoverEffect(False)
        Me.GLabel12.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)))
        Me.GLabel12.Name = "GLabel12"
        Me.GLabel12.SetPulseInterval(25)
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.ProgressBar1)
        Me.Panel4.Controls.Add(Me.MCS)
        Me.Panel4.Controls.Add(Me.MyWDPMCS_Desc)
        Me.Panel4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Maximum = 475
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'MCS
        '
        Me.MCS.BackColor = System.Drawing.Color.Transparent
        Me.MCS.SetBorderColor(System.Drawing.Color.White)
        Me.MCS.SetBorderWidth(2.0!)
        Me.MCS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MCS.SetFillStyle(GradientLabel.GradientStyle.Linear)
        Me.MCS.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        resources.ApplyResources(Me.MCS, "MCS")
        Me.MCS.ForeColor = System.Drawing.Color.MediumBlue
        Colors3.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.Navy})
        Colors3.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.MCS.SetGradientStops(Colors3)
        Me.MCS.SetOutlineWidth(14)
        Me.MCS.SetOutlineColor(System.Drawing.Color.White)
        Me.MCS.SetHoverEffect(True)
        Me.MCS.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.MCS.Name = "MCS"
        Me.MCS.SetPulseInterval(25)
        '
        'MyWDPMCS_Desc
        '
        Me.MyWDPMCS_Desc.BackColor = System.Drawing.Color.Transparent
        Me.MyWDPMCS_Desc.SetBorderColor(System.Drawing.Color.Transparent)
        Me.MyWDPMCS_Desc.SetBorderWidth(1.0!)
        Me.MyWDPMCS_Desc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MyWDPMCS_Desc.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.MyWDPMCS_Desc.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        resources.ApplyResources(Me.MyWDPMCS_Desc, "MyWDPMCS_Desc")
        Me.MyWDPMCS_Desc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Colors4.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        Colors4.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.MyWDPMCS_Desc.SetGradientStops(Colors4)
        Me.MyWDPMCS_Desc.SetOutlineWidth(14)
        Me.MyWDPMCS_Desc.SetOutlineColor(System.Drawing.Color.White)
        Me.MyWDPMCS_Desc.SetHoverEffect(True)
        Me.MyWDPMCS_Desc.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.MyWDPMCS_Desc.Name = "MyWDPMCS_Desc"
        Me.MyWDPMCS_Desc.SetPulseInterval(25)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox3)
        Me.GroupBox1.Controls.Add(Me.ZensaNorCustomizer_StartMenuSwitcher)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.ZensaNorCustomizer_DescForceSnap)
        Me.GroupBox1.Controls.Add(Me.ZensaNorCusto_Apply)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.ZensaNorCusto_RemWaterM)
        Me.GroupBox1.Controls.Add(Me.ZensaNorCusto_Extra)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'CheckBox3
        '
        resources.ApplyResources(Me.CheckBox3, "CheckBox3")
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.UseVisualStyleBackColor = False
        '
        'ZensaNorCustomizer_StartMenuSwitcher
        '
        Me.ZensaNorCustomizer_StartMenuSwitcher.BackColor = System.Drawing.Color.Transparent
        Me.ZensaNorCustomizer_StartMenuSwitcher.SetBorderColor(System.Drawing.Color.Transparent)
        Me.ZensaNorCustomizer_StartMenuSwitcher.SetBorderWidth(1.0!)
        Me.ZensaNorCustomizer_StartMenuSwitcher.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ZensaNorCustomizer_StartMenuSwitcher.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.ZensaNorCustomizer_StartMenuSwitcher.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        resources.ApplyResources(Me.ZensaNorCustomizer_StartMenuSwitcher, "ZensaNorCustomizer_StartMenuSwitcher")
        Me.ZensaNorCustomizer_StartMenuSwitcher.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Colors5.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        Colors5.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.ZensaNorCustomizer_StartMenuSwitcher.SetGradientStops(Colors5)
        Me.ZensaNorCustomizer_StartMenuSwitcher.SetOutlineWidth(14)
        Me.ZensaNorCustomizer_StartMenuSwitcher.SetOutlineColor(System.Drawing.Color.White)
        Me.ZensaNorCustomizer_StartMenuSwitcher.SetHoverEffect(True)
        Me.ZensaNorCustomizer_StartMenuSwitcher.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.ZensaNorCustomizer_StartMenuSwitcher.Name = "ZensaNorCustomizer_StartMenuSwitcher"
        Me.ZensaNorCustomizer_StartMenuSwitcher.SetPulseInterval(25)
        '
        'CheckBox2
        '
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'ZensaNorCustomizer_DescForceSnap
        '
        Me.ZensaNorCustomizer_DescForceSnap.BackColor = System.Drawing.Color.Transparent
        Me.ZensaNorCustomizer_DescForceSnap.SetBorderColor(System.Drawing.Color.Transparent)
        Me.ZensaNorCustomizer_DescForceSnap.SetBorderWidth(1.0!)
        Me.ZensaNorCustomizer_DescForceSnap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ZensaNorCustomizer_DescForceSnap.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.ZensaNorCustomizer_DescForceSnap.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        resources.ApplyResources(Me.ZensaNorCustomizer_DescForceSnap, "ZensaNorCustomizer_DescForceSnap")
        Me.ZensaNorCustomizer_DescForceSnap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Colors6.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        Colors6.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.ZensaNorCustomizer_DescForceSnap.SetGradientStops(Colors6)
        Me.ZensaNorCustomizer_DescForceSnap.SetOutlineWidth(14)
        Me.ZensaNorCustomizer_DescForceSnap.SetOutlineColor(System.Drawing.Color.White)
        Me.ZensaNorCustomizer_DescForceSnap.SetHoverEffect(True)
        Me.ZensaNorCustomizer_DescForceSnap.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.ZensaNorCustomizer_DescForceSnap.Name = "ZensaNorCustomizer_DescForceSnap"
        Me.ZensaNorCustomizer_DescForceSnap.SetPulseInterval(25)
        '
        'ZensaNorCusto_Apply
        '
        Me.ZensaNorCusto_Apply.BackColor = System.Drawing.Color.Transparent
        Me.ZensaNorCusto_Apply.SetBorderEnabled(True)
        Me.ZensaNorCusto_Apply.SetBorderColor(System.Drawing.Color.White)
        Me.ZensaNorCusto_Apply.SetBorderWidth(2.0!)
        Me.ZensaNorCusto_Apply.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ZensaNorCusto_Apply.SetFillStyle(GradientLabel.GradientStyle.Linear)
        Me.ZensaNorCusto_Apply.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        resources.ApplyResources(Me.ZensaNorCusto_Apply, "ZensaNorCusto_Apply")
        Me.ZensaNorCusto_Apply.ForeColor = System.Drawing.Color.MediumBlue
        Colors7.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.Navy})
        Colors7.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.ZensaNorCusto_Apply.SetGradientStops(Colors7)
        Me.ZensaNorCusto_Apply.SetOutlineWidth(14)
        Me.ZensaNorCusto_Apply.SetOutlineColor(System.Drawing.Color.White)
        Me.ZensaNorCusto_Apply.SetHoverEffect(True)
        Me.ZensaNorCusto_Apply.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.ZensaNorCusto_Apply.Name = "ZensaNorCusto_Apply"
        Me.ZensaNorCusto_Apply.SetPulseInterval(25)
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'ZensaNorCusto_RemWaterM
        '
        Me.ZensaNorCusto_RemWaterM.BackColor = System.Drawing.Color.Transparent
        Me.ZensaNorCusto_RemWaterM.SetBorderColor(System.Drawing.Color.Transparent)
        Me.ZensaNorCusto_RemWaterM.SetBorderWidth(1.0!)
        Me.ZensaNorCusto_RemWaterM.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ZensaNorCusto_RemWaterM.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.ZensaNorCusto_RemWaterM.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        resources.ApplyResources(Me.ZensaNorCusto_RemWaterM, "ZensaNorCusto_RemWaterM")
        Me.ZensaNorCusto_RemWaterM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Colors8.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        Colors8.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.ZensaNorCusto_RemWaterM.SetGradientStops(Colors8)
        Me.ZensaNorCusto_RemWaterM.SetOutlineWidth(14)
        Me.ZensaNorCusto_RemWaterM.SetOutlineColor(System.Drawing.Color.White)
        Me.ZensaNorCusto_RemWaterM.SetHoverEffect(True)
        Me.ZensaNorCusto_RemWaterM.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.ZensaNorCusto_RemWaterM.Name = "ZensaNorCusto_RemWaterM"
        Me.ZensaNorCusto_RemWaterM.SetPulseInterval(25)
        '
        'ZensaNorCusto_Extra
        '
        Me.ZensaNorCusto_Extra.BackColor = System.Drawing.Color.Transparent
        Me.ZensaNorCusto_Extra.SetBorderColor(System.Drawing.Color.White)
        Me.ZensaNorCusto_Extra.SetBorderWidth(2.0!)
        Me.ZensaNorCusto_Extra.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ZensaNorCusto_Extra.SetFillStyle(GradientLabel.GradientStyle.Linear)
        Me.ZensaNorCusto_Extra.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        resources.ApplyResources(Me.ZensaNorCusto_Extra, "ZensaNorCusto_Extra")
        Me.ZensaNorCusto_Extra.ForeColor = System.Drawing.Color.MediumBlue
        Colors9.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.Navy})
        Colors9.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.ZensaNorCusto_Extra.SetGradientStops(Colors9)
        Me.ZensaNorCusto_Extra.SetOutlineWidth(14)
        Me.ZensaNorCusto_Extra.SetOutlineColor(System.Drawing.Color.White)
        Me.ZensaNorCusto_Extra.SetHoverEffect(False)
        Me.ZensaNorCusto_Extra.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.ZensaNorCusto_Extra.Name = "ZensaNorCusto_Extra"
        Me.ZensaNorCusto_Extra.SetPulseInterval(25)
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.SB)
        Me.Panel3.Controls.Add(Me.MyWDPSB_Desc)
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'SB
        '
        Me.SB.BackColor = System.Drawing.Color.Transparent
        Me.SB.SetBorderColor(System.Drawing.Color.White)
        Me.SB.SetBorderWidth(2.0!)
        Me.SB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SB.SetFillStyle(GradientLabel.GradientStyle.Linear)
        Me.SB.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        resources.ApplyResources(Me.SB, "SB")
        Me.SB.ForeColor = System.Drawing.Color.MediumBlue
        Colors10.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.Navy})
        Colors10.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.SB.SetGradientStops(Colors10)
        Me.SB.SetOutlineWidth(14)
        Me.SB.SetOutlineColor(System.Drawing.Color.White)
        Me.SB.SetHoverEffect(True)
        Me.SB.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.SB.Name = "SB"
        Me.SB.SetPulseInterval(25)
        '
        'MyWDPSB_Desc
        '
        Me.MyWDPSB_Desc.BackColor = System.Drawing.Color.Transparent
        Me.MyWDPSB_Desc.SetBorderColor(System.Drawing.Color.Transparent)
        Me.MyWDPSB_Desc.SetBorderWidth(1.0!)
        Me.MyWDPSB_Desc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MyWDPSB_Desc.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.MyWDPSB_Desc.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        resources.ApplyResources(Me.MyWDPSB_Desc, "MyWDPSB_Desc")
        Me.MyWDPSB_Desc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Colors11.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        Colors11.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.MyWDPSB_Desc.SetGradientStops(Colors11)
        Me.MyWDPSB_Desc.SetOutlineWidth(14)
        Me.MyWDPSB_Desc.SetOutlineColor(System.Drawing.Color.White)
        Me.MyWDPSB_Desc.SetHoverEffect(True)
        Me.MyWDPSB_Desc.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.MyWDPSB_Desc.Name = "MyWDPSB_Desc"
        Me.MyWDPSB_Desc.SetPulseInterval(25)
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.SMB)
        Me.Panel2.Controls.Add(Me.MyWDPSMB_Desc)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'SMB
        '
        Me.SMB.BackColor = System.Drawing.Color.Transparent
        Me.SMB.SetBorderColor(System.Drawing.Color.White)
        Me.SMB.SetBorderWidth(2.0!)
        Me.SMB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SMB.SetFillStyle(GradientLabel.GradientStyle.Linear)
        Me.SMB.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        resources.ApplyResources(Me.SMB, "SMB")
        Me.SMB.ForeColor = System.Drawing.Color.MediumBlue
        Colors12.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.Navy})
        Colors12.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.SMB.SetGradientStops(Colors12)
        Me.SMB.SetOutlineWidth(14)
        Me.SMB.SetOutlineColor(System.Drawing.Color.White)
        Me.SMB.SetHoverEffect(True)
        Me.SMB.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.SMB.Name = "SMB"
        Me.SMB.SetPulseInterval(25)
        '
        'MyWDPSMB_Desc
        '
        Me.MyWDPSMB_Desc.BackColor = System.Drawing.Color.Transparent
        Me.MyWDPSMB_Desc.SetBorderColor(System.Drawing.Color.Transparent)
        Me.MyWDPSMB_Desc.SetBorderWidth(1.0!)
        Me.MyWDPSMB_Desc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MyWDPSMB_Desc.SetFillStyle(GradientLabel.GradientStyle.Flat)
        Me.MyWDPSMB_Desc.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        resources.ApplyResources(Me.MyWDPSMB_Desc, "MyWDPSMB_Desc")
        Me.MyWDPSMB_Desc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Colors13.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        Colors13.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.MyWDPSMB_Desc.SetGradientStops(Colors13)
        Me.MyWDPSMB_Desc.SetOutlineWidth(14)
        Me.MyWDPSMB_Desc.SetOutlineColor(System.Drawing.Color.White)
        Me.MyWDPSMB_Desc.SetHoverEffect(True)
        Me.MyWDPSMB_Desc.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.MyWDPSMB_Desc.Name = "MyWDPSMB_Desc"
        Me.MyWDPSMB_Desc.SetPulseInterval(25)
        '
        'GLabel4
        '
        Me.GLabel4.BackColor = System.Drawing.Color.Transparent
        Me.GLabel4.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GLabel4.SetBorderWidth(1.0!)
        Me.GLabel4.SetFillStyle(GradientLabel.GradientStyle.Linear)
        Me.GLabel4.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
        resources.ApplyResources(Me.GLabel4, "GLabel4")
        Me.GLabel4.ForeColor = System.Drawing.Color.MediumBlue
        Colors14.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))})
        Colors14.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.GLabel4.SetGradientStops(Colors14)
        Me.GLabel4.SetOutlineWidth(14)
        Me.GLabel4.SetOutlineColor(System.Drawing.Color.White)
        Me.GLabel4.SetHoverEffect(True)
        Me.GLabel4.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)))
        Me.GLabel4.Name = "GLabel4"
        Me.GLabel4.SetPulseInterval(25)
        '
        'GLabel1
        '
        Me.GLabel1.BackColor = System.Drawing.Color.Transparent
        Me.GLabel1.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GLabel1.SetBorderWidth(1.0!)
        Me.GLabel1.SetFillStyle(GradientLabel.GradientStyle.Linear)
        Me.GLabel1.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
        resources.ApplyResources(Me.GLabel1, "GLabel1")
        Me.GLabel1.ForeColor = System.Drawing.Color.MediumBlue
        Colors15.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))})
        Colors15.SetPositions(New Single() {0.0!, 0.5!, 1.0!})
        Me.GLabel1.SetGradientStops(Colors15)
        Me.GLabel1.SetOutlineWidth(14)
        Me.GLabel1.SetOutlineColor(System.Drawing.Color.White)
        Me.GLabel1.SetHoverEffect(False)
        Me.GLabel1.Name = "GLabel1"
        Me.GLabel1.SetPulseInterval(25)
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'Launcher
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "Launcher"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents SB As GradientLabel
    Friend WithEvents MyWDPSB_Desc As GradientLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents SMB As GradientLabel
    Friend WithEvents MyWDPSMB_Desc As GradientLabel
    Friend WithEvents GLabel4 As GradientLabel
    Friend WithEvents GLabel1 As GradientLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ZensaNorCusto_RemWaterM As GradientLabel
    Friend WithEvents ZensaNorCusto_Extra As GradientLabel
    Friend WithEvents ZensaNorCusto_Apply As GradientLabel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents MCS As GradientLabel
    Friend WithEvents MyWDPMCS_Desc As GradientLabel
    Friend WithEvents GLabel12 As GradientLabel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GLabel2 As GradientLabel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents ZensaNorCustomizer_DescForceSnap As GradientLabel
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents ZensaNorCustomizer_StartMenuSwitcher As GradientLabel
End Class
