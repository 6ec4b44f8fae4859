' Reads the bloc-time grid (flextable) and its unit and option controls into TPF_Defaut.TPF_flow,
' converting every value to SI, and then runs TPF_Moteur. Validate_Renamed is the entry point: it
' cleans the grid, calls Validate_Time to build block durations and the cumulative GEN_Info time
' axis, then calls Validate_ExperimentType to map the remaining columns according to the
' experiment type. Only after that does it compute the optional dimensionless numbers, which read
' the flow and speed arrays those two steps fill. All per-block arrays are 1-based with index 0
' unused, and block i comes from grid row i-1. Problems are gathered into strings and shown with
' MsgBox.
Option Compare Text

Partial Friend Class frmTPF_Exper_BlocTimes
	Inherits System.Windows.Forms.Form
	
	' --------------------------------------------------
	Public Sub Validate_Renamed()
		' --------------------------------------------------
		'UPGRADE_WARNING: Event Validate_Renamed has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        Dim LocCol As Short, LocRow As Short, Local_Msg As String, Local_Nb As Integer, Local_Msg1 As String
		Dim Flag_BlocOK As Boolean
		' With On Error Resume Next, a statement that raises (for example CDbl on non-numeric
		' text) is skipped, and the routine carries on with the previous value still in place.
		On Error Resume Next
		
		With flextable
			' Commits any cell still being edited, so the values read below include the user's
			' last keystroke.
			.EndEdit()
		End With
		
		' Nothing is saved while Flag_ActualiseFrames is set, so a programmatic refresh of the
		' frames does not feed back into TPF_flow.
		If Navigation.Flag_ActualiseFrames = True Then
            Exit Sub
        End If
        ' The form and the simulation are flagged as modified before any data is read, even if
        ' validation stops later on.
        Navigation.Feuille_Focus = FORM_TPF_Exper_BlocTimes
        Navigation.Modif = True
        TPF_Defaut.TPF_Simul.Modif = True
		

		With TPF_Defaut.TPF_flow
			' --------------------------------------------------
			'Cette routine sauvegarde chaque ligne des Bloctimes
			'Elle evalue la duree de la simulation et les valeurs cumulees des temps
			' de chaque Bloctimes.
			' --------------------------------------------------
			.BlocTime_Incremental = OptionTimeIncremental.Checked
			' The unit texts are stored first because every conversion factor below is looked up
			' from these stored units.
			.BlocTime_UnitTime = cboBlocTime_Time_Unit.Text
			.BlocTime_UnitPressure = cboBlocTime_Pressure_Unit.Text
			.BlocTime_UnitSpeed = cboBlocTime_Speed_Unit.Text
			.BlocTime_UnitRate = cboBlocTime_Rate_unit.Text
			'recuperation de l'offset du temps
			.BlocTime_1_Offset_SI = CDbl(TextOffsetTime.Text) * Factor_Time(.BlocTime_UnitTime)


			.BlocTime_Nb = 0
			' One bloc time per grid row; the zero written just before leaves a defined count if
			' reading Rows.Count fails.
			.BlocTime_Nb = flextable.Rows.Count


			If .BlocTime_Nb <= 0 Then
                ' The routine stops before any array is resized, so the previous bloc-time arrays
                ' stay untouched when the grid is empty.
                MsgBox("error: at least 1 bloctime is required")
                Exit Sub
            End If

            ' ReDim (Nb) gives Nb+1 elements and clears them; index 0 is never used, and loops run
            ' from 1 to Nb.
            ReDim .BlocTime_1_SI(.BlocTime_Nb)
			ReDim .BlocTime_1_Cor_SI(.BlocTime_Nb)
			' Preserve keeps earlier per-block values in the NoCor arrays when they are resized,
			' so rows that Validate_Time does not rewrite keep their last value instead of zero.
			ReDim Preserve .BlocTime_1_NoCor_SI(.BlocTime_Nb)
			ReDim .BlocTime_2_SI(.BlocTime_Nb) 'flow rate 1
			ReDim .BlocTime_3_SI(.BlocTime_Nb) 'flow rate 2
			' sauvegarde de la pression capillaire en BlocTime_4_SI
			ReDim .BlocTime_4_SI(.BlocTime_Nb)
			ReDim .BlocTime_5_SI(.BlocTime_Nb)
			ReDim .BlocTime_6_SI(.BlocTime_Nb)
			ReDim Preserve .BlocTime_6_NoCor_SI(.BlocTime_Nb)
			ReDim .BlocTime_7(.BlocTime_Nb)
			ReDim .BlocTime_8_SI(.BlocTime_Nb)
			ReDim .BlocTime_9_SI(.BlocTime_Nb)
			ReDim .BlocTime_10_SI(.BlocTime_Nb)
			ReDim .BlocTime_11_SI(.BlocTime_Nb)
			ReDim .BlocTime_12_SI(.BlocTime_Nb)
            ReDim .BlocTime_13_SI(.BlocTime_Nb)


            If .EOR_enabled = True Then
                ' Concentration and EOR units are read only when those features are on; otherwise
                ' the stored units from a previous validation stay as they were.
                .BlocTime_UnitC = cboBlocTime_C_Unit.Text
            End If
            If .BlocTime_EOR_Show_Cols Then
                .BlocTime_UnitIFT = cboBlocTime_IFT_Unit.Text
                .BlocTime_UnitViscosity = cboBlocTime_Viscosity_Unit.Text
            End If

			' The dimensionless-number arrays are resized and cleared on every validation, so a
			' number whose checkbox is off reads as zero for every block.
			ReDim .BondNumber_SI(.BlocTime_Nb)
			ReDim .CapillaryNumber_SI(.BlocTime_Nb)
			ReDim .CapillaryPressure_SI(.BlocTime_Nb)
			ReDim .RapoportNumber_SI(.BlocTime_Nb)


			' The validated flag is cleared each time the time series is rebuilt here.
			GEN_Info.Time_VP_validated = False
            'pression externe (pression aval)
            'on prend la pression choisie dans les options capillaires
            For LocRow = 1 To .BlocTime_Nb
                ' Every block starts with the external (downstream) pressure as its pressure
                ' value.
                .BlocTime_4_SI(LocRow) = .ExternalPressure_SI

                ' nettoyage des data grid
                For LocCol = 1 To flextable.Columns.Count - 1
                    ' LocCol runs from 1 to Columns.Count-1, so grid columns 0 to Count-2 are
                    ' cleaned and the last column is left as typed.
                    With flextable.Item(LocCol - 1, LocRow - 1)
                        ' Appending "" turns an empty (Nothing) cell into a string, so loIsNumeric
                        ' and the write-back always get a string.
                        Dim v1 As String = .Value & ""
                        Dim v2 As Boolean = loIsNumeric(v1)
                        .Value = v1
                        If Not v2 Then
                            ' Any non-numeric cell becomes "0", so the later conversions read zero
                            ' for it instead of skipping it.
                            flextable.Item(LocCol - 1, LocRow - 1).Value = "0"
                        End If
                    End With
                Next LocCol
            Next

            ' attribution des colonnes du DataGrid à leur parametre
            Validate_Time()

            ' This must run after Validate_Time and before the number calculations below, because
            ' Rapoport uses BlocTime_2_SI and Bond uses BlocTime_6_SI, both of which it fills.
            Validate_ExperimentType()

            Local_Msg = Nothing
			Local_Msg1 = Nothing
            'Input 2004/03/22 --->
            If CheckCapillaryNumber.Visible And CheckCapillaryNumber.CheckState Then
                .IFT_U = cboUnit_IFT.Text
                Value = CDbl(txtIFT.Text)
                ' IFT and contact angle are converted to SI here, just before the calculation that
                ' needs them; the Bond branch repeats the same reads for the case where only that
                ' box is checked.
                .IFT_SI = Value * Factor_Unit("IFT", .IFT_U)
                .Theta_U = cboUnit_Theta.Text
                Value = CDbl(txtTheta.Text)
                .Theta_SI = Value * Factor_Unit("angle", .Theta_U)
                Calculate_CapillaryNumber()
            End If

            ' RapoportNumber_SI
            If CheckRapoportNumber.Visible And CheckRapoportNumber.CheckState Then
                Calculate_RapoportNumber()
            End If

            ' BondNumber_SI
            If CheckBondNumber.Visible And CheckBondNumber.CheckState Then
                .IFT_U = cboUnit_IFT.Text
                Value = CDbl(txtIFT.Text)
                .IFT_SI = Value * Factor_Unit("IFT", .IFT_U)
                .Theta_U = cboUnit_Theta.Text
                Value = CDbl(txtTheta.Text)
                .Theta_SI = Value * Factor_Unit("angle", .Theta_U)
                ' Local_Msg is passed ByRef and comes back holding any missing-data text, which is
                ' shown together with the capillary-pressure text below.
                Calculate_BondNumber(Local_Msg)
            End If

            ' CapillaryPressure_SI
            If CheckPcInletFace.Visible And CheckPcInletFace.CheckState Then
                .CapillaryPressure_U = cboUnit_Pc.Text
                Calculate_CapillaryPressureInletFace(Local_Msg1)
            End If
			' Under VB string comparison Nothing equals "", so a box appears only when at least
			' one of the two messages has text; both are joined into one box.
			If Local_Msg <> Nothing Or Local_Msg1 <> Nothing Then MsgBox(Local_Msg & Local_Msg1)
			
			' ainsi les frames associees sont reinitialisees quand on a changé les BlocTimes
			'_____________________________________________________________________________
			Actualise_Format()
            Navigation.Feuille_Focus = FORM_TPF_Exper_BlocTimes
            ' Modif_bloctimes is True only while TPF_Moteur runs and is reset right after it
            ' returns.
            Navigation.Modif_bloctimes = True
            TPF_Moteur()
            Navigation.Modif_bloctimes = False
            'UPGRADE_WARNING: Couldn't resolve default property of object Feuille_Visible(13). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If Navigation.Feuille_Visible(FORM_GEN_ASCII) = True Then frmGEN_Ascii.CheckBoxTimePerBlockTime.Enabled = TPF_Defaut.TPF_flow.BlocTime_Nb > 0 And TPF_Defaut.TPF_flow.BlocTime_1_SI(1) > 0
		End With
    End Sub

    ''' <summary>
    ''' Maps grid columns 1 and 2 (and the trailing EOR and concentration columns) to TPF_flow
    ''' arrays, with the meaning and unit of each column chosen by ExperimentType and
    ''' ExperimentSousType_In.
    ''' </summary>
    Private Sub Validate_ExperimentType()
        Dim i As Short
        Dim j As Short
        Dim LocMult(1) As Double
        Dim LocArray() As Double
        Dim Local_Msg(1) As String
        Dim Local_MsgTot As String = ""
        Dim MsgValueNeg(1) As Boolean
        Dim Varfraction As Double
        Dim lux As String

        On Error Resume Next

        ' Les indices du tableau LocMult correspondent aux 2 débits quand concerne:
        ' 0; les débits directs, 1; les débits reversés pour vérifier leur signe

        For i = 0 To 1
            ' Index 0 stands for grid column 1 and index 1 for grid column 2; a multiplier of -1
            ' marks the column as not converted, and MsgValueNeg says whether a negative value is
            ' reported.
            Local_Msg(i) = "error  flow rate must be positive"
            LocMult(i) = -1
            MsgValueNeg(i) = False
        Next

        With TPF_Defaut.TPF_flow
            ' Définition des facteurs de conversion LocMult pour chaque type d'expérience
            Select Case .ExperimentType
                Case "customized", "KrSS"
                    Select Case .ExperimentSousType_In
                        Case "QnQr"
                            ' In QnQr both columns are flow rates, and both are checked for sign.
                            LocMult(0) = Factor_Unit("flowrate", .BlocTime_UnitRate)
                            LocMult(1) = Factor_Unit("flowrate", .BlocTime_UnitRate)
                            MsgValueNeg(0) = True
                            MsgValueNeg(1) = True
                        Case "QnPr", "PnQr"
                            ' In QnPr and PnQr, column 1 is converted as a pressure and only
                            ' column 2, a flow rate, is checked for sign.
                            LocMult(0) = Factor_Unit("pressure", .BlocTime_UnitPressure)
                            LocMult(1) = Factor_Unit("flowrate", .BlocTime_UnitRate)
                            MsgValueNeg(1) = True
                    End Select

                Case "KrUSS"
                    Select Case .ExperimentSousType_In
                        Case "QnQr"
                            LocMult(0) = Factor_Unit("flowrate", .BlocTime_UnitRate)
                            MsgValueNeg(0) = True

                        Case "PnQr", "QnPr"
                            ' For KrUSS only column 1 is converted; LocMult(1) stays -1, so
                            ' BlocTime_3_SI keeps the cleared array from Validate_Renamed.
                            LocMult(0) = Factor_Unit("pressure", .BlocTime_UnitPressure)
                    End Select

                Case "SDM_Pos", "SDM_Neg"
                    LocMult(0) = Factor_Unit("flowrate", .BlocTime_UnitRate)
                    MsgValueNeg(0) = True

                Case "PorousPlate"
                    LocMult(0) = Factor_Unit("pressure", .BlocTime_UnitPressure)
                    ' Both columns are pressures, and neither is checked for sign.
                    LocMult(1) = LocMult(0)

                Case "centri"
                    ' validation du champ  SpeedFromData ou VitesseMontee
                    For i = 1 To .BlocTime_Nb
                        ' For centri, column 1 holds speeds that go into BlocTime_6_SI; both
                        ' multipliers stay -1, so the flow-rate loop below converts nothing for
                        ' this type.
                        If loIsNumeric(flextable.Item(1, i - 1).Value) Then .BlocTime_6_SI(i) = CDbl(flextable.Item(1, i - 1).Value) * Factor_Speed(.BlocTime_UnitSpeed)
                    Next

                    ' CheckState Checked is 1, and negating it gives -1, VB's True; Unchecked
                    ' gives 0, which is False.
                    .Vitesse_Montee_On = -CheckVitesseMontee.CheckState
                    If .Vitesse_Montee_On Then
                        .Vitesse_Montee_SI = CDbl(TextVitesseMontee.Text) * Factor_Speed("rpm")
                    End If

                    .Centri_Speed_From_Data = OptionCentriSpeedFrom(0).Checked

                Case "spontaneous", "gravity"
                    'do nothing
                Case Else
                    ' An unknown type only shows a message; the loops below still run with both
                    ' multipliers at -1, so no flow column is converted.
                    MsgBox("type of displacement non implemented")


            End Select
            'Conversion du DataGrid en Bloctimes_SI
            For i = 0 To 1
                ' Only columns given a positive multiplier by the Select above are converted.
                If LocMult(i) > 0 Then
                    ' A fresh zeroed array for each column, so a cell that is not numeric leaves 0
                    ' for that block.
                    ReDim LocArray(.BlocTime_Nb)
                    For j = 1 To .BlocTime_Nb
                        With flextable.Item(1 + i, j - 1)
                            Dim v1 As String = .Value & ""
                            Dim v2 As Boolean = loIsNumeric(v1)
                            .Value = v1
                            If v2 Then
                                LocArray(j) = CDbl(flextable.Item(1 + i, j - 1).Value) * LocMult(i)
                                ' MsgValueNeg(i) is reset after the first negative value, so each
                                ' column adds its message at most once; two negative columns give
                                ' two lines joined by vbCrLf.
                                If MsgValueNeg(i) And LocArray(j) < 0 Then
                                    If Local_MsgTot = "" Then
                                        Local_MsgTot = Local_Msg(i)
                                    Else
                                        Local_MsgTot = Local_MsgTot & vbCrLf & Local_Msg(i)
                                    End If
                                    MsgValueNeg(i) = False
                                End If
                            End If
                        End With
                    Next
                    ' affectation à .BlocTime_x_SI
                    If i = 0 Then 'i = 0 => flow rate
                        ' The target is resized to LocArray's length (Nb+1) and replaced
                        ' wholesale, index 0 included.
                        ReDim .BlocTime_2_SI(LocArray.Length - 1)
                        Array.Copy(LocArray, .BlocTime_2_SI, LocArray.Length)
                    Else 'sinon alors flow rate back
                        ReDim .BlocTime_3_SI(LocArray.Length - 1)
                        Array.Copy(LocArray, .BlocTime_3_SI, LocArray.Length)
                    End If
                End If
            Next

            ' -- Récupération des données colonne propres aux options avancées de flowambler ------------
            ' On implemente les colonnes correspondants aux injections d'eau et de phase non-mouillante
            If .BlocTime_EOR_Show_Cols Then
                ' The last three grid columns map in order to IFT (BlocTime_8_SI) and the two
                ' viscosities (BlocTime_9_SI and BlocTime_10_SI); LocMult(0) is reused as the
                ' factor for the current column.
                For i = 0 To 2 '"Interfacial Tension", "Viscosity Of Brine", "Viscosity Of phase non-mouillante"
                    ReDim LocArray(.BlocTime_Nb)
                    Select Case i
                        Case 0
                            LocMult(0) = Factor_Unit("IFT", .BlocTime_UnitIFT)
                        Case Else
                            LocMult(0) = Factor_Unit("viscosity", .BlocTime_UnitViscosity)
                    End Select
                    For j = 1 To .BlocTime_Nb
                        ' Columns.Count-3+i addresses the last three columns; with 12 columns, i =
                        ' 0, 1, 2 reads columns 9, 10, 11.
                        With flextable.Item(flextable.Columns.Count - 3 + i, j - 1)
                            Dim v1 As String = .Value & ""
                            Dim v2 As Boolean = loIsNumeric(v1)
                            .Value = v1
                            If v2 Then LocArray(j) = CDbl(flextable.Item(flextable.Columns.Count - 3 + i, j - 1).Value) * LocMult(0)
                        End With
                    Next

                    Select Case i
                        Case 0
                            ReDim .BlocTime_8_SI(LocArray.Length - 1)
                            Array.Copy(LocArray, .BlocTime_8_SI, LocArray.Length)
                        Case 1
                            ReDim .BlocTime_9_SI(LocArray.Length - 1)
                            Array.Copy(LocArray, .BlocTime_9_SI, LocArray.Length)
                        Case 2
                            ReDim .BlocTime_10_SI(LocArray.Length - 1)
                            Array.Copy(LocArray, .BlocTime_10_SI, LocArray.Length)
                    End Select
                Next i
            End If


            ' Récupération des concentrations des phases injectés
            If .EOR_enabled = True Then
                LocMult(0) = Factor_Unit("concentration", .BlocTime_UnitC)
                ' The concentration columns are the last N_Species+1 in the grid; with N_Species =
                ' 2 and 10 columns, i = 0..2 reads columns 7, 8, 9. All of them use the single
                ' concentration unit.
                For i = 0 To TPF_EOR.N_Species
                    '-- !! Coefficients concernant colonnes correspondants à la concentration 3 phases (water, non-wet, 3rd phase) inj ------------
                    ReDim LocArray(.BlocTime_Nb)
                    For j = 1 To .BlocTime_Nb
                        With flextable.Item(flextable.Columns.Count - (TPF_EOR.N_Species + 1) + i, j - 1)
                            Dim v1 As String = .Value & ""
                            Dim v2 As Boolean = loIsNumeric(v1)
                            .Value = v1
                            If v2 Then LocArray(j) = CDbl(flextable.Item(flextable.Columns.Count - (TPF_EOR.N_Species + 1) + i, j - 1).Value) * LocMult(0)
                        End With
                    Next

                    ' Species 0 to 5 go to BlocTime_8_SI through BlocTime_13_SI, and a higher
                    ' index is read but not stored; when the EOR columns above are also shown,
                    ' this block runs later and replaces arrays 8 to 10.
                    Select Case i
                        Case 0
                            ReDim .BlocTime_8_SI(LocArray.Length - 1)
                            Array.Copy(LocArray, .BlocTime_8_SI, LocArray.Length)
                        Case 1
                            ReDim .BlocTime_9_SI(LocArray.Length - 1)
                            Array.Copy(LocArray, .BlocTime_9_SI, LocArray.Length)
                        Case 2
                            ReDim .BlocTime_10_SI(LocArray.Length - 1)
                            Array.Copy(LocArray, .BlocTime_10_SI, LocArray.Length)
                        Case 3
                            ReDim .BlocTime_11_SI(LocArray.Length - 1)
                            Array.Copy(LocArray, .BlocTime_11_SI, LocArray.Length)
                        Case 4
                            ReDim .BlocTime_12_SI(LocArray.Length - 1)
                            Array.Copy(LocArray, .BlocTime_12_SI, LocArray.Length)
                        Case 5
                            ReDim .BlocTime_13_SI(LocArray.Length - 1)
                            Array.Copy(LocArray, .BlocTime_13_SI, LocArray.Length)
                    End Select
                Next i
            End If

            ' All sign messages gathered for both columns are shown together at the end.
            If Local_MsgTot <> Nothing Then MsgBox(Local_MsgTot)
        End With
    End Sub


    ''' <summary>
    ''' Builds per-block durations in BlocTime_1_NoCor_SI from grid column 0, the total Duration_SI,
    ''' and the cumulative time axis GEN_Info.BlocTimes_T.
    ''' </summary>
    Private Sub Validate_Time()
        Dim i As Short
        Dim LocMult As Double
        Dim Local_Msg As String
        Dim MsgValueNeg As Boolean

        With TPF_Defaut.TPF_flow
            ' -------------------------------------------------------------
            ' Time Serie (colone 1)

            'Conversion du DataGrid en Bloctimes_SI
            Local_Msg = ""

            LocMult = Factor_Unit("time", .BlocTime_UnitTime)
            ' In incremental mode each cell is already the length of its block and is only scaled
            ' to SI.
            If .BlocTime_Incremental Then
                For i = 1 To .BlocTime_Nb
                    If loIsNumeric(flextable.Item(0, i - 1).Value) Then .BlocTime_1_NoCor_SI(i) = CDbl(flextable.Item(0, i - 1).Value) * LocMult
                Next
            Else
                ' In cumulative mode the first cell is taken as the first block's duration, and
                ' each later block is the difference from the row above: times 0, 10, 25 min give
                ' durations 0, 10 and 15 min, times LocMult.
                i = 1
                If loIsNumeric(flextable.Item(0, i - 1).Value) Then
                    Value = flextable.Item(0, i - 1).Value
                    .BlocTime_1_NoCor_SI(i) = Value * LocMult
                End If

                If .BlocTime_Nb > 1 Then
                    For i = 2 To .BlocTime_Nb
                        .BlocTime_4_SI(i) = .ExternalPressure_SI

                        ' A difference is computed only when both neighbouring cells are numeric;
                        ' otherwise the preserved previous value of that block stays.
                        If loIsNumeric(flextable.Item(0, i - 1).Value) And loIsNumeric(flextable.Item(0, i - 2).Value) Then
                            Value = (CDbl(flextable.Item(0, i - 1).Value) - CDbl(flextable.Item(0, i - 2).Value)) * LocMult
                            .BlocTime_1_NoCor_SI(i) = Value
                        End If
                    Next i
                End If
            End If

            .Duration_SI = 0

            For i = 1 To .BlocTime_Nb
                ' The total duration is the sum of block durations, so with durations 5 and 10 s
                ' Duration_SI is 15 s; the offset read in Validate_Renamed is not added here.
                .Duration_SI = .Duration_SI + .BlocTime_1_NoCor_SI(i)
            Next i

            MsgValueNeg = False
            ' Time negatif....?
            If .BlocTime_Nb > 0 Then
                ' The time axis has one more point than there are blocks: it starts at 0 and adds
                ' each duration, so durations 5 and 10 give BlocTimes_T = 0, 5, 15, with
                ' BlocTimes_Nb set to 3.
                GEN_Info.BlocTimes_Nb = .BlocTime_Nb + 1
                ReDim GEN_Info.BlocTimes_T(.BlocTime_Nb + 1)
                GEN_Info.BlocTimes_T(1) = 0
                For i = 1 To .BlocTime_Nb
                    Value = GEN_Info.BlocTimes_T(i) + .BlocTime_1_NoCor_SI(i)
                    GEN_Info.BlocTimes_T(i + 1) = Value
                    ' Negative durations are reported only in incremental mode; a decreasing
                    ' cumulative series gives a negative difference without a message.
                    If .BlocTime_1_NoCor_SI(i) < 0 And .BlocTime_Incremental Then
                        Local_Msg = "Time must be  positive."
                        MsgValueNeg = True
                    End If
                Next i
            End If
            If MsgValueNeg Then MsgBox(Local_Msg)
        End With
    End Sub

    ' -------------------------------------------------------
	Private Sub txtIFT_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIFT.Enter
		' -------------------------------------------------------
		SelectAllText(ActiveControl)
	End Sub
	
	' -------------------------------------------------------
	Private Sub txtIFT_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtIFT.Validating
		' -------------------------------------------------------
		
		Dim LocString As String
		
		' While frames are being refreshed the text is not read back, so no stored value changes.
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		TPF_Defaut.TPF_flow.IFT_U = cboUnit_IFT.Text
		' The unit is stored even when the text is not numeric, but IFT_SI keeps its previous
		' value in that case.
		If Not loIsNumeric(txtIFT.Text) Then Exit Sub
		Value = CDbl(txtIFT.Text)
		TPF_Defaut.TPF_flow.IFT_SI = Value * Factor_Unit("IFT", TPF_Defaut.TPF_flow.IFT_U)
		
		' The shown text is reformatted with IFT_F, and the same format string is kept in
		' AccessibleDescription.
		txtIFT.Text = Format(Value, TPF_Defaut.TPF_flow.IFT_F)
		txtIFT.AccessibleDescription = TPF_Defaut.TPF_flow.IFT_F
	End Sub
	
	' --------------------------------------------------
	Private Sub Calculate_BondNumber(ByRef Local_Msg As String)
		' --------------------------------------------------
		' Ce programme calcule le nombre de Bond qui compare la force gravitationnelle
		' aux forces capillaires.
		' Bo = (densityW - DensityO).g.K/gamma > 1d-4
		' 2 equations possibles:
		' Bo = (densityW - DensityO).g.K/gamma  > 1d-4
		'    = (densityW - DensityO).g.R2/(gamma.COS(THETA))
		' In SI units  dSi.gSi (m/s2).m2.m/gamma! .
		Dim i As Integer
		
		On Error Resume Next
		
		' Local_Msg is ByRef and is cleared first, so the caller receives only this call's
		' messages; it is shown by Validate_Renamed, not here.
		Local_Msg = Nothing
        ' ___________________________________________________________
        'Verification du forages de data
        If Sample.Permeability_Abs_SI <= 0 Then Local_Msg = "Absolute permeability" & vbCrLf
        If TPF_Defaut.TPF_flow.Centri_Radius_SI <= 0 Then Local_Msg = Local_Msg & "Average radius" & vbCrLf
        ' Abs(...) <= 0 holds only for exactly equal densities, which would make the number zero.
        If System.Math.Abs(GEN_Defaut.RefFluid.Density_SI - NonRefFluid.Density_SI) <= 0 Then Local_Msg = Local_Msg & RefFluid.Name & " and " & NonRefFluid.Name & " densities" & vbCrLf
        If TPF_Defaut.TPF_flow.IFT_SI <= 0 Then Local_Msg = Local_Msg & "interfacial tension" & vbCrLf

        If Local_Msg <> Nothing Then
            ' When any input is missing, a header is added and no number is computed, so
            ' BondNumber_SI keeps the zeros from Validate_Renamed.
            Local_Msg = "Data missing for bond number calculation:" & vbCrLf & Local_Msg & vbCrLf
        Else
            ' Math.Cos takes radians, so Theta_SI is used as an angle in radians; a cosine within
            ' 1e-10 of zero is rejected before it can be used as a divisor.
            If System.Math.Abs(System.Math.Cos(TPF_Defaut.TPF_flow.Theta_SI)) <= 0.0000000001 Then
                Local_Msg = Local_Msg & "The contact angle cannot be 90 degree for calculation of the Bond number -- division by zero" & vbCrLf
            Else
            With TPF_Defaut.TPF_flow
                For i = 1 To .BlocTime_Nb
                    ' Per block: Abs(K · ω² · R · (ρref − ρnonref) / (IFT · cos θ)), where ω is
                    ' BlocTime_6_SI, filled from the speed column in the centri case; Abs keeps
                    ' the result positive whichever fluid is denser.
                    .BondNumber_SI(i) = System.Math.Abs(Sample.Permeability_Abs_SI * System.Math.Pow(.BlocTime_6_SI(i), 2) * .Centri_Radius_SI * (RefFluid.Density_SI - NonRefFluid.Density_SI) / (.IFT_SI * System.Math.Cos(.Theta_SI)))
                Next i
            End With
            End If
        End If
	End Sub
	
    ' --------------------------------------------------
    Private Sub Calculate_RapoportNumber()
        ' --------------------------------------------------

        Dim i As Integer
        ' Unlike the Bond routine, this one shows its own missing-data message instead of
        ' returning it to the caller.
        Dim LocMsg As String = Nothing
        Dim LocUsed_Viscosity As Double = 0
        Dim DarcyVelocity_SI As Double

        On Error Resume Next

        '___________________________________________________________
        ' Verification du forages de data
        If Sample.Porosity_SI <= 0 Then LocMsg = "Porosity" & vbCrLf
        If Sample.Length_SI <= 0 Then LocMsg = LocMsg & "Sample length" & vbCrLf
        If Sample.Section_SI <= 0 Then LocMsg = LocMsg & "Sample section" & vbCrLf
        If RefFluid.Viscosity_SI <= 0 Then LocMsg = LocMsg & "Ref Fluid viscosity" & vbCrLf
        If NonRefFluid.Viscosity_SI <= 0 Then LocMsg = LocMsg & "NonRef Fluid viscosity" & vbCrLf

        ' _________________________________________________________
        ' error message data are missing
        If LocMsg <> Nothing Then
            LocMsg = "Data missing for bond number calculation:" & vbCrLf & LocMsg
            MsgBox(LocMsg)
        Else
            ' attibution of the viscosity in function of displacement type
            ' we consider that the pore is partially filled by non-refluid
            ' so as a first order approximation, we consider that the velocity of non-refluid is = VDarcy 
            ' so Rapoport number is function of viscosity of non-ref-fluid for a drainage
            ' for imbibition it is the viscosity of phase mobilized which is the Water

            ' calculation of Rapoport Number

            ' ------------------------------------------------------------------------------

            With TPF_Defaut.TPF_flow
                ' Drainage uses the non-reference fluid's viscosity; any other displacement type
                ' uses the reference fluid's viscosity.
                If .DisplacementType = "drainage" Then
                    LocUsed_Viscosity = NonRefFluid.Viscosity_SI 'We consider that the pore is partially filled by non-refluid, so as a first order approximation, we consider that the velocity of non-refluid is =VDarcy so Rapoport number is function of viscosity of non-ref-fluid
                Else
                    LocUsed_Viscosity = RefFluid.Viscosity_SI ' As a first order approximation, we consider that the velocity of refluid is =VDarcy
                End If

                ' Loop for  .BlocTime_Nb 
                For i = 1 To .BlocTime_Nb
                    ' Each SI value is divided by its unit factor to get back cm, cp, cm3/min, cm2
                    ' and a fraction, so the result is L·μ·q/(A·φ) in those units: L = 5 cm, μ = 1
                    ' cp, q = 1 cm3/min, A = 10 cm2, φ = 0.2 gives 5·1·1/(10·0.2) = 2.5.
                    DarcyVelocity_SI = Sample.Length_SI / Factor_Unit("length", "cm") * LocUsed_Viscosity / Factor_Unit("viscosity", "cp") * .BlocTime_2_SI(i) / Factor_Unit("flowrate", "cm3/min") / (Sample.Section_SI / Factor_Unit("section", "cm2")) / (Sample.Porosity_SI / Factor_Unit("porosity", "frac."))
                    ' The flow term comes from BlocTime_2_SI, the column-1 array that
                    ' Validate_ExperimentType fills, so this must run after it; the value is
                    ' stored unchanged as RapoportNumber_SI.
                    .RapoportNumber_SI(i) = DarcyVelocity_SI
                Next i
            End With
        End If
    End Sub
End Class
