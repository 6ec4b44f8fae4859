Partial Class frmTPF_Optim_Kr
    Inherits System.Windows.Forms.Form

    Public WithEvents lblUpper As Label
    Public WithEvents _lblLower1_0 As Label
    Public WithEvents lblKrMaxRef As Label
    Public WithEvents frameKrMaxRef As GroupBox
    Public WithEvents cmdBounds_NonRef As Button
    Public WithEvents cmdBounds_Ref As Button
    Public WithEvents checkKrPositif As CheckBox
    Public WithEvents checkKrMonotonous As CheckBox
    Public WithEvents frameConstrains As GroupBox
    Public WithEvents _TextUpValue_1 As TextBox
    Public WithEvents _TextLowValue_1 As TextBox
    Public WithEvents txtNonRef_KrMax_Final As TextBox
    Public WithEvents txtNonRef_KrMax_Initial As TextBox
    Public WithEvents checkNonRef_KrMax_Fit As CheckBox
    Public WithEvents lblLower0 As Label
    Public WithEvents Label1 As Label
    Public WithEvents lblKrMaxNonRef As Label
    Public WithEvents frameKrMaxNonRef As GroupBox
    Public WithEvents _TextUpValue_3 As TextBox
    Public WithEvents _TextLowValue_3 As TextBox
    Public WithEvents _TextUpValue_2 As TextBox
    Public WithEvents _TextLowValue_2 As TextBox
    Public WithEvents txtNonRef_Power_Alpha_Final As TextBox
    Public WithEvents txtRef_Power_Alpha_Final As TextBox
    Public WithEvents txtNonRef_Power_Alpha_Initial As TextBox
    Public WithEvents txtRef_Power_Alpha_Initial As TextBox
    Public WithEvents checkNonRef_Power_Alpha_Fit As CheckBox
    Public WithEvents checkRef_Power_Alpha_Fit As CheckBox
    Public WithEvents Label15 As Label
    Public WithEvents Label12 As Label
    Public WithEvents Label3 As Label
    Public WithEvents Label2 As Label
    Public WithEvents lblNonRef_Power As Label
    Public WithEvents lblRef_Power As Label
    Public WithEvents framePower As GroupBox
    Public WithEvents cmdValidate As Button
End Class
