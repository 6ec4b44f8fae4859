Partial Class frmTPF_Optim_Objective
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Public WithEvents _txtError_Data_8 As System.Windows.Forms.TextBox
	Public WithEvents _txtError_Data_7 As System.Windows.Forms.TextBox
	Public WithEvents _checkData_Points_10 As System.Windows.Forms.CheckBox
	Public WithEvents _checkData_Points_9 As System.Windows.Forms.CheckBox
	Public WithEvents _checkData_Points_8 As System.Windows.Forms.CheckBox
	Public WithEvents _checkData_Points_7 As System.Windows.Forms.CheckBox
	Public WithEvents _txtWeight_Data_7 As System.Windows.Forms.TextBox
	Public WithEvents _CheckFitOnBT_0 As System.Windows.Forms.CheckBox
	Public WithEvents LabelFitOnBT As System.Windows.Forms.Label
	Public WithEvents FrameFitOnBT As System.Windows.Forms.GroupBox
	Public WithEvents _txtWeight_Data_10 As System.Windows.Forms.TextBox
	Public WithEvents _txtWeight_Data_9 As System.Windows.Forms.TextBox
	Public WithEvents _txtWeight_Data_8 As System.Windows.Forms.TextBox
	Public WithEvents _check_Data_10 As System.Windows.Forms.CheckBox
	Public WithEvents _check_Data_9 As System.Windows.Forms.CheckBox
	Public WithEvents _check_Data_8 As System.Windows.Forms.CheckBox
	Public WithEvents _check_Data_7 As System.Windows.Forms.CheckBox
	Public WithEvents _check_Data_6 As System.Windows.Forms.CheckBox
	Public WithEvents _txtWeight_Data_6 As System.Windows.Forms.TextBox
	Public WithEvents _checkData_Points_6 As System.Windows.Forms.CheckBox
	Public WithEvents _txtError_Data_6 As System.Windows.Forms.TextBox
	Public WithEvents _check_Data_4 As System.Windows.Forms.CheckBox
	Public WithEvents _txtWeight_Data_5 As System.Windows.Forms.TextBox
	Public WithEvents _checkData_Points_5 As System.Windows.Forms.CheckBox
	Public WithEvents _txtError_Data_5 As System.Windows.Forms.TextBox
	Public WithEvents _check_Data_5 As System.Windows.Forms.CheckBox
	Public WithEvents _txtWeight_Data_4 As System.Windows.Forms.TextBox
	Public WithEvents _checkData_Points_4 As System.Windows.Forms.CheckBox
	Public WithEvents _txtError_Data_4 As System.Windows.Forms.TextBox
	Public WithEvents _check_Data_3 As System.Windows.Forms.CheckBox
	Public WithEvents _txtWeight_Data_3 As System.Windows.Forms.TextBox
	Public WithEvents _checkData_Points_3 As System.Windows.Forms.CheckBox
	Public WithEvents _txtError_Data_3 As System.Windows.Forms.TextBox
	Public WithEvents _check_Data_2 As System.Windows.Forms.CheckBox
	Public WithEvents _txtWeight_Data_2 As System.Windows.Forms.TextBox
	Public WithEvents _checkData_Points_2 As System.Windows.Forms.CheckBox
	Public WithEvents _txtError_Data_2 As System.Windows.Forms.TextBox
	Public WithEvents _check_Data_1 As System.Windows.Forms.CheckBox
	Public WithEvents _txtWeight_Data_1 As System.Windows.Forms.TextBox
	Public WithEvents _checkData_Points_1 As System.Windows.Forms.CheckBox
	Public WithEvents _txtError_Data_1 As System.Windows.Forms.TextBox
	Public WithEvents CheckFitOnAllBT As System.Windows.Forms.CheckBox
	Public WithEvents ChecklogScale_reverse As System.Windows.Forms.CheckBox
	Public WithEvents txtBase As System.Windows.Forms.TextBox
	Public WithEvents checkLogScale As System.Windows.Forms.CheckBox
	Public WithEvents txtError_NonRefSaturationProfils As System.Windows.Forms.TextBox
#End Region 
End Class
