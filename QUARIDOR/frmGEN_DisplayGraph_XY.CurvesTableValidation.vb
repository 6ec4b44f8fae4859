' Copies the settings typed into this form back into the shared GEN_Defaut records at frmIndex,
' then redraws the graph with Lance_Actualisation. Validate_curves stores which curves show and
' how they are drawn, either per Y axis or per tagged CurvesDisplay control. Validate_General
' stores the titles and captions and flags the ones that changed. Validate_Table stores the table
' formats and the Z unit. Option Compare Text makes every string comparison below ignore case.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Friend Class frmGEN_DisplayGraph_XY
    Inherits System.Windows.Forms.Form
    '---------------------------------------------------------------
    '                       Module Variables
    '---------------------------------------------------------------

    '---------------------------------------------------------------
    '                       Procedure Validate_curves
    '---------------------------------------------------------------
	Private Sub Validate_curves()
		Dim i As Short
		Dim obj As Object
		Dim iCheck(2) As Boolean
		Dim Balayage_X As Boolean
		
		' Any error, such as non-numeric txtNbPoints text, jumps to the message, and values
		' already written are kept.
		On Error GoTo Error_Renamed
		
		GEN_Defaut.Navigation.Modif = True
		
		If CheckLegend.Visible Then GEN_Defaut.frmVAR_Graph_XY(frmIndex).Actualise_Legend(CheckLegend.CheckState)
		
		With GEN_Defaut.VAR_DisplayGraph_XY(frmIndex)
			
			.FullWindow = (checkFullWindow.CheckState)
			.Origine = (checkOrigine.CheckState)
			
			' Origine_Line follows Origine only for these three graph indexes in this category.
			If GEN_Defaut.GEN_Info.Categorie = "Two Phase Flow" Then
				Select Case frmIndex
					Case 1, 51, 94
						.Origine_Line = .Origine
				End Select
			End If
			
			.knots = (checkKnots.CheckState)
			
			.Reticule = (checkReticule.CheckState)
			.BlocTimes = (CheckBlocTimes.CheckState)
			.Psensors = (CheckPsensors.CheckState)
			
			If GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).NbAxesY > 1 Then
				With GEN_Defaut.DisplayGraph_MultiAxes(iMultiAxes)
					' CurvesDisplay controls are indexed from 0, while the multi-axes arrays are
					' read from 1, hence i + 1.
					For i = 0 To GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).NbAxesY - 1
						' The code packs two settings into one number. With 0/1 values, points
						' alone give 1, line alone gives 2, and both give 3.
						.Editpoints_CodeLP(i + 1) = CurvesDisplay(i).DisplayPts + 2 * CurvesDisplay(i).DisplayLine
						.EditPoints_Renamed(i + 1) = CurvesDisplay(i).DisplayCurve(0)
					Next 
					' The single-axis record always gets EditPoints on and takes the first axis's
					' code.
					GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).EditPoints_Renamed = True
					GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).Editpoints_CodeLP = .Editpoints_CodeLP(1)
				End With
			Else
				With GEN_Defaut.VAR_DisplayGraph_XY(frmIndex)
					' Only CurvesDisplay controls are read, and their Tag picks the curve family
					' to update. Other tags are ignored.
					For	Each obj In frameCurves_GEN.Controls
						If TypeOf obj Is CurvesDisplay Then
							For i = 0 To 2
								iCheck(i) = obj.DisplayCurve(i)
							Next 
							
							Select Case obj.Tag
								Case "Editpoints"
									.EditPoints_Renamed = obj.DisplayCurve(0)
									.Editpoints_Ref = obj.DisplayCurve(1)
									.Editpoints_NonRef = obj.DisplayCurve(2)
									.Editpoints_CodeLP = obj.DisplayPts + 2 * obj.DisplayLine
								Case "Analytical"
									.Analytical = obj.DisplayCurve(0)
									.Analytical_Ref = obj.DisplayCurve(1)
									.Analytical_NonRef = obj.DisplayCurve(2)
									.Analytical_CodeLP = obj.DisplayPts + 2 * obj.DisplayLine
								Case "Simulation"
									.Simulation = obj.DisplayCurve(0)
									.Simulation_Ref = obj.DisplayCurve(1)
									.Simulation_NonRef = obj.DisplayCurve(2)
                                    .Simulation_CodeLP = obj.DisplayPts + 2 * obj.DisplayLine
                                Case "CurveBackUp"
									.CurveBackUp = obj.DisplayCurve(0)
									.CurveBackUp_Ref = obj.DisplayCurve(1)
									.CurveBackUp_NonRef = obj.DisplayCurve(2)
									.CurveBackUp_CodeLP = obj.DisplayPts + 2 * obj.DisplayLine
								Case "Optimized"
									.Optimized = obj.DisplayCurve(0)
									.Optimized_Ref = obj.DisplayCurve(1)
									.Optimized_NonRef = obj.DisplayCurve(2)
									.Optimized_CodeLP = obj.DisplayPts + 2 * obj.DisplayLine
							End Select
						End If	
					Next obj
					.Memory = checkMemory.CheckState
					
					' OR keeps any refresh already pending. A stored 100 with "200" typed sets it;
					' non-numeric text raises an error here, before the count is stored.
					Flag_Series = Flag_Series Or (.Analytical_NbPoints <> CInt(txtNbPoints.Text))
					.Analytical_NbPoints = txtNbPoints.Text
					.Analytical_LogScale = (checkAnalytical_LogScale.CheckState)
				End With
			End If
		End With
		
		' The redraw runs only after every value has been written, and the frames are refreshed
		' after it.
		Lance_Actualisation()
		
		Actualise_Frames()
		
		Exit Sub
		
