' Exports the centrifuge core-holder measurements to tab-separated report files, one per active
' core holder, checks the PMD acquisition boards and readies per-holder parameters before a run,
' and reads one acquisition sample. The export and initialisation both copy each holder's records
' into the shared globals Sample, RefFluid, NonRefFluid and TPF_flow before calling
' PcCentri_Calcul_Parameters; the export also copies GEN_Info. Report rows pair the speed series
' 67 with the holder's series 68+i and subtract series 32+i from it. CentriDAQ_Init sets loSucces
' True only when it reaches its end, so any early exit reports failure.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports QUARIDOR.GEN_Constantes
Imports QUARIDOR.GEN_Fonctions
Imports QUARIDOR.GEN_IO
Imports QUARIDOR.GEN_Controls



Partial Friend Class frmCentri_DAQ_Home
	Inherits System.Windows.Forms.Form
	
	
	' export excel of centri DAQ measurements
	Private Sub CentriDAQ_EXCEL()
		Dim Dname, FileName, Data As String
		Dim Data_Date, Data_Duration, Data_Speed, Data_X, Data_X_Corr, Data_Vol, Data_Sat, Data_Pc As String
		Dim Data_OADate As Double
		Dim i, Point, PointFinal As Integer
		Dim V_Data As Double
		Dim Speed As Double
		Dim pc As Double
		Dim Saturation As Double
		
		Dim Msg As String
		
		Dim Factor_Vol As Double
		Dim Vol As Double
		Dim X As Double
		
		
		Dim TitleMsg, Style, Response As Object
		
		Dim Value As Object
		
		Msg = ""
		
		' With errors resumed, a failing statement is skipped silently; only the FileOpen result
		' is checked through Err.
		On Error Resume Next
		
		PointFinal = 0
		
		
		' When no report folder has been chosen yet, the ASCII data folder is offered instead.
		If GEN_Info.Dir_Report = "" Then
			GEN_Info.Dir_Report = GEN_Info.Dir_Ascii
			
		End If
		
		With frmGEN_Main.dlgCommonDialogSave
			.InitialDirectory = GEN_Info.Dir_Report
			.FileName = ""
			.Title = "Report File - CoreHolder_1 to 6 will be added automatically"
			.Filter = "all the files (*.*)|*.*|text files   (*.txt)|*.txt|excel files  (*.xls)|*.xls"
			.FilterIndex = 3
			
			If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
			' Paths shorter than five characters cancel the export.
			If Len(.FileName) < 5 Then Exit Sub
			
			Dname = .FileName
			
			' The chosen path is split into its last segment and its parent folder, and the folder
			' is saved as the default for the next export.
			Dim TheInfo As New IO.DirectoryInfo(.FileName)
			FileName = TheInfo.Name
			GEN_Info.Dir_Report = TheInfo.Parent.FullName
			SaveSetting(My.Application.Info.Title, "Settings_v8", "Dir_Report", GEN_Info.Dir_Report)
			
		End With
		
		
		' Strip the extension and its dot from the chosen path. For "C:\r\test.xls", Point becomes
		' 3 and then 13-3-1 = 9, giving "C:\r\test". With no dot the path is kept whole, so
		' "C:\r\test" stays "C:\r\test".
		Point = -1
		If InStrRev(FileName, ".") > 0 Then
			Point = Len(FileName) - InStrRev(FileName, ".")
		End If
		
		Point = Len(Dname) - Point - 1
		Dname = VB.Left(Dname, Point)
		
		
		' Core holders are numbered 0 to 5 here and written as 1 to 6 in names and headers.
		For i = 0 To 5
			If Not CentriDAQ_Data.Godet_Active(i) Then
				
			Else
				
				' update for corresponding corehodler
				
				
				Sample = Sample_CentriDAQ(i)
				RefFluid = RefFluid_CentriDAQ(i)
				NonRefFluid = NonRefFluid_CentriDAQ(i)
				' The header lines and the later calculations read these shared globals, so they
				' must hold this holder's records first.
				GEN_Info = GEN_Info_CentriDAQ(i)
				
				TPF_flow = TPF_Flow_CentriDAQ(i)
				PcCentri_Calcul_Parameters(Msg) ' the header prints the radii the Pc column uses
				
				
				' existing path
				If GEN_Info.SampleName = "" Then
					' For "C:\r\test" and holder 0 with no sample name this gives
					' "C:\r\test_Sample_1.xls".
					FileName = Dname & "_Sample_" & CStr(i + 1) & ".xls"
				Else
					FileName = Dname & "_" & GEN_Info.SampleName & ".xls"
				End If
				
				' Dir returns an empty string when no such file exists, so the overwrite prompt
				' only appears for existing files.
				Value = Dir(FileName, FileAttribute.Normal)
				If Value <> vbNullString Then
					Data = "the file " & FileName & " already exists, do you want to replace it?"
					Style = MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2
					TitleMsg = "report file "
					Response = MsgBox(Data, Style, TitleMsg)
					' No and Cancel both end the whole export, so files already written for
					' earlier holders are kept and later holders are skipped.
					Select Case Response
						Case MsgBoxResult.No 'User chose No.
							Exit Sub
						Case MsgBoxResult.Yes 'User chose Yes.
						Case MsgBoxResult.Cancel 'User chose Cancel.
							Exit Sub
					End Select
				End If
				
				
				' Channel 1 is closed first in case an earlier run left it open, and Err is
				' cleared so the check below only sees the FileOpen error.
				FileClose(1)
				Err.Clear()
				FileOpen(1, FileName, OpenMode.Output)
				If Err.Number <> 0 Then
					Msg = "error number: " & CStr(Err.Number) & vbCrLf & vbCrLf
					
					If Err.Number = 70 Then Msg = Msg & "file already open or protected" & vbCrLf & vbCrLf
					Msg = Msg & ErrorToString(Err.Number) & vbCrLf & vbCrLf
					MsgBox(Msg)
					FileClose(1)
					Exit Sub
				End If
				
				
				PrintLine(1)
				PrintLine(1, "core holder # " & vbTab & CStr(i + 1))
				
				PrintLine(1, "client" & vbTab & GEN_Info.Client & vbTab & vbTab & "sample " & vbTab & GEN_Info.SampleName & vbTab & "comments" & vbTab & GEN_Info.comments)
				PrintLine(1, "operator" & vbTab & GEN_Info.Experimentator & vbTab & vbTab & "date " & vbTab & CStr(GEN_Info.Date_Experiment))
				
				PrintLine(1)
				PrintLine(1, "sample")
				
				With Sample
					' An empty length unit is set to "cm" on the record before it is used.
					If .UnitLength = "" Then .UnitLength = "cm"
					' Each value is stored in SI and divided by its unit's factor to print it in
					' the chosen unit.
					X = .Length_SI / Factor_Unit("length", .UnitLength)
					PrintLine(1, vbTab & "length:  " & vbTab & Format(X, .Length_F) & vbTab & .UnitLength & vbTab)
					X = .Section_SI / Factor_Unit("section", .UnitSection)
					PrintLine(1, vbTab & "section:  " & vbTab & Format(X, .Section_F) & vbTab & .UnitSection)
					
					' A porosity unit stored as "0.00" is replaced by "frac.".
					If .UnitPorosity = "0.00" Then .UnitPorosity = "frac."
					X = .Porosity_SI / Factor_Unit("porosity", .UnitPorosity)
					PrintLine(1, vbTab & "Porosity:  " & vbTab & Format(X, .Porosity_F) & vbTab & .UnitPorosity)
					X = .Permeability_SI / Factor_Unit("permeability", .UnitPermeability)
					PrintLine(1, vbTab & "permeability:  " & vbTab & Format(X, .Permeability_F) & vbTab & .UnitPermeability)
				End With
				
				PrintLine(1)
				PrintLine(1, "fluids")
				
				With RefFluid
					X = .Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U)
					PrintLine(1, vbTab & .Name & " viscosity:  " & vbTab & Format(X, .Viscosity_F) & vbTab & .Viscosity_U)
					X = .Density_SI / Factor_Unit("density", .Density_U)
					PrintLine(1, vbTab & .Name & " density:  " & vbTab & Format(X, .Density_F) & vbTab & .Density_U)
				End With
				PrintLine(1)
				
				With NonRefFluid
					X = .Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U)
					PrintLine(1, vbTab & .Name & " viscosity:  " & vbTab & Format(X, .Viscosity_F) & vbTab & .Viscosity_U)
					X = .Density_SI / Factor_Unit("density", .Density_U)
					PrintLine(1, vbTab & .Name & " density:  " & vbTab & Format(X, .Density_F) & vbTab & .Density_U)
				End With
				PrintLine(1)
				
				PrintLine(1, "centrifuge")
				With TPF_flow
					
					
					PrintLine(1, vbTab & " displacement type:  " & vbTab & .DisplacementType)
					
					PrintLine(1)
					
					X = .Centri_RadiusMin_SI / Factor_Unit("length", .Centri_L_Unit)
					Data = Format(X, .Centri_RadiusMin_F)
					PrintLine(1, vbTab & " min radius:  " & vbTab & Data & vbTab & .Centri_L_Unit)
					
					X = .Centri_RadiusMax_SI / Factor_Unit("length", .Centri_L_Unit)
					Data = Format(X, .Centri_RadiusMax_F)
					PrintLine(1, vbTab & " max radius:  " & vbTab & Data & vbTab & .Centri_L_Unit)
					
					X = .Centri_Plaque_SI / Factor_Unit("length", .Centri_L_Unit)
					Data = Format(X, .Centri_Plaque_F)
					PrintLine(1, vbTab & " footbath:  " & vbTab & Data & vbTab & .Centri_L_Unit)
					
					X = .Centri_ExternalPressure_SI / Factor_Unit("pressure", .Centri_ExternalPressure_U)
					Data = Format(X, .Centri_ExternalPressure_F)
					PrintLine(1, vbTab & " external pressure:  " & vbTab & Data & vbTab & .Centri_ExternalPressure_U)
					
					X = .SatInit_SI / Factor_Unit("saturation", .SatInit_Unit)
					Data = Format(X, .SatInit_F)
					PrintLine(1, vbTab & " initial saturation:  " & vbTab & Data & vbTab & .SatInit_Unit)
					
					X = .SatImmobile_SI / Factor_Unit("saturation", .SatImmobile_U)
					Data = Format(X, .SatImmobile_F)
					PrintLine(1, vbTab & " immobile saturation:  " & vbTab & Data & vbTab & .SatImmobile_U)
					
					' The tube diameter applies only to the CentriVinci subcategory, which also
					' turns level readings into volumes.
					Select Case GEN_Info.SousCategorie
						Case "CentriVinci"
							X = .Centri_TubeDiameter_SI / Factor_Unit("length", .Centri_TubeDiameter_U)
							Data = Format(X, .Centri_TubeDiameter_F)
							PrintLine(1, vbTab & " tube diameter:  " & vbTab & Data & vbTab & .Centri_TubeDiameter_U)
					End Select
					
				End With
				
				PrintLine(1)
				PrintLine(1, "results")
				
				With CentriDAQ_Data
					X = .Xinit_SI(i) / Factor_Unit(X_Unit_Type, .X_U)
					Data = Format(X, .Xinit_F(i))
					PrintLine(1, vbTab & " x initial:  " & vbTab & Data & vbTab & .X_U)
				End With
				
				PrintLine(1)
				
				' Only the heading text of columns five and six differs; the unit row below prints
				' X_U for both.
				Select Case GEN_Info.SousCategorie
					Case "CentriVinci"
						PrintLine(1, "number" & vbTab & "date" & vbTab & "Duration" & vbTab & "speed" & vbTab & "x" & vbTab & "x corrected" & vbTab & "volume" & vbTab & "<Sat>" & vbTab & "Pc")
					Case Else
						PrintLine(1, "number" & vbTab & "date" & vbTab & "Duration" & vbTab & "speed" & vbTab & "V" & vbTab & "V corrected" & vbTab & "volume" & vbTab & "<Sat>" & vbTab & "Pc")
				End Select
				
				With CentriDAQ_Data
					PrintLine(1, vbTab & vbTab & "seconds" & vbTab & .Speed_U & vbTab & .X_U & vbTab & .X_U & vbTab & .Vol_U & vbTab & .Sat_U & vbTab & .Pc_U)
				End With
				
				' The row count is the smallest of the displayed total, the speed series count and
				' this holder's series count, so every row has data in both series.
				PointFinal = DAQ.Display_Nb_Total
				
				Indice_DAQ = 67
				If VAR_DataPoints(Indice_DAQ).NbPoints < PointFinal Then
					PointFinal = VAR_DataPoints(Indice_DAQ).NbPoints
				End If
				
				
				Indice_DAQ = 68 + i
				If VAR_DataPoints(Indice_DAQ).NbPoints < PointFinal Then
					PointFinal = VAR_DataPoints(Indice_DAQ).NbPoints
				End If
				' With no rows, the file keeps only its header and is closed at Fin_Core.
				If PointFinal = 0 Then GoTo Fin_Core
				
				
				' The globals are reloaded and the Pc parameters recomputed; a non-empty message
				' closes the file and ends the whole export.
				TPF_flow = TPF_Flow_CentriDAQ(i)
				Sample = Sample_CentriDAQ(i)
				RefFluid = RefFluid_CentriDAQ(i)
				NonRefFluid = NonRefFluid_CentriDAQ(i)
				
				PcCentri_Calcul_Parameters(Msg)
				
				If Msg <> "" Then
					MsgBox(Msg)
					FileClose(1)
					Exit Sub
				End If
				For Point = 1 To PointFinal
					Indice_DAQ = 67
					' Column 1 of series 67 holds seconds after the time origin; dividing by 86400
					' gives days to add to the OLE date, so 3600 s adds 0.041667 day.
					Data_OADate = VAR_DataPoints(Indice_DAQ).Values_SI(1, Point) / 86400 + GEN_Info.Date_Temps_Zero.ToOADate
					Data_Date = CStr(Date.FromOADate(Data_OADate))
					Speed = VAR_DataPoints(Indice_DAQ).Values_SI(2, Point)
					X = Speed / Factor_Unit("speed", CentriDAQ_Data.Speed_U)
					Data_Speed = Format(X, CentriDAQ_Data.Speed_F)
					
					' pc is read after this call and written in the chosen pressure unit.
					Call DAQ_Centri_calcul_Pc(Speed, pc)
					X = pc / Factor_Unit("pressure", CentriDAQ_Data.Pc_U)
					Data_Pc = Format(X, CentriDAQ_Data.Pc_F(i))
					
					Indice_DAQ = 68 + i
					' Duration is written as raw seconds without a format.
					Data_Duration = CStr(VAR_DataPoints(Indice_DAQ).Values_SI(1, Point))
					V_Data = VAR_DataPoints(Indice_DAQ).Values_SI(2, Point)
					X = V_Data / Factor_Unit(X_Unit_Type, CentriDAQ_Data.X_U)
					Data_X = Format(X, CentriDAQ_Data.X_F(i))
					
					
					' The corrected value subtracts series 32+i from series 68+i at the same
					' point, so for holder 0 readings of 12.5 and 0.3 give 12.2.
					V_Data = VAR_DataPoints(Indice_DAQ).Values_SI(2, Point) - VAR_DataPoints(Indice_DAQ - 36).Values_SI(2, Point)
					X = V_Data / Factor_Unit(X_Unit_Type, CentriDAQ_Data.X_U)
					Data_X_Corr = Format(X, CentriDAQ_Data.X_Cor_F(i))
					
					Select Case GEN_Info.SousCategorie
						Case "CentriVinci"
							' For CentriVinci the corrected level is multiplied by the tube
							' cross-section pi*d^2/4, so d = 0.01 m gives 7.854e-5 m²; otherwise
							' the corrected value is used as the volume directly.
							Factor_Vol = Math.PI * (TPF_Flow_CentriDAQ(i).Centri_TubeDiameter_SI ^ 2) / 4
						Case Else
							Factor_Vol = 1
					End Select
					' With a corrected level of 0.03 m, an initial level of 0.01 m and that
					' section, the volume is 0.02 * 7.854e-5 = 1.571e-6 m³.
					Vol = (V_Data - CentriDAQ_Data.Xinit_SI(i)) * Factor_Vol
					' Saturation moves by volume over pore volume: 1.571e-6 / 1e-5 = 0.157, so
					' drainage from 1 gives 0.843 and imbibition adds it instead.
					If Sample_CentriDAQ(i).PoreVolume_SI > 0.000000000000000000000000000001 Then
						X = Vol / Sample_CentriDAQ(i).PoreVolume_SI
						Select Case TPF_Flow_CentriDAQ(i).DisplacementType
							Case "drainage"
								Saturation = TPF_Flow_CentriDAQ(i).SatInit_SI - X
							Case "imbibition"
								Saturation = TPF_Flow_CentriDAQ(i).SatInit_SI + X
						End Select
					End If
					
					X = Vol / Factor_Unit("volume", CentriDAQ_Data.Vol_U)
					Data_Vol = Format(X, CentriDAQ_Data.Vol_F(i))
					X = Saturation / Factor_Unit("saturation", CentriDAQ_Data.Sat_U)
					Data_Sat = Format(X, CentriDAQ_Data.Sat_F(i))
					
					PrintLine(1, CStr(Point) & vbTab & Data_Date & vbTab & Data_Duration & vbTab & Data_Speed & vbTab & Data_X & vbTab & Data_X_Corr & vbTab & Data_Vol & vbTab & Data_Sat & vbTab & Data_Pc)
				Next Point
			End If
