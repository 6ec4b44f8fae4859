' Runs the centrifuge capillary-pressure window. The user picks one of four calculation types,
' edits and fits the input Sat(Pc) points, starts a calculation and copies the result into the
' shared data-point slots. The calculate button sets PcCentri.AskedCalculation and calls
' TPF_Moteur. The public PcCentri_Moteur computes only while that flag is set, and dispatches
' either to the averaging-from-local routine or to a chain that runs HB, then Forbes, then the
' spline optimisers, each reading the arrays the previous one left in PcCentri. All routines share
' state through globals such as PcCentri, VAR_InfoProperties, VAR_DataPoints and the index Indice,
' so the order of Indice assignments matters. Because of Option Compare Text, every string
' comparison and Select Case here ignores case.
Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' Most of the data this form works on lives in module-level globals. The form itself keeps only
''' the radio-button array, frmIndex and the averaged integral.
''' </summary>
Friend Class frmCentri_Pc_Home
	Inherits System.Windows.Forms.Form
    '
	Public optionCalcul() As System.Windows.Forms.RadioButton ' declaration d'un tableau
	''' <summary>
	''' Set to 29 by Actualise_Frames. It selects the graph whose Y unit factor and shift convert
	''' both integrals for display.
	''' </summary>
	Public frmIndex As Integer
	''' <summary>
	''' Kept in SI units and converted only when written to txtIntCalcul_S_average, so
	''' Actualise_Frames can show it again in the current units.
	''' </summary>
	Public Pc_Integral_S_Average As Double
	'********************************************************************************************
    Sub Actualise_Format()
		With CapPressure
			.Int_F = txtIntCalcul_S_Local.AccessibleDescription
		End With
	End Sub

	Private Sub cmdIntCalcul_S_average_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIntCalcul_S_average.Click
		Calcul_Pc_Integrale_S_average()
	End Sub

	Private Sub cmdIntCalcul_S_local_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIntCalcul_S_local.Click
		Calcul_Pc_Integrale_S_local()
	End Sub

	''' <summary>
	''' Key state is published through Navigation so that other code can react to the keys held
	''' while this form has focus.
	''' </summary>
	Private Sub frmCentri_Pc_Home_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyData carries the modifier keys in its high word: Shift is &H10000, Control &H20000
		' and Alt &H40000. Integer division by &H10000 brings them down to 1, 2 and 4. For
		' example, Ctrl+Shift gives 3.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		'
		Navigation.Flag_KeyCode = KeyCode
		' And 7 keeps only the three modifier bits and drops anything above them.
		Navigation.Flag_KeyShift = Shift And 7
	End Sub

	''' <summary>
	''' The key-up handler clears both flags whichever key was released. After it runs, Navigation
	''' reports no key held even if another key is still down.
	''' </summary>
	Private Sub frmCentri_Pc_Home_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		'
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub

	Private Sub frmCentri_Pc_Home_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' KeyPreview makes the form receive key events before the focused child control, so
		' KeyDown and KeyUp fire wherever focus is inside the window.
		Me.KeyPreview = True
		Dim TmpArray() As Object = GEN_Fonctions.InitArray(Me, "_optionCalcul_", Nothing)
		' ReDim to Length - 1 gives a zero-based array with exactly as many slots as InitArray
		' returned, and Array.Copy then fills it in that order.
		ReDim optionCalcul(TmpArray.Length - 1) 'creation de la matrice
		Array.Copy(TmpArray, optionCalcul, optionCalcul.Length)
		'
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PcCentriLeft", 110)))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PcCentriTop", 0)))
		' The width is fixed whatever was saved; only the position is restored. The height is set
		' later by Actualise_Frames.
		Me.Width = 176
		' Brings back a window that would start off the main area. For example, with Main_Height
		' 600 and a saved Top of 500, 500 + 166 = 666 > 600, so Top becomes 20. The left edge uses
		' a 66-pixel margin the same way.
		If Me.Top + 166 > GEN_Info.Main_Height Then
			Me.Top = 20
		End If
		If Me.Left + 66 > GEN_Info.Main_Width Then
			Me.Left = 66
		End If
		'
		Call GEN_Fonctions.UpdateFrameFont(Me)
		Me.BackColor = Color_Home
		' Recolours top-level radio buttons and check boxes, plus those one level down inside a
		' GroupBox. Controls nested deeper keep their designer colour.
		For Each C As Control In Me.Controls
			If TypeOf C Is RadioButton Or TypeOf C Is CheckBox Then
				C.BackColor = Color_Home
			End If
			If TypeOf C Is GroupBox Then
				C.BackColor = Color_Home
				' innerCtl is declared as Object, so the BackColor assignment below is late-bound
				' under Option Strict Off.
				For Each innerCtl As Object In C.Controls
					If TypeOf innerCtl Is RadioButton Or TypeOf innerCtl Is CheckBox Then
						innerCtl.BackColor = Color_Home
					End If
				Next innerCtl
			End If
		Next
		'
		Me.cmdCalculPc_Sat.BackColor = Color_Calculate
		Me.cmdAccept.BackColor = Color_Accept
		Me.cmdParameters.BackColor = Color_Parameter
		Me.cmdStop.BackColor = Color_Stop
		'
        Call GEN_Combos.Combo_Analytical_PcCentri_Type(Me.cboFit_sat_Pc)
		Me.txtWarningCenter.Text = vbNullString
		Me.txtWarningCenter.BackColor = Color_Read_Only
		'
		Navigation.Feuille_Visible(FORM_PERM_CENTRI_PC_HOME) = True
	End Sub

	Private Sub frmCentri_Pc_Home_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only a window in the normal state is saved, because the Left and Top of a minimised or
        ' maximised window are not the placement to restore next time.
        If Me.WindowState <> FormWindowState.Minimized And Me.WindowState <> FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PcCentriLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PcCentriTop", CStr(Me.Top))
        End If
        Navigation.Feuille_Visible(FORM_PERM_CENTRI_PC_HOME) = False
        '
        If Navigation.Feuille_Visible(FORM_PERM_CENTRI_PC_ADVANCED) = True Then frmCentri_Pc_Advanced.Close()
    End Sub

    Private Sub cboFit_Sat_Pc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFit_sat_Pc.SelectedIndexChanged
        ' Both flags are set while the form is filling its own controls. Returning here stops that
        ' programmatic change of the combo from being written back as if the user had chosen it.
        If Navigation.Flag_ActualiseFrames = True Then Return
        If Navigation.Flag_Initialization = True Then Return
        ' Indice is a global and stays 28 after this handler. Code that runs later sees the
        ' Sat(Pc) slot selected.
        Indice = 28
        VAR_InfoProperties(Indice).Analytical_Type = cboFit_sat_Pc.Text
    End Sub
    Private Sub checkConvergence_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkConvergence.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Return
        If Navigation.Flag_Initialization = True Then Return
        Indice = 5
        ' A checked CheckState is 1, so its negation, -1, converts to True; unchecked gives 0, so
        ' False. Actualise_Frames applies the reverse conversion to set the box from the stored
        ' value.
        VAR_DisplayGraph_XY(Indice).Visible = -checkConvergence.CheckState
        '
        PcCentri_affiche_Graph_XY()
    End Sub
    Private Sub checkPc_Sat_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPc_Sat.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Return
        If Navigation.Flag_Initialization = True Then Return
        Indice = 29
        VAR_DisplayGraph_XY(Indice).Visible = -checkPc_Sat.CheckState
        '
        PcCentri_affiche_Graph_XY()
    End Sub
    Private Sub checkSat_Pc_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkSat_Pc.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Return
        If Navigation.Flag_Initialization = True Then Return
        Indice = 28
        VAR_DisplayGraph_XY(Indice).Visible = -checkSat_Pc.CheckState
        '
        PcCentri_affiche_Graph_XY()
    End Sub
    Private Sub checkSat_Speed_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkSat_Speed.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Return
        If Navigation.Flag_Initialization = True Then Return
        Indice = 30
        VAR_DisplayGraph_XY(Indice).Visible = -checkSat_Speed.CheckState
        '
        PcCentri_affiche_Graph_XY()
    End Sub
    ''' <summary>
    ''' PcCentri_Accept copies the calculated curve into data slot 1 and reruns the engine.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
        Call PcCentri_Accept()
	End Sub
    Private Sub cmdCalculPc_Sat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculPc_Sat.Click
        ' The calculate button validates the settings, makes sure slot 28 has a fit type, and runs
        ' the engine with AskedCalculation raised so that PcCentri_Moteur actually computes.
        If Navigation.Flag_ActualiseFrames = True Then Return
        '
        Dim OldIndice As Integer = Indice

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Navigation.Modif = True
        TPF_Simul.Modif = True
        ' PcCentri_Moteur computes only while this is True. It clears the flag itself, and it is
        ' cleared again below after TPF_Moteur.
        PcCentri.AskedCalculation = True
        ' Clears any stop request left over from an earlier run. Otherwise the optimisation loops,
        ' which poll Stop_Renamed, would quit at their first check.
        PcCentri.Stop_Renamed = False
        '************************************
        Indice = 28
        txtWarningCenter.Text = vbNullString
        Dim Msg As String = ""
        ' With Option Compare Text, "Splines" matches the "splines" stored by the radio button.
        ' These checks only flash a warning through ShowWarning; the calculation still goes ahead.
        If PcCentri.Calcul_Type = "Splines" Then
            If PcCentri.Splines_LogScale = False Then
                Msg = "Log scale in parameters should be checked"
                Call ShowWarning(Msg)
            Else
                ' The log-scale settings are expected to follow the displacement: reverse log
                ' scale for imbibition, plain log scale for drainage.
                If TPF_flow.DisplacementType = "imbibition" Then
                    If PcCentri.Splines_LogScale = True And PcCentri.Splines_LogScale_Reverse = False Then
                        Msg = "Reverse log scale in parameters should be checked for an imbibition"
                        Call ShowWarning(Msg)
                    End If
                End If
                If TPF_flow.DisplacementType = "drainage" Then
                    If PcCentri.Splines_LogScale = True And PcCentri.Splines_LogScale_Reverse = True Then
                        Msg = "Reverse log scale in parameters should be unchecked for a drainage"
                        Call ShowWarning(Msg)
                    End If
                End If
            End If
        End If
        '
		If VAR_InfoProperties(Indice).Analytical_Type = vbNullString Then
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			PcCentri.AskedCalculation = False
            MsgBox("error: the fit of the curve Sat(Pc) has not been made")
            '
			Navigation.Flag_Initialization = True
            frmTPF_DataPoints.Show()
			Navigation.Flag_Initialization = False
            frmTPF_DataPoints.Actualise_Frames()
            frmTPF_DataPoints.Activate()
			Exit Sub
		End If
        '
		If VAR_InfoProperties(Indice).Analytical_Type = "linear" Then
			If PcCentri.Calcul_Type <> "Pc(<S>) from Pc(S)" Then
                MsgBox("warning: it is recommended to use splines fit instead of linear for Sat(Pc)")
			End If
		End If
        ' A pending speed correction is switched off and its engine KrCentri_Cor_Moteur is run
        ' once before the Pc calculation starts.
        If KrCentri.Speed_Correction = True Then
            KrCentri.Speed_Correction = False
            KrCentri_Cor_Moteur()
        End If
        '
        Indice = 29
        ' Forces the slot-29 graph visible so the curve produced by TPF_Moteur is displayed.
        VAR_DisplayGraph_XY(Indice).Visible = True
        '
        Navigation.Feuille_Focus = FORM_PERM_CENTRI_PC_HOME
        Call TPF_Moteur()
        '
        PcCentri.AskedCalculation = False
        Indice = OldIndice
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Lowering AskedCalculation before Lance_EditPoints means the engine run it triggers does not
    ''' recompute Pc.
    ''' </summary>
    Private Sub cmdEdit_Sat_Pc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit_Sat_Pc.Click
        If Navigation.Flag_ActualiseFrames = True Then Return
        '
        Navigation.Flag_ModifGraph_TeeChart = False
        ' Sets the Sat(Pc) slot as the one Lance_EditPoints edits.
        Indice = 28
        '
        PcCentri.AskedCalculation = False
        '
        Call Lance_EditPoints()
    End Sub
    ''' <summary>
    ''' Validates the fit of the Sat(Pc) slot without starting a Pc calculation, for the same reason
    ''' as the edit button.
    ''' </summary>
    Private Sub cmdFit_Sat_Pc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit_Sat_Pc.Click
        If Navigation.Flag_ActualiseFrames = True Then Return
        '
        Navigation.Flag_ModifGraph_TeeChart = False
        Indice = 28
		'
        PcCentri.AskedCalculation = False
		'
        Call GEN_Gestion_Fit.GEN_Validate_Fit()
    End Sub
    Private Sub cmdLoad_SatPc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoad_SatPc.Click
		' Flag_Initialization is raised only around Show, so the data window's load-time events
		' are ignored. Indice is then set before Actualise_Frames, the call that fills that
		' window.
		Navigation.Flag_Initialization = True
        frmTPF_DataPoints.Show()
		Navigation.Flag_Initialization = False
		Indice = 28
        frmTPF_DataPoints.Actualise_Frames()
        frmTPF_DataPoints.Activate()
    End Sub
    Private Sub cmdLoad_SatSpeed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoad_SatSpeed.Click
		Navigation.Flag_Initialization = True
        frmTPF_DataPoints.Show()
		Navigation.Flag_Initialization = False
		' Same as the Sat(Pc) load button, but for slot 30, the one checkSat_Speed controls.
		Indice = 30
        frmTPF_DataPoints.Actualise_Frames()
        frmTPF_DataPoints.Activate()
    End Sub
    Private Sub cmdParameters_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdParameters.Click
        ' Showing the window validates its first box (Mono), which must not store the blank boxes
        ' before Actualise_Frames (which clears this flag) has filled them.
        Navigation.Flag_ActualiseFrames = True
        frmCentri_Pc_Advanced.Visible = True
		Navigation.Flag_Initialization = True
        frmCentri_Pc_Advanced.Show()
		Navigation.Flag_Initialization = False
        frmCentri_Pc_Advanced.Actualise_Frames()
        frmCentri_Pc_Advanced.Activate()
    End Sub
    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        ' Only raises the flag. The optimisation loops see it because they call DoEvents, which
        ' lets this click be handled while they run, and they test the flag right after.
        PcCentri.Stop_Renamed = True
    End Sub
    '
    Private Sub optionCalcul_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optionCalcul_0.CheckedChanged, _optionCalcul_3.CheckedChanged, _optionCalcul_2.CheckedChanged, _optionCalcul_1.CheckedChanged
        ' CheckedChanged fires for the radio being cleared as well as the one being set. Only the
        ' newly checked button acts.
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If CBool(eventSender.Checked) Then
            Dim Index As Short = getIndex(eventSender)
            With PcCentri
                ' Clearing FirstPassage makes PcCentri_Accept refuse until
                ' PcCentri_Calcul_Pc_sat_local sets it again by recomputing with the new type.
                .FirstPassage = False
                Select Case Index
                    Case 0
                        ' Both "Pc(<S>) from Pc(S)" and HB write their results into
                        ' HB_Average_Value. Switching between them sets the count to 0 so the
                        ' curve of the other mode is not shown as if it belonged to this one. For
                        ' example, going from "HB" to index 0 resets it; Forbes and splines leave
                        ' it alone.
                        If .Calcul_Type <> "Pc(<S>) from Pc(S)" Then
                            .HB_Average_Nb = 0
                        End If
                        .Calcul_Type = "Pc(<S>) from Pc(S)"
                    Case 1
                        If .Calcul_Type = "Pc(<S>) from Pc(S)" Then
                            .HB_Average_Nb = 0
                        End If
                        .Calcul_Type = "HB"
                    Case 2
                        .Calcul_Type = "Forbes"
                    Case 3
                        .Calcul_Type = "splines"
                End Select
            End With
            '
            Call Actualise_Frames()
            If Navigation.Feuille_Visible(FORM_PERM_CENTRI_PC_ADVANCED) = True Then frmCentri_Pc_Advanced.Actualise_Frames()
            '
            Call TPF_Lance_Graph_XY()
        End If
	End Sub

    ''' <summary>
    ''' Refreshes every control from the global settings. The flag raised here makes each change
    ''' handler return at once, so nothing is written back while the controls are filled.
    ''' </summary>
    Public Sub Actualise_Frames()
        Navigation.Flag_ActualiseFrames = True
        frameData.Visible = True
        If frameData.Visible = False Then
            frameData.Visible = False
            FrameMethod.Top = 0
            FrameGraphs.Top = FrameMethod.Height + 4
            frmMessageCenter.Top = FrameGraphs.Top + FrameGraphs.Height + 4
            Frame_Integral.Top = frmMessageCenter.Top + frmMessageCenter.Height + 4
            Me.Height = Frame_Integral.Top + Frame_Integral.Height + 44
        Else
            frameData.Visible = True
            ' Frames are stacked 4 pixels apart and the form is sized to the last frame plus 44.
            ' For example, with frameData at Top 0 and Height 100 and FrameMethod 60 high,
            ' FrameMethod goes to 104 and FrameGraphs to 168.
            FrameMethod.Top = frameData.Top + frameData.Height + 4
            FrameGraphs.Top = FrameMethod.Top + FrameMethod.Height + 4
            frmMessageCenter.Top = FrameGraphs.Top + FrameGraphs.Height + 4
            Frame_Integral.Top = frmMessageCenter.Top + frmMessageCenter.Height + 4
            Me.Height = Frame_Integral.Top + Frame_Integral.Height + 44
        End If
        With PcCentri
            ' An empty calculation type defaults to "HB" and is stored back into PcCentri.
            If .Calcul_Type = vbNullString Then .Calcul_Type = "HB"
            Select Case .Calcul_Type
                ' Setting Checked fires optionCalcul_CheckedChanged, which returns because
                ' Flag_ActualiseFrames is set.
                Case "Pc(<S>) from Pc(S)" : optionCalcul(0).Checked = True
                Case "HB" : optionCalcul(1).Checked = True
                Case "Forbes" : optionCalcul(2).Checked = True
                Case "splines" : optionCalcul(3).Checked = True
            End Select
        End With
        Select Case VAR_InfoProperties(28).Analytical_Type
            ' An empty fit type, or "log(1-X/X)", is replaced by "linear" and written back to
            ' VAR_InfoProperties(28). Opening or refreshing the window therefore changes the
            ' stored fit type.
            Case vbNullString, "log(1-X/X)" : VAR_InfoProperties(28).Analytical_Type = "linear"
        End Select
        cboFit_sat_Pc.Text = VAR_InfoProperties(28).Analytical_Type
        '
        checkSat_Pc.CheckState = -VAR_DisplayGraph_XY(28).Visible
        checkPc_Sat.CheckState = -VAR_DisplayGraph_XY(29).Visible
        checkSat_Speed.CheckState = -VAR_DisplayGraph_XY(30).Visible
        checkConvergence.CheckState = -VAR_DisplayGraph_XY(5).Visible
        '
        frmIndex = 29
        With VAR_InfoGraph_XY(frmIndex)
            ' Integrals are kept in SI and shown in graph 29's Y units by dividing by UnitYFactor
            ' and then subtracting UnitYshift. For example, 2000 with factor 1000 and shift 0 is
            ' shown as 2 in the format Int_F.
            txtIntCalcul_S_Local.Text = Format(CapPressure.Int_SI / .UnitYFactor - .UnitYshift, CapPressure.Int_F)
            ' The format travels with the box so that Actualise_Format can read it back.
            txtIntCalcul_S_Local.AccessibleDescription = CapPressure.Int_F
            txtIntCalcul_S_average.Text = Format(Pc_Integral_S_Average / .UnitYFactor - .UnitYshift, CapPressure.Int_F)
            txtIntCalcul_S_average.AccessibleDescription = CapPressure.Int_F
        End With
        ' Lowered only after every control is set, so none of the changes above reached the global
        ' settings.
        Navigation.Flag_ActualiseFrames = False
	End Sub

    ''' <summary>
    ''' Opens point editing on the slot named by the global Indice, and reports an error when that
    ''' slot has no points.
    ''' </summary>
    Private Sub Lance_EditPoints()
		Dim Msg As String = ""
		' With Indice 0, nothing is edited and the closing lines run with Msg still empty.
		If Indice = 0 Then

		Else
			TPF_Simul.Modif = True
			If VAR_DataPoints(Indice).NbPoints = 0 Then
				Msg = " error : no point to edit, load data points first"
			Else
				' Turns on the edit-points display for this slot, requests a fit, and marks the
				' edit window visible and focused before TPF_Moteur runs. Then it leaves before
				' the message box.
				VAR_DisplayGraph_EditPoints(Indice).Visible = True
				Navigation.Fit_Asked = True
				Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = True
				Navigation.Feuille_Focus = FORM_GEN_EDITPOINTS
				TPF_Fonctions.TPF_Moteur()
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				Exit Sub
			End If
		End If
        '
		Navigation.Feuille_Focus = FORM_GEN_EDITPOINTS
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        MsgBox(Msg)
	End Sub

    ''' <summary>
    ''' Copies the corrected local curve of the current method into data slot 1 as linear-fit data,
    ''' then recomputes the end points and reruns the engine.
    ''' </summary>
    Private Sub PcCentri_Accept()
        Dim i As Integer
        Dim Pc_adim As Double
        Dim Sat_adim As Double

        '******************************************************
        ' simple transfer PcCentri to datapoints
        '******************************************************
        '
        Indice = 1
        '
        If PcCentri.Calcul_NbPoints = 0 Then
            MsgBox("error in Pc calculation: no calculated point")
            Exit Sub
        End If
        ' FirstPassage is set by PcCentri_Calcul_Pc_sat_local and cleared when the type changes.
        ' Accepting is allowed only after a calculation with the current type.
        If PcCentri.FirstPassage = False Then
            MsgBox("you must calculate the curves Pc (local sat)")
            Exit Sub
        End If
        '
        Dim Localdatapoints As GEN_Definitions.Datapoints
        ' Localdatapoints is a freshly declared structure, so this puts VAR_DataPoints_Added(1)
        ' back to its default contents.
        VAR_DataPoints_Added(1) = Localdatapoints
        ' The bounds are inclusive, so the array has rows 0 to 3 and columns 0 to n. Columns 1 to
        ' n are used: row 1 takes the saturation, row 2 the pressure and row 3 a weight of 1.
        VAR_DataPoints(1).Values_SI = New Double(3, PcCentri.Calcul_NbPoints) {}
        VAR_DataPoints(1).NbPoints = PcCentri.Calcul_NbPoints
        VAR_InfoProperties(1).Analytical_Type = "linear"
        '
        Select Case PcCentri.Calcul_Type
            ' HB and Forbes copy their corrected local curves point for point.
            Case "HB"
                With VAR_DataPoints(1)
                    For i = 1 To .NbPoints
                        .Values_SI(1, i) = PcCentri.HB_Local_Cor_Value(1, i)
                        .Values_SI(2, i) = PcCentri.HB_Local_Cor_Value(2, i)
                        .Values_SI(3, i) = 1
                    Next i
                End With
            Case "Forbes"
                With VAR_DataPoints(1)
                    For i = 1 To .NbPoints
                        .Values_SI(1, i) = PcCentri.Forbes_Local_Cor_Value(1, i)
                        .Values_SI(2, i) = PcCentri.Forbes_Local_Cor_Value(2, i)
                        .Values_SI(3, i) = 1
                    Next i
                End With
            ' Splines resample the fitted spline of slot 31 at Calcul_NbPoints evenly spaced
            ' pressures over its X range. Points whose evaluation fails are dropped, so NbPoints
            ' can end below Calcul_NbPoints.
            Case "splines"
                '****************************************************************
                '* for splines, it calculates a new set of points
                '****************************************************************
                Indice = 31
                Dim PcMin As Double = VAR_InfoProperties(Indice).LowerX_Values_SI
                Dim PcMax As Double = VAR_InfoProperties(Indice).LargerX_Values_SI
                Dim DPcAdim As Double = PcMax - PcMin
                '
                VAR_DataPoints(1).NbPoints = 0
                For i = 1 To PcCentri.Calcul_NbPoints
                    ' Evenly spaced from PcMin to PcMax. For example, PcMin 0, PcMax 1000 and 5
                    ' points give 0, 250, 500, 750 and 1000.
                    Pc_adim = PcMin + (i - 1) / (PcCentri.Calcul_NbPoints - 1) * DPcAdim
                    ' The pressure goes through GEN_Calcul_XAdim before Calcul_Analytical, the
                    ' same pairing PcCentri_Fonction_Cout uses.
                    Sat_adim = GEN_Calcul_XAdim(Pc_adim)
                    Dim Ktmp As Double
                    Dim Succes As Boolean
                    Calcul_Analytical(Sat_adim, Ktmp, Succes)
                    ' Keeps the window responsive during the resampling loop.
                    System.Windows.Forms.Application.DoEvents()
                    If Succes = True Then
                        With VAR_DataPoints(1)
                            .NbPoints = .NbPoints + 1
                            ' ReDim Preserve may only grow the last dimension, which is why the
                            ' point count is the second index.
                            ReDim Preserve .Values_SI(3, .NbPoints)
                            .Values_SI(1, .NbPoints) = Ktmp
                            .Values_SI(2, .NbPoints) = Pc_adim
                            .Values_SI(3, .NbPoints) = 1
                        End With
                    End If
                Next i
            ' Any other type, including "Pc(<S>) from Pc(S)", stops here after the message.
            Case Else
                MsgBox("nothing to be done.")
                Exit Sub
        End Select
        '
        CapPressure.Nul = False
        '
        Indice = 1
        ' Moves slot 1 from data points to edit points and refreshes them, so the engine below
        ' works on the new curve.
        Call GEN_DataPoints_to_EditPoints()
        Actualisation_EditPoints()
        '
        Navigation.Fit_Asked = True
        VAR_DisplayGraph_XY(Indice).Visible = True
        ' The end-point mode is set to "from Pc" only when none has been chosen yet; an existing
        ' choice is kept.
        If TwoPhaseFlow.SatMinMax_Type = vbNullString Then TwoPhaseFlow.SatMinMax_Type = "from Pc"
        '
        Call TPF_Calcul_EndPoints()
        Call TPF_Moteur()
    End Sub

    ''' <summary>
    ''' Flags the project as modified and redraws the XY graphs. The display check boxes use it.
    ''' </summary>
    Private Sub PcCentri_affiche_Graph_XY()
        '
        Navigation.Modif = True
        TPF_Lance_Graph_XY()
    End Sub

    ''' <summary>
    ''' Builds the Forbes local curve from the HB local curve, rescales it to the chosen end points,
    ''' then integrates it into the average curve. PcCentri_Calcul_HB must have filled
    ''' HB_Local_Value on the same pressure grid first.
    ''' </summary>
    Private Sub PcCentri_Calcul_Forbes()
        ' ANNEE: 2003

        Dim alpha As Double
        Dim i As Integer
        Dim j As Integer
        Dim nbpoints As Integer
        Dim Sw As Double
        Dim Pc_adim As Double
        Dim Pc_adim_j As Double
        Dim PcMin As Double
        Dim PcMax As Double
        Dim DPcAdim As Double
        Dim PcAdimSeuil As Double
        Dim f As Double
        Dim ss As Double
        Dim Dsat As Double
        Dim Facteur_H_Moy As Double
        Dim Sum_Sat As Double
        Dim sum As Double
        Dim DSw As Double
        Dim DSw_Sum As Double
        Dim TmpVal1 As Double
        Dim SatFinal_Adim_Cor_Constrains As Double
        Dim Succes As Boolean
        '
        On Error Resume Next
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        '
        With PcCentri
            ' b must not exceed 1 for the square root. For example, b = 0.75 gives √0.25 = 0.5,
            ' alpha = 0.5 / 2 = 0.25 and f = 8.
            If (1 - .b) < 0 Then GoTo erreur
            alpha = (1 - Math.Sqrt(1 - .b)) / (1 + 2 * Math.Sqrt(1 - .b))
            f = 2 / alpha
            ' The radial option reads its pressure range from slot 63, which
            ' PcCentri_Calcul_Pc_sat_local builds; otherwise slot 28 is used.
            If .Option_Radial Then
                Indice = 63
            Else
                Indice = 28
            End If
            nbpoints = .Calcul_NbPoints
            ' With no points requested, the routine leaves before anything is allocated, so the
            ' Forbes arrays keep their previous contents.
            If nbpoints = 0 Then Exit Sub
            .Forbes_Local_Nb = nbpoints
            ReDim .Forbes_Local_Value(3, nbpoints)
            '
            PcMin = VAR_InfoProperties(Indice).LowerX_Values_SI
            PcMax = VAR_InfoProperties(Indice).LargerX_Values_SI
            '
            Select Case TPF_flow.DisplacementType
                Case "drainage"
                    .P_seuil = PcMin
                    PcAdimSeuil = 0
                    DPcAdim = PcMax - PcMin
                Case "imbibition"
                    .P_seuil = PcMax
                    PcAdimSeuil = 1
                    DPcAdim = PcMin - PcMax
            End Select
            If .Option_Radial Then
                Indice = 63
            Else
                Indice = 28
            End If
            ' The threshold saturation is the curve at dimensionless 0 for drainage or 1 for
            ' imbibition. It is clamped into 0 to 1 below.
            Call Calcul_Analytical(PcAdimSeuil, .S_Seuil, Succes)
            If Succes = False Then
                MsgBox("unable to calculate the saturation threshold")
                Exit Sub
            End If
            '
            If .S_Seuil > 1 Then .S_Seuil = 1
            If .S_Seuil < 0 Then .S_Seuil = 0
            i = 1
            .Forbes_Local_Value(1, i) = .S_Seuil
            .Forbes_Local_Value(2, i) = .P_seuil
            .Forbes_Local_Value(3, i) = 1
            For i = 2 To nbpoints
                '
                Pc_adim = .P_seuil + (i - 1) * DPcAdim / (nbpoints - 1)
                .Forbes_Local_Value(2, i) = Pc_adim
                .Forbes_Local_Value(3, i) = 1

                ' The dimensionless position matching that pressure. It runs 0 to 1 for drainage
                ' and 1 to 0 for imbibition. For example, with 11 points, i = 3 gives 0.2 in
                ' drainage and 0.8 in imbibition.
                Sw = Math.Abs(PcAdimSeuil - (i - 1) / (nbpoints - 1))
                Call Calcul_Analytical(Sw, ss, Succes)
                If Succes = False Then
                    Exit Sub
                End If
                Call Calcul_Analytical_Deriv(1, Sw, Dsat, Succes)
                ' The derivative is taken against the dimensionless variable, so dividing by the
                ' pressure range turns it into a slope per pressure unit. For example, 0.5 over a
                ' range of 1000 gives 0.0005.
                Dsat = Dsat / Math.Abs(DPcAdim)
                If Succes = False Then
                    Exit Sub
                End If
                ' The local saturation corrected by the pressure-times-slope term, weighted by
                ' 1/(1+alpha).
                Facteur_H_Moy = ss + Pc_adim * Dsat / (1 + alpha)
                '
                Select Case TPF_flow.DisplacementType
                    Case "drainage"
                        ' Trapezoidal sum over HB nodes 1 to i, each weighted by (Pc_j/Pc)^f, with
                        ' half weights on the two end nodes. The HB local curve must already be on
                        ' the same grid.
                        Sum_Sat = 0
                        j = 1
                        Pc_adim_j = .HB_Local_Value(2, j)
                        Sum_Sat = Sum_Sat + 0.5 * Math.Pow(Pc_adim_j / Pc_adim, f) * .HB_Local_Value(1, j)
                        For j = 2 To (i - 1)
                            Pc_adim_j = .HB_Local_Value(2, j)
                            Sum_Sat += Math.Pow((Pc_adim_j / Pc_adim), f) * .HB_Local_Value(1, j)
                        Next j
                        j = i
                        Pc_adim_j = .HB_Local_Value(2, j)
                        Sum_Sat = Sum_Sat + 0.5 * Math.Pow((Pc_adim_j / Pc_adim), f) * .HB_Local_Value(1, j)
                        ' The sum times the step over Pc gives the integral, scaled by (1+f). The
                        ' threshold term S_Seuil·(P_seuil/Pc)^(1+f) is added next.
                        Sum_Sat = (1 + f) * Sum_Sat * DPcAdim / ((nbpoints - 1) * Pc_adim)
                        Sum_Sat = Sum_Sat + .S_Seuil * Math.Pow(.P_seuil / Pc_adim, 1 + f)
                        ' Blends the two estimates: b/2 of the integral and 1-b/2 of the corrected
                        ' local value. For example, b = 0.5 gives weights 0.25 and 0.75.
                        .Forbes_Local_Value(1, i) = (.b * 0.5) * Sum_Sat + (1 - .b * 0.5) * Facteur_H_Moy
                        If .Forbes_Constrains = False Then
                            ' Without constraints, the blended value stands and the jump goes
                            ' straight to the next node.
                            GoTo suite
                        Else
                            ' The bound uses √(1-b·P_seuil/Pc). When its argument is negative, the
                            ' node keeps its unconstrained value.
                            TmpVal1 = 1 - (.b * .P_seuil / Pc_adim)
                            If TmpVal1 < 0 Then GoTo suite
                            TmpVal1 = Math.Sqrt(TmpVal1)
                            SatFinal_Adim_Cor_Constrains = ss - (.S_Seuil - ss) * (1 - TmpVal1) / (TmpVal1 - Math.Sqrt(1 - .b))
                            ' In drainage the value is capped by the bound and by the previous
                            ' node, so the curve never rises from one node to the next.
                            If .Forbes_Local_Value(1, i) > SatFinal_Adim_Cor_Constrains Then .Forbes_Local_Value(1, i) = SatFinal_Adim_Cor_Constrains
                            If .Forbes_Local_Value(1, i) > .Forbes_Local_Value(1, i - 1) Then .Forbes_Local_Value(1, i) = .Forbes_Local_Value(1, i - 1)
                        End If
                    Case "imbibition"
                        .Forbes_Local_Value(1, i) = Facteur_H_Moy
                        If .Forbes_Constrains = False Then
                            GoTo suite
                        Else
                            TmpVal1 = 1 - (.b * .P_seuil / Pc_adim)
                            If TmpVal1 < 0 Then GoTo suite
                            TmpVal1 = Math.Sqrt(TmpVal1)
                            SatFinal_Adim_Cor_Constrains = ss - (.S_Seuil - ss) * (1 - TmpVal1) / (TmpVal1 - Math.Sqrt(1 - .b))
                            ' In imbibition the same bound and the previous node act as floors, so
                            ' the curve never falls from one node to the next.
                            If .Forbes_Local_Value(1, i) < SatFinal_Adim_Cor_Constrains Then .Forbes_Local_Value(1, i) = SatFinal_Adim_Cor_Constrains
                            If .Forbes_Local_Value(1, i) < .Forbes_Local_Value(1, i - 1) Then .Forbes_Local_Value(1, i) = .Forbes_Local_Value(1, i - 1)
                        End If
                End Select
