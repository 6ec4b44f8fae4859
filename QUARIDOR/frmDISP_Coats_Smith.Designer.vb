<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDISP_Coats_Smith
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDISP_Coats_Smith))
        Me.frame_Fit_Parameters = New System.Windows.Forms.GroupBox()
        Me.txt_Error = New System.Windows.Forms.TextBox()
        Me.lbl_Error = New System.Windows.Forms.Label()
        Me.check_Sf = New System.Windows.Forms.CheckBox()
        Me.check_K = New System.Windows.Forms.CheckBox()
        Me.check_Dispersivity = New System.Windows.Forms.CheckBox()
        Me.txtParam_Final_2 = New System.Windows.Forms.TextBox()
        Me.txtParam_Initial_2 = New System.Windows.Forms.TextBox()
        Me.cboUnitParam_2 = New System.Windows.Forms.ComboBox()
        Me.txtParam_Final_1 = New System.Windows.Forms.TextBox()
        Me.txtParam_Initial_1 = New System.Windows.Forms.TextBox()
        Me.cboUnitParam_1 = New System.Windows.Forms.ComboBox()
        Me.txtParam_Final = New System.Windows.Forms.TextBox()
        Me.txtParam_Initial = New System.Windows.Forms.TextBox()
        Me.cboUnitParam = New System.Windows.Forms.ComboBox()
        Me.check_Fit_profiles = New System.Windows.Forms.CheckBox()
        Me.check_Fit_effluent = New System.Windows.Forms.CheckBox()
        Me.frame_Numerical_Parameters = New System.Windows.Forms.GroupBox()
        Me.lbl_Progress = New System.Windows.Forms.Label()
        Me.txt_nPoints = New System.Windows.Forms.TextBox()
        Me.lbl_nPoints = New System.Windows.Forms.Label()
        Me.cboUnittMax = New System.Windows.Forms.ComboBox()
        Me.txt_dt = New System.Windows.Forms.TextBox()
        Me.lbl_dt = New System.Windows.Forms.Label()
        Me.txt_tmax = New System.Windows.Forms.TextBox()
        Me.lbl_tmax = New System.Windows.Forms.Label()
        Me.txt_nMesh = New System.Windows.Forms.TextBox()
        Me.lbl_nMesh = New System.Windows.Forms.Label()
        Me.cmdRun = New System.Windows.Forms.Button()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.cmdCalculate = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.frameViewGraphs = New System.Windows.Forms.GroupBox()
        Me.check_Graph__Profiles = New System.Windows.Forms.CheckBox()
        Me.check_Graph_Models_Comparison = New System.Windows.Forms.CheckBox()
        Me.check_Graph_effluent = New System.Windows.Forms.CheckBox()
        Me.Pict_Equation = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.frame_Fit_Parameters.SuspendLayout()
        Me.frame_Numerical_Parameters.SuspendLayout()
        Me.frameViewGraphs.SuspendLayout()
        CType(Me.Pict_Equation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frame_Fit_Parameters
        '
        Me.frame_Fit_Parameters.BackColor = System.Drawing.Color.Transparent
        Me.frame_Fit_Parameters.Controls.Add(Me.txt_Error)
        Me.frame_Fit_Parameters.Controls.Add(Me.lbl_Error)
        Me.frame_Fit_Parameters.Controls.Add(Me.check_Sf)
        Me.frame_Fit_Parameters.Controls.Add(Me.check_K)
        Me.frame_Fit_Parameters.Controls.Add(Me.check_Dispersivity)
        Me.frame_Fit_Parameters.Controls.Add(Me.txtParam_Final_2)
        Me.frame_Fit_Parameters.Controls.Add(Me.txtParam_Initial_2)
        Me.frame_Fit_Parameters.Controls.Add(Me.cboUnitParam_2)
        Me.frame_Fit_Parameters.Controls.Add(Me.txtParam_Final_1)
        Me.frame_Fit_Parameters.Controls.Add(Me.txtParam_Initial_1)
        Me.frame_Fit_Parameters.Controls.Add(Me.cboUnitParam_1)
        Me.frame_Fit_Parameters.Controls.Add(Me.txtParam_Final)
        Me.frame_Fit_Parameters.Controls.Add(Me.txtParam_Initial)
        Me.frame_Fit_Parameters.Controls.Add(Me.cboUnitParam)
        Me.frame_Fit_Parameters.Controls.Add(Me.check_Fit_profiles)
        Me.frame_Fit_Parameters.Controls.Add(Me.check_Fit_effluent)
        Me.frame_Fit_Parameters.Location = New System.Drawing.Point(6, 109)
        Me.frame_Fit_Parameters.Name = "frame_Fit_Parameters"
        Me.frame_Fit_Parameters.Size = New System.Drawing.Size(315, 158)
        Me.frame_Fit_Parameters.TabIndex = 0
        Me.frame_Fit_Parameters.TabStop = False
        Me.frame_Fit_Parameters.Text = "Fit parameters (optimization done on effluent)"
        '
        'txt_Error
        '
        Me.txt_Error.AcceptsReturn = True
        Me.txt_Error.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Error.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_Error.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Error.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_Error.Location = New System.Drawing.Point(161, 125)
        Me.txt_Error.MaxLength = 0
        Me.txt_Error.Name = "txt_Error"
        Me.txt_Error.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Error.Size = New System.Drawing.Size(65, 22)
        Me.txt_Error.TabIndex = 19
        '
        'lbl_Error
        '
        Me.lbl_Error.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Error.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Error.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Error.Location = New System.Drawing.Point(58, 128)
        Me.lbl_Error.Name = "lbl_Error"
        Me.lbl_Error.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Error.Size = New System.Drawing.Size(92, 19)
        Me.lbl_Error.TabIndex = 18
        Me.lbl_Error.Text = "mean square error"
        '
        'check_Sf
        '
        Me.check_Sf.AutoSize = True
        Me.check_Sf.Location = New System.Drawing.Point(6, 100)
        Me.check_Sf.Name = "check_Sf"
        Me.check_Sf.Size = New System.Drawing.Size(36, 17)
        Me.check_Sf.TabIndex = 16
        Me.check_Sf.Text = "Sf"
        Me.check_Sf.UseVisualStyleBackColor = True
        '
        'check_K
        '
        Me.check_K.AutoSize = True
        Me.check_K.Location = New System.Drawing.Point(7, 72)
        Me.check_K.Name = "check_K"
        Me.check_K.Size = New System.Drawing.Size(33, 17)
        Me.check_K.TabIndex = 15
        Me.check_K.Text = "K"
        Me.check_K.UseVisualStyleBackColor = True
        '
        'check_Dispersivity
        '
        Me.check_Dispersivity.AutoSize = True
        Me.check_Dispersivity.Location = New System.Drawing.Point(7, 44)
        Me.check_Dispersivity.Name = "check_Dispersivity"
        Me.check_Dispersivity.Size = New System.Drawing.Size(77, 17)
        Me.check_Dispersivity.TabIndex = 14
        Me.check_Dispersivity.Text = "dispersivity"
        Me.check_Dispersivity.UseVisualStyleBackColor = True
        '
        'txtParam_Final_2
        '
        Me.txtParam_Final_2.AcceptsReturn = True
        Me.txtParam_Final_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtParam_Final_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParam_Final_2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParam_Final_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParam_Final_2.Location = New System.Drawing.Point(161, 97)
        Me.txtParam_Final_2.MaxLength = 0
        Me.txtParam_Final_2.Name = "txtParam_Final_2"
        Me.txtParam_Final_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParam_Final_2.Size = New System.Drawing.Size(65, 22)
        Me.txtParam_Final_2.TabIndex = 12
        '
        'txtParam_Initial_2
        '
        Me.txtParam_Initial_2.AcceptsReturn = True
        Me.txtParam_Initial_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtParam_Initial_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParam_Initial_2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParam_Initial_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParam_Initial_2.Location = New System.Drawing.Point(90, 97)
        Me.txtParam_Initial_2.MaxLength = 0
        Me.txtParam_Initial_2.Name = "txtParam_Initial_2"
        Me.txtParam_Initial_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParam_Initial_2.Size = New System.Drawing.Size(59, 22)
        Me.txtParam_Initial_2.TabIndex = 11
        '
        'cboUnitParam_2
        '
        Me.cboUnitParam_2.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitParam_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitParam_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitParam_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitParam_2.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitParam_2.Location = New System.Drawing.Point(235, 98)
        Me.cboUnitParam_2.Name = "cboUnitParam_2"
        Me.cboUnitParam_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitParam_2.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitParam_2.TabIndex = 13
        '
        'txtParam_Final_1
        '
        Me.txtParam_Final_1.AcceptsReturn = True
        Me.txtParam_Final_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtParam_Final_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParam_Final_1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParam_Final_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParam_Final_1.Location = New System.Drawing.Point(161, 69)
        Me.txtParam_Final_1.MaxLength = 0
        Me.txtParam_Final_1.Name = "txtParam_Final_1"
        Me.txtParam_Final_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParam_Final_1.Size = New System.Drawing.Size(65, 22)
        Me.txtParam_Final_1.TabIndex = 8
        '
        'txtParam_Initial_1
        '
        Me.txtParam_Initial_1.AcceptsReturn = True
        Me.txtParam_Initial_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtParam_Initial_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParam_Initial_1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParam_Initial_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParam_Initial_1.Location = New System.Drawing.Point(90, 69)
        Me.txtParam_Initial_1.MaxLength = 0
        Me.txtParam_Initial_1.Name = "txtParam_Initial_1"
        Me.txtParam_Initial_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParam_Initial_1.Size = New System.Drawing.Size(59, 22)
        Me.txtParam_Initial_1.TabIndex = 7
        '
        'cboUnitParam_1
        '
        Me.cboUnitParam_1.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitParam_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitParam_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitParam_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitParam_1.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitParam_1.Location = New System.Drawing.Point(235, 70)
        Me.cboUnitParam_1.Name = "cboUnitParam_1"
        Me.cboUnitParam_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitParam_1.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitParam_1.TabIndex = 9
        '
        'txtParam_Final
        '
        Me.txtParam_Final.AcceptsReturn = True
        Me.txtParam_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtParam_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParam_Final.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParam_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParam_Final.Location = New System.Drawing.Point(161, 41)
        Me.txtParam_Final.MaxLength = 0
        Me.txtParam_Final.Name = "txtParam_Final"
        Me.txtParam_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParam_Final.Size = New System.Drawing.Size(65, 22)
        Me.txtParam_Final.TabIndex = 4
        '
        'txtParam_Initial
        '
        Me.txtParam_Initial.AcceptsReturn = True
        Me.txtParam_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtParam_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParam_Initial.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParam_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParam_Initial.Location = New System.Drawing.Point(90, 41)
        Me.txtParam_Initial.MaxLength = 0
        Me.txtParam_Initial.Name = "txtParam_Initial"
        Me.txtParam_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParam_Initial.Size = New System.Drawing.Size(59, 22)
        Me.txtParam_Initial.TabIndex = 3
        '
        'cboUnitParam
        '
        Me.cboUnitParam.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitParam.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitParam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitParam.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitParam.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitParam.Location = New System.Drawing.Point(235, 42)
        Me.cboUnitParam.Name = "cboUnitParam"
        Me.cboUnitParam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitParam.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitParam.TabIndex = 5
        '
        'check_Fit_profiles
        '
        Me.check_Fit_profiles.AutoSize = True
        Me.check_Fit_profiles.Location = New System.Drawing.Point(172, 19)
        Me.check_Fit_profiles.Name = "check_Fit_profiles"
        Me.check_Fit_profiles.Size = New System.Drawing.Size(73, 17)
        Me.check_Fit_profiles.TabIndex = 1
        Me.check_Fit_profiles.Text = "Fit profiles"
        Me.check_Fit_profiles.UseVisualStyleBackColor = True
        Me.check_Fit_profiles.Visible = False
        '
        'check_Fit_effluent
        '
        Me.check_Fit_effluent.AutoSize = True
        Me.check_Fit_effluent.Location = New System.Drawing.Point(18, 18)
        Me.check_Fit_effluent.Name = "check_Fit_effluent"
        Me.check_Fit_effluent.Size = New System.Drawing.Size(75, 17)
        Me.check_Fit_effluent.TabIndex = 0
        Me.check_Fit_effluent.Text = "Fit effluent"
        Me.check_Fit_effluent.UseVisualStyleBackColor = True
        Me.check_Fit_effluent.Visible = False
        '
        'frame_Numerical_Parameters
        '
        Me.frame_Numerical_Parameters.Controls.Add(Me.lbl_Progress)
        Me.frame_Numerical_Parameters.Controls.Add(Me.txt_nPoints)
        Me.frame_Numerical_Parameters.Controls.Add(Me.lbl_nPoints)
        Me.frame_Numerical_Parameters.Controls.Add(Me.cboUnittMax)
        Me.frame_Numerical_Parameters.Controls.Add(Me.txt_dt)
        Me.frame_Numerical_Parameters.Controls.Add(Me.lbl_dt)
        Me.frame_Numerical_Parameters.Controls.Add(Me.txt_tmax)
        Me.frame_Numerical_Parameters.Controls.Add(Me.lbl_tmax)
        Me.frame_Numerical_Parameters.Controls.Add(Me.txt_nMesh)
        Me.frame_Numerical_Parameters.Controls.Add(Me.lbl_nMesh)
        Me.frame_Numerical_Parameters.Location = New System.Drawing.Point(6, 322)
        Me.frame_Numerical_Parameters.Name = "frame_Numerical_Parameters"
        Me.frame_Numerical_Parameters.Size = New System.Drawing.Size(316, 73)
        Me.frame_Numerical_Parameters.TabIndex = 3
        Me.frame_Numerical_Parameters.TabStop = False
        Me.frame_Numerical_Parameters.Text = "Numerical parameters"
        '
        'lbl_Progress
        '
        Me.lbl_Progress.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Progress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Progress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Progress.Location = New System.Drawing.Point(249, 21)
        Me.lbl_Progress.Name = "lbl_Progress"
        Me.lbl_Progress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Progress.Size = New System.Drawing.Size(61, 19)
        Me.lbl_Progress.TabIndex = 17
        Me.lbl_Progress.Text = "0"
        '
        'txt_nPoints
        '
        Me.txt_nPoints.AcceptsReturn = True
        Me.txt_nPoints.BackColor = System.Drawing.SystemColors.Window
        Me.txt_nPoints.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_nPoints.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nPoints.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_nPoints.Location = New System.Drawing.Point(70, 46)
        Me.txt_nPoints.MaxLength = 0
        Me.txt_nPoints.Name = "txt_nPoints"
        Me.txt_nPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_nPoints.Size = New System.Drawing.Size(33, 22)
        Me.txt_nPoints.TabIndex = 16
        Me.txt_nPoints.Text = "0000"
        '
        'lbl_nPoints
        '
        Me.lbl_nPoints.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_nPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_nPoints.Location = New System.Drawing.Point(6, 50)
        Me.lbl_nPoints.Name = "lbl_nPoints"
        Me.lbl_nPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_nPoints.Size = New System.Drawing.Size(51, 17)
        Me.lbl_nPoints.TabIndex = 15
        Me.lbl_nPoints.Text = "nb points"
        '
        'cboUnittMax
        '
        Me.cboUnittMax.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnittMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnittMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnittMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnittMax.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnittMax.Location = New System.Drawing.Point(147, 19)
        Me.cboUnittMax.Name = "cboUnittMax"
        Me.cboUnittMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnittMax.Size = New System.Drawing.Size(73, 21)
        Me.cboUnittMax.TabIndex = 14
        '
        'txt_dt
        '
        Me.txt_dt.AcceptsReturn = True
        Me.txt_dt.BackColor = System.Drawing.SystemColors.Window
        Me.txt_dt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_dt.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_dt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_dt.Location = New System.Drawing.Point(258, 45)
        Me.txt_dt.MaxLength = 0
        Me.txt_dt.Name = "txt_dt"
        Me.txt_dt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_dt.Size = New System.Drawing.Size(50, 22)
        Me.txt_dt.TabIndex = 3
        Me.txt_dt.Text = "0.00e+0"
        '
        'lbl_dt
        '
        Me.lbl_dt.BackColor = System.Drawing.Color.Transparent
        Me.lbl_dt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_dt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_dt.Location = New System.Drawing.Point(233, 48)
        Me.lbl_dt.Name = "lbl_dt"
        Me.lbl_dt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_dt.Size = New System.Drawing.Size(19, 17)
        Me.lbl_dt.TabIndex = 2
        Me.lbl_dt.Text = "dt"
        '
        'txt_tmax
        '
        Me.txt_tmax.AcceptsReturn = True
        Me.txt_tmax.BackColor = System.Drawing.SystemColors.Window
        Me.txt_tmax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_tmax.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_tmax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_tmax.Location = New System.Drawing.Point(70, 18)
        Me.txt_tmax.MaxLength = 0
        Me.txt_tmax.Name = "txt_tmax"
        Me.txt_tmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_tmax.Size = New System.Drawing.Size(65, 22)
        Me.txt_tmax.TabIndex = 5
        '
        'lbl_tmax
        '
        Me.lbl_tmax.BackColor = System.Drawing.Color.Transparent
        Me.lbl_tmax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_tmax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_tmax.Location = New System.Drawing.Point(6, 21)
        Me.lbl_tmax.Name = "lbl_tmax"
        Me.lbl_tmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_tmax.Size = New System.Drawing.Size(49, 17)
        Me.lbl_tmax.TabIndex = 4
        Me.lbl_tmax.Text = "duration"
        '
        'txt_nMesh
        '
        Me.txt_nMesh.AcceptsReturn = True
        Me.txt_nMesh.BackColor = System.Drawing.SystemColors.Window
        Me.txt_nMesh.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_nMesh.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nMesh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_nMesh.Location = New System.Drawing.Point(185, 45)
        Me.txt_nMesh.MaxLength = 0
        Me.txt_nMesh.Name = "txt_nMesh"
        Me.txt_nMesh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_nMesh.Size = New System.Drawing.Size(33, 22)
        Me.txt_nMesh.TabIndex = 1
        Me.txt_nMesh.Text = "0000"
        '
        'lbl_nMesh
        '
        Me.lbl_nMesh.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nMesh.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_nMesh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_nMesh.Location = New System.Drawing.Point(140, 48)
        Me.lbl_nMesh.Name = "lbl_nMesh"
        Me.lbl_nMesh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_nMesh.Size = New System.Drawing.Size(44, 17)
        Me.lbl_nMesh.TabIndex = 0
        Me.lbl_nMesh.Text = "nb grids"
        '
        'cmdRun
        '
        Me.cmdRun.Location = New System.Drawing.Point(8, 400)
        Me.cmdRun.Name = "cmdRun"
        Me.cmdRun.Size = New System.Drawing.Size(74, 26)
        Me.cmdRun.TabIndex = 4
        Me.cmdRun.Text = "run no optim"
        Me.cmdRun.UseVisualStyleBackColor = True
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(328, 19)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(89, 25)
        Me.cmdValidate.TabIndex = 1
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(172, 401)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(74, 26)
        Me.cmdAccept.TabIndex = 6
        Me.cmdAccept.Text = "accept"
        Me.cmdAccept.UseVisualStyleBackColor = True
        '
        'cmdCalculate
        '
        Me.cmdCalculate.Location = New System.Drawing.Point(88, 401)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.Size = New System.Drawing.Size(74, 26)
        Me.cmdCalculate.TabIndex = 5
        Me.cmdCalculate.Text = "run optim"
        Me.cmdCalculate.UseVisualStyleBackColor = True
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.CausesValidation = False
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(255, 402)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(49, 25)
        Me.cmdStop.TabIndex = 7
        Me.cmdStop.Text = "stop"
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'frameViewGraphs
        '
        Me.frameViewGraphs.Controls.Add(Me.check_Graph__Profiles)
        Me.frameViewGraphs.Controls.Add(Me.check_Graph_Models_Comparison)
        Me.frameViewGraphs.Controls.Add(Me.check_Graph_effluent)
        Me.frameViewGraphs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.frameViewGraphs.Location = New System.Drawing.Point(5, 273)
        Me.frameViewGraphs.Name = "frameViewGraphs"
        Me.frameViewGraphs.Size = New System.Drawing.Size(315, 45)
        Me.frameViewGraphs.TabIndex = 2
        Me.frameViewGraphs.TabStop = False
        Me.frameViewGraphs.Text = "graphs"
        '
        'check_Graph__Profiles
        '
        Me.check_Graph__Profiles.BackColor = System.Drawing.SystemColors.Control
        Me.check_Graph__Profiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_Graph__Profiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_Graph__Profiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_Graph__Profiles.Location = New System.Drawing.Point(104, 19)
        Me.check_Graph__Profiles.Name = "check_Graph__Profiles"
        Me.check_Graph__Profiles.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.check_Graph__Profiles.Size = New System.Drawing.Size(63, 20)
        Me.check_Graph__Profiles.TabIndex = 1
        Me.check_Graph__Profiles.Tag = "10"
        Me.check_Graph__Profiles.Text = "profiles"
        Me.check_Graph__Profiles.UseVisualStyleBackColor = False
        '
        'check_Graph_Models_Comparison
        '
        Me.check_Graph_Models_Comparison.BackColor = System.Drawing.SystemColors.Control
        Me.check_Graph_Models_Comparison.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_Graph_Models_Comparison.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_Graph_Models_Comparison.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_Graph_Models_Comparison.Location = New System.Drawing.Point(173, 19)
        Me.check_Graph_Models_Comparison.Name = "check_Graph_Models_Comparison"
        Me.check_Graph_Models_Comparison.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.check_Graph_Models_Comparison.Size = New System.Drawing.Size(126, 20)
        Me.check_Graph_Models_Comparison.TabIndex = 2
        Me.check_Graph_Models_Comparison.Tag = "15"
        Me.check_Graph_Models_Comparison.Text = "models comparison"
        Me.check_Graph_Models_Comparison.UseVisualStyleBackColor = False
        '
        'check_Graph_effluent
        '
        Me.check_Graph_effluent.BackColor = System.Drawing.SystemColors.Control
        Me.check_Graph_effluent.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_Graph_effluent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_Graph_effluent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_Graph_effluent.Location = New System.Drawing.Point(8, 19)
        Me.check_Graph_effluent.Name = "check_Graph_effluent"
        Me.check_Graph_effluent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.check_Graph_effluent.Size = New System.Drawing.Size(63, 20)
        Me.check_Graph_effluent.TabIndex = 0
        Me.check_Graph_effluent.Tag = "9"
        Me.check_Graph_effluent.Text = "effluent"
        Me.check_Graph_effluent.UseVisualStyleBackColor = False
        '
        'Pict_Equation
        '
        Me.Pict_Equation.Image = CType(resources.GetObject("Pict_Equation.Image"), System.Drawing.Image)
        Me.Pict_Equation.Location = New System.Drawing.Point(12, 8)
        Me.Pict_Equation.Name = "Pict_Equation"
        Me.Pict_Equation.Size = New System.Drawing.Size(225, 40)
        Me.Pict_Equation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pict_Equation.TabIndex = 12
        Me.Pict_Equation.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 54)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(172, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'frmDISP_Coats_Smith
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(326, 436)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Pict_Equation)
        Me.Controls.Add(Me.frameViewGraphs)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.cmdCalculate)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.cmdRun)
        Me.Controls.Add(Me.frame_Numerical_Parameters)
        Me.Controls.Add(Me.frame_Fit_Parameters)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDISP_Coats_Smith"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Tag = "91"
        Me.Text = "Coats and Smith model"
        Me.frame_Fit_Parameters.ResumeLayout(False)
        Me.frame_Fit_Parameters.PerformLayout()
        Me.frame_Numerical_Parameters.ResumeLayout(False)
        Me.frame_Numerical_Parameters.PerformLayout()
        Me.frameViewGraphs.ResumeLayout(False)
        CType(Me.Pict_Equation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents frame_Fit_Parameters As System.Windows.Forms.GroupBox
    Public WithEvents txtParam_Final As System.Windows.Forms.TextBox
    Public WithEvents txtParam_Initial As System.Windows.Forms.TextBox
    Public WithEvents cboUnitParam As System.Windows.Forms.ComboBox
    Private WithEvents check_Fit_profiles As System.Windows.Forms.CheckBox
    Private WithEvents check_Fit_effluent As System.Windows.Forms.CheckBox
    Public WithEvents txtParam_Final_2 As System.Windows.Forms.TextBox
    Public WithEvents txtParam_Initial_2 As System.Windows.Forms.TextBox
    Public WithEvents cboUnitParam_2 As System.Windows.Forms.ComboBox
    Public WithEvents txtParam_Final_1 As System.Windows.Forms.TextBox
    Public WithEvents txtParam_Initial_1 As System.Windows.Forms.TextBox
    Public WithEvents cboUnitParam_1 As System.Windows.Forms.ComboBox
    Private WithEvents frame_Numerical_Parameters As System.Windows.Forms.GroupBox
    Public WithEvents txt_dt As System.Windows.Forms.TextBox
    Public WithEvents lbl_dt As System.Windows.Forms.Label
    Public WithEvents txt_tmax As System.Windows.Forms.TextBox
    Public WithEvents lbl_tmax As System.Windows.Forms.Label
    Public WithEvents txt_nMesh As System.Windows.Forms.TextBox
    Public WithEvents lbl_nMesh As System.Windows.Forms.Label
    Private WithEvents cmdRun As System.Windows.Forms.Button
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Private WithEvents cmdAccept As System.Windows.Forms.Button
    Private WithEvents cmdCalculate As System.Windows.Forms.Button
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Private WithEvents frameViewGraphs As System.Windows.Forms.GroupBox
    Public WithEvents check_Graph__Profiles As System.Windows.Forms.CheckBox
    Public WithEvents check_Graph_Models_Comparison As System.Windows.Forms.CheckBox
    Public WithEvents check_Graph_effluent As System.Windows.Forms.CheckBox
    Private WithEvents Pict_Equation As System.Windows.Forms.PictureBox
    Private WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents cboUnittMax As System.Windows.Forms.ComboBox
    Private WithEvents check_Sf As System.Windows.Forms.CheckBox
    Private WithEvents check_K As System.Windows.Forms.CheckBox
    Private WithEvents check_Dispersivity As System.Windows.Forms.CheckBox
    Public WithEvents txt_nPoints As System.Windows.Forms.TextBox
    Public WithEvents lbl_nPoints As System.Windows.Forms.Label
    Public WithEvents lbl_Progress As System.Windows.Forms.Label
    Public WithEvents txt_Error As System.Windows.Forms.TextBox
    Public WithEvents lbl_Error As System.Windows.Forms.Label
#End Region
End Class
