' Holds the settings for the dissolution correction of the shared Cuttings record: a correction
' mode, two times T1 and T2 kept in SI with a display unit, a value C, and a format string for
' each number. Actualise_Frames copies Cuttings into the controls. Validate_Renamed copies the
' controls back into Cuttings, then calls Actualise_Frames. While Actualise_Frames runs, the
' shared Flag_ActualiseFrames is raised, so the option and combo handlers ignore the change events
' it causes. Option Compare Text makes every string comparison here case-insensitive, so
' "calculate", "Nocorrection" and "NoCorrection" all match their Case labels.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmDarcyLog_Dissolution
    Inherits System.Windows.Forms.Form


    Private Sub frmCUT_Dissolution_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 moves the modifier bits of KeyData down to the low bits:
        ' Shift gives 1, Control 2 and Alt 4. The mask with 7 keeps only these three bits, so Ctrl
        ' alone stores 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
        GEN_Defaut.Navigation.Flag_KeyShift = Shift And 7
    End Sub

    Private Sub frmCUT_Dissolution_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Both flags are cleared on key release, so a modifier the user has let go no longer
        ' counts when the form is closed.
        GEN_Defaut.Navigation.Flag_KeyCode = 0
        GEN_Defaut.Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmCUT_Dissolution_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form's KeyDown and KeyUp see keys even while a child control has
        ' focus.
        Me.KeyPreview = True
        ' Restores the saved position, defaulting to Left 650 and Top 0.
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CUT_dissolutionLeft", CStr(650))))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CUT_dissolutionTop", CStr(0))))
        GEN_Defaut.Navigation.Feuille_Visible(FORM_DARCY_LOG_DISSOL_DISSOLUTION) = True
        UpdateFrameFont(Me)
        ' Keeps the form reachable on screen. For example, with Main_Height 800 and a saved Top of
        ' 700, 700 + 167 > 800, so Top becomes 20.
        If Me.Top + 167 > GEN_Defaut.GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 67 > GEN_Defaut.GEN_Info.Main_Width Then Me.Left = 67
        ' The size is fixed here rather than taken from the settings saved on close.
        Me.Width = 250
        Me.Height = 223
    End Sub
    Private Sub frmCUT_Dissolution_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Bounds are saved only in the normal window state, because a minimized or maximized form
        ' does not report its restore position.
        If Not (Me.WindowState = System.Windows.Forms.FormWindowState.Minimized) And Not (Me.WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_dissolutionLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_dissolutionTop", CStr(Me.Top))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_dissolutionWidth", CStr(Me.Width))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_dissolutionHeight", CStr(Me.Height))
        End If

        GEN_Defaut.Navigation.Feuille_Visible(FORM_DARCY_LOG_DISSOL_DISSOLUTION) = False

    End Sub

    Private Sub frmCUT_Dissolution_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then

            ' A value of 2 means Ctrl alone was held when the user closed the form, and only that
            ' case calls GEN_Nettoyage_Ecran_Perm.
            Select Case GEN_Defaut.Navigation.Flag_KeyShift
                Case 2
                    GEN_Nettoyage_Ecran_Perm()
            End Select
            GEN_Defaut.Navigation.Flag_KeyShift = 0
        End If
        ' Cancel is written back unchanged, so closing always proceeds.
        eventArgs.Cancel = Cancel

    End Sub
    Public Sub Actualise_Frames()

        On Error Resume Next

        Dim T As Double

        ' Setting the controls below raises CheckedChanged and SelectedIndexChanged. This flag
        ' makes those handlers return early instead of rewriting Cuttings or starting a
        ' validation.
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        With Cuttings

            ' All three options are cleared and every input is disabled first. The Select then
            ' checks one option and enables only the inputs that mode uses.
            optionCorDiss_Calculate.Checked = False
            optionCorDiss_Value.Checked = False
            optionCorDiss_NoCorrection.Checked = False

            labelTime1.Enabled = False
            labelTime2.Enabled = False
            txtCorDiss_T1.Enabled = False
            txtCorDiss_T2.Enabled = False
            cboUnit_CorDiss_T.Enabled = False

            txtCorDiss_C.Enabled = False

            ' Converts the legacy true/false values. The value "Correction" matches no Case below,
            ' so in that case no option ends up checked.
            If .CorDiss_Correction = "faux" Then .CorDiss_Correction = "NoCorrection" 'for older projects
            If .CorDiss_Correction = "vrai" Then .CorDiss_Correction = "Correction" 'for older projects

            Select Case .CorDiss_Correction

                Case "NoCorrection"

                    optionCorDiss_NoCorrection.Checked = True

                Case "Calculate"

                    optionCorDiss_Calculate.Checked = True

                    labelTime1.Enabled = True
                    labelTime2.Enabled = True
                    txtCorDiss_T1.Enabled = True
                    txtCorDiss_T2.Enabled = True
                    cboUnit_CorDiss_T.Enabled = True

                Case "value"

                    optionCorDiss_Value.Checked = True

                    txtCorDiss_C.Enabled = True

            End Select

            GEN_Combo_Unit(cboUnit_CorDiss_T, "time")
            ' An empty unit defaults to seconds before it is shown and used for conversion.
            If .CorDiss_T_U = "" Then .CorDiss_T_U = "s"
            cboUnit_CorDiss_T.Text = .CorDiss_T_U

            ' The display value is the SI value divided by the unit factor. For example, if
            ' Factor_Unit returns 60, an SI value of 120 shows as 2.
            T = .CorDiss_T1_SI / Factor_Unit("time", .CorDiss_T_U)
            txtCorDiss_T1.Text = Format(T, .CorDiss_T1_F)
            ' AccessibleDescription stores each box's format string, and Actualise_Format reads it
            ' back into Cuttings.
            txtCorDiss_T1.AccessibleDescription = .CorDiss_T1_F

            T = .CorDiss_T2_SI / Factor_Unit("time", .CorDiss_T_U)
            txtCorDiss_T2.Text = Format(T, .CorDiss_T2_F)
            txtCorDiss_T2.AccessibleDescription = .CorDiss_T2_F

            ' C has no unit and is shown without conversion.
            txtCorDiss_C.Text = Format(.CorDiss_C_SI, .CorDiss_C_F)
            txtCorDiss_C.AccessibleDescription = .CorDiss_C_F

        End With

        GEN_Defaut.Navigation.Flag_ActualiseFrames = False

    End Sub
    Public Sub Validate_Renamed()
        Dim Permeability_SelectionIsChanged As Boolean = False

        On Error GoTo final

        ' Modif is set before parsing, so the project counts as modified even when the parse
        ' fails.
        GEN_Defaut.Navigation.Modif = True

        With Cuttings

            ' Every mode other than calculate, including no correction, reads C from its text box.
            ' Empty or non-numeric text makes Double.Parse jump to final.
            If .CorDiss_Correction = "calculate" Then

                ' The unit is read first because both conversions below use it. A typed 2 with
                ' factor 60 gives 120 in SI.
                .CorDiss_T_U = cboUnit_CorDiss_T.Text

                .CorDiss_T1_SI = Double.Parse(txtCorDiss_T1.Text) * Factor_Unit("time", .CorDiss_T_U)
                ' If this parse fails, the unit and T1 already assigned stay assigned.
                .CorDiss_T2_SI = Double.Parse(txtCorDiss_T2.Text) * Factor_Unit("time", .CorDiss_T_U)

            Else

                .CorDiss_C_SI = Double.Parse(txtCorDiss_C.Text)

            End If

            ' The formats are stored before the refresh, which reformats the boxes from Cuttings.
            Actualise_Format()
            Actualise_Frames()

        End With

        Exit Sub

