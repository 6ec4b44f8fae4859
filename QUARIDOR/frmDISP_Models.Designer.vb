<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDISP_Models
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDISP_Models))
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.cmdCalculate = New System.Windows.Forms.Button()
        Me.cmdDraw = New System.Windows.Forms.Button()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.frame_Model_Equations = New System.Windows.Forms.GroupBox()
        Me.Pict_C_Classic = New System.Windows.Forms.PictureBox()
        Me.Pict_F_vs_C_Classic = New System.Windows.Forms.PictureBox()
        Me.Pict_Flux_Classic = New System.Windows.Forms.PictureBox()
        Me.Pict_V = New System.Windows.Forms.PictureBox()
        Me.lblsubTitle = New System.Windows.Forms.Label()
        Me.Pict_z1 = New System.Windows.Forms.PictureBox()
        Me.Pict_z2 = New System.Windows.Forms.PictureBox()
        Me.lblz1z2 = New System.Windows.Forms.Label()
        Me.frame_Fit_Parameters = New System.Windows.Forms.GroupBox()
        Me.txtParam_Final = New System.Windows.Forms.TextBox()
        Me.txtParam_Initial = New System.Windows.Forms.TextBox()
        Me.cboUnitParam = New System.Windows.Forms.ComboBox()
        Me.lblParam_Name = New System.Windows.Forms.Label()
        Me.check_Fit_profiles = New System.Windows.Forms.CheckBox()
        Me.check_Fit_effluent = New System.Windows.Forms.CheckBox()
        Me.ListView_Profiles = New System.Windows.Forms.ListView()
        Me.lblListProfiles = New System.Windows.Forms.Label()
        Me.Pict_F_vs_C_Koval = New System.Windows.Forms.PictureBox()
        Me.Pict_Flux_Koval = New System.Windows.Forms.PictureBox()
        Me.Pict_C_Koval = New System.Windows.Forms.PictureBox()
        Me.frameViewGraphs = New System.Windows.Forms.GroupBox()
        Me.check_Graph__Profiles = New System.Windows.Forms.CheckBox()
        Me.check_Graph_Models_Comparison = New System.Windows.Forms.CheckBox()
        Me.check_Graph_effluent = New System.Windows.Forms.CheckBox()
        Me.frame_Model_Equations.SuspendLayout()
        CType(Me.Pict_C_Classic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_F_vs_C_Classic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_Flux_Classic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_V, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_z1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_z2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frame_Fit_Parameters.SuspendLayout()
        CType(Me.Pict_F_vs_C_Koval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_Flux_Koval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_C_Koval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameViewGraphs.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(352, 30)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(89, 25)
        Me.cmdValidate.TabIndex = 1
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'cmdCalculate
        '
        Me.cmdCalculate.Location = New System.Drawing.Point(112, 469)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.Size = New System.Drawing.Size(74, 26)
        Me.cmdCalculate.TabIndex = 6
        Me.cmdCalculate.Text = "run optim"
        Me.cmdCalculate.UseVisualStyleBackColor = True
        '
        'cmdDraw
        '
        Me.cmdDraw.Location = New System.Drawing.Point(12, 469)
        Me.cmdDraw.Name = "cmdDraw"
        Me.cmdDraw.Size = New System.Drawing.Size(74, 26)
        Me.cmdDraw.TabIndex = 5
        Me.cmdDraw.Text = "run no optim"
        Me.cmdDraw.UseVisualStyleBackColor = True
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(220, 469)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(74, 26)
        Me.cmdAccept.TabIndex = 7
        Me.cmdAccept.Text = "accept"
        Me.cmdAccept.UseVisualStyleBackColor = True
        '
        'frame_Model_Equations
        '
        Me.frame_Model_Equations.BackColor = System.Drawing.Color.Transparent
        Me.frame_Model_Equations.Controls.Add(Me.Pict_C_Classic)
        Me.frame_Model_Equations.Controls.Add(Me.Pict_F_vs_C_Classic)
        Me.frame_Model_Equations.Controls.Add(Me.Pict_Flux_Classic)
        Me.frame_Model_Equations.Controls.Add(Me.Pict_V)
        Me.frame_Model_Equations.Controls.Add(Me.lblsubTitle)
        Me.frame_Model_Equations.Controls.Add(Me.Pict_z1)
        Me.frame_Model_Equations.Controls.Add(Me.Pict_z2)
        Me.frame_Model_Equations.Controls.Add(Me.lblz1z2)
        Me.frame_Model_Equations.Location = New System.Drawing.Point(6, 3)
        Me.frame_Model_Equations.Name = "frame_Model_Equations"
        Me.frame_Model_Equations.Size = New System.Drawing.Size(333, 228)
        Me.frame_Model_Equations.TabIndex = 0
        Me.frame_Model_Equations.TabStop = False
        Me.frame_Model_Equations.Text = "Model"
        '
        'Pict_C_Classic
        '
        Me.Pict_C_Classic.Image = CType(resources.GetObject("Pict_C_Classic.Image"), System.Drawing.Image)
        Me.Pict_C_Classic.Location = New System.Drawing.Point(6, 124)
        Me.Pict_C_Classic.Name = "Pict_C_Classic"
        Me.Pict_C_Classic.Size = New System.Drawing.Size(315, 48)
        Me.Pict_C_Classic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pict_C_Classic.TabIndex = 8
        Me.Pict_C_Classic.TabStop = False
        Me.Pict_C_Classic.Visible = False
        '
        'Pict_F_vs_C_Classic
        '
        Me.Pict_F_vs_C_Classic.Image = CType(resources.GetObject("Pict_F_vs_C_Classic.Image"), System.Drawing.Image)
        Me.Pict_F_vs_C_Classic.Location = New System.Drawing.Point(8, 19)
        Me.Pict_F_vs_C_Classic.Name = "Pict_F_vs_C_Classic"
        Me.Pict_F_vs_C_Classic.Size = New System.Drawing.Size(114, 52)
        Me.Pict_F_vs_C_Classic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pict_F_vs_C_Classic.TabIndex = 10
        Me.Pict_F_vs_C_Classic.TabStop = False
        Me.Pict_F_vs_C_Classic.Visible = False
        '
        'Pict_Flux_Classic
        '
        Me.Pict_Flux_Classic.Image = CType(resources.GetObject("Pict_Flux_Classic.Image"), System.Drawing.Image)
        Me.Pict_Flux_Classic.Location = New System.Drawing.Point(7, 77)
        Me.Pict_Flux_Classic.Name = "Pict_Flux_Classic"
        Me.Pict_Flux_Classic.Size = New System.Drawing.Size(204, 41)
        Me.Pict_Flux_Classic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pict_Flux_Classic.TabIndex = 9
        Me.Pict_Flux_Classic.TabStop = False
        Me.Pict_Flux_Classic.Visible = False
        '
        'Pict_V
        '
        Me.Pict_V.Image = CType(resources.GetObject("Pict_V.Image"), System.Drawing.Image)
        Me.Pict_V.Location = New System.Drawing.Point(30, 179)
        Me.Pict_V.Name = "Pict_V"
        Me.Pict_V.Size = New System.Drawing.Size(83, 39)
        Me.Pict_V.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pict_V.TabIndex = 14
        Me.Pict_V.TabStop = False
        Me.Pict_V.Visible = False
        '
        'lblsubTitle
        '
        Me.lblsubTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsubTitle.Location = New System.Drawing.Point(145, 19)
        Me.lblsubTitle.Name = "lblsubTitle"
        Me.lblsubTitle.Size = New System.Drawing.Size(161, 38)
        Me.lblsubTitle.TabIndex = 0
        Me.lblsubTitle.Text = "Inlet imposed flux (continuous injection)"
        '
        'Pict_z1
        '
        Me.Pict_z1.Image = CType(resources.GetObject("Pict_z1.Image"), System.Drawing.Image)
        Me.Pict_z1.Location = New System.Drawing.Point(118, 178)
        Me.Pict_z1.Name = "Pict_z1"
        Me.Pict_z1.Size = New System.Drawing.Size(92, 42)
        Me.Pict_z1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pict_z1.TabIndex = 12
        Me.Pict_z1.TabStop = False
        Me.Pict_z1.Visible = False
        '
        'Pict_z2
        '
        Me.Pict_z2.Image = CType(resources.GetObject("Pict_z2.Image"), System.Drawing.Image)
        Me.Pict_z2.Location = New System.Drawing.Point(216, 178)
        Me.Pict_z2.Name = "Pict_z2"
        Me.Pict_z2.Size = New System.Drawing.Size(92, 42)
        Me.Pict_z2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pict_z2.TabIndex = 13
        Me.Pict_z2.TabStop = False
        Me.Pict_z2.Visible = False
        '
        'lblz1z2
        '
        Me.lblz1z2.BackColor = System.Drawing.Color.Transparent
        Me.lblz1z2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblz1z2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblz1z2.Location = New System.Drawing.Point(2, 191)
        Me.lblz1z2.Name = "lblz1z2"
        Me.lblz1z2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblz1z2.Size = New System.Drawing.Size(39, 16)
        Me.lblz1z2.TabIndex = 1
        Me.lblz1z2.Text = "with"
        '
        'frame_Fit_Parameters
        '
        Me.frame_Fit_Parameters.BackColor = System.Drawing.Color.Transparent
        Me.frame_Fit_Parameters.Controls.Add(Me.txtParam_Final)
        Me.frame_Fit_Parameters.Controls.Add(Me.txtParam_Initial)
        Me.frame_Fit_Parameters.Controls.Add(Me.cboUnitParam)
        Me.frame_Fit_Parameters.Controls.Add(Me.lblParam_Name)
        Me.frame_Fit_Parameters.Controls.Add(Me.check_Fit_profiles)
        Me.frame_Fit_Parameters.Controls.Add(Me.check_Fit_effluent)
        Me.frame_Fit_Parameters.Location = New System.Drawing.Point(7, 280)
        Me.frame_Fit_Parameters.Name = "frame_Fit_Parameters"
        Me.frame_Fit_Parameters.Size = New System.Drawing.Size(332, 72)
        Me.frame_Fit_Parameters.TabIndex = 2
        Me.frame_Fit_Parameters.TabStop = False
        Me.frame_Fit_Parameters.Text = "Fit parameters"
        '
        'txtParam_Final
        '
        Me.txtParam_Final.AcceptsReturn = True
        Me.txtParam_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtParam_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParam_Final.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParam_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParam_Final.Location = New System.Drawing.Point(153, 38)
        Me.txtParam_Final.MaxLength = 0
        Me.txtParam_Final.Name = "txtParam_Final"
        Me.txtParam_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParam_Final.Size = New System.Drawing.Size(65, 22)
        Me.txtParam_Final.TabIndex = 8
        '
        'txtParam_Initial
        '
        Me.txtParam_Initial.AcceptsReturn = True
        Me.txtParam_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtParam_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParam_Initial.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParam_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParam_Initial.Location = New System.Drawing.Point(72, 38)
        Me.txtParam_Initial.MaxLength = 0
        Me.txtParam_Initial.Name = "txtParam_Initial"
        Me.txtParam_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParam_Initial.Size = New System.Drawing.Size(65, 22)
        Me.txtParam_Initial.TabIndex = 7
        '
        'cboUnitParam
        '
        Me.cboUnitParam.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitParam.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitParam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitParam.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitParam.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitParam.Location = New System.Drawing.Point(235, 39)
        Me.cboUnitParam.Name = "cboUnitParam"
        Me.cboUnitParam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitParam.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitParam.TabIndex = 9
        '
        'lblParam_Name
        '
        Me.lblParam_Name.BackColor = System.Drawing.Color.Transparent
        Me.lblParam_Name.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblParam_Name.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParam_Name.Location = New System.Drawing.Point(4, 41)
        Me.lblParam_Name.Name = "lblParam_Name"
        Me.lblParam_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblParam_Name.Size = New System.Drawing.Size(63, 17)
        Me.lblParam_Name.TabIndex = 6
        Me.lblParam_Name.Text = "Name set at run time"
        Me.lblParam_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'check_Fit_profiles
        '
        Me.check_Fit_profiles.AutoSize = True
        Me.check_Fit_profiles.Location = New System.Drawing.Point(172, 16)
        Me.check_Fit_profiles.Name = "check_Fit_profiles"
        Me.check_Fit_profiles.Size = New System.Drawing.Size(73, 17)
        Me.check_Fit_profiles.TabIndex = 4
        Me.check_Fit_profiles.Text = "Fit profiles"
        Me.check_Fit_profiles.UseVisualStyleBackColor = True
        '
        'check_Fit_effluent
        '
        Me.check_Fit_effluent.AutoSize = True
        Me.check_Fit_effluent.Location = New System.Drawing.Point(18, 15)
        Me.check_Fit_effluent.Name = "check_Fit_effluent"
        Me.check_Fit_effluent.Size = New System.Drawing.Size(75, 17)
        Me.check_Fit_effluent.TabIndex = 1
        Me.check_Fit_effluent.Text = "Fit effluent"
        Me.check_Fit_effluent.UseVisualStyleBackColor = True
        '
        'ListView_Profiles
        '
        Me.ListView_Profiles.CheckBoxes = True
        ListViewItem3.StateImageIndex = 0
        Me.ListView_Profiles.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem3})
        Me.ListView_Profiles.Location = New System.Drawing.Point(7, 373)
        Me.ListView_Profiles.Name = "ListView_Profiles"
        Me.ListView_Profiles.Size = New System.Drawing.Size(332, 86)
        Me.ListView_Profiles.TabIndex = 4
        Me.ListView_Profiles.UseCompatibleStateImageBehavior = False
        Me.ListView_Profiles.View = System.Windows.Forms.View.List
        '
        'lblListProfiles
        '
        Me.lblListProfiles.BackColor = System.Drawing.Color.Transparent
        Me.lblListProfiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblListProfiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblListProfiles.Location = New System.Drawing.Point(3, 355)
        Me.lblListProfiles.Name = "lblListProfiles"
        Me.lblListProfiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblListProfiles.Size = New System.Drawing.Size(74, 15)
        Me.lblListProfiles.TabIndex = 3
        Me.lblListProfiles.Text = "Profiles to fit"
        '
        'Pict_F_vs_C_Koval
        '
        Me.Pict_F_vs_C_Koval.Image = CType(resources.GetObject("Pict_F_vs_C_Koval.Image"), System.Drawing.Image)
        Me.Pict_F_vs_C_Koval.Location = New System.Drawing.Point(351, 103)
        Me.Pict_F_vs_C_Koval.Name = "Pict_F_vs_C_Koval"
        Me.Pict_F_vs_C_Koval.Size = New System.Drawing.Size(114, 52)
        Me.Pict_F_vs_C_Koval.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pict_F_vs_C_Koval.TabIndex = 15
        Me.Pict_F_vs_C_Koval.TabStop = False
        Me.Pict_F_vs_C_Koval.Visible = False
        '
        'Pict_Flux_Koval
        '
        Me.Pict_Flux_Koval.Image = CType(resources.GetObject("Pict_Flux_Koval.Image"), System.Drawing.Image)
        Me.Pict_Flux_Koval.Location = New System.Drawing.Point(351, 179)
        Me.Pict_Flux_Koval.Name = "Pict_Flux_Koval"
        Me.Pict_Flux_Koval.Size = New System.Drawing.Size(315, 41)
        Me.Pict_Flux_Koval.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pict_Flux_Koval.TabIndex = 10
        Me.Pict_Flux_Koval.TabStop = False
        Me.Pict_Flux_Koval.Visible = False
        '
        'Pict_C_Koval
        '
        Me.Pict_C_Koval.Image = CType(resources.GetObject("Pict_C_Koval.Image"), System.Drawing.Image)
        Me.Pict_C_Koval.Location = New System.Drawing.Point(351, 241)
        Me.Pict_C_Koval.Name = "Pict_C_Koval"
        Me.Pict_C_Koval.Size = New System.Drawing.Size(315, 48)
        Me.Pict_C_Koval.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pict_C_Koval.TabIndex = 9
        Me.Pict_C_Koval.TabStop = False
        Me.Pict_C_Koval.Visible = False
        '
        'frameViewGraphs
        '
        Me.frameViewGraphs.Controls.Add(Me.check_Graph__Profiles)
        Me.frameViewGraphs.Controls.Add(Me.check_Graph_Models_Comparison)
        Me.frameViewGraphs.Controls.Add(Me.check_Graph_effluent)
        Me.frameViewGraphs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameViewGraphs.Location = New System.Drawing.Point(6, 241)
        Me.frameViewGraphs.Name = "frameViewGraphs"
        Me.frameViewGraphs.Size = New System.Drawing.Size(333, 37)
        Me.frameViewGraphs.TabIndex = 16
        Me.frameViewGraphs.TabStop = False
        Me.frameViewGraphs.Text = "graphs"
        '
        'check_Graph__Profiles
        '
        Me.check_Graph__Profiles.BackColor = System.Drawing.SystemColors.Control
        Me.check_Graph__Profiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_Graph__Profiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_Graph__Profiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_Graph__Profiles.Location = New System.Drawing.Point(112, 14)
        Me.check_Graph__Profiles.Name = "check_Graph__Profiles"
        Me.check_Graph__Profiles.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.check_Graph__Profiles.Size = New System.Drawing.Size(63, 20)
        Me.check_Graph__Profiles.TabIndex = 9
        Me.check_Graph__Profiles.Tag = "0"
        Me.check_Graph__Profiles.Text = "profiles"
        Me.check_Graph__Profiles.UseVisualStyleBackColor = False
        '
        'check_Graph_Models_Comparison
        '
        Me.check_Graph_Models_Comparison.BackColor = System.Drawing.SystemColors.Control
        Me.check_Graph_Models_Comparison.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_Graph_Models_Comparison.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_Graph_Models_Comparison.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_Graph_Models_Comparison.Location = New System.Drawing.Point(181, 14)
        Me.check_Graph_Models_Comparison.Name = "check_Graph_Models_Comparison"
        Me.check_Graph_Models_Comparison.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.check_Graph_Models_Comparison.Size = New System.Drawing.Size(126, 20)
        Me.check_Graph_Models_Comparison.TabIndex = 8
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
        Me.check_Graph_effluent.Location = New System.Drawing.Point(16, 14)
        Me.check_Graph_effluent.Name = "check_Graph_effluent"
        Me.check_Graph_effluent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.check_Graph_effluent.Size = New System.Drawing.Size(63, 20)
        Me.check_Graph_effluent.TabIndex = 2
        Me.check_Graph_effluent.Tag = "0"
        Me.check_Graph_effluent.Text = "effluent"
        Me.check_Graph_effluent.UseVisualStyleBackColor = False
        '
        'frmDISP_Models
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(511, 507)
        Me.Controls.Add(Me.frameViewGraphs)
        Me.Controls.Add(Me.Pict_C_Koval)
        Me.Controls.Add(Me.Pict_Flux_Koval)
        Me.Controls.Add(Me.Pict_F_vs_C_Koval)
        Me.Controls.Add(Me.lblListProfiles)
        Me.Controls.Add(Me.ListView_Profiles)
        Me.Controls.Add(Me.frame_Fit_Parameters)
        Me.Controls.Add(Me.frame_Model_Equations)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.cmdDraw)
        Me.Controls.Add(Me.cmdCalculate)
        Me.Controls.Add(Me.cmdValidate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDISP_Models"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Tag = "77"
        Me.Text = "Text set at run time"
        Me.frame_Model_Equations.ResumeLayout(False)
        CType(Me.Pict_C_Classic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_F_vs_C_Classic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_Flux_Classic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_V, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_z1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_z2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frame_Fit_Parameters.ResumeLayout(False)
        Me.frame_Fit_Parameters.PerformLayout()
        CType(Me.Pict_F_vs_C_Koval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_Flux_Koval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_C_Koval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameViewGraphs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Private WithEvents cmdCalculate As System.Windows.Forms.Button
    Private WithEvents cmdDraw As System.Windows.Forms.Button
    Private WithEvents cmdAccept As System.Windows.Forms.Button
    Private WithEvents frame_Model_Equations As System.Windows.Forms.GroupBox
    Private WithEvents frame_Fit_Parameters As System.Windows.Forms.GroupBox
    Private WithEvents Pict_Flux_Classic As System.Windows.Forms.PictureBox
    Private WithEvents Pict_C_Classic As System.Windows.Forms.PictureBox
    Private WithEvents Pict_F_vs_C_Classic As System.Windows.Forms.PictureBox
    Private WithEvents lblsubTitle As System.Windows.Forms.Label
    Private WithEvents Pict_z1 As System.Windows.Forms.PictureBox
    Private WithEvents Pict_z2 As System.Windows.Forms.PictureBox
    Public WithEvents lblz1z2 As System.Windows.Forms.Label
    Private WithEvents ListView_Profiles As System.Windows.Forms.ListView
    Public WithEvents lblListProfiles As System.Windows.Forms.Label
    Private WithEvents Pict_V As System.Windows.Forms.PictureBox
    Private WithEvents Pict_F_vs_C_Koval As System.Windows.Forms.PictureBox
    Private WithEvents Pict_Flux_Koval As System.Windows.Forms.PictureBox
    Private WithEvents Pict_C_Koval As System.Windows.Forms.PictureBox
    Public WithEvents txtParam_Final As System.Windows.Forms.TextBox
    Public WithEvents txtParam_Initial As System.Windows.Forms.TextBox
    Public WithEvents cboUnitParam As System.Windows.Forms.ComboBox
    Public WithEvents lblParam_Name As System.Windows.Forms.Label
    Private WithEvents check_Fit_profiles As System.Windows.Forms.CheckBox
    Private WithEvents check_Fit_effluent As System.Windows.Forms.CheckBox
    Private WithEvents frameViewGraphs As System.Windows.Forms.GroupBox
    Public WithEvents check_Graph_Models_Comparison As System.Windows.Forms.CheckBox
    Public WithEvents check_Graph_effluent As System.Windows.Forms.CheckBox
    Public WithEvents check_Graph__Profiles As System.Windows.Forms.CheckBox
End Class
