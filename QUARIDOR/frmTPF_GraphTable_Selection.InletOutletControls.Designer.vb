Partial Class frmTPF_GraphTable_Selection
    Inherits System.Windows.Forms.Form

    Public WithEvents CheckSatMoy_Liquid As System.Windows.Forms.CheckBox
    Public WithEvents CheckSatMoy_NonRef As System.Windows.Forms.CheckBox
    Public WithEvents CheckLagTime_Out As System.Windows.Forms.CheckBox
    Public WithEvents CheckSatMoy_Ref As System.Windows.Forms.CheckBox
    Public WithEvents CheckOptim_Times As System.Windows.Forms.CheckBox
    Public WithEvents checkOptimization As System.Windows.Forms.CheckBox
    Public WithEvents FrameMisc As System.Windows.Forms.GroupBox
    Public WithEvents checkPressures_In_Pc As System.Windows.Forms.CheckBox
    Public WithEvents checkVol_In_Total As System.Windows.Forms.CheckBox
    Public WithEvents checkRates_In_Total As System.Windows.Forms.CheckBox
    Public WithEvents checkPressures_In_NonRef As System.Windows.Forms.CheckBox
    Public WithEvents checkRates_In_NonRef As System.Windows.Forms.CheckBox
    Public WithEvents checkVol_In_NonRef As System.Windows.Forms.CheckBox
    Public WithEvents checkPressures_In_Ref As System.Windows.Forms.CheckBox
    Public WithEvents checkVol_In_Ref As System.Windows.Forms.CheckBox
    Public WithEvents checkRates_In_Ref As System.Windows.Forms.CheckBox
    Public WithEvents FrameInlet As System.Windows.Forms.GroupBox
    Public WithEvents CheckRate_Out_Gaz_Pmoy As System.Windows.Forms.CheckBox
    Public WithEvents checkPressures_Out_Pc As System.Windows.Forms.CheckBox
    Public WithEvents checkVol_Out_Total As System.Windows.Forms.CheckBox
    Public WithEvents checkRates_Out_Total As System.Windows.Forms.CheckBox
    Public WithEvents checkPressures_Out_NonRef As System.Windows.Forms.CheckBox
    Public WithEvents checkRates_Out_NonRef As System.Windows.Forms.CheckBox
    Public WithEvents checkVol_Out_NonRef As System.Windows.Forms.CheckBox
    Public WithEvents checkPressures_Out_Ref As System.Windows.Forms.CheckBox
    Public WithEvents checkVol_Out_Ref As System.Windows.Forms.CheckBox
    Public WithEvents checkRates_Out_Ref As System.Windows.Forms.CheckBox
    Public WithEvents FrameOutlet As System.Windows.Forms.GroupBox
    Public WithEvents checkSatProf_Liq As System.Windows.Forms.CheckBox
    Public WithEvents check_SatNonRefInit As System.Windows.Forms.CheckBox
    Public WithEvents check_SatRefInit As System.Windows.Forms.CheckBox
    Public WithEvents CheckPermeability As System.Windows.Forms.CheckBox
    Public WithEvents ChecKPhi As System.Windows.Forms.CheckBox
    Public WithEvents checknonrefPressureProfiles_Times As System.Windows.Forms.CheckBox
    Public WithEvents checknonRefSatProfiles_Times As System.Windows.Forms.CheckBox
    Public WithEvents checkrefPressureProfiles_Times As System.Windows.Forms.CheckBox
    Public WithEvents checkSatProf_NonRef As System.Windows.Forms.CheckBox
    Public WithEvents checkPressProf_Pc As System.Windows.Forms.CheckBox
    Public WithEvents checkPressProf_NonRef As System.Windows.Forms.CheckBox
    Public WithEvents checkPressProf_Ref As System.Windows.Forms.CheckBox
    Public WithEvents checkSatProf_Ref As System.Windows.Forms.CheckBox
    Public WithEvents checkRefSatProfiles_Times As System.Windows.Forms.CheckBox
    Public WithEvents FrameProfiles As System.Windows.Forms.GroupBox
    Public WithEvents lblRefFluid_Psensor As System.Windows.Forms.Label
End Class
