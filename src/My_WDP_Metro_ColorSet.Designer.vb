<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class My_WDP_Metro_ColorSet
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(My_WDP_Metro_ColorSet))
        Dim MyWDMCS_Restore_ColorStops As My_WDP_Tools.ColorBlend2 = New My_WDP_Tools.ColorBlend2
        Dim MyWDMCS_Load_ColorStops As My_WDP_Tools.ColorBlend2 = New My_WDP_Tools.ColorBlend2
        Dim MyWDMCS_Save_ColorStops As My_WDP_Tools.ColorBlend2 = New My_WDP_Tools.ColorBlend2
        Dim GLabel7_ColorStops As My_WDP_Tools.ColorBlend2 = New My_WDP_Tools.ColorBlend2
        Dim MyWDMCS_TransDec_ColorStops As My_WDP_Tools.ColorBlend2 = New My_WDP_Tools.ColorBlend2
        Dim MyWDMCS_ColorPickerDesc_ColorStops As My_WDP_Tools.ColorBlend2 = New My_WDP_Tools.ColorBlend2
        Dim GLabel4_ColorStops As My_WDP_Tools.ColorBlend2 = New My_WDP_Tools.ColorBlend2
        Dim MyWDMCS_Apply_ColorStops As My_WDP_Tools.ColorBlend2 = New My_WDP_Tools.ColorBlend2
        Dim GLabel1_ColorStops As My_WDP_Tools.ColorBlend2 = New My_WDP_Tools.ColorBlend2
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MyWDMCS_Restore = New My_WDP_Tools.GradientLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.MyWDMCS_Load = New My_WDP_Tools.GradientLabel()
        Me.MyWDMCS_Save = New My_WDP_Tools.GradientLabel()
        Me.MyWDMCS_Share = New My_WDP_Tools.GradientLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GLabel7 = New My_WDP_Tools.GradientLabel()
        Me.MyWDMCS_TransDec = New My_WDP_Tools.GradientLabel()
        Me.MyWDMCS_ColorPickerDesc = New My_WDP_Tools.GradientLabel()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GLabel4 = New My_WDP_Tools.GradientLabel()
        Me.MyWDMCS_Apply = New My_WDP_Tools.GradientLabel()
        Me.GLabel1 = New My_WDP_Tools.GradientLabel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.MyWDMCS_Restore)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.MyWDMCS_Load)
        Me.Panel1.Controls.Add(Me.MyWDMCS_Save)
        Me.Panel1.Controls.Add(Me.MyWDMCS_Share)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.GLabel7)
        Me.Panel1.Controls.Add(Me.MyWDMCS_TransDec)
        Me.Panel1.Controls.Add(Me.MyWDMCS_ColorPickerDesc)
        Me.Panel1.Controls.Add(Me.TrackBar1)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.GLabel4)
        Me.Panel1.Controls.Add(Me.MyWDMCS_Apply)
        Me.Panel1.Controls.Add(Me.GLabel1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'MyWDMCS_Restore
        '
        Me.MyWDMCS_Restore.BackColor = System.Drawing.Color.Transparent
        Me.MyWDMCS_Restore.SetBorderEnabled(True)
        Me.MyWDMCS_Restore.SetBorderColor(System.Drawing.Color.White)
        Me.MyWDMCS_Restore.SetBorderWidth(2.0!)
        Me.MyWDMCS_Restore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MyWDMCS_Restore.SetFillStyle(My_WDP_Tools.GradientLabel.GradientStyle.Gradient)
        Me.MyWDMCS_Restore.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        resources.ApplyResources(Me.MyWDMCS_Restore, "MyWDMCS_Restore")
        Me.MyWDMCS_Restore.ForeColor = System.Drawing.Color.MediumBlue
        MyWDMCS_Restore_ColorStops.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.Navy})
        MyWDMCS_Restore_ColorStops.SetPositions(New Single() {0!, 0.5!, 1.0!})
        Me.MyWDMCS_Restore.SetGradientStops(MyWDMCS_Restore_ColorStops)
        Me.MyWDMCS_Restore.SetOutlineWidth(14)
        Me.MyWDMCS_Restore.SetOutlineColor(System.Drawing.Color.White)
        Me.MyWDMCS_Restore.SetHoverEffect(True)
        Me.MyWDMCS_Restore.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.MyWDMCS_Restore.Name = "MyWDMCS_Restore"
        Me.MyWDMCS_Restore.SetPulseInterval(25)
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Maximum = 475
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'MyWDMCS_Load
        '
        Me.MyWDMCS_Load.BackColor = System.Drawing.Color.Transparent
        Me.MyWDMCS_Load.SetBorderEnabled(True)
        Me.MyWDMCS_Load.SetBorderColor(System.Drawing.Color.White)
        Me.MyWDMCS_Load.SetBorderWidth(2.0!)
        Me.MyWDMCS_Load.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MyWDMCS_Load.SetFillStyle(My_WDP_Tools.GradientLabel.GradientStyle.Gradient)
        Me.MyWDMCS_Load.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        resources.ApplyResources(Me.MyWDMCS_Load, "MyWDMCS_Load")
        Me.MyWDMCS_Load.ForeColor = System.Drawing.Color.MediumBlue
        MyWDMCS_Load_ColorStops.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.Navy})
        MyWDMCS_Load_ColorStops.SetPositions(New Single() {0!, 0.5!, 1.0!})
        Me.MyWDMCS_Load.SetGradientStops(MyWDMCS_Load_ColorStops)
        Me.MyWDMCS_Load.SetOutlineWidth(14)
        Me.MyWDMCS_Load.SetOutlineColor(System.Drawing.Color.White)
        Me.MyWDMCS_Load.SetHoverEffect(True)
        Me.MyWDMCS_Load.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.MyWDMCS_Load.Name = "MyWDMCS_Load"
        Me.MyWDMCS_Load.SetPulseInterval(25)
        '
        'MyWDMCS_Save
        '
        Me.MyWDMCS_Save.BackColor = System.Drawing.Color.Transparent
        Me.MyWDMCS_Save.SetBorderEnabled(True)
        Me.MyWDMCS_Save.SetBorderColor(System.Drawing.Color.White)
        Me.MyWDMCS_Save.SetBorderWidth(2.0!)
        Me.MyWDMCS_Save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MyWDMCS_Save.SetFillStyle(My_WDP_Tools.GradientLabel.GradientStyle.Gradient)
        Me.MyWDMCS_Save.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        resources.ApplyResources(Me.MyWDMCS_Save, "MyWDMCS_Save")
        Me.MyWDMCS_Save.ForeColor = System.Drawing.Color.MediumBlue
        MyWDMCS_Save_ColorStops.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.Navy})
        MyWDMCS_Save_ColorStops.SetPositions(New Single() {0!, 0.5!, 1.0!})
        Me.MyWDMCS_Save.SetGradientStops(MyWDMCS_Save_ColorStops)
        Me.MyWDMCS_Save.SetOutlineWidth(14)
        Me.MyWDMCS_Save.SetOutlineColor(System.Drawing.Color.White)
        Me.MyWDMCS_Save.SetHoverEffect(True)
        Me.MyWDMCS_Save.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.MyWDMCS_Save.Name = "MyWDMCS_Save"
        Me.MyWDMCS_Save.SetPulseInterval(25)
        '
        'MyWDMCS_Share
        '
        Me.MyWDMCS_Share.BackColor = System.Drawing.Color.Transparent
        Me.MyWDMCS_Share.SetBorderEnabled(True)
        Me.MyWDMCS_Share.SetBorderColor(System.Drawing.Color.White)
        Me.MyWDMCS_Share.SetBorderWidth(2.0!)
        Me.MyWDMCS_Share.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MyWDMCS_Share.SetFillStyle(My_WDP_Tools.GradientLabel.GradientStyle.Gradient)
        Me.MyWDMCS_Share.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        resources.ApplyResources(Me.MyWDMCS_Share, "MyWDMCS_Share")
        Me.MyWDMCS_Share.ForeColor = System.Drawing.Color.MediumBlue
        Me.MyWDMCS_Share.SetGradientStops(MyWDMCS_Save_ColorStops)
        Me.MyWDMCS_Share.SetOutlineWidth(14)
        Me.MyWDMCS_Share.SetOutlineColor(System.Drawing.Color.White)
        Me.MyWDMCS_Share.SetHoverEffect(True)
        Me.MyWDMCS_Share.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.MyWDMCS_Share.Name = "MyWDMCS_Share"
        Me.MyWDMCS_Share.SetPulseInterval(25)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.ListView1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ListView1, "ListView1")
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Name = "ListView1"
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'ColumnHeader3
        '
        resources.ApplyResources(Me.ColumnHeader3, "ColumnHeader3")
        '
        'ColumnHeader4
        '
        resources.ApplyResources(Me.ColumnHeader4, "ColumnHeader4")
        '
        'ColumnHeader5
        '
        resources.ApplyResources(Me.ColumnHeader5, "ColumnHeader5")
        '
        'ColumnHeader6
        '
        resources.ApplyResources(Me.ColumnHeader6, "ColumnHeader6")
        '
        'ColumnHeader7
        '
        resources.ApplyResources(Me.ColumnHeader7, "ColumnHeader7")
        '
        'ColumnHeader8
        '
        resources.ApplyResources(Me.ColumnHeader8, "ColumnHeader8")
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.ImageList1, "ImageList1")
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'GLabel7
        '
        Me.GLabel7.BackColor = System.Drawing.Color.Transparent
        Me.GLabel7.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GLabel7.SetBorderWidth(1.0!)
        Me.GLabel7.SetFillStyle(My_WDP_Tools.GradientLabel.GradientStyle.Plain)
        Me.GLabel7.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        resources.ApplyResources(Me.GLabel7, "GLabel7")
        Me.GLabel7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GLabel7_ColorStops.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        GLabel7_ColorStops.SetPositions(New Single() {0!, 0.5!, 1.0!})
        Me.GLabel7.SetGradientStops(GLabel7_ColorStops)
        Me.GLabel7.SetOutlineWidth(14)
        Me.GLabel7.SetOutlineColor(System.Drawing.Color.White)
        Me.GLabel7.SetHoverEffect(False)
        Me.GLabel7.Name = "GLabel7"
        Me.GLabel7.SetPulseInterval(25)
        '
        'MyWDMCS_TransDec
        '
        Me.MyWDMCS_TransDec.BackColor = System.Drawing.Color.Transparent
        Me.MyWDMCS_TransDec.SetBorderColor(System.Drawing.Color.Transparent)
        Me.MyWDMCS_TransDec.SetBorderWidth(1.0!)
        Me.MyWDMCS_TransDec.SetFillStyle(My_WDP_Tools.GradientLabel.GradientStyle.Plain)
        Me.MyWDMCS_TransDec.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        resources.ApplyResources(Me.MyWDMCS_TransDec, "MyWDMCS_TransDec")
        Me.MyWDMCS_TransDec.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        MyWDMCS_TransDec_ColorStops.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        MyWDMCS_TransDec_ColorStops.SetPositions(New Single() {0!, 0.5!, 1.0!})
        Me.MyWDMCS_TransDec.SetGradientStops(MyWDMCS_TransDec_ColorStops)
        Me.MyWDMCS_TransDec.SetOutlineWidth(14)
        Me.MyWDMCS_TransDec.SetOutlineColor(System.Drawing.Color.White)
        Me.MyWDMCS_TransDec.SetHoverEffect(False)
        Me.MyWDMCS_TransDec.Name = "MyWDMCS_TransDec"
        Me.MyWDMCS_TransDec.SetPulseInterval(25)
        '
        'MyWDMCS_ColorPickerDesc
        '
        Me.MyWDMCS_ColorPickerDesc.BackColor = System.Drawing.Color.Transparent
        Me.MyWDMCS_ColorPickerDesc.SetBorderColor(System.Drawing.Color.Transparent)
        Me.MyWDMCS_ColorPickerDesc.SetBorderWidth(1.0!)
        Me.MyWDMCS_ColorPickerDesc.SetFillStyle(My_WDP_Tools.GradientLabel.GradientStyle.Plain)
        Me.MyWDMCS_ColorPickerDesc.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        resources.ApplyResources(Me.MyWDMCS_ColorPickerDesc, "MyWDMCS_ColorPickerDesc")
        Me.MyWDMCS_ColorPickerDesc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        MyWDMCS_ColorPickerDesc_ColorStops.SetColors(New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.RoyalBlue, System.Drawing.Color.Navy})
        MyWDMCS_ColorPickerDesc_ColorStops.SetPositions(New Single() {0!, 0.5!, 1.0!})
        Me.MyWDMCS_ColorPickerDesc.SetGradientStops(MyWDMCS_ColorPickerDesc_ColorStops)
        Me.MyWDMCS_ColorPickerDesc.SetOutlineWidth(14)
        Me.MyWDMCS_ColorPickerDesc.SetOutlineColor(System.Drawing.Color.White)
        Me.MyWDMCS_ColorPickerDesc.SetHoverEffect(False)
        Me.MyWDMCS_ColorPickerDesc.Name = "MyWDMCS_ColorPickerDesc"
        Me.MyWDMCS_ColorPickerDesc.SetPulseInterval(25)
        '
        'TrackBar1
        '
        resources.ApplyResources(Me.TrackBar1, "TrackBar1")
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Green
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'GLabel4
        '
        Me.GLabel4.BackColor = System.Drawing.Color.Transparent
        Me.GLabel4.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GLabel4.SetBorderWidth(1.0!)
        Me.GLabel4.SetFillStyle(My_WDP_Tools.GradientLabel.GradientStyle.Gradient)
        Me.GLabel4.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
        resources.ApplyResources(Me.GLabel4, "GLabel4")
        Me.GLabel4.ForeColor = System.Drawing.Color.MediumBlue
        GLabel4_ColorStops.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))})
        GLabel4_ColorStops.SetPositions(New Single() {0!, 0.5!, 1.0!})
        Me.GLabel4.SetGradientStops(GLabel4_ColorStops)
        Me.GLabel4.SetOutlineWidth(14)
        Me.GLabel4.SetOutlineColor(System.Drawing.Color.White)
        Me.GLabel4.SetHoverEffect(True)
        Me.GLabel4.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)))
        Me.GLabel4.Name = "GLabel4"
        Me.GLabel4.SetPulseInterval(25)
        '
        'MyWDMCS_Apply
        '
        Me.MyWDMCS_Apply.BackColor = System.Drawing.Color.Transparent
        Me.MyWDMCS_Apply.SetBorderEnabled(True)
        Me.MyWDMCS_Apply.SetBorderColor(System.Drawing.Color.White)
        Me.MyWDMCS_Apply.SetBorderWidth(2.0!)
        Me.MyWDMCS_Apply.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MyWDMCS_Apply.SetFillStyle(My_WDP_Tools.GradientLabel.GradientStyle.Gradient)
        Me.MyWDMCS_Apply.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
        resources.ApplyResources(Me.MyWDMCS_Apply, "MyWDMCS_Apply")
        Me.MyWDMCS_Apply.ForeColor = System.Drawing.Color.MediumBlue
        MyWDMCS_Apply_ColorStops.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.Navy})
        MyWDMCS_Apply_ColorStops.SetPositions(New Single() {0!, 0.5!, 1.0!})
        Me.MyWDMCS_Apply.SetGradientStops(MyWDMCS_Apply_ColorStops)
        Me.MyWDMCS_Apply.SetOutlineWidth(14)
        Me.MyWDMCS_Apply.SetOutlineColor(System.Drawing.Color.White)
        Me.MyWDMCS_Apply.SetHoverEffect(True)
        Me.MyWDMCS_Apply.SetHoverColor(System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.MyWDMCS_Apply.Name = "MyWDMCS_Apply"
        Me.MyWDMCS_Apply.SetPulseInterval(25)
        '
        'GLabel1
        '
        Me.GLabel1.BackColor = System.Drawing.Color.Transparent
        Me.GLabel1.SetBorderColor(System.Drawing.Color.Transparent)
        Me.GLabel1.SetBorderWidth(1.0!)
        Me.GLabel1.SetFillStyle(My_WDP_Tools.GradientLabel.GradientStyle.Gradient)
        Me.GLabel1.SetGradientMode(System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
        resources.ApplyResources(Me.GLabel1, "GLabel1")
        Me.GLabel1.ForeColor = System.Drawing.Color.MediumBlue
        GLabel1_ColorStops.SetColors(New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))})
        GLabel1_ColorStops.SetPositions(New Single() {0!, 0.5!, 1.0!})
        Me.GLabel1.SetGradientStops(GLabel1_ColorStops)
        Me.GLabel1.SetOutlineWidth(14)
        Me.GLabel1.SetOutlineColor(System.Drawing.Color.White)
        Me.GLabel1.SetHoverEffect(False)
        Me.GLabel1.Name = "GLabel1"
        Me.GLabel1.SetPulseInterval(25)
        '
        'My_WDP_Metro_ColorSet
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "My_WDP_Metro_ColorSet"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GLabel7 As My_WDP_Tools.GradientLabel
    Friend WithEvents MyWDMCS_TransDec As My_WDP_Tools.GradientLabel
    Friend WithEvents MyWDMCS_ColorPickerDesc As My_WDP_Tools.GradientLabel
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GLabel4 As My_WDP_Tools.GradientLabel
    Friend WithEvents MyWDMCS_Apply As My_WDP_Tools.GradientLabel
    Friend WithEvents GLabel1 As My_WDP_Tools.GradientLabel
    Friend WithEvents MyWDMCS_Load As My_WDP_Tools.GradientLabel
    Friend WithEvents MyWDMCS_Save As My_WDP_Tools.GradientLabel
    Friend WithEvents MyWDMCS_Share As My_WDP_Tools.GradientLabel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents MyWDMCS_Restore As My_WDP_Tools.GradientLabel
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
End Class
