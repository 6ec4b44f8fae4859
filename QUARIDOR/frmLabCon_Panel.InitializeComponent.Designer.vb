Partial Class frmLabCon_Panel
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLabCon_Panel))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._Line1Pump_1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me._Shape5Pump_1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shape4Pump_1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shape3Pump_1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shape2Pump_1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._Shape2Pump_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shape3Pump_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shape4Pump_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Shape5Pump_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._Line1Pump_0 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me._Line2Pump_0 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me._Line2Pump_1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._LineP_0 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeSample = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me._LineP_1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me._FramePompe_2 = New System.Windows.Forms.GroupBox()
        Me._txtPompe_0 = New System.Windows.Forms.TextBox()
        Me.TimerLabCon = New System.Windows.Forms.Timer(Me.components)
        Me._FramePompe_0 = New System.Windows.Forms.GroupBox()
        Me._FrameP_1 = New System.Windows.Forms.GroupBox()
        Me._txtP_1 = New System.Windows.Forms.TextBox()
        Me.FrameSeparateur = New System.Windows.Forms.GroupBox()
        Me.txtSeparateur = New System.Windows.Forms.TextBox()
        Me._FrameP_0 = New System.Windows.Forms.GroupBox()
        Me._txtP_0 = New System.Windows.Forms.TextBox()
        Me._FramePompe_1 = New System.Windows.Forms.GroupBox()
        Me.FrameTemp = New System.Windows.Forms.GroupBox()
        Me.txtTemp = New System.Windows.Forms.TextBox()
        Me._FramePompe_3 = New System.Windows.Forms.GroupBox()
        Me._txtPompe_1 = New System.Windows.Forms.TextBox()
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
        Me.Separateur = New QUARIDOR.Separateur()
        Me._Vanne_In_B_0 = New QUARIDOR.Vanne()
        Me._Vanne_In_A_1 = New QUARIDOR.Vanne()
        Me._Vanne_Out_A_0 = New QUARIDOR.Vanne()
        Me._Vanne_In_B_1 = New QUARIDOR.Vanne()
        Me._Vanne_In_A_0 = New QUARIDOR.Vanne()
        Me._Vanne_Out_B_1 = New QUARIDOR.Vanne()
        Me._Vanne_Out_A_1 = New QUARIDOR.Vanne()
        Me._Vanne_Out_B_0 = New QUARIDOR.Vanne()
        Me._ArrowFluide_1 = New QUARIDOR.Arrow()
        Me._Tub_Sep_11 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_1_2 = New QUARIDOR.Tubing()
        Me._Tub_Sep_3 = New QUARIDOR.Tubing()
        Me._Tubing_9 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_0_1 = New QUARIDOR.Tubing()
        Me._Tubing_12 = New QUARIDOR.Tubing()
        Me._Tubing_2 = New QUARIDOR.Tubing()
        Me._Tubing_0 = New QUARIDOR.Tubing()
        Me._Tubing_1 = New QUARIDOR.Tubing()
        Me._Tub_Sep_0 = New QUARIDOR.Tubing()
        Me._Tub_PompeSeparateur_0_3 = New QUARIDOR.Tubing()
        Me._Tub_Sep_10 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_0_3 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_0_4 = New QUARIDOR.Tubing()
        Me._Tubing_3 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_0_0 = New QUARIDOR.Tubing()
        Me._Tub_Sep_8 = New QUARIDOR.Tubing()
        Me._Tub_Sep_7 = New QUARIDOR.Tubing()
        Me._Tub_PompeSeparateur_0_0 = New QUARIDOR.Tubing()
        Me._Tub_PompeSeparateur_1_2 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_1_0 = New QUARIDOR.Tubing()
        Me._Tubing_8 = New QUARIDOR.Tubing()
        Me._Tub_PompeSeparateur_0_2 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_1_1 = New QUARIDOR.Tubing()
        Me._Tubing_10 = New QUARIDOR.Tubing()
        Me._Tubing_13 = New QUARIDOR.Tubing()
        Me._Tub_Sep_9 = New QUARIDOR.Tubing()
        Me._Tubing_6 = New QUARIDOR.Tubing()
        Me._Tub_Embout_1 = New QUARIDOR.Tubing()
        Me._Tubing_4 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_1_4 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_0_2 = New QUARIDOR.Tubing()
        Me._Tub_PompeSeparateur_0_1 = New QUARIDOR.Tubing()
        Me._Tub_Sep_6 = New QUARIDOR.Tubing()
        Me._Tub_Sep_1 = New QUARIDOR.Tubing()
        Me._Tub_Sep_12 = New QUARIDOR.Tubing()
        Me._Tub_Sep_4 = New QUARIDOR.Tubing()
        Me._Tub_Pompe_1_3 = New QUARIDOR.Tubing()
        Me._Tubing_11 = New QUARIDOR.Tubing()
        Me._Tub_Sep_2 = New QUARIDOR.Tubing()
        Me._Tub_Sep_5 = New QUARIDOR.Tubing()
        Me._Tub_PompeSeparateur_1_0 = New QUARIDOR.Tubing()
        Me._Tubing_5 = New QUARIDOR.Tubing()
        Me._Tub_Embout_0 = New QUARIDOR.Tubing()
        Me._Tub_PompeSeparateur_0_4 = New QUARIDOR.Tubing()
        Me._Tubing_7 = New QUARIDOR.Tubing()
        Me._Tub_PompeSeparateur_1_1 = New QUARIDOR.Tubing()
        Me._FramePompe_2.SuspendLayout()
        Me._FramePompe_0.SuspendLayout()
        Me._FrameP_1.SuspendLayout()
        Me.FrameSeparateur.SuspendLayout()
        Me._FrameP_0.SuspendLayout()
        Me._FramePompe_1.SuspendLayout()
        Me.FrameTemp.SuspendLayout()
        Me._FramePompe_3.SuspendLayout()
        CType(Me.ImageTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._Line2Pump_1, Me._Line1Pump_1, Me._Shape5Pump_1, Me._Shape4Pump_1, Me._Shape3Pump_1, Me._Shape2Pump_1})
        Me.ShapeContainer3.Size = New System.Drawing.Size(117, 52)
        Me.ShapeContainer3.TabIndex = 0
        Me.ShapeContainer3.TabStop = False
        '
        '_Line1Pump_1
        '
        Me._Line1Pump_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Line1Pump_1.Name = "_Line1Pump_1"
        Me._Line1Pump_1.X1 = 4
        Me._Line1Pump_1.X2 = 60
        Me._Line1Pump_1.Y1 = 15
        Me._Line1Pump_1.Y2 = 15
        '
        '_Shape5Pump_1
        '
        Me._Shape5Pump_1.BackColor = System.Drawing.SystemColors.Window
        Me._Shape5Pump_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shape5Pump_1.FillColor = System.Drawing.Color.Red
        Me._Shape5Pump_1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me._Shape5Pump_1.Location = New System.Drawing.Point(4, 27)
        Me._Shape5Pump_1.Name = "_Shape5Pump_1"
        Me._Shape5Pump_1.Size = New System.Drawing.Size(57, 17)
        '
        '_Shape4Pump_1
        '
        Me._Shape4Pump_1.BackColor = System.Drawing.SystemColors.Window
        Me._Shape4Pump_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shape4Pump_1.FillColor = System.Drawing.Color.Black
        Me._Shape4Pump_1.Location = New System.Drawing.Point(4, 27)
        Me._Shape4Pump_1.Name = "_Shape4Pump_1"
        Me._Shape4Pump_1.Size = New System.Drawing.Size(109, 17)
        '
        '_Shape3Pump_1
        '
        Me._Shape3Pump_1.BackColor = System.Drawing.SystemColors.Window
        Me._Shape3Pump_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shape3Pump_1.FillColor = System.Drawing.Color.Red
        Me._Shape3Pump_1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me._Shape3Pump_1.Location = New System.Drawing.Point(60, 7)
        Me._Shape3Pump_1.Name = "_Shape3Pump_1"
        Me._Shape3Pump_1.Size = New System.Drawing.Size(53, 17)
        '
        '_Shape2Pump_1
        '
        Me._Shape2Pump_1.BackColor = System.Drawing.SystemColors.Window
        Me._Shape2Pump_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shape2Pump_1.FillColor = System.Drawing.Color.Black
        Me._Shape2Pump_1.Location = New System.Drawing.Point(4, 7)
        Me._Shape2Pump_1.Name = "_Shape2Pump_1"
        Me._Shape2Pump_1.Size = New System.Drawing.Size(109, 17)
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._Shape2Pump_0, Me._Shape3Pump_0, Me._Shape4Pump_0, Me._Shape5Pump_0, Me._Line1Pump_0, Me._Line2Pump_0})
        Me.ShapeContainer2.Size = New System.Drawing.Size(117, 52)
        Me.ShapeContainer2.TabIndex = 0
        Me.ShapeContainer2.TabStop = False
        '
        '_Shape2Pump_0
        '
        Me._Shape2Pump_0.BackColor = System.Drawing.SystemColors.Window
        Me._Shape2Pump_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shape2Pump_0.FillColor = System.Drawing.Color.Black
        Me._Shape2Pump_0.Location = New System.Drawing.Point(4, 7)
        Me._Shape2Pump_0.Name = "_Shape2Pump_0"
        Me._Shape2Pump_0.Size = New System.Drawing.Size(109, 17)
        '
        '_Shape3Pump_0
        '
        Me._Shape3Pump_0.BackColor = System.Drawing.SystemColors.Window
        Me._Shape3Pump_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shape3Pump_0.FillColor = System.Drawing.Color.Blue
        Me._Shape3Pump_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me._Shape3Pump_0.Location = New System.Drawing.Point(60, 7)
        Me._Shape3Pump_0.Name = "_Shape3Pump_0"
        Me._Shape3Pump_0.Size = New System.Drawing.Size(53, 17)
        '
        '_Shape4Pump_0
        '
        Me._Shape4Pump_0.BackColor = System.Drawing.SystemColors.Window
        Me._Shape4Pump_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shape4Pump_0.FillColor = System.Drawing.Color.Black
        Me._Shape4Pump_0.Location = New System.Drawing.Point(4, 27)
        Me._Shape4Pump_0.Name = "_Shape4Pump_0"
        Me._Shape4Pump_0.Size = New System.Drawing.Size(109, 17)
        '
        '_Shape5Pump_0
        '
        Me._Shape5Pump_0.BackColor = System.Drawing.SystemColors.Window
        Me._Shape5Pump_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Shape5Pump_0.FillColor = System.Drawing.Color.Blue
        Me._Shape5Pump_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me._Shape5Pump_0.Location = New System.Drawing.Point(4, 27)
        Me._Shape5Pump_0.Name = "_Shape5Pump_0"
        Me._Shape5Pump_0.Size = New System.Drawing.Size(57, 17)
        '
        '_Line1Pump_0
        '
        Me._Line1Pump_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Line1Pump_0.Name = "_Line1Pump_0"
        Me._Line1Pump_0.X1 = 4
        Me._Line1Pump_0.X2 = 60
        Me._Line1Pump_0.Y1 = 15
        Me._Line1Pump_0.Y2 = 15
        '
        '_Line2Pump_0
        '
        Me._Line2Pump_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Line2Pump_0.Name = "_Line2Pump_0"
        Me._Line2Pump_0.X1 = 60
        Me._Line2Pump_0.X2 = 112
        Me._Line2Pump_0.Y1 = 35
        Me._Line2Pump_0.Y2 = 35
        '
        '_Line2Pump_1
        '
        Me._Line2Pump_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._Line2Pump_1.Name = "_Line2Pump_1"
        Me._Line2Pump_1.X1 = 60
        Me._Line2Pump_1.X2 = 112
        Me._Line2Pump_1.Y1 = 35
        Me._Line2Pump_1.Y2 = 35
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._LineP_0, Me.ShapeSample, Me._LineP_1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(629, 481)
        Me.ShapeContainer1.TabIndex = 81
        Me.ShapeContainer1.TabStop = False
        '
        '_LineP_0
        '
        Me._LineP_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._LineP_0.BorderWidth = 3
        Me._LineP_0.Name = "_LineP_0"
        Me._LineP_0.X1 = 212
        Me._LineP_0.X2 = 200
        Me._LineP_0.Y1 = 245
        Me._LineP_0.Y2 = 245
        '
        'ShapeSample
        '
        Me.ShapeSample.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ShapeSample.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.ShapeSample.BorderColor = System.Drawing.SystemColors.WindowText
        Me.ShapeSample.FillColor = System.Drawing.Color.Black
        Me.ShapeSample.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.DiagonalCross
        Me.ShapeSample.Location = New System.Drawing.Point(232, 216)
        Me.ShapeSample.Name = "ShapeSample"
        Me.ShapeSample.Size = New System.Drawing.Size(109, 56)
        '
        '_LineP_1
        '
        Me._LineP_1.BorderColor = System.Drawing.SystemColors.WindowText
        Me._LineP_1.BorderWidth = 3
        Me._LineP_1.Name = "_LineP_1"
        Me._LineP_1.X1 = 348
        Me._LineP_1.X2 = 224
        Me._LineP_1.Y1 = 184
        Me._LineP_1.Y2 = 184
        '
        '_FramePompe_2
        '
        Me._FramePompe_2.BackColor = System.Drawing.SystemColors.Control
        Me._FramePompe_2.Controls.Add(Me._txtPompe_0)
        Me._FramePompe_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FramePompe_2.Location = New System.Drawing.Point(36, 416)
        Me._FramePompe_2.Name = "_FramePompe_2"
        Me._FramePompe_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FramePompe_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FramePompe_2.Size = New System.Drawing.Size(85, 49)
        Me._FramePompe_2.TabIndex = 76
        Me._FramePompe_2.TabStop = False
        '
        '_txtPompe_0
        '
        Me._txtPompe_0.AcceptsReturn = True
        Me._txtPompe_0.BackColor = System.Drawing.Color.Black
        Me._txtPompe_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPompe_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPompe_0.ForeColor = System.Drawing.Color.Red
        Me._txtPompe_0.Location = New System.Drawing.Point(4, 12)
        Me._txtPompe_0.MaxLength = 0
        Me._txtPompe_0.Name = "_txtPompe_0"
        Me._txtPompe_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPompe_0.Size = New System.Drawing.Size(77, 20)
        Me._txtPompe_0.TabIndex = 77
        Me._txtPompe_0.Text = "0.000"
        Me._txtPompe_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TimerLabCon
        '
        Me.TimerLabCon.Interval = 1
        '
        '_FramePompe_0
        '
        Me._FramePompe_0.BackColor = System.Drawing.SystemColors.Control
        Me._FramePompe_0.Controls.Add(Me.ShapeContainer2)
        Me._FramePompe_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FramePompe_0.Location = New System.Drawing.Point(24, 348)
        Me._FramePompe_0.Name = "_FramePompe_0"
        Me._FramePompe_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FramePompe_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FramePompe_0.Size = New System.Drawing.Size(117, 65)
        Me._FramePompe_0.TabIndex = 72
        Me._FramePompe_0.TabStop = False
        Me._FramePompe_0.Text = "Pump fluid 1"
        '
        '_FrameP_1
        '
        Me._FrameP_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameP_1.Controls.Add(Me._txtP_1)
        Me._FrameP_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameP_1.Location = New System.Drawing.Point(240, 160)
        Me._FrameP_1.Name = "_FrameP_1"
        Me._FrameP_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameP_1.Size = New System.Drawing.Size(85, 49)
        Me._FrameP_1.TabIndex = 36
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
        Me._txtP_1.TabIndex = 37
        Me._txtP_1.Text = "0.000"
        Me._txtP_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FrameSeparateur
        '
        Me.FrameSeparateur.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSeparateur.Controls.Add(Me.txtSeparateur)
        Me.FrameSeparateur.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSeparateur.Location = New System.Drawing.Point(496, 216)
        Me.FrameSeparateur.Name = "FrameSeparateur"
        Me.FrameSeparateur.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSeparateur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSeparateur.Size = New System.Drawing.Size(85, 49)
        Me.FrameSeparateur.TabIndex = 41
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
        Me.txtSeparateur.TabIndex = 42
        Me.txtSeparateur.Text = "0.000"
        Me.txtSeparateur.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_FrameP_0
        '
        Me._FrameP_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameP_0.Controls.Add(Me._txtP_0)
        Me._FrameP_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameP_0.Location = New System.Drawing.Point(116, 220)
        Me._FrameP_0.Name = "_FrameP_0"
        Me._FrameP_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameP_0.Size = New System.Drawing.Size(85, 49)
        Me._FrameP_0.TabIndex = 34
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
        Me._txtP_0.TabIndex = 35
        Me._txtP_0.Text = "0.000"
        Me._txtP_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_FramePompe_1
        '
        Me._FramePompe_1.BackColor = System.Drawing.SystemColors.Control
        Me._FramePompe_1.Controls.Add(Me.ShapeContainer3)
        Me._FramePompe_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._FramePompe_1.Location = New System.Drawing.Point(24, 88)
        Me._FramePompe_1.Name = "_FramePompe_1"
        Me._FramePompe_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FramePompe_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FramePompe_1.Size = New System.Drawing.Size(117, 65)
        Me._FramePompe_1.TabIndex = 15
        Me._FramePompe_1.TabStop = False
        Me._FramePompe_1.Text = "Pump fluid 2"
        '
        'FrameTemp
        '
        Me.FrameTemp.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTemp.Controls.Add(Me.txtTemp)
        Me.FrameTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTemp.Location = New System.Drawing.Point(532, 28)
        Me.FrameTemp.Name = "FrameTemp"
        Me.FrameTemp.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameTemp.Size = New System.Drawing.Size(85, 49)
        Me.FrameTemp.TabIndex = 6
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
        Me.txtTemp.TabIndex = 7
        Me.txtTemp.Text = "0.000"
        Me.txtTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_FramePompe_3
        '
        Me._FramePompe_3.BackColor = System.Drawing.SystemColors.Control
        Me._FramePompe_3.Controls.Add(Me._txtPompe_1)
        Me._FramePompe_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FramePompe_3.Location = New System.Drawing.Point(36, 156)
        Me._FramePompe_3.Name = "_FramePompe_3"
        Me._FramePompe_3.Padding = New System.Windows.Forms.Padding(0)
        Me._FramePompe_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FramePompe_3.Size = New System.Drawing.Size(85, 49)
        Me._FramePompe_3.TabIndex = 32
        Me._FramePompe_3.TabStop = False
        '
        '_txtPompe_1
        '
        Me._txtPompe_1.AcceptsReturn = True
        Me._txtPompe_1.BackColor = System.Drawing.Color.Black
        Me._txtPompe_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPompe_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPompe_1.ForeColor = System.Drawing.Color.Red
        Me._txtPompe_1.Location = New System.Drawing.Point(4, 12)
        Me._txtPompe_1.MaxLength = 0
        Me._txtPompe_1.Name = "_txtPompe_1"
        Me._txtPompe_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPompe_1.Size = New System.Drawing.Size(77, 20)
        Me._txtPompe_1.TabIndex = 33
        Me._txtPompe_1.Text = "0.000"
        Me._txtPompe_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lbl_Out_A_1
        '
        Me._lbl_Out_A_1.AutoSize = True
        Me._lbl_Out_A_1.BackColor = System.Drawing.Color.Transparent
        Me._lbl_Out_A_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_Out_A_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_Out_A_1.Location = New System.Drawing.Point(376, 112)
        Me._lbl_Out_A_1.Name = "_lbl_Out_A_1"
        Me._lbl_Out_A_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_Out_A_1.Size = New System.Drawing.Size(41, 13)
        Me._lbl_Out_A_1.TabIndex = 16
        Me._lbl_Out_A_1.Text = "out A 2"
        Me._lbl_Out_A_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_Out_B_1
        '
        Me._lbl_Out_B_1.AutoSize = True
        Me._lbl_Out_B_1.BackColor = System.Drawing.Color.Transparent
        Me._lbl_Out_B_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_Out_B_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_Out_B_1.Location = New System.Drawing.Point(376, 64)
        Me._lbl_Out_B_1.Name = "_lbl_Out_B_1"
        Me._lbl_Out_B_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_Out_B_1.Size = New System.Drawing.Size(41, 13)
        Me._lbl_Out_B_1.TabIndex = 14
        Me._lbl_Out_B_1.Text = "out B 2"
        Me._lbl_Out_B_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_In_B_1
        '
        Me._lbl_In_B_1.AutoSize = True
        Me._lbl_In_B_1.BackColor = System.Drawing.Color.Transparent
        Me._lbl_In_B_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_In_B_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_In_B_1.Location = New System.Drawing.Point(175, 64)
        Me._lbl_In_B_1.Name = "_lbl_In_B_1"
        Me._lbl_In_B_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_In_B_1.Size = New System.Drawing.Size(34, 13)
        Me._lbl_In_B_1.TabIndex = 11
        Me._lbl_In_B_1.Text = "in B 2"
        Me._lbl_In_B_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_In_A_1
        '
        Me._lbl_In_A_1.AutoSize = True
        Me._lbl_In_A_1.BackColor = System.Drawing.Color.Transparent
        Me._lbl_In_A_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_In_A_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_In_A_1.Location = New System.Drawing.Point(175, 112)
        Me._lbl_In_A_1.Name = "_lbl_In_A_1"
        Me._lbl_In_A_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_In_A_1.Size = New System.Drawing.Size(34, 13)
        Me._lbl_In_A_1.TabIndex = 13
        Me._lbl_In_A_1.Text = "in A 2"
        Me._lbl_In_A_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_Out_A_0
        '
        Me._lbl_Out_A_0.AutoSize = True
        Me._lbl_Out_A_0.BackColor = System.Drawing.Color.Transparent
        Me._lbl_Out_A_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_Out_A_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_Out_A_0.Location = New System.Drawing.Point(377, 316)
        Me._lbl_Out_A_0.Name = "_lbl_Out_A_0"
        Me._lbl_Out_A_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_Out_A_0.Size = New System.Drawing.Size(41, 13)
        Me._lbl_Out_A_0.TabIndex = 70
        Me._lbl_Out_A_0.Text = "out A 1"
        Me._lbl_Out_A_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_Out_B_0
        '
        Me._lbl_Out_B_0.AutoSize = True
        Me._lbl_Out_B_0.BackColor = System.Drawing.Color.Transparent
        Me._lbl_Out_B_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_Out_B_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_Out_B_0.Location = New System.Drawing.Point(377, 360)
        Me._lbl_Out_B_0.Name = "_lbl_Out_B_0"
        Me._lbl_Out_B_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_Out_B_0.Size = New System.Drawing.Size(41, 13)
        Me._lbl_Out_B_0.TabIndex = 73
        Me._lbl_Out_B_0.Text = "out B 1"
        Me._lbl_Out_B_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_In_B_0
        '
        Me._lbl_In_B_0.AutoSize = True
        Me._lbl_In_B_0.BackColor = System.Drawing.Color.Transparent
        Me._lbl_In_B_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_In_B_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_In_B_0.Location = New System.Drawing.Point(176, 360)
        Me._lbl_In_B_0.Name = "_lbl_In_B_0"
        Me._lbl_In_B_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_In_B_0.Size = New System.Drawing.Size(34, 13)
        Me._lbl_In_B_0.TabIndex = 55
        Me._lbl_In_B_0.Text = "in B 1"
        Me._lbl_In_B_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_In_A_0
        '
        Me._lbl_In_A_0.AutoSize = True
        Me._lbl_In_A_0.BackColor = System.Drawing.Color.Transparent
        Me._lbl_In_A_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_In_A_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_In_A_0.Location = New System.Drawing.Point(176, 316)
        Me._lbl_In_A_0.Name = "_lbl_In_A_0"
        Me._lbl_In_A_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_In_A_0.Size = New System.Drawing.Size(34, 13)
        Me._lbl_In_A_0.TabIndex = 53
        Me._lbl_In_A_0.Text = "in A 1"
        Me._lbl_In_A_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ImageTemp
        '
        Me.ImageTemp.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageTemp.Image = CType(resources.GetObject("ImageTemp.Image"), System.Drawing.Image)
        Me.ImageTemp.Location = New System.Drawing.Point(504, 16)
        Me.ImageTemp.Name = "ImageTemp"
        Me.ImageTemp.Size = New System.Drawing.Size(21, 62)
        Me.ImageTemp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImageTemp.TabIndex = 80
        Me.ImageTemp.TabStop = False
        '
        '_ArrowFluide_2
        '
        Me._ArrowFluide_2.BackColor = System.Drawing.Color.Transparent
        Me._ArrowFluide_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._ArrowFluide_2.Color = System.Drawing.Color.Red
        Me._ArrowFluide_2.ForeColor = System.Drawing.Color.Transparent
        Me._ArrowFluide_2.Head0 = True
        Me._ArrowFluide_2.Head1 = True
        Me._ArrowFluide_2.HeadSize = False
        Me._ArrowFluide_2.LineWidth = 3
        Me._ArrowFluide_2.Location = New System.Drawing.Point(232, 216)
        Me._ArrowFluide_2.Name = "_ArrowFluide_2"
        Me._ArrowFluide_2.Size = New System.Drawing.Size(109, 28)
        Me._ArrowFluide_2.TabIndex = 39
        Me._ArrowFluide_2.Visible = False
        '
        'Separateur
        '
        Me.Separateur.fluidscolor_1 = System.Drawing.Color.Empty
        Me.Separateur.fluidscolor_2 = System.Drawing.Color.Empty
        Me.Separateur.FracFluid_1 = 0.5R
        Me.Separateur.Location = New System.Drawing.Point(472, 104)
        Me.Separateur.Name = "Separateur"
        Me.Separateur.Size = New System.Drawing.Size(21, 280)
        Me.Separateur.TabIndex = 49
        Me.Separateur.vertical = True
        '
        '_Vanne_In_B_0
        '
        Me._Vanne_In_B_0.Closed = True
        Me._Vanne_In_B_0.ContourWidth = 1
        Me._Vanne_In_B_0.LineWidth = 6
        Me._Vanne_In_B_0.Location = New System.Drawing.Point(176, 375)
        Me._Vanne_In_B_0.Name = "_Vanne_In_B_0"
        Me._Vanne_In_B_0.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_In_B_0.TabIndex = 74
        '
        '_Vanne_In_A_1
        '
        Me._Vanne_In_A_1.Closed = True
        Me._Vanne_In_A_1.ContourWidth = 1
        Me._Vanne_In_A_1.LineWidth = 6
        Me._Vanne_In_A_1.Location = New System.Drawing.Point(176, 126)
        Me._Vanne_In_A_1.Name = "_Vanne_In_A_1"
        Me._Vanne_In_A_1.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_In_A_1.TabIndex = 17
        '
        '_Vanne_Out_A_0
        '
        Me._Vanne_Out_A_0.Closed = True
        Me._Vanne_Out_A_0.ContourWidth = 1
        Me._Vanne_Out_A_0.LineWidth = 6
        Me._Vanne_Out_A_0.Location = New System.Drawing.Point(380, 287)
        Me._Vanne_Out_A_0.Name = "_Vanne_Out_A_0"
        Me._Vanne_Out_A_0.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_Out_A_0.TabIndex = 45
        '
        '_Vanne_In_B_1
        '
        Me._Vanne_In_B_1.Closed = True
        Me._Vanne_In_B_1.ContourWidth = 1
        Me._Vanne_In_B_1.LineWidth = 6
        Me._Vanne_In_B_1.Location = New System.Drawing.Point(176, 35)
        Me._Vanne_In_B_1.Name = "_Vanne_In_B_1"
        Me._Vanne_In_B_1.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_In_B_1.TabIndex = 2
        '
        '_Vanne_In_A_0
        '
        Me._Vanne_In_A_0.Closed = True
        Me._Vanne_In_A_0.ContourWidth = 1
        Me._Vanne_In_A_0.LineWidth = 6
        Me._Vanne_In_A_0.Location = New System.Drawing.Point(176, 287)
        Me._Vanne_In_A_0.Name = "_Vanne_In_A_0"
        Me._Vanne_In_A_0.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_In_A_0.TabIndex = 44
        '
        '_Vanne_Out_B_1
        '
        Me._Vanne_Out_B_1.Closed = True
        Me._Vanne_Out_B_1.ContourWidth = 1
        Me._Vanne_Out_B_1.LineWidth = 6
        Me._Vanne_Out_B_1.Location = New System.Drawing.Point(380, 35)
        Me._Vanne_Out_B_1.Name = "_Vanne_Out_B_1"
        Me._Vanne_Out_B_1.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_Out_B_1.TabIndex = 4
        '
        '_Vanne_Out_A_1
        '
        Me._Vanne_Out_A_1.Closed = True
        Me._Vanne_Out_A_1.ContourWidth = 1
        Me._Vanne_Out_A_1.LineWidth = 6
        Me._Vanne_Out_A_1.Location = New System.Drawing.Point(380, 126)
        Me._Vanne_Out_A_1.Name = "_Vanne_Out_A_1"
        Me._Vanne_Out_A_1.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_Out_A_1.TabIndex = 18
        '
        '_Vanne_Out_B_0
        '
        Me._Vanne_Out_B_0.Closed = True
        Me._Vanne_Out_B_0.ContourWidth = 1
        Me._Vanne_Out_B_0.LineWidth = 6
        Me._Vanne_Out_B_0.Location = New System.Drawing.Point(380, 375)
        Me._Vanne_Out_B_0.Name = "_Vanne_Out_B_0"
        Me._Vanne_Out_B_0.Size = New System.Drawing.Size(27, 27)
        Me._Vanne_Out_B_0.TabIndex = 75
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
        Me._ArrowFluide_1.Location = New System.Drawing.Point(232, 240)
        Me._ArrowFluide_1.Name = "_ArrowFluide_1"
        Me._ArrowFluide_1.Size = New System.Drawing.Size(109, 28)
        Me._ArrowFluide_1.TabIndex = 43
        Me._ArrowFluide_1.Visible = False
        '
        '_Tub_Sep_11
        '
        Me._Tub_Sep_11.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_11.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_11.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_11.FluidsNb = 0!
        Me._Tub_Sep_11.Location = New System.Drawing.Point(420, 96)
        Me._Tub_Sep_11.Name = "_Tub_Sep_11"
        Me._Tub_Sep_11.nbFluids_1 = 0
        Me._Tub_Sep_11.nbFluids_2 = 0
        Me._Tub_Sep_11.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_11.RectangleShapeSize = New System.Drawing.Point(21, 5)
        Me._Tub_Sep_11.Size = New System.Drawing.Size(21, 5)
        Me._Tub_Sep_11.TabIndex = 30
        Me._Tub_Sep_11.TireLength = 10.0R
        Me._Tub_Sep_11.TubingHeight = 0.0R
        Me._Tub_Sep_11.TubingWidth = 0.0R
        '
        '_Tub_Pompe_1_2
        '
        Me._Tub_Pompe_1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_1_2.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_1_2.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_1_2.FluidsNb = 2!
        Me._Tub_Pompe_1_2.Location = New System.Drawing.Point(160, 52)
        Me._Tub_Pompe_1_2.Name = "_Tub_Pompe_1_2"
        Me._Tub_Pompe_1_2.nbFluids_1 = &H0
        Me._Tub_Pompe_1_2.nbFluids_2 = &H1
        Me._Tub_Pompe_1_2.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_1_2.RectangleShapeSize = New System.Drawing.Point(5, 85)
        Me._Tub_Pompe_1_2.Size = New System.Drawing.Size(5, 85)
        Me._Tub_Pompe_1_2.TabIndex = 8
        Me._Tub_Pompe_1_2.TireLength = 10.0R
        Me._Tub_Pompe_1_2.TubingHeight = 0.0R
        Me._Tub_Pompe_1_2.TubingWidth = 0.0R
        '
        '_Tub_Sep_3
        '
        Me._Tub_Sep_3.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_3.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_3.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_3.FluidsNb = 0!
        Me._Tub_Sep_3.Location = New System.Drawing.Point(416, 300)
        Me._Tub_Sep_3.Name = "_Tub_Sep_3"
        Me._Tub_Sep_3.nbFluids_1 = 0
        Me._Tub_Sep_3.nbFluids_2 = 0
        Me._Tub_Sep_3.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_3.RectangleShapeSize = New System.Drawing.Point(5, 47)
        Me._Tub_Sep_3.Size = New System.Drawing.Size(5, 47)
        Me._Tub_Sep_3.TabIndex = 22
        Me._Tub_Sep_3.TireLength = 10.0R
        Me._Tub_Sep_3.TubingHeight = 0.0R
        Me._Tub_Sep_3.TubingWidth = 0.0R
        '
        '_Tubing_9
        '
        Me._Tubing_9.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_9.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_9.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_9.FluidsNb = 0!
        Me._Tubing_9.Location = New System.Drawing.Point(348, 51)
        Me._Tubing_9.Name = "_Tubing_9"
        Me._Tubing_9.nbFluids_1 = 0
        Me._Tubing_9.nbFluids_2 = 0
        Me._Tubing_9.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_9.RectangleShapeSize = New System.Drawing.Point(5, 81)
        Me._Tubing_9.Size = New System.Drawing.Size(5, 81)
        Me._Tubing_9.TabIndex = 65
        Me._Tubing_9.TireLength = 10.0R
        Me._Tubing_9.TubingHeight = 0.0R
        Me._Tubing_9.TubingWidth = 0.0R
        '
        '_Tub_Pompe_0_1
        '
        Me._Tub_Pompe_0_1.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_0_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_0_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_0_1.FluidsNb = 1!
        Me._Tub_Pompe_0_1.Location = New System.Drawing.Point(160, 388)
        Me._Tub_Pompe_0_1.Name = "_Tub_Pompe_0_1"
        Me._Tub_Pompe_0_1.nbFluids_1 = &H1
        Me._Tub_Pompe_0_1.nbFluids_2 = &H0
        Me._Tub_Pompe_0_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_0_1.RectangleShapeSize = New System.Drawing.Point(17, 5)
        Me._Tub_Pompe_0_1.Size = New System.Drawing.Size(17, 5)
        Me._Tub_Pompe_0_1.TabIndex = 50
        Me._Tub_Pompe_0_1.TireLength = 10.0R
        Me._Tub_Pompe_0_1.TubingHeight = 0.0R
        Me._Tub_Pompe_0_1.TubingWidth = 0.0R
        '
        '_Tubing_12
        '
        Me._Tubing_12.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_12.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_12.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_12.FluidsNb = 0!
        Me._Tubing_12.Location = New System.Drawing.Point(220, 140)
        Me._Tubing_12.Name = "_Tubing_12"
        Me._Tubing_12.nbFluids_1 = 0
        Me._Tubing_12.nbFluids_2 = 0
        Me._Tubing_12.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_12.RectangleShapeSize = New System.Drawing.Point(5, 77)
        Me._Tubing_12.Size = New System.Drawing.Size(5, 77)
        Me._Tubing_12.TabIndex = 67
        Me._Tubing_12.TireLength = 10.0R
        Me._Tubing_12.TubingHeight = 0.0R
        Me._Tubing_12.TubingWidth = 0.0R
        '
        '_Tubing_2
        '
        Me._Tubing_2.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_2.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_2.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_2.FluidsNb = 0!
        Me._Tubing_2.Location = New System.Drawing.Point(348, 312)
        Me._Tubing_2.Name = "_Tubing_2"
        Me._Tubing_2.nbFluids_1 = 0
        Me._Tubing_2.nbFluids_2 = 0
        Me._Tubing_2.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_2.RectangleShapeSize = New System.Drawing.Point(5, 77)
        Me._Tubing_2.Size = New System.Drawing.Size(5, 77)
        Me._Tubing_2.TabIndex = 58
        Me._Tubing_2.TireLength = 10.0R
        Me._Tubing_2.TubingHeight = 0.0R
        Me._Tubing_2.TubingWidth = 0.0R
        '
        '_Tubing_0
        '
        Me._Tubing_0.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_0.FluidsNb = 0!
        Me._Tubing_0.Location = New System.Drawing.Point(200, 388)
        Me._Tubing_0.Name = "_Tubing_0"
        Me._Tubing_0.nbFluids_1 = 0
        Me._Tubing_0.nbFluids_2 = 0
        Me._Tubing_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_0.RectangleShapeSize = New System.Drawing.Point(145, 5)
        Me._Tubing_0.Size = New System.Drawing.Size(145, 5)
        Me._Tubing_0.TabIndex = 56
        Me._Tubing_0.TireLength = 10.0R
        Me._Tubing_0.TubingHeight = 0.0R
        Me._Tubing_0.TubingWidth = 0.0R
        '
        '_Tubing_1
        '
        Me._Tubing_1.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_1.FluidsNb = 0!
        Me._Tubing_1.Location = New System.Drawing.Point(340, 388)
        Me._Tubing_1.Name = "_Tubing_1"
        Me._Tubing_1.nbFluids_1 = 0
        Me._Tubing_1.nbFluids_2 = 0
        Me._Tubing_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_1.RectangleShapeSize = New System.Drawing.Point(41, 5)
        Me._Tubing_1.Size = New System.Drawing.Size(41, 5)
        Me._Tubing_1.TabIndex = 57
        Me._Tubing_1.TireLength = 10.0R
        Me._Tubing_1.TubingHeight = 0.0R
        Me._Tubing_1.TubingWidth = 0.0R
        '
        '_Tub_Sep_0
        '
        Me._Tub_Sep_0.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_0.FluidsNb = 0!
        Me._Tub_Sep_0.Location = New System.Drawing.Point(404, 388)
        Me._Tub_Sep_0.Name = "_Tub_Sep_0"
        Me._Tub_Sep_0.nbFluids_1 = 0
        Me._Tub_Sep_0.nbFluids_2 = 0
        Me._Tub_Sep_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_0.RectangleShapeSize = New System.Drawing.Point(13, 5)
        Me._Tub_Sep_0.Size = New System.Drawing.Size(13, 5)
        Me._Tub_Sep_0.TabIndex = 19
        Me._Tub_Sep_0.TireLength = 10.0R
        Me._Tub_Sep_0.TubingHeight = 0.0R
        Me._Tub_Sep_0.TubingWidth = 0.0R
        '
        '_Tub_PompeSeparateur_0_3
        '
        Me._Tub_PompeSeparateur_0_3.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_PompeSeparateur_0_3.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_PompeSeparateur_0_3.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_PompeSeparateur_0_3.FluidsNb = 1!
        Me._Tub_PompeSeparateur_0_3.Location = New System.Drawing.Point(12, 472)
        Me._Tub_PompeSeparateur_0_3.Name = "_Tub_PompeSeparateur_0_3"
        Me._Tub_PompeSeparateur_0_3.nbFluids_1 = &H1
        Me._Tub_PompeSeparateur_0_3.nbFluids_2 = &H0
        Me._Tub_PompeSeparateur_0_3.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_PompeSeparateur_0_3.RectangleShapeSize = New System.Drawing.Point(473, 5)
        Me._Tub_PompeSeparateur_0_3.Size = New System.Drawing.Size(473, 5)
        Me._Tub_PompeSeparateur_0_3.TabIndex = 78
        Me._Tub_PompeSeparateur_0_3.TireLength = 0.0R
        Me._Tub_PompeSeparateur_0_3.TubingHeight = 0.0R
        Me._Tub_PompeSeparateur_0_3.TubingWidth = 0.0R
        '
        '_Tub_Sep_10
        '
        Me._Tub_Sep_10.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_10.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_10.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_10.FluidsNb = 0!
        Me._Tub_Sep_10.Location = New System.Drawing.Point(416, 100)
        Me._Tub_Sep_10.Name = "_Tub_Sep_10"
        Me._Tub_Sep_10.nbFluids_1 = 0
        Me._Tub_Sep_10.nbFluids_2 = 0
        Me._Tub_Sep_10.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_10.RectangleShapeSize = New System.Drawing.Point(5, 42)
        Me._Tub_Sep_10.Size = New System.Drawing.Size(5, 42)
        Me._Tub_Sep_10.TabIndex = 29
        Me._Tub_Sep_10.TireLength = 10.0R
        Me._Tub_Sep_10.TubingHeight = 0.0R
        Me._Tub_Sep_10.TubingWidth = 0.0R
        '
        '_Tub_Pompe_0_3
        '
        Me._Tub_Pompe_0_3.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_0_3.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_0_3.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_0_3.FluidsNb = 1!
        Me._Tub_Pompe_0_3.Location = New System.Drawing.Point(160, 300)
        Me._Tub_Pompe_0_3.Name = "_Tub_Pompe_0_3"
        Me._Tub_Pompe_0_3.nbFluids_1 = &H1
        Me._Tub_Pompe_0_3.nbFluids_2 = &H0
        Me._Tub_Pompe_0_3.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_0_3.RectangleShapeSize = New System.Drawing.Point(160, 43)
        Me._Tub_Pompe_0_3.Size = New System.Drawing.Size(17, 5)
        Me._Tub_Pompe_0_3.TabIndex = 52
        Me._Tub_Pompe_0_3.TireLength = 10.0R
        Me._Tub_Pompe_0_3.TubingHeight = 0.0R
        Me._Tub_Pompe_0_3.TubingWidth = 0.0R
        '
        '_Tub_Pompe_0_4
        '
        Me._Tub_Pompe_0_4.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_0_4.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_0_4.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_0_4.FluidsNb = 1!
        Me._Tub_Pompe_0_4.Location = New System.Drawing.Point(60, 324)
        Me._Tub_Pompe_0_4.Name = "_Tub_Pompe_0_4"
        Me._Tub_Pompe_0_4.nbFluids_1 = &H1
        Me._Tub_Pompe_0_4.nbFluids_2 = &H0
        Me._Tub_Pompe_0_4.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_0_4.RectangleShapeSize = New System.Drawing.Point(5, 25)
        Me._Tub_Pompe_0_4.Size = New System.Drawing.Size(5, 25)
        Me._Tub_Pompe_0_4.TabIndex = 54
        Me._Tub_Pompe_0_4.TireLength = 10.0R
        Me._Tub_Pompe_0_4.TubingHeight = 0.0R
        Me._Tub_Pompe_0_4.TubingWidth = 0.0R
        '
        '_Tubing_3
        '
        Me._Tubing_3.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_3.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_3.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_3.FluidsNb = 0!
        Me._Tubing_3.Location = New System.Drawing.Point(348, 272)
        Me._Tubing_3.Name = "_Tubing_3"
        Me._Tubing_3.nbFluids_1 = 0
        Me._Tubing_3.nbFluids_2 = 0
        Me._Tubing_3.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_3.RectangleShapeSize = New System.Drawing.Point(160, 43)
        Me._Tubing_3.Size = New System.Drawing.Size(5, 21)
        Me._Tubing_3.TabIndex = 59
        Me._Tubing_3.TireLength = 10.0R
        Me._Tubing_3.TubingHeight = 0.0R
        Me._Tubing_3.TubingWidth = 0.0R
        '
        '_Tub_Pompe_0_0
        '
        Me._Tub_Pompe_0_0.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_0_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_0_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_0_0.FluidsNb = 1!
        Me._Tub_Pompe_0_0.Location = New System.Drawing.Point(64, 324)
        Me._Tub_Pompe_0_0.Name = "_Tub_Pompe_0_0"
        Me._Tub_Pompe_0_0.nbFluids_1 = &H1
        Me._Tub_Pompe_0_0.nbFluids_2 = &H0
        Me._Tub_Pompe_0_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_0_0.RectangleShapeSize = New System.Drawing.Point(97, 5)
        Me._Tub_Pompe_0_0.Size = New System.Drawing.Size(97, 5)
        Me._Tub_Pompe_0_0.TabIndex = 47
        Me._Tub_Pompe_0_0.TireLength = 10.0R
        Me._Tub_Pompe_0_0.TubingHeight = 0.0R
        Me._Tub_Pompe_0_0.TubingWidth = 0.0R
        '
        '_Tub_Sep_8
        '
        Me._Tub_Sep_8.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_8.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_8.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_8.FluidsNb = 0!
        Me._Tub_Sep_8.Location = New System.Drawing.Point(416, 48)
        Me._Tub_Sep_8.Name = "_Tub_Sep_8"
        Me._Tub_Sep_8.nbFluids_1 = 0
        Me._Tub_Sep_8.nbFluids_2 = 0
        Me._Tub_Sep_8.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_8.RectangleShapeSize = New System.Drawing.Point(5, 55)
        Me._Tub_Sep_8.Size = New System.Drawing.Size(5, 55)
        Me._Tub_Sep_8.TabIndex = 27
        Me._Tub_Sep_8.TireLength = 10.0R
        Me._Tub_Sep_8.TubingHeight = 0.0R
        Me._Tub_Sep_8.TubingWidth = 0.0R
        '
        '_Tub_Sep_7
        '
        Me._Tub_Sep_7.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_7.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_7.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_7.FluidsNb = 0!
        Me._Tub_Sep_7.Location = New System.Drawing.Point(404, 48)
        Me._Tub_Sep_7.Name = "_Tub_Sep_7"
        Me._Tub_Sep_7.nbFluids_1 = 0
        Me._Tub_Sep_7.nbFluids_2 = 0
        Me._Tub_Sep_7.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_7.RectangleShapeSize = New System.Drawing.Point(13, 5)
        Me._Tub_Sep_7.Size = New System.Drawing.Size(13, 5)
        Me._Tub_Sep_7.TabIndex = 26
        Me._Tub_Sep_7.TireLength = 10.0R
        Me._Tub_Sep_7.TubingHeight = 0.0R
        Me._Tub_Sep_7.TubingWidth = 0.0R
        '
        '_Tub_PompeSeparateur_0_0
        '
        Me._Tub_PompeSeparateur_0_0.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_PompeSeparateur_0_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_PompeSeparateur_0_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_PompeSeparateur_0_0.FluidsNb = 1!
        Me._Tub_PompeSeparateur_0_0.Location = New System.Drawing.Point(40, 328)
        Me._Tub_PompeSeparateur_0_0.Name = "_Tub_PompeSeparateur_0_0"
        Me._Tub_PompeSeparateur_0_0.nbFluids_1 = &H1
        Me._Tub_PompeSeparateur_0_0.nbFluids_2 = &H0
        Me._Tub_PompeSeparateur_0_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_PompeSeparateur_0_0.RectangleShapeSize = New System.Drawing.Point(5, 21)
        Me._Tub_PompeSeparateur_0_0.Size = New System.Drawing.Size(5, 21)
        Me._Tub_PompeSeparateur_0_0.TabIndex = 48
        Me._Tub_PompeSeparateur_0_0.TireLength = 10.0R
        Me._Tub_PompeSeparateur_0_0.TubingHeight = 0.0R
        Me._Tub_PompeSeparateur_0_0.TubingWidth = 0.0R
        '
        '_Tub_PompeSeparateur_1_2
        '
        Me._Tub_PompeSeparateur_1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_PompeSeparateur_1_2.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_PompeSeparateur_1_2.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_PompeSeparateur_1_2.FluidsNb = 2!
        Me._Tub_PompeSeparateur_1_2.Location = New System.Drawing.Point(480, 16)
        Me._Tub_PompeSeparateur_1_2.Name = "_Tub_PompeSeparateur_1_2"
        Me._Tub_PompeSeparateur_1_2.nbFluids_1 = &H0
        Me._Tub_PompeSeparateur_1_2.nbFluids_2 = &H1
        Me._Tub_PompeSeparateur_1_2.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_PompeSeparateur_1_2.RectangleShapeSize = New System.Drawing.Point(5, 89)
        Me._Tub_PompeSeparateur_1_2.Size = New System.Drawing.Size(5, 89)
        Me._Tub_PompeSeparateur_1_2.TabIndex = 12
        Me._Tub_PompeSeparateur_1_2.TireLength = 10.0R
        Me._Tub_PompeSeparateur_1_2.TubingHeight = 0.0R
        Me._Tub_PompeSeparateur_1_2.TubingWidth = 0.0R
        '
        '_Tub_Pompe_1_0
        '
        Me._Tub_Pompe_1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_1_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_1_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_1_0.FluidsNb = 2!
        Me._Tub_Pompe_1_0.Location = New System.Drawing.Point(60, 64)
        Me._Tub_Pompe_1_0.Name = "_Tub_Pompe_1_0"
        Me._Tub_Pompe_1_0.nbFluids_1 = &H0
        Me._Tub_Pompe_1_0.nbFluids_2 = &H1
        Me._Tub_Pompe_1_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_1_0.RectangleShapeSize = New System.Drawing.Point(101, 5)
        Me._Tub_Pompe_1_0.Size = New System.Drawing.Size(101, 5)
        Me._Tub_Pompe_1_0.TabIndex = 5
        Me._Tub_Pompe_1_0.TireLength = 10.0R
        Me._Tub_Pompe_1_0.TubingHeight = 0.0R
        Me._Tub_Pompe_1_0.TubingWidth = 0.0R
        '
        '_Tubing_8
        '
        Me._Tubing_8.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_8.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_8.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_8.FluidsNb = 0!
        Me._Tubing_8.Location = New System.Drawing.Point(340, 48)
        Me._Tubing_8.Name = "_Tubing_8"
        Me._Tubing_8.nbFluids_1 = 0
        Me._Tubing_8.nbFluids_2 = 0
        Me._Tubing_8.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_8.RectangleShapeSize = New System.Drawing.Point(41, 5)
        Me._Tubing_8.Size = New System.Drawing.Size(41, 5)
        Me._Tubing_8.TabIndex = 64
        Me._Tubing_8.TireLength = 10.0R
        Me._Tubing_8.TubingHeight = 0.0R
        Me._Tubing_8.TubingWidth = 0.0R
        '
        '_Tub_PompeSeparateur_0_2
        '
        Me._Tub_PompeSeparateur_0_2.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_PompeSeparateur_0_2.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_PompeSeparateur_0_2.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_PompeSeparateur_0_2.FluidsNb = 1!
        Me._Tub_PompeSeparateur_0_2.Location = New System.Drawing.Point(9, 324)
        Me._Tub_PompeSeparateur_0_2.Name = "_Tub_PompeSeparateur_0_2"
        Me._Tub_PompeSeparateur_0_2.nbFluids_1 = &H1
        Me._Tub_PompeSeparateur_0_2.nbFluids_2 = &H0
        Me._Tub_PompeSeparateur_0_2.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_PompeSeparateur_0_2.RectangleShapeSize = New System.Drawing.Point(5, 153)
        Me._Tub_PompeSeparateur_0_2.Size = New System.Drawing.Size(5, 153)
        Me._Tub_PompeSeparateur_0_2.TabIndex = 71
        Me._Tub_PompeSeparateur_0_2.TireLength = 10.0R
        Me._Tub_PompeSeparateur_0_2.TubingHeight = 0.0R
        Me._Tub_PompeSeparateur_0_2.TubingWidth = 0.0R
        '
        '_Tub_Pompe_1_1
        '
        Me._Tub_Pompe_1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_1_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_1_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_1_1.FluidsNb = 2!
        Me._Tub_Pompe_1_1.Location = New System.Drawing.Point(160, 48)
        Me._Tub_Pompe_1_1.Name = "_Tub_Pompe_1_1"
        Me._Tub_Pompe_1_1.nbFluids_1 = &H0
        Me._Tub_Pompe_1_1.nbFluids_2 = &H1
        Me._Tub_Pompe_1_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_1_1.RectangleShapeSize = New System.Drawing.Point(17, 5)
        Me._Tub_Pompe_1_1.Size = New System.Drawing.Size(17, 5)
        Me._Tub_Pompe_1_1.TabIndex = 3
        Me._Tub_Pompe_1_1.TireLength = 10.0R
        Me._Tub_Pompe_1_1.TubingHeight = 0.0R
        Me._Tub_Pompe_1_1.TubingWidth = 0.0R
        '
        '_Tubing_10
        '
        Me._Tubing_10.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_10.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_10.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_10.FluidsNb = 0!
        Me._Tubing_10.Location = New System.Drawing.Point(348, 148)
        Me._Tubing_10.Name = "_Tubing_10"
        Me._Tubing_10.nbFluids_1 = 0
        Me._Tubing_10.nbFluids_2 = 0
        Me._Tubing_10.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_10.RectangleShapeSize = New System.Drawing.Point(5, 69)
        Me._Tubing_10.Size = New System.Drawing.Size(5, 69)
        Me._Tubing_10.TabIndex = 66
        Me._Tubing_10.TireLength = 10.0R
        Me._Tubing_10.TubingHeight = 0.0R
        Me._Tubing_10.TubingWidth = 0.0R
        '
        '_Tubing_13
        '
        Me._Tubing_13.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_13.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_13.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_13.FluidsNb = 0!
        Me._Tubing_13.Location = New System.Drawing.Point(212, 137)
        Me._Tubing_13.Name = "_Tubing_13"
        Me._Tubing_13.nbFluids_1 = 0
        Me._Tubing_13.nbFluids_2 = 0
        Me._Tubing_13.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_13.RectangleShapeSize = New System.Drawing.Point(173, 5)
        Me._Tubing_13.Size = New System.Drawing.Size(173, 5)
        Me._Tubing_13.TabIndex = 69
        Me._Tubing_13.TireLength = 10.0R
        Me._Tubing_13.TubingHeight = 0.0R
        Me._Tubing_13.TubingWidth = 0.0R
        '
        '_Tub_Sep_9
        '
        Me._Tub_Sep_9.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_9.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_9.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_9.FluidsNb = 0!
        Me._Tub_Sep_9.Location = New System.Drawing.Point(404, 137)
        Me._Tub_Sep_9.Name = "_Tub_Sep_9"
        Me._Tub_Sep_9.nbFluids_1 = 0
        Me._Tub_Sep_9.nbFluids_2 = 0
        Me._Tub_Sep_9.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_9.RectangleShapeSize = New System.Drawing.Point(13, 5)
        Me._Tub_Sep_9.Size = New System.Drawing.Size(13, 5)
        Me._Tub_Sep_9.TabIndex = 28
        Me._Tub_Sep_9.TireLength = 10.0R
        Me._Tub_Sep_9.TubingHeight = 0.0R
        Me._Tub_Sep_9.TubingWidth = 0.0R
        '
        '_Tubing_6
        '
        Me._Tubing_6.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_6.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_6.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_6.FluidsNb = 0!
        Me._Tubing_6.Location = New System.Drawing.Point(212, 300)
        Me._Tubing_6.Name = "_Tubing_6"
        Me._Tubing_6.nbFluids_1 = 0
        Me._Tubing_6.nbFluids_2 = 0
        Me._Tubing_6.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_6.RectangleShapeSize = New System.Drawing.Point(169, 5)
        Me._Tubing_6.Size = New System.Drawing.Size(169, 5)
        Me._Tubing_6.TabIndex = 62
        Me._Tubing_6.TireLength = 10.0R
        Me._Tubing_6.TubingHeight = 0.0R
        Me._Tubing_6.TubingWidth = 0.0R
        '
        '_Tub_Embout_1
        '
        Me._Tub_Embout_1.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Embout_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Embout_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Embout_1.FluidsNb = 0!
        Me._Tub_Embout_1.Location = New System.Drawing.Point(340, 216)
        Me._Tub_Embout_1.Name = "_Tub_Embout_1"
        Me._Tub_Embout_1.nbFluids_1 = 0
        Me._Tub_Embout_1.nbFluids_2 = 0
        Me._Tub_Embout_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Embout_1.RectangleShapeSize = New System.Drawing.Point(21, 57)
        Me._Tub_Embout_1.Size = New System.Drawing.Size(21, 57)
        Me._Tub_Embout_1.TabIndex = 40
        Me._Tub_Embout_1.TireLength = 10.0R
        Me._Tub_Embout_1.TubingHeight = 0.0R
        Me._Tub_Embout_1.TubingWidth = 0.0R
        '
        '_Tubing_4
        '
        Me._Tubing_4.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_4.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_4.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_4.FluidsNb = 0!
        Me._Tubing_4.Location = New System.Drawing.Point(200, 300)
        Me._Tubing_4.Name = "_Tubing_4"
        Me._Tubing_4.nbFluids_1 = 0
        Me._Tubing_4.nbFluids_2 = 0
        Me._Tubing_4.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_4.RectangleShapeSize = New System.Drawing.Point(13, 5)
        Me._Tubing_4.Size = New System.Drawing.Size(13, 5)
        Me._Tubing_4.TabIndex = 60
        Me._Tubing_4.TireLength = 10.0R
        Me._Tubing_4.TubingHeight = 0.0R
        Me._Tubing_4.TubingWidth = 0.0R
        '
        '_Tub_Pompe_1_4
        '
        Me._Tub_Pompe_1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_1_4.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_1_4.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_1_4.FluidsNb = 2!
        Me._Tub_Pompe_1_4.Location = New System.Drawing.Point(57, 64)
        Me._Tub_Pompe_1_4.Name = "_Tub_Pompe_1_4"
        Me._Tub_Pompe_1_4.nbFluids_1 = &H0
        Me._Tub_Pompe_1_4.nbFluids_2 = &H1
        Me._Tub_Pompe_1_4.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_1_4.RectangleShapeSize = New System.Drawing.Point(160, 43)
        Me._Tub_Pompe_1_4.Size = New System.Drawing.Size(5, 25)
        Me._Tub_Pompe_1_4.TabIndex = 10
        Me._Tub_Pompe_1_4.TireLength = 10.0R
        Me._Tub_Pompe_1_4.TubingHeight = 0.0R
        Me._Tub_Pompe_1_4.TubingWidth = 0.0R
        '
        '_Tub_Pompe_0_2
        '
        Me._Tub_Pompe_0_2.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_0_2.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_0_2.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_0_2.FluidsNb = 1!
        Me._Tub_Pompe_0_2.Location = New System.Drawing.Point(160, 305)
        Me._Tub_Pompe_0_2.Name = "_Tub_Pompe_0_2"
        Me._Tub_Pompe_0_2.nbFluids_1 = &H1
        Me._Tub_Pompe_0_2.nbFluids_2 = &H0
        Me._Tub_Pompe_0_2.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_0_2.RectangleShapeSize = New System.Drawing.Point(5, 85)
        Me._Tub_Pompe_0_2.Size = New System.Drawing.Size(5, 85)
        Me._Tub_Pompe_0_2.TabIndex = 51
        Me._Tub_Pompe_0_2.TireLength = 10.0R
        Me._Tub_Pompe_0_2.TubingHeight = 0.0R
        Me._Tub_Pompe_0_2.TubingWidth = 0.0R
        '
        '_Tub_PompeSeparateur_0_1
        '
        Me._Tub_PompeSeparateur_0_1.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_PompeSeparateur_0_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_PompeSeparateur_0_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_PompeSeparateur_0_1.FluidsNb = 1!
        Me._Tub_PompeSeparateur_0_1.Location = New System.Drawing.Point(12, 324)
        Me._Tub_PompeSeparateur_0_1.Name = "_Tub_PompeSeparateur_0_1"
        Me._Tub_PompeSeparateur_0_1.nbFluids_1 = &H1
        Me._Tub_PompeSeparateur_0_1.nbFluids_2 = &H0
        Me._Tub_PompeSeparateur_0_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_PompeSeparateur_0_1.RectangleShapeSize = New System.Drawing.Point(33, 5)
        Me._Tub_PompeSeparateur_0_1.Size = New System.Drawing.Size(33, 5)
        Me._Tub_PompeSeparateur_0_1.TabIndex = 46
        Me._Tub_PompeSeparateur_0_1.TireLength = 10.0R
        Me._Tub_PompeSeparateur_0_1.TubingHeight = 0.0R
        Me._Tub_PompeSeparateur_0_1.TubingWidth = 0.0R
        '
        '_Tub_Sep_6
        '
        Me._Tub_Sep_6.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_6.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_6.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_6.FluidsNb = 0!
        Me._Tub_Sep_6.Location = New System.Drawing.Point(444, 241)
        Me._Tub_Sep_6.Name = "_Tub_Sep_6"
        Me._Tub_Sep_6.nbFluids_1 = 0
        Me._Tub_Sep_6.nbFluids_2 = 0
        Me._Tub_Sep_6.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_6.RectangleShapeSize = New System.Drawing.Point(29, 5)
        Me._Tub_Sep_6.Size = New System.Drawing.Size(29, 5)
        Me._Tub_Sep_6.TabIndex = 25
        Me._Tub_Sep_6.TireLength = 10.0R
        Me._Tub_Sep_6.TubingHeight = 0.0R
        Me._Tub_Sep_6.TubingWidth = 0.0R
        '
        '_Tub_Sep_1
        '
        Me._Tub_Sep_1.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_1.FluidsNb = 0!
        Me._Tub_Sep_1.Location = New System.Drawing.Point(416, 344)
        Me._Tub_Sep_1.Name = "_Tub_Sep_1"
        Me._Tub_Sep_1.nbFluids_1 = 0
        Me._Tub_Sep_1.nbFluids_2 = 0
        Me._Tub_Sep_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_1.RectangleShapeSize = New System.Drawing.Point(5, 49)
        Me._Tub_Sep_1.Size = New System.Drawing.Size(5, 49)
        Me._Tub_Sep_1.TabIndex = 20
        Me._Tub_Sep_1.TireLength = 10.0R
        Me._Tub_Sep_1.TubingHeight = 0.0R
        Me._Tub_Sep_1.TubingWidth = 0.0R
        '
        '_Tub_Sep_12
        '
        Me._Tub_Sep_12.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_12.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_12.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_12.FluidsNb = 0!
        Me._Tub_Sep_12.Location = New System.Drawing.Point(440, 96)
        Me._Tub_Sep_12.Name = "_Tub_Sep_12"
        Me._Tub_Sep_12.nbFluids_1 = 0
        Me._Tub_Sep_12.nbFluids_2 = 0
        Me._Tub_Sep_12.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_12.RectangleShapeSize = New System.Drawing.Point(5, 151)
        Me._Tub_Sep_12.Size = New System.Drawing.Size(5, 151)
        Me._Tub_Sep_12.TabIndex = 31
        Me._Tub_Sep_12.TireLength = 10.0R
        Me._Tub_Sep_12.TubingHeight = 0.0R
        Me._Tub_Sep_12.TubingWidth = 0.0R
        '
        '_Tub_Sep_4
        '
        Me._Tub_Sep_4.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_4.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_4.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_4.FluidsNb = 0!
        Me._Tub_Sep_4.Location = New System.Drawing.Point(420, 344)
        Me._Tub_Sep_4.Name = "_Tub_Sep_4"
        Me._Tub_Sep_4.nbFluids_1 = 0
        Me._Tub_Sep_4.nbFluids_2 = 0
        Me._Tub_Sep_4.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_4.RectangleShapeSize = New System.Drawing.Point(160, 43)
        Me._Tub_Sep_4.Size = New System.Drawing.Size(21, 5)
        Me._Tub_Sep_4.TabIndex = 23
        Me._Tub_Sep_4.TireLength = 10.0R
        Me._Tub_Sep_4.TubingHeight = 0.0R
        Me._Tub_Sep_4.TubingWidth = 0.0R
        '
        '_Tub_Pompe_1_3
        '
        Me._Tub_Pompe_1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Pompe_1_3.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Pompe_1_3.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Pompe_1_3.FluidsNb = 2!
        Me._Tub_Pompe_1_3.Location = New System.Drawing.Point(160, 137)
        Me._Tub_Pompe_1_3.Name = "_Tub_Pompe_1_3"
        Me._Tub_Pompe_1_3.nbFluids_1 = &H0
        Me._Tub_Pompe_1_3.nbFluids_2 = &H1
        Me._Tub_Pompe_1_3.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Pompe_1_3.RectangleShapeSize = New System.Drawing.Point(17, 5)
        Me._Tub_Pompe_1_3.Size = New System.Drawing.Size(17, 5)
        Me._Tub_Pompe_1_3.TabIndex = 9
        Me._Tub_Pompe_1_3.TireLength = 10.0R
        Me._Tub_Pompe_1_3.TubingHeight = 0.0R
        Me._Tub_Pompe_1_3.TubingWidth = 0.0R
        '
        '_Tubing_11
        '
        Me._Tubing_11.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_11.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_11.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_11.FluidsNb = 0!
        Me._Tubing_11.Location = New System.Drawing.Point(200, 137)
        Me._Tubing_11.Name = "_Tubing_11"
        Me._Tubing_11.nbFluids_1 = 0
        Me._Tubing_11.nbFluids_2 = 0
        Me._Tubing_11.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_11.RectangleShapeSize = New System.Drawing.Point(13, 5)
        Me._Tubing_11.Size = New System.Drawing.Size(13, 5)
        Me._Tubing_11.TabIndex = 68
        Me._Tubing_11.TireLength = 10.0R
        Me._Tubing_11.TubingHeight = 0.0R
        Me._Tubing_11.TubingWidth = 0.0R
        '
        '_Tub_Sep_2
        '
        Me._Tub_Sep_2.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_2.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_2.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_2.FluidsNb = 0!
        Me._Tub_Sep_2.Location = New System.Drawing.Point(404, 300)
        Me._Tub_Sep_2.Name = "_Tub_Sep_2"
        Me._Tub_Sep_2.nbFluids_1 = 0
        Me._Tub_Sep_2.nbFluids_2 = 0
        Me._Tub_Sep_2.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_2.RectangleShapeSize = New System.Drawing.Point(13, 5)
        Me._Tub_Sep_2.Size = New System.Drawing.Size(13, 5)
        Me._Tub_Sep_2.TabIndex = 21
        Me._Tub_Sep_2.TireLength = 10.0R
        Me._Tub_Sep_2.TubingHeight = 0.0R
        Me._Tub_Sep_2.TubingWidth = 0.0R
        '
        '_Tub_Sep_5
        '
        Me._Tub_Sep_5.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Sep_5.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Sep_5.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Sep_5.FluidsNb = 0!
        Me._Tub_Sep_5.Location = New System.Drawing.Point(440, 244)
        Me._Tub_Sep_5.Name = "_Tub_Sep_5"
        Me._Tub_Sep_5.nbFluids_1 = 0
        Me._Tub_Sep_5.nbFluids_2 = 0
        Me._Tub_Sep_5.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Sep_5.RectangleShapeSize = New System.Drawing.Point(5, 105)
        Me._Tub_Sep_5.Size = New System.Drawing.Size(5, 105)
        Me._Tub_Sep_5.TabIndex = 24
        Me._Tub_Sep_5.TireLength = 10.0R
        Me._Tub_Sep_5.TubingHeight = 0.0R
        Me._Tub_Sep_5.TubingWidth = 0.0R
        '
        '_Tub_PompeSeparateur_1_0
        '
        Me._Tub_PompeSeparateur_1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_PompeSeparateur_1_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_PompeSeparateur_1_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_PompeSeparateur_1_0.FluidsNb = 2!
        Me._Tub_PompeSeparateur_1_0.Location = New System.Drawing.Point(36, 21)
        Me._Tub_PompeSeparateur_1_0.Name = "_Tub_PompeSeparateur_1_0"
        Me._Tub_PompeSeparateur_1_0.nbFluids_1 = &H0
        Me._Tub_PompeSeparateur_1_0.nbFluids_2 = &H1
        Me._Tub_PompeSeparateur_1_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_PompeSeparateur_1_0.RectangleShapeSize = New System.Drawing.Point(5, 67)
        Me._Tub_PompeSeparateur_1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Tub_PompeSeparateur_1_0.Size = New System.Drawing.Size(5, 67)
        Me._Tub_PompeSeparateur_1_0.TabIndex = 0
        Me._Tub_PompeSeparateur_1_0.TireLength = 10.0R
        Me._Tub_PompeSeparateur_1_0.TubingHeight = 0.0R
        Me._Tub_PompeSeparateur_1_0.TubingWidth = 0.0R
        '
        '_Tubing_5
        '
        Me._Tubing_5.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_5.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_5.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_5.FluidsNb = 0!
        Me._Tubing_5.Location = New System.Drawing.Point(220, 272)
        Me._Tubing_5.Name = "_Tubing_5"
        Me._Tubing_5.nbFluids_1 = 0
        Me._Tubing_5.nbFluids_2 = 0
        Me._Tubing_5.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_5.RectangleShapeSize = New System.Drawing.Point(5, 29)
        Me._Tubing_5.Size = New System.Drawing.Size(5, 29)
        Me._Tubing_5.TabIndex = 61
        Me._Tubing_5.TireLength = 10.0R
        Me._Tubing_5.TubingHeight = 0.0R
        Me._Tubing_5.TubingWidth = 0.0R
        '
        '_Tub_Embout_0
        '
        Me._Tub_Embout_0.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_Embout_0.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_Embout_0.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_Embout_0.FluidsNb = 0!
        Me._Tub_Embout_0.Location = New System.Drawing.Point(212, 216)
        Me._Tub_Embout_0.Name = "_Tub_Embout_0"
        Me._Tub_Embout_0.nbFluids_1 = 0
        Me._Tub_Embout_0.nbFluids_2 = 0
        Me._Tub_Embout_0.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_Embout_0.RectangleShapeSize = New System.Drawing.Point(21, 57)
        Me._Tub_Embout_0.Size = New System.Drawing.Size(21, 57)
        Me._Tub_Embout_0.TabIndex = 38
        Me._Tub_Embout_0.TireLength = 10.0R
        Me._Tub_Embout_0.TubingHeight = 0.0R
        Me._Tub_Embout_0.TubingWidth = 0.0R
        '
        '_Tub_PompeSeparateur_0_4
        '
        Me._Tub_PompeSeparateur_0_4.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_PompeSeparateur_0_4.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_PompeSeparateur_0_4.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_PompeSeparateur_0_4.FluidsNb = 1!
        Me._Tub_PompeSeparateur_0_4.Location = New System.Drawing.Point(480, 384)
        Me._Tub_PompeSeparateur_0_4.Name = "_Tub_PompeSeparateur_0_4"
        Me._Tub_PompeSeparateur_0_4.nbFluids_1 = &H1
        Me._Tub_PompeSeparateur_0_4.nbFluids_2 = &H0
        Me._Tub_PompeSeparateur_0_4.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_PompeSeparateur_0_4.RectangleShapeSize = New System.Drawing.Point(5, 89)
        Me._Tub_PompeSeparateur_0_4.Size = New System.Drawing.Size(5, 89)
        Me._Tub_PompeSeparateur_0_4.TabIndex = 79
        Me._Tub_PompeSeparateur_0_4.TireLength = 10.0R
        Me._Tub_PompeSeparateur_0_4.TubingHeight = 0.0R
        Me._Tub_PompeSeparateur_0_4.TubingWidth = 0.0R
        '
        '_Tubing_7
        '
        Me._Tubing_7.BackColor = System.Drawing.SystemColors.Control
        Me._Tubing_7.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tubing_7.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tubing_7.FluidsNb = 0!
        Me._Tubing_7.Location = New System.Drawing.Point(203, 48)
        Me._Tubing_7.Name = "_Tubing_7"
        Me._Tubing_7.nbFluids_1 = 0
        Me._Tubing_7.nbFluids_2 = 0
        Me._Tubing_7.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tubing_7.RectangleShapeSize = New System.Drawing.Point(141, 5)
        Me._Tubing_7.Size = New System.Drawing.Size(141, 5)
        Me._Tubing_7.TabIndex = 63
        Me._Tubing_7.TireLength = 10.0R
        Me._Tubing_7.TubingHeight = 0.0R
        Me._Tubing_7.TubingWidth = 0.0R
        '
        '_Tub_PompeSeparateur_1_1
        '
        Me._Tub_PompeSeparateur_1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Tub_PompeSeparateur_1_1.FluidsColor_1 = System.Drawing.Color.Blue
        Me._Tub_PompeSeparateur_1_1.FluidsColor_2 = System.Drawing.Color.Red
        Me._Tub_PompeSeparateur_1_1.FluidsNb = 2!
        Me._Tub_PompeSeparateur_1_1.Location = New System.Drawing.Point(36, 16)
        Me._Tub_PompeSeparateur_1_1.Name = "_Tub_PompeSeparateur_1_1"
        Me._Tub_PompeSeparateur_1_1.nbFluids_1 = &H0
        Me._Tub_PompeSeparateur_1_1.nbFluids_2 = &H1
        Me._Tub_PompeSeparateur_1_1.RectangleShapeLocation = New System.Drawing.Point(0, 0)
        Me._Tub_PompeSeparateur_1_1.RectangleShapeSize = New System.Drawing.Point(447, 5)
        Me._Tub_PompeSeparateur_1_1.Size = New System.Drawing.Size(447, 5)
        Me._Tub_PompeSeparateur_1_1.TabIndex = 1
        Me._Tub_PompeSeparateur_1_1.TireLength = 10.0R
        Me._Tub_PompeSeparateur_1_1.TubingHeight = 0.0R
        Me._Tub_PompeSeparateur_1_1.TubingWidth = 0.0R
        '
        'frmLabCon_Panel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(629, 481)
        Me.Controls.Add(Me._ArrowFluide_2)
        Me.Controls.Add(Me._FramePompe_2)
        Me.Controls.Add(Me._FramePompe_0)
        Me.Controls.Add(Me._FrameP_1)
        Me.Controls.Add(Me.FrameSeparateur)
        Me.Controls.Add(Me._FrameP_0)
        Me.Controls.Add(Me._FramePompe_1)
        Me.Controls.Add(Me.Separateur)
        Me.Controls.Add(Me._Vanne_In_B_0)
        Me.Controls.Add(Me._Vanne_In_A_1)
        Me.Controls.Add(Me._Vanne_Out_A_0)
        Me.Controls.Add(Me._Vanne_In_B_1)
        Me.Controls.Add(Me._Vanne_In_A_0)
        Me.Controls.Add(Me._Vanne_Out_B_1)
        Me.Controls.Add(Me._Vanne_Out_A_1)
        Me.Controls.Add(Me._Vanne_Out_B_0)
        Me.Controls.Add(Me._ArrowFluide_1)
        Me.Controls.Add(Me._Tub_Sep_11)
        Me.Controls.Add(Me._Tub_Pompe_1_2)
        Me.Controls.Add(Me._Tub_Sep_3)
        Me.Controls.Add(Me._Tubing_9)
        Me.Controls.Add(Me._Tub_Pompe_0_1)
        Me.Controls.Add(Me._Tubing_12)
        Me.Controls.Add(Me._Tubing_2)
        Me.Controls.Add(Me._Tubing_0)
        Me.Controls.Add(Me._Tubing_1)
        Me.Controls.Add(Me._Tub_Sep_0)
        Me.Controls.Add(Me._Tub_PompeSeparateur_0_3)
        Me.Controls.Add(Me._Tub_Sep_10)
        Me.Controls.Add(Me._Tub_Pompe_0_3)
        Me.Controls.Add(Me._Tub_Pompe_0_4)
        Me.Controls.Add(Me._Tubing_3)
        Me.Controls.Add(Me._Tub_Pompe_0_0)
        Me.Controls.Add(Me._Tub_Sep_8)
        Me.Controls.Add(Me._Tub_Sep_7)
        Me.Controls.Add(Me._Tub_PompeSeparateur_0_0)
        Me.Controls.Add(Me._Tub_PompeSeparateur_1_2)
        Me.Controls.Add(Me._Tub_Pompe_1_0)
        Me.Controls.Add(Me._Tubing_8)
        Me.Controls.Add(Me._Tub_PompeSeparateur_0_2)
        Me.Controls.Add(Me._Tub_Pompe_1_1)
        Me.Controls.Add(Me._Tubing_10)
        Me.Controls.Add(Me._Tubing_13)
        Me.Controls.Add(Me._Tub_Sep_9)
        Me.Controls.Add(Me._Tubing_6)
        Me.Controls.Add(Me._Tub_Embout_1)
        Me.Controls.Add(Me._Tubing_4)
        Me.Controls.Add(Me._Tub_Pompe_1_4)
        Me.Controls.Add(Me._Tub_Pompe_0_2)
        Me.Controls.Add(Me._Tub_PompeSeparateur_0_1)
        Me.Controls.Add(Me._Tub_Sep_6)
        Me.Controls.Add(Me._Tub_Sep_1)
        Me.Controls.Add(Me._Tub_Sep_12)
        Me.Controls.Add(Me._Tub_Sep_4)
        Me.Controls.Add(Me._Tub_Pompe_1_3)
        Me.Controls.Add(Me._Tubing_11)
        Me.Controls.Add(Me._Tub_Sep_2)
        Me.Controls.Add(Me._Tub_Sep_5)
        Me.Controls.Add(Me._Tub_PompeSeparateur_1_0)
        Me.Controls.Add(Me._Tubing_5)
        Me.Controls.Add(Me._Tub_Embout_0)
        Me.Controls.Add(Me._Tub_PompeSeparateur_0_4)
        Me.Controls.Add(Me._Tubing_7)
        Me.Controls.Add(Me._Tub_PompeSeparateur_1_1)
        Me.Controls.Add(Me.FrameTemp)
        Me.Controls.Add(Me._FramePompe_3)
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
        Me.Name = "frmLabCon_Panel"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "99"
        Me.Text = "LabCon"
        Me._FramePompe_2.ResumeLayout(False)
        Me._FramePompe_2.PerformLayout()
        Me._FramePompe_0.ResumeLayout(False)
        Me._FrameP_1.ResumeLayout(False)
        Me._FrameP_1.PerformLayout()
        Me.FrameSeparateur.ResumeLayout(False)
        Me.FrameSeparateur.PerformLayout()
        Me._FrameP_0.ResumeLayout(False)
        Me._FrameP_0.PerformLayout()
        Me._FramePompe_1.ResumeLayout(False)
        Me.FrameTemp.ResumeLayout(False)
        Me.FrameTemp.PerformLayout()
        Me._FramePompe_3.ResumeLayout(False)
        Me._FramePompe_3.PerformLayout()
        CType(Me.ImageTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
