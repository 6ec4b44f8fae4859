Partial Class frmATAP_Panel
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' Définit la fenêtre MDI des programmes
        Me.MdiParent = frmGEN_Main
        frmGEN_Main.Show()

    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents _txtP_2 As System.Windows.Forms.TextBox
    Public WithEvents _FrameP_2 As System.Windows.Forms.GroupBox
    Public WithEvents _txtP_3 As System.Windows.Forms.TextBox
    Public WithEvents _FrameP_3 As System.Windows.Forms.GroupBox
    Public WithEvents _OptionPanelType_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionPanelType_1 As System.Windows.Forms.RadioButton
    Public WithEvents FramePanelType As System.Windows.Forms.GroupBox
    Public WithEvents _txtP_5 As System.Windows.Forms.TextBox
    Public WithEvents _FrameP_5 As System.Windows.Forms.GroupBox
    Public WithEvents _txtP_4 As System.Windows.Forms.TextBox
    Public WithEvents _FrameP_4 As System.Windows.Forms.GroupBox
    Public WithEvents _TubingConfining_P_0 As QUARIDOR.Tubing
    Public WithEvents _TubingConfining_P_1 As QUARIDOR.Tubing
    Public WithEvents _LineP_5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents _LabelConfining_P_0 As System.Windows.Forms.Label
    Public WithEvents _LabelConfining_P_1 As System.Windows.Forms.Label
    Public WithEvents _LineP_4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents _ShapeConfining_P_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ShapeConfining_P_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ShapeConfining_P_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents FrameConfining_P As System.Windows.Forms.GroupBox
    Public WithEvents TimerATAP As System.Windows.Forms.Timer
    Public WithEvents _txtP_1 As System.Windows.Forms.TextBox
    Public WithEvents _FrameP_1 As System.Windows.Forms.GroupBox
    Public WithEvents txtSeparateur As System.Windows.Forms.TextBox
    Public WithEvents FrameSeparateur As System.Windows.Forms.GroupBox
    Public WithEvents _txtP_0 As System.Windows.Forms.TextBox
    Public WithEvents _FrameP_0 As System.Windows.Forms.GroupBox
    Public WithEvents _Tub_Sep_12 As QUARIDOR.Tubing
    Public WithEvents _Tubing_6 As Tubing
    Public WithEvents _Vanne_In_A_0 As Vanne
    Public WithEvents _Vanne_In_B_0 As Vanne
    Public WithEvents _Tub_Pompe_0_2 As Tubing
    Public WithEvents _Vanne_Out_A_0 As Vanne
    Public WithEvents _Vanne_Out_B_0 As Vanne
    Public WithEvents _Tub_Pompe_0_1 As Tubing
    Public WithEvents _Tub_Pompe_0_3 As Tubing
    Public WithEvents _Tubing_5 As Tubing
    Public WithEvents _Tubing_0 As Tubing
    Public WithEvents _Tubing_2 As Tubing
    Public WithEvents _Tubing_3 As Tubing
    Public WithEvents _Tub_Sep_1 As Tubing
    Public WithEvents _Tub_Sep_4 As Tubing
    Public WithEvents _Tub_Sep_0 As Tubing
    Public WithEvents _Tub_Sep_2 As Tubing
    Public WithEvents _Tubing_7 As Tubing
    Public WithEvents _Vanne_In_A_1 As Vanne
    Public WithEvents _Vanne_In_B_1 As Vanne
    Public WithEvents _Tub_Pompe_1_2 As Tubing
    Public WithEvents _Vanne_Out_A_1 As Vanne
    Public WithEvents _Vanne_Out_B_1 As Vanne
    Public WithEvents _Tub_Pompe_1_3 As Tubing
    Public WithEvents _Tub_Pompe_1_1 As Tubing
    Public WithEvents _Tubing_12 As Tubing
    Public WithEvents _Tubing_13 As Tubing
    Public WithEvents _Tubing_10 As Tubing
    Public WithEvents _Tub_Sep_8 As Tubing
    Public WithEvents _Tub_Sep_11 As Tubing
    Public WithEvents _Tub_Sep_9 As Tubing
    Public WithEvents _Tub_Sep_7 As Tubing
    Public WithEvents _Tub_Sep_6 As Tubing
    Public WithEvents _Tub_Pompe_0_0 As Tubing
    Public WithEvents _Tub_Pompe_1_0 As Tubing
    Public WithEvents _Tub_Pompe_0_4 As Tubing
    Public WithEvents _Tub_Pompe_1_4 As Tubing
    Public WithEvents Separateur As Separateur
    Public WithEvents _Tub_PompeSeparateur_0_0 As Tubing
    Public WithEvents _Tub_PompeSeparateur_0_1 As Tubing
    Public WithEvents _Tub_Embout_0 As Tubing
    Public WithEvents _Tub_Embout_1 As Tubing
    Public WithEvents _Tub_Sep_10 As Tubing
    Public WithEvents _Tub_Sep_5 As Tubing
    Public WithEvents _Tubing_1 As Tubing
    Public WithEvents _Tub_Sep_3 As Tubing
    Public WithEvents _Tubing_4 As Tubing
    Public WithEvents _Tubing_9 As Tubing
    Public WithEvents _Tubing_11 As Tubing
    Public WithEvents _Tubing_8 As Tubing
End Class
