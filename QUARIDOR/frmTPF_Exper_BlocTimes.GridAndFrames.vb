' Keeps the block-times grid and its surrounding controls in step with the block-time settings
' held in TPF_flow. Actualise_Frames sizes the grid to the block count, fills unit boxes and
' durations from SI values, then calls Actualise_Placement_Control to stack the visible controls.
' Actualise_Format_Grid edits the number format of a selected column and redraws through
' Actualise_Frames. Option Compare Text makes the header matching in Select Case case-insensitive.
Option Compare Text
Imports System.Math
Partial Class frmTPF_Exper_BlocTimes
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

	''' <summary>
	''' Asks the user for a number format for the selected column and stores it in the TPF_flow
	''' property for that header kind. The pressure headers of both fluids share one format, as do
	''' the two rate headers and the three concentration headers. Only the first selected column
	''' whose header matches is used, because each matching case leaves the loop with Exit For.
	''' </summary>
	Public Sub Actualise_Format_Grid()
		On Error Resume Next
		' Set before the selection check, so the form counts as modified even when the user
		' cancels.
		Navigation.Modif = True
		Dim Format As String
		If flextable.SelectedColumns.Count = 0 Then
			MsgBox("Select entire column by clicking on header")
		Else
			With TPF_flow
				For Each cell As DataGridViewColumn In flextable.SelectedColumns
					Select Case cell.HeaderCell.Value
						Case RefFluid.Name + " pressure"
							Format = .BlocTime_ColP_F
							Exit For
						Case NonRefFluid.Name + " pressure"
							Format = .BlocTime_ColP_F
							Exit For
						Case NonRefFluid.Name + " rate"
							Format = .BlocTime_ColR_F
							Exit For
						Case RefFluid.Name + " rate"
							Format = .BlocTime_ColR_F
							Exit For
						Case "duration"
							Format = .BlocTime_ColT_F
							Exit For
						Case "rotation speed"
							Format = .BlocTime_ColS_F
							Exit For
						Case "bond number"
							Format = .BondNumber_F
							Exit For
						Case "capillary number"
							Format = .CapillaryNumber_F
							Exit For
						Case "inlet face Pc"
							Format = .CapillaryPressure_F
							Exit For
						Case "Rapoport number"
							Format = .RapoportNumber_F
							Exit For
						Case "IFT"
							Format = .BlocTime_ColIFT_F
							Exit For
						Case "viscosity"
							Format = .BlocTime_ColViscosity_F
							Exit For
						Case Is = "C alkali", "C surfactant", "C polymer"
							Format = .BlocTime_ColC_F
							Exit For
					End Select
				Next
				Dim InputTitle As String = "format for numbers?"
				Dim MsgFormat As String = " ex: 0.000 or 0.00E+00"
				' The current format of the matched column is offered as the default answer.
				Dim myNewFormat As String = InputBox(MsgFormat, InputTitle, Format)
				' InputBox returns an empty string on Cancel, so nothing is changed in that case.
				If myNewFormat = "" Then Exit Sub
				' Same header mapping as the loop above, now writing the new format back.
				For Each cell As DataGridViewColumn In flextable.SelectedColumns
					Select Case cell.HeaderCell.Value
						Case RefFluid.Name + " pressure"
							.BlocTime_ColP_F = myNewFormat
							Exit For
						Case NonRefFluid.Name + " pressure"
							.BlocTime_ColP_F = myNewFormat
							Exit For
						Case NonRefFluid.Name + " rate"
							.BlocTime_ColR_F = myNewFormat
							Exit For
						Case RefFluid.Name + " rate"
							.BlocTime_ColR_F = myNewFormat
							Exit For
						Case "duration"
							.BlocTime_ColT_F = myNewFormat
							Exit For
						Case "rotation speed"
							.BlocTime_ColS_F = myNewFormat
							Exit For
						Case "bond number"
							.BondNumber_F = myNewFormat
							Exit For
						Case "capillary number"
							.CapillaryNumber_F = myNewFormat
							Exit For
						Case "inlet face Pc"
							.CapillaryPressure_F = myNewFormat
							Exit For
						Case "Rapoport number"
							.RapoportNumber_F = myNewFormat
							Exit For
						Case "IFT"
							.BlocTime_ColIFT_F = myNewFormat
							Exit For
						Case "viscosity"
							.BlocTime_ColViscosity_F = myNewFormat
							Exit For
						Case Is = "C alkali", "C surfactant", "C polymer"
							.BlocTime_ColC_F = myNewFormat
							Exit For
					End Select
				Next
			End With
			' Redraws the grid so the new format is applied to the shown values.
			Actualise_Frames()
		End If
	End Sub

	''' <summary>
	''' Rebuilds the block-times view from TPF_flow: grid rows, unit boxes, fixed inputs and the
	''' duration column. Empty units are replaced by defaults and written back to TPF_flow.
	''' </summary>
	Public Sub Actualise_Frames()
		' Any error jumps to the license block below, which still resets Flag_ActualiseFrames.
		On Error GoTo no_tpf
		' Held True while controls are rewritten, and cleared at the end.
		Navigation.Flag_ActualiseFrames = True
		flextable.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		flextable.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
		flextable.SelectionMode = DataGridViewSelectionMode.CellSelect

		' The IFT/viscosity checkbox is enabled for the EOR subcategory or when Control_version is
		' 2016 or later.
		If GEN_Info.SousCategorie = "Two Phase Flow EOR" Then
			CheckIFT_Viscosity_col.Enabled = True
		Else
			If GEN_Info.Control_version >= 2016 Then
				CheckIFT_Viscosity_col.Enabled = True
			Else
				CheckIFT_Viscosity_col.Enabled = False
			End If
		End If

		With TPF_flow
			Dim i As Integer
			Dim j As Integer
			Dim dtot As Double
			' At least one block is always shown, so a count of 0 becomes 1.
			If .BlocTime_Nb = 0 Then .BlocTime_Nb = 1
			If flextable.DataSource Is Nothing Then
				flextable.RowCount = .BlocTime_Nb
			Else
				' With a bound DataTable, rows are added or removed in the table instead of
				' setting RowCount. For example, 5 rows and 3 blocks removes rows 4 and then 3,
				' from the end.
				Dim dt0 As DataTable = flextable.DataSource
				j = flextable.RowCount
				If j > .BlocTime_Nb Then
					For i = j - 1 To .BlocTime_Nb Step -1
						dt0.Rows.Remove(dt0.Rows(i))
					Next
				Else
					If j < .BlocTime_Nb Then
						For i = j To .BlocTime_Nb - 1
							dt0.Rows.Add(New Object() {Nothing})
						Next
					End If
				End If
			End If
			For i = 0 To .BlocTime_Nb - 1
				flextable.Rows(i).HeaderCell.Value = (i + 1).ToString
			Next
			' Grows Maximum to the count plus 10 before Value is assigned, because a NumericUpDown
			' rejects a Value above its Maximum.
			If txtNbBlockTimes.Maximum < .BlocTime_Nb Then txtNbBlockTimes.Maximum = .BlocTime_Nb + 10
			txtNbBlockTimes.Value = .BlocTime_Nb
			If .ExperimentType = "" Then
				MsgBox("error: you must define the type of experiment in window: experiment type", MsgBoxStyle.OkOnly)
			Else
				OptionTimeIncremental.Checked = .BlocTime_Incremental
				OptionTimeCumulative.Checked = (.BlocTime_Incremental = False)
				If .BlocTime_UnitTime = "" Then .BlocTime_UnitTime = "s"
				cboBlocTime_Time_Unit.Text = .BlocTime_UnitTime
				If .BlocTime_UnitPressure = "" Then .BlocTime_UnitPressure = "bar"
				cboBlocTime_Pressure_Unit.Text = .BlocTime_UnitPressure
				' The older "tour/min" label is turned into "rpm".
				If .BlocTime_UnitSpeed = "tour/min" Then .BlocTime_UnitSpeed = "rpm"
				If .BlocTime_UnitSpeed = "" Then .BlocTime_UnitSpeed = "rpm"
				cboBlocTime_Speed_Unit.Text = .BlocTime_UnitSpeed
				If .BlocTime_UnitRate = "" Then .BlocTime_UnitRate = "liter/hour"
				cboBlocTime_Rate_unit.Text = .BlocTime_UnitRate
				' With EOR enabled, the IFT/viscosity columns are forced off and the concentration
				' unit is set. Otherwise the IFT and viscosity units get their defaults.
				If .EOR_enabled = True Then
					.BlocTime_EOR_Show_Cols = False
					If .BlocTime_UnitC = "" Then .BlocTime_UnitC = "g/l"
					cboBlocTime_C_Unit.Text = .BlocTime_UnitC
				Else
					If .BlocTime_UnitIFT = "" Then .BlocTime_UnitIFT = "dyn/cm"
					cboBlocTime_IFT_Unit.Text = .BlocTime_UnitIFT
					If .BlocTime_UnitViscosity = "" Then .BlocTime_UnitViscosity = "cp"
					cboBlocTime_Viscosity_Unit.Text = .BlocTime_UnitViscosity
				End If
				lblC.Visible = .EOR_enabled
				cboBlocTime_C_Unit.Visible = .EOR_enabled
				CheckIFT_Viscosity_col.Visible = .EOR_enabled = False
				' Negating the Boolean turns True (-1) into 1, which is CheckState.Checked. The
				' value is read from TPF_Defaut.TPF_flow, not from the TPF_flow in the With block.
				CheckIFT_Viscosity_col.CheckState = -CDbl(TPF_Defaut.TPF_flow.BlocTime_EOR_Show_Cols)
				lblIFT.Visible = .BlocTime_EOR_Show_Cols
				cboBlocTime_IFT_Unit.Visible = .BlocTime_EOR_Show_Cols
				lblViscosity.Visible = .BlocTime_EOR_Show_Cols
				cboBlocTime_Viscosity_Unit.Visible = .BlocTime_EOR_Show_Cols

				If .IFT_U = "" Then .IFT_U = "dyn/cm"
				cboUnit_IFT.Text = .IFT_U
				' Values are stored in SI and divided by Factor_Unit for the chosen unit before
				' display. AccessibleDescription keeps the format string next to each text box.
				Value = .IFT_SI / Factor_Unit("IFT", .IFT_U)
				txtIFT.Text = Format(Value, .IFT_F)
				txtIFT.AccessibleDescription = .IFT_F
				If .Theta_U = "" Then .Theta_U = "degree"
				cboUnit_Theta.Text = .Theta_U
				Value = .Theta_SI / Factor_Unit("angle", .Theta_U)
				txtTheta.Text = Format(Value, .Theta_F)
				txtTheta.AccessibleDescription = .Theta_F
				If .CapillaryPressure_U = "" Then .CapillaryPressure_U = "bar"
				cboUnit_Pc.Text = .CapillaryPressure_U

				Value = .BlocTime_1_Offset_SI / Factor_Unit("time", .BlocTime_UnitTime)
				TextOffsetTime.Text = Format(Value, .BlocTime_1_Offset_F)
				TextOffsetTime.AccessibleDescription = .BlocTime_1_Offset_F

				' BlocTime_1_NoCor_SI is indexed from 1, while grid rows start at 0. In
				' incremental mode each row shows its own duration.
				If .BlocTime_Incremental Then
					For i = 1 To .BlocTime_Nb
						Value = .BlocTime_1_NoCor_SI(i) / Factor_Unit("time", .BlocTime_UnitTime)
						flextable.Item(0, i - 1).Value = Format(Value, .BlocTime_ColT_F)
					Next
				Else
					' In cumulative mode each row shows a running sum. If Factor_Unit gives 60 and
					' the SI durations are 60 and 120, the rows show 1 and 3.
					i = 1
					dtot = .BlocTime_1_NoCor_SI(i) / Factor_Unit("time", .BlocTime_UnitTime)
					flextable.Item(0, i - 1).Value = Format(dtot, .BlocTime_ColT_F)
					If .BlocTime_Nb > 1 Then
						For i = 2 To .BlocTime_Nb
							Value = .BlocTime_1_NoCor_SI(i) / Factor_Unit("time", .BlocTime_UnitTime)
							dtot += Value
							flextable.Item(0, i - 1).Value = Format(dtot, .BlocTime_ColT_F)
						Next
					End If
				End If
				Actualise_ExperimentType()
				' Placement runs after the visibility assignments above, since it reads Visible on
				' each label.
				Actualise_Placement_Control()
				flextable.TopLeftHeaderCell.Value = "\"
				flextable.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
				flextable.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
				' Columns must be non-sortable before ColumnHeaderSelect is set; the DataGridView
				' refuses that mode otherwise.
				For Each col As DataGridViewColumn In flextable.Columns
					col.SortMode = DataGridViewColumnSortMode.NotSortable
				Next
				flextable.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
			End If
		End With
