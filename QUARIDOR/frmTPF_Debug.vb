' Debug window for a two-phase-flow simulation that shows the current simulation values, each
' formatted with a format string the user can edit in txtFormat and that is stored in
' TPF_Simul.Debug_F. Key presses on the form are copied into shared Navigation flags. Position and
' size are read from saved settings on load and written back on close, and
' Navigation.Feuille_Visible records whether the form is open. Actualise_Frames raises
' Flag_ActualiseFrames while it fills the fields, so the TextChanged handler does not write back
' to Debug_F.
Option Strict Off
Option Explicit On
Friend Class frmTPF_Debug
    Inherits System.Windows.Forms.Form

    Private Sub frmTPF_Debug_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData holds the key code in its low 16 bits and the modifiers above them, so integer
        ' division by &H10000 leaves Shift=1, Control=2, Alt=4. For example, Ctrl+Shift+A gives 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = (Shift And 7)

    End Sub

    Private Sub frmTPF_Debug_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Releasing any key clears both flags, even while another key is still held down.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0

    End Sub

    Private Sub frmTPF_Debug_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        KeyPreview = True

        ' The literal values are the defaults used when nothing has been saved yet.
        Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_DebugLeft", (135)))
        Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_DebugTop", (0)))
        Width = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_DebugWidth", (344)))
        Height = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_DebugHeight", (233)))
        ' If the saved top plus 166 is past GEN_Info.Main_Height, the window is moved to 20. The
        ' same check is made for the left edge against the width.
        If Top + 166 > GEN_Info.Main_Height Then Top = 20
        If Left + 66 > GEN_Info.Main_Width Then Left = 66


        Navigation.Feuille_Visible(FORM_TPF_DEBUG) = True
    End Sub

    Private Sub frmTPF_Debug_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


        ' Bounds are saved only in the normal window state, so minimized or maximized bounds never
        ' overwrite the restored size.
        If Not ((WindowState = System.Windows.Forms.FormWindowState.Minimized)) And Not ((WindowState = System.Windows.Forms.FormWindowState.Maximized)) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_DebugLeft", CStr(Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_DebugTop", CStr(Top))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_DebugWidth", (Width))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_DebugHeight", (Height))
        End If

        Navigation.Feuille_Visible(FORM_TPF_DEBUG) = False

    End Sub

    Private Sub txtFormat_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFormat.TextChanged


        ' This skips programmatic changes made during Actualise_Frames and during initialization.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        TPF_Simul.Debug_F = txtFormat.Text

    End Sub

    Public Sub Affichage_Debug()

        Dim Period_Tmp As Double
        Dim BESSAI_DSat As Double
        Dim BESSAI_D As Double
        Dim Bilan As Double
        Dim Vol_Ref As Double

        Dim BESSAI As Double

        Vol_Ref = TwoPhaseFlow.ReferenceVolume
        With TPF_Simul
            Period_Tmp = .Dt_Courant
            lblSimul_Time.Text = Format(.Temps_Courant_Simul, TPF_Simul.Debug_F)
            txtCode.Text = .Sortie_Type
            txtDt.Text = Format(Period_Tmp, TPF_Simul.Debug_F)
            txtSatMaille.Text = Format(.VarSat_Max, TPF_Simul.Debug_F)
            lblSat_Moy.Text = Format(.Sat_Moy_SI, TPF_Simul.Debug_F)
            ' The balance is the reference fluid volume in minus the volume out. For example, 5 in
            ' and 3 out gives 2.
            Bilan = (.Volentre_RefFluid_SI - .Volsorti_RefFluid_SI)
            txtBilan.Text = Format(Bilan, TPF_Simul.Debug_F)

            ' These values are divided by the reference volume and assigned without Format. For
            ' example, a balance of 2 with a reference of 4 shows 0.5.
            txtVol_In_Adim.Text = (.Volentre_RefFluid_SI / Vol_Ref)
            txt_Vol_Out_Adim.Text = (.Volsorti_RefFluid_SI / Vol_Ref)
            txt_Vol_Bilan_Adim.Text = (Bilan / (Vol_Ref))

            ' This is the change in mean saturation from its initial value, which Sat_Adim_simul
            ' then converts.
            BESSAI_DSat = (.Sat_Moy_SI - .SatInit_Adim)

            BESSAI_D = Sat_Adim_simul(BESSAI_DSat)

            txt_deltaSat_adim.Text = (BESSAI_D)
            txt_time_adim.Text = (.Temps_Courant_Simul)
            txt_rafinement.Text = (.Code_Debug)

            BESSAI = .Q_Total_t
            txt_Q.Text = Format(BESSAI, TPF_Simul.Debug_F)
            BESSAI = .Vect_Entree(TPF_Var.Pg)
            txt_PRef.Text = Format(BESSAI, TPF_Simul.Debug_F)
            BESSAI = .Vect_Entree(TPF_Var.Pl)
            txt_PnonRef.Text = Format(BESSAI, TPF_Simul.Debug_F)

        End With

    End Sub

    Public Sub Actualise_Frames()

        Navigation.Flag_ActualiseFrames = True

        txt_Q.Text = (0)
        txt_PRef.Text = (0)
        txt_PnonRef.Text = (0)
        txtFormat.Text = CStr(TPF_Simul.Debug_F)

        Navigation.Flag_ActualiseFrames = False

    End Sub

End Class
