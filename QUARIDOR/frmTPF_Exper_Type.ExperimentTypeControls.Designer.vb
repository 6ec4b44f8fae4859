Partial Class frmTPF_Exper_Type
    Inherits System.Windows.Forms.Form

    Public WithEvents _optionExperimentType_8 As System.Windows.Forms.RadioButton
    Public WithEvents _optionExperimentType_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optionExperimentType_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optionExperimentType_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optionExperimentType_5 As System.Windows.Forms.RadioButton
    Public WithEvents _optionExperimentType_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optionExperimentType_4 As System.Windows.Forms.RadioButton
    Public WithEvents frameExperimentType As System.Windows.Forms.GroupBox
    Public WithEvents pictBlanc As System.Windows.Forms.PictureBox
    Public WithEvents pictAffichage As System.Windows.Forms.PictureBox
    Public WithEvents checkExternalPressure_Constant As System.Windows.Forms.CheckBox
    Public WithEvents txtExternalPressure As System.Windows.Forms.TextBox
    Public WithEvents cboExternalPressure_Unit As System.Windows.Forms.ComboBox
    Public WithEvents lblExternalPressure_Message As System.Windows.Forms.Label
    Public WithEvents frameExternalPressure As System.Windows.Forms.GroupBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents optionImbibition As System.Windows.Forms.RadioButton
    Public WithEvents optionDrainage As System.Windows.Forms.RadioButton
    Public WithEvents frameDisplacementType As System.Windows.Forms.GroupBox
End Class