suite:
            Next i
            ' The raw end points are the threshold and the last node. Each Auto flag then picks
            ' either that computed value or the value the user gave, and the *_SI fields mirror
            ' the choice.
            .SatInit = .S_Seuil
            .PcInit = .P_seuil
            .SatFinal = .Forbes_Local_Value(1, nbpoints)
            .PcFinal = .Forbes_Local_Value(2, nbpoints)
            '
            If .FirstPoint_Sat_Auto = True Then .SatInit_Cor = .SatInit Else .SatInit_Cor = .FirstPoint_Sat_Given
            .FirstPoint_Sat_SI = .SatInit_Cor
            If .FirstPoint_Pc_Auto = True Then .PcInit_Cor = .PcInit Else .PcInit_Cor = .FirstPoint_Pc_Given
            .FirstPoint_Pc_SI = .PcInit_Cor
            If .LastPoint_Sat_Auto = True Then .SatFinal_Cor = .SatFinal Else .SatFinal_Cor = .LastPoint_Sat_Given
            .LastPoint_Sat_SI = .SatFinal_Cor
            If .LastPoint_Pc_Auto = True Then .PcFinal_Cor = .PcFinal Else .PcFinal_Cor = .LastPoint_Pc_Given
            .LastPoint_Pc_SI = .PcFinal_Cor

            ' From here the threshold means the corrected first point. The averaging loop below
            ' uses it.
            .P_seuil = .FirstPoint_Pc_SI
            .S_Seuil = .FirstPoint_Sat_SI
            ' With H = 1 and Ampli = 0, PcCentri_Facteur_H returns 1 for both correction methods:
            ' "power" gives 1 + x - x, and "parabolic" adds 0. The corrected curve is then a pure
            ' linear rescale.
            .H = 1
            .Ampli = 0
            Call PcCentri_CalculForbes_Local_Corrected()
            ' Corrections on Pc (local Sat)
            .Forbes_Average_Nb = nbpoints
            ReDim .Forbes_Average_Value(3, nbpoints)
            i = 1
            .Forbes_Average_Value(1, i) = .SatInit_Cor
            .Forbes_Average_Value(2, i) = .PcInit_Cor
            .Forbes_Average_Value(3, i) = 1
            ' Average curve at each corrected pressure. It is a threshold term
            ' 2·E·S_Seuil·(1-√(1-b·P_seuil/Pc))/b plus E times a trapezoidal sum of
            ' S_j/√(1-b·Pc_j/Pc), times the step over Pc.
            For i = 2 To nbpoints
                Pc_adim = .Forbes_Local_Cor_Value(2, i)
                TmpVal1 = 1 - (.b * .P_seuil / Pc_adim)
                If TmpVal1 < 0 Then GoTo erreur
                ' For example, b = 0.5, P_seuil = 100 and Pc = 200 give √0.75 ≈ 0.866, so the term
                ' is about 0.536·E·S_Seuil.
                DSw = 2 * .E * .S_Seuil * (1 - Math.Sqrt(TmpVal1)) / .b
                j = 1
                Pc_adim_j = .Forbes_Local_Cor_Value(2, j)
                TmpVal1 = 1 - (.b * Pc_adim_j / Pc_adim)
                If TmpVal1 < 0 Then GoTo erreur
                sum = 0.5 * .Forbes_Local_Cor_Value(1, j) / Math.Sqrt(TmpVal1)
                If i > 2 Then
                    For j = 2 To (i - 1)
                        Pc_adim_j = .Forbes_Local_Cor_Value(2, j)
                        TmpVal1 = 1 - (.b * Pc_adim_j / Pc_adim)
                        If TmpVal1 < 0 Then GoTo erreur
                        sum += ((.Forbes_Local_Cor_Value(1, j)) / Math.Sqrt(TmpVal1))
                    Next j
                End If
                ' At j = i the two pressures are equal, so the factor is 1/√(1-b).
                j = i
                Pc_adim_j = .Forbes_Local_Cor_Value(2, j)
                TmpVal1 = 1 - (.b * Pc_adim_j / Pc_adim)
                sum += 0.5 * .Forbes_Local_Cor_Value(1, j) / Math.Sqrt(TmpVal1)

                If Math.Abs(Pc_adim) < 1.0E-30 Then GoTo erreur
                ' The step is the uncorrected range divided by the number of intervals, as in the
                ' local calculation.
                DSw_Sum = .E * sum * DPcAdim / ((nbpoints - 1) * Pc_adim)

                .Forbes_Average_Value(1, i) = DSw + DSw_Sum
                .Forbes_Average_Value(2, i) = Pc_adim
                .Forbes_Average_Value(3, i) = 1

            Next i
            ' The radial mapping divides the saturation by (1-A0) and removes
            ' SatInit_Cor·A0/(1-A0); pressures are multiplied by b_radial. For example, A0 = 0.2,
            ' SatInit_Cor = 0.3 and 0.5 give 0.625 - 0.075 = 0.55. The same formula would leave
            ' point 1 at 0.3, which is the value set directly.
            If TPF_Defaut.PcCentri.Option_Radial = True Then
                i = 1
                .Forbes_Average_Value(1, i) = .SatInit_Cor
                .Forbes_Average_Value(2, i) = .PcInit_Cor * TPF_Defaut.PcCentri.b_radial

                For i = 2 To nbpoints
                    .Forbes_Average_Value(1, i) = .Forbes_Average_Value(1, i) / (1 - TPF_Defaut.PcCentri.A0_radial) - (.SatInit_Cor * TPF_Defaut.PcCentri.A0_radial / (1 - TPF_Defaut.PcCentri.A0_radial))
                    .Forbes_Average_Value(2, i) = .Forbes_Average_Value(2, i) * TPF_Defaut.PcCentri.b_radial
                Next i
            End If
        End With
        ' Normal completion leaves here, so the error message shows only when a check jumps to
        ' erreur.
        Exit Sub
        '
