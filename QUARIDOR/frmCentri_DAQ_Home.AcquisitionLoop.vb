' Runs one acquisition scan of a six-cup centrifuge: it reads the instrument, turns each active
' cup's reading into corrected travel, volume, saturation and capillary pressure, plots them, and
' grades each cup's stabilization as red, yellow or green. Centri_Loop_Step works on shared module
' state in DAQ_Misc, GEN_Defaut, TPF_Defaut and TPF_Centri_DAQ_Misc.CentriDAQ_Data, so its order
' matters: speed is settled first, then the correction index, then corrected positions, then plots
' and stabilization. CentriDAQ_Boucle_PMD repeats the step until exit or pause is requested.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Math
Imports System.Runtime.InteropServices

Partial Friend Class frmCentri_DAQ_Home
	Inherits System.Windows.Forms.Form


	Private Sub Centri_Loop_Step()
		Dim iLast As Integer
		Dim Xval As Double, Yval As Double
		Dim Idx, Jdx, NbPts, StepNb As Integer
		Dim Tmp, Xmin, Xmax, PoreVol As Double
		Dim MeanVol(1) As Double
		Dim iChannel As Integer
		Dim Msg_Err As String = ""

		' Any runtime error jumps to L1 at the end, so a failing read or index abandons the rest
		' of this scan without a message.
		On Error GoTo L1

		GEN_Defaut.Navigation.Modif = True
		Application.DoEvents()

		' While paused only the loop start time is cleared; nothing is read.
		If DAQ_Misc.DAQ.Display_Pause Then
			Var_loop(0).T_start = 0
		Else
			' On the first pass the time origin is reset and copied to all six cups so their
			' records share one zero.
			If DAQ_Misc.DAQ.Display_PremierPassage Then
				GEN_Fonctions.GEN_Set_Date_Tzero_Actualise(True)
				For Idx = 0 To 5
					TPF_Defaut.GEN_Info_CentriDAQ(Idx).Date_Temps_Zero = GEN_Defaut.GEN_Info.Date_Temps_Zero
				Next
			End If

			' CentriVinci is read through its DLL; any other subcategory reads the DAQ channels
			' and then resets the counters held in Var_loop.
			Select Case GEN_Defaut.GEN_Info.SousCategorie
				Case "CentriVinci"
					CentriDAQ_Lecture_Vinci_dll()
				Case Else
					CentriDAQ_Lecture_Channel()
					DAQ_DAQ.DAQ_RAZ_CTR(Var_loop)
			End Select

			If Var_loop(0).Flag_End Then
				Exit Sub
			End If

			' DoEvents lets a pause requested here take effect before anything is plotted.
			Application.DoEvents()
			If DAQ_Misc.DAQ.Display_Pause Then
				Exit Sub
			End If

			' Once Display_Nb reaches Display_Nb_Total - 1 the display buffers are full, so
			' acquisition is paused and tmrScan stopped.
			If DAQ_Misc.DAQ.Display_Nb > DAQ_Misc.DAQ.Display_Nb_Total - 1 Then
				lblDisplay_Memory.Text = "maximum nb of  points"
				lblDisplay_Memory.Visible = True
				DAQ_Misc.DAQ.Display_Pause = True
				tmrScan.Enabled = False
				Exit Sub
			End If

			' With a measured speed, channel 7 supplies Speed_SI; otherwise the stored Speed_SI is
			' written back into channel 7 and into row 2 of data set 67 at the current point.
			If Flag_Speed_DAQ Then
				TPF_Centri_DAQ_Misc.CentriDAQ_Data.Speed_SI = DAQ_Misc.Channel(7).Value_SI
			Else
				DAQ_Misc.Channel(7).Value_SI = TPF_Centri_DAQ_Misc.CentriDAQ_Data.Speed_SI
				GEN_Defaut.VAR_DataPoints(67).Values_SI(2, DAQ_Misc.DAQ.Display_Nb) = TPF_Centri_DAQ_Misc.CentriDAQ_Data.Speed_SI
			End If

			DAQ_DAQ.DAQ_Graphs(DAQ_Misc.DAQ.iDisplay_Array, CShort(DAQ_Misc.DAQ.iDisplay_CP), DAQ_Misc.DAQ.RecordTime_SI, False)

			' A pending annotation is pinned to the current point and time, converted to graph
			' units by dividing by UnitXFactor and subtracting UnitXshift, drawn if the graph is
			' visible, then cleared so it is added once.
			If DAQ_Misc.Anot.Insert Then
				Idx = DAQ_Misc.DAQ.iDisplay_CP
				With DAQ_Misc.Anot
					.Ipt(.Nb) = DAQ_Misc.DAQ.Display_Nb
					.X_SI(.Nb) = DAQ_Misc.DAQ.RecordTime_SI
					Xval = .X_SI(.Nb) / GEN_Defaut.VAR_InfoGraph_XY(DAQ_Misc.DAQ.iDisplay_CP).UnitXFactor - GEN_Defaut.VAR_InfoGraph_XY(DAQ_Misc.DAQ.iDisplay_CP).UnitXshift
					If GEN_Defaut.VAR_DisplayGraph_XY(DAQ_Misc.DAQ.iDisplay_CP).Visible Then
						GEN_Defaut.frmVAR_Graph_XY(DAQ_Misc.DAQ.iDisplay_CP).Add_Anot(Xval, Yval, .Text(.Nb))
					End If
					.Insert = False
				End With
			End If

			' Each displayed channel's data set is mirrored into its edit set with the same rows
			' and columns (Length / rows) and a flat copy. Row 1 holds times and columns 1 to
			' NbPoints the points, so the lower and larger X are the first and last times.
			For Each iChannel In DAQ_Misc.DAQ.iDisplay_Array
				Idx = DAQ_Misc.Channel(iChannel).I_Data_Display
				With GEN_Defaut.VAR_EditPoints(Idx)
					If GEN_Defaut.VAR_DataPoints(Idx).NbPoints > 0 Then
						.NbPoints = GEN_Defaut.VAR_DataPoints(Idx).NbPoints
						ReDim .Values_SI(GEN_Defaut.VAR_DataPoints(Idx).Values_SI.GetLength(0) - 1, GEN_Defaut.VAR_DataPoints(Idx).Values_SI.Length / GEN_Defaut.VAR_DataPoints(Idx).Values_SI.GetLength(0) - 1)
						Array.Copy(GEN_Defaut.VAR_DataPoints(Idx).Values_SI, .Values_SI, GEN_Defaut.VAR_DataPoints(Idx).Values_SI.Length)
						.LowerX_Values_SI = .Values_SI(1, 1)
						.LargerX_Values_SI = .Values_SI(1, .NbPoints)
					End If
				End With
			Next

			lbl_Time.Text = Now.ToString()
			lbl_FrameAcquisition_Period(1).Text = Format(DAQ_Misc.DAQ.Period_actual_SI, "0.000")

			For Idx = 0 To 5
				With TPF_Centri_DAQ_Misc.CentriDAQ_Data
					.Index_Cor(Idx) = 0
					' Finds the first column k with Speed_Cor_SI(cup, k) at least the current
					' speed, or the last column if the speed exceeds them all. For a row 0, 100,
					' 200 and speed 150, k goes 0, 1, 2 and stops at 2; at 250 it also ends at 2.
					Do While .Speed_SI > .Speed_Cor_SI(Idx, .Index_Cor(Idx))
						If Not (UBound(.Speed_Cor_SI, 2) < .Index_Cor(Idx) + 1) Then
							.Index_Cor(Idx) = .Index_Cor(Idx) + 1
						Else
							Exit Do
						End If
					Loop
				End With

				' Data set 32+cup gets the correction offset against time, with as many points as
				' set 68+cup, and is mirrored into its edit set as above.
				If GEN_Defaut.VAR_DataPoints(Idx + 68).NbPoints > 0 Then
					With GEN_Defaut.VAR_DataPoints(Idx + 32)
						.NbPoints = GEN_Defaut.VAR_DataPoints(Idx + 68).NbPoints
						ReDim Preserve .Values_SI(3, .NbPoints)
						.Values_SI(1, .NbPoints) = DAQ_Misc.DAQ.RecordTime_SI
						.Values_SI(2, .NbPoints) = TPF_Centri_DAQ_Misc.CentriDAQ_Data.dX_Cor_SI(Idx, TPF_Centri_DAQ_Misc.CentriDAQ_Data.Index_Cor(Idx))
					End With
					With GEN_Defaut.VAR_EditPoints(Idx + 32)
						.NbPoints = GEN_Defaut.VAR_DataPoints(Idx + 32).NbPoints
						ReDim .Values_SI(GEN_Defaut.VAR_DataPoints(Idx + 32).Values_SI.GetLength(0) - 1, GEN_Defaut.VAR_DataPoints(Idx + 32).Values_SI.Length / GEN_Defaut.VAR_DataPoints(Idx + 32).Values_SI.GetLength(0) - 1)
						Array.Copy(GEN_Defaut.VAR_DataPoints(Idx + 32).Values_SI, .Values_SI, GEN_Defaut.VAR_DataPoints(Idx + 32).Values_SI.Length)
						.LowerX_Values_SI = .Values_SI(1, 1)
						.LargerX_Values_SI = .Values_SI(1, .NbPoints)
					End With
				End If
			Next

			With TPF_Centri_DAQ_Misc.CentriDAQ_Data
				For Idx = 0 To 5
					' The raw position from channel cup+1 is corrected by the speed-dependent
					' offset; with Xinit_Auto the first point becomes the zero.
					If .Godet_Active(Idx) Then
						.X_SI(Idx) = DAQ_Misc.Channel(Idx + 1).Value_SI
						.X_Cor_SI(Idx) = DAQ_Misc.Channel(Idx + 1).Value_SI - .dX_Cor_SI(Idx, .Index_Cor(Idx))
						If .Xinit_Auto(Idx) And DAQ_Misc.DAQ.Display_Nb = 1 Then
							.Xinit_SI(Idx) = .X_SI(Idx)
						End If

						' PcCentri_Calcul_Parameters takes only the error text and uses the global
						' flow, sample and fluids, so this cup's are loaded into them first.
						TPF_Defaut.TPF_flow = TPF_Defaut.TPF_Flow_CentriDAQ(Idx)
						GEN_Defaut.Sample = TPF_Defaut.Sample_CentriDAQ(Idx)
						GEN_Defaut.RefFluid = TPF_Defaut.RefFluid_CentriDAQ(Idx)
						GEN_Defaut.NonRefFluid = TPF_Defaut.NonRefFluid_CentriDAQ(Idx)

						PoreVol = TPF_Defaut.Sample_CentriDAQ(Idx).PoreVolume_SI
						' Volume is corrected travel since Xinit times X_Factor_Vol; as a
						' pore-volume fraction it lowers saturation for drainage and raises it for
						' imbibition. With SatInit_SI 1.0, 1e-6 m3 and a 1e-5 m3 pore volume,
						' drainage gives 0.9. Another displacement type, or a pore volume at or
						' below 1e-30, leaves Sat_SI unchanged.
						.Vol_SI(Idx) = (.X_Cor_SI(Idx) - .Xinit_SI(Idx)) * X_Factor_Vol(Idx)
						If PoreVol > 1.0E-30 Then
							Tmp = .Vol_SI(Idx) / PoreVol
							Select Case TPF_Defaut.TPF_Flow_CentriDAQ(Idx).DisplacementType
								Case "drainage"
									.Sat_SI(Idx) = TPF_Defaut.TPF_Flow_CentriDAQ(Idx).SatInit_SI - Tmp
								Case "imbibition"
									.Sat_SI(Idx) = TPF_Defaut.TPF_Flow_CentriDAQ(Idx).SatInit_SI + Tmp
							End Select
						End If

						TPF_Fonctions.PcCentri_Calcul_Parameters(Msg_Err)
						TPF_Defaut.TPF_Flow_CentriDAQ(Idx) = TPF_Defaut.TPF_flow ' the cup keeps the radii its Pc uses
						' A parameter error pauses the run and stops tmrScan, leaving the
						' remaining cups and all graphs of this scan undone.
						If Msg_Err <> "" Then
							MsgBox(Msg_Err, MsgBoxStyle.OkOnly)
							DAQ_Misc.DAQ.Display_Run = True
							DAQ_Misc.DAQ.Display_Pause = True
							DAQ_Misc.DAQ.Display_Reset = False
							tmrScan.Enabled = False
							Exit Sub
						End If

						TPF_Centri_DAQ_Misc.DAQ_Centri_calcul_Pc(.Speed_SI, .Pc_SI(Idx))
					End If
				Next

				' Graphs 32 to 37 plot each cup's corrected travel against time.
				Jdx = 32
				For Idx = 0 To 5
					If GEN_Defaut.VAR_DisplayGraph_XY(Jdx + Idx).Visible Then
						Xval = DAQ_Misc.DAQ.RecordTime_SI / GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitXFactor - GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitXshift
						Yval = (.X_Cor_SI(Idx) - .Xinit_SI(Idx)) / GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitYFactor - GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitYshift
						' With a time window the visible range trails the newest point by Tmp (not
						' below 0) and leads it by 10% of Tmp: a 300 s window at 500 s shows 200
						' to 530 s.
						If DAQ_Misc.DAQ.TimeWindow Then
							Tmp = DAQ_Misc.DAQ.TimeWindow_SI / GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitXFactor - GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitXshift
							Xmin = Xval - Tmp
							If Xmin < 0 Then
								Xmin = 0
							End If
							Xmax = Xval + 0.1 * Tmp
							GEN_Defaut.frmVAR_Graph_XY(Jdx + Idx).MovingWindow(Xmin, Xmax)
						End If
						GEN_Defaut.frmVAR_Graph_XY(Jdx + Idx).Add_EditPoints(Xval, Yval, 0)
					End If
				Next

				' Jdx takes 74, 80 and 86: graphs 74-79 plot volume against time, 80-85 saturation
				' against time, 86-91 Pc against saturation.
				For Jdx = 74 To 86 Step 6
					For Idx = 0 To 5
						If GEN_Defaut.VAR_DisplayGraph_XY(Jdx + Idx).Visible Then
							Select Case Jdx
								Case 74
									Xval = DAQ_Misc.DAQ.RecordTime_SI / GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitXFactor - GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitXshift
									Yval = .Vol_SI(Idx) / GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitYFactor - GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitYshift
								Case 80
									Xval = DAQ_Misc.DAQ.RecordTime_SI / GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitXFactor - GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitXshift
									Yval = .Sat_SI(Idx) / GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitYFactor - GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitYshift
								Case 86
									Xval = .Sat_SI(Idx) / GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitXFactor - GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitXshift
									Yval = .Pc_SI(Idx) / GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitYFactor - GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitYshift
							End Select
							If DAQ_Misc.DAQ.TimeWindow Then
								Tmp = DAQ_Misc.DAQ.TimeWindow_SI / GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitXFactor - GEN_Defaut.VAR_InfoGraph_XY(Jdx + Idx).UnitXshift
								Xmin = Xval - Tmp
								If Xmin < 0 Then
									Xmin = 0
								End If
								Xmax = Xval + 0.1 * Tmp
								GEN_Defaut.frmVAR_Graph_XY(Jdx + Idx).MovingWindow(Xmin, Xmax)
							End If
							GEN_Defaut.frmVAR_Graph_XY(Jdx + Idx).Add_EditPoints(Xval, Yval, 0)
						End If
					Next
				Next

				For Idx = 0 To 5
					' Every cup starts each scan red; only the test below can raise it.
					.Stab_Color(Idx) = Color.Red
				Next

				StepNb = .New_Step_Nb
				' Stabilization is judged only once two stabilization durations have passed since
				' the current step began, so both averaging windows hold data from this step.
				If Not (DAQ_Misc.DAQ.RecordTime_SI - .New_Step_Time(StepNb) < 2 * .Stab_Duree_SI) Then
					For Idx = 0 To 5
						If .Godet_Active(Idx) Then
							PoreVol = TPF_Defaut.Sample_CentriDAQ(Idx).PoreVolume_SI
							If PoreVol = 0 Then
								Continue For
							End If

							MeanVol(0) = 0
							MeanVol(1) = 0

							NbPts = 0
							' The shared Display_Nb itself is clamped to the point counts of sets
							' 67 and 68+cup, keeping the backward scans inside the edit arrays.
							If DAQ_Misc.DAQ.Display_Nb > GEN_Defaut.VAR_EditPoints(67).NbPoints Then
								DAQ_Misc.DAQ.Display_Nb = GEN_Defaut.VAR_EditPoints(67).NbPoints
							End If
							If DAQ_Misc.DAQ.Display_Nb > GEN_Defaut.VAR_EditPoints(68 + Idx).NbPoints Then
								DAQ_Misc.DAQ.Display_Nb = GEN_Defaut.VAR_EditPoints(68 + Idx).NbPoints
							End If
							' First window averages points no older than Stab_Duree_SI. iLast ends
							' on the first older point, or on 1 if none is older.
							For Jdx = DAQ_Misc.DAQ.Display_Nb To 1 Step -1
								iLast = Jdx
								Tmp = GEN_Defaut.VAR_EditPoints(68 + Idx).Values_SI(1, Jdx)
								If DAQ_Misc.DAQ.RecordTime_SI - Tmp > .Stab_Duree_SI Then
									Exit For
								End If
								NbPts = NbPts + 1
								Tmp = GEN_Defaut.VAR_EditPoints(68 + Idx).Values_SI(2, Jdx) - TPF_Centri_DAQ_Misc.CentriDAQ_Data.Xinit_SI(Idx)
								' Converts the reading to a fraction of pore volume (X_Factor_Vol: the
								' tube's section for CentriVinci, 1 for CentriDAQ's volumes). For example,
								' a 0.01 m tube moved 0.002 m gives 1.571e-7 m3, which is 0.0157
								' of a 1e-5 m3 pore volume.
								Tmp = Tmp * X_Factor_Vol(Idx) / PoreVol
								MeanVol(0) = MeanVol(0) + Tmp
							Next
							' Continue For skips to the next cup, so this cup stays red on
							' this scan.
							If NbPts = 0 Then
								Continue For
							End If
							MeanVol(0) = MeanVol(0) / NbPts
							' iLast below 2 means no history before the first window, so no
							' comparison is made.
							If iLast < 2 Then
								Continue For
							End If

							NbPts = 0
							If DAQ_Misc.DAQ.Display_Nb > GEN_Defaut.VAR_EditPoints(67).NbPoints Then
								DAQ_Misc.DAQ.Display_Nb = GEN_Defaut.VAR_EditPoints(67).NbPoints
							End If
							If DAQ_Misc.DAQ.Display_Nb > GEN_Defaut.VAR_EditPoints(68 + Idx).NbPoints Then
								DAQ_Misc.DAQ.Display_Nb = GEN_Defaut.VAR_EditPoints(68 + Idx).NbPoints
							End If
							' Second window starts at iLast, so it includes the first point
							' outside the first window, and reaches back to 2 * Stab_Duree_SI.
							For Jdx = iLast To 1 Step -1
								Tmp = GEN_Defaut.VAR_EditPoints(68 + Idx).Values_SI(1, Jdx)
								If DAQ_Misc.DAQ.RecordTime_SI - Tmp > 2 * .Stab_Duree_SI Then
									Exit For
								End If
								NbPts = NbPts + 1
								Tmp = GEN_Defaut.VAR_EditPoints(68 + Idx).Values_SI(2, Jdx) - TPF_Centri_DAQ_Misc.CentriDAQ_Data.Xinit_SI(Idx)
								Tmp = Tmp * X_Factor_Vol(Idx) / PoreVol
								MeanVol(1) = MeanVol(1) + Tmp
							Next
							If NbPts = 0 Then
								Continue For
							End If
							MeanVol(1) = MeanVol(1) / NbPts

							' Means 0.300 and 0.304 with Stabilization_SI 0.005 differ by 0.004,
							' under both limits, so the cup ends green.
							If Abs(MeanVol(1) - MeanVol(0)) < 2 * .Stabilization_SI Then
								.Stab_Color(Idx) = Color.Yellow
							End If
							If Abs(MeanVol(1) - MeanVol(0)) < .Stabilization_SI Then
								.Stab_Color(Idx) = Color.LightGreen
							End If
						End If
					Next
				End If

				' Colors map to codes 1 red, 2 yellow, 3 green, and inactive cups are written as
				' 0, together with the raw channel value and the time fields.
				For Idx = 0 To 5
					Stabilisation = 0
					Select Case TPF_Centri_DAQ_Misc.CentriDAQ_Data.Stab_Color(Idx)
						Case Color.Red
							Stabilisation = 1
						Case Color.Yellow
							Stabilisation = 2
						Case Color.LightGreen
							Stabilisation = 3
					End Select
					If Not TPF_Centri_DAQ_Misc.CentriDAQ_Data.Godet_Active(Idx) Then
						Stabilisation = 0
					End If
					Tmp = DAQ_Misc.Channel(Idx + 1).Value_SI
					EcritGodet(Idx + 1, TNow, Jour, Mois, Annee, Heure, Minute_Renamed, Seconde, MilliSeconde, Tmp, Stabilisation)
				Next

				' Saves once Recording_Auto_SI has passed since the last save, then restarts that
				' interval from now.
				If .Last_Recording_SI + .Recording_Auto_SI < DAQ_Misc.DAQ.RecordTime_SI Then
					CentriDAQ_Sauvegarde()
					.Last_Recording_SI = DAQ_Misc.DAQ.RecordTime_SI
				End If
			End With

			Actualise_Frame_DAQ_Loop()
		End If

L1:
	End Sub

	Private Sub CentriDAQ_Boucle_PMD()
		' Runs scans back to back with no wait; DoEvents lets the UI set Flag_exit or
		' Display_Pause, checked before each step, and a step that pauses itself also ends the
		' loop.
		Do
			Application.DoEvents()
			If GEN_Defaut.Navigation.Flag_exit Or DAQ_Misc.DAQ.Display_Pause Then Exit Sub
			Centri_Loop_Step()
		Loop
	End Sub

End Class
