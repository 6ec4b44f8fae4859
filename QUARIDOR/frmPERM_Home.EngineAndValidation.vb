' Converts the steady-state permeability measurements held in PERM_Misc.Permeability into SI data
' sets, reference scales and dimensionless vectors, and runs the redraw, window-closing and focus
' logic of the permeability home form. Validate_Renamed reads the display temperature and, when
' Navigation.FlagCallMoteur is set, calls PERM_Moteur. PERM_Moteur must run
' PERM_Corrections_Temperature before PERM_Calcul_vecteurs_SI, because the latter reads the
' reference density and viscosity that the former sets. Data is passed through shared structures
' such as VAR_DataPoints and VAR_DisplayGraph_XY, selected by the shared Indice, which PERM_Moteur
' saves and restores around its calls. Option Compare Text makes every string comparison in the
' file case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

Partial Friend Class frmPERM_Home
	Inherits System.Windows.Forms.Form
	
	
    ''' <summary>
    ''' Builds the SI curves from raw points, picks the point with the largest net flow as
    ''' reference, and derives the reference permeability and the dimensionless vectors from it. It
    ''' reads Calcul_Rho_Ref, Calcul_Mu_Ref and Calcul_Mu, so PERM_Corrections_Temperature must have
    ''' run first.
    ''' </summary>
    Public Sub PERM_Calcul_vecteurs_SI()
        '------------------------------------------------------------------------------
        '	Calculate the steady state vectors in SI units
        '
        '	Input:
        '	------
        '	PERM_Misc.Permeability
        '
        '	Output:
        '	-------
        '
        '------------------------------------------------------------------------------
        Dim N As Integer
        Dim Indice_Point As Integer
        Dim Deltap As Double
        Dim Rho As Double
        Dim Mu As Double
        Dim P1 As Double
        Dim P2 As Double
        Dim PQ As Double
        Dim PatmRef As Double
        Dim Message As String
        Dim RhoRef As Double
        Dim MuRef As Double
        Dim Dp As Double
        Dim Q As Double
        Dim Patm As Double
        Dim Flag_Measurement_Error As Boolean
        Dim S As Double
        Dim PointReference As Integer
        ' With On Error Resume Next, a failing statement is skipped and the routine carries on
        ' with the next one, so partial results are possible.
        On Error Resume Next
        Flag_Measurement_Error = False
        Message = ""
        With PERM_Misc.Permeability
            N = .Number_Of_Points
            ' With no points there is nothing to scale, and the previous data sets and reference
            ' values are left untouched.
            If N = 0 Then Exit Sub
            ' Only two of the three pressure channels may be measured; the third is derived from
            ' them, so all three at once is rejected before anything is written.
            If .Data_Pin_Measured And .Data_Pout_Measured And .Data_DP_Measured Then
                Message = "error: P_in, P_out, and DP cannot be measured simultaneously"
                MsgBox(Message)
                Exit Sub
            End If
            If .Data_Pin_Measured And .Data_DP_Measured Then
                For Indice_Point = 1 To N
                    ' Stores Pout already offset-corrected: (Pin - PinOffset) - (DP - DPOffset).
                    ' For example Pin=200000, PinOffset=1000, DP=50000, DPOffset=500 gives 149500.
                    ' The Pout offset is then zeroed so later subtractions of it do nothing.
                    .Data_Pout_SI(Indice_Point) = .Data_Pin_SI(Indice_Point) - .Data_DP_SI(Indice_Point) - .Data_Pin_Offset_SI + .Data_DP_Offset_SI
                Next Indice_Point
                .Data_Pout_Offset_SI = 0
            End If
            If .Data_Pout_Measured And .Data_DP_Measured Then
                For Indice_Point = 1 To N
                    ' Pin becomes (Pout - PoutOffset) + (DP - DPOffset), already corrected, which
                    ' is why the Pin offset is zeroed on the next step.
                    .Data_Pin_SI(Indice_Point) = .Data_Pout_SI(Indice_Point) + .Data_DP_SI(Indice_Point) - .Data_Pout_Offset_SI - .Data_DP_Offset_SI
                Next Indice_Point
                .Data_Pin_Offset_SI = 0
            End If
            If .Data_Pout_Measured And .Data_Pin_Measured Then
                ' With both pressures measured, the differential is always recomputed from them,
                ' so its offset is cleared.
                .Data_DP_Offset_SI = 0
            End If
            If .Data_FlowRate_Type = "mass" Then
                ' Mass flow becomes volume flow by dividing by the reference density. If that
                ' density is not positive, the conversion is skipped and the existing volume flows
                ' stay as they are.
                If .Calcul_Rho_Ref > 1.0E-30 Then
                    For Indice_Point = 1 To N
                        .Data_Qvol_SI(Indice_Point) = .Data_Qmass_SI(Indice_Point) / .Calcul_Rho_Ref
                    Next Indice_Point
                    .Data_Qvol_Offset_SI = .Data_Qmass_Offset_SI / .Calcul_Rho_Ref
                End If
            End If
            ' Set 1 (liquid) or set 2 (gas) holds the pressure-drop curve against net flow. Row 1
            ' of Values_SI is x, row 2 is y and row 3 is a weight of 1; row 0 is unused.
            Select Case PERM_Misc.PermFluid.Type_Fluid
                Case "liquid"
                    ' Indice is set before DataPoints_MinMax and GEN_DataPoints_to_EditPoints
                    ' because both take no arguments and are called right after the set is filled.
                    Indice = 1
                    VAR_DataPoints(Indice).NbPoints = N
                    ' ReDim Preserve may only change the last bound, so the three rows stay fixed
                    ' and the column count follows N.
                    ReDim Preserve VAR_DataPoints(Indice).Values_SI(3, N)
                    For Indice_Point = 1 To N
                        VAR_DataPoints(Indice).Values_SI(1, Indice_Point) = .Data_Qvol_SI(Indice_Point) - .Data_Qvol_Offset_SI
                        VAR_DataPoints(Indice).Values_SI(2, Indice_Point) = .Data_Pin_SI(Indice_Point) - .Data_Pout_SI(Indice_Point) - .Data_Pin_Offset_SI + .Data_Pout_Offset_SI
                        If .Tubing_Renamed Then
                            ' The tubing loss is linear in flow (Tubing_Poiseuille times net flow)
                            ' and is removed from the measured drop, leaving the drop across the
                            ' sample alone.
                            Deltap = .Tubing_Poiseuille * (.Data_Qvol_SI(Indice_Point) - .Data_Qvol_Offset_SI)
                            VAR_DataPoints(Indice).Values_SI(2, Indice_Point) = VAR_DataPoints(Indice).Values_SI(2, Indice_Point) - Deltap
                        End If
                        VAR_DataPoints(Indice).Values_SI(3, Indice_Point) = 1
                    Next Indice_Point
                    DataPoints_MinMax()
                    GEN_DataPoints_to_EditPoints()
                    VAR_InfoProperties(Indice).Analytical_Type = "linear"
                Case "gas"
                    Indice = 2
                    VAR_DataPoints(Indice).NbPoints = N
                    ReDim Preserve VAR_DataPoints(Indice).Values_SI(3, N)
                    For Indice_Point = 1 To N
                        VAR_DataPoints(Indice).Values_SI(1, Indice_Point) = .Data_Qvol_SI(Indice_Point) - .Data_Qvol_Offset_SI
                        P1 = .Data_Pin_SI(Indice_Point) - .Data_Pin_Offset_SI
                        P2 = .Data_Pout_SI(Indice_Point) - .Data_Pout_Offset_SI
                        PQ = .Data_PQ_SI(Indice_Point) - .Data_PQ_Offset_SI
                        PatmRef = .Data_Patm_SI(Indice_Point) - .Data_Patm_Offset_SI
                        ' The gas drop uses absolute pressures: (P1+Patm)^2 - (P2+Patm)^2, divided
                        ' by 2(PQ+Patm). For example P1=100000, P2=0, PQ=0 and Patm=100000 give
                        ' (4e10-1e10)/2e5 = 150000.
                        Deltap = (P1 + PatmRef) * (P1 + PatmRef) - (P2 + PatmRef) * (P2 + PatmRef)
                        If PQ + PatmRef > 1.0E-30 Then
                            Deltap = Deltap / (2 * (PQ + PatmRef))
                        Else
                            ' A non-positive absolute reference pressure cannot divide, so 1E+100
                            ' is stored as a value far outside any real range.
                            Deltap = 1.0E+100
                        End If
                        If .Tubing_Renamed Then
                            ' The tubing term is halved here, unlike the liquid case.
                            Deltap = Deltap - .Tubing_Poiseuille * (.Data_Qvol_SI(Indice_Point) - .Data_Qvol_Offset_SI) / 2
                        End If
                        VAR_DataPoints(Indice).Values_SI(2, Indice_Point) = Deltap
                        VAR_DataPoints(Indice).Values_SI(3, Indice_Point) = 1
                    Next Indice_Point
                    DataPoints_MinMax()
                    GEN_DataPoints_to_EditPoints()
                    VAR_InfoProperties(Indice).Analytical_Type = "linear"
            End Select
            ' Sets 3 and 4 hold the net inlet and net outlet pressure against net flow, and are
            ' built for both fluids.
            Indice = 3
            VAR_DataPoints(Indice).NbPoints = N
            ReDim Preserve VAR_DataPoints(Indice).Values_SI(3, N)
            For Indice_Point = 1 To N
                VAR_DataPoints(Indice).Values_SI(1, Indice_Point) = .Data_Qvol_SI(Indice_Point) - .Data_Qvol_Offset_SI
                VAR_DataPoints(Indice).Values_SI(2, Indice_Point) = .Data_Pin_SI(Indice_Point) - .Data_Pin_Offset_SI
                VAR_DataPoints(Indice).Values_SI(3, Indice_Point) = 1
            Next Indice_Point
            DataPoints_MinMax()
            GEN_DataPoints_to_EditPoints()
            VAR_InfoProperties(Indice).Analytical_Type = "linear"
            Indice = 4
            VAR_DataPoints(Indice).NbPoints = N
            ReDim Preserve VAR_DataPoints(Indice).Values_SI(3, N)
            For Indice_Point = 1 To N
                VAR_DataPoints(Indice).Values_SI(1, Indice_Point) = .Data_Qvol_SI(Indice_Point) - .Data_Qvol_Offset_SI
                VAR_DataPoints(Indice).Values_SI(2, Indice_Point) = .Data_Pout_SI(Indice_Point) - .Data_Pout_Offset_SI
                VAR_DataPoints(Indice).Values_SI(3, Indice_Point) = 1
            Next Indice_Point
            DataPoints_MinMax()
            GEN_DataPoints_to_EditPoints()
            VAR_InfoProperties(Indice).Analytical_Type = "linear"
            ' The reference point is the one with the largest strictly positive net flow. With
            ' ties the first one is kept, and if no flow is positive PointReference stays 0 and
            ' Calcul_Q_Ref stays 0.
            .Calcul_Q_Ref = 0
            PointReference = 0
            For Indice_Point = 1 To N
                If .Data_Qvol_SI(Indice_Point) - .Data_Qvol_Offset_SI > .Calcul_Q_Ref Then
                    PointReference = Indice_Point
                    .Calcul_Q_Ref = .Data_Qvol_SI(Indice_Point) - .Data_Qvol_Offset_SI
                End If
            Next Indice_Point
            ' The offset-corrected differential is the default reference pressure; it is replaced
            ' below when both Pin and Pout are known at that point.
            .Calcul_P_Ref = .Data_DP_SI(PointReference) - .Data_DP_Offset_SI
            ' Values above 1E+90 mark a pressure that is not defined for that point.
            If .Data_Pin_SI(PointReference) > 1.0E+90 Then
                ' Pin not defined
            ElseIf .Data_Pout_SI(PointReference) > 1.0E+90 Then
                ' Pout not defined
            Else
                .Calcul_P_Ref = .Data_Pin_SI(PointReference) - .Data_Pout_SI(PointReference) - .Data_Pin_Offset_SI + .Data_Pout_Offset_SI
            End If
            ' A non-positive reference pressure falls back to 100000 Pa, so the dimensionless
            ' divisions below stay finite.
            If .Calcul_P_Ref < 1.0E-30 Then
                .Calcul_P_Ref = 100000
            End If
            If Sample.Section_SI <= 0 Then
                Flag_Measurement_Error = True
                Exit Sub
            End If
            ' Darcy's law solved for permeability: K = Mu Q L / (A dP), using the reference
            ' viscosity, the reference flow and the sample length and section.
            .Calcul_K_Ref = .Calcul_Mu_Ref * .Calcul_Q_Ref * Sample.Length_SI / (Sample.Section_SI * .Calcul_P_Ref)
            If .Calcul_Q_Ref < 1.0E-30 Then
                Flag_Measurement_Error = True
                Exit Sub
            End If
            If .Calcul_P_Ref < 1.0E-30 Then
                Flag_Measurement_Error = True
                Exit Sub
            End If
            If .Calcul_K_Ref < 1.0E-100 Then
                Flag_Measurement_Error = True
                Exit Sub
            End If
            ' Every dimensionless vector is resized to N; ReDim without Preserve clears earlier
            ' contents.
            ReDim .Calcul_Y_Adim(N)
            ReDim .Calcul_MuQ_Adim(N)
            ReDim .Calcul_Pm_Adim(N)
            ReDim .Calcul_Reynolds(N)
            ReDim .Calcul_Patm_Adim(N)
            ReDim .Calcul_Reynolds(N)
            For Indice_Point = 1 To N
                ' Under Option Compare Text, "Gas" matches the "gas" stored in Type_Fluid, so the
                ' gas drop comes from set 2.
                Select Case PERM_Misc.PermFluid.Type_Fluid
                    Case "liquid"
                        Dp = VAR_DataPoints(1).Values_SI(2, Indice_Point)
                    Case "Gas"
                        Dp = VAR_DataPoints(2).Values_SI(2, Indice_Point)
                End Select
                ' With Temperature set, each point uses its own density and viscosity; otherwise
                ' the reference values are used for every point.
                If .Temperature Then
                    Rho = .Calcul_Rho(Indice_Point)
                    Mu = .Calcul_Mu(Indice_Point)
                Else
                    Rho = .Calcul_Rho_Ref
                    Mu = .Calcul_Mu_Ref
                End If
                ' Each quantity is scaled by the reference point, so at that point with Mu equal
                ' to Mu_Ref both Y_Adim and MuQ_Adim come out near 1.
                .Calcul_Y_Adim(Indice_Point) = Dp / .Calcul_P_Ref
                Q = Mu * (.Data_Qvol_SI(Indice_Point) - .Data_Qvol_Offset_SI)
                .Calcul_MuQ_Adim(Indice_Point) = Q / (.Calcul_Mu_Ref * .Calcul_Q_Ref)
                P1 = .Data_Pin_SI(Indice_Point) + .Data_Pout_SI(Indice_Point) - .Data_Pin_Offset_SI - .Data_Pout_Offset_SI
                ' The mean of the two net pressures, (P1+P2)/2, is divided by the reference
                ' pressure.
                .Calcul_Pm_Adim(Indice_Point) = 0.5 * P1 / .Calcul_P_Ref
                Patm = .Data_Patm_SI(Indice_Point) - .Data_Patm_Offset_SI
                .Calcul_Patm_Adim(Indice_Point) = Patm / .Calcul_P_Ref
                ' The Reynolds number is only computed for positive porosity: Rho Q sqrt(K) / (A
                ' porosity Mu_i). It always takes the per-point viscosity Calcul_Mu.
                If Sample.Porosity_SI > 0 Then
                    .Calcul_Reynolds(Indice_Point) = Rho * (.Data_Qvol_SI(Indice_Point) - .Data_Qvol_Offset_SI) * Math.Sqrt(.Calcul_K_Ref) / (Sample.Section_SI * Sample.Porosity_SI * .Calcul_Mu(Indice_Point))
                End If
            Next Indice_Point
            If .Calcul_Rho_Ref < 1.0E-30 Then
                Flag_Measurement_Error = True
                Exit Sub
            End If
            If .Calcul_K_Ref < 1.0E-30 Then
                Flag_Measurement_Error = True
                Exit Sub
            End If
            ' The inverse scale: dividing a net flow by Ref_Reynolds_SI gives its Reynolds number
            ' when density and viscosity equal the reference values.
            GEN_Info.Ref_Reynolds_SI = (Sample.Section_SI * Sample.Porosity_SI * .Calcul_Mu_Ref) / (.Calcul_Rho_Ref * Math.Sqrt(.Calcul_K_Ref))
        End With
    End Sub

		
	''' <summary>
	''' Sets the reference viscosity and density from the fluid properties and fills the per-point
	''' arrays with those same values. In the code shown the arrays therefore do not vary with
	''' temperature.
	''' </summary>
	Private Sub PERM_Corrections_Temperature()
		'------------------------------------------------------------------------------
		'	Influence of temperature on Mu and Rho. Tilde normal
		'	Input:
		'	------
		'	PERM_Misc.Permeability.Temperature_MinHomogeneous
		'	PERM_Misc.Permeability.Temperature_MaxHomogeneous
		'	PERM_Misc.Permeability.Temperature_MeanHomogeneous
		'
		'	Output:
		'	-------
		'	PERM_Misc.Permeability.Calcul_Mu
		'	PERM_Misc.Permeability.Calcul_Rho
		'
		'------------------------------------------------------------------------------
		Dim N As Integer
		Dim Indice_Point As Integer
		With PERM_Misc.Permeability
			' The reference values are set before the N=0 exit, so they are up to date even with
			' no points.
			.Calcul_Mu_Ref = PERM_Misc.PermFluid.Viscosity_SI
			.Calcul_Rho_Ref = PERM_Misc.PermFluid.Density_SI
			N = .Number_Of_Points
			If N = 0 Then Exit Sub
			ReDim .Calcul_Mu(N)
			ReDim .Calcul_Rho(N)
			For Indice_Point = 1 To N
				.Calcul_Mu(Indice_Point) = .Calcul_Mu_Ref
				.Calcul_Rho(Indice_Point) = .Calcul_Rho_Ref
			Next Indice_Point
		End With
	End Sub
	
	
	''' <summary>
	''' Closes each child window that Navigation reports as visible, one check per window, so
	''' windows that are not open are never touched.
	''' </summary>
	Public Sub PERM_Efface_Feuilles()
      With Navigation
         If .Feuille_Visible(FORM_PERM_SS_DATAPOINTS) Then frmPERM_DataPoints_SS.Close()
         If .Feuille_Visible(FORM_PERM_SAMPLE_HOME) Then frmPERM_Sample.Close()
         If .Feuille_Visible(FORM_PERM_SS_CALCUL) Then frmPERM_Calcul_SS.Close()
         If .Feuille_Visible(FORM_PERM_SS_RESULTS) Then
         End If
         If .Feuille_Visible(FORM_PERM_GRAPHTABLE_SELECTION) Then frmPERM_GraphTable_Selection.Close()
         If .Feuille_Visible(FORM_DAQ_HOME) Then frmDAQ_home.Close()
         If .Feuille_Visible(FORM_PERM_USS_CALCUL) Then frmPERM_Calcul_USS.Close()
         If .Feuille_Visible(FORM_PERM_USS_DATAPOINTS) Then frmPERM_DataPoints_USS.Close()
         If .Feuille_Visible(FORM_PERM_DARCPRESS_EXPERIMENT) Then frmPERM_DarcyPress_Experiment.Close()
         If .Feuille_Visible(FORM_PERM_DARCPRESS_DATAPOINTS) Then frmPERM_DarcyPress_DataPoints.Close()
      End With
   End Sub

	Private Sub PERM_Focus()
		'------------------------------------------------------------------------------
		'   Modules called : PERM_Code
		'   Flowchart : PERM_Focus
		'------------------------------------------------------------------------------
		' Under Mono, Activate takes the focus from the window's active box, whose Validating
		' runs the engine again, which comes back here: the nested call brings no window forward.
		Static Busy As Boolean
		' Busy is Static, so it keeps its value between calls; while a call is running, any nested
		' call returns at once.
		If Busy Then Exit Sub
		Busy = True
		With Navigation
			' Feuille_Focus holds a numeric window code; each case shows and activates the
			' matching window, and only if that window is marked visible.
			Select Case .Feuille_Focus
				Case 51 ' Permeability sample if steady state
					If .Feuille_Visible(FORM_PERM_HOME) Then
						' Flag_Initialization is True only while Show runs, and is cleared before
						' Activate moves the focus.
						GEN_Defaut.Navigation.Flag_Initialization = True
						Me.Show()
						GEN_Defaut.Navigation.Flag_Initialization = False
						Me.Activate()
					End If
				Case 52 ' Permeability measurement if steady state
					If .Feuille_Visible(FORM_PERM_SS_DATAPOINTS) Then
						GEN_Defaut.Navigation.Flag_Initialization = True
						frmPERM_DataPoints_SS.Show()
						GEN_Defaut.Navigation.Flag_Initialization = False
						frmPERM_DataPoints_SS.Activate()
					End If
				Case 53 ' Permeability sample if steady state
					If .Feuille_Visible(FORM_PERM_SAMPLE_HOME) Then
						GEN_Defaut.Navigation.Flag_Initialization = True
						frmPERM_Sample.Show()
						GEN_Defaut.Navigation.Flag_Initialization = False
						frmPERM_Sample.Activate()
					End If
				Case 65 ' Gas fluid properties
					If .Feuille_Visible(FORM_GEN_FLUID_PROPERTIES) Then
						GEN_Defaut.Navigation.Flag_Initialization = True
						frmGEN_Fluid_Properties.Show()
						GEN_Defaut.Navigation.Flag_Initialization = False
						frmGEN_Fluid_Properties.Activate()
					End If
				Case 54 ' Calcul_SS state
					If .Feuille_Visible(FORM_PERM_SS_CALCUL) Then
						GEN_Defaut.Navigation.Flag_Initialization = True
						frmPERM_Calcul_SS.Show()
						GEN_Defaut.Navigation.Flag_Initialization = False
						frmPERM_Calcul_SS.Activate()
					End If
				Case 55 ' Calcul_TS state
				Case 56
					If .Feuille_Visible(FORM_PERM_GRAPHTABLE_SELECTION) Then
						GEN_Defaut.Navigation.Flag_Initialization = True
						frmPERM_GraphTable_Selection.Show()
						GEN_Defaut.Navigation.Flag_Initialization = False
						frmPERM_GraphTable_Selection.Activate()
					End If
				Case 60
					If .Feuille_Visible(FORM_DAQ_HOME) Then
						GEN_Defaut.Navigation.Flag_Initialization = True
						frmDAQ_home.Show()
						GEN_Defaut.Navigation.Flag_Initialization = False
						frmDAQ_home.Activate()
					End If
				Case 61 ' Channel configuration
					If .Feuille_Visible(FORM_DAQ_CONFIG) Then
						GEN_Defaut.Navigation.Flag_Initialization = True
						frmDAQ_Config_8.Show()
						GEN_Defaut.Navigation.Flag_Initialization = False
						frmDAQ_Config_8.Activate()
					End If
				Case 67 ' Work with USS
					If .Feuille_Visible(FORM_PERM_USS_CALCUL) Then
						GEN_Defaut.Navigation.Flag_Initialization = True
						frmPERM_Calcul_USS.Show()
						GEN_Defaut.Navigation.Flag_Initialization = False
						frmPERM_Calcul_USS.Activate()
					End If
				Case 68 ' Permeability measurement if steady state
					If .Feuille_Visible(FORM_PERM_USS_DATAPOINTS) Then
						GEN_Defaut.Navigation.Flag_Initialization = True
						frmPERM_DataPoints_USS.Show()
						GEN_Defaut.Navigation.Flag_Initialization = False
						frmPERM_DataPoints_USS.Activate()
					End If
			End Select
		End With
		' Clearing the guard lets the next top-level call bring a window forward again.
		Busy = False
	End Sub
	
	
	''' <summary>
	''' Lets the user pick a model file, stores its full path, short name and folder in GEN_Info,
	''' saves the path in the application settings and shows the short name on the form.
	''' </summary>
	Private Sub PERM_Model_File()
		'-------------------------------------------------------------
		'   Modules called : GEN_Sous Programmes_0.Form_Initialize,PERM_Code.Initialisation_Variables
		'                    PERM_Gestion_Fichiers.PERM_VECTEUR_Lecture_ASCII_Fichier_Echantillon
		'                    GEN_Sous Programmes_Tableau_Vecteurs.Tab_vecteur_Gauss_Ext
		'   Flowchart : PERM_Model_File
		'-------------------------------------------------------------
		Dim Titre As String
		Dim Rep As Integer
		Dim Reponse As String
		Dim FICH As String
      Dim FICHX As String
      On Error Resume Next
      With GEN_Info
         ' An empty model folder defaults to the Dir_Cyd folder before the dialog opens there.
         If .Dir_Model = vbNullString Then .Dir_Model = .Dir_Cyd
         ' Change the default directory.
         ChDrive(.Dir_Model)
         ChDir(.Dir_Model)
         With frmGEN_Main.dlgCommonDialogOpen
            .InitialDirectory = GEN_Info.Dir_Model
            .FileName = vbNullString
            .Title = "Model file" ' Set dialog box caption.
            .Filter = "all files (*.*)|*.*|All QUARIDOR files (*.cyd, *.cydx)|*.cyd; *.cydx|QUARIDOR files (*.cydx)|*.cydx"
            .FilterIndex = 2 ' Display second filter in dialog box
            ' Option Strict Off lets the DialogResult be held in an Integer and compared with
            ' Cancel.
            Rep = .ShowDialog()
            If Rep = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            If Len(.FileName) = 0 Then Exit Sub
            GEN_Info.File_Model = .FileName
            ' DirectoryInfo.Name returns the last path segment, which here is the file name
            ' without its folder.
            GEN_Info.File_ModelShort = New System.IO.DirectoryInfo(.FileName).Name
            ' The folder is stored with a trailing separator, so later code can append a file name
            ' to it directly.
            GEN_Info.Dir_Model = System.IO.Directory.GetParent(GEN_Info.File_Model).ToString & System.IO.Path.DirectorySeparatorChar
         End With
         If .File_Model = vbNullString Then Exit Sub
         ' Persisting the path lets it be read back in a later session under the same application
         ' title and key.
         SaveSetting(My.Application.Info.Title, "Settings_v8", "DarcyPress_File_Model", .File_Model)
         lblModelFile_Name.Text = .File_ModelShort
      End With
   End Sub
			
   ''' <summary>
   ''' The main recalculation pass: optional fit, SI vectors, window refresh, every XY graph,
   ''' acquisition LEDs and edit points, ending with focus handling. Navigation.Moteur is True only
   ''' while it runs.
   ''' </summary>
   Public Sub PERM_Moteur()
      '------------------------------------------------------------------------------
      '   Modules called:
      '   1) PERM_Code
      '      PERM_Gestion_Graph
      '   2) DAQ_Analyse_Vecteur
      '      DAQ_Initialisation_0.DAQ_Initialisation_InfosGraph
      '   3) Gestion_Pression
      '      DAQ_Initialisation_0,GEN_Defaut_0,GEN_Renvoi,GEN_Sauvegarde_Configuration,GEN_Sous_Graph,PERM_Gestion_Fichiers,PERM_Gestion_Graph
      '   4) PERM_Analyse_Vecteur
      '   5) PERM_Analyse_Vecteur
      '   6) GEN_Main
      '      Nothing
      '------------------------------------------------------------------------------
      Dim Indice_Back As Integer
      Dim Message As String = ""
      Navigation.Moteur = True
      ' Indice is shared with the called routines and changed by several loops here, so it is
      ' saved first and restored at the end, and also on the Fin path.
      Indice_Back = Indice
      If Navigation.Fit_Asked Then
         GEN_CalculFit_Fit()
         Navigation.Fit_Asked = False
      End If
      Indice = Indice_Back
      ' Must run before PERM_Calcul_vecteurs_SI, which reads the reference density and viscosity
      ' set here. Transient experiments skip the vector step.
      PERM_Corrections_Temperature()
      Select Case Permeability.Type_Experiment
         Case "steadystate"
            PERM_Calcul_vecteurs_SI()
         Case "transient"
      End Select
      Fluid_Gen = CType(PermFluid.Clone(), Fluid_Def)
      GEN_Actualisation_Feuilles()
      PERM_Actualisation_Feuilles()
      Select Case Permeability.Type_Experiment
         Case "transient"
         Case Else
            Select Case PermFluid.Type_Fluid
               Case "liquid"
                  Indice = 2
                  ' The graph for the other fluid is marked hidden and then redrawn, so its hidden
                  ' state takes effect.
                  VAR_DisplayGraph_XY(Indice).Visible = False
                  PERM_Lance_Graph_XY()
                  Indice = 1
               Case "gas"
                  Indice = 1
                  VAR_DisplayGraph_XY(Indice).Visible = False
                  PERM_Lance_Graph_XY()
                  Indice = 2
            End Select
            Indice = 1
            If Indice > 4 Then
               '     Do Nothing
            Else
               Dim flag As Boolean = False
               ' Any of the three analytical display options makes the graph need a model curve.
               If VAR_DisplayGraph_XY(Indice).Analytical Then flag = True
               If VAR_DisplayGraph_XY(Indice).Analytical_Ref Then flag = True
               If VAR_DisplayGraph_XY(Indice).Analytical_NonRef Then flag = True
               If flag Then
                  If Permeability.Curve_Impossible Then
                     ' When several conditions hold, the later Ifs overwrite Message, so the last
                     ' true one is shown; for example both Patm and Temperature flags give the
                     ' temperature message.
                     If Permeability.Curve_Impossible_P_in_out Then Message = "neither outlet or inlet pressures are constant"
                     If Permeability.Curve_Impossible_Patm Then Message = "Atmospheric pressure is not constant"
                     If Permeability.Curve_Impossible_Pq Then Message = "Pq pressure is not constant"
                     If Permeability.Curve_Impossible_Temperature Then Message = "Temperature is not constant"
                     VAR_DisplayGraph_XY(Indice).Analytical = False
                     VAR_DisplayGraph_XY(Indice).Analytical_Ref = False
                     VAR_DisplayGraph_XY(Indice).Analytical_NonRef = False
                     MsgBox("Impossible to calculate a curve: " & Message)
                     ' Jumping to Fin skips the remaining graphs, the LEDs and the edit points,
                     ' but still restores Indice, focus, the cursor and the Moteur flag.
                     GoTo Fin
                  End If
               End If
            End If
            PERM_Lance_Graph_XY()
            Dim Indice2 As Integer
            For Indice2 = 2 To 6
               Indice = Indice2
               ' Graphs 5 and 6 skip the analytical check but are still drawn.
               If Indice > 4 Then
                  '   Do Nothing
               Else
                  Dim flag As Boolean = False
                  If VAR_DisplayGraph_XY(Indice).Analytical Then flag = True
                  If VAR_DisplayGraph_XY(Indice).Analytical_Ref Then flag = True
                  If VAR_DisplayGraph_XY(Indice).Analytical_NonRef Then flag = True
                  If flag Then
                     If Permeability.Curve_Impossible Then
                        If Permeability.Curve_Impossible_P_in_out Then Message = "neither outlet or inlet pressures are constant"
                        If Permeability.Curve_Impossible_Patm Then Message = "Atmospheric pressure is not constant"
                        If Permeability.Curve_Impossible_Pq Then Message = "Pq pressure is not constant"
                        If Permeability.Curve_Impossible_Temperature Then Message = "Temperature is not constant"
                        VAR_DisplayGraph_XY(Indice).Analytical = False
                        VAR_DisplayGraph_XY(Indice).Analytical_Ref = False
                        VAR_DisplayGraph_XY(Indice).Analytical_NonRef = False
                        MsgBox("Impossible to calculate a curve : " & Message)
                        GoTo Fin
                     End If
                  End If
               End If
               PERM_Lance_Graph_XY()
            Next
      End Select
      ' Graphs from 7 up to GEN_IndexMax are always drawn, with no analytical check.
      For Indice = 7 To GEN_IndexMax
         PERM_Lance_Graph_XY()
      Next Indice
      Indice = Indice_Back
      Select Case GEN_Info.Categorie
         Case "darcypress"
            ' For darcypress, Indice walks over every acquisition channel, one LED per channel,
            ' and is restored afterwards.
            For Indice = 1 To DAQ.Total_NumberChannels
               DAQ_Lance_LED()
            Next Indice
            Indice = Indice_Back
      End Select
      ' Edit points are always cleared, and redrawn only when the graph for the restored Indice is
      ' marked visible.
      GEN_Efface_GraphEditPoints()
      If VAR_DisplayGraph_EditPoints(Indice).Visible Then
         VAR_DisplayGraph_EditPoints(Indice).Visible = True
         GEN_Lance_Graph_EditPoints()
      End If