erreur:
        MsgBox("error during calculation")
    End Sub
    ''' <summary>
    ''' Computes the HB local curve from the analytical Sat(Pc) fit and rescales it to the chosen
    ''' end points. It then integrates the corrected local curve into HB_Average_Value. Forbes and
    ''' the splines reuse its local arrays.
    ''' </summary>
    Private Sub PcCentri_Calcul_HB()
        ' ANNEE: 2003

        Dim Dsw As Double
        Dim i As Integer
        Dim j As Integer
        Dim Sw As Double
        Dim Pc_adim As Double
        Dim Succes As Boolean
        Dim Dsw_moy As Double
        Dim Sw_seuil As Double
        Dim PcMin As Double
        Dim PcMax As Double
        Dim DPcAdim As Double
        Dim S_SeuilAdim As Double
        Dim nbpoints As Integer
        Dim Pc_seuil As Double
        Dim DSw_Seuil_inf As Double
        Dim DSw_Seuil_moy_Adim_Cor As Double
        '
        '
        On Error Resume Next
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        '
        With PcCentri
            If .Option_Radial Then
                Indice = 63
            Else
                Indice = 28
            End If
            ' A missing point count defaults to 50 and is stored, so later routines see the same
            ' count.
            If .Calcul_NbPoints = 0 Then .Calcul_NbPoints = 50
            nbpoints = .Calcul_NbPoints
            .HB_Local_Nb = nbpoints
            ReDim .HB_Local_Value(3, nbpoints)

            PcMin = VAR_InfoProperties(Indice).LowerX_Values_SI
            PcMax = VAR_InfoProperties(Indice).LargerX_Values_SI

            ' Same grid as the Forbes routine: drainage from PcMin upward, imbibition from PcMax
            ' downward.
            Select Case TPF_flow.DisplacementType
                Case "drainage"
                    .P_seuil = PcMin
                    S_SeuilAdim = 0
                    DPcAdim = PcMax - PcMin
                Case "imbibition"
                    .P_seuil = PcMax
                    S_SeuilAdim = 1
                    DPcAdim = PcMin - PcMax
            End Select
            If .Option_Radial Then
                Indice = 63
            Else
                Indice = 28
            End If
            Call Calcul_Analytical(S_SeuilAdim, .S_Seuil, Succes)
            If Succes = False Then
                MsgBox("unable to calculate the saturation threshold")
                Exit Sub
            End If
            '
            If .S_Seuil > 1 Then .S_Seuil = 1
            If .S_Seuil < 0 Then .S_Seuil = 0
            i = 1
            .HB_Local_Value(1, i) = .S_Seuil
            .HB_Local_Value(2, i) = .P_seuil
            .HB_Local_Value(3, i) = 1
            For i = 2 To nbpoints
                Pc_adim = .P_seuil + (i - 1) * DPcAdim / (nbpoints - 1)
                .HB_Local_Value(2, i) = Pc_adim
                .HB_Local_Value(3, i) = 1
                Sw = Math.Abs(S_SeuilAdim - (i - 1) / (nbpoints - 1))
                ' Pc_seuil receives the curve value at position Sw here, not a pressure.
                Call Calcul_Analytical(Sw, Pc_seuil, Succes)
                If Succes = False Then
                    Exit Sub
                End If
                Call Calcul_Analytical_Deriv(1, Sw, Dsw, Succes)
                If Succes = False Then
                    Exit Sub
                End If
                Dsw /= Math.Abs(DPcAdim)
                ' Local saturation: curve value plus pressure times slope per pressure unit.
                .HB_Local_Value(1, i) = Pc_seuil + Pc_adim * Dsw
            Next i
            .SatInit = .S_Seuil
            .PcInit = .P_seuil
            .SatFinal = .HB_Local_Value(1, nbpoints)
            .PcFinal = .HB_Local_Value(2, nbpoints)
            '
            If .FirstPoint_Sat_Auto = True Then .SatInit_Cor = .SatInit Else .SatInit_Cor = .FirstPoint_Sat_Given
            .FirstPoint_Sat_SI = .SatInit_Cor
            If .FirstPoint_Pc_Auto = True Then .PcInit_Cor = .PcInit Else .PcInit_Cor = .FirstPoint_Pc_Given
            .FirstPoint_Pc_SI = .PcInit_Cor

            If .LastPoint_Sat_Auto = True Then .SatFinal_Cor = .SatFinal Else .SatFinal_Cor = .LastPoint_Sat_Given
            .LastPoint_Sat_SI = .SatFinal_Cor
            If .LastPoint_Pc_Auto = True Then .PcFinal_Cor = .PcFinal Else .PcFinal_Cor = .LastPoint_Pc_Given
            .LastPoint_Pc_SI = .PcFinal_Cor

            .P_seuil = .FirstPoint_Pc_SI
            .S_Seuil = .FirstPoint_Sat_SI
            '
            Dim DSatInit As Double = .SatInit - .SatFinal
            Dim DSatInit_Cor As Double = .SatInit_Cor - .SatFinal_Cor
            Dim DPcInit As Double = .PcFinal - .PcInit
            Dim DPcInit_Cor As Double = .PcFinal_Cor - .PcInit_Cor
            If Math.Abs(DSatInit) < 0.0000000001 Then
                GoTo erreur
            ElseIf Math.Abs(DSatInit_Cor) < 0.0000000001 Then
                GoTo erreur
            ElseIf Math.Abs(DPcInit) < 0.0000000001 Then
                GoTo erreur
            ElseIf Math.Abs(DPcInit_Cor) < 0.0000000001 Then
                GoTo erreur
            Else
                .HB_Local_Cor_Nb = nbpoints
                ReDim .HB_Local_Cor_Value(3, nbpoints)
                Dim Sw_Seuil_moy As Double
                For i = 1 To nbpoints
                    ' Linear map from the raw saturation range onto the corrected one, and
                    ' likewise for pressure. For example, with raw 0.8 to 0.2 and corrected 0.9 to
                    ' 0.1, a raw 0.5 sits at 0.5 of the range and stays 0.5, while a raw 0.8
                    ' becomes 0.9.
                    Sw_Seuil_moy = (.HB_Local_Value(1, i) - .SatFinal) / DSatInit
                    .HB_Local_Cor_Value(1, i) = Sw_Seuil_moy * DSatInit_Cor + .SatFinal_Cor
                    Pc_adim = (.HB_Local_Value(2, i) - .PcInit) / DPcInit
                    .HB_Local_Cor_Value(2, i) = Pc_adim * DPcInit_Cor + .PcInit_Cor
                    .HB_Local_Cor_Value(3, i) = 1.0
                Next i
                '
                .HB_Average_Nb = nbpoints
                ReDim .HB_Average_Value(3, nbpoints)
                i = 1
                .HB_Average_Value(1, i) = .SatInit_Cor
                .HB_Average_Value(2, i) = .PcInit_Cor
                .HB_Average_Value(3, i) = 1
                Dim TmpCst1 As Double
                Dim TmpVal1 As Double
                For i = 2 To nbpoints
                    ' Sw_seuil holds the corrected pressure at node i, taken from row 2.
                    Sw_seuil = .HB_Local_Cor_Value(2, i)
                    ' corrections on geometry: top or bottom cyl
                    Select Case TPF_flow.CentriType
                        Case "top"
                            If Math.Abs(.Sample_Rplaque - .Sample_Rmin) < 1.0E-30 Then GoTo erreur
                            TmpCst1 = Sw_seuil * (.Sample_Rplaque * .Sample_Rplaque - .Sample_Rmax * .Sample_Rmax) / (.Sample_Rplaque * .Sample_Rplaque - .Sample_Rmin * .Sample_Rmin)
                        Case "bottom"
                            If Math.Abs(.Sample_Rmax - .Sample_Rplaque) < 1.0E-30 Then GoTo erreur
                            TmpCst1 = Sw_seuil * (.Sample_Rmin * .Sample_Rmin - .Sample_Rplaque * .Sample_Rplaque) / (.Sample_Rmax * .Sample_Rmax - .Sample_Rplaque * .Sample_Rplaque)
                    End Select
                    ' Same threshold term and trapezoidal sum as the Forbes average, on the HB
                    ' corrected local curve.
                    TmpVal1 = 1 - .b * .P_seuil / Sw_seuil
                    If TmpVal1 < 0 Then GoTo erreur
                    DSw_Seuil_inf = 2 * .E * .S_Seuil * (1 - Math.Sqrt(TmpVal1)) / .b
                    j = 1
                    Pc_adim = .HB_Local_Cor_Value(2, j)
                    TmpVal1 = 1 - .b * Pc_adim / Sw_seuil
                    If TmpVal1 < 0 Then GoTo erreur
                    DSw_Seuil_moy_Adim_Cor = 0.5 * .HB_Local_Cor_Value(1, j) / Math.Sqrt(TmpVal1)
                    If i > 2 Then
                        For j = 2 To (i - 1)
                            Pc_adim = .HB_Local_Cor_Value(2, j)
                            TmpVal1 = 1 - .b * Pc_adim / Sw_seuil
                            If TmpVal1 < 0 Then GoTo erreur
                            DSw_Seuil_moy_Adim_Cor += (.HB_Local_Cor_Value(1, j) / Math.Sqrt(TmpVal1))
                        Next j
                    End If
                    j = i
                    Pc_adim = .HB_Local_Cor_Value(2, j)
                    TmpVal1 = 1 - .b * Pc_adim / Sw_seuil
                    DSw_Seuil_moy_Adim_Cor += 0.5 * .HB_Local_Cor_Value(1, j) / Math.Sqrt(TmpVal1)

                    If Math.Abs(Sw_seuil) < 1.0E-30 Then GoTo erreur
                    Dsw_moy = .E * DSw_Seuil_moy_Adim_Cor * DPcAdim / ((nbpoints - 1) * Sw_seuil)
                    .HB_Average_Value(1, i) = DSw_Seuil_inf + Dsw_moy
                    .HB_Average_Value(2, i) = Sw_seuil
                    .HB_Average_Value(3, i) = 1
                Next i
                ' The same radial mapping as in the Forbes routine, with point 1 set directly to
                ' the corrected first point.
                If TPF_Defaut.PcCentri.Option_Radial = True Then
                    i = 1
                    .HB_Average_Value(1, i) = .SatInit_Cor
                    .HB_Average_Value(2, i) = .PcInit_Cor * TPF_Defaut.PcCentri.b_radial
                    For i = 2 To nbpoints
                        .HB_Average_Value(1, i) = .HB_Average_Value(1, i) / (1 - TPF_Defaut.PcCentri.A0_radial) - (.SatInit_Cor * TPF_Defaut.PcCentri.A0_radial / (1 - TPF_Defaut.PcCentri.A0_radial))
                        .HB_Average_Value(2, i) = .HB_Average_Value(2, i) * TPF_Defaut.PcCentri.b_radial
                    Next i
                End If
            End If
        End With
        Exit Sub
erreur:
        MsgBox("error during calculation")
    End Sub
    ''' <summary>
    ''' Used for "Pc(&lt;S&gt;) from Pc(S)". It samples the curve stored in slot 1 and integrates it
    ''' directly into HB_Average_Value, with no local correction step.
    ''' </summary>
    Private Sub PcCentri_Calcul_Pc_moy_From_Local()

        ' ANNEE: 2003

        Dim i As Integer
        Dim j As Integer
        Dim Pc_adim As Double
        Dim Pc_min_adim As Double
        Dim Pc_max_adim As Double
        Dim Pc_adim_Add_drainage(,) As Double
        Dim Pc_adim_Add_imbibition(,) As Double
        Dim DPc_adim As Double
        Dim DPcAdim As Double
        Dim PcMin As Double
        Dim PcMax As Double
        Dim Dsw_Seuil_inf_Adim As Double
        Dim Dsw_Seuil_moy_Adim_Cor As Double
        Dim PcAdimSeuil As Double
        Dim TmpVal1 As Double
        Dim Sat_First As Double
        Dim Succes As Boolean
        '
        On Error Resume Next
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        '
        With PcCentri
            ' The range comes from slot 1, the data that PcCentri_Accept writes or the user loads.
            Indice = 1
            If .Calcul_NbPoints = 0 Then .Calcul_NbPoints = 100
            PcMin = VAR_InfoProperties(Indice).LowerX_Values_SI
            PcMax = VAR_InfoProperties(Indice).LargerX_Values_SI
            '
            Select Case TPF_flow.DisplacementType
                Case "drainage"
                    .S_Seuil = PcMax
                    PcAdimSeuil = 1
                    DPcAdim = PcMin - PcMax
                Case "imbibition"
                    .S_Seuil = PcMin
                    PcAdimSeuil = 0
                    DPcAdim = PcMax - PcMin
            End Select
            Call Calcul_Analytical(PcAdimSeuil, .P_seuil, Succes)
            If Succes = False Then
                MsgBox("unable to calculate the pressure threshold")
                Exit Sub
            End If
            '
            'calculation at well balanced points
            ReDim Pc_adim_Add_drainage(2, .Calcul_NbPoints)
            For i = 1 To .Calcul_NbPoints
                ' Row 2 holds the evenly spaced abscissa and row 1 the curve value at its
                ' GEN_Calcul_XAdim position. Values within 1e-10 of zero are snapped to 0 first.
                Pc_adim_Add_drainage(2, i) = .S_Seuil + (i - 1) / (.Calcul_NbPoints - 1) * DPcAdim
                Pc_adim = GEN_Calcul_XAdim(Pc_adim_Add_drainage(2, i))
                If Math.Abs(Pc_adim) < 0.0000000001 Then Pc_adim = 0
                Call Calcul_Analytical(Pc_adim, Pc_adim_Add_drainage(1, i), Succes)
                If Succes = False Then Exit Sub
            Next i
            Call Div_Reclass_TwoDim(Pc_adim_Add_drainage, 2, .Calcul_NbPoints)
            If TPF_flow.DisplacementType = "imbibition" Then
                ' The copy has rows 0 to 2 and as many columns as the original. For example, 100
                ' points give a Length of 303 and 303/3 - 1 = 100. The loop then writes the
                ' columns back in reverse order, so column 100 becomes column 1; column 0 is
                ' untouched.
                ReDim Pc_adim_Add_imbibition(Pc_adim_Add_drainage.GetLength(0) - 1, Pc_adim_Add_drainage.Length / Pc_adim_Add_drainage.GetLength(0) - 1)
                Array.Copy(Pc_adim_Add_drainage, Pc_adim_Add_imbibition, Pc_adim_Add_drainage.Length)
                j = 0
                For i = .Calcul_NbPoints To 1 Step -1
                    j += 1
                    Pc_adim_Add_drainage(1, j) = Pc_adim_Add_imbibition(1, i)
                    Pc_adim_Add_drainage(2, j) = Pc_adim_Add_imbibition(2, i)
                Next i
            End If
            '
            .HB_Average_Nb = .Calcul_NbPoints
            ReDim .HB_Average_Value(3, .Calcul_NbPoints)
            i = 1
            .HB_Average_Value(1, i) = .S_Seuil
            .HB_Average_Value(2, i) = .P_seuil
            .HB_Average_Value(3, i) = 1
            ' Here row 1 plays the pressure role and row 2 the saturation. Unlike the HB routine,
            ' each trapezoid uses the real spacing between neighbouring nodes rather than a fixed
            ' step.
            For i = 2 To .Calcul_NbPoints
                Pc_adim = Pc_adim_Add_drainage(1, i)
                TmpVal1 = 1 - .b * .P_seuil / Pc_adim
                If TmpVal1 < 0 Then GoTo erreur
                Dsw_Seuil_inf_Adim = 2 * .E * .S_Seuil * (1 - Math.Sqrt(TmpVal1)) / .b
                Dsw_Seuil_moy_Adim_Cor = 0
                For j = 1 To i - 1
                    DPc_adim = Pc_adim_Add_drainage(1, j + 1) - Pc_adim_Add_drainage(1, j)
                    Pc_min_adim = Pc_adim_Add_drainage(1, j)
                    TmpVal1 = 1 - .b * Pc_min_adim / Pc_adim
                    If TmpVal1 < 0 Then GoTo erreur
                    Dsw_Seuil_moy_Adim_Cor += 0.5 * Pc_adim_Add_drainage(2, j) / Math.Sqrt(TmpVal1) * DPc_adim
                    Pc_max_adim = Pc_adim_Add_drainage(1, j + 1)
                    TmpVal1 = 1 - .b * Pc_max_adim / Pc_adim
                    If TmpVal1 < 0 Then GoTo erreur
                    Dsw_Seuil_moy_Adim_Cor += 0.5 * Pc_adim_Add_drainage(2, j + 1) / Math.Sqrt(TmpVal1) * DPc_adim
                Next j
                If Math.Abs(Pc_adim) < 1.0E-30 Then GoTo erreur
                ' No division by the number of intervals is needed, because each segment was
                ' already multiplied by its own width.
                Dsw_Seuil_moy_Adim_Cor = .E * Dsw_Seuil_moy_Adim_Cor / Pc_adim
                '
                .HB_Average_Value(1, i) = Dsw_Seuil_inf_Adim + Dsw_Seuil_moy_Adim_Cor
                .HB_Average_Value(2, i) = Pc_adim
                .HB_Average_Value(3, i) = 1
            Next i
            If TPF_Defaut.PcCentri.Option_Radial = True Then
                ' Sat_First is the first computed saturation. Mapping point 1 with its own value
                ' returns it unchanged.
                For i = 1 To .Calcul_NbPoints
                    If i = 1 Then
                        Sat_First = .HB_Average_Value(1, i)
                    End If
                    ' For example, with A0 = 0.25 and Sat_First 0.4, a value of 0.6 becomes 0.8 -
                    ' 0.1333 = 0.6667.
                    .HB_Average_Value(1, i) = .HB_Average_Value(1, i) / (1 - TPF_Defaut.PcCentri.A0_radial) - (Sat_First * TPF_Defaut.PcCentri.A0_radial / (1 - TPF_Defaut.PcCentri.A0_radial))
                    .HB_Average_Value(2, i) = .HB_Average_Value(2, i) * TPF_Defaut.PcCentri.b_radial
                Next i
            End If
        End With
        Exit Sub
erreur:
        MsgBox("error during calculation")
    End Sub
    ''' <summary>
    ''' Entry for every type except "Pc(&lt;S&gt;) from Pc(S)". It checks the parameters, rebuilds
    ''' slot 63 as a blended curve, then runs the HB, Forbes and spline chain the current type
    ''' needs.
    ''' </summary>
    Private Sub PcCentri_Calcul_Pc_sat_local()

        Dim j As Integer
        Dim nbpoints As Integer
        Dim Sw_Seuil As Double
        Dim Sw_Seuil_Sup As Double
        Dim DSw As Double
        Dim sw As Double
        Dim Sw_Adim As Double
        Dim Pc_adim As Double
        Dim Pc_adim2 As Double
        Dim Err As String = ""
        '
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        '
        Err = ""
        ' Parameter problems come back as text in Err. Any text aborts before anything is changed.
        TPF_Fonctions.PcCentri_Calcul_Parameters(Err)
        If Err <> vbNullString Then
            MsgBox(Err)
            Exit Sub
        End If
        '
        If TPF_Defaut.TPF_flow.Centri_Plaque_SI > 0.0000000001 Then
            MsgBox("Sorry: Pc calculation is not working with a footbath." & Chr(13) & Chr(10) & "Footbath can be use for direct simulation")
            TPF_Defaut.PcCentri.AskedCalculation = True
            Exit Sub
        End If
        '
        TPF_Defaut.PcCentri.AskedCalculation = False
        '
        With PcCentri
            ' Marks that a calculation has run, which PcCentri_Accept requires.
            .FirstPassage = True
            nbpoints = .Calcul_NbPoints
            If nbpoints = 0 Then
                nbpoints = 50
            End If
            Indice = 28
            VAR_InfoProperties(63).Analytical_Type = "linear"
            ' Slot 63 is rebuilt with 1000 points whatever Calcul_NbPoints holds.
            nbpoints = 1000

            VAR_EditPoints(63).NbPoints = nbpoints
            ReDim VAR_EditPoints(63).Values_SI(3, nbpoints)

            ' Slot 63 takes slot 28's X range, and the loop below samples that range evenly.
            Sw_Seuil = VAR_InfoProperties(28).LowerX_Values_SI
            Sw_Seuil_Sup = VAR_InfoProperties(28).LargerX_Values_SI
            VAR_InfoProperties(63).LowerX_Values_SI = Sw_Seuil
            VAR_InfoProperties(63).LargerX_Values_SI = Sw_Seuil_Sup

            DSw = Sw_Seuil_Sup - Sw_Seuil

            For j = 1 To nbpoints
                ' The abscissa runs evenly over the range while Sw_Adim runs from 0 to 1 at the
                ' same nodes.
                sw = Sw_Seuil + (j - 1) * DSw / (nbpoints - 1)
                Sw_Adim = (j - 1) / (nbpoints - 1)
                ' Success is reported through the shared TPF_OpenSave.succes. A failure leaves
                ' slot 63 partly filled.
                Calcul_Analytical(Sw_Adim, Pc_adim, TPF_OpenSave.succes)
                If TPF_OpenSave.succes = False Then
                    Exit Sub
                End If
                ' The curve is evaluated again at the position scaled by |A0|. Row 2 blends the
                ' two results, (1-A0)·S(x) + A0·S(|A0|·x). For example, A0 = 0.2 at x = 0.5 gives
                ' 0.8·S(0.5) + 0.2·S(0.1). Row 1 is the abscissa divided by b_radial.
                Sw_Adim *= Math.Abs(.A0_radial)
                Calcul_Analytical(Sw_Adim, Pc_adim2, TPF_OpenSave.succes)
                If TPF_OpenSave.succes = False Then
                    Exit Sub
                End If
                VAR_EditPoints(63).Values_SI(1, j) = sw / .b_radial
                VAR_EditPoints(63).Values_SI(2, j) = (1 - .A0_radial) * Pc_adim + .A0_radial * Pc_adim2
            Next j
            '
            Indice = 63
            ' Refreshes slot 63 from the edit points just written.
            GEN_Actualise_EditPoints_Sans_datapoints()
            ' The calculations below read the radial curve from slot 63 or the plain Sat(Pc) slot
            ' 28.
            If .Option_Radial Then
                Indice = 63
            Else
                Indice = 28
            End If
            ' Each type clears the counts it depends on, then runs its chain. Forbes needs HB's
            ' local arrays, and the splines need Forbes's, so the calls must stay in this order.
            Select Case TPF_Defaut.PcCentri.Calcul_Type
                '***************************************************
                ' HB
                '***************************************************
                Case "HB"
                    .HB_Local_Nb = 0
                    .HB_Local_Cor_Nb = 0
                    .HB_Average_Nb = 0
                    Call PcCentri_Calcul_HB()
                    '***************************************************
                    ' Forbes
                    '***************************************************
                Case "Forbes"
                    .HB_Local_Nb = 0
                    .HB_Local_Cor_Nb = 0
                    .HB_Average_Nb = 0
                    .Forbes_Local_Nb = 0
                    .Forbes_Local_Cor_Nb = 0
                    .Forbes_Average_Nb = 0
                    Call PcCentri_Calcul_HB()
                    Call PcCentri_Calcul_Forbes()
                    '***************************************************
                    ' Splines
                    '***************************************************
                Case "splines"
                    .HB_Local_Nb = 0
                    .HB_Local_Cor_Nb = 0
                    .HB_Average_Nb = 0
                    .Forbes_Local_Nb = 0
                    .Forbes_Local_Cor_Nb = 0
                    .Forbes_Average_Nb = 0
                    Call PcCentri_Calcul_HB()
                    Call PcCentri_Calcul_Forbes()
                    Call PcCentri_Calcul_Splines()
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Chooses the spline correction optimiser by name. Any other method string runs nothing.
    ''' </summary>
    Private Sub PcCentri_Calcul_Splines()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        '
        Select Case TPF_Defaut.PcCentri.Splines_Correction_method
            Case "power" : Call PcCentri_Splines_Optim_Power()
            Case "parabolic" : Call PcCentri_Splines_Optim_Parabola()
        End Select
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Rescales the raw Forbes local curve onto the chosen end points. The saturation is also
    ''' multiplied by PcCentri_Facteur_H at each point's position along the pressure range.
    ''' Degenerate ranges or a zero count leave Forbes_Local_Cor_Value as it was.
    ''' </summary>
    Private Sub PcCentri_CalculForbes_Local_Corrected()
        '
        ' calcul de Pc et Sat corrigés sur a partir de PcCentri
        '
        Dim i As Integer
        Dim Pc_adim As Double
        Dim Sw As Double
        Dim DSat As Double
        Dim DSat_Cor As Double
        Dim DPc As Double
        Dim DPc_Cor As Double
        '
        With PcCentri
            DSat = .SatInit - .SatFinal
            DSat_Cor = .SatInit_Cor - .SatFinal_Cor
            DPc = .PcFinal - .PcInit
            DPc_Cor = .PcFinal_Cor - .PcInit_Cor
            If Math.Abs(DSat) < 0.0000000001 Then Exit Sub
            If Math.Abs(DSat_Cor) < 0.0000000001 Then Exit Sub
            If Math.Abs(DPc) < 0.0000000001 Then Exit Sub
            If Math.Abs(DPc_Cor) < 0.0000000001 Then Exit Sub
            If .Calcul_NbPoints = 0 Then Exit Sub
            .Forbes_Local_Cor_Nb = .Calcul_NbPoints
            ReDim .Forbes_Local_Cor_Value(3, .Calcul_NbPoints)
            For i = 1 To .Calcul_NbPoints
                ' Fraction of the way from PcInit to PcFinal. For example, PcInit 100, PcFinal
                ' 1100 and Pc 600 give 0.5; with the power method and H = 2, the factor there is 1
                ' + 0.25 - 0.5 = 0.75.
                Pc_adim = (.Forbes_Local_Value(2, i) - .PcInit) / DPc
                .Forbes_Local_Cor_Value(2, i) = Pc_adim * DPc_Cor + .PcInit_Cor
                Sw = PcCentri_Facteur_H(Pc_adim) * (.Forbes_Local_Value(1, i) - .SatFinal) / DSat
                .Forbes_Local_Cor_Value(1, i) = Sw * DSat_Cor + .SatFinal_Cor
                .Forbes_Local_Cor_Value(3, i) = .Forbes_Local_Value(3, i)
            Next i
        End With
    End Sub
    ''' <summary>
    ''' The same rescale as the corrected version, written to Forbes_Local_Splines_Value instead. It
    ''' runs on every cost evaluation with the SatFinal_Cor, H, X0 and Ampli the optimiser is
    ''' trying, and does not copy the weight row.
    ''' </summary>
    Private Sub PcCentri_CalculForbes_Local_Splines()
        '
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        '
        ' calcul de Pc et Sat corrigés sur a partir de PcCentri
        '
        Dim i As Integer
        Dim Pc_adim As Double
        Dim Sw As Double
        Dim DSat As Double
        Dim DSat_Cor As Double
        Dim DPc As Double
        Dim DPc_Cor As Double
        '
        With PcCentri
            DSat = .SatInit - .SatFinal
            DSat_Cor = .SatInit_Cor - .SatFinal_Cor
            DPc = .PcFinal - .PcInit
            DPc_Cor = .PcFinal_Cor - .PcInit_Cor
            If Math.Abs(DSat) < 0.0000000001 Then Exit Sub
            If Math.Abs(DSat_Cor) < 0.0000000001 Then Exit Sub
            If Math.Abs(DPc) < 0.0000000001 Then Exit Sub
            If Math.Abs(DPc_Cor) < 0.0000000001 Then Exit Sub
            If .Calcul_NbPoints = 0 Then Exit Sub
            .Forbes_Local_Splines_Nb = .Calcul_NbPoints
            ReDim .Forbes_Local_Splines_Value(3, .Calcul_NbPoints)
            For i = 1 To .Calcul_NbPoints
                Pc_adim = (.Forbes_Local_Value(2, i) - .PcInit) / DPc
                .Forbes_Local_Splines_Value(2, i) = Pc_adim * DPc_Cor + .PcInit_Cor
                Sw = PcCentri_Facteur_H(Pc_adim) * (.Forbes_Local_Value(1, i) - .SatFinal) / DSat
                .Forbes_Local_Splines_Value(1, i) = Sw * DSat_Cor + .SatFinal_Cor
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Shape factor on the normalised pressure x, equal to 1 at both x = 0 and x = 1. Power: 1 +
    ''' x^H - x. Parabolic: two parabolas meeting at X0 with the peak value 1 + Ampli. For example,
    ''' X0 = 0.5, Ampli = 0.1 and x = 0.25 give 1 + 0.1·0.25·0.75/0.25 = 1.075.
    ''' </summary>
    Private Function PcCentri_Facteur_H(ByRef PcAdim As Double) As Double
        With PcCentri
            Select Case .Splines_Correction_method
                Case "power" : PcCentri_Facteur_H = 1 + PcAdim ^ .H - PcAdim
                Case "parabolic"
                    ' An X0 of about zero would divide by zero in the left branch, so the factor
                    ' is simply 1.
                    If .X0 < 0.0000000001 Then
                        PcCentri_Facteur_H = 1
                    ElseIf PcAdim < .X0 Then
                        PcCentri_Facteur_H = 1 + .Ampli * PcAdim * (2 * .X0 - PcAdim) / (.X0 * .X0)
                    Else
                        PcCentri_Facteur_H = 1 + .Ampli * (1 - PcAdim) * (PcAdim + 1 - 2 * .X0) / ((1 - .X0) * (1 - .X0))
                    End If
            End Select
        End With
    End Function
    ''' <summary>
    ''' Cost for the spline optimisers. It rebuilds the corrected curve and its spline in slot 31
    ''' from the current parameters, then returns half the sum of squared differences between the
    ''' spline's average curve and the target. With no spline coefficients it leaves through erreur
    ''' and returns 0.
    ''' </summary>
    Private Function PcCentri_Fonction_Cout() As Double

        Dim i As Integer
        Dim j As Integer
        Dim n As Integer
        Dim Sum2 As Double
        Dim Sw_seuil_sup As Double
        Dim Sw_seuil As Double
        Dim DSw As Double
        Dim PcMax As Double
        Dim PcMin As Double
        Dim Pc_adim As Double
        Dim Sat_adim As Double
        Dim Sat_Moy As Double
        Dim Kr_adim As Double
        Dim Succes As Boolean
        Dim TmpIndice As Integer
        '
        PcCentri_CalculForbes_Local_Splines()
        PcCentri_Splines_Local_Cor_to_Splines()
        Indice = 31
        TmpIndice = Indice
        n = VAR_splinesfit(Indice).NbCoef
        ' n is reused below as the count of sample points.
        If n = 0 Then GoTo erreur
        Call PcCentri_Splines_to_Polynome(Indice)
        PcMin = VAR_InfoProperties(TmpIndice).LowerX_Values_SI
        PcMax = VAR_InfoProperties(TmpIndice).LargerX_Values_SI
        Sum2 = 0
        If PcCentri.Option_Radial = True Then
            Indice = 63
        Else
            Indice = 28
        End If
        '
        Select Case PcCentri.Fit_sur_DataPoints
            '***************************************************
            ' on the data points  
            '***************************************************
            Case True
                With VAR_EditPoints(Indice)
                    For i = 1 To .NbPoints
                        Pc_adim = .Values_SI(1, i)
                        If Pc_adim >= PcMin And Pc_adim <= PcMax Then
                            Call PcCentri_Splines_Courbe_Moyenne_Point(Pc_adim, Sat_Moy)
                            ' For example, residuals 0.1 and 0.2 give 0.5·(0.01 + 0.04) = 0.025.
                            Sum2 = Sum2 + (Sat_Moy - .Values_SI(2, i)) ^ 2
                        End If
                    Next i
                End With
                '***************************************************
                ' on the fit curve
                '***************************************************
            Case False
                If PcCentri.Option_Radial = True Then
                    Indice = 63
                Else
                    Indice = 28
                End If
                n = TPF_Defaut.PcCentri.Splines_Nb_FittingCurve
                If n < 2 Then n = 50
                Sw_seuil = VAR_InfoProperties(Indice).LowerX_Values_SI
                Sw_seuil_sup = VAR_InfoProperties(Indice).LargerX_Values_SI
                DSw = Sw_seuil_sup - Sw_seuil
                For j = 1 To n

                    Select Case TPF_flow.DisplacementType
                        ' Drainage samples upward and imbibition downward. The order does not
                        ' change the sum.
                        Case "drainage" : Pc_adim = Sw_seuil + (j - 1) * DSw / (n - 1)
                        Case "imbibition" : Pc_adim = Sw_seuil_sup - (j - 1) * DSw / (n - 1)
                    End Select
                    Sat_adim = GEN_Calcul_XAdim(Pc_adim)
                    Calcul_Analytical(Sat_adim, Kr_adim, Succes)
                    If Succes = True Then
                        If Pc_adim >= PcMin And Pc_adim <= PcMax Then
                            Call PcCentri_Splines_Courbe_Moyenne_Point(Pc_adim, Sat_Moy)
                            Sum2 = Sum2 + (Sat_Moy - Kr_adim) ^ 2
                        End If
                        If PcCentri.Option_Radial = True Then
                            Indice = 63
                        Else
                            Indice = 28
                        End If
                    End If

                Next j
        End Select
        '
        PcCentri_Fonction_Cout = 0.5 * Sum2
        Exit Function
        '
