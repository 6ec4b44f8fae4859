Partial Friend Class frmATAP_Panel
    Inherits System.Windows.Forms.Form

#Region "Code généré par le Concepteur Windows Form "
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._OptionPanelType_1 = New System.Windows.Forms.RadioButton()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._LineP_5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me._LineP_4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me._ShapeConfining_P_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._ShapeConfining_P_1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._ShapeConfining_P_2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._LineP_2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me._LineP_3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me._LineGasometr_1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me._LineGasometr_0 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeGasometr = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.ShapeBP = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeCO2 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me._ShapeIscoPump2_1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._ShapeIscoPump0_1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._ShapeIscoPump1_1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._ShapeIscoPump2_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._ShapeIscoPump0_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._ShapeIscoPump1_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._LineP_0 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeSample = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._LineP_1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me._FrameP_2 = New System.Windows.Forms.GroupBox()
        Me._txtP_2 = New System.Windows.Forms.TextBox()
        Me._FrameP_3 = New System.Windows.Forms.GroupBox()
        Me._txtP_3 = New System.Windows.Forms.TextBox()
        Me.FramePanelType = New System.Windows.Forms.GroupBox()
        Me._OptionPanelType_0 = New System.Windows.Forms.RadioButton()
        Me.FrameConfining_P = New System.Windows.Forms.GroupBox()
        Me._FrameP_5 = New System.Windows.Forms.GroupBox()
        Me._txtP_5 = New System.Windows.Forms.TextBox()
        Me._FrameP_4 = New System.Windows.Forms.GroupBox()
        Me._txtP_4 = New System.Windows.Forms.TextBox()
        Me._TubingConfining_P_0 = New QUARIDOR.Tubing()
        Me._TubingConfining_P_1 = New QUARIDOR.Tubing()
        Me._LabelConfining_P_0 = New System.Windows.Forms.Label()
        Me._LabelConfining_P_1 = New System.Windows.Forms.Label()
        Me.TimerATAP = New System.Windows.Forms.Timer(Me.components)
        Me._FrameP_1 = New System.Windows.Forms.GroupBox()
        Me._txtP_1 = New System.Windows.Forms.TextBox()
        Me.FrameSeparateur = New System.Windows.Forms.GroupBox()
        Me.txtSeparateur = New System.Windows.Forms.TextBox()
        Me._FrameP_0 = New System.Windows.Forms.GroupBox()
        Me._txtP_0 = New System.Windows.Forms.TextBox()
        Me.FrameTemp = New System.Windows.Forms.GroupBox()
        Me.txtTemp = New System.Windows.Forms.TextBox()
        Me.FrameGasometr = New System.Windows.Forms.GroupBox()
        Me.txtGasometr = New System.Windows.Forms.TextBox()
        Me._Label_P_2 = New System.Windows.Forms.Label()
        Me._Label_P_0 = New System.Windows.Forms.Label()
        Me.LabelBP = New System.Windows.Forms.Label()
        Me._LabelCO2_1 = New System.Windows.Forms.Label()
        Me._lblGasometr_0 = New System.Windows.Forms.Label()
        Me._LabelCO2_0 = New System.Windows.Forms.Label()
        Me._LabelIscoPump_1 = New System.Windows.Forms.Label()
        Me._LabelIscoPump_0 = New System.Windows.Forms.Label()
        Me._lbl_Out_A_1 = New System.Windows.Forms.Label()
        Me._lbl_Out_B_1 = New System.Windows.Forms.Label()
        Me._lbl_In_B_1 = New System.Windows.Forms.Label()
        Me._lbl_In_A_1 = New System.Windows.Forms.Label()
        Me._lbl_Out_A_0 = New System.Windows.Forms.Label()
        Me._lbl_Out_B_0 = New System.Windows.Forms.Label()
        Me._lbl_In_B_0 = New System.Windows.Forms.Label()
        Me._lbl_In_A_0 = New System.Windows.Forms.Label()
        Me.ImageTemp = New System.Windows.Forms.PictureBox()
        Me._ArrowFluide_2 = New QUARIDOR.Arrow()
        Me._ArrowFluide_1 = New QUARIDOR.Arrow()
        Me._Vanne_Out_B_1 = New QUARIDOR.Vanne()
        Me._Vanne_Out_B_0 = New QUARIDOR.Vanne()
        Me._Vanne_In_B_0 = New QUARIDOR.Vanne()
        Me._Vanne_In_B_1 = New QUARIDOR.Vanne()
        Me._Vanne_In_A_0 = New QUARIDOR.Vanne()
        Me._Vanne_Out_A_0 = New QUARIDOR.Vanne()
        Me._Vanne_In_A_1 = New QUARIDOR.Vanne()
        Me._Vanne_Out_A_1 = New QUARIDOR.Vanne()
        Me.Separateur = New QUARIDOR.Separateur()
        Me._Tub_CO2_Pompe_0 = New QUARIDOR.Tubing()
        Me._Tubing_4 = New QUARIDOR.Tubing()
        Me._Tub_CO2_Pompe_3 = New QUARIDOR.Tubing()
        Me._Tub_Sep_3 = New QUARIDOR.Tubing()
        Me._Tub_Embout_0 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_0_4 = New QUARIDOR.Tubing()
        Me._Tub_Sep_7 = New QUARIDOR.Tubing()
        Me._Tubing_10 = New QUARIDOR.Tubing()
        Me._Tubing_12 = New QUARIDOR.Tubing()
        Me._Tubing_1 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_1_4 = New QUARIDOR.Tubing()
        Me._Tub_PompeSeparateur_0_0 = New QUARIDOR.Tubing()
        Me._Tub_Sep_13 = New QUARIDOR.Tubing()
        Me._Tubing_8 = New QUARIDOR.Tubing()
        Me._Tub_Sep_10 = New QUARIDOR.Tubing()
        Me._Tub_CO2_Gasometr_1 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_1_1 = New QUARIDOR.Tubing()
        Me._Tubing_13 = New QUARIDOR.Tubing()
        Me._Tub_Sep_8 = New QUARIDOR.Tubing()
        Me._Tub_Sep_4 = New QUARIDOR.Tubing()
        Me._Tub_Sep_6 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_0_1 = New QUARIDOR.Tubing()
        Me._Tubing_7 = New QUARIDOR.Tubing()
        Me._Tubing_6 = New QUARIDOR.Tubing()
        Me._Tub_Embout_1 = New QUARIDOR.Tubing()
        Me._Tub_CO2_Pompe_1 = New QUARIDOR.Tubing()
        Me._Tub_Sep_11 = New QUARIDOR.Tubing()
        Me._Tubing_9 = New QUARIDOR.Tubing()
        Me._Tub_Sep_5 = New QUARIDOR.Tubing()
        Me._Tub_CO2_Pompe_2 = New QUARIDOR.Tubing()
        Me._Tubing_11 = New QUARIDOR.Tubing()
        Me._Tub_Sep_9 = New QUARIDOR.Tubing()
        Me._Tub_CO2_Gasometr_2 = New QUARIDOR.Tubing()
        Me._Tubing_3 = New QUARIDOR.Tubing()
        Me._Tubing_2 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_1_0 = New QUARIDOR.Tubing()
        Me._Tubing_0 = New QUARIDOR.Tubing()
        Me._Tub_CO2_Gasometr_0 = New QUARIDOR.Tubing()
        Me._Tubing_5 = New QUARIDOR.Tubing()
        Me._Tub_Sep_0 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_0_3 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_1_2 = New QUARIDOR.Tubing()
        Me._Tub_Sep_1 = New QUARIDOR.Tubing()
        Me._Tub_Sep_12 = New QUARIDOR.Tubing()
        Me._Tub_PompeSeparateur_0_1 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_0_2 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_0_0 = New QUARIDOR.Tubing()
        Me._Tub_Sep_2 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_1_3 = New QUARIDOR.Tubing()
        Me._FrameP_2.SuspendLayout()
        Me._FrameP_3.SuspendLayout()
        Me.FramePanelType.SuspendLayout()
        Me.FrameConfining_P.SuspendLayout()
        Me._FrameP_5.SuspendLayout()
        Me._FrameP_4.SuspendLayout()
        Me._FrameP_1.SuspendLayout()
        Me.FrameSeparateur.SuspendLayout()
        Me._FrameP_0.SuspendLayout()
        Me.FrameTemp.SuspendLayout()
        Me.FrameGasometr.SuspendLayout()
        CType(Me.ImageTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_OptionPanelType_1
        '
        Me._OptionPanelType_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionPanelType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionPanelType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionPanelType_1.Location = New System.Drawing.Point(8, 17)
        Me._OptionPanelType_1.Name = "_OptionPanelType_1"
        Me._OptionPanelType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionPanelType_1.Size = New System.Drawing.Size(229, 21)
        Me._OptionPanelType_1.TabIndex = 92
        Me._OptionPanelType_1.TabStop = True
        Me._OptionPanelType_1.Text = "From acquisition board but no card working"
        Me.ToolTip1.SetToolTip(Me._OptionPanelType_1, "reading valves state")
        Me._OptionPanelType_1.UseVisualStyleBackColor = False
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._LineP_5, Me._LineP_4, Me._ShapeConfining_P_0, Me._ShapeConfining_P_1, Me._ShapeConfining_P_2})
        Me.ShapeContainer2.Size = New System.Drawing.Size(229, 164)
        Me.ShapeContainer2.TabIndex = 90
        Me.ShapeContainer2.TabStop = False
        '
        '_LineP_5
        '
        Me._LineP_5.BorderColor = System.Drawing.SystemColors.WindowText
        Me._LineP_5.BorderWidth = 3
        Me._LineP_5.Name = "_LineP_5"
        Me._LineP_5.X1 = 168
        Me._LineP_5.X2 = 168
        Me._LineP_5.Y1 = 63
        Me._LineP_5.Y2 = 75
        '
        '_LineP_4
        '
        Me._LineP_4.BorderColor = System.Drawing.SystemColors.WindowText
        Me._LineP_4.BorderWidth = 3
        Me._LineP_4.Name = "_LineP_4"
        Me._LineP_4.X1 = 72
        Me._LineP_4.X2 = 72
        Me._LineP_4.Y1 = 63
        Me._LineP_4.Y2 = 91
        '
        '_ShapeConfining_P_0
        '
        Me._ShapeConfining_P_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._ShapeConfining_P_0.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me._ShapeConfining_P_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._ShapeConfining_P_0.FillColor = System.Drawing.Color.Black
        Me._ShapeConfining_P_0.FillStyle = CType(5, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me._ShapeConfining_P_0.Location = New System.Drawing.Point(54, 105)
        Me._ShapeConfining_P_0.Name = "_ShapeConfining_P_0"
        Me._ShapeConfining_P_0.Size = New System.Drawing.Size(81, 21)
        '
        '_ShapeConfining_P_1
        '
        Me._ShapeConfining_P_1.BackColor = System.Drawing.SystemColors.ScrollBar
        Me._ShapeConfining_P_1.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me._ShapeConfining_P_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._ShapeConfining_P_1.BorderWidth = 3
        Me._ShapeConfining_P_1.FillColor = System.Drawing.Color.Black
        Me._ShapeConfining_P_1.Location = New System.Drawing.Point(36, 91)
        Me._ShapeConfining_P_1.Name = "_ShapeConfining_P_1"
        Me._ShapeConfining_P_1.Size = New System.Drawing.Size(121, 53)
        '
        '_ShapeConfining_P_2
        '
        Me._ShapeConfining_P_2.BackColor = System.Drawing.SystemColors.Window
        Me._ShapeConfining_P_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._ShapeConfining_P_2.BorderWidth = 3
        Me._ShapeConfining_P_2.FillColor = System.Drawing.Color.Black
        Me._ShapeConfining_P_2.Location = New System.Drawing.Point(124, 75)
        Me._ShapeConfining_P_2.Name = "_ShapeConfining_P_2"
        Me._ShapeConfining_P_2.Size = New System.Drawing.Size(69, 81)
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._LineP_2, Me._LineP_3, Me._LineGasometr_1, Me._LineGasometr_0, Me.ShapeGasometr, Me.ShapeBP, Me.ShapeCO2, Me._ShapeIscoPump2_1, Me._ShapeIscoPump0_1, Me._ShapeIscoPump1_1, Me._ShapeIscoPump2_0, Me._ShapeIscoPump0_0, Me._ShapeIscoPump1_0, Me._LineP_0, Me.ShapeSample, Me._LineP_1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(831, 535)
        Me.ShapeContainer1.TabIndex = 103
        Me.ShapeContainer1.TabStop = False
        '
        '_LineP_2
        '
        Me._LineP_2.BorderColor = System.Drawing.SystemColors.WindowText
        Me._LineP_2.BorderWidth = 3
        Me._LineP_2.Name = "_LineP_2"
        Me._LineP_2.X1 = 372
        Me._LineP_2.X2 = 384
        Me._LineP_2.Y1 = 244
        Me._LineP_2.Y2 = 244
        '
        '_LineP_3
        '
        Me._LineP_3.BorderColor = System.Drawing.SystemColors.WindowText
        Me._LineP_3.BorderWidth = 3
        Me._LineP_3.Name = "_LineP_3"
        Me._LineP_3.X1 = 530
        Me._LineP_3.X2 = 530
        Me._LineP_3.Y1 = 212
        Me._LineP_3.Y2 = 228
        '
        '_LineGasometr_1
        '
        Me._LineGasometr_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._LineGasometr_1.BorderWidth = 2
        Me._LineGasometr_1.Name = "_LineGasometr_1"
        Me._LineGasometr_1.X1 = 681
        Me._LineGasometr_1.X2 = 712
        Me._LineGasometr_1.Y1 = 78
        Me._LineGasometr_1.Y2 = 51
        '
        '_LineGasometr_0
        '
        Me._LineGasometr_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._LineGasometr_0.BorderWidth = 2
        Me._LineGasometr_0.Name = "_LineGasometr_0"
        Me._LineGasometr_0.X1 = 681
        Me._LineGasometr_0.X2 = 712
        Me._LineGasometr_0.Y1 = 51
        Me._LineGasometr_0.Y2 = 78
        '
        'ShapeGasometr
        '
        Me.ShapeGasometr.BackColor = System.Drawing.SystemColors.Window
        Me.ShapeGasometr.BorderColor = System.Drawing.SystemColors.WindowText
        Me.ShapeGasometr.BorderWidth = 2
        Me.ShapeGasometr.FillColor = System.Drawing.Color.Black
        Me.ShapeGasometr.Location = New System.Drawing.Point(670, 38)
        Me.ShapeGasometr.Name = "ShapeGasometr"
        Me.ShapeGasometr.Size = New System.Drawing.Size(53, 53)
        '
        'ShapeBP
        '
        Me.ShapeBP.BackColor = System.Drawing.SystemColors.Window
        Me.ShapeBP.BorderColor = System.Drawing.SystemColors.WindowText
        Me.ShapeBP.FillColor = System.Drawing.Color.Black
        Me.ShapeBP.Location = New System.Drawing.Point(516, 228)
        Me.ShapeBP.Name = "ShapeBP"
        Me.ShapeBP.Size = New System.Drawing.Size(29, 33)
        '
        'ShapeCO2
        '
        Me.ShapeCO2.BackColor = System.Drawing.SystemColors.Window
        Me.ShapeCO2.BorderColor = System.Drawing.SystemColors.WindowText
        Me.ShapeCO2.FillColor = System.Drawing.SystemColors.ScrollBar
        Me.ShapeCO2.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.ShapeCO2.Location = New System.Drawing.Point(4, 68)
        Me.ShapeCO2.Name = "ShapeCO2"
        Me.ShapeCO2.Size = New System.Drawing.Size(36, 45)
        '
        '_ShapeIscoPump2_1
        '
        Me._ShapeIscoPump2_1.BackColor = System.Drawing.SystemColors.Window
        Me._ShapeIscoPump2_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._ShapeIscoPump2_1.FillColor = System.Drawing.Color.Black
        Me._ShapeIscoPump2_1.Location = New System.Drawing.Point(120, 336)
        Me._ShapeIscoPump2_1.Name = "_ShapeIscoPump2_1"
        Me._ShapeIscoPump2_1.Size = New System.Drawing.Size(17, 85)
        '
        '_ShapeIscoPump0_1
        '
        Me._ShapeIscoPump0_1.BackColor = System.Drawing.SystemColors.Window
        Me._ShapeIscoPump0_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._ShapeIscoPump0_1.FillColor = System.Drawing.Color.Black
        Me._ShapeIscoPump0_1.Location = New System.Drawing.Point(88, 336)
        Me._ShapeIscoPump0_1.Name = "_ShapeIscoPump0_1"
        Me._ShapeIscoPump0_1.Size = New System.Drawing.Size(17, 85)
        '
        '_ShapeIscoPump1_1
        '
        Me._ShapeIscoPump1_1.BackColor = System.Drawing.SystemColors.Window
        Me._ShapeIscoPump1_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._ShapeIscoPump1_1.FillColor = System.Drawing.Color.Black
        Me._ShapeIscoPump1_1.Location = New System.Drawing.Point(104, 348)
        Me._ShapeIscoPump1_1.Name = "_ShapeIscoPump1_1"
        Me._ShapeIscoPump1_1.Size = New System.Drawing.Size(17, 73)
        '
        '_ShapeIscoPump2_0
        '
        Me._ShapeIscoPump2_0.BackColor = System.Drawing.SystemColors.Window
        Me._ShapeIscoPump2_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._ShapeIscoPump2_0.FillColor = System.Drawing.Color.Black
        Me._ShapeIscoPump2_0.Location = New System.Drawing.Point(116, 76)
        Me._ShapeIscoPump2_0.Name = "_ShapeIscoPump2_0"
        Me._ShapeIscoPump2_0.Size = New System.Drawing.Size(17, 85)
        '
        '_ShapeIscoPump0_0
        '
        Me._ShapeIscoPump0_0.BackColor = System.Drawing.SystemColors.Window
        Me._ShapeIscoPump0_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._ShapeIscoPump0_0.FillColor = System.Drawing.Color.Black
        Me._ShapeIscoPump0_0.Location = New System.Drawing.Point(84, 76)
        Me._ShapeIscoPump0_0.Name = "_ShapeIscoPump0_0"
        Me._ShapeIscoPump0_0.Size = New System.Drawing.Size(17, 85)
        '
        '_ShapeIscoPump1_0
        '
        Me._ShapeIscoPump1_0.BackColor = System.Drawing.SystemColors.Window
        Me._ShapeIscoPump1_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._ShapeIscoPump1_0.FillColor = System.Drawing.Color.Black
        Me._ShapeIscoPump1_0.Location = New System.Drawing.Point(100, 88)
        Me._ShapeIscoPump1_0.Name = "_ShapeIscoPump1_0"
        Me._ShapeIscoPump1_0.Size = New System.Drawing.Size(17, 73)
        '
        '_LineP_0
        '
        Me._LineP_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._LineP_0.BorderWidth = 3
        Me._LineP_0.Name = "_LineP_0"
        Me._LineP_0.X1 = 224
        Me._LineP_0.X2 = 212
        Me._LineP_0.Y1 = 244
        Me._LineP_0.Y2 = 244
        '
        'ShapeSample
        '
        Me.ShapeSample.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ShapeSample.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.ShapeSample.BorderColor = System.Drawing.SystemColors.WindowText
        Me.ShapeSample.FillColor = System.Drawing.Color.Black
        Me.ShapeSample.FillStyle = CType(5, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.ShapeSample.Location = New System.Drawing.Point(244, 216)
        Me.ShapeSample.Name = "ShapeSample"
        Me.ShapeSample.Size = New System.Drawing.Size(109, 56)
        '
        '_LineP_1
        '
        Me._LineP_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._LineP_1.BorderWidth = 3
        Me._LineP_1.Name = "_LineP_1"
        Me._LineP_1.X1 = 360
        Me._LineP_1.X2 = 236
        Me._LineP_1.Y1 = 184
        Me._LineP_1.Y2 = 184
        '
        '_FrameP_2
        '
        Me._FrameP_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameP_2.Controls.Add(Me._txtP_2)
        Me._FrameP_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameP_2.Location = New System.Drawing.Point(384, 220)
        Me._FrameP_2.Name = "_FrameP_2"
        Me._FrameP_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameP_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameP_2.Size = New System.Drawing.Size(85, 49)
        Me._FrameP_2.TabIndex = 96
        Me._FrameP_2.TabStop = False
        Me._FrameP_2.Text = "P B"
        '
        '_txtP_2
        '
        Me._txtP_2.AcceptsReturn = True
        Me._txtP_2.BackColor = System.Drawing.Color.Black
        Me._txtP_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtP_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtP_2.ForeColor = System.Drawing.Color.Red
        Me._txtP_2.Location = New System.Drawing.Point(4, 12)
        Me._txtP_2.MaxLength = 0
        Me._txtP_2.Name = "_txtP_2"
        Me._txtP_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtP_2.Size = New System.Drawing.Size(77, 20)
        Me._txtP_2.TabIndex = 97
        Me._txtP_2.Text = "0.000"
        Me._txtP_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_FrameP_3
        '
        Me._FrameP_3.BackColor = System.Drawing.SystemColors.Control
        Me._FrameP_3.Controls.Add(Me._txtP_3)
        Me._FrameP_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameP_3.Location = New System.Drawing.Point(488, 164)
        Me._FrameP_3.Name = "_FrameP_3"
        Me._FrameP_3.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameP_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameP_3.Size = New System.Drawing.Size(85, 49)
        Me._FrameP_3.TabIndex = 94
        Me._FrameP_3.TabStop = False
        Me._FrameP_3.Text = "BP"
        '
        '_txtP_3
        '
        Me._txtP_3.AcceptsReturn = True
        Me._txtP_3.BackColor = System.Drawing.Color.Black
        Me._txtP_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtP_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtP_3.ForeColor = System.Drawing.Color.Red
        Me._txtP_3.Location = New System.Drawing.Point(4, 12)
        Me._txtP_3.MaxLength = 0
        Me._txtP_3.Name = "_txtP_3"
        Me._txtP_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtP_3.Size = New System.Drawing.Size(77, 20)
        Me._txtP_3.TabIndex = 95
        Me._txtP_3.Text = "0.000"
        Me._txtP_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FramePanelType
        '
        Me.FramePanelType.BackColor = System.Drawing.SystemColors.Control
        Me.FramePanelType.Controls.Add(Me._OptionPanelType_0)
        Me.FramePanelType.Controls.Add(Me._OptionPanelType_1)
        Me.FramePanelType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePanelType.Location = New System.Drawing.Point(8, 480)
        Me.FramePanelType.Name = "FramePanelType"
        Me.FramePanelType.Padding = New System.Windows.Forms.Padding(0)
        Me.FramePanelType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePanelType.Size = New System.Drawing.Size(329, 49)
        Me.FramePanelType.TabIndex = 91
        Me.FramePanelType.TabStop = False
        Me.FramePanelType.Text = "Valves control type"
        '
        '_OptionPanelType_0
        '
        Me._OptionPanelType_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionPanelType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionPanelType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionPanelType_0.Location = New System.Drawing.Point(256, 17)
        Me._OptionPanelType_0.Name = "_OptionPanelType_0"
        Me._OptionPanelType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionPanelType_0.Size = New System.Drawing.Size(61, 21)
        Me._OptionPanelType_0.TabIndex = 93
        Me._OptionPanelType_0.TabStop = True
        Me._OptionPanelType_0.Text = "manual"
        Me._OptionPanelType_0.UseVisualStyleBackColor = False
        '
        'FrameConfining_P
        '
        Me.FrameConfining_P.BackColor = System.Drawing.SystemColors.Control
        Me.FrameConfining_P.Controls.Add(Me._FrameP_5)
        Me.FrameConfining_P.Controls.Add(Me._FrameP_4)
        Me.FrameConfining_P.Controls.Add(Me._TubingConfining_P_0)
        Me.FrameConfining_P.Controls.Add(Me._TubingConfining_P_1)
        Me.FrameConfining_P.Controls.Add(Me._LabelConfining_P_0)
        Me.FrameConfining_P.Controls.Add(Me._LabelConfining_P_1)
        Me.FrameConfining_P.Controls.Add(Me.ShapeContainer2)
        Me.FrameConfining_P.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameConfining_P.Location = New System.Drawing.Point(600, 356)
        Me.FrameConfining_P.Name = "FrameConfining_P"
        Me.FrameConfining_P.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameConfining_P.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConfining_P.Size = New System.Drawing.Size(229, 177)
        Me.FrameConfining_P.TabIndex = 80
        Me.FrameConfining_P.TabStop = False
        Me.FrameConfining_P.Text = "Confining Pressures"
        '
        '_FrameP_5
        '
        Me._FrameP_5.BackColor = System.Drawing.SystemColors.Control
        Me._FrameP_5.Controls.Add(Me._txtP_5)
        Me._FrameP_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameP_5.Location = New System.Drawing.Point(128, 28)
        Me._FrameP_5.Name = "_FrameP_5"
        Me._FrameP_5.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameP_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameP_5.Size = New System.Drawing.Size(85, 49)
        Me._FrameP_5.TabIndex = 85
        Me._FrameP_5.TabStop = False
        '
        '_txtP_5
        '
        Me._txtP_5.AcceptsReturn = True
        Me._txtP_5.BackColor = System.Drawing.Color.Black
        Me._txtP_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtP_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtP_5.ForeColor = System.Drawing.Color.Red
        Me._txtP_5.Location = New System.Drawing.Point(4, 12)
        Me._txtP_5.MaxLength = 0
        Me._txtP_5.Name = "_txtP_5"
        Me._txtP_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtP_5.Size = New System.Drawing.Size(77, 20)
        Me._txtP_5.TabIndex = 86
        Me._txtP_5.Text = "0.000"
        Me._txtP_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_FrameP_4
        '
        Me._FrameP_4.BackColor = System.Drawing.SystemColors.Control
        Me._FrameP_4.Controls.Add(Me._txtP_4)
        Me._FrameP_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameP_4.Location = New System.Drawing.Point(28, 28)
        Me._FrameP_4.Name = "_FrameP_4"
        Me._FrameP_4.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameP_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameP_4.Size = New System.Drawing.Size(85, 49)
        Me._FrameP_4.TabIndex = 83
        Me._FrameP_4.TabStop = False
        '
        '_txtP_4
        '
        Me._txtP_4.AcceptsReturn = True
        Me._txtP_4.BackColor = System.Drawing.Color.Black
        Me._txtP_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtP_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtP_4.ForeColor = System.Drawing.Color.Red
        Me._txtP_4.Location = New System.Drawing.Point(4, 12)
        Me._txtP_4.MaxLength = 0
        Me._txtP_4.Name = "_txtP_4"
        Me._txtP_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtP_4.Size = New System.Drawing.Size(77, 20)
        Me._txtP_4.TabIndex = 84
        Me._txtP_4.Text = "0.000"
        Me._txtP_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_TubingConfining_P_0
        '
        Me._TubingConfining_P_0.BackColor = System.Drawing.SystemColors.Control
        Me._TubingConfining_P_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._TubingConfining_P_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._TubingConfining_P_0.FluidsNb = 0.0!
        Me._TubingConfining_P_0.Location = New System.Drawing.Point(24, 128)
        Me._TubingConfining_P_0.Name = "_TubingConfining_P_0"
        Me._TubingConfining_P_0.nbFluids_1 = 0
        Me._TubingConfining_P_0.nbFluids_2 = 0
        Me._TubingConfining_P_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._TubingConfining_P_0.RectangleShapeSize = New System.Drawing.Point(160, 43)
        Me._TubingConfining_P_0.Size = New System.Drawing.Size(29, 5)
        Me._TubingConfining_P_0.TabIndex = 81
        Me._TubingConfining_P_0.TireLength = 10.0R
        Me._TubingConfining_P_0.TubingHeight = 0.0R
        Me._TubingConfining_P_0.TubingWidth = 0.0R
        '
        '_TubingConfining_P_1
        '
        Me._TubingConfining_P_1.BackColor = System.Drawing.SystemColors.Control
        Me._TubingConfining_P_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._TubingConfining_P_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._TubingConfining_P_1.FluidsNb = 0.0!
        Me._TubingConfining_P_1.Location = New System.Drawing.Point(156, 128)
        Me._TubingConfining_P_1.Name = "_TubingConfining_P_1"
        Me._TubingConfining_P_1.nbFluids_1 = 0
        Me._TubingConfining_P_1.nbFluids_2 = 0
        Me._TubingConfining_P_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._TubingConfining_P_1.RectangleShapeSize = New System.Drawing.Point(160, 43)
        Me._TubingConfining_P_1.Size = New System.Drawing.Size(61, 5)
        Me._TubingConfining_P_1.TabIndex = 82
        Me._TubingConfining_P_1.TireLength = 10.0R
        Me._TubingConfining_P_1.TubingHeight = 0.0R
        Me._TubingConfining_P_1.TubingWidth = 0.0R
        '
        '_LabelConfining_P_0
        '
        Me._LabelConfining_P_0.BackColor = System.Drawing.Color.Transparent
        Me._LabelConfining_P_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelConfining_P_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelConfining_P_0.Location = New System.Drawing.Point(0, 100)
        Me._LabelConfining_P_0.Name = "_LabelConfining_P_0"
        Me._LabelConfining_P_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelConfining_P_0.Size = New System.Drawing.Size(29, 21)
        Me._LabelConfining_P_0.TabIndex = 89
        Me._LabelConfining_P_0.Text = "A"
        Me._LabelConfining_P_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelConfining_P_1
        '
        Me._LabelConfining_P_1.BackColor = System.Drawing.Color.Transparent
        Me._LabelConfining_P_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelConfining_P_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelConfining_P_1.Location = New System.Drawing.Point(204, 100)
        Me._LabelConfining_P_1.Name = "_LabelConfining_P_1"
        Me._LabelConfining_P_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelConfining_P_1.Size = New System.Drawing.Size(29, 21)
        Me._LabelConfining_P_1.TabIndex = 88
        Me._LabelConfining_P_1.Text = "B"
        Me._LabelConfining_P_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TimerATAP
        '
        Me.TimerATAP.Interval = 1
        '
        '_FrameP_1
        '
        Me._FrameP_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameP_1.Controls.Add(Me._txtP_1)
        Me._FrameP_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameP_1.Location = New System.Drawing.Point(252, 160)
        Me._FrameP_1.Name = "_FrameP_1"
        Me._FrameP_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameP_1.Size = New System.Drawing.Size(85, 49)
        Me._FrameP_1.TabIndex = 56
        Me._FrameP_1.TabStop = False
        Me._FrameP_1.Text = "DP"
        '
        '_txtP_1
        '
        Me._txtP_1.AcceptsReturn = True
        Me._txtP_1.BackColor = System.Drawing.Color.Black
        Me._txtP_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtP_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtP_1.ForeColor = System.Drawing.Color.Red
        Me._txtP_1.Location = New System.Drawing.Point(4, 12)
        Me._txtP_1.MaxLength = 0
        Me._txtP_1.Name = "_txtP_1"
        Me._txtP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtP_1.Size = New System.Drawing.Size(77, 20)
        Me._txtP_1.TabIndex = 57
        Me._txtP_1.Text = "0.000"
        Me._txtP_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FrameSeparateur
        '
        Me.FrameSeparateur.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSeparateur.Controls.Add(Me.txtSeparateur)
        Me.FrameSeparateur.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSeparateur.Location = New System.Drawing.Point(600, 216)
        Me.FrameSeparateur.Name = "FrameSeparateur"
        Me.FrameSeparateur.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSeparateur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSeparateur.Size = New System.Drawing.Size(85, 49)
        Me.FrameSeparateur.TabIndex = 54
        Me.FrameSeparateur.TabStop = False
        Me.FrameSeparateur.Text = "Separator"
        '
        'txtSeparateur
        '
        Me.txtSeparateur.AcceptsReturn = True
        Me.txtSeparateur.BackColor = System.Drawing.Color.Black
        Me.txtSeparateur.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSeparateur.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeparateur.ForeColor = System.Drawing.Color.Red
        Me.txtSeparateur.Location = New System.Drawing.Point(4, 12)
        Me.txtSeparateur.MaxLength = 0
        Me.txtSeparateur.Name = "txtSeparateur"
        Me.txtSeparateur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSeparateur.Size = New System.Drawing.Size(77, 20)
        Me.txtSeparateur.TabIndex = 55
        Me.txtSeparateur.Text = "0.000"
        Me.txtSeparateur.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_FrameP_0
        '
        Me._FrameP_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameP_0.Controls.Add(Me._txtP_0)
        Me._FrameP_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameP_0.Location = New System.Drawing.Point(128, 220)
        Me._FrameP_0.Name = "_FrameP_0"
        Me._FrameP_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameP_0.Size = New System.Drawing.Size(85, 49)
        Me._FrameP_0.TabIndex = 52
        Me._FrameP_0.TabStop = False
        Me._FrameP_0.Text = "P A"
        '
        '_txtP_0
        '
        Me._txtP_0.AcceptsReturn = True
        Me._txtP_0.BackColor = System.Drawing.Color.Black
        Me._txtP_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtP_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtP_0.ForeColor = System.Drawing.Color.Red
        Me._txtP_0.Location = New System.Drawing.Point(4, 12)
        Me._txtP_0.MaxLength = 0
        Me._txtP_0.Name = "_txtP_0"
        Me._txtP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtP_0.Size = New System.Drawing.Size(77, 20)
        Me._txtP_0.TabIndex = 53
        Me._txtP_0.Text = "0.000"
        Me._txtP_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FrameTemp
        '
        Me.FrameTemp.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTemp.Controls.Add(Me.txtTemp)
        Me.FrameTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTemp.Location = New System.Drawing.Point(536, 12)
        Me.FrameTemp.Name = "FrameTemp"
        Me.FrameTemp.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameTemp.Size = New System.Drawing.Size(85, 49)
        Me.FrameTemp.TabIndex = 58
        Me.FrameTemp.TabStop = False
        Me.FrameTemp.Text = "Temperature"
        '
        'txtTemp
        '
        Me.txtTemp.AcceptsReturn = True
        Me.txtTemp.BackColor = System.Drawing.Color.Black
        Me.txtTemp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTemp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTemp.ForeColor = System.Drawing.Color.Red
        Me.txtTemp.Location = New System.Drawing.Point(4, 12)
        Me.txtTemp.MaxLength = 0
        Me.txtTemp.Name = "txtTemp"
        Me.txtTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTemp.Size = New System.Drawing.Size(77, 20)
        Me.txtTemp.TabIndex = 59
        Me.txtTemp.Text = "0.000"
        Me.txtTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FrameGasometr
        '
        Me.FrameGasometr.BackColor = System.Drawing.SystemColors.Control
        Me.FrameGasometr.Controls.Add(Me.txtGasometr)
        Me.FrameGasometr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameGasometr.Location = New System.Drawing.Point(656, 104)
        Me.FrameGasometr.Name = "FrameGasometr"
        Me.FrameGasometr.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameGasometr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameGasometr.Size = New System.Drawing.Size(85, 49)
        Me.FrameGasometr.TabIndex = 77
        Me.FrameGasometr.TabStop = False
        '
        'txtGasometr
        '
        Me.txtGasometr.AcceptsReturn = True
        Me.txtGasometr.BackColor = System.Drawing.Color.Black
        Me.txtGasometr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGasometr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGasometr.ForeColor = System.Drawing.Color.Red
        Me.txtGasometr.Location = New System.Drawing.Point(4, 12)
        Me.txtGasometr.MaxLength = 0
        Me.txtGasometr.Name = "txtGasometr"
        Me.txtGasometr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGasometr.Size = New System.Drawing.Size(77, 20)
        Me.txtGasometr.TabIndex = 78
        Me.txtGasometr.Text = "0.000"
        Me.txtGasometr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_Label_P_2
        '
        Me._Label_P_2.BackColor = System.Drawing.Color.Transparent
        Me._Label_P_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label_P_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_P_2.Location = New System.Drawing.Point(412, 196)
        Me._Label_P_2.Name = "_Label_P_2"
        Me._Label_P_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_P_2.Size = New System.Drawing.Size(29, 21)
        Me._Label_P_2.TabIndex = 101
        Me._Label_P_2.Text = "B"
        Me._Label_P_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label_P_0
        '
        Me._Label_P_0.BackColor = System.Drawing.Color.Transparent
        Me._Label_P_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label_P_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_P_0.Location = New System.Drawing.Point(160, 196)
        Me._Label_P_0.Name = "_Label_P_0"
        Me._Label_P_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_P_0.Size = New System.Drawing.Size(29, 17)
        Me._Label_P_0.TabIndex = 100
        Me._Label_P_0.Text = "A"
        Me._Label_P_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelBP
        '
        Me.LabelBP.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.LabelBP.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelBP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelBP.Location = New System.Drawing.Point(518, 234)
        Me.LabelBP.Name = "LabelBP"
        Me.LabelBP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelBP.Size = New System.Drawing.Size(25, 21)
        Me.LabelBP.TabIndex = 99
        Me.LabelBP.Text = "BP"
        Me.LabelBP.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelCO2_1
        '
        Me._LabelCO2_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelCO2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelCO2_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LabelCO2_1.Location = New System.Drawing.Point(6, 128)
        Me._LabelCO2_1.Name = "_LabelCO2_1"
        Me._LabelCO2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelCO2_1.Size = New System.Drawing.Size(32, 17)
        Me._LabelCO2_1.TabIndex = 98
        Me._LabelCO2_1.Text = "CO2"
        Me._LabelCO2_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblGasometr_0
        '
        Me._lblGasometr_0.BackColor = System.Drawing.SystemColors.ScrollBar
        Me._lblGasometr_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblGasometr_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGasometr_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblGasometr_0.Location = New System.Drawing.Point(664, 84)
        Me._lblGasometr_0.Name = "_lblGasometr_0"
        Me._lblGasometr_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGasometr_0.Size = New System.Drawing.Size(65, 17)
        Me._lblGasometr_0.TabIndex = 87
        Me._lblGasometr_0.Text = "gasometer"
        Me._lblGasometr_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelCO2_0
        '
        Me._LabelCO2_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelCO2_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LabelCO2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelCO2_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LabelCO2_0.Location = New System.Drawing.Point(4, 92)
        Me._LabelCO2_0.Name = "_LabelCO2_0"
        Me._LabelCO2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelCO2_0.Size = New System.Drawing.Size(36, 85)
        Me._LabelCO2_0.TabIndex = 70
        Me._LabelCO2_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelIscoPump_1
        '
        Me._LabelIscoPump_1.BackColor = System.Drawing.Color.Transparent
        Me._LabelIscoPump_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LabelIscoPump_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIscoPump_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LabelIscoPump_1.Location = New System.Drawing.Point(88, 420)
        Me._LabelIscoPump_1.Name = "_LabelIscoPump_1"
        Me._LabelIscoPump_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIscoPump_1.Size = New System.Drawing.Size(49, 17)
        Me._LabelIscoPump_1.TabIndex = 69
        Me._LabelIscoPump_1.Text = "ISCO"
        Me._LabelIscoPump_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelIscoPump_0
        '
        Me._LabelIscoPump_0.BackColor = System.Drawing.Color.Transparent
        Me._LabelIscoPump_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LabelIscoPump_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIscoPump_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LabelIscoPump_0.Location = New System.Drawing.Point(84, 160)
        Me._LabelIscoPump_0.Name = "_LabelIscoPump_0"
        Me._LabelIscoPump_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIscoPump_0.Size = New System.Drawing.Size(49, 17)
        Me._LabelIscoPump_0.TabIndex = 68
        Me._LabelIscoPump_0.Text = "ISCO"
        Me._LabelIscoPump_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_Out_A_1
        '
        Me._lbl_Out_A_1.AutoSize = True
        Me._lbl_Out_A_1.BackColor = System.Drawing.Color.Transparent
        Me._lbl_Out_A_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_Out_A_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_Out_A_1.Location = New System.Drawing.Point(388, 112)
        Me._lbl_Out_A_1.Name = "_lbl_Out_A_1"
        Me._lbl_Out_A_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_Out_A_1.Size = New System.Drawing.Size(41, 13)
        Me._lbl_Out_A_1.TabIndex = 67
        Me._lbl_Out_A_1.Text = "out A 2"
        Me._lbl_Out_A_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_Out_B_1
        '
        Me._lbl_Out_B_1.AutoSize = True
        Me._lbl_Out_B_1.BackColor = System.Drawing.Color.Transparent
        Me._lbl_Out_B_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_Out_B_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_Out_B_1.Location = New System.Drawing.Point(388, 64)
        Me._lbl_Out_B_1.Name = "_lbl_Out_B_1"
        Me._lbl_Out_B_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_Out_B_1.Size = New System.Drawing.Size(41, 13)
        Me._lbl_Out_B_1.TabIndex = 66
        Me._lbl_Out_B_1.Text = "out B 2"
        Me._lbl_Out_B_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_In_B_1
        '
        Me._lbl_In_B_1.AutoSize = True
        Me._lbl_In_B_1.BackColor = System.Drawing.Color.Transparent
        Me._lbl_In_B_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_In_B_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_In_B_1.Location = New System.Drawing.Point(187, 64)
        Me._lbl_In_B_1.Name = "_lbl_In_B_1"
        Me._lbl_In_B_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_In_B_1.Size = New System.Drawing.Size(34, 13)
        Me._lbl_In_B_1.TabIndex = 65
        Me._lbl_In_B_1.Text = "in B 2"
        Me._lbl_In_B_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_In_A_1
        '
        Me._lbl_In_A_1.AutoSize = True
        Me._lbl_In_A_1.BackColor = System.Drawing.Color.Transparent
        Me._lbl_In_A_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_In_A_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_In_A_1.Location = New System.Drawing.Point(187, 112)
        Me._lbl_In_A_1.Name = "_lbl_In_A_1"
        Me._lbl_In_A_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_In_A_1.Size = New System.Drawing.Size(34, 13)
        Me._lbl_In_A_1.TabIndex = 64
        Me._lbl_In_A_1.Text = "in A 2"
        Me._lbl_In_A_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_Out_A_0
        '
        Me._lbl_Out_A_0.AutoSize = True
        Me._lbl_Out_A_0.BackColor = System.Drawing.Color.Transparent
        Me._lbl_Out_A_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_Out_A_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_Out_A_0.Location = New System.Drawing.Point(389, 316)
        Me._lbl_Out_A_0.Name = "_lbl_Out_A_0"
        Me._lbl_Out_A_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_Out_A_0.Size = New System.Drawing.Size(41, 13)
        Me._lbl_Out_A_0.TabIndex = 63
        Me._lbl_Out_A_0.Text = "out A 1"
        Me._lbl_Out_A_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_Out_B_0
        '
        Me._lbl_Out_B_0.AutoSize = True
        Me._lbl_Out_B_0.BackColor = System.Drawing.Color.Transparent
        Me._lbl_Out_B_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_Out_B_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_Out_B_0.Location = New System.Drawing.Point(389, 360)
        Me._lbl_Out_B_0.Name = "_lbl_Out_B_0"
        Me._lbl_Out_B_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_Out_B_0.Size = New System.Drawing.Size(41, 13)
        Me._lbl_Out_B_0.TabIndex = 62
        Me._lbl_Out_B_0.Text = "out B 1"
        Me._lbl_Out_B_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_In_B_0
        '
        Me._lbl_In_B_0.AutoSize = True
        Me._lbl_In_B_0.BackColor = System.Drawing.Color.Transparent
        Me._lbl_In_B_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_In_B_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_In_B_0.Location = New System.Drawing.Point(188, 360)
        Me._lbl_In_B_0.Name = "_lbl_In_B_0"
        Me._lbl_In_B_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_In_B_0.Size = New System.Drawing.Size(34, 13)
        Me._lbl_In_B_0.TabIndex = 61
        Me._lbl_In_B_0.Text = "in B 1"
        Me._lbl_In_B_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_In_A_0
        '
        Me._lbl_In_A_0.AutoSize = True
        Me._lbl_In_A_0.BackColor = System.Drawing.Color.Transparent
        Me._lbl_In_A_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_In_A_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_In_A_0.Location = New System.Drawing.Point(188, 316)
        Me._lbl_In_A_0.Name = "_lbl_In_A_0"
        Me._lbl_In_A_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_In_A_0.Size = New System.Drawing.Size(34, 13)
        Me._lbl_In_A_0.TabIndex = 60
        Me._lbl_In_A_0.Text = "in A 1"
        Me._lbl_In_A_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ImageTemp
        '
        Me.ImageTemp.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageTemp.Location = New System.Drawing.Point(508, 0)
        Me.ImageTemp.Name = "ImageTemp"
        Me.ImageTemp.Size = New System.Drawing.Size(21, 62)
        Me.ImageTemp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImageTemp.TabIndex = 102
        Me.ImageTemp.TabStop = False
        '
        '_ArrowFluide_2
        '
        Me._ArrowFluide_2.BackColor = System.Drawing.Color.Transparent
        Me._ArrowFluide_2.Color = System.Drawing.Color.Red
        Me._ArrowFluide_2.ForeColor = System.Drawing.Color.Transparent
        Me._ArrowFluide_2.Head0 = True
        Me._ArrowFluide_2.Head1 = True
        Me._ArrowFluide_2.HeadSize = False
        Me._ArrowFluide_2.LineWidth = 3
        Me._ArrowFluide_2.Location = New System.Drawing.Point(244, 220)
        Me._ArrowFluide_2.Name = "_ArrowFluide_2"
        Me._ArrowFluide_2.Size = New System.Drawing.Size(109, 28)
        Me._ArrowFluide_2.TabIndex = 104
        '
        '_ArrowFluide_1
        '
        Me._ArrowFluide_1.BackColor = System.Drawing.Color.Transparent
        Me._ArrowFluide_1.Color = System.Drawing.Color.Blue
        Me._ArrowFluide_1.ForeColor = System.Drawing.Color.Transparent
        Me._ArrowFluide_1.Head0 = True
        Me._ArrowFluide_1.Head1 = True
        Me._ArrowFluide_1.HeadSize = False
        Me._ArrowFluide_1.LineWidth = 3
        Me._ArrowFluide_1.Location = New System.Drawing.Point(244, 244)
        Me._ArrowFluide_1.Name = "_ArrowFluide_1"
        Me._ArrowFluide_1.Size = New System.Drawing.Size(109, 28)
        Me._ArrowFluide_1.TabIndex = 105
        '
        '_Vanne_Out_B_1
        '
        Me._Vanne_Out_B_1.Closed = False
        Me._Vanne_Out_B_1.ContourWidth = 2
        Me._Vanne_Out_B_1.LineWidth = 5
        Me._Vanne_Out_B_1.Location = New System.Drawing.Point(392, 37)
        Me._Vanne_Out_B_1.Name = "_Vanne_Out_B_1"
        Me._Vanne_Out_B_1.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_Out_B_1.TabIndex = 5
        '
        '_Vanne_Out_B_0
        '
        Me._Vanne_Out_B_0.Closed = False
        Me._Vanne_Out_B_0.ContourWidth = 2
        Me._Vanne_Out_B_0.LineWidth = 5
        Me._Vanne_Out_B_0.Location = New System.Drawing.Point(392, 377)
        Me._Vanne_Out_B_0.Name = "_Vanne_Out_B_0"
        Me._Vanne_Out_B_0.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_Out_B_0.TabIndex = 4
        '
        '_Vanne_In_B_0
        '
        Me._Vanne_In_B_0.Closed = False
        Me._Vanne_In_B_0.ContourWidth = 2
        Me._Vanne_In_B_0.LineWidth = 5
        Me._Vanne_In_B_0.Location = New System.Drawing.Point(188, 377)
        Me._Vanne_In_B_0.Name = "_Vanne_In_B_0"
        Me._Vanne_In_B_0.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_In_B_0.TabIndex = 2
        '
        '_Vanne_In_B_1
        '
        Me._Vanne_In_B_1.Closed = False
        Me._Vanne_In_B_1.ContourWidth = 2
        Me._Vanne_In_B_1.LineWidth = 5
        Me._Vanne_In_B_1.Location = New System.Drawing.Point(188, 37)
        Me._Vanne_In_B_1.Name = "_Vanne_In_B_1"
        Me._Vanne_In_B_1.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_In_B_1.TabIndex = 3
        '
        '_Vanne_In_A_0
        '
        Me._Vanne_In_A_0.Closed = False
        Me._Vanne_In_A_0.ContourWidth = 2
        Me._Vanne_In_A_0.LineWidth = 5
        Me._Vanne_In_A_0.Location = New System.Drawing.Point(188, 289)
        Me._Vanne_In_A_0.Name = "_Vanne_In_A_0"
        Me._Vanne_In_A_0.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_In_A_0.TabIndex = 6
        '
        '_Vanne_Out_A_0
        '
        Me._Vanne_Out_A_0.Closed = False
        Me._Vanne_Out_A_0.ContourWidth = 2
        Me._Vanne_Out_A_0.LineWidth = 5
        Me._Vanne_Out_A_0.Location = New System.Drawing.Point(392, 289)
        Me._Vanne_Out_A_0.Name = "_Vanne_Out_A_0"
        Me._Vanne_Out_A_0.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_Out_A_0.TabIndex = 8
        '
        '_Vanne_In_A_1
        '
        Me._Vanne_In_A_1.Closed = False
        Me._Vanne_In_A_1.ContourWidth = 2
        Me._Vanne_In_A_1.LineWidth = 5
        Me._Vanne_In_A_1.Location = New System.Drawing.Point(188, 126)
        Me._Vanne_In_A_1.Name = "_Vanne_In_A_1"
        Me._Vanne_In_A_1.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_In_A_1.TabIndex = 7
        '
        '_Vanne_Out_A_1
        '
        Me._Vanne_Out_A_1.Closed = False
        Me._Vanne_Out_A_1.ContourWidth = 2
        Me._Vanne_Out_A_1.LineWidth = 5
        Me._Vanne_Out_A_1.Location = New System.Drawing.Point(392, 126)
        Me._Vanne_Out_A_1.Name = "_Vanne_Out_A_1"
        Me._Vanne_Out_A_1.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_Out_A_1.TabIndex = 9
        '
        'Separateur
        '
        Me.Separateur.fluidscolor_1 = System.Drawing.Color.Empty
        Me.Separateur.fluidscolor_2 = System.Drawing.Color.Empty
        Me.Separateur.FracFluid_1 = 0.5R
        Me.Separateur.Location = New System.Drawing.Point(576, 104)
        Me.Separateur.Name = "Separateur"
        Me.Separateur.Size = New System.Drawing.Size(21, 280)
        Me.Separateur.TabIndex = 10
        Me.Separateur.vertical = True
        '
        '_Tub_CO2_Pompe_0
        '
        Me._Tub_CO2_Pompe_0.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_CO2_Pompe_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_CO2_Pompe_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_CO2_Pompe_0.FluidsNb = 2.0!
        Me._Tub_CO2_Pompe_0.Location = New System.Drawing.Point(20, 44)
        Me._Tub_CO2_Pompe_0.Name = "_Tub_CO2_Pompe_0"
        Me._Tub_CO2_Pompe_0.nbFluids_1 = 0
        Me._Tub_CO2_Pompe_0.nbFluids_2 = 1
        Me._Tub_CO2_Pompe_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_CO2_Pompe_0.RectangleShapeSize = New System.Drawing.Point(5, 69)
        Me._Tub_CO2_Pompe_0.Size = New System.Drawing.Size(5, 69)
        Me._Tub_CO2_Pompe_0.TabIndex = 71
        Me._Tub_CO2_Pompe_0.TireLength = 10.0R
        Me._Tub_CO2_Pompe_0.TubingHeight = 0.0R
        Me._Tub_CO2_Pompe_0.TubingWidth = 0.0R
        '
        '_Tubing_4
        '
        Me._Tubing_4.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_4.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_4.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_4.FluidsNb = 0.0!
        Me._Tubing_4.Location = New System.Drawing.Point(212, 300)
        Me._Tubing_4.Name = "_Tubing_4"
        Me._Tubing_4.nbFluids_1 = 0
        Me._Tubing_4.nbFluids_2 = 0
        Me._Tubing_4.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_4.RectangleShapeSize = New System.Drawing.Point(25, 5)
        Me._Tubing_4.Size = New System.Drawing.Size(25, 5)
        Me._Tubing_4.TabIndex = 42
        Me._Tubing_4.TireLength = 10.0R
        Me._Tubing_4.TubingHeight = 0.0R
        Me._Tubing_4.TubingWidth = 0.0R
        '
        '_Tub_CO2_Pompe_3
        '
        Me._Tub_CO2_Pompe_3.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_CO2_Pompe_3.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_CO2_Pompe_3.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_CO2_Pompe_3.FluidsNb = 2.0!
        Me._Tub_CO2_Pompe_3.Location = New System.Drawing.Point(56, 168)
        Me._Tub_CO2_Pompe_3.Name = "_Tub_CO2_Pompe_3"
        Me._Tub_CO2_Pompe_3.nbFluids_1 = 0
        Me._Tub_CO2_Pompe_3.nbFluids_2 = 1
        Me._Tub_CO2_Pompe_3.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_CO2_Pompe_3.RectangleShapeSize = New System.Drawing.Point(29, 5)
        Me._Tub_CO2_Pompe_3.Size = New System.Drawing.Size(29, 5)
        Me._Tub_CO2_Pompe_3.TabIndex = 74
        Me._Tub_CO2_Pompe_3.TireLength = 10.0R
        Me._Tub_CO2_Pompe_3.TubingHeight = 0.0R
        Me._Tub_CO2_Pompe_3.TubingWidth = 0.0R
        '
        '_Tub_Sep_3
        '
        Me._Tub_Sep_3.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_3.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_3.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_3.FluidsNb = 0.0!
        Me._Tub_Sep_3.Location = New System.Drawing.Point(428, 300)
        Me._Tub_Sep_3.Name = "_Tub_Sep_3"
        Me._Tub_Sep_3.nbFluids_1 = 0
        Me._Tub_Sep_3.nbFluids_2 = 0
        Me._Tub_Sep_3.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_3.RectangleShapeSize = New System.Drawing.Point(5, 47)
        Me._Tub_Sep_3.Size = New System.Drawing.Size(5, 47)
        Me._Tub_Sep_3.TabIndex = 30
        Me._Tub_Sep_3.TireLength = 10.0R
        Me._Tub_Sep_3.TubingHeight = 0.0R
        Me._Tub_Sep_3.TubingWidth = 0.0R
        '
        '_Tub_Embout_0
        '
        Me._Tub_Embout_0.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Embout_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Embout_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Embout_0.FluidsNb = 0.0!
        Me._Tub_Embout_0.Location = New System.Drawing.Point(224, 216)
        Me._Tub_Embout_0.Name = "_Tub_Embout_0"
        Me._Tub_Embout_0.nbFluids_1 = 0
        Me._Tub_Embout_0.nbFluids_2 = 0
        Me._Tub_Embout_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Embout_0.RectangleShapeSize = New System.Drawing.Point(21, 57)
        Me._Tub_Embout_0.Size = New System.Drawing.Size(21, 57)
        Me._Tub_Embout_0.TabIndex = 11
        Me._Tub_Embout_0.TireLength = 10.0R
        Me._Tub_Embout_0.TubingHeight = 0.0R
        Me._Tub_Embout_0.TubingWidth = 0.0R
        '
        '_Tub_Pompe_0_4
        '
        Me._Tub_Pompe_0_4.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_0_4.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_0_4.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_0_4.FluidsNb = 1.0!
        Me._Tub_Pompe_0_4.Location = New System.Drawing.Point(108, 324)
        Me._Tub_Pompe_0_4.Name = "_Tub_Pompe_0_4"
        Me._Tub_Pompe_0_4.nbFluids_1 = 1
        Me._Tub_Pompe_0_4.nbFluids_2 = 0
        Me._Tub_Pompe_0_4.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_0_4.RectangleShapeSize = New System.Drawing.Point(5, 25)
        Me._Tub_Pompe_0_4.Size = New System.Drawing.Size(5, 25)
        Me._Tub_Pompe_0_4.TabIndex = 25
        Me._Tub_Pompe_0_4.TireLength = 10.0R
        Me._Tub_Pompe_0_4.TubingHeight = 0.0R
        Me._Tub_Pompe_0_4.TubingWidth = 0.0R
        '
        '_Tub_Sep_7
        '
        Me._Tub_Sep_7.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_7.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_7.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_7.FluidsNb = 0.0!
        Me._Tub_Sep_7.Location = New System.Drawing.Point(416, 48)
        Me._Tub_Sep_7.Name = "_Tub_Sep_7"
        Me._Tub_Sep_7.nbFluids_1 = 0
        Me._Tub_Sep_7.nbFluids_2 = 0
        Me._Tub_Sep_7.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_7.RectangleShapeSize = New System.Drawing.Point(13, 5)
        Me._Tub_Sep_7.Size = New System.Drawing.Size(13, 5)
        Me._Tub_Sep_7.TabIndex = 35
        Me._Tub_Sep_7.TireLength = 10.0R
        Me._Tub_Sep_7.TubingHeight = 0.0R
        Me._Tub_Sep_7.TubingWidth = 0.0R
        '
        '_Tubing_10
        '
        Me._Tubing_10.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_10.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_10.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_10.FluidsNb = 0.0!
        Me._Tubing_10.Location = New System.Drawing.Point(360, 148)
        Me._Tubing_10.Name = "_Tubing_10"
        Me._Tubing_10.nbFluids_1 = 0
        Me._Tubing_10.nbFluids_2 = 0
        Me._Tubing_10.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_10.RectangleShapeSize = New System.Drawing.Point(5, 69)
        Me._Tubing_10.Size = New System.Drawing.Size(5, 69)
        Me._Tubing_10.TabIndex = 48
        Me._Tubing_10.TireLength = 10.0R
        Me._Tubing_10.TubingHeight = 0.0R
        Me._Tubing_10.TubingWidth = 0.0R
        '
        '_Tubing_12
        '
        Me._Tubing_12.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_12.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_12.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_12.FluidsNb = 0.0!
        Me._Tubing_12.Location = New System.Drawing.Point(232, 140)
        Me._Tubing_12.Name = "_Tubing_12"
        Me._Tubing_12.nbFluids_1 = 0
        Me._Tubing_12.nbFluids_2 = 0
        Me._Tubing_12.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_12.RectangleShapeSize = New System.Drawing.Point(5, 77)
        Me._Tubing_12.Size = New System.Drawing.Size(5, 77)
        Me._Tubing_12.TabIndex = 50
        Me._Tubing_12.TireLength = 10.0R
        Me._Tubing_12.TubingHeight = 0.0R
        Me._Tubing_12.TubingWidth = 0.0R
        '
        '_Tubing_1
        '
        Me._Tubing_1.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_1.FluidsNb = 0.0!
        Me._Tubing_1.Location = New System.Drawing.Point(362, 388)
        Me._Tubing_1.Name = "_Tubing_1"
        Me._Tubing_1.nbFluids_1 = 0
        Me._Tubing_1.nbFluids_2 = 0
        Me._Tubing_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_1.RectangleShapeSize = New System.Drawing.Point(33, 5)
        Me._Tubing_1.Size = New System.Drawing.Size(33, 5)
        Me._Tubing_1.TabIndex = 40
        Me._Tubing_1.TireLength = 10.0R
        Me._Tubing_1.TubingHeight = 0.0R
        Me._Tubing_1.TubingWidth = 0.0R
        '
        '_Tub_Pompe_1_4
        '
        Me._Tub_Pompe_1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_1_4.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_1_4.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_1_4.FluidsNb = 2.0!
        Me._Tub_Pompe_1_4.Location = New System.Drawing.Point(105, 64)
        Me._Tub_Pompe_1_4.Name = "_Tub_Pompe_1_4"
        Me._Tub_Pompe_1_4.nbFluids_1 = 0
        Me._Tub_Pompe_1_4.nbFluids_2 = 1
        Me._Tub_Pompe_1_4.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_1_4.RectangleShapeSize = New System.Drawing.Point(5, 25)
        Me._Tub_Pompe_1_4.Size = New System.Drawing.Size(5, 25)
        Me._Tub_Pompe_1_4.TabIndex = 20
        Me._Tub_Pompe_1_4.TireLength = 10.0R
        Me._Tub_Pompe_1_4.TubingHeight = 0.0R
        Me._Tub_Pompe_1_4.TubingWidth = 0.0R
        '
        '_Tub_PompeSeparateur_0_0
        '
        Me._Tub_PompeSeparateur_0_0.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_PompeSeparateur_0_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_PompeSeparateur_0_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_PompeSeparateur_0_0.FluidsNb = 1.0!
        Me._Tub_PompeSeparateur_0_0.Location = New System.Drawing.Point(136, 424)
        Me._Tub_PompeSeparateur_0_0.Name = "_Tub_PompeSeparateur_0_0"
        Me._Tub_PompeSeparateur_0_0.nbFluids_1 = 1
        Me._Tub_PompeSeparateur_0_0.nbFluids_2 = 0
        Me._Tub_PompeSeparateur_0_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_PompeSeparateur_0_0.RectangleShapeSize = New System.Drawing.Point(449, 5)
        Me._Tub_PompeSeparateur_0_0.Size = New System.Drawing.Size(449, 5)
        Me._Tub_PompeSeparateur_0_0.TabIndex = 13
        Me._Tub_PompeSeparateur_0_0.TireLength = 10.0R
        Me._Tub_PompeSeparateur_0_0.TubingHeight = 0.0R
        Me._Tub_PompeSeparateur_0_0.TubingWidth = 0.0R
        '
        '_Tub_Sep_13
        '
        Me._Tub_Sep_13.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_13.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_13.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_13.FluidsNb = 0.0!
        Me._Tub_Sep_13.Location = New System.Drawing.Point(544, 241)
        Me._Tub_Sep_13.Name = "_Tub_Sep_13"
        Me._Tub_Sep_13.nbFluids_1 = 0
        Me._Tub_Sep_13.nbFluids_2 = 0
        Me._Tub_Sep_13.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_13.RectangleShapeSize = New System.Drawing.Point(33, 5)
        Me._Tub_Sep_13.Size = New System.Drawing.Size(33, 5)
        Me._Tub_Sep_13.TabIndex = 75
        Me._Tub_Sep_13.TireLength = 10.0R
        Me._Tub_Sep_13.TubingHeight = 0.0R
        Me._Tub_Sep_13.TubingWidth = 0.0R
        '
        '_Tubing_8
        '
        Me._Tubing_8.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_8.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_8.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_8.FluidsNb = 0.0!
        Me._Tubing_8.Location = New System.Drawing.Point(352, 48)
        Me._Tubing_8.Name = "_Tubing_8"
        Me._Tubing_8.nbFluids_1 = 0
        Me._Tubing_8.nbFluids_2 = 0
        Me._Tubing_8.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_8.RectangleShapeSize = New System.Drawing.Point(41, 5)
        Me._Tubing_8.Size = New System.Drawing.Size(41, 5)
        Me._Tubing_8.TabIndex = 46
        Me._Tubing_8.TireLength = 10.0R
        Me._Tubing_8.TubingHeight = 0.0R
        Me._Tubing_8.TubingWidth = 0.0R
        '
        '_Tub_Sep_10
        '
        Me._Tub_Sep_10.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_10.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_10.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_10.FluidsNb = 0.0!
        Me._Tub_Sep_10.Location = New System.Drawing.Point(428, 100)
        Me._Tub_Sep_10.Name = "_Tub_Sep_10"
        Me._Tub_Sep_10.nbFluids_1 = 0
        Me._Tub_Sep_10.nbFluids_2 = 0
        Me._Tub_Sep_10.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_10.RectangleShapeSize = New System.Drawing.Point(5, 42)
        Me._Tub_Sep_10.Size = New System.Drawing.Size(5, 42)
        Me._Tub_Sep_10.TabIndex = 36
        Me._Tub_Sep_10.TireLength = 10.0R
        Me._Tub_Sep_10.TubingHeight = 0.0R
        Me._Tub_Sep_10.TubingWidth = 0.0R
        '
        '_Tub_CO2_Gasometr_1
        '
        Me._Tub_CO2_Gasometr_1.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_CO2_Gasometr_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_CO2_Gasometr_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_CO2_Gasometr_1.FluidsNb = 2.0!
        Me._Tub_CO2_Gasometr_1.Location = New System.Drawing.Point(584, 88)
        Me._Tub_CO2_Gasometr_1.Name = "_Tub_CO2_Gasometr_1"
        Me._Tub_CO2_Gasometr_1.nbFluids_1 = 0
        Me._Tub_CO2_Gasometr_1.nbFluids_2 = 1
        Me._Tub_CO2_Gasometr_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_CO2_Gasometr_1.RectangleShapeSize = New System.Drawing.Point(80, 5)
        Me._Tub_CO2_Gasometr_1.Size = New System.Drawing.Size(80, 5)
        Me._Tub_CO2_Gasometr_1.TabIndex = 79
        Me._Tub_CO2_Gasometr_1.TireLength = 10.0R
        Me._Tub_CO2_Gasometr_1.TubingHeight = 0.0R
        Me._Tub_CO2_Gasometr_1.TubingWidth = 0.0R
        '
        '_Tub_Pompe_1_1
        '
        Me._Tub_Pompe_1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_1_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_1_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_1_1.FluidsNb = 2.0!
        Me._Tub_Pompe_1_1.Location = New System.Drawing.Point(172, 48)
        Me._Tub_Pompe_1_1.Name = "_Tub_Pompe_1_1"
        Me._Tub_Pompe_1_1.nbFluids_1 = 0
        Me._Tub_Pompe_1_1.nbFluids_2 = 1
        Me._Tub_Pompe_1_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_1_1.RectangleShapeSize = New System.Drawing.Point(17, 5)
        Me._Tub_Pompe_1_1.Size = New System.Drawing.Size(17, 5)
        Me._Tub_Pompe_1_1.TabIndex = 17
        Me._Tub_Pompe_1_1.TireLength = 10.0R
        Me._Tub_Pompe_1_1.TubingHeight = 0.0R
        Me._Tub_Pompe_1_1.TubingWidth = 0.0R
        '
        '_Tubing_13
        '
        Me._Tubing_13.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_13.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_13.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_13.FluidsNb = 0.0!
        Me._Tubing_13.Location = New System.Drawing.Point(236, 137)
        Me._Tubing_13.Name = "_Tubing_13"
        Me._Tubing_13.nbFluids_1 = 0
        Me._Tubing_13.nbFluids_2 = 0
        Me._Tubing_13.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_13.RectangleShapeSize = New System.Drawing.Point(175, 5)
        Me._Tubing_13.Size = New System.Drawing.Size(157, 5)
        Me._Tubing_13.TabIndex = 51
        Me._Tubing_13.TireLength = 10.0R
        Me._Tubing_13.TubingHeight = 0.0R
        Me._Tubing_13.TubingWidth = 0.0R
        '
        '_Tub_Sep_8
        '
        Me._Tub_Sep_8.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_8.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_8.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_8.FluidsNb = 0.0!
        Me._Tub_Sep_8.Location = New System.Drawing.Point(428, 48)
        Me._Tub_Sep_8.Name = "_Tub_Sep_8"
        Me._Tub_Sep_8.nbFluids_1 = 0
        Me._Tub_Sep_8.nbFluids_2 = 0
        Me._Tub_Sep_8.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_8.RectangleShapeSize = New System.Drawing.Point(5, 55)
        Me._Tub_Sep_8.Size = New System.Drawing.Size(5, 55)
        Me._Tub_Sep_8.TabIndex = 34
        Me._Tub_Sep_8.TireLength = 10.0R
        Me._Tub_Sep_8.TubingHeight = 0.0R
        Me._Tub_Sep_8.TubingWidth = 0.0R
        '
        '_Tub_Sep_4
        '
        Me._Tub_Sep_4.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_4.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_4.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_4.FluidsNb = 0.0!
        Me._Tub_Sep_4.Location = New System.Drawing.Point(432, 344)
        Me._Tub_Sep_4.Name = "_Tub_Sep_4"
        Me._Tub_Sep_4.nbFluids_1 = 0
        Me._Tub_Sep_4.nbFluids_2 = 0
        Me._Tub_Sep_4.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_4.RectangleShapeSize = New System.Drawing.Point(49, 5)
        Me._Tub_Sep_4.Size = New System.Drawing.Size(49, 5)
        Me._Tub_Sep_4.TabIndex = 27
        Me._Tub_Sep_4.TireLength = 10.0R
        Me._Tub_Sep_4.TubingHeight = 0.0R
        Me._Tub_Sep_4.TubingWidth = 0.0R
        '
        '_Tub_Sep_6
        '
        Me._Tub_Sep_6.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_6.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_6.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_6.FluidsNb = 0.0!
        Me._Tub_Sep_6.Location = New System.Drawing.Point(484, 241)
        Me._Tub_Sep_6.Name = "_Tub_Sep_6"
        Me._Tub_Sep_6.nbFluids_1 = 0
        Me._Tub_Sep_6.nbFluids_2 = 0
        Me._Tub_Sep_6.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_6.RectangleShapeSize = New System.Drawing.Point(33, 5)
        Me._Tub_Sep_6.Size = New System.Drawing.Size(33, 5)
        Me._Tub_Sep_6.TabIndex = 15
        Me._Tub_Sep_6.TireLength = 10.0R
        Me._Tub_Sep_6.TubingHeight = 0.0R
        Me._Tub_Sep_6.TubingWidth = 0.0R
        '
        '_Tub_Pompe_0_1
        '
        Me._Tub_Pompe_0_1.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_0_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_0_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_0_1.FluidsNb = 1.0!
        Me._Tub_Pompe_0_1.Location = New System.Drawing.Point(172, 388)
        Me._Tub_Pompe_0_1.Name = "_Tub_Pompe_0_1"
        Me._Tub_Pompe_0_1.nbFluids_1 = 1
        Me._Tub_Pompe_0_1.nbFluids_2 = 0
        Me._Tub_Pompe_0_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_0_1.RectangleShapeSize = New System.Drawing.Point(17, 5)
        Me._Tub_Pompe_0_1.Size = New System.Drawing.Size(17, 5)
        Me._Tub_Pompe_0_1.TabIndex = 22
        Me._Tub_Pompe_0_1.TireLength = 10.0R
        Me._Tub_Pompe_0_1.TubingHeight = 0.0R
        Me._Tub_Pompe_0_1.TubingWidth = 0.0R
        '
        '_Tubing_7
        '
        Me._Tubing_7.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_7.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_7.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_7.FluidsNb = 0.0!
        Me._Tubing_7.Location = New System.Drawing.Point(215, 48)
        Me._Tubing_7.Name = "_Tubing_7"
        Me._Tubing_7.nbFluids_1 = 0
        Me._Tubing_7.nbFluids_2 = 0
        Me._Tubing_7.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_7.RectangleShapeSize = New System.Drawing.Point(145, 5)
        Me._Tubing_7.Size = New System.Drawing.Size(145, 5)
        Me._Tubing_7.TabIndex = 45
        Me._Tubing_7.TireLength = 10.0R
        Me._Tubing_7.TubingHeight = 0.0R
        Me._Tubing_7.TubingWidth = 0.0R
        '
        '_Tubing_6
        '
        Me._Tubing_6.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_6.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_6.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_6.FluidsNb = 0.0!
        Me._Tubing_6.Location = New System.Drawing.Point(236, 300)
        Me._Tubing_6.Name = "_Tubing_6"
        Me._Tubing_6.nbFluids_1 = 0
        Me._Tubing_6.nbFluids_2 = 0
        Me._Tubing_6.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_6.RectangleShapeSize = New System.Drawing.Point(157, 5)
        Me._Tubing_6.Size = New System.Drawing.Size(157, 5)
        Me._Tubing_6.TabIndex = 44
        Me._Tubing_6.TireLength = 10.0R
        Me._Tubing_6.TubingHeight = 0.0R
        Me._Tubing_6.TubingWidth = 0.0R
        '
        '_Tub_Embout_1
        '
        Me._Tub_Embout_1.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Embout_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Embout_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Embout_1.FluidsNb = 0.0!
        Me._Tub_Embout_1.Location = New System.Drawing.Point(352, 216)
        Me._Tub_Embout_1.Name = "_Tub_Embout_1"
        Me._Tub_Embout_1.nbFluids_1 = 0
        Me._Tub_Embout_1.nbFluids_2 = 0
        Me._Tub_Embout_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Embout_1.RectangleShapeSize = New System.Drawing.Point(21, 57)
        Me._Tub_Embout_1.Size = New System.Drawing.Size(21, 57)
        Me._Tub_Embout_1.TabIndex = 12
        Me._Tub_Embout_1.TireLength = 10.0R
        Me._Tub_Embout_1.TubingHeight = 0.0R
        Me._Tub_Embout_1.TubingWidth = 0.0R
        '
        '_Tub_CO2_Pompe_1
        '
        Me._Tub_CO2_Pompe_1.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_CO2_Pompe_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_CO2_Pompe_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_CO2_Pompe_1.FluidsNb = 2.0!
        Me._Tub_CO2_Pompe_1.Location = New System.Drawing.Point(20, 40)
        Me._Tub_CO2_Pompe_1.Name = "_Tub_CO2_Pompe_1"
        Me._Tub_CO2_Pompe_1.nbFluids_1 = 0
        Me._Tub_CO2_Pompe_1.nbFluids_2 = 1
        Me._Tub_CO2_Pompe_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_CO2_Pompe_1.RectangleShapeSize = New System.Drawing.Point(41, 5)
        Me._Tub_CO2_Pompe_1.Size = New System.Drawing.Size(41, 5)
        Me._Tub_CO2_Pompe_1.TabIndex = 73
        Me._Tub_CO2_Pompe_1.TireLength = 10.0R
        Me._Tub_CO2_Pompe_1.TubingHeight = 0.0R
        Me._Tub_CO2_Pompe_1.TubingWidth = 0.0R
        '
        '_Tub_Sep_11
        '
        Me._Tub_Sep_11.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_11.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_11.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_11.FluidsNb = 0.0!
        Me._Tub_Sep_11.Location = New System.Drawing.Point(432, 96)
        Me._Tub_Sep_11.Name = "_Tub_Sep_11"
        Me._Tub_Sep_11.nbFluids_1 = 0
        Me._Tub_Sep_11.nbFluids_2 = 0
        Me._Tub_Sep_11.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_11.RectangleShapeSize = New System.Drawing.Point(49, 5)
        Me._Tub_Sep_11.Size = New System.Drawing.Size(49, 5)
        Me._Tub_Sep_11.TabIndex = 33
        Me._Tub_Sep_11.TireLength = 10.0R
        Me._Tub_Sep_11.TubingHeight = 0.0R
        Me._Tub_Sep_11.TubingWidth = 0.0R
        '
        '_Tubing_9
        '
        Me._Tubing_9.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_9.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_9.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_9.FluidsNb = 0.0!
        Me._Tubing_9.Location = New System.Drawing.Point(360, 51)
        Me._Tubing_9.Name = "_Tubing_9"
        Me._Tubing_9.nbFluids_1 = 0
        Me._Tubing_9.nbFluids_2 = 0
        Me._Tubing_9.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_9.RectangleShapeSize = New System.Drawing.Point(5, 81)
        Me._Tubing_9.Size = New System.Drawing.Size(5, 81)
        Me._Tubing_9.TabIndex = 47
        Me._Tubing_9.TireLength = 10.0R
        Me._Tubing_9.TubingHeight = 0.0R
        Me._Tubing_9.TubingWidth = 0.0R
        '
        '_Tub_Sep_5
        '
        Me._Tub_Sep_5.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_5.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_5.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_5.FluidsNb = 0.0!
        Me._Tub_Sep_5.Location = New System.Drawing.Point(480, 244)
        Me._Tub_Sep_5.Name = "_Tub_Sep_5"
        Me._Tub_Sep_5.nbFluids_1 = 0
        Me._Tub_Sep_5.nbFluids_2 = 0
        Me._Tub_Sep_5.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_5.RectangleShapeSize = New System.Drawing.Point(5, 105)
        Me._Tub_Sep_5.Size = New System.Drawing.Size(5, 105)
        Me._Tub_Sep_5.TabIndex = 26
        Me._Tub_Sep_5.TireLength = 10.0R
        Me._Tub_Sep_5.TubingHeight = 0.0R
        Me._Tub_Sep_5.TubingWidth = 0.0R
        '
        '_Tub_CO2_Pompe_2
        '
        Me._Tub_CO2_Pompe_2.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_CO2_Pompe_2.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_CO2_Pompe_2.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_CO2_Pompe_2.FluidsNb = 2.0!
        Me._Tub_CO2_Pompe_2.Location = New System.Drawing.Point(56, 44)
        Me._Tub_CO2_Pompe_2.Name = "_Tub_CO2_Pompe_2"
        Me._Tub_CO2_Pompe_2.nbFluids_1 = 0
        Me._Tub_CO2_Pompe_2.nbFluids_2 = 1
        Me._Tub_CO2_Pompe_2.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_CO2_Pompe_2.RectangleShapeSize = New System.Drawing.Point(5, 125)
        Me._Tub_CO2_Pompe_2.Size = New System.Drawing.Size(5, 125)
        Me._Tub_CO2_Pompe_2.TabIndex = 72
        Me._Tub_CO2_Pompe_2.TireLength = 10.0R
        Me._Tub_CO2_Pompe_2.TubingHeight = 0.0R
        Me._Tub_CO2_Pompe_2.TubingWidth = 0.0R
        '
        '_Tubing_11
        '
        Me._Tubing_11.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_11.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_11.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_11.FluidsNb = 0.0!
        Me._Tubing_11.Location = New System.Drawing.Point(212, 137)
        Me._Tubing_11.Name = "_Tubing_11"
        Me._Tubing_11.nbFluids_1 = 0
        Me._Tubing_11.nbFluids_2 = 0
        Me._Tubing_11.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_11.RectangleShapeSize = New System.Drawing.Point(25, 5)
        Me._Tubing_11.Size = New System.Drawing.Size(25, 5)
        Me._Tubing_11.TabIndex = 49
        Me._Tubing_11.TireLength = 10.0R
        Me._Tubing_11.TubingHeight = 0.0R
        Me._Tubing_11.TubingWidth = 0.0R
        '
        '_Tub_Sep_9
        '
        Me._Tub_Sep_9.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_9.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_9.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_9.FluidsNb = 0.0!
        Me._Tub_Sep_9.Location = New System.Drawing.Point(416, 137)
        Me._Tub_Sep_9.Name = "_Tub_Sep_9"
        Me._Tub_Sep_9.nbFluids_1 = 0
        Me._Tub_Sep_9.nbFluids_2 = 0
        Me._Tub_Sep_9.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_9.RectangleShapeSize = New System.Drawing.Point(13, 5)
        Me._Tub_Sep_9.Size = New System.Drawing.Size(13, 5)
        Me._Tub_Sep_9.TabIndex = 37
        Me._Tub_Sep_9.TireLength = 10.0R
        Me._Tub_Sep_9.TubingHeight = 0.0R
        Me._Tub_Sep_9.TubingWidth = 0.0R
        '
        '_Tub_CO2_Gasometr_2
        '
        Me._Tub_CO2_Gasometr_2.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_CO2_Gasometr_2.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_CO2_Gasometr_2.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_CO2_Gasometr_2.FluidsNb = 2.0!
        Me._Tub_CO2_Gasometr_2.Location = New System.Drawing.Point(729, 88)
        Me._Tub_CO2_Gasometr_2.Name = "_Tub_CO2_Gasometr_2"
        Me._Tub_CO2_Gasometr_2.nbFluids_1 = 0
        Me._Tub_CO2_Gasometr_2.nbFluids_2 = 1
        Me._Tub_CO2_Gasometr_2.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_CO2_Gasometr_2.RectangleShapeSize = New System.Drawing.Point(45, 5)
        Me._Tub_CO2_Gasometr_2.Size = New System.Drawing.Size(45, 5)
        Me._Tub_CO2_Gasometr_2.TabIndex = 90
        Me._Tub_CO2_Gasometr_2.TireLength = 10.0R
        Me._Tub_CO2_Gasometr_2.TubingHeight = 0.0R
        Me._Tub_CO2_Gasometr_2.TubingWidth = 0.0R
        '
        '_Tubing_3
        '
        Me._Tubing_3.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_3.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_3.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_3.FluidsNb = 0.0!
        Me._Tubing_3.Location = New System.Drawing.Point(360, 272)
        Me._Tubing_3.Name = "_Tubing_3"
        Me._Tubing_3.nbFluids_1 = 0
        Me._Tubing_3.nbFluids_2 = 0
        Me._Tubing_3.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_3.RectangleShapeSize = New System.Drawing.Point(5, 21)
        Me._Tubing_3.Size = New System.Drawing.Size(5, 21)
        Me._Tubing_3.TabIndex = 41
        Me._Tubing_3.TireLength = 10.0R
        Me._Tubing_3.TubingHeight = 0.0R
        Me._Tubing_3.TubingWidth = 0.0R
        '
        '_Tubing_2
        '
        Me._Tubing_2.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_2.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_2.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_2.FluidsNb = 0.0!
        Me._Tubing_2.Location = New System.Drawing.Point(360, 312)
        Me._Tubing_2.Name = "_Tubing_2"
        Me._Tubing_2.nbFluids_1 = 0
        Me._Tubing_2.nbFluids_2 = 0
        Me._Tubing_2.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_2.RectangleShapeSize = New System.Drawing.Point(5, 77)
        Me._Tubing_2.Size = New System.Drawing.Size(5, 77)
        Me._Tubing_2.TabIndex = 39
        Me._Tubing_2.TireLength = 10.0R
        Me._Tubing_2.TubingHeight = 0.0R
        Me._Tubing_2.TubingWidth = 0.0R
        '
        '_Tub_Pompe_1_0
        '
        Me._Tub_Pompe_1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_1_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_1_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_1_0.FluidsNb = 2.0!
        Me._Tub_Pompe_1_0.Location = New System.Drawing.Point(108, 64)
        Me._Tub_Pompe_1_0.Name = "_Tub_Pompe_1_0"
        Me._Tub_Pompe_1_0.nbFluids_1 = 0
        Me._Tub_Pompe_1_0.nbFluids_2 = 1
        Me._Tub_Pompe_1_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_1_0.RectangleShapeSize = New System.Drawing.Point(65, 5)
        Me._Tub_Pompe_1_0.Size = New System.Drawing.Size(65, 5)
        Me._Tub_Pompe_1_0.TabIndex = 16
        Me._Tub_Pompe_1_0.TireLength = 10.0R
        Me._Tub_Pompe_1_0.TubingHeight = 0.0R
        Me._Tub_Pompe_1_0.TubingWidth = 0.0R
        '
        '_Tubing_0
        '
        Me._Tubing_0.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_0.FluidsNb = 0.0!
        Me._Tubing_0.Location = New System.Drawing.Point(212, 388)
        Me._Tubing_0.Name = "_Tubing_0"
        Me._Tubing_0.nbFluids_1 = 0
        Me._Tubing_0.nbFluids_2 = 0
        Me._Tubing_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_0.RectangleShapeSize = New System.Drawing.Point(150, 5)
        Me._Tubing_0.Size = New System.Drawing.Size(150, 5)
        Me._Tubing_0.TabIndex = 38
        Me._Tubing_0.TireLength = 10.0R
        Me._Tubing_0.TubingHeight = 0.0R
        Me._Tubing_0.TubingWidth = 0.0R
        '
        '_Tub_CO2_Gasometr_0
        '
        Me._Tub_CO2_Gasometr_0.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_CO2_Gasometr_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_CO2_Gasometr_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_CO2_Gasometr_0.FluidsNb = 2.0!
        Me._Tub_CO2_Gasometr_0.Location = New System.Drawing.Point(584, 92)
        Me._Tub_CO2_Gasometr_0.Name = "_Tub_CO2_Gasometr_0"
        Me._Tub_CO2_Gasometr_0.nbFluids_1 = 0
        Me._Tub_CO2_Gasometr_0.nbFluids_2 = 1
        Me._Tub_CO2_Gasometr_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_CO2_Gasometr_0.RectangleShapeSize = New System.Drawing.Point(5, 13)
        Me._Tub_CO2_Gasometr_0.Size = New System.Drawing.Size(5, 13)
        Me._Tub_CO2_Gasometr_0.TabIndex = 76
        Me._Tub_CO2_Gasometr_0.TireLength = 10.0R
        Me._Tub_CO2_Gasometr_0.TubingHeight = 0.0R
        Me._Tub_CO2_Gasometr_0.TubingWidth = 0.0R
        '
        '_Tubing_5
        '
        Me._Tubing_5.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_5.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_5.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_5.FluidsNb = 0.0!
        Me._Tubing_5.Location = New System.Drawing.Point(232, 272)
        Me._Tubing_5.Name = "_Tubing_5"
        Me._Tubing_5.nbFluids_1 = 0
        Me._Tubing_5.nbFluids_2 = 0
        Me._Tubing_5.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_5.RectangleShapeSize = New System.Drawing.Point(5, 29)
        Me._Tubing_5.Size = New System.Drawing.Size(5, 29)
        Me._Tubing_5.TabIndex = 43
        Me._Tubing_5.TireLength = 10.0R
        Me._Tubing_5.TubingHeight = 0.0R
        Me._Tubing_5.TubingWidth = 0.0R
        '
        '_Tub_Sep_0
        '
        Me._Tub_Sep_0.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_0.FluidsNb = 0.0!
        Me._Tub_Sep_0.Location = New System.Drawing.Point(416, 388)
        Me._Tub_Sep_0.Name = "_Tub_Sep_0"
        Me._Tub_Sep_0.nbFluids_1 = 0
        Me._Tub_Sep_0.nbFluids_2 = 0
        Me._Tub_Sep_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_0.RectangleShapeSize = New System.Drawing.Point(13, 5)
        Me._Tub_Sep_0.Size = New System.Drawing.Size(13, 5)
        Me._Tub_Sep_0.TabIndex = 29
        Me._Tub_Sep_0.TireLength = 10.0R
        Me._Tub_Sep_0.TubingHeight = 0.0R
        Me._Tub_Sep_0.TubingWidth = 0.0R
        '
        '_Tub_Pompe_0_3
        '
        Me._Tub_Pompe_0_3.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_0_3.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_0_3.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_0_3.FluidsNb = 1.0!
        Me._Tub_Pompe_0_3.Location = New System.Drawing.Point(172, 300)
        Me._Tub_Pompe_0_3.Name = "_Tub_Pompe_0_3"
        Me._Tub_Pompe_0_3.nbFluids_1 = 1
        Me._Tub_Pompe_0_3.nbFluids_2 = 0
        Me._Tub_Pompe_0_3.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_0_3.RectangleShapeSize = New System.Drawing.Point(17, 5)
        Me._Tub_Pompe_0_3.Size = New System.Drawing.Size(17, 5)
        Me._Tub_Pompe_0_3.TabIndex = 24
        Me._Tub_Pompe_0_3.TireLength = 10.0R
        Me._Tub_Pompe_0_3.TubingHeight = 0.0R
        Me._Tub_Pompe_0_3.TubingWidth = 0.0R
        '
        '_Tub_Pompe_1_2
        '
        Me._Tub_Pompe_1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_1_2.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_1_2.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_1_2.FluidsNb = 2.0!
        Me._Tub_Pompe_1_2.Location = New System.Drawing.Point(172, 52)
        Me._Tub_Pompe_1_2.Name = "_Tub_Pompe_1_2"
        Me._Tub_Pompe_1_2.nbFluids_1 = 0
        Me._Tub_Pompe_1_2.nbFluids_2 = 1
        Me._Tub_Pompe_1_2.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_1_2.RectangleShapeSize = New System.Drawing.Point(5, 85)
        Me._Tub_Pompe_1_2.Size = New System.Drawing.Size(5, 85)
        Me._Tub_Pompe_1_2.TabIndex = 18
        Me._Tub_Pompe_1_2.TireLength = 10.0R
        Me._Tub_Pompe_1_2.TubingHeight = 0.0R
        Me._Tub_Pompe_1_2.TubingWidth = 0.0R
        '
        '_Tub_Sep_1
        '
        Me._Tub_Sep_1.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_1.FluidsNb = 0.0!
        Me._Tub_Sep_1.Location = New System.Drawing.Point(428, 344)
        Me._Tub_Sep_1.Name = "_Tub_Sep_1"
        Me._Tub_Sep_1.nbFluids_1 = 0
        Me._Tub_Sep_1.nbFluids_2 = 0
        Me._Tub_Sep_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_1.RectangleShapeSize = New System.Drawing.Point(5, 49)
        Me._Tub_Sep_1.Size = New System.Drawing.Size(5, 49)
        Me._Tub_Sep_1.TabIndex = 28
        Me._Tub_Sep_1.TireLength = 10.0R
        Me._Tub_Sep_1.TubingHeight = 0.0R
        Me._Tub_Sep_1.TubingWidth = 0.0R
        '
        '_Tub_Sep_12
        '
        Me._Tub_Sep_12.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_12.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_12.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_12.FluidsNb = 0.0!
        Me._Tub_Sep_12.Location = New System.Drawing.Point(480, 96)
        Me._Tub_Sep_12.Name = "_Tub_Sep_12"
        Me._Tub_Sep_12.nbFluids_1 = 0
        Me._Tub_Sep_12.nbFluids_2 = 0
        Me._Tub_Sep_12.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_12.RectangleShapeSize = New System.Drawing.Point(5, 151)
        Me._Tub_Sep_12.Size = New System.Drawing.Size(5, 151)
        Me._Tub_Sep_12.TabIndex = 32
        Me._Tub_Sep_12.TireLength = 10.0R
        Me._Tub_Sep_12.TubingHeight = 0.0R
        Me._Tub_Sep_12.TubingWidth = 0.0R
        '
        '_Tub_PompeSeparateur_0_1
        '
        Me._Tub_PompeSeparateur_0_1.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_PompeSeparateur_0_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_PompeSeparateur_0_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_PompeSeparateur_0_1.FluidsNb = 1.0!
        Me._Tub_PompeSeparateur_0_1.Location = New System.Drawing.Point(584, 384)
        Me._Tub_PompeSeparateur_0_1.Name = "_Tub_PompeSeparateur_0_1"
        Me._Tub_PompeSeparateur_0_1.nbFluids_1 = 1
        Me._Tub_PompeSeparateur_0_1.nbFluids_2 = 0
        Me._Tub_PompeSeparateur_0_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_PompeSeparateur_0_1.RectangleShapeSize = New System.Drawing.Point(5, 45)
        Me._Tub_PompeSeparateur_0_1.Size = New System.Drawing.Size(5, 45)
        Me._Tub_PompeSeparateur_0_1.TabIndex = 14
        Me._Tub_PompeSeparateur_0_1.TireLength = 10.0R
        Me._Tub_PompeSeparateur_0_1.TubingHeight = 0.0R
        Me._Tub_PompeSeparateur_0_1.TubingWidth = 0.0R
        '
        '_Tub_Pompe_0_2
        '
        Me._Tub_Pompe_0_2.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_0_2.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_0_2.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_0_2.FluidsNb = 1.0!
        Me._Tub_Pompe_0_2.Location = New System.Drawing.Point(172, 305)
        Me._Tub_Pompe_0_2.Name = "_Tub_Pompe_0_2"
        Me._Tub_Pompe_0_2.nbFluids_1 = 1
        Me._Tub_Pompe_0_2.nbFluids_2 = 0
        Me._Tub_Pompe_0_2.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_0_2.RectangleShapeSize = New System.Drawing.Point(5, 85)
        Me._Tub_Pompe_0_2.Size = New System.Drawing.Size(5, 85)
        Me._Tub_Pompe_0_2.TabIndex = 23
        Me._Tub_Pompe_0_2.TireLength = 10.0R
        Me._Tub_Pompe_0_2.TubingHeight = 0.0R
        Me._Tub_Pompe_0_2.TubingWidth = 0.0R
        '
        '_Tub_Pompe_0_0
        '
        Me._Tub_Pompe_0_0.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_0_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_0_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_0_0.FluidsNb = 1.0!
        Me._Tub_Pompe_0_0.Location = New System.Drawing.Point(112, 324)
        Me._Tub_Pompe_0_0.Name = "_Tub_Pompe_0_0"
        Me._Tub_Pompe_0_0.nbFluids_1 = 1
        Me._Tub_Pompe_0_0.nbFluids_2 = 0
        Me._Tub_Pompe_0_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_0_0.RectangleShapeSize = New System.Drawing.Point(61, 5)
        Me._Tub_Pompe_0_0.Size = New System.Drawing.Size(61, 5)
        Me._Tub_Pompe_0_0.TabIndex = 21
        Me._Tub_Pompe_0_0.TireLength = 10.0R
        Me._Tub_Pompe_0_0.TubingHeight = 0.0R
        Me._Tub_Pompe_0_0.TubingWidth = 0.0R
        '
        '_Tub_Sep_2
        '
        Me._Tub_Sep_2.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_2.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_2.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_2.FluidsNb = 0.0!
        Me._Tub_Sep_2.Location = New System.Drawing.Point(416, 300)
        Me._Tub_Sep_2.Name = "_Tub_Sep_2"
        Me._Tub_Sep_2.nbFluids_1 = 0
        Me._Tub_Sep_2.nbFluids_2 = 0
        Me._Tub_Sep_2.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_2.RectangleShapeSize = New System.Drawing.Point(13, 5)
        Me._Tub_Sep_2.Size = New System.Drawing.Size(13, 5)
        Me._Tub_Sep_2.TabIndex = 31
        Me._Tub_Sep_2.TireLength = 10.0R
        Me._Tub_Sep_2.TubingHeight = 0.0R
        Me._Tub_Sep_2.TubingWidth = 0.0R
        '
        '_Tub_Pompe_1_3
        '
        Me._Tub_Pompe_1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_1_3.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_1_3.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_1_3.FluidsNb = 2.0!
        Me._Tub_Pompe_1_3.Location = New System.Drawing.Point(172, 137)
        Me._Tub_Pompe_1_3.Name = "_Tub_Pompe_1_3"
        Me._Tub_Pompe_1_3.nbFluids_1 = 0
        Me._Tub_Pompe_1_3.nbFluids_2 = 1
        Me._Tub_Pompe_1_3.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_1_3.RectangleShapeSize = New System.Drawing.Point(17, 5)
        Me._Tub_Pompe_1_3.Size = New System.Drawing.Size(17, 5)
        Me._Tub_Pompe_1_3.TabIndex = 19
        Me._Tub_Pompe_1_3.TireLength = 10.0R
        Me._Tub_Pompe_1_3.TubingHeight = 0.0R
        Me._Tub_Pompe_1_3.TubingWidth = 0.0R
        '
        'frmATAP_Panel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(831, 535)
        Me.Controls.Add(Me._ArrowFluide_2)
        Me.Controls.Add(Me._ArrowFluide_1)
        Me.Controls.Add(Me._FrameP_2)
        Me.Controls.Add(Me._FrameP_3)
        Me.Controls.Add(Me.FramePanelType)
        Me.Controls.Add(Me.FrameConfining_P)
        Me.Controls.Add(Me._FrameP_1)
        Me.Controls.Add(Me.FrameSeparateur)
        Me.Controls.Add(Me._FrameP_0)
        Me.Controls.Add(Me._Vanne_Out_B_1)
        Me.Controls.Add(Me._Vanne_Out_B_0)
        Me.Controls.Add(Me._Vanne_In_B_0)
        Me.Controls.Add(Me._Vanne_In_B_1)
        Me.Controls.Add(Me._Vanne_In_A_0)
        Me.Controls.Add(Me._Vanne_Out_A_0)
        Me.Controls.Add(Me._Vanne_In_A_1)
        Me.Controls.Add(Me._Vanne_Out_A_1)
        Me.Controls.Add(Me.Separateur)
        Me.Controls.Add(Me.FrameTemp)
        Me.Controls.Add(Me.FrameGasometr)
        Me.Controls.Add(Me._Tub_CO2_Pompe_0)
        Me.Controls.Add(Me._Tubing_4)
        Me.Controls.Add(Me._Tub_CO2_Pompe_3)
        Me.Controls.Add(Me._Tub_Sep_3)
        Me.Controls.Add(Me._Tub_Embout_0)
        Me.Controls.Add(Me._Tub_Pompe_0_4)
        Me.Controls.Add(Me._Tub_Sep_7)
        Me.Controls.Add(Me._Tubing_10)
        Me.Controls.Add(Me._Tubing_12)
        Me.Controls.Add(Me._Tubing_1)
        Me.Controls.Add(Me._Tub_Pompe_1_4)
        Me.Controls.Add(Me._Tub_PompeSeparateur_0_0)
        Me.Controls.Add(Me._Tub_Sep_13)
        Me.Controls.Add(Me._Tubing_8)
        Me.Controls.Add(Me._Tub_Sep_10)
        Me.Controls.Add(Me._Tub_CO2_Gasometr_1)
        Me.Controls.Add(Me._Tub_Pompe_1_1)
        Me.Controls.Add(Me._Tubing_13)
        Me.Controls.Add(Me._Tub_Sep_8)
        Me.Controls.Add(Me._Tub_Sep_4)
        Me.Controls.Add(Me._Tub_Sep_6)
        Me.Controls.Add(Me._Tub_Pompe_0_1)
        Me.Controls.Add(Me._Tubing_7)
        Me.Controls.Add(Me._Tubing_6)
        Me.Controls.Add(Me._Tub_Embout_1)
        Me.Controls.Add(Me._Tub_CO2_Pompe_1)
        Me.Controls.Add(Me._Tub_Sep_11)
        Me.Controls.Add(Me._Tubing_9)
        Me.Controls.Add(Me._Tub_Sep_5)
        Me.Controls.Add(Me._Tub_CO2_Pompe_2)
        Me.Controls.Add(Me._Tubing_11)
        Me.Controls.Add(Me._Tub_Sep_9)
        Me.Controls.Add(Me._Tub_CO2_Gasometr_2)
        Me.Controls.Add(Me._Tubing_3)
        Me.Controls.Add(Me._Tubing_2)
        Me.Controls.Add(Me._Tub_Pompe_1_0)
        Me.Controls.Add(Me._Tubing_0)
        Me.Controls.Add(Me._Tub_CO2_Gasometr_0)
        Me.Controls.Add(Me._Tubing_5)
        Me.Controls.Add(Me._Tub_Sep_0)
        Me.Controls.Add(Me._Tub_Pompe_0_3)
        Me.Controls.Add(Me._Tub_Pompe_1_2)
        Me.Controls.Add(Me._Tub_Sep_1)
        Me.Controls.Add(Me._Tub_Sep_12)
        Me.Controls.Add(Me._Tub_PompeSeparateur_0_1)
        Me.Controls.Add(Me._Tub_Pompe_0_2)
        Me.Controls.Add(Me._Tub_Pompe_0_0)
        Me.Controls.Add(Me._Tub_Sep_2)
        Me.Controls.Add(Me._Tub_Pompe_1_3)
        Me.Controls.Add(Me._Label_P_2)
        Me.Controls.Add(Me._Label_P_0)
        Me.Controls.Add(Me.LabelBP)
        Me.Controls.Add(Me._LabelCO2_1)
        Me.Controls.Add(Me._lblGasometr_0)
        Me.Controls.Add(Me._LabelCO2_0)
        Me.Controls.Add(Me._LabelIscoPump_1)
        Me.Controls.Add(Me._LabelIscoPump_0)
        Me.Controls.Add(Me._lbl_Out_A_1)
        Me.Controls.Add(Me._lbl_Out_B_1)
        Me.Controls.Add(Me._lbl_In_B_1)
        Me.Controls.Add(Me._lbl_In_A_1)
        Me.Controls.Add(Me._lbl_Out_A_0)
        Me.Controls.Add(Me._lbl_Out_B_0)
        Me.Controls.Add(Me._lbl_In_B_0)
        Me.Controls.Add(Me._lbl_In_A_0)
        Me.Controls.Add(Me.ImageTemp)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 27)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmATAP_Panel"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "100"
        Me.Text = "ResCon"
        Me._FrameP_2.ResumeLayout(False)
        Me._FrameP_2.PerformLayout()
        Me._FrameP_3.ResumeLayout(False)
        Me._FrameP_3.PerformLayout()
        Me.FramePanelType.ResumeLayout(False)
        Me.FrameConfining_P.ResumeLayout(False)
        Me._FrameP_5.ResumeLayout(False)
        Me._FrameP_5.PerformLayout()
        Me._FrameP_4.ResumeLayout(False)
        Me._FrameP_4.PerformLayout()
        Me._FrameP_1.ResumeLayout(False)
        Me._FrameP_1.PerformLayout()
        Me.FrameSeparateur.ResumeLayout(False)
        Me.FrameSeparateur.PerformLayout()
        Me._FrameP_0.ResumeLayout(False)
        Me._FrameP_0.PerformLayout()
        Me.FrameTemp.ResumeLayout(False)
        Me.FrameTemp.PerformLayout()
        Me.FrameGasometr.ResumeLayout(False)
        Me.FrameGasometr.PerformLayout()
        CType(Me.ImageTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
