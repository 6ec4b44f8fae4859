' Event handlers in this part of the form copy user edits from the curve-property controls,
' scrollbars, option buttons and text boxes into the per-form record
' VAR_DisplayGraph_EditPoints(frmIndex), then call Lance_Actualisation or a Validate_ routine. The
' Actualise_ routines go the other way and load the stored records into the controls. Both sides
' share Navigation.Flag_ActualiseFrames: a refresh sets it True while it writes to the controls,
' and the handlers check it and exit, so programmatic changes are not taken as user edits.
' Actualise_Frames is the entry point: it selects the tab, may snapshot the record, then refreshes
' each section in turn.
Option Compare Text
Option Strict Off
Option Explicit On

Imports Steema.TeeChart

Partial Friend Class frmGEN_DisplayGraph_EditPoints
	Inherits System.Windows.Forms.Form
	
	' ICI ON VA DEFINIR LES FONCTIONS DE VALIDATION EVENTS
	
	
	
	' CURVE PROPERTIES:
	
	
	Public Sub CurveProperties_lblLineColorClick(ByVal Sender As Object, ByVal e As System.EventArgs)
		' Sender is looked up in the CurveProperties control array, so one handler serves every
		' element; the index found is what Validate_CurveProperties receives.
		Dim Index As Short = findIndexInArray(Sender, CurveProperties)
		' While Actualise_CurveProperties is loading stored values into the controls the flag is
		' True, and the change is ignored instead of being validated back into the record.
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_CurveProperties(Index)
	End Sub
	
	Public Sub CurveProperties_lblSymColorClick(ByVal Sender As Object, ByVal e As System.EventArgs)
		Dim Index As Short = findIndexInArray(Sender, CurveProperties)
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_CurveProperties(Index)
	End Sub
	
	''' <summary>
	''' Size edits follow the same lookup and guard as the colour and style clicks above, all ending
	''' in the same Validate_CurveProperties call.
	''' </summary>
	Public Sub CurveProperties_LineSizeValidate(ByVal Sender As Object, ByVal e As System.EventArgs)
		Dim Index As Short = findIndexInArray(Sender, CurveProperties)
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_CurveProperties(Index)
	End Sub
	
	Public Sub CurveProperties_LineStyleClick(ByVal Sender As Object, ByVal e As System.EventArgs)
		Dim Index As Short = findIndexInArray(Sender, CurveProperties)
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_CurveProperties(Index)
	End Sub
	
	Public Sub CurveProperties_SymSizeValidate(ByVal Sender As Object, ByVal e As System.EventArgs)
		Dim Index As Short = findIndexInArray(Sender, CurveProperties)
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_CurveProperties(Index)
	End Sub
	
	Public Sub CurveProperties_SymStyleClick(ByVal Sender As Object, ByVal e As System.EventArgs)
		Dim Index As Short = findIndexInArray(Sender, CurveProperties)
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_CurveProperties(Index)
	End Sub
	
	Private Sub HScroll_JPEG_Change(ByVal newScrollValue As Integer)
		' Only the label changes here, so no refresh guard is needed; Str puts a leading space
		' before a non-negative number, so 85 shows as " 85%".
		lblQuality.Text = Str(newScrollValue) & "%"
	End Sub
	Private Sub Hscroll3_Change(ByVal newScrollValue As Integer)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		VAR_DisplayGraph_EditPoints(frmIndex).MarginLeft = newScrollValue
		Lance_Actualisation()
	End Sub
	Private Sub HScroll4_Change(ByVal newScrollValue As Integer)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		' The right margin is stored inverted against 38: a scroll value of 10 stores 28, and a
		' value of 0 stores 38.
		VAR_DisplayGraph_EditPoints(frmIndex).MarginRight = 38 - newScrollValue
		Lance_Actualisation()
	End Sub
	Private Sub HScrollLabelX_Change(ByVal newScrollValue As Integer)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		VAR_DisplayGraph_EditPoints(frmIndex).labelX_size = newScrollValue
		' The label mirrors the stored size with Str's leading space, so 12 shows as " 12".
		Label6.Text = Str(newScrollValue)
		Lance_Actualisation()
	End Sub
	Private Sub HScrollLabelY_Change(ByVal newScrollValue As Integer)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		VAR_DisplayGraph_EditPoints(frmIndex).labelY_size = newScrollValue
		Label4.Text = Str(newScrollValue)
		Lance_Actualisation()
	End Sub
	''' <summary>
	''' The four gradient options map to stored directions as follows: Option1 3, Option2 2, Option3
	''' 0, Option4 1.
	''' </summary>
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		' Clearing the sibling options below raises their own CheckedChanged; there
		' eventSender.Checked is False, so they neither write the record nor refresh, and only one
		' Lance_Actualisation runs. The late-bound .Checked on an Object relies on Option Strict
		' Off.
		If eventSender.Checked Then
			If Option1.Checked Then VAR_DisplayGraph_EditPoints(frmIndex).Gradient_Direction = 3
			Option2.Checked = False
			Option3.Checked = False
			Option4.Checked = False
			Lance_Actualisation()
		End If
	End Sub
	Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			If Option2.Checked Then VAR_DisplayGraph_EditPoints(frmIndex).Gradient_Direction = 2
			Option1.Checked = False
			Option3.Checked = False
			Option4.Checked = False
			Lance_Actualisation()
		End If
	End Sub
	Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			If Option3.Checked Then VAR_DisplayGraph_EditPoints(frmIndex).Gradient_Direction = 0
			Option1.Checked = False
			Option2.Checked = False
			Option4.Checked = False
			Lance_Actualisation()
		End If
	End Sub
	Private Sub Option4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option4.CheckedChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			If Option4.Checked Then VAR_DisplayGraph_EditPoints(frmIndex).Gradient_Direction = 1
			Option1.Checked = False
			Option2.Checked = False
			Option3.Checked = False
			Lance_Actualisation()
		End If
	End Sub
	Private Sub optiondash_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionDash.CheckedChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			' GridType uses 0 for solid, 1 for dash and 2 for dot, the same codes that
			' Actualise_Frames_Axes reads back to check the matching option.
			If optionDash.Checked Then VAR_DisplayGraph_EditPoints(frmIndex).GridType = 1
			optionDot.Checked = False
			optionSolid.Checked = False
			Lance_Actualisation()
		End If
	End Sub
	Private Sub optionDot_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionDot.CheckedChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			If optionDot.Checked Then VAR_DisplayGraph_EditPoints(frmIndex).GridType = 2
			optionDash.Checked = False
			optionSolid.Checked = False
			Lance_Actualisation()
		End If
	End Sub
	Private Sub optionsolid_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionSolid.CheckedChanged
		' The two guards appear in the reverse order from the sibling handlers, but either one
		' alone is enough to exit, so the result is the same.
		If Navigation.Flag_Initialization Then Exit Sub
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If eventSender.Checked Then
			If optionSolid.Checked Then VAR_DisplayGraph_EditPoints(frmIndex).GridType = 0
			optionDot.Checked = False
			optionDash.Checked = False
			Lance_Actualisation()
		End If
	End Sub
	Private Sub SSTab1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTab1.SelectedIndexChanged
		Static SStabIndice As Short = SSTab1.SelectedIndex
		' The selected tab is recorded so that Actualise_Frames can reselect it later; values of 5
		' or more fall back to tab 2 there.
		Navigation.SStab = SSTab1.SelectedIndex
		SStabIndice = SSTab1.SelectedIndex
	End Sub
	Private Sub SSTab1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTab1.DoubleClick
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		' Unlike a tab change, a double-click records the tab only when no refresh is in progress.
		Navigation.SStab = SSTab1.SelectedIndex
	End Sub
	Private Sub tChartCurveList_OnClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tChartCurveList.Click
		' Clicking a curve in the list reloads CurveProperties(0) from the stored arrays for the
		' selected curve.
		Actualise_CurveProperties()
	End Sub
	Private Sub txtGraphTitle_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtGraphTitle.Validating
		' Cancel is read and written back unchanged, so this handler never blocks the focus
		' change; Validate_General runs every time the title box loses focus.
		Dim cancel As Boolean = eventArgs.Cancel
		Validate_General()
		eventArgs.Cancel = cancel
	End Sub
	Private Sub txtGridWidth_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGridWidth.ValueChanged
		' The numeric box is also set during refresh and during form initialization, so both flags
		' must be clear before Validate_axes runs.
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_axes()
	End Sub
	Private Sub txtNbPoints_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNbPoints.Validating
		Dim cancel As Boolean = eventArgs.Cancel
		Validate_curves()
		eventArgs.Cancel = cancel
	End Sub
	Private Sub txtXFormat_Table_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtXFormat_Table.Validating
		Dim cancel As Boolean = eventArgs.Cancel
		Validate_Table()
		eventArgs.Cancel = cancel
	End Sub
	Private Sub txtXTitle_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtXTitle.Validating
		Dim cancel As Boolean = eventArgs.Cancel
		Validate_General()
		eventArgs.Cancel = cancel
	End Sub
	Private Sub txtYFormat_Table_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtYFormat_Table.Validating
		Dim cancel As Boolean = eventArgs.Cancel
		Validate_Table()
		eventArgs.Cancel = cancel
	End Sub
	Private Sub txtYTitle_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtYTitle.Validating
		Dim cancel As Boolean = eventArgs.Cancel
		Validate_General()
		eventArgs.Cancel = cancel
	End Sub
	Private Sub VScroll3_Change(ByVal newScrollValue As Integer)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		VAR_DisplayGraph_EditPoints(frmIndex).MarginTop = newScrollValue
		Lance_Actualisation()
	End Sub
	Private Sub VScroll4_Change(ByVal newScrollValue As Integer)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		VAR_DisplayGraph_EditPoints(frmIndex).MarginBottom = 38 - newScrollValue
		Lance_Actualisation()
	End Sub
	
	
	''' <summary>
	''' AxisIndice 0 fills the X axis control and 1 fills the Y axis control; any other value does
	''' nothing. With On Error Resume Next, a failing statement such as a Format with a bad pattern
	''' is skipped, and the remaining properties are still set.
	''' </summary>
	Public Sub Actualise_AxisProperties(ByRef AxisIndice As Integer, ByRef FrmIndice As Integer)
		
		On Error Resume Next
		
		Dim UnitXFactor, Unitshift As Double
		Dim UnitYFactor, Unityshift As Double
		
		' Select Case
		
		Select Case AxisIndice
			
			Case 0
				
				With VAR_InfoGraph_EditPoints(FrmIndice)
					If .CaptionX = "" Then
						AxisProperties(AxisIndice).Caption = "X"
					Else
						AxisProperties(AxisIndice).Caption = .CaptionX
					End If
					
					' Stored limits are SI values, and the displayed value is SI / factor minus
					' shift. With factor 1000, shift 0 and MinX_SI 2500, Min shows 2.5. A factor
					' of 1e-30 or less, including zero or a negative value, is treated as 1 to
					' avoid dividing by it.
					If .UnitXFactor > 1.0E-30 Then
						UnitXFactor = 1 / .UnitXFactor
					Else
						UnitXFactor = 1
					End If
					Unitshift = -.UnitXshift
					AxisProperties(AxisIndice).Unittype = .UnitX_type
					AxisProperties(AxisIndice).unit = .UnitX
				End With
				
				With VAR_DisplayGraph_EditPoints(FrmIndice)
					AxisProperties(AxisIndice).FontName = .XFontName
					AxisProperties(AxisIndice).FontSize = .XFontSize
					AxisProperties(AxisIndice).FontStyle = .XFontStyle
					AxisProperties(AxisIndice).FontColor = .XForeColor
					AxisProperties(AxisIndice).AxeFormat = .XFormat
					' A True Boolean converts to -1 as a Short, so negating it gives 1; False
					' gives 0, which yields the 0/1 values the axis control takes.
					AxisProperties(AxisIndice).LogScale = -CShort(.LogScaleX)
					AxisProperties(AxisIndice).AutoScale = -CShort(.AutoX)
					AxisProperties(AxisIndice).txtMinF = .MinX_F
					AxisProperties(AxisIndice).txtMaxF = .MaxX_F
					AxisProperties(AxisIndice).Min = Format(UnitXFactor * .MinX_SI + Unitshift, .MinX_F)
					AxisProperties(AxisIndice).Max = Format(UnitXFactor * .MaxX_SI + Unitshift, .MaxX_F)
					AxisProperties(AxisIndice).GridMajor = -CShort(.GridMajor_X)
					AxisProperties(AxisIndice).GridMinor = -CShort(.GridMinor_X)
					AxisProperties(AxisIndice).TickMinor = -CShort(.TickMinor_X)
					AxisProperties(AxisIndice).txtIncrementF = .IncrementX_F
					AxisProperties(AxisIndice).Increment = Format(.IncrementX, .IncrementX_F)
					' A zero separation is corrected to 1 in the stored record itself, not only in
					' the control, so zero never reaches the control.
					If .labelX_separation = 0 Then .labelX_separation = 1
					AxisProperties(AxisIndice).Separation = CShort(.labelX_separation)
				End With
				
			Case 1
				
				With VAR_InfoGraph_EditPoints(FrmIndice)
					If .CaptionY = "" Then
						AxisProperties(AxisIndice).Caption = "Y"
					Else
						AxisProperties(AxisIndice).Caption = .CaptionY
					End If
					
					' The same SI-to-display conversion as the X branch, using the Y factor and
					' shift.
					If .UnitYFactor > 1.0E-30 Then
						UnitYFactor = 1 / .UnitYFactor
					Else
						UnitYFactor = 1
					End If
					Unityshift = -.UnitYshift
					
					AxisProperties(AxisIndice).Unittype = .UnitY_type
					AxisProperties(AxisIndice).unit = .UnitY
				End With
				
				With VAR_DisplayGraph_EditPoints(FrmIndice)
					AxisProperties(AxisIndice).FontName = .YFontName
					AxisProperties(AxisIndice).FontSize = .YFontSize
					AxisProperties(AxisIndice).FontStyle = .YFontStyle
					AxisProperties(AxisIndice).FontColor = .YForeColor
					AxisProperties(AxisIndice).AxeFormat = .YFormat
					AxisProperties(AxisIndice).LogScale = -CShort(.LogScaleY)
					AxisProperties(AxisIndice).AutoScale = -CShort(.AutoY)
					AxisProperties(AxisIndice).txtMinF = .MinY_F
					AxisProperties(AxisIndice).txtMaxF = .MaxY_F
					AxisProperties(AxisIndice).Min = Format(UnitYFactor * .MinY_SI + Unityshift, .MinY_F)
					AxisProperties(AxisIndice).Max = Format(UnitYFactor * .MaxY_SI + Unityshift, .MaxY_F)
					AxisProperties(AxisIndice).GridMajor = -CShort(.GridMajor_Y)
					AxisProperties(AxisIndice).GridMinor = -CShort(.GridMinor_Y)
					AxisProperties(AxisIndice).TickMinor = -CShort(.TickMinor_Y)
					AxisProperties(AxisIndice).txtIncrementF = .IncrementY_F
					AxisProperties(AxisIndice).Increment = Format(.IncrementY, .IncrementY_F)
					If .labelY_separation = 0 Then .labelY_separation = 1
					AxisProperties(AxisIndice).Separation = CShort(.labelY_separation)
				End With
				
		End Select
	End Sub
	''' <summary>
	''' Reads the attributes from the live TeeChart series instead of the stored arrays. symstyle
	''' takes the pointer style as it is for a vertical hatch or a style above 3, and the style plus
	''' 7 for a horizontal hatch; in any other case it keeps its previous value.
	''' </summary>
	Private Sub Actualise_CurveProperties_BackUp_2016_09_07()
		Dim indice As Integer
		Dim LineSerie As Steema.TeeChart.Styles.Line
		Navigation.Flag_ActualiseFrames = True
		Actualise_Series_tChartIndice()
		' With nothing selected, SelectedIndex is -1, so the first entry of tChartSeriesIndex is
		' used.
		If tChartCurveList.SelectedIndex < 0 Then
			indice = tChartSeriesIndex(0)
		Else
			indice = tChartSeriesIndex(tChartCurveList.SelectedIndex)
		End If
		LineSerie = frmVAR_Graph_EditPoints(frmIndex).TChart.Series(indice)
		With LineSerie
			' Identify Index for accessing to attributes of the curve
			
			If (.Pointer.Brush.Style = Drawing2D.HatchStyle.Vertical Or .Pointer.Style > 3) Then
				' the initial circle enumeration has been altered in the TeeChart library. it is
				'saved here like ie initial.
				CurveProperties(0).symstyle = .Pointer.Style
			Else
				If (.Pointer.Brush.Style = Drawing2D.HatchStyle.Horizontal) Then
					' the initial circle enumeration has been altered in the TeeChart library. it is
					'saved here like ie initial.
					CurveProperties(0).symstyle = .Pointer.Style + 7
				End If
			End If
			CurveProperties(0).SymSize = .Pointer.VertSize
			CurveProperties(0).LineStyle = .LinePen.Style
			CurveProperties(0).LineSize = .LinePen.Width
			CurveProperties(0).SymColor = .Pointer.Color
			CurveProperties(0).LineColor = .Color
		End With
		Navigation.Flag_ActualiseFrames = False
	End Sub
	
	
	''' <summary>
	''' The flag is held True while CurveProperties(0) is filled, so its click and validate handlers
	''' above ignore these assignments.
	''' </summary>
	Private Sub Actualise_CurveProperties()
		Dim SeriesIndice As Integer
		Dim indice As Integer
		Navigation.Flag_ActualiseFrames = True
		Actualise_Series_tChartIndice()
		If tChartCurveList.SelectedIndex < 0 Then
			SeriesIndice = tChartSeriesIndex(0)
		Else
			SeriesIndice = tChartSeriesIndex(tChartCurveList.SelectedIndex)
		End If
		' The series Tag has the form "series" followed by a number, and the stored arrays are
		' indexed by that number minus 8: for example, "series12" gives 12 and then index 4. A tag
		' without a number after "series" makes CInt throw, and no error handler is set here.
		SeriesIndice = CInt(Replace(CStr(frmVAR_Graph_EditPoints(frmIndex).TChart.Series(SeriesIndice).Tag), "series", ""))
		indice = SeriesIndice - 8
		' Identify Index for accessing to attributes of the curve
		
		With VAR_DisplayGraph_EditPoints(frmIndex)
			' Each array is read at column 0 of the curve's row, and every property comes from the
			' same row.
			CurveProperties(0).symstyle = .SymStyle(indice, 0)
			CurveProperties(0).SymSize = .SymSize(indice, 0)
			CurveProperties(0).SymColor = .SymColor(indice, 0)
			CurveProperties(0).LineStyle = .LineStyle(indice, 0)
			CurveProperties(0).LineSize = .LineSize(indice, 0)
			CurveProperties(0).LineColor = .LineColor(indice, 0)
		End With
		
		Navigation.Flag_ActualiseFrames = False
	End Sub
	
	''' <summary>
	''' This is the reverse of the format part of Actualise_AxisProperties: the format strings typed
	''' into the axis controls are written back to the record, so the next refresh formats Min, Max
	''' and Increment with them.
	''' </summary>
	Public Sub Actualise_Format()
		
		With VAR_DisplayGraph_EditPoints(frmIndex)
			
			'Save the User format for axes
			.IncrementX_F = AxisProperties(0).txtIncrementF
			.MinX_F = AxisProperties(0).txtMinF
			.MaxX_F = AxisProperties(0).txtMaxF
			' Save the User format for axes
			.IncrementY_F = AxisProperties(1).txtIncrementF
			.MinY_F = AxisProperties(1).txtMinF
			.MaxY_F = AxisProperties(1).txtMaxF
		End With
		
	End Sub
	Public Sub Actualise_Frames()
		
		Navigation.Flag_ActualiseFrames = True
		
		' A recorded tab of 5 or more is replaced by tab 2.
		If Navigation.SStab < 5 Then
			SSTab1.SelectedIndex = Navigation.SStab
		Else
			SSTab1.SelectedIndex = 2
		End If
		
		' ***
		' Save B4 modifcutions
		If VAR_DisplayGraph_EditPoints(frmIndex).FrmWidth = 0 Then
			' A snapshot is taken only while FrmWidth is 0, and the working record is then
			' reassigned from a Clone of that snapshot; when the width is nonzero, the earlier
			' snapshot is kept as it is.
			GEN_DisplayGraph_Sauvegarde_EditPoints = CType(VAR_DisplayGraph_EditPoints(frmIndex).Clone, GEN_Definitions.displaygraph)
			VAR_DisplayGraph_EditPoints(frmIndex) = CType(GEN_DisplayGraph_Sauvegarde_EditPoints.Clone, GEN_Definitions.displaygraph)
		End If
		
		' Initialization of the print preview index
		GEN_Info.Graph_PrintPreview = False
		
		' The section refreshes run in a fixed order, and the curve list must be filled before
		' Actualise_CurveProperties reads the selected curve.
		Call Actualise_Frames_PreProcess()
		
		' ***
		' Series:
		
		Call Actualise_Frames_Curves()
		
		' Actualise_CurveProperties sets the flag to False when it returns, so the calls that
		' follow it run with Flag_ActualiseFrames False unless they set it again themselves, as
		' Actualise_Frames_Axes does.
		Call Actualise_CurveProperties()
		
		' ***
		Call Actualise_Frames_General()
		
		' ***
		Call Actualise_Frames_Axes()
		
		' ***
		Call Actualise_Frames_Export()
		
		' ***
		' Actualisation des frames de la feuille TABLE
		Call Actualise_Frames_Table()
		
		' Handlers react to user changes again only after this reset.
		Navigation.Flag_ActualiseFrames = False
		
	End Sub
	Private Sub Actualise_Frames_Axes()
		
		Dim Indice2 As Integer
		
		' Every error in this routine is skipped and execution continues with the next statement,
		' including errors inside the unit clean-up below.
		On Error Resume Next
		
		Navigation.Flag_ActualiseFrames = True
		
		' Frame X AND Y: AXES
		
		' Frame grid:
		With VAR_DisplayGraph_EditPoints(frmIndex)
			' Select Case
			Select Case .GridType
				' Checking an option here raises its CheckedChanged, but the flag set above makes
				' that handler exit, so the record is not written again.
				Case 2 : 'Points
					optionDot.Checked = True
				Case 1 : 'Dash
					optionDash.Checked = True
				Case 0 : 'Line
					optionSolid.Checked = True
			End Select
			' A zero increment is replaced by 1e-10 in the stored record before
			' Actualise_AxisProperties formats it into the Increment field.
			If .IncrementX = 0 Then .IncrementX = 0.0000000001
			If .IncrementY = 0 Then .IncrementY = 0.0000000001
			
		End With
		With VAR_InfoGraph_EditPoints(frmIndex)
			
			' On informe l'utilisateur si l'unité n'a pas été précisée par lui même
			If .UnitX_type = "" Then
				' Empty unit types are stored as "none", and a unit of "0.00" is stored as
				' "frac.", so the axis controls never receive those raw values.
				.UnitX_type = "none"
			End If
			If .UnitY_type = "" Then
				.UnitY_type = "none"
			End If
			If .UnitX = "0.00" Then
				.UnitX = "frac."
			End If
			If .UnitY = "0.00" Then
				.UnitY = "frac."
			End If
		End With
		
		' CheckBox de swap des axes
		CheckEchangeAxe.CheckState = 0
		CheckEchangeAxe.Enabled = True
		CheckEchangeAxe.Text = "X : left axis, Y : bottom axis"
		' Select Case
		Select Case VAR_DisplayGraph_EditPoints(frmIndex).AxesAssociation
			Case "not_enable" : 
				
				CheckEchangeAxe.Text = "Axes swap not enabled"
				CheckEchangeAxe.Enabled = False
			Case "X_Left_Y_Bot" : 
				CheckEchangeAxe.CheckState = 1
			Case "X_Bot_Y_Left" : 
		End Select
		
		' Fills the X control (0) and then the Y control (1) from the records after the unit
		' clean-up above.
		For Indice2 = 0 To 1
			Actualise_AxisProperties(Indice2, frmIndex)
		Next Indice2
		
		' ***
		' Frame X AND Y: AXES => END
		
		Navigation.Flag_ActualiseFrames = False
		' ***
	End Sub
	
	''' <summary>
	''' No guard is set here; the routine relies on being called from Actualise_Frames while the
	''' flag is True. -CInt of a True Boolean gives 1, which is CheckState.Checked, and False gives
	''' Unchecked.
	''' </summary>
	Private Sub Actualise_Frames_Curves()
		
		' ***
		' CURVE
		
		With VAR_DisplayGraph_EditPoints(frmIndex)
			'origin
			checkOrigine.CheckState = -CInt(.Origine)
			' node
			checkKnots.CheckState = -CInt(.knots)
			'grid
			checkReticule.CheckState = -CInt(.Reticule)
			'added points
			checkAddedPoints.CheckState = -CInt(.AddedPoints)
			'End points ??
			checkEndPoints.CheckState = -CInt(.EndPoints)
			' Min-max values of the data points:
			checkMinMax.CheckState = -CInt(.minmax)
			' Like the boxes above, the block-times box shows its stored Boolean, converted with
			' the same negation.
			CheckBlocTimes.CheckState = -CInt(.BlocTimes)
			' Data point: Symbol and line:
			Select Case .DataPoints_CodeLP
				' Code 1 checks only the symbol box, 2 only the line box and 3 both; any other
				' value, such as 0, leaves both boxes as they were. The three selections below use
				' the same coding.
				Case 1 : checkDataPoints_P.CheckState = System.Windows.Forms.CheckState.Checked : checkDataPoints_L.CheckState = System.Windows.Forms.CheckState.Unchecked
				Case 2 : checkDataPoints_P.CheckState = System.Windows.Forms.CheckState.Unchecked : checkDataPoints_L.CheckState = System.Windows.Forms.CheckState.Checked
				Case 3 : checkDataPoints_P.CheckState = System.Windows.Forms.CheckState.Checked : checkDataPoints_L.CheckState = System.Windows.Forms.CheckState.Checked
			End Select
			' Graduation points: Symbol and line:
			Select Case .Editpoints_Cor_CodeLP
				' Same 1/2/3 coding as above, here for the graduation-point symbol and line boxes.
				Case 1 : checkeditPoints_Cor_P.CheckState = System.Windows.Forms.CheckState.Checked : checkeditPoints_Cor_L.CheckState = System.Windows.Forms.CheckState.Unchecked
				Case 2 : checkeditPoints_Cor_P.CheckState = System.Windows.Forms.CheckState.Unchecked : checkeditPoints_Cor_L.CheckState = System.Windows.Forms.CheckState.Checked
				Case 3 : checkeditPoints_Cor_P.CheckState = System.Windows.Forms.CheckState.Checked : checkeditPoints_Cor_L.CheckState = System.Windows.Forms.CheckState.Checked
			End Select
			
			' EditPoints: Symbol and line:
			Select Case .Editpoints_CodeLP
				' Same 1/2/3 coding as above, here for the edit-point symbol and line boxes.
				Case 1 : checkeditPoints_P.CheckState = System.Windows.Forms.CheckState.Checked : checkeditPoints_L.CheckState = System.Windows.Forms.CheckState.Unchecked
				Case 2 : checkeditPoints_P.CheckState = System.Windows.Forms.CheckState.Unchecked : checkeditPoints_L.CheckState = System.Windows.Forms.CheckState.Checked
				Case 3 : checkeditPoints_P.CheckState = System.Windows.Forms.CheckState.Checked : checkeditPoints_L.CheckState = System.Windows.Forms.CheckState.Checked
			End Select
			' Analytical mode: Symbol and line:
			Select Case .Analytical_CodeLP
				' Same 1/2/3 coding as above, here for the analytical-mode symbol and line boxes.
				Case 1 : checkAnalytical_P.CheckState = System.Windows.Forms.CheckState.Checked : checkAnalytical_L.CheckState = System.Windows.Forms.CheckState.Unchecked
				Case 2 : checkAnalytical_P.CheckState = System.Windows.Forms.CheckState.Unchecked : checkAnalytical_L.CheckState = System.Windows.Forms.CheckState.Checked
				Case 3 : checkAnalytical_P.CheckState = System.Windows.Forms.CheckState.Checked : checkAnalytical_L.CheckState = System.Windows.Forms.CheckState.Checked
			End Select
			' tableau / graph check box
			checkTable.CheckState = System.Math.Abs(CInt(.Table_Visible))
			' Analytical time bloc:
			
			txtNbPoints.Text = CStr(.Analytical_NbPoints)
		End With
		
	End Sub
End Class
