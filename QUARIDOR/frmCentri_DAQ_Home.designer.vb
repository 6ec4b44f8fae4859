Partial Class frmCentri_DAQ_Home
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtDAQ_Vol_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtDAQ_Sat_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtDAQ_Pc_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtDAQ_xInit_5 As System.Windows.Forms.TextBox
    Public WithEvents _CheckDAQ_xInit_auto_5 As System.Windows.Forms.CheckBox
    Public WithEvents _txtDAQ_x_5 As System.Windows.Forms.TextBox
    Public WithEvents _CheckDAQ_Graphx_5 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckDAQ_GraphV_5 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckDAQ_GraphSat_5 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckDAQ_GraphPc_5 As System.Windows.Forms.CheckBox
    Public WithEvents _txtDAQ_xCor_5 As System.Windows.Forms.TextBox
    Public WithEvents _FrameSample_5 As System.Windows.Forms.GroupBox
    Public WithEvents _CheckSample_Active_5 As System.Windows.Forms.CheckBox
    Public WithEvents _txtDAQ_xCor_4 As System.Windows.Forms.TextBox
    Public WithEvents _CheckDAQ_GraphPc_4 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckDAQ_GraphSat_4 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckDAQ_GraphV_4 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckDAQ_Graphx_4 As System.Windows.Forms.CheckBox
    Public WithEvents _txtDAQ_x_4 As System.Windows.Forms.TextBox
    Public WithEvents _CheckDAQ_xInit_auto_4 As System.Windows.Forms.CheckBox
    Public WithEvents _txtDAQ_xInit_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtDAQ_Pc_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtDAQ_Sat_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtDAQ_Vol_4 As System.Windows.Forms.TextBox
    Public WithEvents _FrameSample_4 As System.Windows.Forms.GroupBox
    Public WithEvents _CheckSample_Active_4 As System.Windows.Forms.CheckBox
    Public WithEvents _txtDAQ_xCor_3 As System.Windows.Forms.TextBox
    Public WithEvents _CheckDAQ_GraphPc_3 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckDAQ_GraphSat_3 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckDAQ_GraphV_3 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckDAQ_Graphx_3 As System.Windows.Forms.CheckBox
    Public WithEvents _txtDAQ_x_3 As System.Windows.Forms.TextBox
    Public WithEvents _CheckDAQ_xInit_auto_3 As System.Windows.Forms.CheckBox
    Public WithEvents _txtDAQ_xInit_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtDAQ_Pc_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtDAQ_Sat_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtDAQ_Vol_3 As System.Windows.Forms.TextBox
    Public WithEvents _FrameSample_3 As System.Windows.Forms.GroupBox
    Public WithEvents _CheckSample_Active_3 As System.Windows.Forms.CheckBox
    Public WithEvents _txtDAQ_Vol_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtDAQ_Sat_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtDAQ_Pc_2 As System.Windows.Forms.TextBox
End Class
