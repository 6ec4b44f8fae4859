' Edits the settings that turn the raw pressure-time record of a pulse experiment into a processed
' series, and computes the pressure before the pulse. Every control edit goes through
' Validate_Renamed, which reads all controls into the shared PDOS record in SI units. It then
' calls Actualise_Format and Actualise_Frames, which write the stored values back into the
' controls, formatted and in the chosen units. The Pressure button runs validation, finds or
' checks the time window, then Calcul_Pressure reads raw series 2 (and series 4 for atmospheric
' correction), rebuilds series 1, fits it and redraws the graph. Navigation.Flag_ActualiseFrames
' is raised while the controls are being written, so the change handlers do not re-enter
' validation. Option Compare Text makes string comparisons case-insensitive, so a pulse type of
' "Positive" still matches "positive".
Option Compare Text
''' <summary>
''' MDI child of frmGEN_Main; the pre-pulse pressure it computes is kept in a form field and also
''' copied into PDOS.
''' </summary>
Friend Class frmPDOS_Pressure_Edit
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Pressure at the first retained raw point minus the pressure offset, set by Calcul_Pressure.
    ''' </summary>
    Dim Pressure_Zero As Double
    ''' <summary>
    ''' Pre-pulse average pressure in SI. It is written by Calcul_Pressure, shown in txtP_Comp by
    ''' Actualise_Frames and added to the atmospheric pressure in cmdPressure_Click; it is 0 until
    ''' the first calculation.
    ''' </summary>
    Dim Pressure_Avt_Dp As Double

    ''' <summary>
    ''' Control arrays filled in Load by name prefix; the loops index them from 0 to 4, so each
    ''' prefix needs at least five controls.
    ''' </summary>
    Public txtAverage_Tps() As System.Windows.Forms.TextBox
    Public txtAverage_nb() As System.Windows.Forms.TextBox
    Public LabelAverage_Tps() As System.Windows.Forms.Label

    ''' <summary>
    ''' Attaches the form to the main MDI window and makes sure that window is shown.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.MdiParent = My.Forms.frmGEN_Main
        My.Forms.frmGEN_Main.Show()
    End Sub
	
	Private Sub frmPDOS_Pressure_Edit_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 shifts the modifier bits down, so Shift gives 1, Ctrl gives
        ' 2 and Alt gives 4; for Ctrl+A, KeyData is &H20041, which yields 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        'affectation de la combinaison de touche appuyées au flag
        GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
        ' The mask keeps only the three modifier bits, which FormClosing reads to detect a
        ' Ctrl-close.
        GEN_Defaut.Navigation.Flag_KeyShift = Shift And 7

    End Sub

    ''' <summary>
    ''' Any key release clears both flags, whichever key it was.
    ''' </summary>
    Private Sub frmPDOS_Pressure_Edit_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        'reinitialisation des flags
        GEN_Defaut.Navigation.Flag_KeyCode = 0
        GEN_Defaut.Navigation.Flag_KeyShift = 0

    End Sub
	
	''' <summary>
	''' Builds the control arrays, restores the saved position, fills the unit combos and registers
	''' the form as visible and focused.
	''' </summary>
	Private Sub frmPDOS_Pressure_Edit_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Tableau() As Object

		KeyPreview = True
        'UPGRADE_WARNING: Cet appel de InitArray comporte un ou plusieurs arguments ByRef associés. Cliquez ici pour en savoir plus : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        Tableau = GEN_Fonctions.InitArray(Me, "_txtAverage_Tps_", Nothing)
        ' Array.Copy casts each Object element to the target type, so every control returned for
        ' this prefix must be a TextBox (a Label for the third array).
        ReDim txtAverage_Tps(Tableau.Length - 1)
        System.Array.Copy(Tableau, txtAverage_Tps, txtAverage_Tps.Length)
        'UPGRADE_WARNING: Cet appel de InitArray comporte un ou plusieurs arguments ByRef associés. Cliquez ici pour en savoir plus : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        Tableau = GEN_Fonctions.InitArray(Me, "_txtAverage_nb_", Nothing)
        ReDim txtAverage_nb(Tableau.Length - 1)
        System.Array.Copy(Tableau, txtAverage_nb, txtAverage_nb.Length)
        'UPGRADE_WARNING: Cet appel de InitArray comporte un ou plusieurs arguments ByRef associés. Cliquez ici pour en savoir plus : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        Tableau = GEN_Fonctions.InitArray(Me, "_LabelAverage_Tps_", Nothing)
        ReDim LabelAverage_Tps(Tableau.Length - 1)
        System.Array.Copy(Tableau, LabelAverage_Tps, LabelAverage_Tps.Length)

        ' Position is read from the same setting keys that FormClosed writes; the defaults are 714
        ' and 0.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PDOS_ExperimentLeft", CStr(714.0#)))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PDOS_ExperimentTop", CStr(0)))

        ' Size is fixed on every load and is not restored from the settings.
        Me.Width = 267
        Me.Height = 607

        'verifie que la position est dans l'ecran
        If Me.Top + 2500 / 15 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 1000 / 15 > GEN_Info.Main_Width Then Me.Left = 67
		
		' txtP_Comp is coloured read-only because Validate_Renamed only reads its unit, never its
		' value.
		cmdPressure.BackColor = Color_Calculate
		txtP_Comp.BackColor = Color_Read_Only
		
        UpdateFrameFont(Me)

        ' Each unit combo is filled by its quantity kind; Validate_Renamed and Actualise_Frames
        ' pass the same kind to Factor_Unit.
        GEN_Combo_Unit(cboAuto_DP, "pressure")
        GEN_Combo_Unit(cboUnit_Time, "time")
        GEN_Combo_Unit(cboUnit_Time_Shift, "time")
        GEN_Combo_Unit(cboUnit_P_Comp, "pressure")
        GEN_Combo_Unit(cboUnit_P_OffSet, "pressure")
        GEN_Combo_Unit(cboUnit_Average_Tps, "time")

        ' Other forms and this one test Feuille_Visible before refreshing each other.
        Navigation.Feuille_Visible(FORM_PERM_PDOS_PRESSURE_EDIT) = True
        Navigation.Feuille_Focus = FORM_PERM_PDOS_PRESSURE_EDIT
    End Sub

    ''' <summary>
    ''' A user close made while the KeyShift flag is 2 (Ctrl, from the KeyDown encoding) also clears
    ''' the permanent screens; the flag is reset afterwards, and Cancel is written back unchanged.
    ''' </summary>
    Private Sub frmPDOS_Pressure_Edit_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If eventArgs.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            Select Case GEN_Defaut.Navigation.Flag_KeyShift

                Case 2
                    GEN_Fonctions.GEN_Nettoyage_Ecran_Perm()

            End Select

            Navigation.Flag_KeyShift = 0
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Saves the position only in the normal state, so a minimized or maximized window's
    ''' coordinates are not stored as the next start position.
    ''' </summary>
    Private Sub frmPDOS_Pressure_Edit_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not Me.WindowState = System.Windows.Forms.FormWindowState.Minimized And Not Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then

            SaveSetting(My.Application.Info.Title, "Settings_v8", "PDOS_ExperimentLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PDOS_ExperimentTop", CStr(Me.Top))
        End If

        ' Clearing the flag stops other forms from refreshing this one after it is closed.
        Navigation.Feuille_Visible(FORM_PERM_PDOS_PRESSURE_EDIT) = False

    End Sub

    ''' <summary>
    ''' All combo and check handlers skip while the program initializes and while Actualise_Frames
    ''' writes controls; setting a combo's Text there raises this event, and validating would read
    ''' half-written controls and recurse.
    ''' </summary>
    Private Sub cboAuto_DP_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAuto_DP.SelectedIndexChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnit_Average_Tps_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Average_Tps.SelectedIndexChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnit_P_Comp_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_P_Comp.SelectedIndexChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnit_Time_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Time.SelectedIndexChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnit_Time_Shift_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Time_Shift.SelectedIndexChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub Check_Atm_Correction_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Atm_Correction.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub Check_CellComp_Cor_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_CellComp_Cor.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub checkAuto_Interval_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkAuto_Interval.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub checkAverage_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkAverage.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

	''' <summary>
	''' Order matters: Actualise_Frames then Validate_Renamed round-trips PDOS through the controls,
	''' the time window is found or checked, and only then is the pressure computed.
	''' </summary>
	Private Sub cmdPressure_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPressure.Click
		'UPGRADE_WARNING: L'objet System.Windows.Forms.Cursor.Current ne peut pas free () avant que le GC le libère. Cliquez pour plus d'informations : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        GEN_Defaut.Navigation.Modif = True

        Actualise_Frames()

        Validate_Renamed()

        With PDOS
            If .Manip_Auto_Interval Then
                Automatic_Interval()
            Else
                ' Without automatic detection the window must be non-empty; for example, an
                ' initial time of 5 s and a final time of 5 s stops here.
                If .Manip_Temps_Final_SI <= .Manip_Temps_Init_SI Then
                    MsgBox("error: time interval is not defined")
                    'UPGRADE_WARNING: L'objet System.Windows.Forms.Cursor.Current ne peut pas free () avant que le GC le libère. Cliquez pour plus d'informations : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
            End If
        End With


        ' An empty type lets Calcul_Pressure set it to "linear" before fitting.
        VAR_InfoProperties(1).Analytical_Type = ""
        Calcul_Pressure()


        ' For example, a pre-pulse pressure of 2.0e5 plus an atmospheric pressure of 1.013e5 gives
        ' a saturation pressure of 3.013e5 in SI.
        PDOS.Pressure_Sat_SI = Pressure_Avt_Dp + PDOS.Manip_P_Atm_SI
		
        frmPDOS_Home.Actualise_Frames()

        ' The parameters form is refreshed, revalidated and refreshed again so it shows values
        ' derived from the new results.
        If Navigation.Feuille_Visible(FORM_PERM_PDOS_PARAMETERS) Then
            frmPDOS_Parameters.Actualise_Frames()
            frmPDOS_Parameters.Validate_Renamed()
            frmPDOS_Parameters.Actualise_Frames()
        End If
		'UPGRADE_WARNING: L'objet System.Windows.Forms.Cursor.Current ne peut pas free () avant que le GC le libère. Cliquez pour plus d'informations : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		Validate_Renamed()
	End Sub
	
	''' <summary>
	''' Both option buttons raise CheckedChanged when the selection moves; only the one becoming
	''' checked updates the pulse type and reruns PDOS_Moteur.
	''' </summary>
	Private Sub Optionnegative_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionNegative.CheckedChanged
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			If Navigation.Flag_ActualiseFrames Then Exit Sub
            If OptionNegative.Checked Then PDOS.Manip_Type_Pulse = "negative"
            frmPDOS_Home.PDOS_Moteur()
        End If
	End Sub
	
	Private Sub OptionPositive_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionPositive.CheckedChanged
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			If Navigation.Flag_ActualiseFrames Then Exit Sub
            If OptionPositive.Checked Then PDOS.Manip_Type_Pulse = "positive"
            frmPDOS_Home.PDOS_Moteur()
        End If
	End Sub
	
	''' <summary>
	''' Leaving any text box revalidates the whole form; Cancel is never set, so focus always moves
	''' on, and invalid text is handled inside Validate_Renamed.
	''' </summary>
	Private Sub txtAuto_DP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAuto_DP.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	''' <summary>
	''' One handler serves all five averaging-count boxes.
	''' </summary>
	Private Sub txtAverage_nb_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtAverage_nb_2.Validating, _txtAverage_nb_1.Validating, _txtAverage_nb_0.Validating, _txtAverage_nb_4.Validating, _txtAverage_nb_3.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	''' <summary>
	''' One handler serves all five averaging-time boxes.
	''' </summary>
	Private Sub txtAverage_Tps_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtAverage_Tps_2.Validating, _txtAverage_Tps_1.Validating, _txtAverage_Tps_0.Validating, _txtAverage_Tps_4.Validating, _txtAverage_Tps_3.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtFinalT_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFinalT.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtInitialT_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtInitialT.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtP_Comp_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtP_Comp.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtP_OffSet_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtP_OffSet.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtremove_n_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRemove_n.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtTime_Shift_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTime_Shift.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
    End Sub


    ''' <summary>
    ''' Each text box's AccessibleDescription holds its display format string; this copies those
    ''' formats into PDOS, and Actualise_Frames writes them back. The count boxes always use "0" and
    ''' have no stored format.
    ''' </summary>
    Sub Actualise_Format()
        Dim i As Integer

        With PDOS
            .Manip_Auto_DP_F = txtAuto_DP.AccessibleDescription
            .Manip_Temps_Init_F = txtInitialT.AccessibleDescription
            .Manip_Temps_Final_F = txtFinalT.AccessibleDescription
            .Manip_P_Comp_F = txtP_Comp.AccessibleDescription
            .Manip_Time_Shift_F = txtTime_Shift.AccessibleDescription
            .Manip_P_OffSet_F = txtP_OffSet.AccessibleDescription

            For i = 0 To 4
                .Manip_Average_F(i) = txtAverage_Tps(i).AccessibleDescription
            Next i
        End With
    End Sub
	
    ''' <summary>
    ''' On Error Resume Next lets a failing conversion or format skip only its own statement, so the
    ''' flag reset at the end is still reached.
    ''' </summary>
    Sub Actualise_Frames()
        Dim Valeur As Double
        Dim L_Value As String
        Dim i As Integer

        On Error Resume Next

        ' Suppresses the change handlers while the controls below are assigned.
        Navigation.Flag_ActualiseFrames = True

        With PDOS

            ' Any value other than "positive", including an empty one, selects the negative
            ' option.
            If .Manip_Type_Pulse = "positive" Then
                OptionPositive.Checked = True
                OptionNegative.Checked = False
            Else
                OptionPositive.Checked = False
                OptionNegative.Checked = True
            End If

            ' Negating CInt of a Boolean maps True (-1) to 1, which is Checked, and False to 0,
            ' which is Unchecked.
            checkAuto_Interval.CheckState = -CInt(.Manip_Auto_Interval)

            ' Empty units are defaulted in PDOS itself, so later conversions always have a unit.
            If .Manip_Auto_DP_U = "" Then .Manip_Auto_DP_U = "bar"
            cboAuto_DP.Text = .Manip_Auto_DP_U
            ' Display value = SI value / unit factor; Validate_Renamed multiplies by the same
            ' factor, so a value entered as 2 with factor f is stored as 2f and shown again as 2.
            Valeur = .Manip_Auto_DP_SI / Factor_Unit("pressure", .Manip_Auto_DP_U)
            txtAuto_DP.Text = Format(Valeur, .Manip_Auto_DP_F)
            txtAuto_DP.AccessibleDescription = .Manip_Auto_DP_F

            If .Manip_Temps_U = "" Then .Manip_Temps_U = "s"
            cboUnit_Time.Text = .Manip_Temps_U

            Valeur = .Manip_Temps_Init_SI / Factor_Unit("time", .Manip_Temps_U)
            txtInitialT.Text = Format(Valeur, .Manip_Temps_Init_F)
            txtInitialT.AccessibleDescription = .Manip_Temps_Init_F

            Valeur = .Manip_Temps_Final_SI / Factor_Unit("time", .Manip_Temps_U)
            txtFinalT.Text = Format(Valeur, .Manip_Temps_Final_F)
            txtFinalT.AccessibleDescription = .Manip_Temps_Final_F

            If .Manip_Time_Shift_U = "" Then .Manip_Time_Shift_U = "s"
            cboUnit_Time_Shift.Text = .Manip_Time_Shift_U
            Valeur = .Manip_Time_Shift_SI / Factor_Unit("time", .Manip_Time_Shift_U)
            txtTime_Shift.Text = Format(Valeur, .Manip_Time_Shift_F)
            txtTime_Shift.AccessibleDescription = .Manip_Time_Shift_F

            If .Manip_P_Comp_U = "" Then .Manip_P_Comp_U = "bar"
            cboUnit_P_Comp.Text = .Manip_P_Comp_U
            ' The box shows the computed pre-pulse pressure, not the stored Manip_P_Comp_SI.
            Valeur = Pressure_Avt_Dp / Factor_Unit("pressure", .Manip_P_Comp_U)
            txtP_Comp.Text = Format(Valeur, .Manip_P_Comp_F)
            txtP_Comp.AccessibleDescription = .Manip_P_Comp_F

            If .Manip_P_OffSet_U = "" Then .Manip_P_OffSet_U = "bar"
            cboUnit_P_OffSet.Text = .Manip_P_OffSet_U
            Valeur = .Manip_P_OffSet_SI / Factor_Unit("pressure", .Manip_P_OffSet_U)
            txtP_OffSet.Text = Format(Valeur, .Manip_P_OffSet_F)
            txtP_OffSet.AccessibleDescription = .Manip_P_OffSet_F

            Check_Atm_Correction.CheckState = -CInt(.Manip_Atm_Corr)
            Check_CellComp_Cor.CheckState = -CInt(.Manip_CellComp_Corr)

            checkAverage.CheckState = -CInt(.Manip_Average)

            If .Manip_Average_Tmax_U = "" Then .Manip_Average_Tmax_U = "s"
            cboUnit_Average_Tps.Text = .Manip_Average_Tmax_U

            ' For each averaging stage it shows the count and upper time bound, and enables the
            ' next stage's count only when that stage's bound is larger. With bounds {1,5,5,0,0},
            ' count 1 is enabled, and counts 2, 3 and 4 are disabled.
            For i = 0 To 4
                txtAverage_nb(i).Text = Format(.Manip_Average_Nb(i), "0")
                Valeur = .Manip_Average_Tmax(i) / Factor_Unit("time", .Manip_Average_Tmax_U)
                txtAverage_Tps(i).Text = Format(Valeur, .Manip_Average_F(i))
                txtAverage_Tps(i).AccessibleDescription = .Manip_Average_F(i)

                If i < 4 Then
                    LabelAverage_Tps(i + 1).Text = txtAverage_Tps(i).Text
                    If .Manip_Average_Tmax(i + 1) <= .Manip_Average_Tmax(i) Then
                        txtAverage_nb(i + 1).Enabled = False
                    Else
                        txtAverage_nb(i + 1).Enabled = True
                    End If
                End If
            Next i

            ' Overrides the labels set above: label i+1 shows the bound of the latest stage up to
            ' i whose count box is enabled. With the example above, labels 1 to 4 show bounds 0,
            ' 1, 1 and 1.
            L_Value = txtAverage_Tps(0).Text
            For i = 0 To 3
                If txtAverage_nb(i).Enabled Then L_Value = txtAverage_Tps(i).Text
                LabelAverage_Tps(i + 1).Text = L_Value
            Next i

            txtRemove_n.Text = Format(.Remove_N, "0")

        End With


        Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' Finds the first step between consecutive raw points of series 2 that exceeds
    ''' Manip_Auto_DP_SI in the pulse direction, and takes that point's time as the initial time.
    ''' For example, pressures 1.0, 1.01 and 1.5 with dp 0.2 on a positive pulse set the initial
    ''' time to the third point's time. If no step qualifies, the initial time is unchanged.
    ''' </summary>
    Private Sub Automatic_Interval()

        Dim n1 As Integer
        Dim nbpts As Integer
        Dim i As Integer
        Dim t As Double
        Dim t_temp As Double
        Dim p As Double
        Dim p_temp As Double

        Dim dp As Double

        dp = PDOS.Manip_Auto_DP_SI

        ' indice is declared outside this class; series 2 holds the raw data, with time in column
        ' 1 and pressure in column 2, indexed from 1.
        indice = 2

        nbpts = VAR_DataPoints(indice).NbPoints
        ' Clears the wait cursor itself; cmdPressure_Click then continues to Calcul_Pressure,
        ' which repeats the same check.
        If nbpts = 0 Then
            MsgBox("error : no data points, load data first")
            'UPGRADE_WARNING: L'objet System.Windows.Forms.Cursor.Current ne peut pas free () avant que le GC le libère. Cliquez pour plus d'informations : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        t_temp = VAR_DataPoints(indice).Values_SI(1, 1)
        p_temp = VAR_DataPoints(indice).Values_SI(2, 1)

        For i = 2 To VAR_DataPoints(indice).NbPoints

            t = VAR_DataPoints(indice).Values_SI(1, i)
            p = VAR_DataPoints(indice).Values_SI(2, i)

            Select Case PDOS.Manip_Type_Pulse

                Case "positive"
                    If p - p_temp > dp Then
                        PDOS.Manip_Temps_Init_SI = t
                        Exit For
                    End If

                Case "negative"
                    If p_temp - p > dp Then
                        PDOS.Manip_Temps_Init_SI = t
                        Exit For
                    End If

                ' Reached only once at least two points exist, and it leaves before the final time
                ' is set.
                Case Else
                    MsgBox("error: select the type of experiment, positive or negative step")
                    Exit Sub

            End Select

            t_temp = t
            p_temp = p

        Next i
        'UPGRADE_WARNING: Le tableau VAR_DataPoints() n'a pas de limites inférieures. Cliquez ici pour en savoir plus : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0EED7728-C822-48B6-B943-D135E2C4E140"'
        n1 = VAR_DataPoints(indice).NbPoints
        ' The final time is always the time of the last raw point.
        PDOS.Manip_Temps_Final_SI = VAR_DataPoints(2).Values_SI(1, n1)

    End Sub

    ''' <summary>
    ''' Averages the pre-pulse pressure, cuts the raw series to the time window, averages points by
    ''' stage, applies the optional atmospheric and cell corrections into series 1, then fits and
    ''' redraws.
    ''' </summary>
    Private Sub Calcul_Pressure()

        Dim i As Integer
        Dim nbpts As Integer
        Dim j As Integer
        Dim n As Integer
        Dim l As Integer
        Dim Av1_Date As Double
        Dim Av1_Press(1) As Double
        Dim First_Air_PT As Boolean
        Dim Av2_Press(1) As Double
        Dim n_Avg_Point As Integer
        Dim Date_0 As Double

        Dim Avg_Interval As Double
        Dim Drho_D As Double
        Dim Cell_CompConstant As Double
        Dim Cell_CompOffSetPressure As Double
        Dim Data_End_Index As Integer
        Dim First_Point, Last_Point As Double

        Dim k_new As Integer
        Dim t0_Start As Double

        GEN_Defaut.Navigation.Modif = True

        '************************************************
        'POST TRAITEMENT SUR LE DRIVE TIME
        '************************************************

        First_Air_PT = False


        ' DETERMINATION DU TEMPS INITIAL ET FINAL
        ' Remarque: k_new est defini suivant le yacq ou le MCC

        nbpts = VAR_DataPoints(2).NbPoints
        ' Leaves before any field or series is changed.
        If nbpts = 0 Then
            MsgBox("error : no data points, load data first")
            'UPGRADE_WARNING: L'objet System.Windows.Forms.Cursor.Current ne peut pas free () avant que le GC le libère. Cliquez pour plus d'informations : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        indice = 2

        ' k_new becomes the point just before the first point after the initial time; for times 0,
        ' 1, 2, 3, 4 and an initial time of 2.5, it is 3 (time 2). If no point lies beyond the
        ' initial time, it stays 1.
        k_new = 1
        Av1_Date = VAR_DataPoints(indice).Values_SI(1, 1)
        For i = 3 To nbpts

            If VAR_DataPoints(indice).Values_SI(1, i) > PDOS.Manip_Temps_Init_SI Then
                k_new = i - 1
                Exit For
            End If

        Next i

        ' End index is the first point at or after the final time, else the last point; with the
        ' times above and a final time of 3.2, it is 5.
        Data_End_Index = 1
        Av1_Date = VAR_DataPoints(indice).Values_SI(1, 1)
        For i = 2 To nbpts

            If VAR_DataPoints(indice).Values_SI(1, i) >= PDOS.Manip_Temps_Final_SI Then
                Data_End_Index = i
                Exit For
            Else
                Data_End_Index = i
            End If

        Next i
        Last_Point = VAR_DataPoints(indice).Values_SI(1, Data_End_Index)
        Last_Point = VAR_DataPoints(indice).Values_SI(2, Data_End_Index) - PDOS.Manip_P_OffSet_SI

        ' CALCUL DE LA PRESSION AVANT l'ENVOI DE L'IMPULSION

        Pressure_Avt_Dp = 0.0#
        ' Number of points before the pulse to average, skipping Remove_N; k_new 10 with Remove_N
        ' 2 gives 7.
        l = k_new - PDOS.Remove_N - 1
        If l = 0 Then l = 1

        Av2_Press(1) = 0.0#
        For i = 1 To l
            ' Walks backwards from point l down to point 1.
            Av1_Press(1) = VAR_DataPoints(indice).Values_SI(2, l - i + 1)
            ' Removes the drift of series 4 pressure since its first point, but only when series 4
            ' has at least l points.
            If PDOS.Manip_Atm_Corr Then
                'UPGRADE_WARNING: Le tableau VAR_DataPoints() n'a pas de limites inférieures. Cliquez ici pour en savoir plus : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0EED7728-C822-48B6-B943-D135E2C4E140"'
                If VAR_DataPoints(4).NbPoints >= l Then Av1_Press(1) = Av1_Press(1) - (VAR_DataPoints(4).Values_SI(2, l - i + 1) - VAR_DataPoints(4).Values_SI(2, 1))
            End If

            Av2_Press(1) = Av2_Press(1) + Av1_Press(1)

            ' Pressure_Avt_Dp is still 0 inside this loop, so any negative corrected pressure ends
            ' the loop early.
            If Av1_Press(1) < (Pressure_Avt_Dp / 10) Then Exit For
        Next i
        ' The average is stored only when the loop ran to the end (i = l + 1); for pressures 2.0,
        ' 2.1 and 2.2 it is 2.1 minus the offset. After an early exit it stays 0.
        If i > l Then Pressure_Avt_Dp = (Av2_Press(1) / l) - PDOS.Manip_P_OffSet_SI

        ' CALCUL DE LA DUREE SUR LAQUEL ON AVERAGE LA PRESSION MOYENNE

        Avg_Interval = 0.0#
        ' The longest stage bound is where averaging stops; it is 0 when every bound is 0 or
        ' negative.
        For i = 0 To 4
            If PDOS.Manip_Average_Tmax(i) > Avg_Interval Then Avg_Interval = PDOS.Manip_Average_Tmax(i)
        Next i

        ' DETERMINATION DE L'INDEX DES DONNEES - MODIF 21/01/2004
        ' ATTENTION si Remove_N > 0 l'index est faux si Remove_N < 0 tout est ok

        k_new = k_new + PDOS.Remove_N
        ' Start index after skipping Remove_N points; k_new 10 with Remove_N 2 starts at 12. It is
        ' clamped to 1 from below and checked against the point count.
        If k_new < 1 Then k_new = 1

        If k_new > VAR_DataPoints(indice).NbPoints Then
            MessageBox.Show("Automatic detection did not return a valid value")
            Exit Sub
        End If

        ' Output times are measured from this point, so the first output time is 0 plus the time
        ' shift.
        t0_Start = VAR_DataPoints(indice).Values_SI(1, k_new)

        ' JUSQU'ICI
        Pressure_Zero = VAR_DataPoints(indice).Values_SI(2, k_new) - PDOS.Manip_P_OffSet_SI

        ' EXTRACTION DES POINTS ET AVERAGING DES POINTS
        ' REMPLISSAGE DU TABLEAU DataPoints 1
        ' *******************************************

        indice = 1
        j = 0

        ' Series 1 is rebuilt from scratch; ReDim without Preserve discards its previous points.
        VAR_DataPoints(indice).NbPoints = 1
        ReDim VAR_DataPoints(indice).Values_SI(3, 1)

        n_Avg_Point = 0
        First_Point = 0.0#
        Av2_Press(1) = 0.0#
        n = 0
        Date_0 = 0.0#
        ' Av1_Press(0) keeps its last value when series 4 is shorter than the raw series.
        For i = k_new To Data_End_Index

            If i <= VAR_DataPoints(4).NbPoints Then Av1_Press(0) = VAR_DataPoints(4).Values_SI(2, i)
            Av1_Date = VAR_DataPoints(2).Values_SI(1, i) - t0_Start
            Av1_Press(1) = VAR_DataPoints(2).Values_SI(2, i)

            'CALCUL DE LA MOYENNE (AVERAGE) ET DETECTION DES MULTI-PULSES
            'n_avg_point = indice du point pour cette moyenne

            If Not PDOS.Manip_Average Or Av1_Date > Avg_Interval Or n > 4 Then
                ' A point passes through unaveraged when averaging is off, when it lies beyond the
                ' longest bound, or when all five stages are used (n > 4).
                Av2_Press(1) = Av1_Press(1)
                First_Point = Av1_Date
                Av2_Press(0) = Av1_Press(0)
            Else

                ' Points inside the current stage window [Date_0, Tmax(n)) are summed until
                ' Manip_Average_Nb(n) points are collected. For example, with a count of 3, points
                ' at 0.1, 0.2 and 0.3 with pressures 5, 6 and 7 give one output at 0.2 with
                ' pressure 6. A count of 0 or 1 emits each point alone.
                If Av1_Date < PDOS.Manip_Average_Tmax(n) And Av1_Date >= Date_0 Then
                    n_Avg_Point = n_Avg_Point + 1
                    First_Point = First_Point + Av1_Date
                    Av2_Press(1) = Av2_Press(1) + Av1_Press(1)
                    Av2_Press(0) = Av2_Press(0) + Av1_Press(0)

                    If n_Avg_Point < PDOS.Manip_Average_Nb(n) Then
                        ' Skips the output block so the next point keeps accumulating.
                        GoTo AvantBoucle
                    Else
                        First_Point = First_Point / n_Avg_Point
                        Av2_Press(1) = Av2_Press(1) / n_Avg_Point
                        Av2_Press(0) = Av2_Press(0) / n_Avg_Point
                    End If

                Else
                    ' A point past the window moves to the next stage and is output as it is, and
                    ' any partial group is overwritten. The new window starts at the previous
                    ' stage's bound.
                    n = n + 1
                    First_Point = Av1_Date
                    Av2_Press(1) = Av1_Press(1)
                    Av2_Press(0) = Av1_Press(0)
                    If n > 0 Then Date_0 = PDOS.Manip_Average_Tmax(n - 1)
                End If
            End If

            ' Preserve can resize only the last dimension, which is the point index here.
            j = j + 1
            VAR_DataPoints(indice).NbPoints = j
            'UPGRADE_WARNING: Le tableau VAR_DataPoints() n'a pas de limites inférieures. Cliquez ici pour en savoir plus : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0EED7728-C822-48B6-B943-D135E2C4E140"'
            'UPGRADE_WARNING: Couldn't resolve default property of object VAR_DataPoints(indice).Values_SI. Cliquez ici pour en savoir plus : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ReDim Preserve VAR_DataPoints(indice).Values_SI(3, j)
			
			
            'REMPLISSAGE DU TABLEAU DARAPOINTS1
            VAR_DataPoints(indice).Values_SI(1, j) = First_Point + PDOS.Manip_Time_Shift_SI
            ' Output time is the group mean plus the time shift; output pressure is the group mean
            ' minus the pressure offset.
            VAR_DataPoints(indice).Values_SI(2, j) = Av2_Press(1) - PDOS.Manip_P_OffSet_SI

            If PDOS.Manip_Atm_Corr Then
                'UPGRADE_WARNING: Le tableau VAR_DataPoints() n'a pas de limites inférieures. Cliquez ici pour en savoir plus : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0EED7728-C822-48B6-B943-D135E2C4E140"'
                If VAR_DataPoints(4).NbPoints >= j Then
                    ' Subtracts the averaged atmospheric drift from series 4's first value; the
                    ' guard compares series 4's count with the output index j, not the raw index.
                    VAR_DataPoints(indice).Values_SI(2, j) = VAR_DataPoints(indice).Values_SI(2, j) - (Av2_Press(0) - VAR_DataPoints(4).Values_SI(2, 1))
                End If
            End If

            ' Every output point gets 1.0 in column 3.
            VAR_DataPoints(indice).Values_SI(3, j) = 1.0#
            ' Resets the accumulators so the next group starts empty.
            First_Point = 0.0#
            Av2_Press(1) = 0.0#
            Av2_Press(0) = 0.0#
            n_Avg_Point = 0
