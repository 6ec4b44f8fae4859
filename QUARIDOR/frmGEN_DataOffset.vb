' Lets the user view and edit three offsets (index 0 in X units, 1 and 2 in Y units) and two
' negative-value flags for the data points of the graph numbered frmIndex. The shared Indice is
' set to that graph before each piece of work. Actualise_Frames turns the stored SI offsets into
' display units, and Validate_Renamed turns the typed values back into SI and then refreshes.
' Calculate and Reset store the offsets, run OffSet_Calculation to rebuild the edit points and
' apply the correction, then call Select_Moteur. Navigation.Flag_ActualiseFrames is raised during
' a refresh so the change handlers fired by filling controls return at once.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class frmGEN_DataOffset
	Inherits System.Windows.Forms.Form

	'local variable to hold form index
	Public frmIndex As Integer

	''' <summary>
	''' Control arrays built in Load from the form's controls named with the _CheckNegVal_,
	''' _txt_Offset_ and _Label_ prefixes; the code uses CheckNegVal 0 to 1 and txt_Offset 0 to 2.
	''' </summary>
	Public CheckNegVal() As System.Windows.Forms.CheckBox
	Public txt_Offset() As System.Windows.Forms.TextBox
	Public loLabel() As System.Windows.Forms.Label

	Private Sub cmd_rawdata_starting_date_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_rawdata_starting_date.Click
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Indice = frmIndex
		' A text that fails IsDate leaves the stored time origin unchanged and skips the refresh.
		If IsDate(Me.Txt_Raw_data_Date_Start.Text) Then
			Dim Temp_CultureInfo As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture
			' Parsed with the current culture, as IsDate checks it; AdjustToUniversal converts a time
			' that carries an offset to UTC.
			GEN_Info.Date_Temps_Zero = Date.Parse(Me.Txt_Raw_data_Date_Start.Text, Temp_CultureInfo, System.Globalization.DateTimeStyles.AdjustToUniversal)
		Else
			MsgBox("error in date format")
			Exit Sub
		End If

		Actualise_Frames()
	End Sub
	Private Sub frmGEN_DataOffset_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyData carries the modifiers above bit 16, so integer division by &H10000 leaves
		' Shift=1, Control=2, Alt=4; Ctrl+A (&H20041) gives 2, and the mask below keeps only those
		' three bits.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Key state is published in Navigation for other code; KeyPreview, set in Load, lets the
		' form see keys before its controls do.
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = Shift And &H7S
	End Sub

	Private Sub frmGEN_DataOffset_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Cleared on any key release, so the flags describe only a key that is currently held.
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub

	Private Sub frmGEN_DataOffset_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim ctlID As Short
		Dim loArray() As Object

		KeyPreview = True

		'let feuille know which graph is active
		frmIndex = Indice

		' Array.Copy casts each Object to the target control type, so each control that InitArray
		' returns for a prefix must be of that type or the copy throws.
		loArray = InitArray(Me, "_CheckNegVal_", Nothing)
		ReDim CheckNegVal(loArray.Length - 1)
		System.Array.Copy(loArray, CheckNegVal, CheckNegVal.Length)
		loArray = InitArray(Me, "_txt_Offset_", Nothing)
		ReDim txt_Offset(loArray.Length - 1)
		System.Array.Copy(loArray, txt_Offset, txt_Offset.Length)
		loArray = InitArray(Me, "_Label_", Nothing)
		ReDim loLabel(loArray.Length - 1)
		System.Array.Copy(loArray, loLabel, loLabel.Length)

		' Position comes from the VB registry settings written in FormClosed, with defaults of 366
		' and 0 the first time.
		Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Cor_PLeft", 366)))
		Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Cor_PTop", 0)))

		Me.Width = 283
		Me.Height = 470 ' hauteur pour form avec seulement les 3 premiers checkvalues

		' Pulls the form back inside the main window when the saved position would put it too far
		' right or down.
		If Me.Top + 166% > GEN_Info.Main_Height Then Me.Top = 20
		If Me.Left + 66% > GEN_Info.Main_Width Then Me.Left = 66
		UpdateFrameFont(Me)
		'=================================================================

		BackColor = Color_Data
		Frame_Date_offset.BackColor = Color_Data
		Frame_X_offset.BackColor = Color_Data
		Frame_Y_Offset.BackColor = Color_Data
		frameOffset.BackColor = Color_Data

		For Each cntrl As Label In loLabel
			cntrl.BackColor = Color_Data
		Next cntrl

		' Colors the two negative-value check boxes, the only two that have a CheckStateChanged
		' handler.
		For ctlID = 0 To 1
			cmdCalculate.BackColor = Color_Calculate
			CheckNegVal(ctlID).BackColor = Color_Data
		Next ctlID

		'enlever la feuille de la collection des feuilles a restaurer
		Navigation.Feuille_Visible(FORM_GEN_DATAOFFSET) = True

	End Sub

	Private Sub frmGEN_DataOffset_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
		' The form follows the shared current graph: when Indice has moved to another graph, the
		' next repaint rebinds the form to it and reloads its values.
		If frmIndex <> Indice Then
			frmIndex = Indice
			Actualise_Frames()
		End If
	End Sub

	Private Sub frmGEN_DataOffset_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		Dim Ind_Pres As Integer 'sauvegarder le graphe courant
		Ind_Pres = Indice

		' Position is saved only in the normal state, so the coordinates of a minimized or
		' maximized window are never stored.
		If (Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized) Then
			'============================================================

			SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Cor_PLeft", CStr(Me.Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Cor_PTop", CStr(Me.Top))
			'============================================================
		End If

		'effacer le spline sur le graph s'il etait present
		If VAR_DisplayGraph_EditPoints(Indice).Visible = True Then
			VAR_DisplayGraph_EditPoints(Indice).Visible = False
			Ind_Pres = Indice
			' GEN_Efface_GraphEditPoints runs with Indice at -1, and the saved index is put back
			' afterwards so the current graph is the same after the form closes.
			Indice = -1
			GEN_Efface_GraphEditPoints()

			Indice = Ind_Pres

		End If

		'remettre la feuille a invisible dans la collection des feuilles a restaurer
		Navigation.Feuille_Visible(FORM_GEN_DATAOFFSET) = False
	End Sub

	Private Sub CheckNegVal_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CheckNegVal_0.CheckStateChanged, _CheckNegVal_1.CheckStateChanged
		Dim ctlID As Short

		If Navigation.Flag_ActualiseFrames Then Exit Sub

		If Navigation.Flag_Initialization Then Exit Sub

		ctlID = getIndex(eventSender)

		Validate_Renamed()
	End Sub
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click
		Validate_Renamed()
	End Sub

	''' <summary>
	''' Leaving any one offset box stores all three offsets and both flags, because Validate_Renamed
	''' reads every control.
	''' </summary>
	Private Sub txt_Offset_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txt_Offset_0.Validating, _txt_Offset_1.Validating, _txt_Offset_2.Validating
		Dim ctlID As Short = CType(getIndex(eventSender), Short)


		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_Renamed()
	End Sub


	''' <summary>
	''' Each offset box keeps its number format in AccessibleDescription; this copies the three
	''' formats back to Offset_F.
	''' </summary>
	Public Sub Actualise_Format()
		Dim ctlID As Short
		For ctlID = 0 To 2
			VAR_DataPoints(frmIndex).Offset_F(ctlID) = txt_Offset(ctlID).AccessibleDescription
		Next ctlID

	End Sub

	''' <summary>
	''' Fills the controls from the stored data of graph frmIndex, converting each SI offset to
	''' display units, and turns on edit-point correction for the graph.
	''' </summary>
	Public Sub Actualise_Frames()
		'-----------------------------------------------------------------
		'Reinitialisation des cadres
		'-----------------------------------------------------------------
		Dim ctlID As Integer
		Dim l_Length As Integer
		Dim offset_calc As Double
		Dim UnitFactor(2) As Double
		Dim UnitShift(2) As Double
		Dim info As String = ""

		' Raised first so the CheckStateChanged and Validating events fired while the controls are
		' filled return without revalidating.
		Navigation.Flag_ActualiseFrames = True
		'=================================================================


		Indice = frmIndex

		l_Length = VAR_DataPoints(Indice).NbPoints

		' The flag must be lowered on this early exit too, or every handler would keep returning
		' at once.
		If l_Length = 0 Then
			MsgBox("no existing data points")
			Navigation.Flag_ActualiseFrames = False
			Exit Sub
		End If


		'le titre du cadre
		'===============================================================
		frameOffset.Text = VAR_InfoProperties(frmIndex).Name
		'=================================================================

		Indice = frmIndex
		' The date box is shown only for a time X axis and then shows the raw data start date.
		If VAR_InfoGraph_EditPoints(Indice).UnitX_type = "time" Then ' actuellement possible uniquement pour edite points
			Frame_Date_offset.Visible = True
			Txt_Raw_data_Date_Start.Text = GEN_Info.Date_Zero_Raw_Data
		Else
			Frame_Date_offset.Visible = False
		End If

		info = "error in unit factor, will continue with 1 can be corrected by redifining units on graph"
		With VAR_InfoGraph_EditPoints(Indice)
			' A factor at or below 1e-30, including zero or a negative value, is replaced by 1 so
			' the division below stays finite; index 2 uses the Y factor like index 1.
			If .UnitXFactor > 1.0E-30 Then UnitFactor(0) = .UnitXFactor Else MsgBox(info) : UnitFactor(0) = 1#
			If .UnitYFactor > 1.0E-30 Then UnitFactor(1) = .UnitYFactor : UnitFactor(2) = .UnitYFactor Else MsgBox(info) : UnitFactor(1) = 1# : UnitFactor(2) = 1#
			UnitShift(0) = .UnitXshift
			UnitShift(1) = .UnitYshift
			UnitShift(2) = .UnitYshift
		End With
		'=================================================================


		'=================================================================

		'les textes max / min et extremes
		'===============================================================
		With VAR_DataPoints(Indice)
			For ctlID = 0 To 1
				' CInt(True) is -1, so a True flag gives CheckState 1 (Checked) and False gives 0.
				CheckNegVal(ctlID).CheckState = -CInt(.NegVal(ctlID))
			Next ctlID


			For ctlID = 0 To 2
				' An empty format becomes "0.00", so a value of 2 shows as "2.00".
				If .Offset_F(ctlID) = "" Then .Offset_F(ctlID) = "0.00"
				' Display value = SI / factor - shift; with factor 3600 and shift 0, an SI offset
				' of 7200 shows as 2.
				offset_calc = .Offset_SI(ctlID) / UnitFactor(ctlID) - UnitShift(ctlID)
				txt_Offset(ctlID).Text = Format(offset_calc, .Offset_F(ctlID))
				txt_Offset(ctlID).AccessibleDescription = .Offset_F(ctlID)
			Next ctlID

		End With
		'=================================================================

		With VAR_DisplayGraph_EditPoints(Indice)
			.Editpoints_Cor = True
			If .Editpoints_Cor_CodeLP = 0 Then .Editpoints_Cor_CodeLP = 1
		End With

		Navigation.Flag_ActualiseFrames = False
	End Sub


	''' <summary>
	''' Rebuilds the edit points of graph frmIndex from its data points and runs the offset
	''' correction; on failure Message gets a text for the caller to show.
	''' </summary>
	Private Sub OffSet_Calculation(ByRef Message As String)
		Dim ctlId, l_Length As Integer
		Dim Filter_Date_Debut As Double
		Dim UserDefinedVariables(3) As String
		Dim empty_datapoints_struct As GEN_Definitions.Datapoints
		empty_datapoints_struct.Initialize()

		'-----------------------------------------------------------------
		'algo: promeut data points et errors as Edit points (class_points) (la c est on reduit a trois points min, max et extreme)
		'puis appelle la routine de calcul des facteurs de correction
		'et enfin recalcule les Values_SI et le plus important les Values SI corriges
		'-----------------------------------------------------------------
		On Error Resume Next
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		Message = ""

		Indice = frmIndex

		l_Length = VAR_DataPoints(Indice).NbPoints
		Dim EditPoints_tempo As GEN_Definitions.EditPoints = Nothing
		If l_Length = 0 Then
			Message = "error: no experimental data points"
			Exit Sub
		End If

		' on memorise le point date zero

		If VAR_InfoGraph_EditPoints(Indice).UnitX_type = "time" Then ' actuellement possible uniquement pour edite points
			Filter_Date_Debut = VAR_DataPoints(Indice).Offset_SI(0)

			' Offset_SI(0) is in seconds and OA dates count days, so 3600 divided by 86400 moves
			' the origin by 0.041667 day, one hour past the raw data start.
			GEN_Info.Date_Temps_Zero = Date.FromOADate(GEN_Info.Date_Zero_Raw_Data.ToOADate + Filter_Date_Debut / 86400.0#)
		End If
		'=================================================================

		'==============================================================
		With VAR_DataPoints(Indice)
			For ctlId = 1 To .NbPoints
				' Sets the fourth Values_SI row to 1 for each point, 1 through NbPoints.
				.Values_SI(3, ctlId) = 1.0#
			Next ctlId
		End With
		'=================================================================

		With VAR_EditPoints(frmIndex)
			' The four user format strings are saved here and written back after the rebuild,
			' because the edit points of this graph are replaced next.
			UserDefinedVariables(0) = .LargerX_Value_F
			UserDefinedVariables(1) = .LargerY_Value_F
			UserDefinedVariables(2) = .LowerX_Value_F
			UserDefinedVariables(3) = .LowerY_Value_F
		End With

		' The added points and the edit points of this graph are reset before
		' GEN_DataPoints_to_EditPoints runs.
		VAR_DataPoints_Added(frmIndex) = empty_datapoints_struct.Clone
		VAR_EditPoints(frmIndex) = EditPoints_tempo.Clone
		GEN_DataPoints_to_EditPoints()
		With VAR_EditPoints(frmIndex)
			.LargerX_Value_F = UserDefinedVariables(0)
			.LargerY_Value_F = UserDefinedVariables(1)
			.LowerX_Value_F = UserDefinedVariables(2)
			.LowerY_Value_F = UserDefinedVariables(3)
		End With


		GEN_Data_Offsets_Calculation(Indice)
		Actualisation_EditPoints()

	End Sub
	Private Sub Validate_Renamed()
		'-----------------------------------------------------------------
		'algo: promeut data points et errors as Edit points (class_points) (la c est on reduit a trois points min, max et extreme)
		'puis appelle la routine de calcul des facteurs de correction
		'et enfin recalcule les Values_SI et le plus important les Values SI corriges
		'-----------------------------------------------------------------
		Dim ctlId As Integer
		Dim UnitFactor(2) As Double
		Dim UnitShift(2) As Double
		Dim UserValue As Double
		Dim info As String = ""
		'-----------------------------------------------------------------

		On Error GoTo Error_Renamed
		Indice = frmIndex
		'=================================================================


		info = "error in unit factor, will continue with 1 can be corrected by redifining units on graph"
		With VAR_InfoGraph_EditPoints(Indice)
			If .UnitXFactor > 1.0E-30 Then UnitFactor(0) = .UnitXFactor Else MsgBox(info) : UnitFactor(0) = 1#
			If .UnitYFactor > 1.0E-30 Then UnitFactor(1) = .UnitYFactor : UnitFactor(2) = .UnitYFactor Else MsgBox(info) : UnitFactor(1) = 1# : UnitFactor(2) = 1#
			UnitShift(0) = .UnitXshift
			UnitShift(1) = .UnitYshift
			UnitShift(2) = .UnitYshift
		End With
		'=================================================================

		'=================================================================

		'les textes max / min et extremes
		'===============================================================
		With VAR_DataPoints(Indice)
			For ctlId = 0 To 1
				' Checked (1) or Indeterminate (2) gives -1 or -2, both stored as True; Unchecked
				' gives False.
				.NegVal(ctlId) = (-CheckNegVal(ctlId).CheckState <> 0)
			Next ctlId

			For ctlId = 0 To 2
				' Text must convert to Double under the current culture; with Option Strict Off
				' this conversion is implicit, and text that does not convert jumps to the message.
				UserValue = txt_Offset(ctlId).Text
				' The inverse of the display formula: with factor 3600 and shift 0, typing 2
				' stores 7200; with factor 1 and shift 273.15, typing 0 stores 273.15.
				.Offset_SI(ctlId) = UnitFactor(ctlId) * (UserValue + UnitShift(ctlId))
			Next ctlId
			' Formats must be copied to Offset_F first, since Actualise_Frames rewrites each
			' AccessibleDescription from Offset_F.
			Actualise_Format()
			Actualise_Frames()
		End With
		'=================================================================
		Exit Sub

Error_Renamed:
		' Reached when a box holds text that cannot convert to Double, or on any other error in
		' this routine.
		MsgBox("error: missing or non numeric data")
	End Sub

	Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click

		Dim Message As String = ""
		Indice = frmIndex
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		' With no data points nothing is validated or calculated.
		If VAR_DataPoints(Indice).NbPoints = 0 Then Exit Sub

		' The typed offsets are stored before the calculation so it uses the values on screen.
		Validate_Renamed()
		OffSet_Calculation(Message)
		If Message <> "" Then MsgBox(Message)

		Navigation.Flag_ModifGraph_TeeChart = False

		Indice = frmIndex
		Navigation.Fit_Asked = True

		With VAR_InfoGraph_XY(Indice)
			' A date X axis is switched to hours and the XY graph relaunched after offsets are
			' applied.
			If .UnitX = "date" Then
				.UnitX = "hour"
				TPF_Lance_Graph_XY()
			End If
		End With

		Select_Moteur()
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub

	Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
		Dim Message As String = ""
		Indice = frmIndex
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		If VAR_DataPoints(Indice).NbPoints = 0 Then Exit Sub
		With VAR_DataPoints(Indice)
			' Every flag becomes False and every SI offset 0; with shift 273.15 and factor 1, the
			' boxes then show -273.15.
			Array.Clear(.NegVal, 0, .NegVal.Length)
			Array.Clear(.Offset_SI, 0, .Offset_SI.Length)
		End With

		' For a time axis the origin returns to the raw data start, the same result as a zero X
		' offset in OffSet_Calculation.
		If VAR_InfoGraph_EditPoints(Indice).UnitX_type = "time" Then GEN_Info.Date_Temps_Zero = GEN_Info.Date_Zero_Raw_Data

		' Refresh comes before the calculation so the boxes already show the cleared offsets when
		' the graph is rebuilt.
		Actualise_Frames()
		OffSet_Calculation(Message)

		If Message <> "" Then MsgBox(Message)

		Navigation.Flag_ModifGraph_TeeChart = False

		Indice = frmIndex
		Navigation.Fit_Asked = True
		Select_Moteur()
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub

End Class
