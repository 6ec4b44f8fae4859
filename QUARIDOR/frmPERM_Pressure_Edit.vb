' Shows and edits the settings that turn two raw pressure series (slots 17 and 18 of
' VAR_DataPoints) into processed series in slots 7 and 8, and optionally their difference in slot
' 14, all stored in the shared Permeability_USS record. Every edit event leads to
' Validate_Renamed, which reads the controls into Permeability_USS in SI units. It then recomputes
' the window indices and the pre-window means, and ends in Actualise_Frames, which writes the
' record back to the controls. Actualise_Frames raises Navigation.Flag_ActualiseFrames while it
' fills controls, and each change handler checks that flag, so refilling the form does not start a
' new validation. The Pressure button copies recorded channels into the raw slots when recording
' is on, then runs Calcul_Pressure to rebuild the processed series and refit them.
Option Compare Text
Option Strict Off
Option Explicit On

Imports QUARIDOR.GEN_Fonctions
Imports QUARIDOR.GEN_Units
Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.GEN_Gestion_Fit
Imports QUARIDOR.GEN_Combos
Imports QUARIDOR.DAQ_Misc
Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.PERM_Misc
Friend Class frmPERM_Pressure_Edit
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Point counts of raw slots 17 and 18 as last seen by this form; cmdPressure compares them
    ''' with the live counts to decide whether the window indices and means must be recomputed.
    ''' </summary>
    Private nb_points_total(1) As Integer
    ''' <summary>
    ''' Per raw series, the 1-based index of the sample nearest the initial time, set by
    ''' Calcul_P_Moy_Time_Indices; the pre-window mean is taken from the samples just before it, and
    ''' processing starts at it.
    ''' </summary>
    Private n_FirstTime(1) As Integer
    ''' <summary>
    ''' Per raw series, the 1-based index of the first sample at or after the final time, or the
    ''' last sample if none reaches it; Calcul_Pressure processes samples up to and including it.
    ''' </summary>
    Private n_FinTime(1) As Integer

    ''' <summary>
    ''' Control arrays built in the Load handler from controls named with an index suffix, so code
    ''' can address the pair or the five rows by number; they stay Nothing until the form has
    ''' loaded.
    ''' </summary>
    Public LabelAverage_Tps() As System.Windows.Forms.Label
    Public Label_Inf_t_Sup() As System.Windows.Forms.Label
    Public OptionP_Auto_DP() As System.Windows.Forms.RadioButton
    Public cboUnit_P_Moy() As System.Windows.Forms.ComboBox
    Public cboUnit_P_OffSet() As System.Windows.Forms.ComboBox
    Public checkP_OffSet() As System.Windows.Forms.CheckBox
    Public lblP_OffSet() As System.Windows.Forms.Label
    Public lblP_PMoy() As System.Windows.Forms.Label
    Public txtAverage_Tps() As System.Windows.Forms.TextBox
    Public txtAverage_nb() As System.Windows.Forms.TextBox
    Public txtP_Moy() As System.Windows.Forms.TextBox
    Public txtP_OffSet() As System.Windows.Forms.TextBox

	''' <summary>
	''' Stores the held modifiers for the FormClosing handler, which reads Flag_KeyShift.
	''' </summary>
	Private Sub frmPERM_Pressure_Edit_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Keys.Shift, Control and Alt occupy bits from &H10000 upward, so the integer division
		' leaves 1 for Shift, 2 for Control and 4 for Alt, and the And 7 keeps only those three
		' bits.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7

	End Sub


	''' <summary>
	''' Clears the shared key flags so a later close does not see a stale Control state.
	''' </summary>
	Private Sub frmPERM_Pressure_Edit_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0

	End Sub


	''' <summary>
	''' Wires the control arrays, restores the saved position, labels the two series by measurement
	''' category and fills the unit combos; the arrays must exist before the loops below index them.
	''' </summary>
	Private Sub frmPERM_Pressure_Edit_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim b As Short
		Dim Label(1) As String
		Dim ctrlArray() As Object

		KeyPreview = True

		' Each InitArray call gathers the controls whose names carry the given prefix; the result
		' is copied into a typed array of the same length.
		ctrlArray = InitArray(Me, "_LabelAverage_Tps_")
		ReDim LabelAverage_Tps(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, LabelAverage_Tps, LabelAverage_Tps.Length)
		ctrlArray = InitArray(Me, "_Label_Inf_t_Sup_")
		ReDim Label_Inf_t_Sup(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, Label_Inf_t_Sup, Label_Inf_t_Sup.Length)
		ctrlArray = InitArray(Me, "_OptionP_Auto_DP_")
		ReDim OptionP_Auto_DP(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, OptionP_Auto_DP, OptionP_Auto_DP.Length)
		ctrlArray = InitArray(Me, "_cboUnit_P_Moy_")
		ReDim cboUnit_P_Moy(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, cboUnit_P_Moy, cboUnit_P_Moy.Length)
		ctrlArray = InitArray(Me, "_cboUnit_P_OffSet_")
		ReDim cboUnit_P_OffSet(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, cboUnit_P_OffSet, cboUnit_P_OffSet.Length)
		ctrlArray = InitArray(Me, "_checkP_OffSet_")
		ReDim checkP_OffSet(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, checkP_OffSet, checkP_OffSet.Length)
		ctrlArray = InitArray(Me, "_lblP_OffSet_")
		ReDim lblP_OffSet(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, lblP_OffSet, lblP_OffSet.Length)
		ctrlArray = InitArray(Me, "_lblP_PMoy_")
		ReDim lblP_PMoy(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, lblP_PMoy, lblP_PMoy.Length)
		ctrlArray = InitArray(Me, "_txtAverage_Tps_")
		ReDim txtAverage_Tps(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, txtAverage_Tps, txtAverage_Tps.Length)
		ctrlArray = InitArray(Me, "_txtAverage_nb_")
		ReDim txtAverage_nb(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, txtAverage_nb, txtAverage_nb.Length)
		ctrlArray = InitArray(Me, "_txtP_Moy_")
		ReDim txtP_Moy(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, txtP_Moy, txtP_Moy.Length)
		ctrlArray = InitArray(Me, "_txtP_OffSet_")
		ReDim txtP_OffSet(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, txtP_OffSet, txtP_OffSet.Length)

    ' Position comes from the application's stored settings under the same keys the FormClosed
    ' handler writes, with 0 as the default on first use.
    Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_Pressure_EditLeft", CStr(0)))
    Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_Pressure_EditTop", CStr(0)))
    Me.Width = 486
    Me.Height = 418
    ' Pulls the form back when it would start outside the main window area, for example after the
    ' screen layout has changed.
    If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
    If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66
    ' With any other category both labels stay empty, so the captions below show only their fixed
    ' parts.
    Select Case GEN_Info.Categorie
      Case "Permeability"
        Label(0) = "P1"
        Label(1) = "P2"
      Case "darcypress"
        Label(0) = "P down"
        Label(1) = "P up"
    End Select
    For b = 0 To 1
      lblP_OffSet(b).Text = Label(b)
      lblP_PMoy(b).Text = Label(b) & " - offset"
      OptionP_Auto_DP(b).Text = Label(b)
    Next b
    ' The caption names the two series in the order of the subtraction Calcul_Pressure uses, first
    ' minus second.
    Check_Calcul_DP.Text = "DP from raw " & Label(0) & " and " & Label(1)
    cmdPressure.BackColor = Color_Calculate
    cmdFinalTFromData.BackColor = Color_Calculate
    For b = 0 To 1
      ' The mean boxes only display results; Validate_Renamed never reads them into the record.
      txtP_Moy(b).BackColor = Color_Read_Only
    Next b

    UpdateFrameFont(Me)

		GEN_Combo_Unit(cboUnit_Time_Shift, "time")
		GEN_Combo_Unit(cboUnit_Time, "time")
		For b = 0 To 1
      GEN_Combo_Unit(cboUnit_P_OffSet(b), "pressure")
      GEN_Combo_Unit(cboUnit_P_Moy(b), "pressure")
		Next b
		GEN_Combo_Unit(cboUnit_Average_Tps, "time")
		GEN_Combo_Unit(cboUnit_Auto_DP, "pressure")

    ' Registers the form as open and focused with the navigation state, which the FormClosed
    ' handler clears again.
    Navigation.Feuille_Visible(FORM_PERM_PRESSURE_EDIT) = True
    Navigation.Feuille_Focus = FORM_PERM_PRESSURE_EDIT
	End Sub


	''' <summary>
	''' Closing by the user with Control held (modifier value 2 from the KeyDown handler) also runs
	''' GEN_Nettoyage_Ecran_Perm; the flag is then reset so the next close starts clean.
	''' </summary>
	Private Sub frmPERM_Pressure_Edit_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If (UnloadMode = System.Windows.Forms.CloseReason.UserClosing) Then
            Select Case Navigation.Flag_KeyShift
            Case 2
                GEN_Nettoyage_Ecran_Perm()
            End Select
            Navigation.Flag_KeyShift = 0
        End If
        eventArgs.Cancel = Cancel

    End Sub


	''' <summary>
	''' Saves the position only in the normal window state, so a minimized or maximized position is
	''' never restored on the next load.
	''' </summary>
	Private Sub frmPERM_Pressure_Edit_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If WindowState <> System.Windows.Forms.FormWindowState.Minimized And WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_Pressure_EditLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_Pressure_EditTop", CStr(Me.Top))
        End If
        Navigation.Feuille_Visible(FORM_PERM_PRESSURE_EDIT) = False

	End Sub


    ''' <summary>
    ''' Like the other change handlers below, skips validation while Actualise_Frames is refilling
    ''' controls or the application is initializing, since either one would otherwise read
    ''' half-filled controls back into the record.
    ''' </summary>
    Private Sub cboUnit_Auto_DP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Auto_DP.TextChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnit_Average_Tps_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Average_Tps.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnit_P_Moy_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_P_Moy_1.SelectedIndexChanged, _cboUnit_P_Moy_0.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnit_P_OffSet_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_P_OffSet_1.SelectedIndexChanged, _cboUnit_P_OffSet_0.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnit_Time_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Time.TextChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnit_Time_Shift_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Time_Shift.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub Check_Atm_Correction_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Atm_Correction.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub Check_Calcul_DP_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Calcul_DP.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub checkAuto_Interval_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkAuto_Interval.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub checkAverage_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkAverage.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Only the first offset check box is wired here, matching Validate_Renamed and
    ''' Actualise_Frames, which read and write only element 0 of Manip_P_OffSet_Auto.
    ''' </summary>
    Private Sub checkP_OffSet_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkP_OffSet_0.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub



    ''' <summary>
    ''' Setting the final time to 0 when either series has data makes Actualise_Frames replace it
    ''' with the largest last time found among the non-empty raw series; with no data the final time
    ''' is left as it was.
    ''' </summary>
    Private Sub cmdFinalTFromData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFinalTFromData.Click
		Dim Numero As Short
        For Numero = 0 To 1
            If nb_points_total(Numero) > 0 Then Permeability_USS.Manip_Temps_Final_SI = 0
        Next Numero
        Actualise_Frames()
    End Sub


    ''' <summary>
    ''' Rebuilds the processed pressure series. It needs a final time later than the initial time,
    ''' refreshes the raw slots from recorded channels when recording is on, and recomputes the
    ''' indices and means when the raw counts have changed. It then runs Calcul_Pressure.
    ''' </summary>
    Private Sub cmdPressure_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPressure.Click

        ' With On Error Resume Next, any failing step is skipped and the routine carries on to the
        ' next statement.
        On Error Resume Next
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Navigation.Modif = True
        Dim Numero As Integer
        Dim Data_Type As Integer
        Dim EP As Integer
        With Permeability_USS
            If .Manip_Temps_Final_SI <= .Manip_Temps_Init_SI Then
                MsgBox("error: time interval is not defined")
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
            ' Clears the analytical type of both raw slots.
            VAR_InfoProperties(17).Analytical_Type = ""
            VAR_InfoProperties(18).Analytical_Type = ""
            ' For each recorded channel, the type code stored in row 3, column 1 of its record
            ' slot chooses the target slot; only codes 15, 17 and 18 are copied, and any other
            ' channel is ignored.
            If DAQ.Record_Record Then
                For Numero = 1 To DAQ.Total_NumberChannels
                    If Channel(Numero).Record Then
                        EP = Channel(Numero).I_Data_Record
                        With VAR_DataPoints(EP)
                            Data_Type = .Values_SI(3, 1)
                            Select Case Data_Type
                                Case 15, 17, 18
                                    VAR_DataPoints(Data_Type).NbPoints = .NbPoints
                                    ' Keeps the source dimensions: the row count is GetLength(0),
                                    ' and Length divided by it gives the column count, for example
                                    ' a (3, 50) array has 4 rows and 204 elements, so 51 columns,
                                    ' upper bound 50.
                                    ReDim VAR_DataPoints(Data_Type).Values_SI(.Values_SI.GetLength(0) - 1, .Values_SI.Length / .Values_SI.GetLength(0) - 1)
                                    Array.Copy(.Values_SI, VAR_DataPoints(Data_Type).Values_SI, .Values_SI.Length)
                                    ' The copy keeps, in row 3, column 1, the index of the record
                                    ' slot it came from, in place of the type code.
                                    VAR_DataPoints(Data_Type).Values_SI(3, 1) = EP
                                    ' The final time becomes the last time of each copied series,
                                    ' so after the loop it holds that of the last one copied.
                                    Permeability_USS.Manip_Temps_Final_SI = .Values_SI(1, .NbPoints)
                            End Select
                        End With
                    End If
                Next Numero
                ' Zeroing the stored counts makes the check below see a change, so indices and
                ' means are always recomputed after fresh recorded data.
                nb_points_total(0) = 0
                nb_points_total(1) = 0
            End If
            For Numero = 0 To 1
                ' Both counts are refreshed together, and the recomputation runs at most a second
                ' time, with the same result, when the second series is checked.
                If nb_points_total(Numero) <> VAR_DataPoints(17 + Numero).NbPoints Then

                    nb_points_total(0) = VAR_DataPoints(17).NbPoints
                    nb_points_total(1) = VAR_DataPoints(18).NbPoints
                    ' The indices must be found before the means, since Calcul_P_Moy averages the
                    ' samples just before n_FirstTime.
                    Calcul_P_Moy_Time_Indices()
                    Calcul_P_Moy()
                End If
            Next Numero
            Calcul_Pressure()
        End With
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub


    ''' <summary>
    ''' The Validate button applies the current control values without rebuilding the series.
    ''' </summary>
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Chooses which raw series drives the automatic initial time; an empty series is refused with
    ''' a message, but the validation still runs.
    ''' </summary>
    Private Sub OptionP_Auto_DP_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionP_Auto_DP_1.CheckedChanged, _OptionP_Auto_DP_0.CheckedChanged
        Dim Numero As Short
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' Only the newly checked button acts, so the CheckedChanged raised by the button that
        ' becomes unchecked is ignored.
        If eventSender.Checked Then
            Numero = GEN_Fonctions.getIndex(eventSender)
            If VAR_DataPoints(17 + Numero).NbPoints < 1 Then
                If Not Navigation.Flag_ActualiseFrames Then
                    If GEN_Info.Categorie = "darcypress" Then
                        MsgBox("error : no data points, load data or select a chanel first.")
                    Else
                        MsgBox("error : no data points, load data first.")
                    End If
                End If
            Else
                Permeability_USS.Manip_Auto_DP_index = Numero
            End If
            Validate_Renamed()
        End If
    End Sub


    ''' <summary>
    ''' Text boxes validate when focus leaves them; they check only the refill flag, so, unlike the
    ''' combo handlers, they also act during initialization (the offset boxes excepted).
    ''' </summary>
    Private Sub Txt_Coeff_Atm_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Txt_Coeff_Atm.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()

    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry lets a typed value replace the old one.
    ''' </summary>
    Private Sub txtAuto_DP_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAuto_DP.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtAuto_DP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAuto_DP.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtAverage_nb_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtAverage_nb_2.Enter, _txtAverage_nb_0.Enter, _txtAverage_nb_4.Enter, _txtAverage_nb_3.Enter, _txtAverage_nb_1.Enter
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtAverage_nb_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtAverage_nb_2.Validating, _txtAverage_nb_0.Validating, _txtAverage_nb_4.Validating, _txtAverage_nb_3.Validating, _txtAverage_nb_1.Validating
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()

    End Sub
    Private Sub txtAverage_Tps_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtAverage_Tps_3.Enter, _txtAverage_Tps_2.Enter, _txtAverage_Tps_1.Enter, _txtAverage_Tps_4.Enter, _txtAverage_Tps_0.Enter
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtAverage_Tps_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtAverage_Tps_3.Validating, _txtAverage_Tps_2.Validating, _txtAverage_Tps_1.Validating, _txtAverage_Tps_4.Validating, _txtAverage_Tps_0.Validating
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()

    End Sub
    Private Sub txtFinalT_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFinalT.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtFinalT_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFinalT.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()

    End Sub


    Private Sub txtInitialT_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInitialT.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtInitialT_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtInitialT.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()

    End Sub


    Private Sub txtP_Moy_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtP_Moy_1.Validating, _txtP_Moy_0.Validating
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()

    End Sub
    Private Sub txtP_OffSet_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtP_OffSet_1.Enter, _txtP_OffSet_0.Enter
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtP_OffSet_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtP_OffSet_1.Validating, _txtP_OffSet_0.Validating
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()

    End Sub


    Private Sub txtTime_Shift_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTime_Shift.Enter
        SelectAllText(Me.ActiveControl)
    End Sub



    Private Sub txtTime_Shift_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTime_Shift.Validating

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()

    End Sub


    ''' <summary>
    ''' Copies each text box's format string, kept in its AccessibleDescription, back into the
    ''' record, so the format that Actualise_Frames applied survives the next refill.
    ''' </summary>
    Sub Actualise_Format()
        With Permeability_USS
            .Manip_Auto_DP_F = txtAuto_DP.AccessibleDescription
            .Manip_Temps_Init_F = txtInitialT.AccessibleDescription
            .Manip_Temps_Final_F = txtFinalT.AccessibleDescription
            .Manip_Time_Shift_F = txtTime_Shift.AccessibleDescription
            .Manip_Coeff_Atm_F = Txt_Coeff_Atm.AccessibleDescription
            Dim numero As Short
            For numero = 0 To 1
                .Manip_P_OffSet_F(numero) = txtP_OffSet(numero).AccessibleDescription
                .Manip_P_Moy_F(numero) = txtP_Moy(numero).AccessibleDescription
            Next numero
            ' Only the five time limits have stored formats; the five point counts are always
            ' shown with "0".
            For numero = 0 To 4
                .Manip_Average_F(numero) = txtAverage_Tps(numero).AccessibleDescription
            Next numero
        End With
    End Sub


    ''' <summary>
    ''' Writes the record back into the controls, converting SI values to the chosen units by
    ''' dividing by Factor_Unit. It also fills empty units with defaults, fixes the final time when
    ''' it is 0, and limits the mean point count. The refill flag is set for the whole run and
    ''' cleared at the end, which On Error Resume Next ensures is reached.
    ''' </summary>
    Sub Actualise_Frames()

        On Error Resume Next
        Navigation.Flag_ActualiseFrames = True
        Dim numero As Short
        Dim valeur As Double
        Dim Index As Short
        Dim Max_NbPoints As Integer
        Dim Label As String
        Dim Temps_Submax As Double
        Dim c As Object
        With Permeability_USS
            ' The warning shows only when both raw series are empty.
            If VAR_DataPoints(17).NbPoints + VAR_DataPoints(18).NbPoints = 0 Then
                lblWarning.Text = "No raw data."
                lblWarning.BackColor = System.Drawing.Color.Transparent
                lblWarning.BackColor = System.Drawing.Color.Red
                lblWarning.Visible = True
            Else
                lblWarning.Visible = False
            End If
            valeur = .Manip_Coeff_Atm_SI
            Txt_Coeff_Atm.Text = Format(valeur, .Manip_Coeff_Atm_F)
            Txt_Coeff_Atm.AccessibleDescription = .Manip_Coeff_Atm_F
            ' A final time of 0 means unset; it is replaced by the largest last time among the
            ' non-empty raw series, for example 3600 s when the last times are 3600 and 3540.
            Dim Final_A_Zero As Boolean = (.Manip_Temps_Final_SI = 0)
            For numero = 0 To 1
                nb_points_total(numero) = VAR_DataPoints(numero + 17).NbPoints
                If nb_points_total(numero) > 0 And Final_A_Zero Then
                    valeur = VAR_DataPoints(numero + 17).Values_SI(1, nb_points_total(numero))
                    If .Manip_Temps_Final_SI < valeur Then
                        .Manip_Temps_Final_SI = valeur
                    End If
                End If
            Next numero
            ' A True Boolean converts to -1, so negating it gives 1, Checked, and False gives 0,
            ' Unchecked; the same pattern sets the other check boxes below.
            checkAuto_Interval.CheckState = -CInt(.Manip_Auto_Interval)
            ' Enables every control on the form whose name contains "Auto", check boxes excepted,
            ' only when the automatic interval is on, so the check box itself always stays usable.
            For Each c In FrameTime.FindForm.Controls
                If InStr(c.Name, "Auto", CompareMethod.Text) > 0 Then
                    If Not TypeOf c Is System.Windows.Forms.CheckBox Then
                        c.Enabled = .Manip_Auto_Interval
                    End If
                End If
            Next c
            If .Manip_Auto_Interval Then
                txtInitialT.BackColor = Color_Read_Only
            Else
                txtInitialT.BackColor = System.Drawing.SystemColors.Window
            End If
            ' Falls back to the other series when the selected one has no points; both being empty
            ' still leaves the switched index.
            Index = .Manip_Auto_DP_index
            If VAR_DataPoints(17 + Index).NbPoints < 1 Then
                Index = 1 - Index
                Permeability_USS.Manip_Auto_DP_index = Index
            End If
            OptionP_Auto_DP(.Manip_Auto_DP_index).Checked = True
            If .Manip_Auto_DP_U = "" Then .Manip_Auto_DP_U = "mbar"
            cboUnit_Auto_DP.Text = .Manip_Auto_DP_U
            valeur = .Manip_Auto_DP_SI / Factor_Unit("pressure", .Manip_Auto_DP_U)
            txtAuto_DP.Text = Format(valeur, .Manip_Auto_DP_F)
            txtAuto_DP.AccessibleDescription = .Manip_Auto_DP_F
            ' With no data the Pressure button is enabled only while recording, since cmdPressure
            ' can then take data from the recorded channels.
            If nb_points_total(0) + nb_points_total(1) = 0 Then
                LabelWarning.Text = "No data recorded."
                cmdPressure.Enabled = DAQ.Record_Record
            Else
                LabelWarning.Text = "This action will erease existing data."
                cmdPressure.Enabled = True
                Calcul_P_Moy_Time_Indices()
                ' The upper limit is the smaller n_FirstTime, unless it is 0, which means that
                ' series has no indices; for example 40 and 25 give 25, and 40 and 0 give 40.
                If n_FirstTime(0) > n_FirstTime(1) Then
                    Max_NbPoints = n_FirstTime(1)
                    If n_FirstTime(1) = 0 Then Max_NbPoints = n_FirstTime(0)
                Else
                    Max_NbPoints = n_FirstTime(0)
                    If n_FirstTime(0) = 0 Then Max_NbPoints = n_FirstTime(1)
                End If
                lbl_NbPtsMoy.Text = "averaging over n points (max = " & Max_NbPoints & ")"
                ' At least one point is kept in the count, then the count is capped by the limit
                ' above.
                If .Manip_P_Moy_NbPts = 0 Then
                    .Manip_P_Moy_NbPts = 1
                End If
                If .Manip_P_Moy_NbPts > Max_NbPoints Then .Manip_P_Moy_NbPts = Max_NbPoints
                txt_NbPtsMoy.Text = Format(.Manip_P_Moy_NbPts, "0")
                Calcul_P_Moy()
            End If
            If .Manip_Time_Shift_U = "" Then .Manip_Time_Shift_U = "s"
            cboUnit_Time_Shift.Text = .Manip_Time_Shift_U
            valeur = .Manip_Time_Shift_SI / Factor_Unit("time", .Manip_Time_Shift_U)
            txtTime_Shift.Text = Format(valeur, .Manip_Time_Shift_F)
            txtTime_Shift.AccessibleDescription = .Manip_Time_Shift_F
            If .Manip_Temps_U = "" Then .Manip_Temps_U = "s"
            cboUnit_Time.Text = .Manip_Temps_U
            valeur = .Manip_Temps_Init_SI / Factor_Unit("time", .Manip_Temps_U)
            txtInitialT.Text = Format(valeur, .Manip_Temps_Init_F)
            txtInitialT.AccessibleDescription = .Manip_Temps_Init_F
            valeur = .Manip_Temps_Final_SI / Factor_Unit("time", .Manip_Temps_U)
            txtFinalT.Text = Format(valeur, .Manip_Temps_Final_F)
            txtFinalT.AccessibleDescription = .Manip_Temps_Final_F
            checkP_OffSet(0).CheckState = -CInt(.Manip_P_OffSet_Auto(0))

            For numero = 0 To 1
                If .Manip_P_OffSet_U(numero) = "" Then .Manip_P_OffSet_U(numero) = "bar"
                cboUnit_P_OffSet(numero).Text = .Manip_P_OffSet_U(numero)
                valeur = .Manip_P_OffSet_SI(numero) / Factor_Unit("pressure", .Manip_P_OffSet_U(numero))
                txtP_OffSet(numero).Text = Format(valeur, .Manip_P_OffSet_F(numero))
                txtP_OffSet(numero).AccessibleDescription = .Manip_P_OffSet_F(numero)
                If .Manip_P_Moy_U(numero) = "" Then .Manip_P_Moy_U(numero) = "bar"
                cboUnit_P_Moy(numero).Text = .Manip_P_Moy_U(numero)
                ' The mean is shown minus its offset, so with the automatic offset, where the
                ' offset equals the mean, it reads 0.
                valeur = (.Manip_P_Moy_SI(numero) - .Manip_P_OffSet_SI(numero)) / Factor_Unit("pressure", .Manip_P_Moy_U(numero))
                txtP_Moy(numero).Text = Format(valeur, .Manip_P_Moy_F(numero))
                txtP_Moy(numero).AccessibleDescription = .Manip_P_Moy_F(numero)
            Next numero
            Check_Atm_Correction.CheckState = -CInt(.Manip_Atm_Corr)
            checkAverage.CheckState = -CInt(.Manip_Average)
            If .Manip_Average_Tmax_U = "" Then .Manip_Average_Tmax_U = "s"
            cboUnit_Average_Tps.Text = .Manip_Average_Tmax_U
            ' A row of the averaging table is enabled only when its time limit exceeds every
            ' earlier limit, so limits that do not increase switch their rows off; for example 10,
            ' 60, 60, 300, 0 leaves rows 3 and 5 disabled.
            Temps_Submax = .Manip_Average_Tmax(0)
            For numero = 0 To 4
                txtAverage_nb(numero).Text = Format(.Manip_Average_Nb(numero), "0")
                valeur = .Manip_Average_Tmax(numero) / Factor_Unit("time", .Manip_Average_Tmax_U)
                txtAverage_Tps(numero).AccessibleDescription = .Manip_Average_F(numero)
                txtAverage_Tps(numero).Text = Format(valeur, .Manip_Average_F(numero))
                If numero < 4 Then
                    LabelAverage_Tps(numero + 1).Text = txtAverage_Tps(numero).Text
                    If .Manip_Average_Tmax(numero + 1) <= Temps_Submax Then
                        txtAverage_nb(numero + 1).Enabled = False
                    Else
                        txtAverage_nb(numero + 1).Enabled = True
                        Temps_Submax = .Manip_Average_Tmax(numero + 1)
                    End If
                End If
            Next numero
            ' Rewrites the labels after the loop above: each label before rows 2 to 5 shows the
            ' time limit of the closest enabled row above it, the lower bound of that row's band.
            Label = txtAverage_Tps(0).Text
            For numero = 0 To 3
                If txtAverage_nb(numero).Enabled Then Label = txtAverage_Tps(numero).Text
                LabelAverage_Tps(numero + 1).Text = Label
            Next numero
            ' The series choice matters only in automatic mode, and a typed initial time only
            ' outside it.
            _OptionP_Auto_DP_0.Enabled = checkAuto_Interval.Checked
            _OptionP_Auto_DP_1.Enabled = checkAuto_Interval.Checked
            txtInitialT.Enabled = Not checkAuto_Interval.Checked
        End With
        Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' Sets the initial time to the sample just before the first jump between consecutive pressures
    ''' larger than Manip_Auto_DP_SI in the selected series. For example, pressures 1.00, 1.01 and
    ''' 1.50 at times 0, 5 and 10 with a threshold of 0.1 give 5. With no such jump the initial time
    ''' is left unchanged.
    ''' </summary>
    Private Sub Automatic_Interval()
        On Error Resume Next
        If Not Permeability_USS.Manip_Auto_Interval Then Exit Sub
        Dim Index As Integer
        With VAR_DataPoints(17 + Permeability_USS.Manip_Auto_DP_index)
            If .NbPoints = 0 Then
                MsgBox("error : no data points, load data first")
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
            For Index = 2 To .NbPoints
                If (Math.Abs(.Values_SI(2, Index) - .Values_SI(2, Index - 1)) > Permeability_USS.Manip_Auto_DP_SI) Then
                    Permeability_USS.Manip_Temps_Init_SI = .Values_SI(1, Index - 1)
                    Exit For
                End If
            Next Index
        End With
    End Sub


    ''' <summary>
    ''' Averages, per raw series with more than one point, the Manip_P_Moy_NbPts samples just before
    ''' n_FirstTime; for example n_FirstTime 5 with a count of 3 averages samples 4, 3 and 2. An
    ''' empty or one-point series keeps its previous mean.
    ''' </summary>
    Private Sub Calcul_P_Moy()
        Dim Index As Integer
        If nb_points_total(0) + nb_points_total(1) = 0 Then Exit Sub
        Dim numero As Integer
        With Permeability_USS
            For numero = 0 To 1
                If VAR_DataPoints(numero + 17).NbPoints > 1 Then
                    ' The count is capped in the shared record, so a short pre-window in the first
                    ' series also shortens the average taken for the second.
                    If .Manip_P_Moy_NbPts > n_FirstTime(numero) - 1 Then .Manip_P_Moy_NbPts = n_FirstTime(numero) - 1
                    If .Manip_P_Moy_NbPts >= 1 Then
                        Index = 0
                        .Manip_P_Moy_SI(numero) = 0
                        Dim Indice2 As Integer
                        For Indice2 = n_FirstTime(numero) - 1 To n_FirstTime(numero) - .Manip_P_Moy_NbPts Step -1
                            .Manip_P_Moy_SI(numero) = .Manip_P_Moy_SI(numero) + VAR_DataPoints(numero + 17).Values_SI(2, Indice2)
                            Index = Index + 1
                        Next Indice2
                        If Index >= 1 Then .Manip_P_Moy_SI(numero) = .Manip_P_Moy_SI(numero) / Index
                    Else
                        ' A window starting at the first sample leaves nothing before it; the
                        ' count cap then drops to 0 and the mean becomes that first sample.
                        If n_FirstTime(numero) = 1 Then .Manip_P_Moy_SI(numero) = VAR_DataPoints(numero + 17).Values_SI(2, 1)
                    End If
                End If
            Next numero
        End With
    End Sub

    ''' <summary>
    ''' Finds, per raw series with more than one point, the window indices from the record's initial
    ''' and final times; series with one point or fewer keep their previous indices.
    ''' </summary>
    Private Sub Calcul_P_Moy_Time_Indices()
        If nb_points_total(0) + nb_points_total(1) = 0 Then Exit Sub
        Dim numero As Integer
        With Permeability_USS
            For numero = 0 To 1
                If VAR_DataPoints(numero + 17).NbPoints > 1 Then
                    n_FirstTime(numero) = 1
                    Dim indice As Integer
                    For indice = 2 To nb_points_total(numero)
                        ' At the first sample whose time reaches the initial time, the nearer of
                        ' that sample and the one before it is chosen, with a tie going to the
                        ' later one; for example times 0, 10 and 20 with an initial time of 12
                        ' give index 2.
                        If VAR_DataPoints(numero + 17).Values_SI(1, indice) >= .Manip_Temps_Init_SI Then
                            Dim t_proche As Double = Math.Abs(VAR_DataPoints(numero + 17).Values_SI(1, indice - 1) - .Manip_Temps_Init_SI)
                            If Math.Abs(VAR_DataPoints(numero + 17).Values_SI(1, indice) - .Manip_Temps_Init_SI) <= t_proche Then
                                n_FirstTime(numero) = indice
                            Else
                                n_FirstTime(numero) = indice - 1
                            End If
                            Exit For
                        End If
                    Next
                    ' If no sample reaches the final time, the loop leaves the last index, so the
                    ' window runs to the end of the series.
                    n_FinTime(numero) = 1
                    Dim indice2 As Integer
                    For indice2 = 2 To nb_points_total(numero)
                        If VAR_DataPoints(numero + 17).Values_SI(1, indice2) >= .Manip_Temps_Final_SI Then
                            n_FinTime(numero) = indice2
                            Exit For
                        End If
                        n_FinTime(numero) = indice2
                    Next indice2
                End If
            Next numero
        End With
    End Sub
    ''' <summary>
    ''' Builds processed slot 7 plus the series number for each raw series with more than one point.
    ''' Times are measured from the window's first sample plus the time shift, and pressures have
    ''' the offset removed, optionally with atmospheric correction and band averaging. Each result
    ''' is then sent to the edit points and fitted linearly. Afterwards it can form the difference
    ''' in slot 14, refresh the form and run PERM_Moteur on the home form.
    ''' </summary>
    Private Sub Calcul_Pressure()
        Dim Numero As Integer
        Dim Indice2 As Integer
        Dim nb_int As Integer
        Dim P_tmp2(1) As Double
        Dim Temps_tmp2(1) As Double
        Dim P_tmp1(1) As Double
        Dim Temps_tmp1(1) As Double
        Dim Temps_Traite_And_Average As Double
        Dim nb_pts_moy As Integer
        Dim iTmax As Integer
        Dim Temps_Max As Double
        Dim tps_Mini As Double
        On Error Resume Next
        Navigation.Modif = True
        With Permeability_USS

            If nb_points_total(0) + nb_points_total(1) = 0 Then
                MsgBox("error : no raw data.")
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
            ' The largest of the five band limits; past it every sample is written unaveraged.
            Temps_Max = 0
            For Numero = 0 To 4
                If .Manip_Average_Tmax(Numero) > Temps_Max Then Temps_Max = .Manip_Average_Tmax(Numero)
            Next Numero
            For Numero = 0 To 1
                If VAR_DataPoints(Numero + 17).NbPoints > 1 Then
                    ' Times in the processed series are measured from the window's first sample.
                    Temps_Traite_And_Average = VAR_DataPoints(Numero + 17).Values_SI(1, n_FirstTime(Numero))
                    Indice = Numero + 7 'pression traitee!
                    nb_int = 0
                    VAR_DataPoints(Indice).NbPoints = 1
                    ReDim VAR_DataPoints(Indice).Values_SI(3, 1)
                    nb_pts_moy = 0
                    Temps_tmp1(1) = 0
                    P_tmp1(1) = 0
                    iTmax = 0
                    ' Bands are [previous limit, limit) in relative time, starting from [0, first
                    ' limit) with iTmax 0.
                    tps_Mini = 0
                    For Indice2 = n_FirstTime(Numero) To n_FinTime(Numero)
                        ' Slot 15 is read at the same sample index as the raw series, and only
                        ' while it has that many points; otherwise the previous slot-15 values are
                        ' reused.
                        If VAR_DataPoints(15).NbPoints >= Indice2 Then
                            Temps_tmp2(0) = VAR_DataPoints(15).Values_SI(1, Indice2) - Temps_Traite_And_Average
                            P_tmp2(0) = VAR_DataPoints(15).Values_SI(2, Indice2)
                        End If
                        Temps_tmp2(1) = VAR_DataPoints(Numero + 17).Values_SI(1, Indice2) - Temps_Traite_And_Average
                        P_tmp2(1) = VAR_DataPoints(Numero + 17).Values_SI(2, Indice2)
                        ' Without averaging, past the largest limit or after the fifth band, each
                        ' sample is written as it is.
                        If Not .Manip_Average Or Temps_tmp2(1) > Temps_Max Or iTmax > 4 Then
                            Temps_tmp1(1) = Temps_tmp2(1)
                            Temps_tmp1(0) = Temps_tmp2(0)
                            P_tmp1(1) = P_tmp2(1)
                            P_tmp1(0) = P_tmp2(0)
                        Else
                            If Temps_tmp2(1) < .Manip_Average_Tmax(iTmax) And Temps_tmp2(1) >= tps_Mini Then
                                nb_pts_moy = nb_pts_moy + 1
                                Temps_tmp1(1) = Temps_tmp1(1) + Temps_tmp2(1)
                                P_tmp1(1) = P_tmp1(1) + P_tmp2(1)
                                Temps_tmp1(0) = Temps_tmp1(0) + Temps_tmp2(0)
                                P_tmp1(0) = P_tmp1(0) + P_tmp2(0)
                                ' While the group has fewer samples than the band's count, the
                                ' write below is skipped and the sums keep growing; a full group
                                ' is written as its mean. For example, with a count of 5, five
                                ' samples in [10, 60) give one point at their mean time and
                                ' pressure.
                                If nb_pts_moy < .Manip_Average_Nb(iTmax) Then GoTo suivant
                                Temps_tmp1(1) = Temps_tmp1(1) / nb_pts_moy
                                P_tmp1(1) = P_tmp1(1) / nb_pts_moy
                                Temps_tmp1(0) = Temps_tmp1(0) / nb_pts_moy
                                P_tmp1(0) = P_tmp1(0) / nb_pts_moy
                            Else
                                ' A sample outside the current band moves to the next band and is
                                ' written on its own, and its value replaces any sums of an
                                ' unfinished group; the next band starts at the limit just passed.
                                iTmax = iTmax + 1
                                Temps_tmp1(1) = Temps_tmp2(1)
                                P_tmp1(1) = P_tmp2(1)
                                Temps_tmp1(0) = Temps_tmp2(0)
                                P_tmp1(0) = P_tmp2(0)
                                If iTmax > 0 Then tps_Mini = .Manip_Average_Tmax(iTmax - 1)
                            End If
                        End If
                        nb_int = nb_int + 1
                        VAR_DataPoints(Indice).NbPoints = nb_int
                        ReDim Preserve VAR_DataPoints(Indice).Values_SI(3, nb_int)
                        ' Row 1 holds the shifted time, row 2 the pressure, and row 3 is set to 1
                        ' for every point.
                        VAR_DataPoints(Indice).Values_SI(1, nb_int) = Temps_tmp1(1) + .Manip_Time_Shift_SI
                        VAR_DataPoints(Indice).Values_SI(2, nb_int) = P_tmp1(1) - .Manip_P_OffSet_SI(Numero)
                        ' Atmospheric correction removes the coefficient times the change of slot
                        ' 15 pressure since the window's first sample; the check compares slot
                        ' 15's count with the output count, not with the sample index.
                        If .Manip_Atm_Corr And VAR_DataPoints(15).NbPoints >= nb_int Then VAR_DataPoints(Indice).Values_SI(2, nb_int) = VAR_DataPoints(Indice).Values_SI(2, nb_int) - (P_tmp1(0) - VAR_DataPoints(15).Values_SI(2, n_FirstTime(Numero))) * .Manip_Coeff_Atm_SI
                        VAR_DataPoints(Indice).Values_SI(3, nb_int) = 1
                        ' The sums are cleared after each written point so the next group starts
                        ' empty.
                        Temps_tmp1(1) = 0
                        P_tmp1(1) = 0
                        Temps_tmp1(0) = 0
                        P_tmp1(0) = 0
                        nb_pts_moy = 0
suivant:
                    Next Indice2
                    GEN_DataPoints_to_EditPoints()
                    Actualisation_EditPoints()
                    ' A slot without an analytical type gets "linear" before its fit is computed.
                    If VAR_InfoProperties(Indice).Analytical_Type = "" Then VAR_InfoProperties(Indice).Analytical_Type = "linear"
                    GEN_CalculFit_Linear()
                    VAR_DisplayGraph_XY(Indice).Datapoints_Renamed = True
                End If
            Next Numero
            If Check_Calcul_DP.CheckState = System.Windows.Forms.CheckState.Checked Then
                If VAR_DataPoints(17).NbPoints > 0 And VAR_DataPoints(18).NbPoints > 0 Then
                    ' DP pairs slots 7 and 8 by point index, not by time, and stops at the shorter
                    ' of the two series.
                    nb_int = VAR_DataPoints(7).NbPoints
                    If VAR_DataPoints(8).NbPoints < nb_int Then nb_int = VAR_DataPoints(8).NbPoints
                    VAR_DataPoints(14).NbPoints = nb_int
                    ReDim VAR_DataPoints(14).Values_SI(3, nb_int)
                    For Indice2 = 1 To nb_int
                        VAR_DataPoints(14).Values_SI(1, Indice2) = VAR_DataPoints(7).Values_SI(1, Indice2)
                        VAR_DataPoints(14).Values_SI(2, Indice2) = VAR_DataPoints(7).Values_SI(2, Indice2) - VAR_DataPoints(8).Values_SI(2, Indice2)
                        VAR_DataPoints(14).Values_SI(3, Indice2) = 1
                    Next Indice2
                    ' Indice is set to 14 around these calls and then restored, so the same
                    ' routines run for the difference slot and Indice is left as the last
                    ' processed slot.
                    Indice2 = Indice
                    Indice = 14
                    GEN_DataPoints_to_EditPoints()
                    Actualisation_EditPoints()
                    If VAR_InfoProperties(Indice).Analytical_Type = "" Then VAR_InfoProperties(Indice).Analytical_Type = "linear"
                    GEN_CalculFit_Linear()
                    Indice = Indice2
                End If
            End If
            ' The form is refilled from the record, and then the home form's PERM_Moteur is run on
            ' the new series.
            Actualise_Frames()
            frmPERM_Home.PERM_Moteur()
            Me.Activate()
        End With
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads every editable control into Permeability_USS, converting values to SI by multiplying
    ''' by Factor_Unit, and then refreshes the form. With Option Strict Off, text is converted
    ''' implicitly. A text that does not convert raises an error that On Error Resume Next skips, so
    ''' that field keeps its previous value.
    ''' </summary>
    Sub Validate_Renamed()
        Dim Max_NbPoints As Integer
        On Error Resume Next
        Navigation.Modif = True
        ' The point-count limit comes from the n_FirstTime values computed before this call, by
        ' the same rule as in Actualise_Frames.
        If n_FirstTime(0) > n_FirstTime(1) Then
            Max_NbPoints = n_FirstTime(1)
            If n_FirstTime(1) = 0 Then Max_NbPoints = n_FirstTime(0)
        Else
            Max_NbPoints = n_FirstTime(0)
            If n_FirstTime(0) = 0 Then Max_NbPoints = n_FirstTime(1)
        End If
        With Permeability_USS
            .Manip_Coeff_Atm_SI = Txt_Coeff_Atm.Text
            ' A CheckState converts to True unless Unchecked.
            .Manip_Auto_Interval = checkAuto_Interval.CheckState
            .Manip_Auto_DP_U = cboUnit_Auto_DP.Text
            .Manip_Auto_DP_SI = txtAuto_DP.Text * Factor_Unit("pressure", .Manip_Auto_DP_U)
            .Manip_Temps_U = cboUnit_Time.Text
            ' In automatic mode the initial time comes from the data, so the typed initial time is
            ' not read; the threshold and its unit must be read first, as they are above.
            If .Manip_Auto_Interval Then
                Automatic_Interval()
            Else
                .Manip_Temps_Init_SI = txtInitialT.Text * Factor_Unit("time", .Manip_Temps_U)
            End If
            .Manip_Temps_Final_SI = txtFinalT.Text * Factor_Unit("time", .Manip_Temps_U)
            .Manip_Time_Shift_U = cboUnit_Time_Shift.Text
            .Manip_Time_Shift_SI = txtTime_Shift.Text * Factor_Unit("time", .Manip_Time_Shift_U)
            .Manip_P_OffSet_Auto(0) = checkP_OffSet(0).CheckState
            .Manip_P_Moy_NbPts = txt_NbPtsMoy.Text
            If .Manip_P_Moy_NbPts > Max_NbPoints Then .Manip_P_Moy_NbPts = Max_NbPoints
            ' The means are taken again over the window and the point count just read.
            Calcul_P_Moy_Time_Indices() : Calcul_P_Moy()

            Dim numero As Integer
            For numero = 0 To 1
                .Manip_P_OffSet_U(numero) = cboUnit_P_OffSet(numero).Text
                ' A manual offset is read from its box; the means must already be recomputed at
                ' this point, so the automatic offset uses the current window.
                If Not .Manip_P_OffSet_Auto(numero) Then
                    .Manip_P_OffSet_SI(numero) = txtP_OffSet(numero).Text * Factor_Unit("pressure", .Manip_P_OffSet_U(numero))
                Else
                    ' An automatic offset takes the pre-window mean.
                    .Manip_P_OffSet_SI(numero) = .Manip_P_Moy_SI(numero)
                End If
                .Manip_P_Moy_U(numero) = cboUnit_P_Moy(numero).Text
            Next numero
            .Manip_Atm_Corr = Check_Atm_Correction.CheckState
            .Manip_Average = checkAverage.CheckState
            .Manip_Average_Tmax_U = cboUnit_Average_Tps.Text
            ' Five averaging bands, each with a sample count and an upper time limit in the shared
            ' time unit.
            For numero = 0 To 4
                .Manip_Average_Nb(numero) = txtAverage_nb(numero).Text
                .Manip_Average_Tmax(numero) = txtAverage_Tps(numero).Text * Factor_Unit("time", .Manip_Average_Tmax_U)
            Next numero
            ' The formats are saved before the refill, so Actualise_Frames displays each value
            ' with its current format.
            Actualise_Format()
            Actualise_Frames()
        End With
    End Sub
End Class
