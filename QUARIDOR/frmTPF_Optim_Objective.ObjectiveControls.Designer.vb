Partial Class frmTPF_Optim_Objective
    Inherits System.Windows.Forms.Form

    Public WithEvents txtWeight_NonRefSaturationProfils As System.Windows.Forms.TextBox
    Public WithEvents checkNonRefSaturationProfils_Points As System.Windows.Forms.CheckBox
    Public WithEvents checkNonRefSaturationProfils As System.Windows.Forms.CheckBox
    Public WithEvents txtTemps_NbparBT As System.Windows.Forms.TextBox
    Public WithEvents CheckFittingTimes As System.Windows.Forms.CheckBox
    Public WithEvents txtError_NonRefPressureProfils As System.Windows.Forms.TextBox
    Public WithEvents checkNonRefPressureProfils_Points As System.Windows.Forms.CheckBox
    Public WithEvents txtWeight_NonRefPressureProfils As System.Windows.Forms.TextBox
    Public WithEvents checkNonRefPressureProfils As System.Windows.Forms.CheckBox
    Public WithEvents txtError_RefPressureProfils As System.Windows.Forms.TextBox
    Public WithEvents txtError_RefSaturationProfils As System.Windows.Forms.TextBox
    Public WithEvents _txtError_Data_0 As System.Windows.Forms.TextBox
    Public WithEvents txtError_Total As System.Windows.Forms.TextBox
    Public WithEvents checkRefPressureProfils_Points As System.Windows.Forms.CheckBox
    Public WithEvents checkRefSaturationProfils_Points As System.Windows.Forms.CheckBox
    Public WithEvents _checkData_Points_0 As System.Windows.Forms.CheckBox
    Public WithEvents txtWeight_RefPressureProfils As System.Windows.Forms.TextBox
    Public WithEvents checkRefPressureProfils As System.Windows.Forms.CheckBox
    Public WithEvents txtWeight_RefSaturationProfils As System.Windows.Forms.TextBox
    Public WithEvents checkRefSaturationProfils As System.Windows.Forms.CheckBox
    Public WithEvents _txtWeight_Data_0 As System.Windows.Forms.TextBox
    Public WithEvents _check_Data_0 As System.Windows.Forms.CheckBox
    Public WithEvents lblBase As System.Windows.Forms.Label
    Public WithEvents LabelNbPoints As System.Windows.Forms.Label
    Public WithEvents lblTitleCError As System.Windows.Forms.Label
    Public WithEvents lblErrorTot As System.Windows.Forms.Label
    Public WithEvents lblTitleFitOnData As System.Windows.Forms.Label
    Public WithEvents lblTitleWeight As System.Windows.Forms.Label
    Public WithEvents frameObjective As System.Windows.Forms.GroupBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
End Class
