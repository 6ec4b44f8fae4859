' Runs the home form's simulation and keeps the shared Sample and PDOS settings in step with the
' form's fields. cmdSim_Click checks the fields, then verifies the data, and stops with a message
' if a check reports an error. In calibration mode it only redraws; otherwise it scales the data,
' sizes the arrays, can draw the simulation curves, simulates, scores the result and redraws. The
' option and text-box handlers do nothing while Navigation.Flag_Initialization or
' Flag_ActualiseFrames is set, so filling the form from code does not fire them again.
' Active_P_Theo_On_Graph and Actualise_Format push shared state to graph 1 and to the format
' fields.
Option Compare Text
Imports System
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmPDOS_Home
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

#Region " Events "

    ''' <summary>
    ''' The steps run in a fixed order: field validation, data check, then either the
    ''' calibration-only display or scaling, array sizing, simulation, cost and final display. Each
    ''' early exit that follows a failed check restores the cursor first.
    ''' </summary>
    Private Sub cmdSim_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdsim.Click

		' Filled by the checks below; any non-empty text left in it stops the run and is shown to
		' the user.
		Dim ErrorStr As String = ""
        ' Only indices 1 to 3 are used, one per simulation flag of graph 1; index 0 stays unused.
        Dim ShowSimState(3) As Boolean

		
        'Set Hourglass cursor
        '-------------------
        Cursor.Current = Cursors.WaitCursor
        ' Both navigation flags are set before anything else runs, and this method never sets them
        ' back on any exit path.
        Navigation.Flag_Optim = True
        Navigation.FlagCallMoteur = False

        'Validations
        '-----------
        Call Validate_Renamed()
        ' Both validations run before PDOS_Verif, so the check sees the values just taken from the
        ' fields.
        Call Validate_PDOS_Feuilles()

        'Critical data  verification
        '---------------------------
		Call PDOS_Verif(ErrorStr)
        ' The cursor must be reset here, or the hourglass would stay up after the message box.
        If ErrorStr <> "" Then
            MsgBox(ErrorStr)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        'Sim only
        '--------
        If PDOS.Manip_Calibration Then
            'Set cursor to normal
            '-------------------
            Cursor.Current = Cursors.Default

            'Sim curves
            '----------
            VAR_DisplayGraph_XY(1).Visible = True
            ' The calibration path skips PDOS_Adim, PDOS_Array_Dim and PDOS_Simul; it only shows
            ' graph 1 and calls PDOS_Moteur, with the cursor already restored.
            Call PDOS_Moteur()
            Exit Sub
        End If

        'Initialization
        '--------------
		Call PDOS_Adim(ErrorStr)
        If ErrorStr <> "" Then
			MsgBox(ErrorStr)
			Cursor.Current = Cursors.Default
			Exit Sub
		End If

        ' This is reached only when PDOS_Adim left ErrorStr empty.
        Call PDOS_Array_Dim()

        'Sim curves if required
        '----------------------
        If PDOS_Numerical.Flag_ShowSimCurve Then
            ' Indice is shared with other code and stays at 1 after this block;
            ' Active_P_Theo_On_Graph, by contrast, saves and restores it.
            Indice = 1
            With VAR_DisplayGraph_XY(Indice)
                ' The three simulation flags are saved, cleared while PDOS_Lance_Graph_XY draws,
                ' then put back. For example, True/False/True becomes False/False/False for the
                ' draw and then True/False/True again.
                ShowSimState(1) = .Simulation
                ShowSimState(2) = .Simulation_Ref
                ShowSimState(3) = .Simulation_NonRef
                .Simulation = False
                .Simulation_Ref = False
                .Simulation_NonRef = False
                Call PDOS_Lance_Graph_XY()
                .Simulation = ShowSimState(1)
                .Simulation_Ref = ShowSimState(2)
                .Simulation_NonRef = ShowSimState(3)
            End With
		End If
		
        'Simulation
        '----------
        PDOS_Numerical.PremierSimPassage = True
		' PremierSimPassage is set to True right before each simulation run.
		Call PDOS_Simul()
        ' A stop request returns at once. This skips the cost, the final display and the cursor
        ' reset, and Flag_OptimStop is not cleared here.
        If Navigation.Flag_OptimStop Then Exit Sub

        ' The cost is computed from the total error left by PDOS_Simul, with 0 as the second
        ' argument.
        Call PDOS_Optim.PDOS_Optim_Fct_Cout(PDOS_Numerical.Error_Totale, 0)

        'Final display
        '-------------
        VAR_DisplayGraph_XY(1).Visible = True
        ' Graph 1 is made visible before PDOS_Moteur so that the redraw includes it.
        Call PDOS_Moteur()

        'Set cursor to normal
        '-------------------
        Cursor.Current = Cursors.Default

    End Sub
	
	Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
		' This only raises the shared flag; cmdSim_Click reads it once PDOS_Simul returns.
		Navigation.Flag_OptimStop = True
	End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Call Validate_Renamed()
    End Sub

    ''' <summary>
    ''' The pulse and shape option handlers share one pattern. They ignore events during form
    ''' initialization and ignore the event from the button being unchecked, since WinForms raises
    ''' CheckedChanged for both buttons when the selection moves. They also ignore changes made
    ''' while frames are refreshed from code.
    ''' </summary>
    Private Sub Optionnegative_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionNegative.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If CBool(eventSender.Checked) = False Then Exit Sub

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' PDOS_Moteur redraws at once with the new pulse direction.
        If OptionNegative.Checked Then PDOS.Manip_Type_Pulse = "negative"
        Call PDOS_Moteur()
    End Sub

    ''' <summary>
    ''' The Diameter and Volume options write one flag with opposite values, so only the button that
    ''' becomes checked decides Sample_Other_from_Diameter.
    ''' </summary>
    Private Sub Optionother_Diameter_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionOther_Diameter.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If CBool(eventSender.Checked) = False Then Exit Sub

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If OptionOther_Diameter.Checked Then
            Sample.Sample_Other_from_Diameter = True
        Else
            Sample.Sample_Other_from_Diameter = False
        End If
        ' Actualise_Frames refreshes the frames for the chosen input mode; its own refresh is
        ' filtered out by the Flag_ActualiseFrames test above.
        Call Actualise_Frames()
    End Sub

    ''' <summary>
    ''' This is the counterpart of OptionOther_Diameter: checking Volume sets
    ''' Sample_Other_from_Diameter to False.
    ''' </summary>
    Private Sub Optionother_Volume_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionOther_Volume.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If CBool(eventSender.Checked) = False Then Exit Sub

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If OptionOther_Volume.Checked Then
            Sample.Sample_Other_from_Diameter = False
        Else
            Sample.Sample_Other_from_Diameter = True
        End If
        Call Actualise_Frames()
    End Sub

    Private Sub OptionPositive_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionPositive.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If CBool(eventSender.Checked) = False Then Exit Sub

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If OptionPositive.Checked Then PDOS.Manip_Type_Pulse = "positive"
        Call PDOS_Moteur()
    End Sub

    ''' <summary>
    ''' This handler and the one below drive Sample_Spherical_from_Diameter in the same paired way
    ''' as the "other" shape options.
    ''' </summary>
    Private Sub OptionSpherical_Diameter_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionSpherical_Diameter.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If CBool(eventSender.Checked) = False Then Exit Sub

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If OptionSpherical_Diameter.Checked Then
            Sample.Sample_Spherical_from_Diameter = True
        Else
            Sample.Sample_Spherical_from_Diameter = False
        End If
        Call Actualise_Frames()
    End Sub

    Private Sub OptionSpherical_Volume_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionSpherical_Volume.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If CBool(eventSender.Checked) = False Then Exit Sub

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If OptionSpherical_Volume.Checked Then
            Sample.Sample_Spherical_from_Diameter = False
        Else
            Sample.Sample_Spherical_from_Diameter = True
        End If
        Call Actualise_Frames()
    End Sub

    ''' <summary>
    ''' The initial-parameter boxes write Cancel back unchanged and store nothing, so they never
    ''' keep focus in the box.
    ''' </summary>
    Private Sub txtBH_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBH_Initial.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtBL_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBL_Initial.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub


    Private Sub txtCH_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCH_Initial.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtCL_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCL_Initial.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtEchange_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEchange_Initial.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtFraction_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFraction_Initial.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtKH_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtKH_Initial.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtKL_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtKL_Initial.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' The sample and cell boxes run Validate_Renamed each time focus leaves them, except while
    ''' frames are refreshed from code.
    ''' </summary>
    Private Sub txtMass_Filling_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtMass_Filling.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtother_Samplediameter_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtOther_SampleDiameter.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtother_Samplelength_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtOther_SampleLength.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtOther_Volume_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtOther_Volume.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtPressureSat_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPressureSat.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtSampleLength_x_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSampleLength_x.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtSampleLength_y_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSampleLength_y.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtSampleLength_z_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSampleLength_z.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtSampleporosity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSamplePorosity.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtspherical_Samplediameter_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSpherical_SampleDiameter.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtSpherical_Volume_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSpherical_Volume.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtVolumeExt_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtVolumeExt.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtVolumePiston_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtVolumePiston.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

#End Region

#Region " Actualise "

	''' <summary>
	''' Sets or clears the two reference levels shown on graph 1 and then redraws that graph;
	''' nothing happens while graph 1 is hidden.
	''' </summary>
	Public Sub Active_P_Theo_On_Graph()
		Dim Indice_Save As Integer
		'==============================================
		Indice_Save = Indice
        ' This exit comes before Indice is changed, so there is nothing to restore.
        If VAR_DisplayGraph_XY(1).Visible = False Then Exit Sub
        ' Pressures at or below 1e-30 count as unset, so a zero equilibrium or initial pressure
        ' turns the levels off.
        If Navigation.Flag_PDOS_PtheoOnGraph And PDOS.P_Eq_Theo_SI > 1.0E-30 And PDOS.P_Init_Theo_SI > 1.0E-30 Then
            'Je veux des blocs temps
            '-----------------------
            VAR_GraphData(1).BlocTimes_NbPoints = 2
            ' The array has rows 0 to 2; rows 1 and 2 hold the levels. Each level is pressure
            ' minus atmospheric pressure, divided by the graph's Y unit factor. For example,
            ' (200000 - 100000) / 100000 = 1.
            ReDim VAR_GraphData(1).BlocTimes_Value(2, 0)
            VAR_GraphData(1).BlocTimes_Value(1, 0) = (PDOS.P_Eq_Theo_SI - PDOS.Manip_P_Atm_SI) / VAR_InfoGraph_XY(1).UnitYFactor
            VAR_GraphData(1).BlocTimes_Value(2, 0) = (PDOS.P_Init_Theo_SI - PDOS.Manip_P_Atm_SI) / VAR_InfoGraph_XY(1).UnitYFactor
        Else
            'Je ne veux pas de blocs temps
            '-----------------------------
            Navigation.Flag_PDOS_PtheoOnGraph = False
            VAR_GraphData(1).BlocTimes_NbPoints = 0
            ' With a count of 0, the array is only reset to a minimal size.
            ReDim VAR_GraphData(1).BlocTimes_Value(1, 0)
        End If
        ' Actualise_Graph is reached through the shared Indice, so it is set to 1 for the call and
        ' then restored for the caller.
        Indice = 1
        frmVAR_Graph_XY(Indice).Actualise_Graph(False)
        Indice = Indice_Save

    End Sub
	
	''' <summary>
	''' Each text box keeps its format string in AccessibleDescription; this copies those strings
	''' into the matching _F fields of Sample and PDOS, and covers both Initial and Final boxes.
	''' </summary>
	Public Sub Actualise_Format()

        With Sample
            .Length_x_F = txtSampleLength_x.AccessibleDescription
            .Length_y_F = txtSampleLength_y.AccessibleDescription
            .Length_z_F = txtSampleLength_z.AccessibleDescription
            .Length_Other_F = txtOther_SampleLength.AccessibleDescription
            .Diameter_Spherical_F = txtSpherical_SampleDiameter.AccessibleDescription
            .Diameter_Other_F = txtOther_SampleDiameter.AccessibleDescription
            .Sample_Vol_rectangular_F = txtRectangular_Volume.AccessibleDescription
            .Sample_Vol_spherical_F = txtSpherical_Volume.AccessibleDescription
            .Sample_Vol_other_F = txtOther_Volume.AccessibleDescription
            .Porosity_F = txtSamplePorosity.AccessibleDescription
            .Mass_F = txtGranular_Mass.AccessibleDescription
            .Grain_Density_F = txtGranular_GrainDensity.AccessibleDescription
            .Mean_Diameter_F = txtGranular_MeanDiameter.AccessibleDescription
        End With

        With PDOS
            .Cell_Vol_F = txtVolumeExt.AccessibleDescription
            .Cell_Vol_Piston_F = txtVolumePiston.AccessibleDescription
            .Cell_Mass_Filling_F = txtMass_Filling.AccessibleDescription
            .Pressure_Sat_F = txtPressureSat.AccessibleDescription
            .KH_Initial_F = txtKH_Initial.AccessibleDescription
            .KH_Final_F = txtKH_Final.AccessibleDescription
            .KL_Initial_F = txtKL_Initial.AccessibleDescription
            .KL_Final_F = txtKL_Final.AccessibleDescription
            .Echange_Initial_F = txtEchange_Initial.AccessibleDescription
            .Echange_Final_F = txtEchange_Final.AccessibleDescription
            .Fraction_Initial_F = txtFraction_Initial.AccessibleDescription
            .Fraction_Final_F = txtFraction_Final.AccessibleDescription
            .BH_Initial_F = txtBH_Initial.AccessibleDescription
            .BH_Final_F = txtBH_Final.AccessibleDescription
            .CH_Initial_F = txtCH_Initial.AccessibleDescription
            .CH_Final_F = txtCH_Final.AccessibleDescription
            .BL_Initial_F = txtBL_Initial.AccessibleDescription
            .BL_Final_F = txtBL_Final.AccessibleDescription
            .CL_Initial_F = txtCL_Initial.AccessibleDescription
            .CL_Final_F = txtCL_Final.AccessibleDescription
            .Phi_Initial_F = txtPhi_Initial.AccessibleDescription
            .Phi_Final_F = txtPhi_Final.AccessibleDescription
            ' The cost format comes from the error box.
            .Cout_F = txtError.AccessibleDescription
        End With

    End Sub

#End Region

End Class
