' Runs the cuttings simulation and refreshes the windows that depend on it. Run calls CUT_Verify,
' then CUT_Initialise_VecteurPression, then CUT_Initalise_Vecteurs, and finally Simul_Optim or
' Simul_Direct. The steps report through GEN_Defaut.Navigation.Flag_Succes: each one clears it at
' its start and sets it only once all its work is done. The global Indice picks the graph slot
' that most routines act on, so CUT_Moteur saves it, loops over it and restores it. Option Compare
' Text makes string tests such as the form-name match in CUT_Lance_Graph_XY case-insensitive.
Option Compare Text

Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmDarcyLog_Home
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Brings back the form recorded in Navigation.Feuille_Focus, but only if that form is marked
	''' visible. Flag_Initialization is raised only while Show runs and is lowered before Activate.
	''' Case 44 matches but does nothing.
	''' </summary>
	Private Sub CUT_Focus()
		Select Case GEN_Defaut.Navigation.Feuille_Focus
			Case FORM_DAQ_HOME
				If GEN_Defaut.Navigation.Feuille_Visible(FORM_DAQ_HOME) = True Then
					GEN_Defaut.Navigation.Flag_Initialization = True
					frmDAQ_home.Show()
					GEN_Defaut.Navigation.Flag_Initialization = False
					frmDAQ_home.Activate()
				End If
			Case FORM_DAQ_CONFIG
				If GEN_Defaut.Navigation.Feuille_Visible(FORM_DAQ_CONFIG) = True Then
					GEN_Defaut.Navigation.Flag_Initialization = True
					frmDAQ_Config_8.Show()
					GEN_Defaut.Navigation.Flag_Initialization = False
					frmDAQ_Config_8.Activate()
				End If
			Case 44
				If GEN_Defaut.Navigation.Feuille_Visible(44) = True Then
				End If
			Case FORM_DARCY_LOG_HOME
				If GEN_Defaut.Navigation.Feuille_Visible(FORM_DARCY_LOG_HOME) = True Then
					GEN_Defaut.Navigation.Flag_Initialization = True
					Me.Show()
					GEN_Defaut.Navigation.Flag_Initialization = False
					Me.Activate()
				End If
			Case FORM_DARCY_LOG_DISSOL_DISSOLUTION
				If GEN_Defaut.Navigation.Feuille_Visible(FORM_DARCY_LOG_DISSOL_DISSOLUTION) = True Then
					GEN_Defaut.Navigation.Flag_Initialization = True
					frmDarcyLog_Dissolution.Show()
					GEN_Defaut.Navigation.Flag_Initialization = False
					frmDarcyLog_Dissolution.Activate()
				End If
			Case FORM_DARCY_LOG_PARAMETERS
				If GEN_Defaut.Navigation.Feuille_Visible(FORM_DARCY_LOG_PARAMETERS) = True Then
					GEN_Defaut.Navigation.Flag_Initialization = True
					frmDarcyLog_Parameters.Show()
					GEN_Defaut.Navigation.Flag_Initialization = False
					frmDarcyLog_Parameters.Activate()
				End If
			Case FORM_DARCY_LOG_GRAPHTABLE
				If GEN_Defaut.Navigation.Feuille_Visible(FORM_DARCY_LOG_GRAPHTABLE) = True Then
					GEN_Defaut.Navigation.Flag_Initialization = True
					frmDarcyLog_GraphTable_selection.Show()
					GEN_Defaut.Navigation.Flag_Initialization = False
					frmDarcyLog_GraphTable_selection.Activate()
				End If
			Case FORM_DARCY_LOG_DISSOL_CALCULATEVOLUME
				If GEN_Defaut.Navigation.Feuille_Visible(FORM_DARCY_LOG_DISSOL_CALCULATEVOLUME) = True Then
					GEN_Defaut.Navigation.Flag_Initialization = True
					frmDarcyLog_Calculate_Volume.Show()
					GEN_Defaut.Navigation.Flag_Initialization = False
					frmDarcyLog_Calculate_Volume.Activate()
				End If
			Case FORM_DARCY_LOG_RAWDATA
				If GEN_Defaut.Navigation.Feuille_Visible(FORM_DARCY_LOG_RAWDATA) = True Then
					GEN_Defaut.Navigation.Flag_Initialization = True
					frmDarcyLog_RawData.Show()
					GEN_Defaut.Navigation.Flag_Initialization = False
					frmDarcyLog_RawData.Activate()
				End If
		End Select
	End Sub

	''' <summary>
	''' succes stays False unless both the experimentator and the client names pass; a length of
	''' exactly 3 passes because the test is Len &lt; 3. On a failure the information form is shown
	''' so the user can fill in the field.
	''' </summary>
	Public Sub CUT_impression_Verif(ByRef succes As Boolean)
		Dim i As Integer
		succes = False
		With GEN_Info
			If Len(.Experimentator) < 3 Then
				MsgBox("error : you forgot the name of the experimentator in information box (>3 characters)")
				frmGEN_Infos.Visible = True 'no frmDarcyLog_Home.show
				frmGEN_Infos.Actualise_Frames()
				frmGEN_Infos.Activate()
				Exit Sub
			End If
			If Len(.Client) < 3 Then
				MsgBox("error : you forgot the client name in information box (>3 characters)")
				frmGEN_Infos.Visible = True
				frmGEN_Infos.Actualise_Frames()
				frmGEN_Infos.Activate()
				Exit Sub
			End If
		End With
		succes = True

	End Sub
	''' <summary>
	''' Packs the cuttings and numerical parameters into fixed slots of Vect_Entier and Vect_Reel,
	''' which the solver reads by position. It also makes the times dimensionless. Flag_Succes ends
	''' True only if the reference time is usable.
	''' </summary>
	Private Sub CUT_Initalise_Vecteurs()
		Dim i As Integer
		Dim DeltaT As Double
		GEN_Defaut.Navigation.Flag_Succes = False 'not necessary
		'Vecteurs reels
		ReDim Cuttings.Vect_Reel(50)
		ReDim Cuttings.Vect_Entier(10)
		ReDim Cuttings.Vect_Entree(10)

		With Cuttings
			ReDim .Volume(2, CUT_Numerical.NbFit) 'Vecteur Volumes
			.Vect_Entier(1) = CUT_Numerical.NbMaille
			.Vect_Entier(2) = .NbCuttings
			.Vect_Entier(3) = CUT_Numerical.NbFit
			.Vect_Reel(1) = .K_SI
			.Vect_Reel(2) = .Pyc_Porosity_SI
			.Vect_Reel(3) = .Sg0_SI
			'affected to radius !
			.Vect_Reel(4) = .Radius_SI
			.Vect_Reel(6) = .Viscosity_SI
			.Vect_Reel(7) = .VG_HorsCuttings_SI
			' Any tolerance or step at or below 1e-30 is replaced by a default, so a zero from an
			' empty field still gives the solver a value it can use.
			If CUT_Numerical.Convergence < 1.0E-30 Then CUT_Numerical.Convergence = 0.000001
			If CUT_Numerical.DeltaT_Ini < 1.0E-30 Then CUT_Numerical.DeltaT_Ini = 0.0001
			If CUT_Numerical.SgMin < 1.0E-30 Then CUT_Numerical.SgMin = 0.00000001
			.Vect_Reel(11) = CUT_Numerical.Convergence
			.Vect_Reel(15) = CUT_Numerical.SgMin
			.Vect_Reel(25) = CUT_Numerical.Pressure_Init_SI
			.Vect_Reel(33) = CUT_Numerical.Corey_Alpha
			' Coefficient K*P0/(Sg0*mu*phi); the reference time below is built from it.
			.Vect_Reel(17) = .K_SI * CUT_Numerical.Pressure_Init_SI / (.Sg0_SI * .Viscosity_SI * .Pyc_Porosity_SI)
			.Vect_Reel(18) = .Radius_SI / CUT_Numerical.NbMaille
			' Pore volume of one spherical grain: phi*4/3*pi*R^3.
			.Vect_Reel(19) = .Pyc_Porosity_SI * 4 * 3.14159265358979 * (.Radius_SI ^ 3) / 3

			'les temps doivent etre adimensionalises avec le bon rayon de grain
			DeltaT = (Cuttings.Radius_SI ^ 2) / Cuttings.Vect_Reel(17)

			' If Sg0, viscosity or porosity is zero, Vect_Reel(17) becomes infinite and DeltaT
			' collapses to 0, which is caught here.
			If DeltaT < 1.0E-30 Then
				MsgBox("error: reference time is not defined")
				Exit Sub
			End If

			.Vect_Reel(14) = .Duration_SI / DeltaT
			.Vect_Reel(13) = CUT_Numerical.DeltaT_Ini / DeltaT
			.Vect_Reel(30) = CUT_Numerical.DeltaT_Min / DeltaT
			.Vect_Reel(31) = CUT_Numerical.DeltaT_Max / DeltaT
			' Scales the boundary-pressure times filled by CUT_Initialise_VecteurPression, so that
			' routine must run first. In the three-point analytic case these times stay 0.
			For i = 1 To .Nb_Pression
				.Bound_P(1, i) = .Bound_P(1, i) / DeltaT
			Next i
			GEN_Defaut.Navigation.Flag_Succes = True
		End With
	End Sub
	''' <summary>
	''' Builds the pressure boundary condition Bound_P(1,i) = time and Bound_P(2,i) = pressure, over
	''' the x range of property 1 clipped to the experiment duration. Any failure jumps to Erreur
	''' and leaves Flag_Succes False.
	''' </summary>
	Private Sub CUT_Initialise_VecteurPression()
		Dim i As Integer
		Dim t As Double
		Dim P As Double
		Dim X As Double
		Dim Xmax As Double
		Dim Xmin As Double
		Dim DeltaX As Double
		Dim tAdim As Double
		Dim PAdim As Double
		Dim succes As Boolean
		GEN_Defaut.Navigation.Flag_Succes = False
		'DAQ_Calcul_Pressure is set a boundary condition
		With Cuttings
			Xmin = VAR_InfoProperties(1).LowerX_Values_SI
			Xmax = VAR_InfoProperties(1).LargerX_Values_SI 'valuemax de la pression
			If Xmax > .Duration_SI Then Xmax = .Duration_SI


			DeltaX = Xmax - Xmin
			If DeltaX < 1.0E-30 Then
				MsgBox("DeltaX < epsM30 ")
				GoTo Erreur
			End If
			'Lecture de la vraie pression
			If CUT_Numerical.Pressure_Boundary_Exp = False Then
				' Analytic case: the first two pressure entries hold the coefficients a0 and a1,
				' and the third holds a0 + a1*PAdim evaluated at tAdim = 0.
				.Nb_Pression = 3  'on initialise les vecteurs pour un cas analytique avec 3 points
				ReDim .Bound_P(2, .Nb_Pression)
				'derniere pression
				.Bound_P(2, 1) = .Ressort_a0
				.Bound_P(2, 2) = .Ressort_a1
				' The global Indice is set to 3 before the Calcul_Analytical calls and is not
				' restored afterwards.
				Indice = 3
				tAdim = 0
				Calcul_Analytical(tAdim, PAdim, succes)
				If succes = False Then GoTo Erreur
				.Bound_P(2, 3) = .Ressort_a0 + .Ressort_a1 * PAdim
			Else 'pression reelle experimentale
				'on garde 101 points equidistants par domaine parcouru
				i = 101
				.Nb_Pression = i
				ReDim .Bound_P(2, .Nb_Pression)
				Indice = 3
				For i = 1 To .Nb_Pression
					' There are 101 equally spaced times, 100 intervals in all. With Xmin = 0 and
					' Xmax = 200 this gives t = 0, 2, 4, … 200.
					t = Xmin + ((i - 1) * (Xmax - Xmin) / (.Nb_Pression - 1))
					X = GEN_Calcul_XAdim(t)
					' The dimensionless abscissa must lie in [0,1]; a point outside that range
					' aborts the whole vector.
					If X < 0 Or X > 1 Then GoTo Erreur
					Calcul_Analytical(X, P, succes)
					If succes = False Then GoTo Erreur
					.Bound_P(1, i) = t
					.Bound_P(2, i) = P
				Next i
			End If
			GEN_Defaut.Navigation.Flag_Succes = True
			Exit Sub
		End With