final:
        ' On failure the controls are not refreshed and keep the text as typed.
        MsgBox("error: missing or non numeric data", MsgBoxStyle.OkOnly)
    End Sub
    Public Sub Actualise_Format()

        With Cuttings

            .CorDiss_T1_F = txtCorDiss_T1.AccessibleDescription
            .CorDiss_T2_F = txtCorDiss_T2.AccessibleDescription
            .CorDiss_C_F = txtCorDiss_C.AccessibleDescription

        End With

    End Sub
    Private Sub optionCorDiss_Calculate_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionCorDiss_Calculate.CheckedChanged
        ' CheckedChanged also fires for the option that becomes unchecked. Only the newly checked
        ' one acts, so the mode is set once.
        If eventSender.Checked Then

            If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
            If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

            Cuttings.CorDiss_Correction = ""
            ' After the new mode is stored, Actualise_Frames enables the inputs that mode needs.
            If optionCorDiss_Calculate.Checked = True Then Cuttings.CorDiss_Correction = "calculate"
            Actualise_Frames()


        End If

    End Sub

    Private Sub optionCorDiss_value_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionCorDiss_Value.CheckedChanged
        If eventSender.Checked Then

            If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
            If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

            Cuttings.CorDiss_Correction = ""
            If optionCorDiss_Value.Checked = True Then Cuttings.CorDiss_Correction = "value"
            Actualise_Frames()

        End If

    End Sub
    Private Sub optionCorDiss_Nocorrection_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionCorDiss_NoCorrection.CheckedChanged
        If eventSender.Checked Then

            If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
            If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

            Cuttings.CorDiss_Correction = ""
            If optionCorDiss_NoCorrection.Checked = True Then Cuttings.CorDiss_Correction = "Nocorrection"
            Actualise_Frames()

        End If

    End Sub

    ''' <summary>
    ''' Changing the unit validates at once. In calculate mode, the numbers already in the boxes are
    ''' re-read in the new unit, so their SI values change.
    ''' </summary>
    Private Sub cboUnit_CorDiss_T_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_CorDiss_T.SelectedIndexChanged

        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()

    End Sub
    Private Sub cmd_validate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_validate.Click

        ' Unlike the other handlers, this one does not check Flag_Initialization.
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_Renamed()

    End Sub


    Private Sub cmdVolume_Calculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVolume_Calculate.Click

        GEN_Defaut.Navigation.Modif = True

        ' The wait cursor is shown during the volume calculation on frmDarcyLog_Home and reset
        ' after the refresh.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        frmDarcyLog_Home.CUT_Calcul_Volume_Corrige()

        ' Refreshes the controls from the current Cuttings fields after the calculation.
        Actualise_Frames()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
End Class
