Partial Class frmTPF_Exper_Type
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
        ' Requis pour les formulaires enfant MDI de Windows en mode SDI. Vous pouvez omettre cette ligne et vous pouvez
        ' ouvrir ce formulaire comme formulaire autonome.
        Me.MdiParent = frmGEN_Main
        ' Afficher la feuille pour charger les éléments
        frmGEN_Main.Show()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents _cmdPsensors_1 As Button
    Public WithEvents _cmdPsensors_0 As Button
    Public WithEvents _lblPsensors_1 As Label
    Public WithEvents _lblPsensors_0 As Label
    Public WithEvents FramePressureSensor As GroupBox
    Public WithEvents cboCentri_DAQ_Speed_Cor_U As ComboBox
    Public WithEvents cboCentri_DAQ_dX_Cor_U As ComboBox
    Public WithEvents cmdCentri_DAQ_Directory As Button
    Public WithEvents cboCentri_DAQ_Cor_Files As ComboBox
    Public WithEvents txtCentri_DAQ_TubeDiameter As TextBox
    Public WithEvents cbocentri_DAQ_TubeDiameter_U As ComboBox
    Public WithEvents _lblCentri_DAQ_4 As Label
    Public WithEvents _lblCentri_DAQ_3 As Label
    Public WithEvents _lblCentri_DAQ_2 As Label
    Public WithEvents _lblCentri_DAQ_1 As Label
    Public WithEvents _lblCentri_DAQ_0 As Label
    Public WithEvents FrameCentri_DAQ As GroupBox
    Public WithEvents cboInitialFluid_DeadVolumeOutlet As ComboBox
    Public WithEvents txtOutlet_DeadVolume As TextBox
    Public WithEvents cboOutlet_DeadVolume_Unit As ComboBox
    Public WithEvents Label2 As Label
    Public WithEvents Label3 As Label
    Public WithEvents frameDeadVolumeOutlet As GroupBox
    Public WithEvents cboPorousPlate_Type As ComboBox
    Public WithEvents _txtPorousPlate_L_1 As TextBox
    Public WithEvents _txtPorousPlate_Perm_1 As TextBox
    Public WithEvents _cboPorousPlate_Unit_1 As ComboBox
    Public WithEvents _cboPorousPlate_Unit_0 As ComboBox

    Public WithEvents _txtPorousPlate_L_0 As TextBox
    Public WithEvents _txtPorousPlate_Perm_0 As TextBox
    Public WithEvents _LblPorousPlate_3 As Label
    Public WithEvents _lblPlate_1 As Label
    Public WithEvents _lblPlate_0 As Label
    Public WithEvents _LblPorousPlate_1 As Label
    Public WithEvents _LblPorousPlate_0 As Label
    Public WithEvents FramePorousPlate As GroupBox
    Public WithEvents cmdCalculate_b As Button
    Public WithEvents txtCentri_b As TextBox

    Public WithEvents txtCentriExternalPressure As TextBox

    Public WithEvents cbocentriExternalPressure_U As ComboBox

    Public WithEvents txtCentri_Plaque As TextBox
    Public WithEvents txtCentri_FreeLevel As TextBox
    Public WithEvents _optionR_InputRadius_2 As RadioButton

    Public WithEvents _txtCentri_InputRadius_2 As TextBox
    Public WithEvents _txtCentri_InputRadius_1 As TextBox
    Public WithEvents _txtCentri_InputRadius_0 As TextBox
End Class