' Reached after each holder, active or not, and by the GoTo for empty data, so channel 1 is closed
' before the next holder.
Fin_Core: 
			FileClose(1)
		Next i
		
		' Shown once after all six holders, including when none was active.
		MsgBox("reports saved")
		
	End Sub
	
	''' <summary>
	''' Prepares a run: for CentriVinci it only fixes the day origin, otherwise it checks the
	''' averaging count and probes the boards, then it validates each active holder's parameters and
	''' resets its volume factor and correction table.
	''' </summary>
	Private Sub CentriDAQ_Init(ByRef loSucces As Boolean)
		Dim Titre As String
		Dim Mydata As Short
		Dim BoardPrev, Value As Integer
		Dim Valeur_Meas As Short
		
		Titre = ""
		
		On Error Resume Next
		
		loSucces = False
		
		' initial date = first passage
		
		If GEN_Info.SousCategorie = "CentriVinci" Then
			
			' The day origin is taken from the display time origin only after the first pass and
			' only if it is still zero.
			If Not DAQ.Display_PremierPassage Then
				
				If Temps_Zero_Jour = 0 Then
					Temps_Zero_Jour = DAQ.Display_Temps_Zero
				End If
				
			End If
			
		Else
			If Not loIsNumeric(DAQ.DAQ_AverageNb) Then
				MsgBox("the number of points for average is not defined")
				DAQ.Display_Pause = True
				Exit Sub
			End If
			' An average count of zero is raised to 1 so each reading averages at least one
			' sample.
			If DAQ.DAQ_AverageNb = 0 Then DAQ.DAQ_AverageNb = 1
			If DAQ.Demo = 1 Then DAQ.Demo = 0
			' 1000 does not match a real board number, so the first active channel always probes
			' its board.
			BoardPrev = 1000
			' INIT CARDS
			
			For Mydata = 1 To 8
				With Channel(Mydata)
					
					If .Actif Then
						
						Value = 0
						' Counter channels, config index 8, have their counter loaded on the first
						' pass only; a nonzero return is treated as an error below.
						If .ConfigIndex = 8 And DAQ.Display_PremierPassage Then Value = CbCLoad32(.BoardNb, 1, 0)
						
						
						If .BoardNb <> BoardPrev Then
							BoardPrev = .BoardNb
							' A board is probed with one analog read each time the board number
							' differs from the previous active channel's board.
							Value = cbAIn(.BoardNb, 0, 0, Valeur_Meas)
						End If
						' Any nonzero return code marks acquisition as unavailable; the message
						' box appears only while FirstPassage is True, and clearing it stops
						' repeats.
						If Value Then
							If Navigation.FirstPassage Then MsgBox("error: no PMD acquisition card detected." & vbCrLf, MsgBoxStyle.Exclamation, "Acquisition desabled")
							DAQ.Demo = 0
							Me.FrameLabelInfo.Visible = False
							Me.lblInfo.BackColor = Color.Red
							Me.lblInfo.Text = labelInfo_NoPMD
							Navigation.FirstPassage = False
						End If
					End If
				End With
			Next Mydata
			
			' Arrays sized 8 give indexes 0 to 8, so channels 1 to 8 can be used directly.
			ReDim Var_loop(0).Voltage(8)
			ReDim Var_loop(0).NbMeasures(8)
			
			For Mydata = 1 To 8
				' Config indexes above 8 are reset to 0.
				If Channel(Mydata).ConfigIndex > 8 Then Channel(Mydata).ConfigIndex = 0
			Next Mydata
		End If
		
		With CentriDAQ_Data
			
			For Mydata = 0 To 5
				
				If .Godet_Active(Mydata) Then
					TPF_flow = TPF_Flow_CentriDAQ(Mydata)
					Sample = Sample_CentriDAQ(Mydata)
					RefFluid = RefFluid_CentriDAQ(Mydata)
					NonRefFluid = NonRefFluid_CentriDAQ(Mydata)
					PcCentri_Calcul_Parameters(Titre)
					If Titre <> "" Then
						' The holder's name is centred over the message with half the message
						' length in spaces on each side, 20 each for a 40-character message.
						Titre = Space(Len(Titre) / 2) & "sample " & CStr(Mydata + 1) & Space(Len(Titre) / 2) & vbCrLf & Titre
						MsgBox(Titre)
						Exit Sub
					End If
				End If
				
				' The factor is set for all six holders, active or not.
				Select Case GEN_Info.SousCategorie
					Case "CentriVinci"
						X_Factor_Vol(Mydata) = Math.PI * (TPF_flow.Centri_TubeDiameter_SI ^ 2) / 4
					Case Else
						X_Factor_Vol(Mydata) = 1
				End Select
				
				' Without correction data, the table is reset to one entry at index 0 with zero
				' offset and a speed of 1e30.
				If Not (.Flag_Cor(Mydata)) Then
					.Speed_Cor_SI(Mydata, 0) = 1 * (10 ^ 30)
					.dX_Cor_SI(Mydata, 0) = 0
					.Index_Cor(Mydata) = 0
				End If
			Next Mydata
		End With
		
		CentriDAQ_Data.Last_Recording_SI = 0
		loSucces = True
		
	End Sub
	
	''' <summary>
	''' Stamps the loop record with the current time, sets the speed flag and takes one measurement
	''' into the display arrays.
	''' </summary>
	Private Sub CentriDAQ_Lecture_Channel()
		
		With Var_loop(0)
			.T_SI = SystemTime_SI
		End With
		
		Navigation.Flag_Misc = Flag_Speed_DAQ
		Call DAQ_Mesure(Var_loop(0), DAQ.Period_Display_SI, DAQ.Display_Temps_Zero, DAQ.iDisplay_Array, DAQ.Display_Nb, DAQ.Display_PremierPassage, False)
		' Recording time is the loop time after the measurement minus the display origin, so 1000
		' s with an origin at 400 s gives 600 s.
		DAQ.RecordTime_SI = Var_loop(0).T_SI - DAQ.Display_Temps_Zero
		
	End Sub
End Class
