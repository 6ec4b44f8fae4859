' Runs one pass of a timed acquisition cycle and sends its results to memory, to a tab-separated
' text file and to graphs. DAQ_Mesure is called repeatedly with a DAQ_Loop_Var that carries the
' loop clock and the per-channel sums and sample counts. It schedules sample times with
' DAQ_Set_T_Mesure, sums analog readings through DAQ_Volt_Lecture and takes counter readings
' through DAQ_CTR_Lecture. Once the period has run out, it averages and calibrates the readings,
' stores the point and, while recording, appends a text row. DAQ_ASCII_File_Entete writes the file
' header and replays recorded points; DAQ_Graphs and DAQ_Graphs_Multi plot each channel's
' Value_SI, which is the hand-off between acquisition, storage and display.
Option Compare Text
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO

Imports System.Math 'sqrt

Module DAQ_DAQ

	'Windows API returns the number of milliseconds since the Windows API has been started
	'up to a limit of 49 days (2^31 milliseconds).
	Private Declare Function GetTickCount Lib "kernel32" () As Integer

	''' <summary>
	''' Raw counter level at which DAQ_RAZ_CTR rebases the stored start counts and reloads the
	''' counter to 0. It sits below the Int32 maximum, so LoVal32 cannot overflow before the rebase.
	''' </summary>
	Private Const CTRMAX As Integer = 2000000000

    ''' <summary>
    ''' Two loop-state slots, 0 and 1. When such an array is passed to DAQ_RAZ_CTR, slot 0 is
    ''' adjusted while Display_Run is set and slot 1 while Record_Record is set.
    ''' </summary>
    Public Var_loop(1) As DAQ_Misc.DAQ_Loop_Var

	Private w2Told, Vold() As Double
	Private Vp_Fraction, t0_Demo As Double


	''' <summary>
	''' Replays every recorded point into the open file, one row per record index. Each row holds
	''' the date and time rebuilt from Record_Temps_Zero, then the elapsed seconds, the channel
	''' values in display units and an optional annotation. Values_SI row 1 holds time and row 2
	''' holds value, as filled by DAQ_Channel_To_DataPoint.
	''' </summary>
	Private Sub DAQ_ASCII_Data_To_ASCII()

		Dim LoChannel, LoRecord, iAnot As Integer
		Dim LoT_SI, LoFactor, LoVar, LoT_Tick As Double
		Dim LoDate, LoTime As Date

		iAnot = 0

		' Records are 1-based because DAQ_Mesure increments the counter before
		' DAQ_Channel_To_DataPoint stores at that index.
		For LoRecord = 1 To DAQ_Misc.DAQ.Record_Nb

			'Time
			LoChannel = DAQ_Misc.DAQ.iRecord_Array(0)
			' The time column is taken from the data record of the first entry of iRecord_Array;
			' all recorded channels are stored with the same tps.
			LoChannel = DAQ_Misc.Channel(LoChannel).I_Data_Record

			With GEN_Defaut.VAR_DataPoints(LoChannel)
				LoT_SI = .Values_SI(1, LoRecord)
				' Seconds are converted to days for Date.FromOADate, which counts days. For
				' example, a zero of 0 plus 7200 s gives 7200/3600/24 = 0.0833 days, which is
				' 02:00 on the OLE base date.
				LoT_Tick = (DAQ_Misc.DAQ.Record_Temps_Zero + LoT_SI) / 3600.0# / 24.0#

				LoDate = FormatDateTime(Date.FromOADate(LoT_Tick), DateFormat.ShortDate)
				LoTime = FormatDateTime(Date.FromOADate(LoT_Tick), DateFormat.LongTime)
			End With

			Print(DAQ_Misc.DAQ.Fic, CStr(LoDate) & vbTab & CStr(LoTime) & vbTab & CStr(LoT_SI))


			For Each LoChannel In DAQ_Misc.DAQ.iRecord_Array

				With DAQ_Misc.Channel(LoChannel)

					.Value_SI = GEN_Defaut.VAR_DataPoints(.I_Data_Record).Values_SI(2, LoRecord)

					' The conversion to display units is value/Factor - Shift. For example, with
					' factor 1000 and shift 0, an SI value of 2500 prints as 2.5.
					LoFactor = GEN_Units.Factor_Unit(.TypeMeasure, GEN_Units.Get_Unit(.TypeMeasure, False))

					LoVar = GEN_Units.Shift_Unit(.TypeMeasure, GEN_Units.Get_Unit(.TypeMeasure, False), 0)

					Print(DAQ_Misc.DAQ.Fic, Chr(9) & CStr(.Value_SI / LoFactor - LoVar))

				End With
			Next


			' The annotation index only moves forward, so at most one annotation is written per
			' row, on the first record whose time reaches that annotation's X_SI. Annotations are
			' read from index 1 upward.
			If DAQ_Misc.Anot.Nb > iAnot Then
				If LoT_SI >= DAQ_Misc.Anot.X_SI(iAnot + 1) Then
					Print(DAQ_Misc.DAQ.Fic, Chr(9) & DAQ_Misc.Anot.Text(iAnot + 1))
					iAnot = iAnot + 1
				End If
			End If

			PrintLine(DAQ_Misc.DAQ.Fic)   'End of line
		Next

	End Sub


	''' <summary>
	''' Opens (or reopens) the ASCII backup file and writes the project info, the active channel
	''' configuration and three column-title rows. Their first three columns line up with the date,
	''' time and duration columns of the data rows. Unless this is the first recording pass, it then
	''' replays the recorded data.
	''' </summary>
	Public Sub DAQ_ASCII_File_Entete()

		Dim LoI_Array As Integer
		Dim LoInfo As String
		Dim Lo As Short


		' Errors are skipped so that a failing FileOpen can be detected through Err.Number below
		' instead of stopping the program.
		On Error Resume Next

		' A file number is allocated only once; later calls reuse the same number.
		If DAQ_Misc.DAQ.Fic <= 0 = True Then
			DAQ_Misc.DAQ.Fic = FreeFile()
		End If

		' With no file name yet, the file goes to the temporary folder. When there is no project
		' name, the header's File Name cell shows "Recovered_DAQ_Ascii.xls" instead of the real
		' name.
		If DAQ_Misc.DAQ.Filename = vbNullString Then
			LoInfo = GEN_Fonctions.GetTemporyFolderPath
			If GEN_Defaut.GEN_Info.NomProjetShort = "" Then
				DAQ_Misc.DAQ.Filename = LoInfo & "\" & "DAQ_Ascii.xls"
				LoInfo = "Recovered_DAQ_Ascii.xls"
			Else
				DAQ_Misc.DAQ.Filename = Replace(GEN_Defaut.GEN_Info.NomProjetShort, ".cyd", "")
				DAQ_Misc.DAQ.Filename = LoInfo & "\" & "DAQ_Ascii_" & GEN_Defaut.GEN_Info.NomProjetShort
				LoInfo = GEN_Defaut.GEN_Info.NomProjetShort
			End If
		Else
			' When the backup flag is set, an existing name gets "_2" before the extension, for
			' example "run.xls" becomes "run_2.xls", so the earlier file is not overwritten.
			If GEN_Defaut.Navigation.Flag_ASCII_BackUp_File Then
				DAQ_Misc.DAQ.Filename = Replace(DAQ_Misc.DAQ.Filename, ".xls", vbNullString)
				DAQ_Misc.DAQ.Filename = DAQ_Misc.DAQ.Filename & "_2.xls"
			End If
			LoInfo = GEN_Defaut.GEN_Info.NomProjetShort
		End If


		' Closing first frees the number if it is still bound to a file, so that FileOpen in
		' Output mode can bind it again and start the file empty.
		FileClose(DAQ_Misc.DAQ.Fic)

		FileOpen(DAQ_Misc.DAQ.Fic, DAQ_Misc.DAQ.Filename, OpenMode.Output)
		' A single retry is made under the "_2.xls" name; if that also fails, the error stays
		' ignored and later writes go nowhere useful.
		Select Case Err.Number
			Case 55, 70   'File is already open or has been opened using the Shared mode.
				DAQ_Misc.DAQ.Filename = Replace(DAQ_Misc.DAQ.Filename, ".xls", vbNullString)
				DAQ_Misc.DAQ.Filename = DAQ_Misc.DAQ.Filename & "_2.xls"
				FileOpen(DAQ_Misc.DAQ.Fic, DAQ_Misc.DAQ.Filename, OpenMode.Output)
		End Select


		'prepare stack connection
		'BackUp file
		If GEN_Defaut.Navigation.Flag_ASCII_BackUp_File = True Then

			'for not first passage in projet
			GEN_Defaut.Navigation.Flag_ASCII_BackUp_File = False

			' On a later pass in the same project, the stored stack text is written as one line
			' and the sub returns, so no header and no replayed data are written.
			If Not DAQ_Misc.DAQ.Record_PremierPassage And GEN_Defaut.Navigation.Stack_ASCII_BackUp_File <> Nothing Then
				PrintLine(DAQ_Misc.DAQ.Fic, GEN_Defaut.Navigation.Stack_ASCII_BackUp_File)    'End of line
				Exit Sub
			End If
		End If

		PrintLine(DAQ_Misc.DAQ.Fic, "Quaridor ASCII BackUp")
		PrintLine(DAQ_Misc.DAQ.Fic, "File Name" & vbTab & LoInfo)

		With GEN_Defaut.GEN_Info
			PrintLine(DAQ_Misc.DAQ.Fic, "Categorie" & vbTab & .Categorie & vbTab & .SousCategorie)
			PrintLine(DAQ_Misc.DAQ.Fic, "Version" & vbTab & CStr(.Version) & vbTab & CStr(.SousVersion))
		End With

		PrintLine(DAQ_Misc.DAQ.Fic)   'End of line

		PrintLine(DAQ_Misc.DAQ.Fic, "Configuration")
		PrintLine(DAQ_Misc.DAQ.Fic, "Number of channels" & vbTab & CStr(DAQ_Misc.DAQ.NumberChannels))

		PrintLine(DAQ_Misc.DAQ.Fic, "channel" & vbTab & "wiring" & vbTab & "gain" & vbTab & "name" & vbTab & "type" & _
										vbTab & "a" & vbTab & "b" & vbTab & "unit" & vbTab & "record")
		' Only active channels appear in the configuration table; LoInfo is reused here for the
		' gain label and the record flag.
		For LoI_Array = 1 To DAQ_Misc.DAQ.Total_NumberChannels
			With DAQ_Misc.Channel(LoI_Array)
				If .Actif = True Then

					' Gain codes 0, 14 and 4 are mapped to the labels shown; every other code is
					' written as the ±10 V label.
					Select Case .Gain
						Case 0
							LoInfo = "-5/+5V"
						Case 14
							LoInfo = "-2/+2V"
						Case 4
							LoInfo = "-1/+1V"
						Case Else
							LoInfo = "-10/+10V"
					End Select

					Print(DAQ_Misc.DAQ.Fic, CStr(LoI_Array) & vbTab & CStr(.ConfigIndex) & vbTab & LoInfo & _
										   vbTab & .Name & vbTab & .TypeMeasure & vbTab & CStr(.Cal_a) & vbTab & CStr(.Cal_b) & vbTab & .Cal_Unit & vbTab)

					If .Record = True Then
						LoInfo = "true"
					Else
						LoInfo = "false"
					End If

					PrintLine(DAQ_Misc.DAQ.Fic, LoInfo)

				End If

			End With
		Next LoI_Array

		PrintLine(DAQ_Misc.DAQ.Fic)
		PrintLine(DAQ_Misc.DAQ.Fic, "Records")


		' The two empty cells push the first index under the fourth column, where the first
		' channel value sits in data rows after date, time and duration.
		Print(DAQ_Misc.DAQ.Fic, "Quaridor index" & vbTab & vbTab)
		For LoI_Array = 1 To DAQ_Misc.DAQ.Total_NumberChannels
			With DAQ_Misc.Channel(LoI_Array)
				If .Record = True Then
					Print(DAQ_Misc.DAQ.Fic, vbTab & CStr(.I_Data_Record))
				End If
			End With
		Next LoI_Array


		PrintLine(DAQ_Misc.DAQ.Fic)
		' "s" lands in the third column, above the elapsed-seconds values written by both row
		' writers.
		Print(DAQ_Misc.DAQ.Fic, "units" & vbTab & vbTab & "s")
		For LoI_Array = 1 To DAQ_Misc.DAQ.Total_NumberChannels
			With DAQ_Misc.Channel(LoI_Array)
				If .Record = True Then
					Print(DAQ_Misc.DAQ.Fic, vbTab & GEN_Units.Get_Unit(.TypeMeasure, False))
				End If
			End With
		Next LoI_Array


		PrintLine(DAQ_Misc.DAQ.Fic)
		Print(DAQ_Misc.DAQ.Fic, "date" & vbTab & "time" & vbTab & "duration")
		For LoI_Array = 1 To DAQ_Misc.DAQ.Total_NumberChannels
			With DAQ_Misc.Channel(LoI_Array)
				If .Record = True Then
					Print(DAQ_Misc.DAQ.Fic, vbTab & .Name)
				End If
			End With
		Next LoI_Array
		PrintLine(DAQ_Misc.DAQ.Fic, vbTab & "Comments")

        ' After the first recording pass, the points already held in memory are written back under
        ' the new header.
        If DAQ_Misc.DAQ.Record_PremierPassage = False Then
            DAQ_ASCII_Data_To_ASCII()
        End If


	End Sub


	''' <summary>
	''' Appends one data row while recording. The row holds the current wall-clock date and time
	''' (not the sample time), the elapsed seconds tps, and each channel's Value_SI converted with
	''' the same factor/shift rule as the replay. It ends with the latest annotation when
	''' Anot.Insert is set, so the row always ends with a line break.
	''' </summary>
	Private Sub DAQ_ASCII_File_Print_Line(ByRef loI_Array() As Integer, ByRef tps As Double)

		Dim Lo As Object
		Dim LoDivisor, LoVar As Double

		On Error Resume Next

        Print(DAQ_Misc.DAQ.Fic, CStr(Today) & vbTab &
                                CStr(TimeOfDay) & vbTab &
                                CStr(tps))

        For Each Lo In loI_Array
			With DAQ_Misc.Channel(Lo)
				LoDivisor = GEN_Units.Factor_Unit(.TypeMeasure, GEN_Units.Get_Unit(.TypeMeasure, False))
				LoVar = GEN_Units.Shift_Unit(.TypeMeasure, GEN_Units.Get_Unit(.TypeMeasure, False), 0)

                Print(DAQ_Misc.DAQ.Fic, vbTab, .Value_SI / LoDivisor - LoVar)
			End With

		Next


		'do comment can be insert ?

		If DAQ_Misc.Anot.Insert = True Then
            PrintLine(DAQ_Misc.DAQ.Fic, vbTab & DAQ_Misc.Anot.Text(DAQ_Misc.Anot.Nb))   'End of line
        Else
			PrintLine(DAQ_Misc.DAQ.Fic)   'End of line
		End If

	End Sub


	''' <summary>
	''' Appends the current Value_SI of each channel, with its time tps, to that channel's record or
	''' display data-point array. The new index is Record_Nb or Display_Nb, which DAQ_Mesure has
	''' just increased by one.
	''' </summary>
	Private Sub DAQ_Channel_To_DataPoint(ByRef loI_Array() As Integer, ByRef tps As Double, ByRef FlagRecord As Boolean)

		Dim lo As Object
		Dim Lo_numDataPoint As Short

		On Error Resume Next

		For Each lo In loI_Array

            'Switch record and display
            Lo_numDataPoint = (FlagRecord And 1) * DAQ_Misc.Channel(lo).I_Data_Record - (Not FlagRecord) * DAQ_Misc.Channel(lo).I_Data_Display
            With GEN_Defaut.VAR_DataPoints(Lo_numDataPoint)
                .NbPoints = (FlagRecord And 1) * DAQ_Misc.DAQ.Record_Nb - (Not FlagRecord) * DAQ_Misc.DAQ.Display_Nb
                ' Preserve keeps earlier points while growing the last dimension by one; the first
                ' dimension stays at 0..3, of which rows 1 and 2 are used.
                ReDim Preserve .Values_SI(3, .NbPoints)

                .Values_SI(1, .NbPoints) = tps 'in second
                .Values_SI(2, .NbPoints) = DAQ_Misc.Channel(lo).Value_SI 'Value stocked in SI
            End With

        Next

	End Sub


	''' <summary>
	''' Turns each counter channel into a rate. The first call of an interval stores the raw count
	''' in Voltage and the start time in T_start_CTR. The final call sets Value_SI = Cal_a_SI*(count
	''' - start count)/(elapsed) + Cal_b_SI and clears T_start_CTR, so the next interval starts
	''' again.
	''' </summary>
	Private Sub DAQ_CTR_Lecture(ByRef loVar_Loop As DAQ_Misc.DAQ_Loop_Var, ByRef LectureFinal As Boolean)

		Dim LoRetour, LoVal32 As Integer
		Dim Lo_CTR_Channel As Object


		On Error Resume Next

		' A bound of 0 means only the unused slot 0 exists, so there is no counter to read.
		If UBound(DAQ_Misc.DAQ.iCTR) = 0 Then Exit Sub


        ' Once an interval is open, intermediate calls return here; only the first call and the
        ' final call read the counters.
        If loVar_Loop.T_start_CTR > 0.0# And Not LectureFinal Then Exit Sub

        ' All counters are read at one time: each compares with the start time the interval opened at.
        Dim Lo_T_start As Double = loVar_Loop.T_start_CTR
        ' Without the copy taken above, the first channel's start read would set T_start_CTR, and
        ' the remaining channels would wrongly take the final-read branch.
        For Each Lo_CTR_Channel In DAQ_Misc.DAQ.iCTR
            If Lo_CTR_Channel = 0 Then Continue For ' slot 0 is unused: counter channels are listed from 1

            If DAQ_Misc.DAQ.Demo = 0 Then
				' Counter 1 of the channel's board is read into LoVal32; a nonzero LoRetour is not
				' checked here.
				LoRetour = DAQ_Misc.cbCIn32(DAQ_Misc.Channel(Lo_CTR_Channel).BoardNb, 1, LoVal32)
            Else
                Exit For

                If GEN_Defaut.GEN_Info.SousCategorie = "CentriDAQ" Then
                    If LectureFinal Then
                        'mean values instead of the last or the first
                        loVar_Loop.Voltage(Lo_CTR_Channel) = loVar_Loop.Voltage(Lo_CTR_Channel) / loVar_Loop.NbMeasures(Lo_CTR_Channel)


                        DAQ_Misc.Channel(Lo_CTR_Channel).Value_SI = DAQ_Misc.Channel(Lo_CTR_Channel).Cal_a_SI * loVar_Loop.Voltage(Lo_CTR_Channel) + DAQ_Misc.Channel(Lo_CTR_Channel).Cal_b_SI
                        loVar_Loop.Voltage(Lo_CTR_Channel) = 0.0#
                        loVar_Loop.NbMeasures(Lo_CTR_Channel) = 0
                    End If
                    Exit For
                Else
                    LoVal32 = CInt(4.0# * Rnd() - 1.0# + 5.0# * (loVar_Loop.T_SI - t0_Demo) ^ 2)
                End If
            End If

            ' Start read example: a count of 1000 at T_SI = 10 is stored in Voltage, and 10 is
            ' stored as the start time.
            If Lo_T_start = 0.0# Then
                loVar_Loop.Voltage(Lo_CTR_Channel) = LoVal32
                loVar_Loop.T_start_CTR = loVar_Loop.T_SI
            Else
                If LectureFinal Then
                    With DAQ_Misc.Channel(Lo_CTR_Channel)
                        ' Final read example, continuing the start read: a count of 1600 at T_SI =
                        ' 12 gives (1600-1000)/2 = 300 counts/s, then Cal_a_SI*300 + Cal_b_SI.
                        ' When no time has passed, the interval stays open and is measured at a
                        ' later final read.
                        If Not (loVar_Loop.T_SI - Lo_T_start = 0.0#) Then
                            .Value_SI = .Cal_a_SI * (LoVal32 - loVar_Loop.Voltage(Lo_CTR_Channel)) / (loVar_Loop.T_SI - Lo_T_start) + .Cal_b_SI
                            loVar_Loop.T_start_CTR = 0.0#
                        End If
                    End With
                End If
            End If

        Next

	End Sub



    Private Sub DAQ_Demo_Centri_Channel_Lecture_SI(ByRef J As Integer, ByRef value_single As Single, ByRef tps As Double)

        Dim Lo_Speed, Lo_Pressure, Lo_Mob_Permeability, Lo_Sat_Displaced As Double


        On Error Resume Next

        If DAQ_Misc.DAQ.Display_Nb = 0 Then
            w2Told = 0.0#

            Lo_Speed = TPF_Centri_DAQ_Misc.CentriDAQ_Data.Speed_SI

            Vp_Fraction = TPF_Centri_DAQ_Misc.CentriDAQ_Data.Speed_SI / 523.5987755982983

            ReDim Vold(5)
        End If

        Dim LsLoError As String
        Dim Lo_Flag_SpeedChanged As Boolean

        If GEN_Defaut.Navigation.Flag_Misc Then
            Lo_Speed = tps * 100 * 2 * pi / 60
            Vp_Fraction = 1.0#
            Lo_Flag_SpeedChanged = False
        Else
            Lo_Speed = DAQ_Misc.Channel(7).Value_SI
            Lo_Flag_SpeedChanged = ((DAQ_Misc.Channel(7).Value_SI <> TPF_Centri_DAQ_Misc.CentriDAQ_Data.Speed_SI) And (DAQ_Misc.DAQ.Display_Nb > 1))
        End If


        Select Case J

            Case 1 To 6

                Dim Lo As Integer = J - 1
                If TPF_Centri_DAQ_Misc.CentriDAQ_Data.Godet_Active(Lo) Then
                    TPF_Defaut.TPF_flow = CType(TPF_Defaut.TPF_Flow_CentriDAQ(Lo).Clone, TPF_Definitions.TPF_Flow_Def)

                    GEN_Defaut.Sample = CType(TPF_Defaut.Sample_CentriDAQ(Lo).Clone, GEN_Definitions.Sample_def)

                    GEN_Defaut.RefFluid = CType(TPF_Defaut.RefFluid_CentriDAQ(Lo).Clone, GEN_Definitions.Fluid_Def)
                    GEN_Defaut.NonRefFluid = CType(TPF_Defaut.NonRefFluid_CentriDAQ(Lo).Clone, GEN_Definitions.Fluid_Def)

                    Dim Lo_Viscosity As Double
                    Select Case TPF_Defaut.TPF_Flow_CentriDAQ(Lo).DisplacementType
                        Case "drainage"
                            Lo_Viscosity = TPF_Defaut.RefFluid_CentriDAQ(Lo).Viscosity_SI
                            Lo_Sat_Displaced = TPF_Defaut.TPF_Flow_CentriDAQ(Lo).SatInit_SI
                        Case "imbibition"
                            Lo_Viscosity = TPF_Defaut.NonRefFluid_CentriDAQ(Lo).Viscosity_SI
                            Lo_Sat_Displaced = 1.0# - TPF_Defaut.TPF_Flow_CentriDAQ(Lo).SatInit_SI
                    End Select


                    'fonctionne pour un centri_daq
                    TPF_Fonctions.PcCentri_Calcul_Parameters(LsLoError)

                    If LsLoError = vbNullString Then
                        TPF_Centri_DAQ_Misc.DAQ_Centri_calcul_Pc(Lo_Speed, Lo_Pressure)

                        With TPF_Defaut.Sample_CentriDAQ(Lo)
                            If Lo_Viscosity * .Length_SI > 0.0# Then
                                Lo_Mob_Permeability = .Permeability_SI * .Section_SI / (Lo_Viscosity * .Length_SI)
                            End If
                            If Lo_Mob_Permeability = 0.0# Then
                                'elude an error
                                'cast possible for PcCentri.Coeff
                                Lo_Mob_Permeability = (Lo + 1) * 10 ^ (-6)
                            End If
                            Lo_Mob_Permeability = Lo_Mob_Permeability * (Abs(Lo_Pressure) * tps - Abs(TPF_Defaut.PcCentri.Coeff) * w2Told)

                            value_single = CSng(Vp_Fraction * (.PoreVolume_SI * Lo_Sat_Displaced * Lo_Mob_Permeability) / (.PoreVolume_SI + Lo_Mob_Permeability) + Vold(Lo))


                            '100% max
                            If value_single > .PoreVolume_SI Then value_single = CSng(.PoreVolume_SI)
                            If Lo_Flag_SpeedChanged Then Vold(Lo) = value_single

                            value_single = CSng(0.01 * Rnd() + value_single / .PoreVolume_SI)

                        End With

                    End If
                End If

            Case 7

                If Lo_Flag_SpeedChanged Then
                    w2Told = (TPF_Centri_DAQ_Misc.CentriDAQ_Data.Speed_SI) ^ 2 * tps
                    Lo_Speed = TPF_Centri_DAQ_Misc.CentriDAQ_Data.Speed_SI
                    Vp_Fraction = Lo_Speed / 523.5987755982983 - Vp_Fraction
                End If

                value_single = CSng(Lo_Speed)

            Case 8

                value_single = CSng(0.01 * Rnd() + 0.72)
        End Select

    End Sub

    ''' <summary>
    ''' Plots the newest value of each channel in two places. The first is the channel's own graph,
    ''' whose record or display index is chosen as in DAQ_Channel_To_DataPoint. The second is panel
    ''' iPanel, which gets one Y axis per channel in the order of loI_Array. Time and value are
    ''' converted with each graph's X and Y factor and shift before plotting.
    ''' </summary>
    Public Sub DAQ_Graphs(ByRef loI_Array() As Integer, ByRef iPanel As Short, ByRef tps As Double, ByRef FlagRecord As Boolean)
        'Called from the main DAQ loop (not from the Graph form which refresh continuously in auto mode)
        'Graph add one point and move the window if necessary (@ bottom of this function)

        Dim Lo_numDataPoint, LoiAxeY As Short
        Dim Lotps, LoIMV, LoTimeWindow, LoMin, LoMax, LoTimeWindowDiv As Double
        Dim LoChannel As Object


        On Error Resume Next

        ' The panel's moving window width in its own X units; each channel graph computes its own
        ' width below.
        LoTimeWindowDiv = DAQ_Misc.DAQ.TimeWindow_SI / GEN_Defaut.VAR_InfoGraph_XY(iPanel).UnitXFactor

        LoiAxeY = 0  'Axes y or Multiaxes

        For Each LoChannel In loI_Array

            With DAQ_Misc.Channel(LoChannel)
                LoiAxeY = LoiAxeY + 1

                'Set the pointer to the datapoint
                Lo_numDataPoint = (FlagRecord And 1) * .I_Data_Record - (Not FlagRecord) * .I_Data_Display

                'Convert the value which is in SI to the unit needed for the display
                Lotps = tps / GEN_Defaut.VAR_InfoGraph_XY(Lo_numDataPoint).UnitXFactor - GEN_Defaut.VAR_InfoGraph_XY(Lo_numDataPoint).UnitXshift

                LoIMV = .Value_SI / GEN_Defaut.VAR_InfoGraph_XY(Lo_numDataPoint).UnitYFactor - GEN_Defaut.VAR_InfoGraph_XY(Lo_numDataPoint).UnitYshift

                If GEN_Defaut.VAR_DisplayGraph_XY(Lo_numDataPoint).Visible Then

                    If DAQ_Misc.DAQ.TimeWindow Then

                        ' Shown range example: with a 100 s window and t = 250, the range is
                        ' 150..260. At t = 30 the lower bound is clamped to 0, giving 0..40, so
                        ' 10% of the window stays free to the right of the newest point.
                        LoTimeWindow = DAQ_Misc.DAQ.TimeWindow_SI / GEN_Defaut.VAR_InfoGraph_XY(Lo_numDataPoint).UnitXFactor
                        LoMin = Lotps - LoTimeWindow
                        If LoMin < 0.0# Then LoMin = 0.0#
                        LoMax = Lotps + 0.1 * LoTimeWindow
                        GEN_Defaut.frmVAR_Graph_XY(Lo_numDataPoint).MovingWindow(LoMin, LoMax)

                    End If

                    GEN_Defaut.frmVAR_Graph_XY(Lo_numDataPoint).Add_EditPoints(Lotps, LoIMV, 0)

                End If


                If GEN_Defaut.VAR_DisplayGraph_XY(iPanel).Visible Then


                    ' A channel whose position in the array exceeds the panel's number of Y axes
                    ' is not plotted on the panel.
                    If GEN_Defaut.VAR_DisplayGraph_XY(iPanel).NbAxesY >= LoiAxeY Then

                        Lotps = tps / GEN_Defaut.VAR_InfoGraph_XY(iPanel).UnitXFactor - GEN_Defaut.VAR_InfoGraph_XY(iPanel).UnitXshift

                        ' Same Boolean arithmetic as above: recording gives 2 and display gives 1,
                        ' choosing the multi-axes unit set.
                        Lo_numDataPoint = (FlagRecord And 1) * 2 - (Not FlagRecord)


                        LoIMV = .Value_SI / GEN_Defaut.DisplayGraph_MultiAxes(Lo_numDataPoint).Unit_Factor(LoiAxeY) - GEN_Defaut.DisplayGraph_MultiAxes(Lo_numDataPoint).Unitshift(LoiAxeY)


                        If DAQ_Misc.DAQ.TimeWindow Then

                            LoMin = Lotps - LoTimeWindowDiv
                            If LoMin < 0.0# Then LoMin = 0.0#
                            LoMax = Lotps + 0.1 * LoTimeWindowDiv
                            GEN_Defaut.frmVAR_Graph_XY(iPanel).MovingWindow(LoMin, LoMax)

                        End If

                        GEN_Defaut.frmVAR_Graph_XY(iPanel).Add_EditPoints(Lotps, LoIMV, CInt(LoiAxeY))

                    End If

                End If


            End With
        Next

	End Sub


	''' <summary>
	''' Does the same as DAQ_Graphs but for several panels. Each channel is sent only to the panels
	''' that fctIsCorrectControlPanel accepts for it, and each panel's unit set is looked up by
	''' getIndexDisplayGraph_MultiAxes.
	''' </summary>
	Public Sub DAQ_Graphs_Multi(ByRef loI_Array() As Integer, ByRef loiPanel_Array() As Integer, ByRef tps As Double, ByRef FlagRecord As Boolean)
        'Called from the main DAQ loop (not from the Graph form which refresh continuously in auto mode)
        'Graph add one point and move the window if necessary (@ bottom of this function)

        Dim Lo_numDataPoint, Lo_Display, LoiAxeY As Short
		Dim Lotps, LoIMV, LoTimeWindow, LoTimeWindowDiv As Double
        Dim LoChannel, iPanel As Integer
		Dim LoFlag_true_CP_2, LoFlag_Axe_CP_2 As Boolean
        Dim LoMin, LoMax As Double

		On Error Resume Next

        LoFlag_true_CP_2 = DAQ_Gestion_Graphs_LED.fctIsCorrectControlPanel(GEN_Definitions.Indice, 0)
        LoFlag_Axe_CP_2 = True

        ' One window width is computed from the unit factor of iDisplay_CP and used for every
        ' panel in the loop.
        LoTimeWindowDiv = DAQ_Misc.DAQ.TimeWindow_SI / GEN_Defaut.VAR_InfoGraph_XY(DAQ_Misc.DAQ.iDisplay_CP).UnitXFactor

        LoiAxeY = 0

		For Each LoChannel In loI_Array

			With DAQ_Misc.Channel(LoChannel)

                LoiAxeY = LoiAxeY + 1

                'Set the pointer to the datapoint
                Lo_numDataPoint = (FlagRecord And 1) * .I_Data_Record - (Not FlagRecord) * .I_Data_Display

                'Convert the value which is in SI to the unit needed for the display
                Lotps = tps / GEN_Defaut.VAR_InfoGraph_XY(Lo_numDataPoint).UnitXFactor - GEN_Defaut.VAR_InfoGraph_XY(Lo_numDataPoint).UnitXshift

                LoIMV = .Value_SI / GEN_Defaut.VAR_InfoGraph_XY(Lo_numDataPoint).UnitYFactor - GEN_Defaut.VAR_InfoGraph_XY(Lo_numDataPoint).UnitYshift


                If GEN_Defaut.VAR_DisplayGraph_XY(Lo_numDataPoint).Visible Then

                    If DAQ_Misc.DAQ.TimeWindow Then

                        LoTimeWindow = DAQ_Misc.DAQ.TimeWindow_SI / GEN_Defaut.VAR_InfoGraph_XY(Lo_numDataPoint).UnitXFactor
                        LoMin = Lotps - LoTimeWindow
                        If LoMin < 0.0# Then LoMin = 0.0#
                        LoMax = Lotps + 0.1 * LoTimeWindow
                        GEN_Defaut.frmVAR_Graph_XY(Lo_numDataPoint).MovingWindow(LoMin, LoMax)

                    End If

                    GEN_Defaut.frmVAR_Graph_XY(Lo_numDataPoint).Add_EditPoints(Lotps, LoIMV, 0)

                End If

                Lo_Display = Lo_numDataPoint

                ' The first channel numbered 10 or more restarts the axis count at 1, and the flag
                ' makes that happen only once. Channels from there on fill the axes of a second
                ' panel from its first axis.
                If LoChannel >= 10 And LoFlag_Axe_CP_2 Then
                    LoiAxeY = 1
                    LoFlag_Axe_CP_2 = False
                End If

				For Each iPanel In loiPanel_Array

					If GEN_Defaut.VAR_DisplayGraph_XY(iPanel).Visible Then

                        If DAQ_Gestion_Graphs_LED.fctIsCorrectControlPanel(iPanel, LoChannel) Then

                            If GEN_Defaut.VAR_DisplayGraph_XY(iPanel).NbAxesY >= LoiAxeY Then

                                Lotps = tps / GEN_Defaut.VAR_InfoGraph_XY(iPanel).UnitXFactor - GEN_Defaut.VAR_InfoGraph_XY(iPanel).UnitXshift

                                Lo_Display = getIndexDisplayGraph_MultiAxes(iPanel)

                                LoIMV = .Value_SI / GEN_Defaut.DisplayGraph_MultiAxes(Lo_Display).Unit_Factor(LoiAxeY) - GEN_Defaut.DisplayGraph_MultiAxes(Lo_Display).Unitshift(LoiAxeY)

                                If DAQ_Misc.DAQ.TimeWindow Then

                                    LoMin = Lotps - LoTimeWindowDiv
                                    If LoMin < 0.0# Then LoMin = 0.0#
                                    LoMax = Lotps + 0.1 * LoTimeWindowDiv
                                    GEN_Defaut.frmVAR_Graph_XY(iPanel).MovingWindow(LoMin, LoMax)

                                End If

                                GEN_Defaut.frmVAR_Graph_XY(iPanel).Add_EditPoints(Lotps, LoIMV, CInt(LoiAxeY))

                            End If

                        End If

                    End If
                Next

            End With
        Next

    End Sub


    ''' <summary>
    ''' Finds the first DisplayGraph_MultiAxes entry, from index 1 upward, whose FrmIndice equals
    ''' loIndic. If none matches, it falls back to entry 1, so callers always get a usable index.
    ''' </summary>
    Public Function getIndexDisplayGraph_MultiAxes(ByRef loIndic As Integer) As Integer

        Dim Lo As Integer

        getIndexDisplayGraph_MultiAxes = 0
        For Lo = 1 To UBound(GEN_Defaut.DisplayGraph_MultiAxes)

            If GEN_Defaut.DisplayGraph_MultiAxes(Lo).FrmIndice = loIndic Then
                getIndexDisplayGraph_MultiAxes = Lo
                Exit For
            End If
        Next

        If getIndexDisplayGraph_MultiAxes = 0 Then
            getIndexDisplayGraph_MultiAxes = 1
        End If

    End Function


    ''' <summary>
    ''' Runs one step of an acquisition loop; it must be called repeatedly, and a step only
    ''' completes when Period_SI has elapsed since T_start. Nb is the point counter of the loop, and
    ''' PremierPassage is cleared after it has set t0. Period_Avg becomes the spacing between the
    ''' DAQ_AverageNb samples, taken as Period_SI or Period_Average_SI, whichever applies.
    ''' </summary>
    Public Sub DAQ_Mesure(ByRef loVar_Loop As DAQ_Misc.DAQ_Loop_Var, ByRef Period_SI As Double, ByRef t0 As Double, ByRef iArray() As Integer, ByRef Nb As Integer, ByRef PremierPassage As Boolean, ByRef FlagRecord As Boolean)

        On Error Resume Next
        'Acquisition loop for voltage

        'Acquisition and averaging of all required channels with board for time Period_SI
        'optionnal: check if actuator is working

        If (Period_SI < DAQ_Misc.DAQ.Period_Average_SI) Or (DAQ_Misc.DAQ.Period_Average_On = 0) Then
            loVar_Loop.Period_Avg = Period_SI
        Else
            loVar_Loop.Period_Avg = DAQ_Misc.DAQ.Period_Average_SI
        End If

        If DAQ_Misc.DAQ.DAQ_AverageNb > 1 Then
            ' Example: with a period of 10 s, Period_Average_SI = 2 and DAQ_AverageNb = 5, the
            ' spacing is 2/4 = 0.5 s. Five samples then cover 2 s, since N samples span N-1 gaps.
            loVar_Loop.Period_Avg = loVar_Loop.Period_Avg / (DAQ_Misc.DAQ.DAQ_AverageNb - 1)
        End If


        'When data must be acquired ?
        If loVar_Loop.T_start = 0.0# Or PremierPassage = True Then

            If PremierPassage = True Then
                GEN_Fonctions.GEN_Set_Date_Tzero_Actualise(FlagRecord)

                If FlagRecord = True Then
                    If DAQ_Misc.DAQ.Display_Run = False Then
                        t0_Demo = loVar_Loop.T_SI 'for demo
                    End If
                Else

                    If DAQ_Misc.DAQ.Record_Record = False Or DAQ_Misc.DAQ.Record_PremierPassage Then
                        t0_Demo = loVar_Loop.T_SI 'for demo
                    End If
                End If

                ' t0 is the zero for every stored and written time, which are all T_SI - t0.
                t0 = loVar_Loop.T_SI
                PremierPassage = False
            End If

            ' ReDim without Preserve clears the sums and counts, so a new cycle starts from empty
            ' accumulators.
            ReDim loVar_Loop.Voltage(DAQ_Misc.DAQ.Total_NumberChannels)
            ReDim loVar_Loop.NbMeasures(DAQ_Misc.DAQ.Total_NumberChannels)

            'Set the time to measure (take Average in consideration)
            DAQ_Set_T_Mesure(loVar_Loop, Period_SI)

            'For CTR
            loVar_Loop.T_start_CTR = 0.0#

        End If

        ' Flag_End is True while the period is still running and False once it has run out.
        loVar_Loop.Flag_End = loVar_Loop.T_SI < loVar_Loop.T_start + Period_SI

        'Read the CTR
        If loVar_Loop.T_SI >= loVar_Loop.T_Mesure_CTR Then DAQ_CTR_Lecture(loVar_Loop, False)

        'Read the MCC
        If loVar_Loop.T_SI >= loVar_Loop.T_Mesure Or loVar_Loop.Flag_End = False Then
            DAQ_Volt_Lecture(iArray, loVar_Loop)

            'Set the next time for mesurements
            loVar_Loop.T_Mesure = loVar_Loop.T_SI + loVar_Loop.Period_Avg
        End If


        'Usualy is false, exit if temps to read MCC has not been done
        If loVar_Loop.Flag_End = True Then Exit Sub

        'Average every MCC lecture

		If IsNothing(DarcyCap_Definitions.RS232_Balance) = False Then
			If DarcyCap_Definitions.RS232_Balance.PortOpen = True Then
                ' This only sends a request to the balance; it is done once per completed period,
                ' before the counters are closed.
                DAQ_RS232_Lecture(iArray)
            End If
		End If

		DAQ_CTR_Lecture(loVar_Loop, True)

        ' Averaging comes after the final counter read and before storage, so every channel's
        ' Value_SI is current when DAQ_Channel_To_DataPoint copies it.
        DAQ_Volt_Avg_SI(iArray, loVar_Loop)


        'FlagRecord = true.Display=false and Flag_Validation_RUN = true.Display=true: get the Period_actual everytime a point is recorded (false flag)
        If FlagRecord = False Then
            ' Measured on the display loop only; this is the real duration of the last cycle,
            ' which can be longer than Period_SI.
            DAQ_Misc.DAQ.Period_actual_SI = loVar_Loop.T_SI - loVar_Loop.T_start    ' What is the looping time in real condition
        End If

		Nb += 1

        'Convert data from channel to Datapoints (GEN_Defaut.VAR_DataPoints & ...), works with SI
        DAQ_Channel_To_DataPoint(iArray, loVar_Loop.T_SI - t0, FlagRecord)
        ' Rows are written only by the recording loop, and only when a file number has been
        ' assigned.
        If FlagRecord And DAQ_Misc.DAQ.Fic > 0 Then DAQ_ASCII_File_Print_Line(iArray, loVar_Loop.T_SI - t0)

        'Set the time for the next measurement loop
        DAQ_Set_T_Mesure(loVar_Loop, Period_SI)    'for the next loop

    End Sub


    ''' <summary>
    ''' Keeps counter rates valid across a reset of the counter. When a raw count reaches CTRMAX,
    ''' the count is subtracted from the start counts held by the display and record loops, and the
    ''' counter is reloaded to 0. Example: start 1,999,999,000, count 2,000,000,100; the start
    ''' becomes -1100. A later count of 500 then gives 500 + 1100 = 1600, the true increase.
    ''' </summary>
    Public Sub DAQ_RAZ_CTR(ByRef loVar_Loop() As DAQ_Misc.DAQ_Loop_Var)

		Dim LoRet, LoVal32, Lo_CTR_Channel As Integer


		On Error Resume Next
		If UBound(DAQ_Misc.DAQ.iCTR) = 0 Then Exit Sub

		For Each Lo_CTR_Channel In DAQ_Misc.DAQ.iCTR
			If Lo_CTR_Channel = 0 Then Continue For ' slot 0 is unused

			If DAQ_Misc.DAQ.Demo = 0 Then
				LoRet = DAQ_Misc.cbCIn32(DAQ_Misc.Channel(Lo_CTR_Channel).BoardNb, 1, LoVal32)
			Else
                Exit For

                LoVal32 = CInt(loVar_Loop(0).Voltage(Lo_CTR_Channel))        'Warning it supposes that voltage is equal at the initialisation
				LoRet = 0
			End If

			If LoRet = 0 Then
				If LoVal32 >= CTRMAX Then

					If DAQ_Misc.DAQ.Display_Run Then
						' Only a stored start count above 0 is adjusted; a slot with no interval
						' open keeps 0.
						If loVar_Loop(0).Voltage(Lo_CTR_Channel) > 0 Then
							loVar_Loop(0).Voltage(Lo_CTR_Channel) = loVar_Loop(0).Voltage(Lo_CTR_Channel) - LoVal32
						End If
					End If

					If DAQ_Misc.DAQ.Record_Record Then
						If loVar_Loop(1).Voltage(Lo_CTR_Channel) > 0 Then
							loVar_Loop(1).Voltage(Lo_CTR_Channel) = loVar_Loop(1).Voltage(Lo_CTR_Channel) - LoVal32
						End If
					End If

					If DAQ_Misc.DAQ.Demo = 0 Then
						LoRet = DAQ_Misc.cbCLoad32(DAQ_Misc.Channel(Lo_CTR_Channel).BoardNb, 1, 0)
					End If
				End If
			End If


		Next

	End Sub


	''' <summary>
	''' Opens a new cycle at the current time. T_Mesure is placed so that the DAQ_AverageNb samples
	''' end at the period end: with Period 10, spacing 0.5 and 5 samples, T_Mesure = start+8, giving
	''' samples at 8, 8.5, 9, 9.5 and 10.
	''' </summary>
	Private Sub DAQ_Set_T_Mesure(ByRef loVar_Loop As DAQ_Misc.DAQ_Loop_Var, ByRef Period_SI As Double)

		loVar_Loop.T_start = loVar_Loop.T_SI
		loVar_Loop.T_Mesure = loVar_Loop.T_start + Period_SI - (DAQ_Misc.DAQ.DAQ_AverageNb - 1) * loVar_Loop.Period_Avg    'check if averager is waiting

        ' Counters span the whole period when Period_CTR_DAQ is set. Otherwise, with a single
        ' sample, they start Period_Avg before the end; with several samples, they start with the
        ' first analog sample.
        If DAQ_Misc.DAQ.Period_CTR_DAQ Then
            loVar_Loop.T_Mesure_CTR = loVar_Loop.T_start
        Else
            If DAQ_Misc.DAQ.DAQ_AverageNb = 1 Then
                loVar_Loop.T_Mesure_CTR = loVar_Loop.T_start + Period_SI - loVar_Loop.Period_Avg
            Else
                loVar_Loop.T_Mesure_CTR = loVar_Loop.T_Mesure
            End If
        End If


    End Sub


    ''' <summary>
    ''' For analog channels (ConfigIndex below 8), divides each sum by its sample count and applies
    ''' the linear calibration Cal_a_SI*V + Cal_b_SI. It then clears both accumulators for the next
    ''' cycle. Other channel kinds keep the Value_SI they already had.
    ''' </summary>
    Private Sub DAQ_Volt_Avg_SI(ByRef loI_Array() As Integer, ByRef loVar_Loop As DAQ_Misc.DAQ_Loop_Var)
        'Convert voltage for MCC to real Value
        Dim LoChannel As Object

        On Error Resume Next

        For Each LoChannel In loI_Array
            With DAQ_Misc.Channel(LoChannel)
                If .ConfigIndex < 8 Then
                    loVar_Loop.Voltage(LoChannel) = loVar_Loop.Voltage(LoChannel) / loVar_Loop.NbMeasures(LoChannel)    'Average of the valeurs lues between the length of time and defined nbMeasures (DAQ_)
                    .Value_SI = .Cal_a_SI * loVar_Loop.Voltage(LoChannel) + .Cal_b_SI   'convert voltage into SI measures

                    loVar_Loop.Voltage(LoChannel) = 0.0#    'Set the voltage to zero

                    loVar_Loop.NbMeasures(LoChannel) = 0    'Set the MeasuresNb to 0
                End If
            End With
        Next LoChannel

        'DataPoint must be updated at the end of all the measures: monitor and record
        'same thinking for CTR? but reading twice could be performed

    End Sub


	''' <summary>
	''' Sends a read request to the serial balance for every channel with ConfigIndex 9. It does
	''' nothing when the balance or its port object is missing or closed.
	''' </summary>
	Private Sub DAQ_RS232_Lecture(ByRef loI_Array() As Integer)

		Dim LoChannel As Integer

		LoChannel = 0
		If IsNothing(DarcyCap_Definitions.RS232_Balance) Then Exit Sub
		If DarcyCap_Definitions.RS232_Balance.PortOpen = False Then Exit Sub

        If IsNothing(frmDarcyCap_DAQhome.SerialPortRS232) Then Exit Sub
        If frmDarcyCap_DAQhome.SerialPortRS232.IsOpen = False Then Exit Sub
        ' While recording, the display loop does not send, so requests come only from the loop
        ' that records; the check compares array references.
        If DAQ_Misc.DAQ.Record_Record And loI_Array Is DAQ_Misc.DAQ.iDisplay_Array Then Exit Sub

        For Each LoChannel In loI_Array

			With DAQ_Misc.Channel(LoChannel)
				If .ConfigIndex = 9 Then

					If DarcyCap_Definitions.RS232_Balance.SendingInstruction = vbNullString Then
                        ' With no instruction string set, the first four bytes of BytesToSend are
                        ' sent.
                        frmDarcyCap_DAQhome.SerialPortRS232.Write(DarcyCap_Definitions.RS232_Balance.BytesToSend, 0, 4)
                    Else
                        frmDarcyCap_DAQhome.SerialPortRS232.Write(DarcyCap_Definitions.RS232_Balance.SendingInstruction)
                    End If
                    If DAQ_Misc.DAQ.Record_Record Then
                        ' Each request sent while recording is counted in RecordScale_NbSend.
                        DAQ_Misc.DAQ.RecordScale_NbSend = DAQ_Misc.DAQ.RecordScale_NbSend + 1
                    End If

				End If

			End With
        Next

    End Sub


	''' <summary>
	''' Adds one reading to each analog channel that still holds fewer than DAQ_AverageNb samples.
	''' The raw value is read with the channel's gain and converted to volts, and the sum and count
	''' are kept in loVar_Loop for DAQ_Volt_Avg_SI.
	''' </summary>
	Private Sub DAQ_Volt_Lecture(ByRef loI_Array() As Integer, ByRef loVar_Loop As DAQ_Misc.DAQ_Loop_Var)
        'Read the voltage for the channel
        'Average loVar_Loop.NbMeasures for a given channel
        'Only MCC channel with config index from 0 to 7

        Dim LoRetour As Integer
        Dim Lo_DataValue As Short
        Dim value_single As Single

        Dim LoChannel As Object

		On Error Resume Next

        If DAQ_Misc.DAQ.Demo = 0 Then
            For Each LoChannel In loI_Array

                With DAQ_Misc.Channel(LoChannel)
                    'only for MCC channel
                    If .ConfigIndex < 8 Then
                        If loVar_Loop.NbMeasures(LoChannel) < DAQ_Misc.DAQ.DAQ_AverageNb Then  'averager: number of points pointed in 1 period

                            'Lecture de l'entrée
                            LoRetour = DAQ_Misc.cbAIn(.BoardNb, .ConfigIndex, .Gain, Lo_DataValue)

                            ' A failed read or conversion ends the whole pass, so the channels
                            ' after it get no sample this time.
                            If LoRetour <> 0 Then Exit Sub

                            'Lecture volts avec configuration index et gain
                            LoRetour = DAQ_Misc.cbToEngUnits(.BoardNb, .Gain, Lo_DataValue, value_single)
                            If LoRetour <> 0 Then Exit Sub


                            loVar_Loop.Voltage(LoChannel) = loVar_Loop.Voltage(LoChannel) + value_single
                            loVar_Loop.NbMeasures(LoChannel) = loVar_Loop.NbMeasures(LoChannel) + 1
                        End If
                    End If
                End With
            Next LoChannel

        Else     '<<<<<<<<<<<<<<<<<<<<<<<<<<< DAQ_Demo <<<<<<<<<<<<<<<<<<<<
            Exit Sub
            For Each LoChannel In loI_Array

                With DAQ_Misc.Channel(LoChannel)
                    If GEN_Defaut.GEN_Info.SousCategorie = "CentriDAQ" Then
                        If loVar_Loop.NbMeasures(LoChannel) < DAQ_Misc.DAQ.DAQ_AverageNb Then

                            DAQ_Demo_Centri_Channel_Lecture_SI(LoChannel, value_single, loVar_Loop.T_SI - t0_Demo)
                            loVar_Loop.Voltage(LoChannel) = loVar_Loop.Voltage(LoChannel) + value_single
                            loVar_Loop.NbMeasures(LoChannel) = loVar_Loop.NbMeasures(LoChannel) + 1
                        End If
                    Else
                        If .ConfigIndex < 8 Then
                            If loVar_Loop.NbMeasures(LoChannel) < DAQ_Misc.DAQ.DAQ_AverageNb Then

                                Select Case .ConfigIndex
                                    Case 0
                                        value_single = CSng(2.0# * Rnd() - 1.0#)
                                        value_single = CSng(value_single + 7.5 * Exp(-(loVar_Loop.T_SI - t0_Demo) / 100.0#))
                                    Case 1
                                        value_single = CSng(2.5 * Rnd() - 1.25)
                                        value_single = CSng(value_single - 7.5 * Exp(-(loVar_Loop.T_SI - t0_Demo) / 100.0#))
                                    Case 2
                                        value_single = CSng(2.0# * Rnd() - 1.0#)
                                        value_single = CSng(value_single + (loVar_Loop.T_SI - t0_Demo) ^ 2)
                                    Case 3
                                        value_single = CSng(Math.Sin(1.0# / (2.0# * pi) * (loVar_Loop.T_SI - t0_Demo) + pi / 2.0#))
                                    Case 4
                                        value_single = CSng((4.0# * Rnd() - 2.0#))
                                    Case 5
                                        value_single = CSng(1.5 * Rnd() - 0.75)
                                        value_single = CSng(value_single + (loVar_Loop.T_SI - t0_Demo))
                                    Case 6
                                        value_single = CSng(1.5 * Rnd())
                                        value_single = CSng(value_single - (loVar_Loop.T_SI - t0_Demo))

                                    Case 7
                                        value_single = CSng(Sqrt(Abs(loVar_Loop.T_SI - t0_Demo)))
                                End Select
                                loVar_Loop.Voltage(LoChannel) = loVar_Loop.Voltage(LoChannel) + value_single
                                loVar_Loop.NbMeasures(LoChannel) = loVar_Loop.NbMeasures(LoChannel) + 1
                            End If
                        End If
                    End If
                End With
            Next LoChannel
        End If
    End Sub

End Module
