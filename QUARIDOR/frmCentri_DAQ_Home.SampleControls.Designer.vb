Partial Friend Class frmCentri_DAQ_Home
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents _txtDAQ_xInit_2 As System.Windows.Forms.TextBox
	Public WithEvents _CheckDAQ_xInit_auto_2 As System.Windows.Forms.CheckBox
	Public WithEvents _txtDAQ_x_2 As System.Windows.Forms.TextBox
	Public WithEvents _CheckDAQ_Graphx_2 As System.Windows.Forms.CheckBox
	Public WithEvents _CheckDAQ_GraphV_2 As System.Windows.Forms.CheckBox
	Public WithEvents _CheckDAQ_GraphSat_2 As System.Windows.Forms.CheckBox
	Public WithEvents _CheckDAQ_GraphPc_2 As System.Windows.Forms.CheckBox
	Public WithEvents _txtDAQ_xCor_2 As System.Windows.Forms.TextBox
    Public WithEvents _FrameSample_2 As System.Windows.Forms.GroupBox
	Public WithEvents _CheckSample_Active_2 As System.Windows.Forms.CheckBox
    Public WithEvents _txtDAQ_Vol_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtDAQ_Sat_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtDAQ_Pc_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtDAQ_xInit_1 As System.Windows.Forms.TextBox
	Public WithEvents _CheckDAQ_xInit_auto_1 As System.Windows.Forms.CheckBox
	Public WithEvents _txtDAQ_x_1 As System.Windows.Forms.TextBox
	Public WithEvents _CheckDAQ_Graphx_1 As System.Windows.Forms.CheckBox
	Public WithEvents _CheckDAQ_GraphV_1 As System.Windows.Forms.CheckBox
	Public WithEvents _CheckDAQ_GraphSat_1 As System.Windows.Forms.CheckBox
	Public WithEvents _CheckDAQ_GraphPc_1 As System.Windows.Forms.CheckBox
	Public WithEvents _txtDAQ_xCor_1 As System.Windows.Forms.TextBox
    Public WithEvents _FrameSample_1 As System.Windows.Forms.GroupBox
	Public WithEvents _CheckSample_Active_1 As System.Windows.Forms.CheckBox
    Public WithEvents CheckDAQ_SpeedGraph As System.Windows.Forms.CheckBox
    Public WithEvents FrameSpeed As System.Windows.Forms.Panel
    Public WithEvents cboPc_U As System.Windows.Forms.ComboBox
	Public WithEvents cboSat_U As System.Windows.Forms.ComboBox
	Public WithEvents cboVol_U As System.Windows.Forms.ComboBox
	Public WithEvents cboX_U As System.Windows.Forms.ComboBox
	Public WithEvents _CheckSample_Active_0 As System.Windows.Forms.CheckBox
	Public WithEvents _txtDAQ_xCor_0 As System.Windows.Forms.TextBox
	Public WithEvents _CheckDAQ_GraphPc_0 As System.Windows.Forms.CheckBox
	Public WithEvents _CheckDAQ_GraphSat_0 As System.Windows.Forms.CheckBox
	Public WithEvents _CheckDAQ_GraphV_0 As System.Windows.Forms.CheckBox
	Public WithEvents _CheckDAQ_Graphx_0 As System.Windows.Forms.CheckBox
	Public WithEvents _txtDAQ_x_0 As System.Windows.Forms.TextBox
	Public WithEvents _CheckDAQ_xInit_auto_0 As System.Windows.Forms.CheckBox
	Public WithEvents _txtDAQ_xInit_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtDAQ_Pc_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtDAQ_Sat_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtDAQ_Vol_0 As System.Windows.Forms.TextBox
	Public WithEvents _FrameSample_0 As System.Windows.Forms.GroupBox
	Public WithEvents _lbl_Frame_DAQ_Acquisition_9 As System.Windows.Forms.Label
	Public WithEvents _lbl_Frame_DAQ_Acquisition_8 As System.Windows.Forms.Label
#End Region
End Class