' GoTo target just before Next, so accumulating points reach the next iteration without being
' output.
AvantBoucle:
        Next i

        '******************************************************
        'CORRECTION DE LA DERIVE DUE A LA CELL COMPRESSIBILITY
        '******************************************************

        If PDOS.Manip_CellComp_Corr Then

            ' Subtracts Drho_D·(1 − exp(−t/3.5)) from each output pressure, with Drho_D = 0.00192
            ' × pre-pulse pressure. For 1e6, Drho_D is 1920: the subtraction is 0 at t = 0, about
            ' 1214 at t = 3.5, and tends to 1920.
            indice = 1

            With VAR_DataPoints(indice)

                ' This correction uses the pre-pulse pressure computed above in this calculation.
                Av1_Press(1) = Pressure_Avt_Dp
                Cell_CompConstant = 0.00192
                Cell_CompOffSetPressure = 3.5

                Drho_D = Cell_CompConstant * Av1_Press(1)

                For i = 1 To .NbPoints
                    ' Av1_Press(1) is reused here to hold the point's time.
                    Av1_Press(1) = .Values_SI(1, i)
                    .Values_SI(2, i) = .Values_SI(2, i) - (Drho_D * (1.0# - Math.Exp(-(Av1_Press(1)) / Cell_CompOffSetPressure)))
                Next i

            End With

        End If

        ' indice must be 1 here so the edit-point copy, fit and graph work on the processed
        ' series.
        indice = 1
        GEN_DataPoints_to_EditPoints()
        Actualisation_EditPoints()

        If VAR_InfoProperties(indice).Analytical_Type = "" Then
            VAR_InfoProperties(indice).Analytical_Type = "linear"
        End If
        GEN_CalculFit_Linear()
        ' Shows the new pre-pulse pressure in txtP_Comp.
        Actualise_Frames()
        ' The stored compensation pressure is the first processed pressure.
        PDOS.Manip_P_Comp_SI = VAR_DataPoints(indice).Values_SI(2, 1)
        indice = 1
        VAR_DisplayGraph_XY(indice).Visible = True
        VAR_DisplayGraph_XY(indice).Datapoints_Renamed = True

        frmPDOS_Home.PDOS_Lance_Graph_XY() 'pour reafficher les donnees initiales
        'UPGRADE_WARNING: L'objet System.Windows.Forms.Cursor.Current ne peut pas free () avant que le GC le libère. Cliquez pour plus d'informations : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
	
	''' <summary>
	''' Reads every control into PDOS in SI units, then redraws them. On Error Resume Next means
	''' non-numeric text skips only its own assignment, so PDOS keeps the old value and
	''' Actualise_Frames puts it back in the box.
	''' </summary>
	Sub Validate_Renamed()
	Dim i As Integer

        On Error Resume Next
        Dim AllOK As Boolean

        AllOK = False

        GEN_Defaut.Navigation.Modif = True

        With PDOS

            'recuperation des flag sur la visu
            .Manip_Auto_Interval = (checkAuto_Interval.CheckState)

            ' Each unit is stored before the value so the value is converted with the unit chosen
            ' now.
            .Manip_Auto_DP_U = cboAuto_DP.Text
            .Manip_Auto_DP_SI = CDbl(txtAuto_DP.Text) * Factor_Unit("pressure", .Manip_Auto_DP_U)

            .Manip_Temps_U = cboUnit_Time.Text
            .Manip_Temps_Init_SI = CDbl(txtInitialT.Text) * Factor_Unit("time", .Manip_Temps_U)
            .Manip_Temps_Final_SI = CDbl(txtFinalT.Text) * Factor_Unit("time", .Manip_Temps_U)

            .Manip_Time_Shift_U = cboUnit_Time_Shift.Text
            .Manip_Time_Shift_SI = CDbl(txtTime_Shift.Text) * Factor_Unit("time", .Manip_Time_Shift_U)

            ' Only the unit of the compensation pressure is read; its value comes from
            ' Calcul_Pressure.
            .Manip_P_Comp_U = cboUnit_P_Comp.Text
            .Manip_P_OffSet_U = cboUnit_P_OffSet.Text
            .Manip_P_OffSet_SI = CDbl(txtP_OffSet.Text) * Factor_Unit("pressure", .Manip_P_OffSet_U)

            .Manip_Atm_Corr = CBool(Check_Atm_Correction.CheckState)
            .Manip_CellComp_Corr = CBool(Check_CellComp_Cor.CheckState)

            .Manip_Average = CBool(checkAverage.CheckState)
            .Manip_Average_Tmax_U = cboUnit_Average_Tps.Text

            ' All five stages are read, including stages whose count box is disabled.
            For i = 0 To 4
                .Manip_Average_Nb(i) = CInt(txtAverage_nb(i).Text)
                .Manip_Average_Tmax(i) = CDbl(txtAverage_Tps(i).Text) * Factor_Unit("time", .Manip_Average_Tmax_U)
            Next i

            ' Empty text is treated as no points removed.
            If txtRemove_n.Text = "" Then txtRemove_n.Text = "0"
            .Remove_N = CInt(txtRemove_n.Text)

        End With

        ' Formats are copied into PDOS first because Actualise_Frames formats from PDOS and writes
        ' the formats back.
        Actualise_Format()
        Actualise_Frames()

        'actualisation des autres feuilles de saisi
        If Navigation.Feuille_Visible(FORM_PERM_PDOS_PARAMETERS) Then
            frmPDOS_Parameters.Actualise_Frames()
            frmPDOS_Parameters.Validate_Renamed()
            frmPDOS_Parameters.Actualise_Frames()
        End If

    End Sub
End Class
