Partial Class frmPERM_DataPoints_SS
	Inherits System.Windows.Forms.Form

    Public WithEvents FrameDP As System.Windows.Forms.GroupBox
    Public WithEvents checkPatm_Constant As System.Windows.Forms.CheckBox
    Public WithEvents txtPatm_Constant As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Patm As System.Windows.Forms.ComboBox
    Public WithEvents txtPatm_Offset As System.Windows.Forms.TextBox
    Public WithEvents lblLiquid_Klinkenberg As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents framePatm As System.Windows.Forms.GroupBox
    Public WithEvents OptionQmax_Value As System.Windows.Forms.RadioButton
    Public WithEvents OptionQmax_default As System.Windows.Forms.RadioButton
    Public WithEvents FrameMaxQ As System.Windows.Forms.Panel
    Public WithEvents txtQmax As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Qvol As System.Windows.Forms.ComboBox
    Public WithEvents cboUnit_Qmass As System.Windows.Forms.ComboBox
    Public WithEvents optionQmass As System.Windows.Forms.RadioButton
    Public WithEvents optionQVol As System.Windows.Forms.RadioButton
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents frameQ As System.Windows.Forms.GroupBox
    Public WithEvents cboUnit_Tin As System.Windows.Forms.ComboBox
    Public WithEvents txtTin_Constant As System.Windows.Forms.TextBox
    Public WithEvents checkTin_Constant As System.Windows.Forms.CheckBox
    Public WithEvents checkTout_Constant As System.Windows.Forms.CheckBox
    Public WithEvents txtTout_Constant As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Tout As System.Windows.Forms.ComboBox
    Public WithEvents lbl_Temperature As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents FrameT As System.Windows.Forms.GroupBox
    Public WithEvents pictManip_Gas As System.Windows.Forms.PictureBox
    Public WithEvents pictManip_Liquid As System.Windows.Forms.PictureBox
    Public WithEvents txtPq_Offset As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_PQ As System.Windows.Forms.ComboBox
    Public WithEvents checkPQ_Constant As System.Windows.Forms.CheckBox
    Public WithEvents txtPQ_Constant As System.Windows.Forms.TextBox
    Public WithEvents cboPQ As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents frameGas As System.Windows.Forms.GroupBox
End Class
