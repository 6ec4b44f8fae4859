Partial Class frmPERM_Home
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Méthode principale pour la prise en charge de la conception - ne modifiez pas
    'le contenu de cette méthode avec l'éditeur de code.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'REMARQUE : l'appel de procédure est requis pour le Concepteur Windows Form
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Set MDI Form Pere
        Me.MdiParent = frmGEN_Main
        frmGEN_Main.Show()
    End Sub

    Public WithEvents cmdCalcul As System.Windows.Forms.Button
    Public WithEvents cmdKlinkenCorr As System.Windows.Forms.Button
    Public WithEvents FrameCalculation As System.Windows.Forms.GroupBox
    Public WithEvents cmdReport As System.Windows.Forms.Button
    Public WithEvents FrameReports As System.Windows.Forms.GroupBox
    Public WithEvents _txtDead_Volume_1 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_Dead_Volume_1 As System.Windows.Forms.ComboBox
    Public WithEvents _txtVol_USS_1 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_Vol_USS_1 As System.Windows.Forms.ComboBox
    Public WithEvents _cboUnit_Vol_USS_2 As System.Windows.Forms.ComboBox
    Public WithEvents _txtVol_USS_2 As System.Windows.Forms.TextBox
    Public WithEvents _cboVolSaved_2 As System.Windows.Forms.ComboBox
    Public WithEvents _check_Dead_Volume_Auto_2 As System.Windows.Forms.CheckBox
    Public WithEvents _cboUnit_Dead_Volume_2 As System.Windows.Forms.ComboBox
    Public WithEvents _txtDead_Volume_2 As System.Windows.Forms.TextBox
    Public WithEvents _lblVolumesWarning_1 As System.Windows.Forms.Label
    Public WithEvents _lblVolumesWarning_3 As System.Windows.Forms.Label
    Public WithEvents _Label_Vd_indice_1 As System.Windows.Forms.Label
    Public WithEvents _LabelVd_1 As System.Windows.Forms.Label
    Public WithEvents _LabelVol_1 As System.Windows.Forms.Label
    Public WithEvents _lblVolumesWarning_4 As System.Windows.Forms.Label
    Public WithEvents _lblVolumesWarning_2 As System.Windows.Forms.Label
    Public WithEvents _LabelVol_2 As System.Windows.Forms.Label
    Public WithEvents _LabelVd_2 As System.Windows.Forms.Label
    Public WithEvents _Label_Vd_indice_2 As System.Windows.Forms.Label
    Public WithEvents FrameVolumes As System.Windows.Forms.GroupBox
    Public WithEvents _cmdAffichage_Open_2 As System.Windows.Forms.Button
    Public WithEvents _cmdAffichage_Open_1 As System.Windows.Forms.Button
    Public WithEvents _cmdAffichage_Open_0 As System.Windows.Forms.Button
    Public WithEvents check_KgP_auto As System.Windows.Forms.CheckBox
    Public WithEvents cboUnitPabs As System.Windows.Forms.ComboBox
    Public WithEvents txtPabs As System.Windows.Forms.TextBox
    Public WithEvents txtKg As System.Windows.Forms.TextBox
    Public WithEvents cboUnitKg As System.Windows.Forms.ComboBox
    Public WithEvents cboUnitKInf As System.Windows.Forms.ComboBox
    Public WithEvents cboUnitb As System.Windows.Forms.ComboBox
    Public WithEvents txtb As System.Windows.Forms.TextBox
    Public WithEvents txtKInf As System.Windows.Forms.TextBox
    Public WithEvents lblPabs As System.Windows.Forms.Label
    Public WithEvents lblKg As System.Windows.Forms.Label
    Public WithEvents lblb As System.Windows.Forms.Label
    Public WithEvents lblKinf As System.Windows.Forms.Label
    Public WithEvents FrameJonesOwens As System.Windows.Forms.GroupBox
    Public WithEvents _cboUnitPressure_2 As System.Windows.Forms.ComboBox
    Public WithEvents _txtPressure_2 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnitPressure_1 As System.Windows.Forms.ComboBox
    Public WithEvents _txtPressure_1 As System.Windows.Forms.TextBox
    Public WithEvents _lblPressure_2 As System.Windows.Forms.Label
End Class