Erreur:
		MsgBox("error: cannot calculate pressure as boundary condition")
	End Sub
	''' <summary>
	''' Shows, refreshes or closes the graph window for slot Indice. Slot 0 is ignored.
	''' </summary>
	Public Sub CUT_Lance_Graph_XY()
		Dim oForm As Object
		Dim Graph As frmGEN_Graph_XY
		Dim VAR_Titre As String

		If GEN_Definitions.Indice = 0 Then Exit Sub

		' When the slot is hidden, the open window whose frmIndex equals Indice is closed and
		' disposed. Its cached reference is cleared so that a later show creates a new window.
		If VAR_DisplayGraph_XY(Indice).Visible = False Then
			If VAR_DisplayGraph_XY(Indice).Visible = False Then
				For Each oForm In System.Windows.Forms.Application.OpenForms
					If oForm.Name = "frmGEN_Graph_XY" Then
						Graph = CType(oForm, frmGEN_Graph_XY)
						If Graph.frmIndex = Indice Then
							Graph.Close()
							Graph.Dispose()
							frmVAR_Graph_XY(Indice) = Nothing
							Exit For
						End If
					End If
				Next
			End If
			Exit Sub
		End If

		'*En mode "Rapport" on a selectionne que 4 chiffres apres la virgule
		'On fait correspondre les increments X et Y du rapport avec ceux affiches a l'ecran
		If Cuttings.Report = True Then
			With VAR_DisplayGraph_XY(Indice)
				.FrmHeight = 440 '15.24 'si on est en mode rapport
				.FrmWidth = 573 '20.32 'si on est en mode rapport
				' In report mode the first loop pass stores its axis increments, label spacing and
				' size in DataBase. Later passes copy those values back, so every report graph
				' uses the same scale even when its own X axis starts at zero.
				If DataBase.Indice_Boucle < 2 Then
					DataBase.IncrementX = .IncrementX
					DataBase.IncrementY = .IncrementY
					DataBase.labelY_separation = .labelY_separation
					DataBase.labelX_separation = .labelX_separation
					DataBase.FrmHeight = .FrmHeight
					DataBase.FrmWidth = .FrmWidth
				Else 'cas ou on a deja parcouru la boucle 1 : le debut de l axe X peut etre nul alors que tous les autres axes ne le sont pas.
					.IncrementX = DataBase.IncrementX
					.IncrementY = DataBase.IncrementY
					.labelY_separation = DataBase.labelY_separation
					.labelX_separation = DataBase.labelX_separation
					.FrmHeight = DataBase.FrmHeight
					.FrmWidth = DataBase.FrmWidth
				End If
			End With
		End If


		If VAR_DisplayGraph_XY(Indice).Visible = False Then Exit Sub

		VAR_InfoGraph_XY(Indice).GraphDefault = False
		' Slot 8 takes its data from the optimization. Every other slot recomputes its XY data and
		' gets an automatic title unless the user has edited the title.
		Select Case Indice
			Case 8
				CUT_Calcul_GraphData_Optim()
			Case Else
				CUT_Calcul_GraphData_XY()
				If VAR_InfoGraph_XY(Indice).Title_Modif_XY = False Then
					VAR_Titre = VAR_InfoProperties(Indice).Name & " - " & GEN_Info.SampleName
					VAR_InfoGraph_XY(Indice).Title = VAR_Titre
				End If
		End Select

		' The window is created lazily and then reused on later calls.
		If frmVAR_Graph_XY(Indice) Is Nothing Then
			frmVAR_Graph_XY(Indice) = New frmGEN_Graph_XY
		End If

		VAR_DisplayGraph_XY(Indice).Visible = True
		Navigation.Flag_Initialization = True
		frmVAR_Graph_XY(Indice).Show()
		Navigation.Flag_Initialization = False
		frmVAR_Graph_XY(Indice).Actualise_Graph(False)
		frmVAR_Graph_XY(Indice).Activate()

		'update all the tables related to the graph
		GEN_Calcul_TableData_XY_EditPoints()
		GEN_Calcul_TableData_XY_Analytical()
		GEN_Calcul_TableData_XY_Simulation()
		GEN_Calcul_TableData_XY_Optimized()

	End Sub
	''' <summary>
	''' Refreshes every graph, DAQ LED and open dependent form while Navigation.Moteur is True.
	''' Slots 6 and 7 are skipped. The callees read the global Indice, so it is set per item and
	''' restored between loops.
	''' </summary>
	Public Sub CUT_Moteur()
		Dim i As Integer
		Dim j As Integer
		' Declede l'actualisation de l'ecran pour toutes les feuilles

		Navigation.Moteur = True
		i = Indice
		For j = 1 To 5
			Indice = j
			CUT_Lance_Graph_XY()
		Next

		Indice = i
		For j = 8 To GEN_Definitions.GEN_IndexMax
			Indice = j
			CUT_Lance_Graph_XY()
		Next

		Indice = i
		For j = 1 To DAQ_Misc.DAQ.Total_NumberChannels
			Indice = j
			DAQ_Lance_LED()
		Next

		Indice = i
		If Navigation.Feuille_Visible(FORM_DAQ_HOME) = True Then
			frmDAQ_home.Actualise_Frames()
		End If

		Indice = i
		If Navigation.Feuille_Visible(FORM_DARCY_LOG_GRAPHTABLE) Then
			frmDarcyLog_GraphTable_selection.Actualise_Frames()
		End If

		Indice = i
		If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = True Then 'frmGEN_DisplayGraph_XY
			frmGEN_DisplayGraph_XY.Visible = True 'propriete Visible=False de frmGEN_DisplayGraph_XY
			Navigation.Flag_Initialization = True
			frmGEN_DisplayGraph_XY.Show()
			frmGEN_DisplayGraph_XY.notFirstTime()
			Navigation.Flag_Initialization = False
			frmGEN_DisplayGraph_XY.Activate()
			frmGEN_DisplayGraph_XY.Actualise_Frames()
		End If

		' GEN_Focus runs first and CUT_Focus second, so the form recorded in Feuille_Focus is
		' activated last.
		GEN_Focus()
		CUT_Focus()
		Actualise_Frames()
		Navigation.Moteur = False

	End Sub
	''' <summary>
	''' Pushes the navigation crosshair value to graph slot 2 only, and leaves the global Indice at
	''' 2.
	''' </summary>
	Public Sub CUT_Reticule_Boucle()
		'GEN_Reticule_Seek : bouton dans frmGEN_DisplayGraph_XY
		Indice = 2
		If VAR_DisplayGraph_XY(Indice).Visible = True Then
			VAR_GraphData(Indice).Reticule_Value = Navigation.Reticule_Value
			Navigation.Flag_Initialization = True
			frmVAR_Graph_XY(Indice).Show()
			Navigation.Flag_Initialization = False
			frmVAR_Graph_XY(Indice).Actualise_Reticule()
		End If
	End Sub
	Public Sub CUT_Retour_DataPoints()
	End Sub
	''' <summary>
	''' Checks the inputs in order; the first failure shows its message and leaves Flag_Succes
	''' False. Thresholds of 1e-30 treat zero or negative entries as undefined.
	''' </summary>
	Private Sub CUT_Verify()
		GEN_Defaut.Navigation.Flag_Succes = False
		'Verif des donnees d'entree
		With CUT_Misc.Cuttings
			If .NbCuttings = 0 Then
				MsgBox(" error: Nb of cuttings must be >0")
				Exit Sub
			End If

			If .Pyc_Porosity_SI < 1.0E-30 Then
				MsgBox(" error: Porosity is not defined. If Porosity is unknown, use 1 as default value")
				Exit Sub
			End If

			If .Viscosity_SI < 1.0E-30 Then
				MsgBox(" error: viscosity must be >0")
				Exit Sub
			End If

			If .K_Initial_SI < 1.0E-30 Then
				MsgBox(" error: permeability must be >10-30")
				Exit Sub
			End If

			If .Duration_SI < 1.0E-30 Then
				MsgBox(" error: experiment duration must be >0")
				Exit Sub
			End If

			If .VG_HorsCuttings_Initial_SI < 1.0E-30 Then
				MsgBox("error: gas volume outside cuttings cannot be zero")
				Exit Sub
			End If

			' Initial gas saturation above 0.99 is refused, while 0.99 itself is accepted.
			If .Sg0_Initial_SI > 0.99 Then
				MsgBox("error: initial gas saturation cannot be >0.99")
				Exit Sub
			End If

			' In optimization mode at least one of permeability, initial saturation or outside gas
			' volume must be marked for fitting.
			If .K_Fit = False And .Sg0_Fit = False And .VG_HorsCuttings_Fit = False And Navigation.Flag_Optim = True Then
				MsgBox("Please choose at least one variable to optimize.")
				Exit Sub
			End If


		End With


		With CUT_Misc.CUT_Numerical


			If .Pressure_Init_SI < 1.0E-30 Then
				MsgBox(" error: initial pressure must be >0")
				Exit Sub
			End If

			' The grid must have at least 5 cells; 4 is rejected.
			If .NbMaille < 5 Then
				MsgBox(" error: Nb of grids must be >4")
				Exit Sub
			End If

			If .NbFit = 0 Then
				MsgBox(" error: Nb of fitting points must be >0")
				Exit Sub
			End If

			If .NbFit = 0 Then
				MsgBox(" error: Nb of fitting points must be >0")
				Exit Sub
			End If

			If VAR_EditPoints(1).NbPoints = 0 Then
				MsgBox(" error: volumes have not been calculated")
				Exit Sub
			End If

			If VAR_InfoProperties(1).Analytical_Type = "" Then
				MsgBox("InfoProperties(1).Analytical_Type = ")
				Exit Sub
			End If

		End With

		GEN_Defaut.Navigation.Flag_Succes = True

	End Sub
	''' <summary>
	''' Evaluates the fifth-degree polynomial a0 + a1*P + … + a5*P^5; for example, a0 = 1, a1 = 2,
	''' others 0 and P = 3 give Volume = 7. succes is only ever cleared here, never set, so the
	''' caller must set it True beforehand. Volume is still computed when P is below the limit.
	''' </summary>
	Public Sub CUT_VolumeRessort(ByRef Pression As Double, ByRef Volume As Double, ByRef succes As Boolean)
		With Cuttings

			If Pression < .Ressort_Limit_Pressure_SI Then
				succes = False
			End If

			Volume = .Ressort_a0
			Volume = Volume + .Ressort_a1 * Pression
			Volume = Volume + .Ressort_a2 * Pression ^ 2
			Volume = Volume + .Ressort_a3 * Pression ^ 3
			Volume = Volume + .Ressort_a4 * Pression ^ 4
			Volume = Volume + .Ressort_a5 * Pression ^ 5

		End With
	End Sub

	''' <summary>
	''' Runs the whole simulation with a wait cursor. Each stage must succeed before the next
	''' begins, because the vector setup divides times that the pressure stage has just filled.
	''' </summary>
	Private Sub Run()

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		GEN_Defaut.Navigation.Modif = True

		Validate_Renamed()
		CUT_Verify()
		If GEN_Defaut.Navigation.Flag_Succes = False Then
			GoTo Erreur
		End If

		CUT_Initialise_VecteurPression()
		If GEN_Defaut.Navigation.Flag_Succes = False Then
			GoTo Erreur
		End If
		CUT_Initalise_Vecteurs()

		If GEN_Defaut.Navigation.Flag_Succes = False Then GoTo Erreur

		With CUT_Misc.Cuttings
			.Stop_Renamed = False

			'*pour etre sur d'etre au bon endroit pour les fichiers a charger
			ChDrive(My.Application.Info.DirectoryPath)
			ChDir(My.Application.Info.DirectoryPath)

			If GEN_Defaut.Navigation.Flag_Optim = True Then
				Simul_Optim()
			Else
				Simul_Direct()
			End If
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		End With
		Exit Sub
Erreur:
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		MsgBox("error during simulation")
	End Sub
	''' <summary>
	''' Runs the direct solver and converts its dimensionless output back to seconds and volumes. On
	''' Error turns any runtime failure into advice on the initial guess or the numerical
	''' parameters.
	''' </summary>
	Private Sub Simul_Direct()
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		'Version VB schema CV
		On Error GoTo Erreur

		Dim i As Integer
		Dim NombredePoints As Integer

		With CUT_Misc.Cuttings

			CUT_Misc.CUTRESOLUTION_VB()
			' The solver returns the number of output points in Vect_Entier(4). Result_Nb is set
			' before the success check, so it holds the count even when the run failed.
			NombredePoints = .Vect_Entier(4)
			.Result_Nb = NombredePoints
			If GEN_Defaut.Navigation.Flag_Succes = False Then Exit Sub

			If NombredePoints > 0 Then
				ReDim .Result_Time(NombredePoints)
				ReDim .Result_Volume(NombredePoints)
			Else
				Exit Sub
			End If

			For i = 1 To NombredePoints
				'*.Volume dans Cuttings contient les parametres par defaut de calcul fait a chaque mesure
				'*par exemple .Volume(1) est un double ==> les parametres d'entree au temps 1
				'*avec .Volume(2,Indice) on recupere le volume  ==> y
				'le vecteur result_time doit etre defini par rapport a Cuttings.ted:

				.Result_Time(i) = .Volume(1, i) * (CUT_Misc.Cuttings.Radius_SI ^ 2) / CUT_Misc.Cuttings.Vect_Reel(17)
				.Result_Volume(i) = .Volume(2, i)
			Next i

			' Forces graph slot 1 visible and selects it, so that CUT_Lance_Graph_XY opens the
			' volume-versus-time plot.
			VAR_DisplayGraph_XY(1).Visible = True
			Indice = 1


			'permet de mettre a jour la frmDarcyLog_Dissolution
			Actualise_Frames()
			'permet d'avoir la fenetre graphique
			CUT_Lance_Graph_XY()
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		End With
		Exit Sub
Erreur:
		MsgBox("error in numerical calculation. " & Chr(13) & Chr(10) & "Try an intial guess closer to real saturation" & Chr(13) & Chr(10) & "or change the numerical parameters")
		Exit Sub
	End Sub

End Class
