' Turns an index's raw data points into uncorrected, corrected and working edit-point sets held in
' module-level arrays, and writes chosen curves of a graph into a tab-separated text table.
' GEN_DataPoints_to_EditPoints reads the shared GEN_Definitions.Indice, rebuilds the uncorrected
' set through GEN_DataPoints_To_EditPoints_NoCor, passes the same index to
' GEN_EditPoints_NoCor_To_EditPoints_Cor, then fills VAR_EditPoints from the corrected set.
' GEN_Data_To_AsciiVar stands apart from that path and fills a string array row by row, one X and
' Y column pair per selected series. Option Strict Off lets the code do arithmetic on Boolean
' comparisons.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Text

Partial Public Module GEN_Fonctions

#Region "Convert Datas to EditPoints"

	'----------------------------------
	'----- AFFECTATIONS DATAPOINTS ----
	'----------------------------------
	Sub GEN_DataPoints_To_EditPoints_NoCor(ByRef loIndice As Integer)

		Dim liCptPoints As Integer
        Dim liCptVal As Integer

        'Check if dataPoints were initialised
        If loIndice = 0 Then Exit Sub

		'----- Initialisation des EditPoints
		VAR_EditPoints_NoCor(loIndice) = _
				New GEN_Definitions.EditPoints

		' With no data points, the freshly created empty set is left in place.
		If VAR_DataPoints(loIndice).NbPoints = 0 Then
			Exit Sub
		End If

		'----- Au cas ou pb avec les valeurs Xmin et Xmax
		If 1.0E-10 > VAR_DataPoints(loIndice).Xmax - VAR_DataPoints(loIndice).Xmin Then Call DataPoints_MinMax()
		' The 1e-10 test only triggers a recomputation of the bounds; if the X range is still
		' below 1e-30 afterwards, the set stays empty.
		If 1.0E-30 > VAR_DataPoints(loIndice).Xmax - VAR_DataPoints(loIndice).Xmin Then Exit Sub

		With VAR_EditPoints_NoCor(loIndice)
			'----- Nombre de points conserves
			.NbPoints = VAR_DataPoints(loIndice).NbPoints

			'----- !!! ATENTION : Les EditPoints
			'----- sont dans des tableaux [3, n]
			ReDim .Values_SI(3, .NbPoints)
            ' Values_SI is sized 0..3 by 0..NbPoints, and Array.Copy copies elements in flat
            ' row-major order, so rows line up only when the source has the same second dimension.
            Array.Copy(VAR_DataPoints(loIndice).Values_SI, .Values_SI, VAR_DataPoints(loIndice).Values_SI.Length)

			For liCptPoints = 1 To .NbPoints
				' VB turns True into -1 and False into 0, so the difference is -1 for a negative
				' value and +1 otherwise; row 3 becomes the point number carrying the old sign,
				' e.g. point 4 holding -0.5 becomes -4 and point 4 holding 0 becomes 4.
				.Values_SI(3, liCptPoints) = liCptPoints * ((.Values_SI(3, liCptPoints) < 0.0#) - (.Values_SI(3, liCptPoints) >= 0.0#))
			Next

            ' liCptVal receives the count kept by the call, and the array is then trimmed to that
            ' many points.
            Div_Remove_Doubles_TwoDim(.Values_SI, 3, .NbPoints, liCptVal)

            ' A count of zero or less empties the set and skips both the bounds and the property
            ' update below.
            If liCptVal > 0 Then
                .NbPoints = liCptVal
                ReDim Preserve .Values_SI(3, .NbPoints)
            Else
                .NbPoints = 0
                Exit Sub
            End If


			.FirstPoint_Nb = 1
			.LastPoint_Nb = .NbPoints

			' The bounds are the X and Y of the first and last stored points, not a scan over all
			' points.
			.LowerX_Values_SI = .Values_SI(1, .FirstPoint_Nb)
			.LargerX_Values_SI = .Values_SI(1, .LastPoint_Nb)
			.LowerY_Values_SI = .Values_SI(2, .FirstPoint_Nb)
			.LargerY_Values_SI = .Values_SI(2, .LastPoint_Nb)

		End With

		'06/04/2018 garder les min et max pour le rééchantillonnage
		If (loIndice = 1 Or loIndice = 2 Or loIndice = 3) And GEN_Defaut.Navigation.Flag_OpeningProject = True Then
			'Do not reinitilaised value from properties
		Else

			'Save bounderies in property for editpoints manipulations
			VAR_InfoProperties(loIndice).LowerX_Values_SI = VAR_EditPoints_NoCor(loIndice).LowerX_Values_SI
			' Only the X bounds go to the properties; the Y bounds stay in the edit points alone.
			VAR_InfoProperties(loIndice).LargerX_Values_SI = VAR_EditPoints_NoCor(loIndice).LargerX_Values_SI
		End If

	End Sub


	''' <summary>
	''' Builds a text table in data, with row 0 the centred title, row 1 the series names, row 2 the
	''' axis captions and rows 3 onward the X and Y values; nrow and nCol return its size.
	''' </summary>
	Sub GEN_Data_To_AsciiVar(ByRef Index As Integer, ByRef nrow As Integer, ByRef nCol As Integer, ByRef data() As String, ByRef WhichData As String, ByRef VarGraph As GEN_Definitions.GraphData)
		Dim title As String
		Dim captions(2) As String
		Dim i As Integer
		ReDim data(0)
		nrow = 0
		nCol = 0

		'title
		With VAR_InfoGraph_XY(Index)
			captions(0) = .CaptionX & " (" & .UnitX & ")"
			captions(1) = .CaptionY & " (" & .UnitY & ")"
			captions(2) = .UnitZ_Type & " (" & .UnitZ & ")"
			title = UCase(.Title)
		End With


		' nCol is twice the number of tabs in WhichData, e.g. "data" & vbTab & "edit" gives 2; a
		' list with no tab makes nCol 0 and returns a one-element array with nrow 0.
		nCol = 2 * UBound(Split(WhichData, vbTab))
		If nCol = 0 Then Exit Sub
		' nCol is always even here, so the title gets nCol/2 tabs on each side, e.g. nCol 4 places
		' it between two tabs on the left and two on the right.
		If nCol / 2 = Int(nCol / 2) Then
			''check if len(title) odd or even
			data(0) = New String(vbTab, nCol / 2) & title & New String(vbTab, nCol / 2)
		Else
			data(0) = New String(vbTab, Int(nCol / 2)) & title & New String(vbTab, nCol - Int(nCol / 2))
		End If

		' nrow is the longest selected series plus three header rows, e.g. 10 raw points and 25
		' edit points give 28; keywords match case-insensitively anywhere in WhichData.
		If InStr(WhichData, "data", CompareMethod.Text) > 0 Then
			nrow = VarGraph.DataPoints_NbPoints + 3 '1 title + 2 But not use in ascii
		End If

		If InStr(WhichData, "edit", CompareMethod.Text) > 0 Then
			If VarGraph.EditPoints_NbPoints + 3 > nrow Then nrow = VarGraph.EditPoints_NbPoints + 3
		End If

		If InStr(WhichData, "analytical", CompareMethod.Text) > 0 Then
			If VarGraph.Analytical_NbPoints + 3 > nrow Then nrow = VarGraph.Analytical_NbPoints + 3
		End If


		If InStr(WhichData, "simulation", CompareMethod.Text) > 0 Then
			If VarGraph.Simulation_NbPoints + 3 > nrow Then nrow = VarGraph.Simulation_NbPoints + 3
		End If

		If InStr(WhichData, "BackUp", CompareMethod.Text) > 0 Then
			If VarGraph.CurveBackUp_NbPoints + 3 > nrow Then nrow = VarGraph.CurveBackUp_NbPoints + 3
		End If

		If InStr(WhichData, "optimized", CompareMethod.Text) > 0 Then
			If VarGraph.Optimized_NbPoints + 3 > nrow Then nrow = VarGraph.Optimized_NbPoints + 3
		End If


		'Resizing
		ReDim Preserve data(nrow - 1)
		'Loop to fill the ascii
		If InStr(WhichData, "data", CompareMethod.Text) > 0 Then
			' The raw data block assigns rows instead of appending, so it must be written first;
			' every later block appends its own column pair.
			data(1) = "Raw Data" & vbTab & vbTab
			data(2) = captions(0) & vbTab & captions(1) & vbTab
			i = 0
			If VarGraph.DataPoints_NbPoints > 0 Then
				For i = 0 To VarGraph.DataPoints_NbPoints - 1
					data(i + 3) = Format(VarGraph.DataPoints_Value(1, i + 1), "") & vbTab & Format(VarGraph.DataPoints_Value(2, i + 1), "") & vbTab
				Next
			End If
			' After the For loop, i equals NbPoints, or stays 0 when there are no points, so
			' padding starts at the first unused row; e.g. 10 points pad rows 13 to nrow-1 with
			' two tabs each to keep later columns aligned.
			For i = i + 3 To nrow - 1
				data(i) = vbTab & vbTab
			Next
		End If

		If InStr(WhichData, "edit", CompareMethod.Text) > 0 Then
			data(1) &= "Edit Points " & vbTab & vbTab
			data(2) &= captions(0) & vbTab & captions(1) & vbTab
			i = 0
			If VarGraph.EditPoints_NbPoints > 0 Then
				For i = 0 To VarGraph.EditPoints_NbPoints - 1
					data(i + 3) &= Format(VarGraph.EditPoints_Value(1, i + 1), "") & vbTab & Format(VarGraph.EditPoints_Value(2, i + 1), "") & vbTab
				Next
			End If
			For i = i + 3 To nrow - 1
				data(i) &= vbTab & vbTab
			Next
		End If

		If InStr(WhichData, "analytical", CompareMethod.Text) > 0 Then
			data(1) &= "Analytical " & vbTab & vbTab
			data(2) &= captions(0) & vbTab & captions(1) & vbTab
			i = 0
			If VarGraph.Analytical_NbPoints > 0 Then
				For i = 0 To VarGraph.Analytical_NbPoints - 1
					data(i + 3) &= Format(VarGraph.Analytical_Value(1, i + 1), "") & vbTab & Format(VarGraph.Analytical_Value(2, i + 1), "") & vbTab
				Next
			End If
			For i = i + 3 To nrow - 1
				data(i) &= vbTab & vbTab
			Next
		End If

		If InStr(WhichData, "simulation", CompareMethod.Text) > 0 Then
			data(1) &= "Simulation " & vbTab & vbTab
			data(2) &= captions(0) & vbTab & captions(1) & vbTab
			i = 0
			If VarGraph.Simulation_NbPoints > 0 Then
				For i = 0 To VarGraph.Simulation_NbPoints - 1
					' Simulation values come from separate X and Y arrays indexed (point, 1),
					' unlike the (axis, point) layout of the raw, edit, analytical and optimized
					' series.
					data(i + 3) &= Format(VarGraph.Simulation_Value_X(i + 1, 1), "") & vbTab & Format(VarGraph.Simulation_Value_Y(i + 1, 1), "") & vbTab
				Next
			End If
			For i = i + 3 To nrow - 1
				data(i) &= vbTab & vbTab
			Next
		End If
		'BackUp
		If InStr(WhichData, "BackUp", CompareMethod.Text) > 0 Then
			data(1) &= "Simulation BackUp " & vbTab & vbTab
			data(2) &= captions(0) & vbTab & captions(1) & vbTab
			i = 0
			If VarGraph.CurveBackUp_NbPoints > 0 Then
				For i = 0 To VarGraph.CurveBackUp_NbPoints - 1
					data(i + 3) &= Format(VarGraph.CurveBackUp_Value_X(i + 1, 1), "") & vbTab & Format(VarGraph.CurveBackUp_Value_Y(i + 1, 1), "") & vbTab
				Next
			End If
			For i = i + 3 To nrow - 1
				data(i) &= vbTab & vbTab
			Next
		End If

		' Blocks are always written in this fixed order, whatever order the keywords have in
		' WhichData.
		If InStr(WhichData, "optimized", CompareMethod.Text) > 0 Then
			data(1) &= "optimized " & vbTab & vbTab
			data(2) &= captions(0) & vbTab & captions(1) & vbTab
			i = 0
			If VarGraph.Optimized_NbPoints > 0 Then
				For i = 0 To VarGraph.Optimized_NbPoints - 1
					data(i + 3) &= Format(VarGraph.Optimized_Value(1, i + 1), "") & vbTab & Format(VarGraph.Optimized_Value(2, i + 1), "") & vbTab
				Next
			End If
            For i = i + 3 To nrow - 1
                data(i) &= vbTab & vbTab
            Next
        End If

    End Sub

	'----------------------------------
	'----- AFFECTATIONS DATAPOINTS ----
	'----------------------------------
	Sub GEN_DataPoints_to_EditPoints()

		' Works on the shared GEN_Definitions.Indice, and an index of 0 returns at once.
		If GEN_Definitions.Indice = 0 Then Exit Sub

		'----- Affectations des surveys
		'-----	if loIndice<>TEMPS
		'-----	and if loIndice<>FREQUENCE
		'----- les projets ont NbPoints = 0
		If VAR_DataPoints(GEN_Definitions.Indice).NbPoints = 0 Then
			'----- Initialisation des EditPoints
			VAR_EditPoints(GEN_Definitions.Indice) = _
					New GEN_Definitions.EditPoints
			' All three sets are reset so that no stale points remain for an index without data.
			VAR_EditPoints_NoCor(GEN_Definitions.Indice) = _
					New GEN_Definitions.EditPoints
			VAR_EditPoints_Cor(GEN_Definitions.Indice) = _
					New GEN_Definitions.EditPoints
			Exit Sub
		End If


		' With more than one profile, the method returns before touching any set, leaving earlier
		' edit points in place.
		If VAR_DataPoints(GEN_Definitions.Indice).NbProfils > 1 Then
			Exit Sub
		End If

		' The uncorrected set is rebuilt first, then the corrected set is produced for the same
		' index with False as the second argument.
		Call GEN_DataPoints_To_EditPoints_NoCor(GEN_Definitions.Indice)

		Call GEN_EditPoints_NoCor_To_EditPoints_Cor(GEN_Definitions.Indice, False)

		' The working set is assigned from Clone() of the corrected set, cast back to EditPoints,
		' rather than from the same reference.
		VAR_EditPoints(GEN_Definitions.Indice) = _
				CType(VAR_EditPoints_Cor(GEN_Definitions.Indice).Clone(), _
				GEN_Definitions.EditPoints)

	End Sub

#End Region


End Module