erreur:
    End Function
    ''' <summary>
    ''' Public entry called through the engine. It computes only when AskedCalculation was raised
    ''' and always lowers it afterwards, so one request gives one calculation.
    ''' </summary>
    Public Sub PcCentri_Moteur()
        If TPF_Defaut.PcCentri.AskedCalculation = True Then
            Select Case TPF_Defaut.PcCentri.Calcul_Type
                Case "Pc(<S>) from Pc(S)"
                    Call PcCentri_Calcul_Pc_moy_From_Local()
                Case Else
                    Call PcCentri_Calcul_Pc_sat_local()
            End Select
            TPF_Defaut.PcCentri.AskedCalculation = False
        End If
    End Sub
    ''' <summary>
    ''' Loads the current corrected curve into slot 31 with pressure in row 1 and saturation in row
    ''' 2, then fits a cubic spline with shape constraints. The spline's coefficients feed the cost
    ''' function and the accepted curve.
    ''' </summary>
    Private Sub PcCentri_Splines_Local_Cor_to_Splines()
        Dim i As Integer

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Indice = 31
        ' The guard tests Forbes_Local_Cor_Nb, while the data are copied from
        ' Forbes_Local_Splines_Value; both are sized from Calcul_NbPoints by their routines.
        If TPF_Defaut.PcCentri.Forbes_Local_Cor_Nb = 0 Then Exit Sub
        With VAR_DataPoints(Indice)
            .NbPoints = TPF_Defaut.PcCentri.Forbes_Local_Cor_Nb
            ReDim .Values_SI(3, .NbPoints)
            For i = 1 To .NbPoints
                .Values_SI(1, i) = TPF_Defaut.PcCentri.Forbes_Local_Splines_Value(2, i)
                .Values_SI(2, i) = TPF_Defaut.PcCentri.Forbes_Local_Splines_Value(1, i)
                .Values_SI(3, i) = 1
            Next i
        End With
        Call GEN_DataPoints_to_EditPoints()
        Actualisation_EditPoints()
        '
        VAR_InfoProperties(Indice).Analytical_Type = "splines"
        With VAR_splinesfit(Indice)
            .LogScale = TPF_Defaut.PcCentri.Splines_LogScale
            .Logscale_Reverse = TPF_Defaut.PcCentri.Splines_LogScale_Reverse
            .Base = TPF_Defaut.PcCentri.Splines_Base
            .Degree = 3
            If TPF_Defaut.PcCentri.Splines_Nb_VisibleNoeuds > 1 Then
                .NbNoeudsVisibles = TPF_Defaut.PcCentri.Splines_Nb_VisibleNoeuds
            Else
                ' Fewer than two visible knots stops here without fitting.
                MsgBox("error: the number of knots must be greater than 1")
                Exit Sub
            End If
            .Level_Contraintes = 8
            .Default_Renamed = False
            .TypeContrainte = "monotonuous"
            .TypeSlope = "< 0"
            .Check_Curvature = TPF_Defaut.PcCentri.Splines_Curvature
            ' Monotone decreasing fit; the curvature sign follows the displacement. Drainage pins
            ' the first data point and imbibition the last.
            Select Case TPF_flow.DisplacementType
                Case "drainage" : .TypeCurvature = "> 0" 'une courbure > 0 pour le drainage
                Case "imbibition" : .TypeCurvature = "< 0" 'une courbure < 0 pour l'imbibition
            End Select
            Select Case TPF_flow.DisplacementType
                Case "drainage"
                    .Check_FirstPoint_Value = True
                    .Check_LastPoint_Value = False
                Case "imbibition"
                    .Check_FirstPoint_Value = False
                    .Check_LastPoint_Value = True
            End Select
            .TypeFirstPoint = "data"
            .TypeLastPoint = "data"
            .Check_FirstPoint_Deriv = False
            .Check_LastPoint_Deriv = False
        End With
        Call GEN_CalculFit_Splines()
    End Sub
    ''' <summary>
    ''' Optimises SatFinal_Cor, X0 and Ampli of the parabolic correction. The optimiser is driven
    ''' through a reverse-communication loop on ido, and the fitted spline and graphs are refreshed
    ''' after each gradient request.
    ''' </summary>
    Private Sub PcCentri_Splines_Optim_Parabola()
        Dim ido As Integer
        Dim nConstraints As Integer
        Dim nEqConstraints As Integer
        Dim nPara As Integer
        Dim iBType As Integer
        Dim iPrint As Integer
        Dim MaxIter As Integer
        Dim mDim As Integer
        Dim nParaPlus1 As Integer
        Dim LdDG As Integer
        Dim Opt_Param1 As Integer
        Dim Opt_Param2 As Integer
        Dim Accuracy As Double
        Dim BigBound As Double
        Dim Cost As Double
        Dim ErrorCode As Integer
        Dim OutCode1 As Integer
        Dim OutCode2 As Integer
        Dim OutCode3 As Integer
        Dim k As Integer
        Dim HessianT(,) As Double
        Dim ConstraintGradT(,) As Double
		'
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        '*************************************************************************
        On Error Resume Next

        Indice = 29
        ' More than 999 points on slot 29 is refused before any work is done.
        If VAR_DataPoints(Indice).NbPoints > 999 Then
            MsgBox(" nb of points for fit is limited to 1000")
            Exit Sub
        End If
        '
        GEN_Optim_Function.NbSteps = 0
        ReDim GEN_Optim_Function.Ecart(1)
        '
        nEqConstraints = 0
        nConstraints = 0
        ' Three free parameters, no general constraints, one dummy constraint row and at most 100
        ' iterations.
        nPara = 3 'dimension of the problem
        mDim = 1
        iBType = 0
        iPrint = 0
        MaxIter = 100
        Accuracy = 0.00001
        BigBound = 1000
        Opt_Param2 = 2
        Opt_Param1 = 10
        nParaPlus1 = nPara + 1
        LdDG = mDim
        '
        '*************************************************************************
        ' definition of the communs setting
        '********************************************************************
        '
        Dim GuessValue(nPara) As Double
        Dim ConstraintValue(mDim) As Double
        Dim Gradient(nPara) As Double
        Dim ConstraintGrad(mDim, nPara) As Double
        Dim Multipliers(nConstraints + nPara + nPara + 2) As Double
        Dim Hessian(nPara + 1, nPara + 1) As Double
        Dim WorkVector(nPara + 1) As Double
        Dim MinArray(nPara) As Double
        Dim MaxArray(nPara) As Double
        Dim IWork(2 * mDim + 13) As Integer
        Dim RWork(2 * nPara * (nPara + 16) + 4 * mDim + 5 * nConstraints + 68) As Double
        Dim ConstraintWork(mDim) As Double
        Dim IWork2(19 + nPara) As Integer
        Dim CostPerturbed(nPara) As Double
        Dim INCD(nPara) As Double
        '
        With PcCentri
            ' Each gradient component uses a forward difference with a 1% relative step.
            INCD(1) = 0.01 'increment for 1st derivative
            INCD(2) = 0.01 'increment for 1st derivative
            INCD(3) = 0.01 'increment for 1st derivative
            ' SatFinal_Cor starts at its current value capped at 1, X0 at mid-range and Ampli at
            ' 0.
            If .SatFinal_Cor < 1 Then
                GuessValue(1) = .SatFinal_Cor
            Else
                GuessValue(1) = 1
            End If
            GuessValue(2) = 0.5
            GuessValue(3) = 0
            ' With a user-given last saturation, min and max are equal, which pins the first
            ' parameter. X0 is bounded to 0 to 1 and Ampli to ±0.1.
            If .LastPoint_Sat_Auto = True Then
                MinArray(1) = 0 'satmin
                MaxArray(1) = 1 'satmax
            Else
                MinArray(1) = .SatFinal_Cor 'satmin
                MaxArray(1) = .SatFinal_Cor 'satmax
            End If
            MinArray(2) = 0
            MaxArray(2) = 1
            MinArray(3) = -0.1
            MaxArray(3) = 0.1
            ' Builds the spline once from the starting parameters so the graph shows it before the
            ' first iteration.
            PcCentri_CalculForbes_Local_Splines()
            PcCentri_Splines_Local_Cor_to_Splines()
            Indice = 31
            If VAR_splinesfit(Indice).NbCoef = 0 Then Exit Sub
            Call PcCentri_Splines_to_Polynome(Indice)
            '
            Indice = 29
            VAR_DisplayGraph_XY(29).Visible = True
            Call TPF_Lance_Graph_XY()
            '
            ido = 0
