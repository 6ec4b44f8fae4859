Partial Class frmLabCon_Panel
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()

        ' Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        Me.MdiParent = frmGEN_Main

        'Affiche la Form
        frmGEN_Main.Show()

    End Sub
    'La form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents _txtPompe_0 As System.Windows.Forms.TextBox
    Public WithEvents _FramePompe_2 As System.Windows.Forms.GroupBox
    Public WithEvents TimerLabCon As System.Windows.Forms.Timer
    Public WithEvents _Shape3Pump_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _Shape4Pump_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _Shape5Pump_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _Line1Pump_0 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents _Line2Pump_0 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents _FramePompe_0 As System.Windows.Forms.GroupBox
    Public WithEvents _txtP_1 As System.Windows.Forms.TextBox
    Public WithEvents _FrameP_1 As System.Windows.Forms.GroupBox
    Public WithEvents txtSeparateur As System.Windows.Forms.TextBox
    Public WithEvents FrameSeparateur As System.Windows.Forms.GroupBox
    Public WithEvents _txtP_0 As System.Windows.Forms.TextBox
    Public WithEvents _FrameP_0 As System.Windows.Forms.GroupBox
    Public WithEvents _Line2Pump_1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents _Line1Pump_1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents _Shape5Pump_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _Shape4Pump_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _Shape3Pump_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _FramePompe_1 As System.Windows.Forms.GroupBox
    Public WithEvents _Tub_Sep_12 As Tubing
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
    Public WithEvents _Tub_PompeSeparateur_1_1 As Tubing
    Public WithEvents _Tub_PompeSeparateur_1_0 As Tubing
    Public WithEvents _Tub_PompeSeparateur_1_2 As Tubing
    Public WithEvents _Tub_PompeSeparateur_0_3 As Tubing
    Public WithEvents _Tub_PompeSeparateur_0_2 As Tubing
    Public WithEvents _Tub_PompeSeparateur_0_4 As Tubing
    Public WithEvents _Tub_PompeSeparateur_0_0 As Tubing
    Public WithEvents _Tub_PompeSeparateur_0_1 As Tubing
    Public WithEvents _ArrowFluide_1 As Arrow
    Public WithEvents _Tub_Embout_0 As Tubing
    Public WithEvents _Tub_Embout_1 As Tubing
    Public WithEvents _ArrowFluide_2 As Arrow
    Public WithEvents _Tub_Sep_10 As Tubing
    Public WithEvents _Tub_Sep_5 As Tubing
    Public WithEvents _Tubing_1 As Tubing
    Public WithEvents _Tub_Sep_3 As Tubing
End Class
