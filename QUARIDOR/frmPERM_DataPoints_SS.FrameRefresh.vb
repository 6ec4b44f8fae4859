' Loads the permeability test settings into this form's controls and rebuilds the data-point grid
' from them. Actualise_Frames reads each quantity's unit, measured and constant switches, constant
' and offset values from Permeability. It converts those values from SI for display and decides
' which optional grid columns are active. It then counts those columns, resizes the grid or its
' bound DataTable, labels the columns in a fixed order, and fills each point's values using that
' same order. Navigation.Flag_ActualiseFrames is raised for the whole refresh. Option Compare Text
' makes every string comparison here case-insensitive, so "Gas" matches "gas".
Option Compare Text

Partial Friend Class frmPERM_DataPoints_SS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every stored number is in SI and is divided by Factor_Unit for its chosen unit before
    ''' display; temperatures also subtract Shift_Unit. The *_Col flags set in the first half decide
    ''' the grid layout in the second half, so the two halves must list quantities in the same
    ''' order.
    ''' </summary>
    Public Sub Actualise_Frames()
        ' The flag is set before any work and cleared at L0. On Error GoTo L0 sends any runtime
        ' error to that same label, so the flag and the wait cursor are reset whether the refresh
        ' finishes or fails part way.
        Navigation.Flag_ActualiseFrames = True
        'Affiche les frames:
        On Error GoTo L0
        '-------------
        Me.Cursor = Cursors.WaitCursor


        ' Qmax in SI, taken either from the default computed elsewhere or from the stored user
        ' value, then shown in whichever flow unit is active.
        Dim var_Qmax_SI As Double

        ' Reused for two jobs: the grid's current row count while rows are resized, then the
        ' running column index while headers and cells are written.
        Dim var_flexnewCol As Integer

        ' Starts as the number of active optional columns; four fixed columns are added to it
        ' later (+5, then -1 wherever it is used).
        Dim var_TotColNb As Integer
        ' Reused first as the current column count, then as the number of data points.
        Dim var_Ndata As Integer

        ' Set only when the grid is bound to a DataTable; an unbound grid is resized through its
        ' own ColumnCount and RowCount instead.
        Dim var_FlexData As DataTable

        Dim var_Val As Double

        Dim i As Integer

        '*****************
        'Mise en place des combos boxes
        '*****************
        With Permeability

            ' The unit list is rebuilt before the stored unit is applied, so the stored text can
            ' match an entry; an empty unit is replaced by bar and written back to Permeability.
            GEN_Combo_Unit(cboUnit_Pin, "pressure")
            If .Data_Pin_U = "" Then .Data_Pin_U = "bar"
            cboUnit_Pin.Text = .Data_Pin_U

            ' In VB a True Boolean converts to -1, so -CInt gives 1 (CheckState.Checked) for True
            ' and 0 (Unchecked) for False.
            checkPin_measured.CheckState = -CInt(.Data_Pin_Measured)
            checkPin_Constant.CheckState = -CInt(.Data_Pin_Constant)

            Dim var_SI As Double
            var_SI = .Data_Pin_Constant_SI

            ' Converts SI to the display unit by division; for example, if the factor for the
            ' chosen unit were 100000, an SI value of 250000 would display as 2.5.
            var_Val = var_SI / Factor_Unit("pressure", .Data_Pin_U)

            ' Values at or above 1.0E+90 are treated as having no value and leave the box blank
            ' rather than printing a huge number.
            If var_Val < 1.0E+90 Then
                txtPin_Constant.Text = Format(var_Val, .Data_Pin_F)
            Else
                txtPin_Constant.Text = ""
            End If

            ' The display format string is kept on the box in its AccessibleDescription, so the
            ' format travels with the control.
            txtPin_Constant.AccessibleDescription = .Data_Pin_F

            ' Three cases decide the P_in column: not measured gives no column and greys both the
            ' check and the box; measured and not constant gives a grid column and greys the box;
            ' measured and constant gives no column and enables the box for the fixed value.
            If Not .Data_Pin_Measured Then
                'grisé!
                checkPin_Constant.Enabled = False
                txtPin_Constant.Enabled = False
                .Data_Pin_Col = False
            Else
                checkPin_Constant.Enabled = True
                If Not .Data_Pin_Constant Then
                    .Data_Pin_Col = True
                    txtPin_Constant.Enabled = False
                Else
                    .Data_Pin_Col = False
                    txtPin_Constant.Enabled = True
                End If
            End If

            '------
            'Offsets:
            '------
            var_SI = .Data_Pin_Offset_SI
            ' The offset is shown in the same unit as the inlet pressure but with its own format
            ' string.
            var_Val = var_SI / Factor_Unit("pressure", .Data_Pin_U)

            If var_Val < 1.0E+90 Then
                txtPin_Offset.Text = Format(var_Val, .Data_Pin_Offset_F)
            Else
                txtPin_Offset.Text = ""
            End If

            txtPin_Offset.AccessibleDescription = .Data_Pin_Offset_F


            ' -----------
            'Data_Pout :
            '------------

            GEN_Combo_Unit(cboUnit_Pout, "pressure")
            ' Outlet pressure follows the same pattern as inlet pressure: default unit bar, blank
            ' for the no-value marker, and the same three-case column rule.
            If .Data_Pout_U = "" Then .Data_Pout_U = "bar"
            cboUnit_Pout.Text = .Data_Pout_U

            checkPout_measured.CheckState = -CInt(.Data_Pout_Measured)
            checkPout_Constant.CheckState = -CInt(.Data_Pout_Constant)

            ' Constant outlet pressure is converted with the outlet unit, which may differ from
            ' the inlet unit.
            var_SI = .Data_Pout_Constant_SI
            var_Val = var_SI / Factor_Unit("pressure", .Data_Pout_U)

            If var_Val < 1.0E+90 Then
                txtPout_Constant.Text = Format(var_Val, .Data_Pout_F)
            Else
                txtPout_Constant.Text = ""
            End If

            txtPout_Constant.AccessibleDescription = .Data_Pout_F

            ' Same three cases as P_in: only measured and not constant adds a P_out column.
            If Not .Data_Pout_Measured Then
                'grisé!
                checkPout_Constant.Enabled = False
                txtPout_Constant.Enabled = False
                .Data_Pout_Col = False
            Else
                checkPout_Constant.Enabled = True
                If Not .Data_Pout_Constant Then
                    .Data_Pout_Col = True
                    txtPout_Constant.Enabled = False
                Else
                    .Data_Pout_Col = False
                    txtPout_Constant.Enabled = True
                End If
            End If

            '------
            'Offsets:
            '------
            var_SI = .Data_Pout_Offset_SI
            ' Outlet offset is converted with the outlet unit and formatted with its own offset
            ' format.
            var_Val = var_SI / Factor_Unit("pressure", .Data_Pout_U)

            If var_Val < 1.0E+90 Then
                txtPout_Offset.Text = Format(var_Val, .Data_Pout_Offset_F)
            Else
                txtPout_Offset.Text = ""
            End If

            txtPout_Offset.AccessibleDescription = .Data_Pout_Offset_F


            '-----------------
            'DATA_DP:
            '----------------

            GEN_Combo_Unit(cboUnit_DP, "pressure")
            ' Pressure difference has no constant option, so only the measured switch matters
            ' here.
            If .Data_DP_U = "" Then .Data_DP_U = "bar"
            cboUnit_DP.Text = .Data_DP_U

            checkDP_measured.CheckState = -CInt(.Data_DP_Measured)

            ' The DP column exists exactly when DP is measured.
            If .Data_DP_Measured Then
                .Data_DP_Col = True
            Else
                .Data_DP_Col = False
            End If

            var_SI = .Data_DP_Offset_SI
            ' The DP offset uses the DP unit; values at or above 1.0E+90 leave the box blank.
            var_Val = var_SI / Factor_Unit("pressure", .Data_DP_U)

            If var_Val < 1.0E+90 Then
                txtDP_Offset.Text = Format(var_Val, .Data_DP_Offset_F)
            Else
                txtDP_Offset.Text = ""
            End If

            txtDP_Offset.AccessibleDescription = .Data_DP_Offset_F


            ' -------------
            ' Qmax :
            ' -------------
            If .Calcul_Qmax_Default Then
                ' With the default option the value comes from
                ' VAR_InfoProperties(1).LargerX_Values_SI and the box is greyed; otherwise the
                ' stored Calcul_Qmax_SI is shown and editable.
                OptionQmax_default.Checked = True
                OptionQmax_Value.Checked = False
                txtQmax.Enabled = False
                var_Qmax_SI = VAR_InfoProperties(1).LargerX_Values_SI
            Else
                OptionQmax_default.Checked = False
                OptionQmax_Value.Checked = True
                txtQmax.Enabled = True
                var_Qmax_SI = .Calcul_Qmax_SI
            End If

            ' The flow type picks mass or volume: only the matching unit combo is visible and only
            ' one of the two Q columns is switched on.
            Select Case .Data_FlowRate_Type
                Case "mass"
                    GEN_Combo_Unit(cboUnit_Qmass, "flowrate_m")
                    If .Data_Qmass_U = "" Then .Data_Qmass_U = "Kg/s"
                    cboUnit_Qmass.Text = .Data_Qmass_U

                    optionQVol.Checked = False
                    optionQmass.Checked = True

                    cboUnit_Qmass.Visible = True
                    cboUnit_Qvol.Visible = False
                    .Data_Qmass_Col = True
                    .Data_Qvol_Col = False

                    ' Qmax is stored in SI and divided by the mass-flow unit factor, like the
                    ' pressures.
                    var_Val = var_Qmax_SI / Factor_Unit("flowrate_m", .Data_Qmass_U)

                Case "volume"
                    GEN_Combo_Unit(cboUnit_Qvol, "flowrate")
                    ' An empty volume unit becomes cm3/s and is written back before the combo is
                    ' set.
                    If .Data_Qvol_U = "" Then .Data_Qvol_U = "cm3/s"
                    cboUnit_Qvol.Text = .Data_Qvol_U

                    optionQVol.Checked = True
                    optionQmass.Checked = False

                    cboUnit_Qmass.Visible = False
                    cboUnit_Qvol.Visible = True
                    .Data_Qmass_Col = False
                    .Data_Qvol_Col = True

                    var_Val = var_Qmax_SI / Factor_Unit("flowrate", .Data_Qvol_U)
            End Select

            ' Unlike the other boxes, Qmax is formatted without the 1.0E+90 check.
            txtQmax.Text = Format(var_Val, .Calcul_Qmax_F)
            txtQmax.AccessibleDescription = .Calcul_Qmax_F

            '****************
            'Data_Q offset:
            '*****************
            .Data_PQ_Col = False
            ' Both columns start off here; PQ can be switched back on only in the gas block below,
            ' and Patm only in the Patm block.
            .Data_Patm_Col = False

            ' The flow offset uses the unit and format of whichever flow type is active, so one
            ' text box serves both types.
            Select Case .Data_FlowRate_Type
                Case "mass"
                    var_SI = .Data_Qmass_Offset_SI
                    var_Val = var_SI / Factor_Unit("flowrate_m", .Data_Qmass_U)
                    If var_Val < 1.0E+90 Then
                        txtQ_offset.Text = Format(var_Val, .Data_Qmass_Offset_F)
                    Else
                        txtQ_offset.Text = ""
                    End If

                    txtQ_offset.AccessibleDescription = .Data_Qmass_Offset_F

                Case "volume"
                    var_SI = .Data_Qvol_Offset_SI
                    var_Val = var_SI / Factor_Unit("flowrate", .Data_Qvol_U)
                    If var_Val < 1.0E+90 Then
                        txtQ_offset.Text = Format(var_Val, .Data_Qvol_Offset_F)
                    Else
                        txtQ_offset.Text = ""
                    End If

                    txtQ_offset.AccessibleDescription = .Data_Qvol_Offset_F
            End Select

            '*************
            'Data_PQ - Data_Patm:
            'uniquement si gas
            '*************

            If PermFluid.Type_Fluid = "gas" Then


                '**************
                'Data_PQ
                'Data_PQ Type=mesured then Data_PQ_constant v/f
                '**************
                cboPQ.Text = .Data_PQ_Type

                ' Everything in this block runs only for a gas; for other fluids the PQ controls
                ' keep whatever they already held.
                GEN_Combo_Unit(cboUnit_PQ, "pressure")
                If .Data_PQ_U = "" Then .Data_PQ_U = "bar"
                cboUnit_PQ.Text = .Data_PQ_U

                checkPQ_Constant.CheckState = -CInt(.Data_PQ_Constant)

                var_SI = .Data_PQ_Constant_SI
                ' Constant PQ is converted from SI with the PQ unit and blanked for the no-value
                ' marker.
                var_Val = var_SI / Factor_Unit("pressure", .Data_PQ_U)


                If var_Val < 1.0E+90 Then
                    txtPQ_Constant.Text = Format(var_Val, .Data_PQ_F)
                Else
                    txtPQ_Constant.Text = ""
                End If

                txtPQ_Constant.AccessibleDescription = .Data_PQ_F

                ' PQ's measured state comes from the Data_PQ_Type text rather than a Boolean, but
                ' the three cases match P_in: only "measured" and not constant gives a column.
                If .Data_PQ_Type <> "measured" Then
                    'grisé!
                    checkPQ_Constant.Enabled = False
                    txtPQ_Constant.Enabled = False
                    .Data_PQ_Col = False
                Else
                    checkPQ_Constant.Enabled = True
                    If Not .Data_PQ_Constant Then
                        .Data_PQ_Col = True
                        txtPQ_Constant.Enabled = False
                    Else
                        .Data_PQ_Col = False
                        txtPQ_Constant.Enabled = True
                    End If
                End If

            End If

            '---- les offset
            var_SI = .Data_PQ_Offset_SI
            ' This offset block sits outside the gas test, so the PQ offset box is filled for
            ' every fluid type, using whatever PQ unit is stored.
            var_Val = var_SI / Factor_Unit("pressure", .Data_PQ_U)
            If var_Val < 1.0E+90 Then
                txtPq_Offset.Text = Format(var_Val, .Data_PQ_Offset_F)
            Else
                txtPq_Offset.Text = ""
            End If
            txtPq_Offset.AccessibleDescription = .Data_PQ_Offset_F

            '**************
            'Patm:
            'Fixe si liquide
            'Donnee si gaz
            '***************

            GEN_Combo_Unit(cboUnit_Patm, "pressure")
            If .Data_Patm_U = "" Then .Data_Patm_U = "bar"
            ' An empty Patm unit becomes bar before the combo text is set.
            cboUnit_Patm.Text = .Data_Patm_U

            ' A liquid always shows Patm as constant; a gas shows the stored switch. Any other
            ' fluid type leaves the check box unchanged.
            Select Case PermFluid.Type_Fluid
                Case "liquid"
                    checkPatm_Constant.CheckState = CheckState.Checked
                Case "gas"
                    checkPatm_Constant.CheckState = -CInt(.Data_Patm_Constant)
            End Select

            var_SI = .Data_Patm_Constant_SI
            ' The Patm constant is shown whatever the fluid type, converted with the Patm unit.
            var_Val = var_SI / Factor_Unit("pressure", .Data_Patm_U)

            If var_Val < 1.0E+90 Then
                txtPatm_Constant.Text = Format(var_Val, .Data_Patm_F)
            Else
                txtPatm_Constant.Text = ""
            End If

            txtPatm_Constant.AccessibleDescription = .Data_Patm_F

            ' Unlike the pressures, Patm has no measured switch. Its column appears whenever it is
            ' not constant, and a liquid always counts as constant.
            If Not .Data_Patm_Constant And PermFluid.Type_Fluid <> "liquid" Then
                .Data_Patm_Col = True
                txtPatm_Constant.Enabled = False
            Else
                .Data_Patm_Col = False
                txtPatm_Constant.Enabled = True
            End If

            var_SI = .Data_Patm_Offset_SI
            ' The Patm offset is converted and blanked the same way as the other offsets.
            var_Val = var_SI / Factor_Unit("pressure", .Data_Patm_U)

            If var_Val < 1.0E+90 Then
                txtPatm_Offset.Text = Format(var_Val, .Data_Patm_Offset_F)
            Else
                txtPatm_Offset.Text = ""
            End If

            txtPatm_Offset.AccessibleDescription = .Data_Patm_Offset_F

            '***********
            'Data_Tin / Data_Tout:
            '***********
            GEN_Combo_Unit(cboUnit_Tin, "temperature")
            ' Temperature units default to Celsius instead of bar.
            If .Data_Tin_U = "" Then .Data_Tin_U = "Celsius"
            cboUnit_Tin.Text = .Data_Tin_U

            checkTin_Constant.CheckState = -CInt(.Data_Tin_Constant)

            var_SI = .Data_Tin_Constant_SI
            ' Temperatures need a shift as well as a factor: with a factor of 1 and a shift of
            ' 273.15, an SI value of 293.15 would display as 20.
            var_Val = var_SI / Factor_Unit("temperature", .Data_Tin_U) - Shift_Unit("temperature", .Data_Tin_U, 0)

            If var_Val < 1.0E+90 Then
                txtTin_Constant.Text = Format(var_Val, .Data_Tin_F)
            Else
                txtTin_Constant.Text = ""
            End If

            txtTin_Constant.AccessibleDescription = .Data_Tin_F
            ' Temperatures have no measured switch: a T inlet column is added exactly when the
            ' temperature is not constant.
            If Not .Data_Tin_Constant Then
                .Data_Tin_Col = True
                txtTin_Constant.Enabled = False
            Else
                .Data_Tin_Col = False
                txtTin_Constant.Enabled = True
            End If


            ' Outlet temperature repeats the inlet temperature logic with its own unit, format and
            ' flags.
            GEN_Combo_Unit(cboUnit_Tout, "temperature")
            If .Data_Tout_U = "" Then .Data_Tout_U = "Celsius"
            cboUnit_Tout.Text = .Data_Tout_U

            checkTout_Constant.CheckState = -CInt(.Data_Tout_Constant)

            var_SI = .Data_Tout_Constant_SI
            ' Same factor-then-shift conversion as Tin, using the Tout unit.
            var_Val = var_SI / Factor_Unit("temperature", .Data_Tout_U) - Shift_Unit("temperature", .Data_Tout_U, 0)

            If var_Val < 1.0E+90 Then
                txtTout_Constant.Text = Format(var_Val, .Data_Tout_F)
            Else
                txtTout_Constant.Text = ""
            End If

            txtTout_Constant.AccessibleDescription = .Data_Tout_F
            ' The T outlet column exists exactly when the outlet temperature is not constant.
            If Not .Data_Tout_Constant Then
                .Data_Tout_Col = True
                txtTout_Constant.Enabled = False
            Else
                .Data_Tout_Col = False
                txtTout_Constant.Enabled = True
            End If

            '***************
            'choix de la photo montrant les manipulations:
            '***************
            Select Case PermFluid.Type_Fluid
                ' The gas frame and picture appear only for a gas; a liquid shows its own picture
                ' and label. Any other type changes neither.
                Case "liquid"
                    frameGas.Visible = False
                    pictManip_Liquid.Visible = True
                    pictManip_Gas.Visible = False
                    lblLiquid_Klinkenberg.Visible = True

                Case "gas"
                    frameGas.Visible = True
                    pictManip_Liquid.Visible = False
                    pictManip_Gas.Visible = True
                    lblLiquid_Klinkenberg.Visible = False
            End Select

        End With

        '***********
        ' TABLEAU:
        '***********


        '**********
        'les parametres de la page frmPermData
        'au premier frame:
        '********
        'Donnees standard:

        ' pas de dates ou d'heures, ni de symboles

        'enfin faut garder une colonne, pour la lisibilite :(
        'les commentaires, ou autres...


        '********
        'Prep du grid:
        ' which columns are filled??
        '*******
        '14/03/2008
        var_TotColNb = 0
        ' Counts the optional columns switched on above; mass and volume flow exclude each other,
        ' so at most eight of these nine are counted.
        With Permeability
            If .Data_Pin_Col Then var_TotColNb = var_TotColNb + 1
            If .Data_Pout_Col Then var_TotColNb = var_TotColNb + 1
            If .Data_DP_Col Then var_TotColNb = var_TotColNb + 1
            If .Data_Qmass_Col Then var_TotColNb = var_TotColNb + 1
            If .Data_Qvol_Col Then var_TotColNb = var_TotColNb + 1
            If .Data_PQ_Col Then var_TotColNb = var_TotColNb + 1
            If .Data_Patm_Col Then var_TotColNb = var_TotColNb + 1
            If .Data_Tin_Col Then var_TotColNb = var_TotColNb + 1
            If .Data_Tout_Col Then var_TotColNb = var_TotColNb + 1
        End With

        With flextable
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
            .SelectionMode = DataGridViewSelectionMode.CellSelect

            ' Adds the four fixed columns (date, hour, symbol, comments) plus one that the later
            ' "- 1" takes back. For example, with P_in, P_out and Q (volume) active, 3 becomes 8,
            ' giving 7 grid columns.
            var_TotColNb = var_TotColNb + 5
            ' An unbound grid is resized directly; a bound grid must be resized through its
            ' DataTable.
            If .DataSource Is Nothing Then
                'change le nombre de col:
                .ColumnCount = var_TotColNb - 1

                'est-ce qu'on a une permeability??
                If Permeability.Number_Of_Points < 1 Then
                    'au moins 1 ligne, qu'on grise...
                    'ou des null, certes je sais, je sais, bcp de trucs inutiles.
                    .RowCount = 1
                Else
                    ' Five spare rows follow the data, and the grid never has fewer than 20 rows.
                    .RowCount = Permeability.Number_Of_Points + 5
                End If
                If .RowCount < 20 Then
                    .RowCount = 20
                End If
            Else
                ' Clearing empties the table's rows before its columns and rows are set to the new
                ' counts.
                var_FlexData = flextable.DataSource
                var_FlexData.Clear()

                'met un nouveau nbre de col:
                var_Ndata = .ColumnCount
                ' Adds one column for each one missing; going from 5 to 7 columns adds 2.
                If var_Ndata < var_TotColNb - 1 Then
                    For i = var_Ndata + 1 To var_TotColNb - 1
                        var_FlexData.Columns.Add()

                    Next i
                ElseIf var_Ndata > var_TotColNb - 1 Then
                    ' Removes from the right end: going from 8 to 6 columns, i = 7 removes index 6
                    ' and i = 6 removes index 5.
                    For i = var_Ndata - 1 To var_TotColNb - 1 Step -1
                        var_FlexData.Columns.Remove(var_FlexData.Columns(i - 1))
                    Next i
                End If

                'met un nouveau nbre de lignes:

                var_Ndata = Permeability.Number_Of_Points
                ' With no points the bound table is sized for 20 rows, the same minimum the
                ' unbound branch uses.
                If var_Ndata < 1 Then
                    var_Ndata = 20
                End If
                var_flexnewCol = .RowCount
                ' Adds empty rows until the count reaches the target; otherwise rows are removed
                ' from the bottom, one per step of the downward loop.
                If var_flexnewCol < var_Ndata Then
                    For i = var_flexnewCol + 1 To var_Ndata
                        var_FlexData.Rows.Add(New Object() {Nothing})
                    Next i
                Else
                    For i = var_flexnewCol - 1 To var_Ndata Step -1
                        var_FlexData.Rows.Remove(var_FlexData.Rows(i - 1))
                    Next i
                End If
            End If

            '22/06/2013: ajout position dans grid, to avoid clumsias causing an error when mised-up columns:
            'finally adding + on closing the form:
            For i = 1 To var_TotColNb - 1
                ' Each column is named after its 1-based position, whatever quantity it holds.
                .Columns(i - 1).Name = i.ToString()
            Next i

            'pour comparaison ultérieure:
            'faut réatribuer les headers
            For i = 1 To .RowCount
                ' Row headers show 1-based row numbers, so row header i matches data point i.
                .Rows(i - 1).HeaderCell.Value = i.ToString
            Next i



            'Headers
            var_flexnewCol = -1

            ' The row header column is never narrower than 50 pixels.
            If Permeability.FirstCol_ColWidth > 50 Then
                .RowHeadersWidth = Permeability.FirstCol_ColWidth
            Else
                .RowHeadersWidth = 50
            End If

            ' Column 0 is always the date and column 1 the hour; both are hidden, but they still
            ' take the first two indices.
            var_flexnewCol = var_flexnewCol + 1
            .Columns(0).Visible = False
            .Columns(var_flexnewCol).Width = Permeability.Data_Day_ColWidth
            .Columns(var_flexnewCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(var_flexnewCol).HeaderCell.Value = "date"

            var_flexnewCol = var_flexnewCol + 1
            .Columns(var_flexnewCol).Visible = False
            .Columns(var_flexnewCol).Width = Permeability.Data_Hour_ColWidth
            .Columns(var_flexnewCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(var_flexnewCol).HeaderCell.Value = "hour"

            ' Optional columns take the next index in the fixed order P_in, P_out, DP, Q (mass), Q
            ' (volume), Pq, Patm, T inlet, T outlet. The cell fill below walks the same order, so
            ' changing one list without the other would put values under the wrong headers.
            If Permeability.Data_Pin_Col Then
                var_flexnewCol = var_flexnewCol + 1
                .Columns(var_flexnewCol).Width = Permeability.Data_Pin_ColWidth
                .Columns(var_flexnewCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(var_flexnewCol).HeaderCell.Value = "P_in"
            End If

            If Permeability.Data_Pout_Col Then
                var_flexnewCol = var_flexnewCol + 1
                .Columns(var_flexnewCol).Width = Permeability.Data_Pout_ColWidth
                .Columns(var_flexnewCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(var_flexnewCol).HeaderCell.Value = "P_out"
            End If

            If Permeability.Data_DP_Col Then
                var_flexnewCol = var_flexnewCol + 1
                .Columns(var_flexnewCol).Width = Permeability.Data_DP_ColWidth
                .Columns(var_flexnewCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(var_flexnewCol).HeaderCell.Value = "DP"
            End If

            If Permeability.Data_Qmass_Col Then
                var_flexnewCol = var_flexnewCol + 1
                .Columns(var_flexnewCol).Width = Permeability.Data_Qmass_ColWidth
                .Columns(var_flexnewCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(var_flexnewCol).HeaderCell.Value = "Q (mass)"
            End If

            If Permeability.Data_Qvol_Col Then
                var_flexnewCol = var_flexnewCol + 1
                .Columns(var_flexnewCol).Width = Permeability.Data_Qvol_ColWidth
                .Columns(var_flexnewCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(var_flexnewCol).HeaderCell.Value = "Q (volume)"
            End If

            If Permeability.Data_PQ_Col Then
                var_flexnewCol = var_flexnewCol + 1
                .Columns(var_flexnewCol).Width = Permeability.Data_PQ_ColWidth
                .Columns(var_flexnewCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(var_flexnewCol).HeaderCell.Value = "Pq"
            End If

            If Permeability.Data_Patm_Col Then
                var_flexnewCol = var_flexnewCol + 1
                .Columns(var_flexnewCol).Width = Permeability.Data_Patm_ColWidth
                .Columns(var_flexnewCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(var_flexnewCol).HeaderCell.Value = "Patm"
            End If

            If Permeability.Data_Tin_Col Then
                var_flexnewCol = var_flexnewCol + 1
                .Columns(var_flexnewCol).Width = Permeability.Data_Tin_ColWidth
                .Columns(var_flexnewCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(var_flexnewCol).HeaderCell.Value = "T inlet"
            End If

            If Permeability.Data_Tout_Col Then
                var_flexnewCol = var_flexnewCol + 1
                .Columns(var_flexnewCol).Width = Permeability.Data_Tout_ColWidth
                .Columns(var_flexnewCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(var_flexnewCol).HeaderCell.Value = "T outlet"
            End If

            ' Symbol and comments are always the last two columns, right after the last active
            ' optional column.
            var_flexnewCol = var_flexnewCol + 1
            .Columns(var_flexnewCol).Width = Permeability.Data_Symbols_ColWidth
            .Columns(var_flexnewCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(var_flexnewCol).HeaderCell.Value = "symbol 0-1"

            var_flexnewCol = var_flexnewCol + 1
            .Columns(var_flexnewCol).Width = Permeability.Data_Comments_ColWidth
            .Columns(var_flexnewCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(var_flexnewCol).HeaderCell.Value = "comments"

            Dim var_Col As DataGridViewColumn
            ' Sorting is turned off on every column, so grid row i-1 always holds point i as the
            ' fill below expects.
            For Each var_Col In .Columns
                var_Col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next


        End With

        '************
        'Contenu du tableau:
        '**********
        With Permeability

            var_Ndata = .Number_Of_Points
            ' With no points the rows are left as sized above and no values are written.
            If var_Ndata = 0 Then
                'pas de data points!
                'ben on ne met rien quoi, ou par defaut?
            Else

                '14/03/2008:
                ' redimensionnement des variables dans le tableau:
                '** 11/06/2013: +1 pour le 0:
                ReDim Preserve .Data_Day(var_Ndata)
                ' The point arrays are read from index 1 to Number_Of_Points, so each is resized
                ' to that upper bound; Preserve keeps the existing values and any new slots start
                ' empty or zero.
                ReDim Preserve .Data_Hour(var_Ndata)
                ReDim Preserve .Data_Pin_SI(var_Ndata)
                ReDim Preserve .Data_Pout_SI(var_Ndata)
                ReDim Preserve .Data_DP_SI(var_Ndata)
                ReDim Preserve .Data_Qmass_SI(var_Ndata)
                ReDim Preserve .Data_Qvol_SI(var_Ndata)
                ReDim Preserve .Data_PQ_SI(var_Ndata)
                ReDim Preserve .Data_Patm_SI(var_Ndata)
                ReDim Preserve .Data_Tin_SI(var_Ndata)
                ReDim Preserve .Data_Tout_SI(var_Ndata)
                ReDim Preserve .Data_Symbols(var_Ndata)
                ReDim Preserve .Data_Comments(var_Ndata)

                For i = 1 To var_Ndata
                    ' Date and hour go into the hidden columns 0 and 1 for rows 0 to var_Ndata -
                    ' 1.
                    flextable.Item(0, i - 1).Value = .Data_Day(i)
                    flextable.Item(1, i - 1).Value = .Data_Hour(i)
                Next i

                For i = 1 To var_Ndata

                    ' Starting at 1 puts the first active optional column at index 2, right after
                    ' the hidden date and hour, matching the header layout.
                    var_flexnewCol = 1

                    If Permeability.Data_Pin_Col Then
                        var_flexnewCol = var_flexnewCol + 1
                        ' A stored value at or above 1.0E+90 leaves the cell empty (Nothing)
                        ' instead of showing a number.
                        If .Data_Pin_SI(i) < 1.0E+90 Then
                            var_Val = .Data_Pin_SI(i) / Factor_Unit("pressure", .Data_Pin_U)
                            flextable.Item(var_flexnewCol, i - 1).Value = Format(var_Val, .Data_Pin_F)
                        Else
                            flextable.Item(var_flexnewCol, i - 1).Value = Nothing
                        End If
                    End If

                    If Permeability.Data_Pout_Col Then
                        var_flexnewCol = var_flexnewCol + 1
                        If .Data_Pout_SI(i) < 1.0E+90 Then
                            var_Val = .Data_Pout_SI(i) / Factor_Unit("pressure", .Data_Pout_U)
                            ' Every cell is formatted with the quantity's own display format, so
                            ' all rows of a column show the same precision.
                            flextable.Item(var_flexnewCol, i - 1).Value = Format(var_Val, .Data_Pout_F)
                        Else
                            flextable.Item(var_flexnewCol, i - 1).Value = Nothing
                        End If
                    End If

                    If Permeability.Data_DP_Col Then
                        var_flexnewCol = var_flexnewCol + 1
                        If .Data_DP_SI(i) < 1.0E+90 Then
                            var_Val = .Data_DP_SI(i) / Factor_Unit("pressure", .Data_DP_U)
                            flextable.Item(var_flexnewCol, i - 1).Value = Format(var_Val, .Data_DP_F)
                        Else
                            flextable.Item(var_flexnewCol, i - 1).Value = Nothing
                        End If
                    End If

                    If Permeability.Data_Qmass_Col Then
                        var_flexnewCol = var_flexnewCol + 1
                        If .Data_Qmass_SI(i) < 1.0E+90 Then
                            ' Flow cells use the same flow-rate unit category as the Qmax and
                            ' offset boxes above.
                            var_Val = .Data_Qmass_SI(i) / Factor_Unit("flowrate_m", .Data_Qmass_U)
                            flextable.Item(var_flexnewCol, i - 1).Value = Format(var_Val, .Data_Qmass_F)
                        Else
                            flextable.Item(var_flexnewCol, i - 1).Value = Nothing
                        End If
                    End If

                    If Permeability.Data_Qvol_Col Then
                        var_flexnewCol = var_flexnewCol + 1
                        If .Data_Qvol_SI(i) < 1.0E+90 Then
                            var_Val = .Data_Qvol_SI(i) / Factor_Unit("flowrate", .Data_Qvol_U)
                            ' Only one of the two flow columns is active at a time, so only one of
                            ' these blocks writes cells.
                            flextable.Item(var_flexnewCol, i - 1).Value = Format(var_Val, .Data_Qvol_F)
                        Else
                            flextable.Item(var_flexnewCol, i - 1).Value = Nothing
                        End If
                    End If

                    If Permeability.Data_PQ_Col Then
                        var_flexnewCol = var_flexnewCol + 1
                        If .Data_PQ_SI(i) < 1.0E+90 Then
                            var_Val = .Data_PQ_SI(i) / Factor_Unit("pressure", .Data_PQ_U)
                            flextable.Item(var_flexnewCol, i - 1).Value = Format(var_Val, .Data_PQ_F)
                        Else
                            flextable.Item(var_flexnewCol, i - 1).Value = Nothing
                        End If
                    End If

                    If Permeability.Data_Patm_Col Then
                        var_flexnewCol = var_flexnewCol + 1
                        If .Data_Patm_SI(i) < 1.0E+90 Then
                            var_Val = .Data_Patm_SI(i) / Factor_Unit("pressure", .Data_Patm_U)
                            flextable.Item(var_flexnewCol, i - 1).Value = Format(var_Val, .Data_Patm_F)
                        Else
                            flextable.Item(var_flexnewCol, i - 1).Value = Nothing
                        End If
                    End If

                    If Permeability.Data_Tin_Col Then
                        var_flexnewCol = var_flexnewCol + 1
                        If .Data_Tin_SI(i) < 1.0E+90 Then
                            ' Cell temperatures use the same factor-then-shift conversion as the
                            ' Tin constant box.
                            var_Val = .Data_Tin_SI(i) / Factor_Unit("temperature", .Data_Tin_U) - Shift_Unit("temperature", .Data_Tin_U, 0)
                            flextable.Item(var_flexnewCol, i - 1).Value = Format(var_Val, .Data_Tin_F)
                        Else
                            flextable.Item(var_flexnewCol, i - 1).Value = Nothing
                        End If
                    End If

                    If Permeability.Data_Tout_Col Then
                        var_flexnewCol = var_flexnewCol + 1
                        If .Data_Tout_SI(i) < 1.0E+90 Then
                            ' The T outlet conversion mirrors T inlet, with the outlet unit and
                            ' format.
                            var_Val = .Data_Tout_SI(i) / Factor_Unit("temperature", .Data_Tout_U) - Shift_Unit("temperature", .Data_Tout_U, 0)
                            flextable.Item(var_flexnewCol, i - 1).Value = Format(var_Val, .Data_Tout_F)
                        Else
                            flextable.Item(var_flexnewCol, i - 1).Value = Nothing
                        End If
                    End If

                    var_flexnewCol = var_flexnewCol + 1
                    ' Symbols and comments are copied as stored, without unit conversion.
                    flextable.Item(var_flexnewCol, i - 1).Value = .Data_Symbols(i)
                    var_flexnewCol = var_flexnewCol + 1
                    flextable.Item(var_flexnewCol, i - 1).Value = .Data_Comments(i)

                Next i

            End If

        End With

        ' Header sizing was fixed during the rebuild and switches to automatic only after every
        ' cell holds its value; selection moves from single cells to whole columns.
        flextable.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        flextable.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        flextable.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect

        ' The grid fills the client area below a 336-pixel band, and is moved only if the area is
        ' wider than 33 pixels and more than 33 pixels remain below the band.
        If Me.ClientRectangle.Width > 33 And Me.ClientRectangle.Height - 336 > 33 Then
            'garder ces valeurs, car si on change, on resize, on va rentrer ds resize et attendre qu'on redimensionne la fenetre
            flextable.SetBounds(0, 336, Me.ClientRectangle.Width, Me.ClientRectangle.Height - 336)
        End If
L0:
        ' Reached on both normal completion and any error.
        Navigation.Flag_ActualiseFrames = False

        Me.Cursor = Cursors.Default

    End Sub


End Class