10:
            ' When ido is 0 (first pass) or 1, the optimiser wants a cost. When ido is 0 or 2, it
            ' wants a gradient, computed at the labelled section below.
            If ido = 0 Or ido = 1 Then
                Cost = PcCentri_Fonction_Cout()
                ConstraintValue(1) = 2
            End If
            System.Windows.Forms.Application.DoEvents()
            If .Stop_Renamed = True Then GoTo fin_optim
20:
            'calculation of the derivative by finite differences
            If ido = 0 Or ido = 2 Then
                .SatFinal_Cor = GuessValue(1)
                .X0 = GuessValue(2)
                .Ampli = GuessValue(3)
                Cost = PcCentri_Fonction_Cout()
                System.Windows.Forms.Application.DoEvents()
                If .Stop_Renamed = True Then GoTo fin_optim
                'first variable of optimisation
                .SatFinal_Cor = GuessValue(1) * (1 + INCD(1))
                .X0 = GuessValue(2)
                .Ampli = GuessValue(3)
                CostPerturbed(1) = PcCentri_Fonction_Cout()
                If Math.Abs(GuessValue(1)) > 0.0000000001 Then
                    ' For example, a guess of 0.2 with step 0.002 and costs 0.010 and 0.0102 gives
                    ' a gradient of 0.1.
                    Gradient(1) = (CostPerturbed(1) - Cost) / (GuessValue(1) * INCD(1))
                Else
                    ' A zero parameter gives a zero step, so its gradient is set to 0. Ampli
                    ' starts at 0, so its first component is 0.
                    Gradient(1) = 0
                End If
                'second variable of optimisation
                .SatFinal_Cor = GuessValue(1)
                .X0 = GuessValue(2) * (1 + INCD(2))
                .Ampli = GuessValue(3)
                CostPerturbed(2) = PcCentri_Fonction_Cout()
                If Math.Abs(GuessValue(2)) > 0.0000000001 Then
                    Gradient(2) = (CostPerturbed(2) - Cost) / (GuessValue(2) * INCD(2))
                Else
                    Gradient(2) = 0
                End If
                'third variable of optimisation
                .SatFinal_Cor = GuessValue(1)
                .X0 = GuessValue(2)
                .Ampli = GuessValue(3) * (1 + INCD(3))
                CostPerturbed(3) = PcCentri_Fonction_Cout()
                If Math.Abs(GuessValue(3)) > 0.0000000001 Then
                    Gradient(3) = (CostPerturbed(3) - Cost) / (GuessValue(3) * INCD(3))
                Else
                    Gradient(3) = 0
                End If
                System.Windows.Forms.Application.DoEvents()
                If .Stop_Renamed = True Then GoTo fin_optim
                If IWork(1) = -1 Then
                    For k = 1 To nPara
                        ConstraintGrad(1, k) = 0
                    Next k
                End If
            End If
            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' The matrices are converted with TransposeReOrderMatrix_Inv before the call and with
            ' TransposeReOrderMatrix after it, so the Hessian and the constraint gradient keep
            ' their values between calls in the layout OPTIMDIALOG uses.
            ReDim HessianT(Hessian.GetLength(0) - 2, Hessian.GetLength(1) - 2)
            HessianT = GEN_Gestion_Fit.TransposeReOrderMatrix_Inv(Hessian)
            ReDim ConstraintGradT(ConstraintGrad.GetLength(0) - 2, ConstraintGrad.GetLength(1) - 2)
            ConstraintGradT = GEN_Gestion_Fit.TransposeReOrderMatrix_Inv(ConstraintGrad)
            GEN_Gestion_Fit.OPTIMDIALOG(ido, nConstraints, nEqConstraints, nPara, iBType, MinArray(1), MaxArray(1), iPrint, MaxIter, GuessValue(1), Cost, ConstraintValue(1), Gradient(1), ConstraintGradT(0, 0), LdDG, Multipliers(1), HessianT(0, 0), nParaPlus1, WorkVector(1), Accuracy, BigBound, Opt_Param1, IWork(1), Opt_Param2, RWork(1), IWork2(1), ConstraintWork(1), OutCode1, OutCode2, ErrorCode, OutCode3)
            Hessian = GEN_Gestion_Fit.TransposeReOrderMatrix(HessianT)
            ConstraintGrad = GEN_Gestion_Fit.TransposeReOrderMatrix(ConstraintGradT)
            If ErrorCode > 0 Then
                GEN_Gestion_Fit.ErreurFit_IMSL()
            End If
            ' The optimiser's new guess becomes the live parameters read by
            ' PcCentri_Fonction_Cout.
            .Cout = Cost
            .SatFinal_Cor = GuessValue(1)
            .X0 = GuessValue(2)
            .Ampli = GuessValue(3)
            System.Windows.Forms.Application.DoEvents()
            If .Stop_Renamed = True Then GoTo fin_optim
            ' ido 1 asks for another cost. ido 2 leads, after the progress display below, to
            ' another gradient. Any other value ends the loop at fin_optim.
            If ido = 1 Then GoTo 10
            ' to visualize the fit
            GEN_Optim_Function.NbSteps = GEN_Optim_Function.NbSteps + 1
            ReDim Preserve GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps)
            GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps) = Cost
            Indice = 5
            Call TPF_Lance_Graph_XY()
            PcCentri_CalculForbes_Local_Splines()
            PcCentri_Splines_Local_Cor_to_Splines()
            Indice = 31
            If VAR_splinesfit(Indice).NbCoef = 0 Then Exit Sub
            Call PcCentri_Splines_to_Polynome(Indice)
            .FirstPoint_Sat_SI = .SatInit_Cor
            .FirstPoint_Pc_SI = .PcInit_Cor
            .LastPoint_Sat_SI = .SatFinal_Cor
            .LastPoint_Pc_SI = .PcFinal_Cor
            Indice = 29
            Call TPF_Lance_Graph_XY()
            If Navigation.Feuille_Visible(FORM_PERM_CENTRI_PC_ADVANCED) = True Then
                frmCentri_Pc_Advanced.Actualise_Frames()
            End If
            If ido = 2 Then GoTo 20