no_tpf:
		' The free license unchecks and disables the optional number columns and the speed frames,
		' even after an error jump.
		If Company.LicenseType = "free" Then
			CheckCapillaryNumber.Checked = False
			CheckCapillaryNumber.Enabled = False
			CheckRapoportNumber.Checked = False
			CheckRapoportNumber.Enabled = False
			CheckPcInletFace.Checked = False
			CheckPcInletFace.Enabled = False
			CheckBondNumber.Checked = False
			CheckBondNumber.Enabled = False
			frmITWANumber.Enabled = False
			CheckIFT_Viscosity_col.Checked = False
			CheckIFT_Viscosity_col.Enabled = False
			FrameVitesseMontee.Enabled = False
			FrameCentriSpeedFromData.Enabled = False
		End If

		Navigation.Flag_ActualiseFrames = False
	End Sub

	''' <summary>
	''' Stacks the visible unit labels and combos 23 pixels apart, starting at the duration row.
	''' Hidden ones are skipped without leaving a gap, and iYpos_max follows the lowest bottom edge.
	''' For example, with LblDuration.Top = 10 and rate hidden, pressure lands at 33 and speed at
	''' 56.
	''' </summary>
	Private Sub Actualise_Placement_Control()
		Dim i As Integer
		Dim iYpos As Integer = LblDuration.Top
		Dim iYpos_unit As Integer = cboBlocTime_Time_Unit.Top
		Dim iYpos_max As Integer = cboBlocTime_Time_Unit.Top + cboBlocTime_Time_Unit.Height
		Dim iDY As Integer = 23
		If lblPressure.Visible Then
			lblPressure.Top = iYpos + iDY
			cboBlocTime_Pressure_Unit.Top = iYpos_unit + iDY
			iYpos = lblPressure.Top
			iYpos_unit = cboBlocTime_Pressure_Unit.Top
			iYpos_max = cboBlocTime_Pressure_Unit.Top + cboBlocTime_Pressure_Unit.Height
		End If
		If lblrate.Visible Then
			lblrate.Top = iYpos + iDY
			cboBlocTime_Rate_unit.Top = iYpos_unit + iDY
			iYpos = lblrate.Top
			iYpos_unit = cboBlocTime_Rate_unit.Top
			iYpos_max = cboBlocTime_Rate_unit.Top + cboBlocTime_Rate_unit.Height
		End If
		If lblSpeed.Visible Then
			lblSpeed.Top = iYpos + iDY
			cboBlocTime_Speed_Unit.Top = iYpos_unit + iDY
			iYpos = lblSpeed.Top
			iYpos_unit = cboBlocTime_Speed_Unit.Top
			iYpos_max = cboBlocTime_Speed_Unit.Top + cboBlocTime_Speed_Unit.Height
		End If
		If lblIFT.Visible Then
			lblIFT.Top = iYpos + iDY
			cboBlocTime_IFT_Unit.Top = iYpos_unit + iDY
			' The 6-pixel reduction makes the next visible row sit 17 pixels below the IFT row
			' instead of 23.
			iYpos = lblIFT.Top - 6
			iYpos_unit = cboBlocTime_IFT_Unit.Top
			iYpos_max = cboBlocTime_IFT_Unit.Top + cboBlocTime_IFT_Unit.Height
		End If
		If lblViscosity.Visible Then
			lblViscosity.Top = iYpos + iDY
			cboBlocTime_Viscosity_Unit.Top = iYpos_unit + iDY
			iYpos = lblViscosity.Top
			iYpos_unit = cboBlocTime_Viscosity_Unit.Top
			iYpos_max = cboBlocTime_Viscosity_Unit.Top + cboBlocTime_Viscosity_Unit.Height
		End If
		If lblC.Visible Then
			lblC.Left = LblDuration.Left
			cboBlocTime_C_Unit.Left = cboBlocTime_Time_Unit.Left
			lblC.Top = iYpos + iDY
			cboBlocTime_C_Unit.Top = iYpos_unit + iDY
			iYpos = lblC.Top
			iYpos_unit = cboBlocTime_C_Unit.Top
			iYpos_max = cboBlocTime_C_Unit.Top + cboBlocTime_C_Unit.Height
		End If
		' The two speed frames sit under the unit stack only when the speed row is shown.
		If lblSpeed.Visible Then
			FrameVitesseMontee.Top = iYpos_max + 6
			FrameVitesseMontee.Left = LblDuration.Left
			FrameCentriSpeedFromData.Top = FrameVitesseMontee.Top + FrameVitesseMontee.Height
			FrameCentriSpeedFromData.Left = FrameVitesseMontee.Left
			iYpos_max = FrameCentriSpeedFromData.Top + FrameCentriSpeedFromData.Height
		End If
		' A second column of controls starts under the block-count box with 6-pixel gaps.
		iYpos = txtNbBlockTimes.Top + txtNbBlockTimes.Height
		iDY = 6
		If CheckCapillaryNumber.Visible Then
			CheckCapillaryNumber.Top = txtNbBlockTimes.Top
			CheckCapillaryNumber.Left = txtNbBlockTimes.Left + txtNbBlockTimes.Width + iDY
		End If
		If CheckRapoportNumber.Visible Then
			CheckRapoportNumber.Top = CheckCapillaryNumber.Top
			CheckRapoportNumber.Left = CheckCapillaryNumber.Left
		End If
		If CheckPcInletFace.Visible Then
			CheckPcInletFace.Top = iYpos + iDY
			CheckPcInletFace.Left = lblNbBLockTimes.Left
			cboUnit_Pc.Top = CheckPcInletFace.Top
			cboUnit_Pc.Left = CheckPcInletFace.Left + CheckPcInletFace.Width + iDY
			iYpos = CheckPcInletFace.Top + CheckPcInletFace.Height
		End If
		If CheckBondNumber.Visible Then
			CheckBondNumber.Top = iYpos + iDY
			CheckBondNumber.Left = lblNbBLockTimes.Left
			iYpos = CheckBondNumber.Top + CheckBondNumber.Height
		End If
		' Checking the IFT/viscosity column forces the dimensionless-number frame visible before
		' it is placed.
		If CheckIFT_Viscosity_col.Checked Then frmITWANumber.Visible = True
		If frmITWANumber.Visible Then
			frmITWANumber.Top = iYpos + iDY
			frmITWANumber.Left = lblNbBLockTimes.Left
			iYpos = frmITWANumber.Top + frmITWANumber.Height
		End If
		cmdValidate.Left = lblNbBLockTimes.Left
		cmdValidate.Top = iYpos + 2 * iDY
		iYpos = cmdValidate.Top + cmdValidate.Height
		With CheckIFT_Viscosity_col
			.Top = cmdValidate.Top
			.Left = cmdValidate.Left + cmdValidate.Width + iDY
		End With
		' The time options and grid start below whichever column of controls reaches lower.
		If iYpos > iYpos_max Then iYpos_max = iYpos
		OptionTimeCumulative.Top = iYpos_max + 6
		OptionTimeIncremental.Top = OptionTimeCumulative.Top
		flextable.Top = OptionTimeCumulative.Top + OptionTimeCumulative.Height + iDY
		' The grid fills the remaining client area with an 8-pixel margin on each side. This
		' happens only when the client area is wider than 193 and taller than 233.
		If Me.ClientRectangle.Width - 160 > 33 And Me.ClientRectangle.Height - 200 > 33 Then
			flextable.SetBounds(8, flextable.Top, Me.ClientRectangle.Width - 16, Me.ClientRectangle.Height - flextable.Top - 6)
		End If
	End Sub

	''' <summary>
	''' Gives every column a width of 93, then narrows the first (duration) column to 67 and sets
	''' row headers to 38.
	''' </summary>
	Private Sub Largeur_Tableau()
		With flextable
			Dim l As Integer
			For l = 1 To .Columns.Count
				.Columns(l - 1).Width = 93
			Next
			.RowHeadersWidth = 38
			.Columns(0).Width = 67
			.Width = 0
			flextable.Columns(0).HeaderCell.Value = "Duration"
		End With
	End Sub
	''' <summary>
	''' Validates the form, then runs TPF_Moteur with Modif_bloctimes raised only for the duration
	''' of that call.
	''' </summary>
	Public Sub TPF_bloctimes_Calculate()
		Navigation.Feuille_Focus = FORM_TPF_Exper_BlocTimes	' sheet focusing
		Validate_Renamed()
		Navigation.Modif_bloctimes = True
		TPF_Moteur()
		Navigation.Modif_bloctimes = False
	End Sub
End Class
