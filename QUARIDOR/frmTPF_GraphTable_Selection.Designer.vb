Partial Class frmTPF_GraphTable_Selection
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        MdiParent = My.Forms.frmGEN_Main
        My.Forms.frmGEN_Main.Show()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Public WithEvents CheckPsensor_x As System.Windows.Forms.CheckBox
    Public WithEvents _CheckPsensor_NonRef_0 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckPsensor_Ref_0 As System.Windows.Forms.CheckBox
    Public WithEvents FramePsensors As System.Windows.Forms.GroupBox
    Public WithEvents _CheckVolBalTubing_1 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckVolBalTubing_0 As System.Windows.Forms.CheckBox
    Public WithEvents checkVol_Out_Total_Tubing As System.Windows.Forms.CheckBox
    Public WithEvents checkVol_Out_Ref_Tubing As System.Windows.Forms.CheckBox
    Public WithEvents checkVol_Out_NonRef_Tubing As System.Windows.Forms.CheckBox
    Public WithEvents FrameOutlet_Tubing As System.Windows.Forms.GroupBox
    Public WithEvents _CheckVolBal_0 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckVolBal_1 As System.Windows.Forms.CheckBox
    Public WithEvents FrameVolBalance As System.Windows.Forms.GroupBox
    Public WithEvents CheckPin_Pout As System.Windows.Forms.CheckBox
    Public WithEvents checkPressureExt_In_Ref As System.Windows.Forms.CheckBox
    Public WithEvents checkPressureExt_Out_Ref As System.Windows.Forms.CheckBox
    Public WithEvents FramePressures As System.Windows.Forms.GroupBox
    Public WithEvents checkKr_S_Liquid As System.Windows.Forms.CheckBox
    Public WithEvents checkWelgeProd As System.Windows.Forms.CheckBox
    Public WithEvents checkKref_Knonref_Gaz As System.Windows.Forms.CheckBox
    Public WithEvents checkKnonref_Kref_Gaz As System.Windows.Forms.CheckBox
    Public WithEvents checkFracFlow_Gaz As System.Windows.Forms.CheckBox
    Public WithEvents checkKr_S_Gaz As System.Windows.Forms.CheckBox
    Public WithEvents checkFracFlow As System.Windows.Forms.CheckBox
    Public WithEvents checkKr_S As System.Windows.Forms.CheckBox
    Public WithEvents checkSat_t As System.Windows.Forms.CheckBox
    Public WithEvents checkKnonref_Kref As System.Windows.Forms.CheckBox
    Public WithEvents checkKref_Knonref As System.Windows.Forms.CheckBox
    Public WithEvents checkKnonref_t As System.Windows.Forms.CheckBox
    Public WithEvents checkKref_t As System.Windows.Forms.CheckBox
    Public WithEvents checkReticule As System.Windows.Forms.CheckBox
    Public WithEvents _lblCol_Nb_2 As System.Windows.Forms.Label
    Public WithEvents FrameKr As System.Windows.Forms.GroupBox
    Public WithEvents checkPc_Liquid As System.Windows.Forms.CheckBox
    Public WithEvents _checkPcHysteresis_1 As System.Windows.Forms.CheckBox
    Public WithEvents _checkPcHysteresis_0 As System.Windows.Forms.CheckBox
    Public WithEvents checkPcPorousPlate As System.Windows.Forms.CheckBox
    Public WithEvents checkRotationSpeed As System.Windows.Forms.CheckBox
    Public WithEvents checkPc_Gaz As System.Windows.Forms.CheckBox
    Public WithEvents checkPcCentri_Gaz As System.Windows.Forms.CheckBox
    Public WithEvents checkPc As System.Windows.Forms.CheckBox
    Public WithEvents checkPcCentri As System.Windows.Forms.CheckBox
    Public WithEvents lblPcHysteresis As System.Windows.Forms.Label
    Public WithEvents _lblCol_Nb_1 As System.Windows.Forms.Label
    Public WithEvents FramePc As System.Windows.Forms.GroupBox
End Class