' Reached on convergence or on stop. The spline, end points and graphs are rebuilt from the last
' parameters so the display matches what is kept.
fin_optim:
            PcCentri_CalculForbes_Local_Splines()
            PcCentri_Splines_Local_Cor_to_Splines()
            Indice = 31
            If VAR_splinesfit(Indice).NbCoef = 0 Then Exit Sub
            Call PcCentri_Splines_to_Polynome(Indice)
            .FirstPoint_Sat_SI = .SatInit_Cor
            .FirstPoint_Pc_SI = .PcInit_Cor
            .LastPoint_Sat_SI = .SatFinal_Cor
            .LastPoint_Pc_SI = .PcFinal_Cor
            Indice = 29
            Call TPF_Lance_Graph_XY()
            If Navigation.Feuille_Visible(FORM_PERM_CENTRI_PC_ADVANCED) = True Then
                frmCentri_Pc_Advanced.Actualise_Frames()
            End If
        End With
        Exit Sub

erreur:
        MsgBox("error in numerical calculation. Try an intial guess closer to real saturation")
    End Sub
    ''' <summary>
    ''' Same reverse-communication loop as the parabolic optimiser, with two parameters:
    ''' SatFinal_Cor and the power exponent H. It does not rebuild the spline before the first cost;
    ''' PcCentri_Fonction_Cout does that itself.
    ''' </summary>
    Private Sub PcCentri_Splines_Optim_Power()
        Dim ido As Integer
        Dim nConstraints As Integer
        Dim nEqConstraints As Integer
        Dim nPara As Integer
        Dim iBType As Integer
        Dim iPrint As Integer
        Dim MaxIter As Integer
        Dim mDim As Integer
        Dim nParaPlus1 As Integer
        Dim LdDG As Integer
        Dim Opt_Param1 As Integer
        Dim Opt_Param2 As Integer
        Dim Accuracy As Double
        Dim BigBound As Double
        Dim Cost As Double
        Dim ErrorCode As Integer
        Dim OutCode1 As Integer
        Dim OutCode2 As Integer
        Dim OutCode3 As Integer
        Dim k As Integer
        Dim HessianT(,) As Double
        Dim ConstraintGradT(,) As Double
		'
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        '************************************************
        On Error Resume Next
        '
        If VAR_DataPoints(29).NbPoints > 999 Then
            MsgBox(" nb of points for fit is limited to 1000")
            Exit Sub
        End If
        '
        GEN_Optim_Function.NbSteps = 0
        ReDim GEN_Optim_Function.Ecart(1)
        '
        nEqConstraints = 0
        nConstraints = 0
        nPara = 2 'dimension of the problem
        mDim = 1
        iBType = 0
        iPrint = 0
        MaxIter = 100
        ' The tolerance is much tighter than the parabolic optimiser's 0.00001.
        Accuracy = 0.0000000001
        BigBound = 1000
        Opt_Param2 = 2
        Opt_Param1 = 10
        nParaPlus1 = nPara + 1
        LdDG = mDim
        '
        '*************************************************************************
        ' definition of the communs setting
        '********************************************************************
        '
        Dim GuessValue(nPara) As Double
        Dim ConstraintValue(mDim) As Double
        Dim Gradient(nPara) As Double
        Dim ConstraintGrad(mDim, nPara) As Double
        Dim Multipliers(nConstraints + nPara + nPara + 2) As Double
        Dim Hessian(nPara + 1, nPara + 1) As Double
        Dim WorkVector(nPara + 1) As Double
        Dim MinArray(nPara) As Double
        Dim MaxArray(nPara) As Double
        Dim IWork(2 * mDim + 13) As Integer
        Dim RWork(2 * nPara * (nPara + 16) + 4 * mDim + 5 * nConstraints + 68) As Double
        Dim ConstraintWork(mDim) As Double
        Dim IWork2(19 + nPara) As Integer
        Dim CostPerturbed(nPara) As Double
        Dim INCD(nPara) As Double
        '
        With PcCentri
            INCD(1) = 0.01 'increment for 1st derivative
            INCD(2) = 0.01 'increment for 1st derivative
            VAR_DisplayGraph_XY(29).Visible = True
            If .SatFinal_Cor < 1 Then
                GuessValue(1) = .SatFinal_Cor
            Else
                GuessValue(1) = 1
            End If
            ' H starts at 1, where the power factor is 1 everywhere, and may range from 0.01 to
            ' 100.
            GuessValue(2) = 1
            If .LastPoint_Sat_Auto = True Then
                MinArray(1) = 0 'satmin
                MaxArray(1) = 1 'satmax
            Else
                MinArray(1) = .SatFinal_Cor 'satmin
                MaxArray(1) = .SatFinal_Cor 'satmax
            End If
            MinArray(2) = 0.01
            MaxArray(2) = 100
            '
            ido = 0
10:
            If ido = 0 Or ido = 1 Then
                Cost = PcCentri_Fonction_Cout()
                ConstraintValue(1) = 2
            End If
            System.Windows.Forms.Application.DoEvents()
            If .Stop_Renamed = True Then GoTo fin_optim
20:
            'calculation of the derivative by finite differences
            If ido = 0 Or ido = 2 Then
                .SatFinal_Cor = GuessValue(1)
                .H = GuessValue(2)
                Cost = PcCentri_Fonction_Cout()
                System.Windows.Forms.Application.DoEvents()
                If .Stop_Renamed = True Then GoTo fin_optim
                'first variable of optimisation
                .SatFinal_Cor = GuessValue(1) * (1 + INCD(1))
                .H = GuessValue(2)
                CostPerturbed(1) = PcCentri_Fonction_Cout()
                If Math.Abs(GuessValue(1)) > 0.0000000001 Then
                    Gradient(1) = (CostPerturbed(1) - Cost) / (GuessValue(1) * INCD(1))
                Else
                    Gradient(1) = 0
                End If
                'second variable of optimisation
                .SatFinal_Cor = GuessValue(1)
                .H = GuessValue(2) * (1 + INCD(2))
                CostPerturbed(2) = PcCentri_Fonction_Cout()
                If Math.Abs(GuessValue(2)) > 0.0000000001 Then
                    Gradient(2) = (CostPerturbed(2) - Cost) / (GuessValue(2) * INCD(2))
                Else
                    Gradient(2) = 0
                End If
                System.Windows.Forms.Application.DoEvents()
                If .Stop_Renamed = True Then GoTo fin_optim
                If IWork(1) = -1 Then
                    For k = 1 To nPara
                        ConstraintGrad(1, k) = 0
                    Next k
                End If
            End If
            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ReDim HessianT(Hessian.GetLength(0) - 2, Hessian.GetLength(1) - 2)
            HessianT = GEN_Gestion_Fit.TransposeReOrderMatrix_Inv(Hessian)
            ReDim ConstraintGradT(ConstraintGrad.GetLength(0) - 2, ConstraintGrad.GetLength(1) - 2)
            ConstraintGradT = GEN_Gestion_Fit.TransposeReOrderMatrix_Inv(ConstraintGrad)
            GEN_Gestion_Fit.OPTIMDIALOG(ido, nConstraints, nEqConstraints, nPara, iBType, MinArray(1), MaxArray(1), iPrint, MaxIter, GuessValue(1), Cost, ConstraintValue(1), Gradient(1), ConstraintGradT(0, 0), LdDG, Multipliers(1), HessianT(0, 0), nParaPlus1, WorkVector(1), Accuracy, BigBound, Opt_Param1, IWork(1), Opt_Param2, RWork(1), IWork2(1), ConstraintWork(1), OutCode1, OutCode2, ErrorCode, OutCode3)
            Hessian = GEN_Gestion_Fit.TransposeReOrderMatrix(HessianT)
            ConstraintGrad = GEN_Gestion_Fit.TransposeReOrderMatrix(ConstraintGradT)
            If ErrorCode > 0 Then
                GEN_Gestion_Fit.ErreurFit_IMSL()
            End If
            .Cout = Cost
            .SatFinal_Cor = GuessValue(1)
            .H = GuessValue(2)
            System.Windows.Forms.Application.DoEvents()
            If .Stop_Renamed = True Then GoTo fin_optim
            If ido = 1 Then GoTo 10
            ' to visualize the fit
            GEN_Optim_Function.NbSteps = GEN_Optim_Function.NbSteps + 1
            ReDim Preserve GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps)
            GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps) = Cost
            Indice = 5
            Call TPF_Lance_Graph_XY()
            PcCentri_CalculForbes_Local_Splines()
            PcCentri_Splines_Local_Cor_to_Splines()
            Indice = 31
            If VAR_splinesfit(Indice).NbCoef = 0 Then Exit Sub
            Call PcCentri_Splines_to_Polynome(Indice)
            .FirstPoint_Sat_SI = .SatInit_Cor
            .FirstPoint_Pc_SI = .PcInit_Cor
            .LastPoint_Sat_SI = .SatFinal_Cor
            .LastPoint_Pc_SI = .PcFinal_Cor
            Indice = 29
            Call TPF_Lance_Graph_XY()
            If Navigation.Feuille_Visible(FORM_PERM_CENTRI_PC_ADVANCED) = True Then
                frmCentri_Pc_Advanced.Actualise_Frames()
            End If
            If ido = 2 Then GoTo 20
fin_optim:
            PcCentri_CalculForbes_Local_Splines()
            PcCentri_Splines_Local_Cor_to_Splines()
            Indice = 31
            If VAR_splinesfit(Indice).NbCoef = 0 Then Exit Sub
            Call PcCentri_Splines_to_Polynome(Indice)
            .FirstPoint_Sat_SI = .SatInit_Cor
            .FirstPoint_Pc_SI = .PcInit_Cor
            .LastPoint_Sat_SI = .SatFinal_Cor
            .LastPoint_Pc_SI = .PcFinal_Cor
            Indice = 29
            Call TPF_Lance_Graph_XY()
            If Navigation.Feuille_Visible(FORM_PERM_CENTRI_PC_ADVANCED) = True Then
                frmCentri_Pc_Advanced.Actualise_Frames()
            End If
        End With
        Exit Sub
erreur:
        MsgBox("error in numerical calculation. Try an intial guess closer to real saturation")
    End Sub
    ''' <summary>
    ''' Writes the message, then flashes the box through three colour pairs for 0.1 s each. The
    ''' waits are busy loops that call DoEvents so the colours repaint. The box returns to the
    ''' read-only colours and the text stays.
    ''' </summary>
    Private Sub ShowWarning(ByRef msg As String)
        txtWarningCenter.Text = msg
        Dim ti As Double = DateAndTime.Timer
        '
        While DateAndTime.Timer < ti + 0.1
            txtWarningCenter.BackColor = System.Drawing.Color.Red
            txtWarningCenter.ForeColor = System.Drawing.Color.White
            System.Windows.Forms.Application.DoEvents()
        End While
        While DateAndTime.Timer < ti + 0.2
            txtWarningCenter.BackColor = System.Drawing.Color.White
            txtWarningCenter.ForeColor = System.Drawing.Color.Black
            System.Windows.Forms.Application.DoEvents()
        End While
        While DateAndTime.Timer < ti + 0.3
            txtWarningCenter.BackColor = System.Drawing.Color.DarkGray
            txtWarningCenter.ForeColor = System.Drawing.Color.White
            System.Windows.Forms.Application.DoEvents()
        End While
        txtWarningCenter.BackColor = Color_Read_Only
        txtWarningCenter.ForeColor = System.Drawing.Color.Black
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Integrates the slot-29 curve over the dimensionless interval 0 to 1 and scales by the X
    ''' range. For example, an average of 0.4 over a range of 0 to 1000 gives 400. The result goes
    ''' to Pc_Integral_S_Average and the box.
    ''' </summary>
    Private Sub Calcul_Pc_Integrale_S_average()
        Dim TmpCst As Double
        Dim Succes As Boolean
        Dim TmpIndice As Integer
        Dim PcMax As Double
        Dim PcMin As Double
        Dim DPc As Double
        Dim Msg As String = ""
        '
        On Error GoTo erreur
        Indice = 29
        TmpIndice = Indice
        PcMax = VAR_InfoProperties(Indice).LargerX_Values_SI
        PcMin = VAR_InfoProperties(Indice).LowerX_Values_SI
        DPc = PcMax - PcMin
        '
        Msg = ""
        Calcul_Analytical_Integration(0, 1, TmpCst, Msg)
        ' An empty Msg means the analytical integral worked. Otherwise the numerical one is tried,
        ' and if that also fails the previous value is kept.
        If Msg = vbNullString Then
            Pc_Integral_S_Average = TmpCst * DPc
        Else
            Call Calcul_Numerical_Integration(0, 1, TmpCst, Succes)
            If Succes = True Then
                Pc_Integral_S_Average = TmpCst * DPc
            End If
        End If
        '
        With VAR_InfoGraph_XY(Indice)
            txtIntCalcul_S_average.Text = Format(Pc_Integral_S_Average / .UnitYFactor - .UnitYshift, CapPressure.Int_F)
            txtIntCalcul_S_average.AccessibleDescription = CapPressure.Int_F
        End With

        ' TmpIndice was taken after Indice became 29, so Indice ends at 29.
        Indice = TmpIndice
        Exit Sub
' Any runtime error lands here and shows Msg, or a default text when Msg is empty.
erreur:
        If Msg = vbNullString Then Msg = "error calculating Pc"
        MsgBox(Msg)
        Indice = TmpIndice
    End Sub
    ''' <summary>
    ''' Same integration on slot 1, stored in CapPressure.Int_SI. It is shown in slot 29's graph
    ''' units, the same units Actualise_Frames uses.
    ''' </summary>
    Private Sub Calcul_Pc_Integrale_S_local()
        Dim TmpCst As Double
        Dim Succes As Boolean
        Dim TmpIndice As Integer
        Dim PcMax As Double
        Dim PcMin As Double
        Dim DPc As Double
        Dim Msg As String = ""
        '
        On Error GoTo erreur
        Indice = 1
        TmpIndice = Indice
        PcMax = VAR_InfoProperties(Indice).LargerX_Values_SI
        PcMin = VAR_InfoProperties(Indice).LowerX_Values_SI
        DPc = PcMax - PcMin
        '
        Msg = ""
        Calcul_Analytical_Integration(0, 1, TmpCst, Msg)
        If Msg = vbNullString Then
            CapPressure.Int_SI = TmpCst * DPc
        Else
            Call Calcul_Numerical_Integration(0, 1, TmpCst, Succes)
            If Succes = True Then
                CapPressure.Int_SI = TmpCst * DPc
            End If
        End If
        '
        Indice = 29
        With VAR_InfoGraph_XY(Indice)
            txtIntCalcul_S_Local.Text = Format(CapPressure.Int_SI / .UnitYFactor - .UnitYshift, CapPressure.Int_F)
            txtIntCalcul_S_Local.AccessibleDescription = CapPressure.Int_F
        End With
        ' Indice goes back to 1 after being switched to 29 for the unit conversion.
        Indice = TmpIndice
        Exit Sub
erreur:
        If Msg = vbNullString Then Msg = "error calculating Pc"
        MsgBox(Msg)
        Indice = TmpIndice
    End Sub
    '
End Class
