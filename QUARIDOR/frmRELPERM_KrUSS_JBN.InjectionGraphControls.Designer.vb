Partial Class frmRELPERM_KrUSS_JBN
    Inherits System.Windows.Forms.Form
    Public WithEvents frameEffluents As System.Windows.Forms.GroupBox
    Public WithEvents cmdValidate_Kr As System.Windows.Forms.Button
    Public WithEvents cboUnit_Injection As System.Windows.Forms.ComboBox
    Public WithEvents txtInjection As System.Windows.Forms.TextBox
    Public WithEvents optionImbibition As System.Windows.Forms.RadioButton
    Public WithEvents optionDrainage As System.Windows.Forms.RadioButton
    Public WithEvents cboInjection As System.Windows.Forms.ComboBox
    Public WithEvents lblInjection As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents frameInjection As System.Windows.Forms.GroupBox
    Public WithEvents cmdvalidate As System.Windows.Forms.Button
    Public WithEvents _checkLowerX_Auto_0 As System.Windows.Forms.CheckBox
    Public WithEvents _txtLowerX_Value_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtLowerY_Value_0 As System.Windows.Forms.TextBox
    Public WithEvents _checkLowerY_Auto_0 As System.Windows.Forms.CheckBox
    Public WithEvents _txtLargerX_Value_0 As System.Windows.Forms.TextBox
    Public WithEvents _checkLargerX_Auto_0 As System.Windows.Forms.CheckBox
    Public WithEvents _txtLargerY_Value_0 As System.Windows.Forms.TextBox
    Public WithEvents _checkLargerY_Auto_0 As System.Windows.Forms.CheckBox
    Public WithEvents _lblsat_0 As System.Windows.Forms.Label
    Public WithEvents _PictureGraph_0 As System.Windows.Forms.Panel
    Public WithEvents _checkLargerY_Auto_1 As System.Windows.Forms.CheckBox
    Public WithEvents _txtLargerY_Value_1 As System.Windows.Forms.TextBox
    Public WithEvents _checkLargerX_Auto_1 As System.Windows.Forms.CheckBox
    Public WithEvents _txtLargerX_Value_1 As System.Windows.Forms.TextBox
    Public WithEvents _checkLowerY_Auto_1 As System.Windows.Forms.CheckBox
    Public WithEvents _txtLowerY_Value_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtLowerX_Value_1 As System.Windows.Forms.TextBox
    Public WithEvents _checkLowerX_Auto_1 As System.Windows.Forms.CheckBox
    Public WithEvents _lblsat_1 As System.Windows.Forms.Label
    Public WithEvents _PictureGraph_1 As System.Windows.Forms.Panel
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
End Class
