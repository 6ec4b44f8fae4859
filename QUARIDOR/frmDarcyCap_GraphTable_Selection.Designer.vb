<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDarcyCap_GraphTable_Selection
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        MdiParent = frmGEN_Main
        frmGEN_Main.Show()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _cmdAffichage_Save_2 As System.Windows.Forms.Button
    Public WithEvents _cmdAffichage_Save_0 As System.Windows.Forms.Button
    Public WithEvents _cmdAffichage_Save_1 As System.Windows.Forms.Button
    Public WithEvents FrameSave_Windows_State As System.Windows.Forms.GroupBox
    Public WithEvents _Check_Graph_9 As System.Windows.Forms.CheckBox
    Public WithEvents _Check_Graph_12 As System.Windows.Forms.CheckBox
    Public WithEvents _Check_Graph_10 As System.Windows.Forms.CheckBox
    Public WithEvents _Check_Graph_8 As System.Windows.Forms.CheckBox
    Public WithEvents FrameRaw_Data As System.Windows.Forms.GroupBox
    Public WithEvents _checkChannel_LED_1 As System.Windows.Forms.CheckBox
    Public WithEvents _checkChannel_1 As System.Windows.Forms.CheckBox
    Public WithEvents lblRecordColonne As System.Windows.Forms.Label
    Public WithEvents lblLEDColonne As System.Windows.Forms.Label
    Public WithEvents lblDisplayColonne As System.Windows.Forms.Label
    Public WithEvents FrameData_Acquisition As System.Windows.Forms.GroupBox
    Public WithEvents _Check_Graph_2 As System.Windows.Forms.CheckBox
    Public WithEvents _Check_Graph_3 As System.Windows.Forms.CheckBox
    Public WithEvents _Check_Graph_1 As System.Windows.Forms.CheckBox
    Public WithEvents FrameDarcyCap_Home As System.Windows.Forms.GroupBox
    Public WithEvents lblGraphSelection As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameDarcyCap_Home = New System.Windows.Forms.GroupBox()
        Me.framePoreSizeDist = New System.Windows.Forms.GroupBox()
        Me._Check_Graph_6 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_5 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_7 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_4 = New System.Windows.Forms.CheckBox()
        Me.FrameSave_Windows_State = New System.Windows.Forms.GroupBox()
        Me._cmdAffichage_Save_2 = New System.Windows.Forms.Button()
        Me._cmdAffichage_Save_0 = New System.Windows.Forms.Button()
        Me._cmdAffichage_Save_1 = New System.Windows.Forms.Button()
        Me.FrameRaw_Data = New System.Windows.Forms.GroupBox()
        Me._Check_Graph_11 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_9 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_12 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_10 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_8 = New System.Windows.Forms.CheckBox()
        Me.FrameData_Acquisition = New System.Windows.Forms.GroupBox()
        Me._checkChannel_LED_1 = New System.Windows.Forms.CheckBox()
        Me._checkChannel_1 = New System.Windows.Forms.CheckBox()
        Me.lblRecordColonne = New System.Windows.Forms.Label()
        Me.lblLEDColonne = New System.Windows.Forms.Label()
        Me.lblDisplayColonne = New System.Windows.Forms.Label()
        Me._Check_Graph_2 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_3 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_1 = New System.Windows.Forms.CheckBox()
        Me.lblGraphSelection = New System.Windows.Forms.Label()
        Me.FrameDarcyCap_Home.SuspendLayout()
        Me.framePoreSizeDist.SuspendLayout()
        Me.FrameSave_Windows_State.SuspendLayout()
        Me.FrameRaw_Data.SuspendLayout()
        Me.FrameData_Acquisition.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameDarcyCap_Home
        '
        Me.FrameDarcyCap_Home.BackColor = System.Drawing.SystemColors.Control
        Me.FrameDarcyCap_Home.Controls.Add(Me.framePoreSizeDist)
        Me.FrameDarcyCap_Home.Controls.Add(Me.FrameSave_Windows_State)
        Me.FrameDarcyCap_Home.Controls.Add(Me.FrameRaw_Data)
        Me.FrameDarcyCap_Home.Controls.Add(Me.FrameData_Acquisition)
        Me.FrameDarcyCap_Home.Controls.Add(Me._Check_Graph_2)
        Me.FrameDarcyCap_Home.Controls.Add(Me._Check_Graph_3)
        Me.FrameDarcyCap_Home.Controls.Add(Me._Check_Graph_1)
        Me.FrameDarcyCap_Home.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameDarcyCap_Home.Location = New System.Drawing.Point(3, 21)
        Me.FrameDarcyCap_Home.Name = "FrameDarcyCap_Home"
        Me.FrameDarcyCap_Home.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDarcyCap_Home.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDarcyCap_Home.Size = New System.Drawing.Size(258, 525)
        Me.FrameDarcyCap_Home.TabIndex = 10
        Me.FrameDarcyCap_Home.TabStop = False
        '
        'framePoreSizeDist
        '
        Me.framePoreSizeDist.BackColor = System.Drawing.SystemColors.Control
        Me.framePoreSizeDist.Controls.Add(Me._Check_Graph_6)
        Me.framePoreSizeDist.Controls.Add(Me._Check_Graph_5)
        Me.framePoreSizeDist.Controls.Add(Me._Check_Graph_7)
        Me.framePoreSizeDist.Controls.Add(Me._Check_Graph_4)
        Me.framePoreSizeDist.Enabled = False
        Me.framePoreSizeDist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.framePoreSizeDist.Location = New System.Drawing.Point(7, 55)
        Me.framePoreSizeDist.Name = "framePoreSizeDist"
        Me.framePoreSizeDist.Padding = New System.Windows.Forms.Padding(0)
        Me.framePoreSizeDist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.framePoreSizeDist.Size = New System.Drawing.Size(248, 65)
        Me.framePoreSizeDist.TabIndex = 11
        Me.framePoreSizeDist.TabStop = False
        Me.framePoreSizeDist.Text = "Pore Size Distribution"
        '
        '_Check_Graph_6
        '
        Me._Check_Graph_6.AutoSize = True
        Me._Check_Graph_6.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Check_Graph_6.Location = New System.Drawing.Point(85, 40)
        Me._Check_Graph_6.Name = "_Check_Graph_6"
        Me._Check_Graph_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_6.Size = New System.Drawing.Size(43, 17)
        Me._Check_Graph_6.TabIndex = 9
        Me._Check_Graph_6.Tag = "92"
        Me._Check_Graph_6.Text = "psd"
        Me._Check_Graph_6.UseVisualStyleBackColor = False
        '
        '_Check_Graph_5
        '
        Me._Check_Graph_5.AutoSize = True
        Me._Check_Graph_5.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Check_Graph_5.Location = New System.Drawing.Point(8, 40)
        Me._Check_Graph_5.Name = "_Check_Graph_5"
        Me._Check_Graph_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_5.Size = New System.Drawing.Size(57, 17)
        Me._Check_Graph_5.TabIndex = 8
        Me._Check_Graph_5.Tag = "91"
        Me._Check_Graph_5.Text = "dS/dP"
        Me._Check_Graph_5.UseVisualStyleBackColor = False
        '
        '_Check_Graph_7
        '
        Me._Check_Graph_7.AutoSize = True
        Me._Check_Graph_7.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Check_Graph_7.Location = New System.Drawing.Point(154, 40)
        Me._Check_Graph_7.Name = "_Check_Graph_7"
        Me._Check_Graph_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_7.Size = New System.Drawing.Size(69, 17)
        Me._Check_Graph_7.TabIndex = 10
        Me._Check_Graph_7.Tag = "93"
        Me._Check_Graph_7.Text = "ds/dlogP"
        Me._Check_Graph_7.UseVisualStyleBackColor = False
        '
        '_Check_Graph_4
        '
        Me._Check_Graph_4.AutoSize = True
        Me._Check_Graph_4.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Check_Graph_4.Location = New System.Drawing.Point(7, 17)
        Me._Check_Graph_4.Name = "_Check_Graph_4"
        Me._Check_Graph_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_4.Size = New System.Drawing.Size(69, 17)
        Me._Check_Graph_4.TabIndex = 7
        Me._Check_Graph_4.Tag = "90"
        Me._Check_Graph_4.Text = "Sat(logP)"
        Me._Check_Graph_4.UseVisualStyleBackColor = False
        '
        'FrameSave_Windows_State
        '
        Me.FrameSave_Windows_State.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSave_Windows_State.Controls.Add(Me._cmdAffichage_Save_2)
        Me.FrameSave_Windows_State.Controls.Add(Me._cmdAffichage_Save_0)
        Me.FrameSave_Windows_State.Controls.Add(Me._cmdAffichage_Save_1)
        Me.FrameSave_Windows_State.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSave_Windows_State.Location = New System.Drawing.Point(7, 346)
        Me.FrameSave_Windows_State.Name = "FrameSave_Windows_State"
        Me.FrameSave_Windows_State.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSave_Windows_State.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSave_Windows_State.Size = New System.Drawing.Size(248, 49)
        Me.FrameSave_Windows_State.TabIndex = 23
        Me.FrameSave_Windows_State.TabStop = False
        Me.FrameSave_Windows_State.Text = "Save windows state"
        '
        '_cmdAffichage_Save_2
        '
        Me._cmdAffichage_Save_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAffichage_Save_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAffichage_Save_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdAffichage_Save_2.Location = New System.Drawing.Point(85, 18)
        Me._cmdAffichage_Save_2.Name = "_cmdAffichage_Save_2"
        Me._cmdAffichage_Save_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAffichage_Save_2.Size = New System.Drawing.Size(72, 27)
        Me._cmdAffichage_Save_2.TabIndex = 33
        Me._cmdAffichage_Save_2.Text = "data editing"
        Me._cmdAffichage_Save_2.UseVisualStyleBackColor = False
        '
        '_cmdAffichage_Save_0
        '
        Me._cmdAffichage_Save_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAffichage_Save_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAffichage_Save_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdAffichage_Save_0.Location = New System.Drawing.Point(10, 18)
        Me._cmdAffichage_Save_0.Name = "_cmdAffichage_Save_0"
        Me._cmdAffichage_Save_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAffichage_Save_0.Size = New System.Drawing.Size(69, 27)
        Me._cmdAffichage_Save_0.TabIndex = 24
        Me._cmdAffichage_Save_0.Tag = "105"
        Me._cmdAffichage_Save_0.Text = "acquisition"
        Me._cmdAffichage_Save_0.UseVisualStyleBackColor = False
        '
        '_cmdAffichage_Save_1
        '
        Me._cmdAffichage_Save_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAffichage_Save_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAffichage_Save_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdAffichage_Save_1.Location = New System.Drawing.Point(164, 18)
        Me._cmdAffichage_Save_1.Name = "_cmdAffichage_Save_1"
        Me._cmdAffichage_Save_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAffichage_Save_1.Size = New System.Drawing.Size(79, 27)
        Me._cmdAffichage_Save_1.TabIndex = 25
        Me._cmdAffichage_Save_1.Text = "Interpretation"
        Me._cmdAffichage_Save_1.UseVisualStyleBackColor = False
        '
        'FrameRaw_Data
        '
        Me.FrameRaw_Data.BackColor = System.Drawing.SystemColors.Control
        Me.FrameRaw_Data.Controls.Add(Me._Check_Graph_11)
        Me.FrameRaw_Data.Controls.Add(Me._Check_Graph_9)
        Me.FrameRaw_Data.Controls.Add(Me._Check_Graph_12)
        Me.FrameRaw_Data.Controls.Add(Me._Check_Graph_10)
        Me.FrameRaw_Data.Controls.Add(Me._Check_Graph_8)
        Me.FrameRaw_Data.Enabled = False
        Me.FrameRaw_Data.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameRaw_Data.Location = New System.Drawing.Point(7, 136)
        Me.FrameRaw_Data.Name = "FrameRaw_Data"
        Me.FrameRaw_Data.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameRaw_Data.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameRaw_Data.Size = New System.Drawing.Size(248, 101)
        Me.FrameRaw_Data.TabIndex = 18
        Me.FrameRaw_Data.TabStop = False
        Me.FrameRaw_Data.Text = "Raw Data"
        '
        '_Check_Graph_11
        '
        Me._Check_Graph_11.AutoSize = True
        Me._Check_Graph_11.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_11.Location = New System.Drawing.Point(103, 43)
        Me._Check_Graph_11.Name = "_Check_Graph_11"
        Me._Check_Graph_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_11.Size = New System.Drawing.Size(98, 17)
        Me._Check_Graph_11.TabIndex = 23
        Me._Check_Graph_11.Tag = "33"
        Me._Check_Graph_11.Text = "corrected mass"
        Me._Check_Graph_11.UseVisualStyleBackColor = False
        '
        '_Check_Graph_9
        '
        Me._Check_Graph_9.AutoSize = True
        Me._Check_Graph_9.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_9.Location = New System.Drawing.Point(103, 20)
        Me._Check_Graph_9.Name = "_Check_Graph_9"
        Me._Check_Graph_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_9.Size = New System.Drawing.Size(114, 17)
        Me._Check_Graph_9.TabIndex = 22
        Me._Check_Graph_9.Tag = "9"
        Me._Check_Graph_9.Text = "corrected pressure"
        Me._Check_Graph_9.UseVisualStyleBackColor = False
        '
        '_Check_Graph_12
        '
        Me._Check_Graph_12.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Check_Graph_12.Location = New System.Drawing.Point(24, 69)
        Me._Check_Graph_12.Name = "_Check_Graph_12"
        Me._Check_Graph_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_12.Size = New System.Drawing.Size(104, 17)
        Me._Check_Graph_12.TabIndex = 21
        Me._Check_Graph_12.Tag = "102"
        Me._Check_Graph_12.Text = "temperature"
        Me._Check_Graph_12.UseVisualStyleBackColor = False
        '
        '_Check_Graph_10
        '
        Me._Check_Graph_10.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_10.Location = New System.Drawing.Point(24, 38)
        Me._Check_Graph_10.Name = "_Check_Graph_10"
        Me._Check_Graph_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_10.Size = New System.Drawing.Size(88, 25)
        Me._Check_Graph_10.TabIndex = 20
        Me._Check_Graph_10.Tag = "32"
        Me._Check_Graph_10.Text = "mass"
        Me._Check_Graph_10.UseVisualStyleBackColor = False
        '
        '_Check_Graph_8
        '
        Me._Check_Graph_8.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_8.Location = New System.Drawing.Point(24, 16)
        Me._Check_Graph_8.Name = "_Check_Graph_8"
        Me._Check_Graph_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_8.Size = New System.Drawing.Size(88, 25)
        Me._Check_Graph_8.TabIndex = 19
        Me._Check_Graph_8.Tag = "35"
        Me._Check_Graph_8.Text = "pressure"
        Me._Check_Graph_8.UseVisualStyleBackColor = False
        '
        'FrameData_Acquisition
        '
        Me.FrameData_Acquisition.BackColor = System.Drawing.SystemColors.Control
        Me.FrameData_Acquisition.Controls.Add(Me._checkChannel_LED_1)
        Me.FrameData_Acquisition.Controls.Add(Me._checkChannel_1)
        Me.FrameData_Acquisition.Controls.Add(Me.lblRecordColonne)
        Me.FrameData_Acquisition.Controls.Add(Me.lblLEDColonne)
        Me.FrameData_Acquisition.Controls.Add(Me.lblDisplayColonne)
        Me.FrameData_Acquisition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameData_Acquisition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameData_Acquisition.Location = New System.Drawing.Point(7, 243)
        Me.FrameData_Acquisition.Name = "FrameData_Acquisition"
        Me.FrameData_Acquisition.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameData_Acquisition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameData_Acquisition.Size = New System.Drawing.Size(248, 71)
        Me.FrameData_Acquisition.TabIndex = 26
        Me.FrameData_Acquisition.TabStop = False
        Me.FrameData_Acquisition.Text = "data acquisition"
        '
        '_checkChannel_LED_1
        '
        Me._checkChannel_LED_1.BackColor = System.Drawing.SystemColors.Control
        Me._checkChannel_LED_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._checkChannel_LED_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._checkChannel_LED_1.Location = New System.Drawing.Point(200, 44)
        Me._checkChannel_LED_1.Name = "_checkChannel_LED_1"
        Me._checkChannel_LED_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._checkChannel_LED_1.Size = New System.Drawing.Size(13, 16)
        Me._checkChannel_LED_1.TabIndex = 31
        Me._checkChannel_LED_1.Text = "channel A"
        Me._checkChannel_LED_1.UseVisualStyleBackColor = False
        '
        '_checkChannel_1
        '
        Me._checkChannel_1.BackColor = System.Drawing.SystemColors.Control
        Me._checkChannel_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._checkChannel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._checkChannel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._checkChannel_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._checkChannel_1.Location = New System.Drawing.Point(8, 44)
        Me._checkChannel_1.Name = "_checkChannel_1"
        Me._checkChannel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._checkChannel_1.Size = New System.Drawing.Size(121, 16)
        Me._checkChannel_1.TabIndex = 30
        Me._checkChannel_1.Text = "channel A"
        Me._checkChannel_1.UseVisualStyleBackColor = False
        '
        'lblRecordColonne
        '
        Me.lblRecordColonne.AutoSize = True
        Me.lblRecordColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblRecordColonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRecordColonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecordColonne.Location = New System.Drawing.Point(148, 24)
        Me.lblRecordColonne.Name = "lblRecordColonne"
        Me.lblRecordColonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecordColonne.Size = New System.Drawing.Size(43, 13)
        Me.lblRecordColonne.TabIndex = 28
        Me.lblRecordColonne.Text = "record"
        '
        'lblLEDColonne
        '
        Me.lblLEDColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblLEDColonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLEDColonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLEDColonne.Location = New System.Drawing.Point(196, 24)
        Me.lblLEDColonne.Name = "lblLEDColonne"
        Me.lblLEDColonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLEDColonne.Size = New System.Drawing.Size(31, 13)
        Me.lblLEDColonne.TabIndex = 29
        Me.lblLEDColonne.Text = "LED"
        '
        'lblDisplayColonne
        '
        Me.lblDisplayColonne.AutoSize = True
        Me.lblDisplayColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblDisplayColonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDisplayColonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDisplayColonne.Location = New System.Drawing.Point(100, 24)
        Me.lblDisplayColonne.Name = "lblDisplayColonne"
        Me.lblDisplayColonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDisplayColonne.Size = New System.Drawing.Size(46, 13)
        Me.lblDisplayColonne.TabIndex = 27
        Me.lblDisplayColonne.Text = "display"
        '
        '_Check_Graph_2
        '
        Me._Check_Graph_2.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_2.Enabled = False
        Me._Check_Graph_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_2.Location = New System.Drawing.Point(131, 9)
        Me._Check_Graph_2.Name = "_Check_Graph_2"
        Me._Check_Graph_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_2.Size = New System.Drawing.Size(100, 21)
        Me._Check_Graph_2.TabIndex = 15
        Me._Check_Graph_2.Tag = "34"
        Me._Check_Graph_2.Text = "saturation"
        Me._Check_Graph_2.UseVisualStyleBackColor = False
        '
        '_Check_Graph_3
        '
        Me._Check_Graph_3.AutoSize = True
        Me._Check_Graph_3.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_3.Enabled = False
        Me._Check_Graph_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_3.Location = New System.Drawing.Point(16, 32)
        Me._Check_Graph_3.Name = "_Check_Graph_3"
        Me._Check_Graph_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_3.Size = New System.Drawing.Size(82, 17)
        Me._Check_Graph_3.TabIndex = 12
        Me._Check_Graph_3.Tag = "102"
        Me._Check_Graph_3.Text = "temperature"
        Me._Check_Graph_3.UseVisualStyleBackColor = False
        '
        '_Check_Graph_1
        '
        Me._Check_Graph_1.AutoSize = True
        Me._Check_Graph_1.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_1.Enabled = False
        Me._Check_Graph_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_1.Location = New System.Drawing.Point(16, 12)
        Me._Check_Graph_1.Name = "_Check_Graph_1"
        Me._Check_Graph_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_1.Size = New System.Drawing.Size(67, 17)
        Me._Check_Graph_1.TabIndex = 11
        Me._Check_Graph_1.Tag = "9"
        Me._Check_Graph_1.Text = "Pressure"
        Me._Check_Graph_1.UseVisualStyleBackColor = False
        '
        'lblGraphSelection
        '
        Me.lblGraphSelection.BackColor = System.Drawing.Color.Transparent
        Me.lblGraphSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGraphSelection.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGraphSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGraphSelection.Location = New System.Drawing.Point(12, 0)
        Me.lblGraphSelection.Name = "lblGraphSelection"
        Me.lblGraphSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGraphSelection.Size = New System.Drawing.Size(153, 29)
        Me.lblGraphSelection.TabIndex = 0
        Me.lblGraphSelection.Text = "Graph selection"
        '
        'frmDarcyCap_GraphTable_Selection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(265, 558)
        Me.Controls.Add(Me.FrameDarcyCap_Home)
        Me.Controls.Add(Me.lblGraphSelection)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDarcyCap_GraphTable_Selection"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "105"
        Me.Text = "DarcyCap"
        Me.FrameDarcyCap_Home.ResumeLayout(False)
        Me.FrameDarcyCap_Home.PerformLayout()
        Me.framePoreSizeDist.ResumeLayout(False)
        Me.framePoreSizeDist.PerformLayout()
        Me.FrameSave_Windows_State.ResumeLayout(False)
        Me.FrameRaw_Data.ResumeLayout(False)
        Me.FrameRaw_Data.PerformLayout()
        Me.FrameData_Acquisition.ResumeLayout(False)
        Me.FrameData_Acquisition.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents framePoreSizeDist As GroupBox
    Public WithEvents _Check_Graph_6 As CheckBox
    Public WithEvents _Check_Graph_5 As CheckBox
    Public WithEvents _Check_Graph_7 As CheckBox
    Public WithEvents _Check_Graph_4 As CheckBox

    Public WithEvents _Check_Graph_11 As System.Windows.Forms.CheckBox
#End Region
End Class
