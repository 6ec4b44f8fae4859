Partial Class frmTPF_DataPoints
	Inherits System.Windows.Forms.Form

    Public WithEvents optionOutlet_Vol_NonRef_tubing As System.Windows.Forms.RadioButton
    Public WithEvents optionOutlet_Vol_Ref_tubing As System.Windows.Forms.RadioButton
    Public WithEvents frameEffluents_tubing As System.Windows.Forms.GroupBox
    Public WithEvents OptionK As System.Windows.Forms.RadioButton
    Public WithEvents OptionPhi As System.Windows.Forms.RadioButton
    Public WithEvents frameKPhi As System.Windows.Forms.GroupBox
    Public WithEvents optionTheoriticalPcPorousPlate As System.Windows.Forms.RadioButton
    Public WithEvents optionIntermediatePcPorousPlate As System.Windows.Forms.RadioButton
    Public WithEvents FramePcPorousPlate As System.Windows.Forms.GroupBox
    Public WithEvents optionPcCentri_Speed_t As System.Windows.Forms.RadioButton
    Public WithEvents optionPcCentri_Sat_Pc As System.Windows.Forms.RadioButton
    Public WithEvents optionPcCentri_Sat_Speed As System.Windows.Forms.RadioButton
    Public WithEvents FramePcCentri As System.Windows.Forms.GroupBox
    Public WithEvents _OptionPcHysteresis_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionPcHysteresis_0 As System.Windows.Forms.RadioButton
    Public WithEvents OptionCapPressure As System.Windows.Forms.RadioButton
    Public WithEvents optionKrRef As System.Windows.Forms.RadioButton
    Public WithEvents optionKrNonRef As System.Windows.Forms.RadioButton
    Public WithEvents lblHysteresis As System.Windows.Forms.Label
    Public WithEvents frameKrpc As System.Windows.Forms.GroupBox
    Public WithEvents optionOutlet_GasRate_Pmoy As System.Windows.Forms.RadioButton
    Public WithEvents optionOutlet_Vol_Ref As System.Windows.Forms.RadioButton
    Public WithEvents optionOutlet_Vol_NonRef As System.Windows.Forms.RadioButton
    Public WithEvents optionoutlet_flowrate_Ref As System.Windows.Forms.RadioButton
    Public WithEvents optionOutlet_flowrate_NonRef As System.Windows.Forms.RadioButton
    Public WithEvents frameEffluents As System.Windows.Forms.GroupBox
    Public WithEvents cmdSwFromVol As System.Windows.Forms.Button
    Public WithEvents OptionSatMoy As System.Windows.Forms.RadioButton
    Public WithEvents FrameSaturation As System.Windows.Forms.GroupBox
    Public WithEvents optionSatInit As System.Windows.Forms.RadioButton
    Public WithEvents OptionPressureProfile_Ref As System.Windows.Forms.RadioButton
    Public WithEvents OptionSatProfile As System.Windows.Forms.RadioButton
    Public WithEvents OptionPressureProfile_NonRef As System.Windows.Forms.RadioButton
    Public WithEvents lblProfile_NonRefFluid As System.Windows.Forms.Label
    Public WithEvents frameProfiles As System.Windows.Forms.GroupBox
    Public WithEvents optionDPressure As System.Windows.Forms.RadioButton
    Public WithEvents OptionPressure_Inlet As System.Windows.Forms.RadioButton
    Public WithEvents OptionPressure_outlet As System.Windows.Forms.RadioButton
    Public WithEvents framePressures As System.Windows.Forms.GroupBox
    Public WithEvents framerawdata As System.Windows.Forms.GroupBox
End Class