Error_Renamed: 
		MsgBox("error: missing or non numeric data")
		Exit Sub
	End Sub
	
	Private Sub Validate_General()
		Dim Unitx, UnitY, UnitGraph As String
		
		On Error GoTo Error_Renamed
		
		GEN_Defaut.Navigation.Modif = True
		
		' Titre général du graph
		With GEN_Defaut.VAR_InfoGraph_XY(frmIndex)
			' UnitGraph holds the old title so the change can be detected. Since the comparison
			' ignores case, changing only the case does not set Title_Modif_XY.
			UnitGraph = .Title
			.Title = txtGraphTitle.Text
			If .Title <> UnitGraph Then GEN_Defaut.VAR_InfoGraph_XY(frmIndex).Title_Modif_XY = True
			
			Unitx = .CaptionX
			.CaptionX = txtXTitle.Text
			If .CaptionX <> Unitx Then GEN_Defaut.VAR_InfoGraph_XY(frmIndex).CaptionX_Modif_XY = True
			
			UnitY = .CaptionY
			.CaptionY = txtYTitle.Text
			If .CaptionY <> UnitY Then GEN_Defaut.VAR_InfoGraph_XY(frmIndex).CaptionY_Modif_XY = True
		End With
		
		GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).XunitInCaption = (checkXunitInCaption.CheckState)
		GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).YunitInCaption = (checkYunitInCaption.CheckState)
		Lance_Actualisation()
		
		Exit Sub
		
Error_Renamed: 
		MsgBox("error: missing or non numeric data")
		Exit Sub
		
	End Sub
	
	Private Sub Validate_Table()
		Dim iModif As Boolean
		
		' Errors skip only the failing step, so the rest still runs and the cursor is always
		' restored.
		On Error Resume Next
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		With GEN_Defaut.VAR_DisplayGraph_XY(frmIndex)
			.Table_Visible = (checkTable.CheckState)
			.TableFormat_X = txtXFormat_Table.Text
			.TableFormat_Y = txtYFormat_Table.Text
			If Frame_Z.Visible Then
				.TableFormat_Z = txtZFormat_Table.Text
				' Only a change of unit affects the format. Switching to "date" uses the local
				' date-time format, and leaving "date" resets it to "0.0000".
				If GEN_Defaut.VAR_InfoGraph_XY(frmIndex).UnitZ <> cboUnitZ.Text Then
					If cboUnitZ.Text = "date" Then
						.TableFormat_Z = localDateTimeFormat()
						Actualise_Format()
					Else
						If GEN_Defaut.VAR_InfoGraph_XY(frmIndex).UnitZ = "date" Then
							.TableFormat_Z = "0.0000"
							Actualise_Format()
						End If
					End If
				End If
				GEN_Defaut.VAR_InfoGraph_XY(frmIndex).UnitZ = cboUnitZ.Text
			End If
			
			With GEN_Defaut.VAR_InfoGraph_XY(frmIndex)
				' Factor and shift are recomputed from the current unit even when Frame_Z is
				' hidden.
				.UnitZFactor = Factor_Unit(.UnitZ_Type, .UnitZ)
				.UnitZshift = Shift_Unit(.UnitZ_Type, .UnitZ, 0)
			End With
		End With
		
		Flag_Series = True
		
		Actualise_Frames()
		
		Lance_Actualisation()
		
		' The flag is cleared after the redraw has used it, so the stored value is always False.
		GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).Table_Visible = False
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub
	
	
End Class
