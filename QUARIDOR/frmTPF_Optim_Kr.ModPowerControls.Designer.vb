Partial Class frmTPF_Optim_Kr
    Inherits System.Windows.Forms.Form

    Public WithEvents _TextUpValue_8 As System.Windows.Forms.TextBox
    Public WithEvents _TextLowValue_8 As System.Windows.Forms.TextBox
    Public WithEvents _TextUpValue_7 As System.Windows.Forms.TextBox
    Public WithEvents _TextLowValue_7 As System.Windows.Forms.TextBox
    Public WithEvents _TextUpValue_6 As System.Windows.Forms.TextBox
    Public WithEvents _TextLowValue_6 As System.Windows.Forms.TextBox
    Public WithEvents _TextUpValue_5 As System.Windows.Forms.TextBox
    Public WithEvents _TextLowValue_5 As System.Windows.Forms.TextBox
    Public WithEvents _TextUpValue_4 As System.Windows.Forms.TextBox
    Public WithEvents _TextLowValue_4 As System.Windows.Forms.TextBox
    Public WithEvents checkNonRef_ModPower_V_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtNonRef_ModPower_V_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtNonRef_ModPower_V_Final As System.Windows.Forms.TextBox
    Public WithEvents checkNonRef_ModPower_H_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtNonRef_ModPower_H_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtNonRef_ModPower_H_Final As System.Windows.Forms.TextBox
    Public WithEvents checkRef_ModPower_V_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtRef_ModPower_V_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtRef_ModPower_V_Final As System.Windows.Forms.TextBox
    Public WithEvents checkRef_ModPower_H_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtRef_ModPower_H_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtRef_ModPower_H_Final As System.Windows.Forms.TextBox
    Public WithEvents checkRef_ModPower_Alpha_Fit As System.Windows.Forms.CheckBox
    Public WithEvents checkNonRef_ModPower_Alpha_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtRef_ModPower_Alpha_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtNonRef_ModPower_Alpha_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtRef_ModPower_Alpha_Final As System.Windows.Forms.TextBox
    Public WithEvents txtNonRef_ModPower_Alpha_Final As System.Windows.Forms.TextBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents lblRef_ModPower As System.Windows.Forms.Label
    Public WithEvents lblNonRef_ModPower As System.Windows.Forms.Label
    Public WithEvents frameModPower As System.Windows.Forms.GroupBox
    Public WithEvents PictModPower As System.Windows.Forms.PictureBox
    Public WithEvents checkGraphKr As System.Windows.Forms.CheckBox
    Public WithEvents _TextUpValue_0 As System.Windows.Forms.TextBox
    Public WithEvents _TextLowValue_0 As System.Windows.Forms.TextBox
    Public WithEvents txtRef_KrMax_Final As System.Windows.Forms.TextBox
    Public WithEvents txtRef_KrMax_Initial As System.Windows.Forms.TextBox
    Public WithEvents checkRef_KrMax_Fit As System.Windows.Forms.CheckBox
End Class