Fin:
      Indice = Indice_Back
      ' Generic focus handling runs before PERM_Focus, which brings the window named by
      ' Navigation.Feuille_Focus forward.
      GEN_Focus()
      PERM_Focus()
      Cursor.Current = System.Windows.Forms.Cursors.Default
      Navigation.Moteur = False
      Return

   End Sub

	''' <summary>
	''' Called when the form's values are validated: it marks data as modified, records this form as
	''' the focused one, converts the display temperature to SI, applies the visible panel and
	''' format, and recalculates through PERM_Moteur when Navigation.FlagCallMoteur is set.
	''' </summary>
	Public Sub Validate_Renamed()
		Dim Indice_Back As Integer
		Dim temp As Double
		Dim UnitTempStored_Changed As Boolean
		Dim Unit As String
		'------------------------------------------------------------------------------
		'   This procedure calculates fluid viscosity and density and the viscosity
		'    Changed whereas the valid command is made
		'   Entering variables : Temperature
		'   Modules called :
		'      1) PERM_Initialisation
		'         GEN_Initialisation
		'      2) PERM_GestionFichiers
		'         GEN_GestionFichiers
		'         GEN_Gestion_Fichiers.GEN_Lecture_Fichier_Gaz_Parametre
		'      3) PERM_Moteur
		'         PERM_Code.PERM_Gestion_GraLine_XY
		'         GEN_Sous_Graph.GEN_Efface_Graph
		'      4) GEN_Fonctions_Conversion.Profile_Pressure_Initialisation_FromTemperature
		'   Flowchart : Validate_Renamed
		'------------------------------------------------------------------------------
		Dim Key As String
		Dim Valeur As String
		Dim Indice_Feuille As Integer
		Dim temp_voisine As Double
		Dim DisplayGraph_XY As displaygraph
		Dim Display_Errors As Integer
		Dim TemperatureUnitPrevious As String
		Dim flag_Linear_Tempo As Boolean
		Dim Answer As MsgBoxResult
		Dim Flag_Threshold_Yes As Boolean
		Dim Type_Plot_Reduced_YN_Buffer As Integer
		Dim Type_Plot_X_YN_Buffer As Integer
		Dim Type_Plot_Tau_YN_Buffer As Integer
		Dim MaxY_Unit_SI As Double
		Dim MinY_Unit_SI As Double
		Dim MaxX_Unit_SI As Double
		Dim MinX_Unit_SI As Double
		Dim Flag_ColonneGauge_Visible_Temporary As Boolean
		Dim Flag_ColonneManometer_Visible_Temporary As Boolean
		Dim Flag_ColonneMaximum_Visible_Temporary As Boolean
		Dim Flag_ColonneSurvey_Visible_Temporary As Boolean
		Dim Flag_ColonneFlow_Visible_Temporary As Boolean
		Dim Flag_ColonneTool_Visible_Temporary As Boolean
		Dim Flag_ColonneConductivite_Visible_Temporary As Boolean
		Dim Flag_Fit_Asked_Buffer As Boolean
		' With On Error Resume Next, a failing statement is skipped, for example a display
		' temperature text that CDbl cannot convert.
		On Error Resume Next
		Navigation.Modif = True
		' Feuille_Focus changes only when the active control belongs to this form, so PERM_Focus
		' later returns the focus here.
		If (Me.ActiveControl.FindForm Is Me) Then
			Navigation.Feuille_Focus = FORM_PERM_HOME
		End If
		' The Numerical menu is enabled only for the USS sub-category.
		If GEN_Info.SousCategorie = "USS" Then
			frmGEN_Main.mnuNumerical.Enabled = True
		Else
			frmGEN_Main.mnuNumerical.Enabled = False
		End If
		With PERM_Misc.Permeability
			.Calcul_DisplayTemp_U = cboUnit_DisplayTemperature.Text
			temp = CDbl(txtDisplayTemperature.Text)
         ' SI temperature = Factor_Unit(unit) * (value + Shift_Unit(unit)): the shift is added
         ' before scaling, which suits units whose zero differs from the SI zero.
         .Calcul_DisplayTemp_SI = GEN_Units.Factor_Unit("Temperature", .Calcul_DisplayTemp_U) * (temp + GEN_Units.Shift_Unit("temperature", .Calcul_DisplayTemp_U, 0))
      End With

      ' The DarcyPress panel values are read only when the panel is shown.
      If FrameDarcyPressPanel.Visible = True Then Validate_DarcyPressPanel()

      Actualise_Format()

      Actualise_Frames()
      ' Format and frames are updated first, so the recalculation sees the current settings.
      If Navigation.FlagCallMoteur Then PERM_Moteur()

	End Sub

End Class
