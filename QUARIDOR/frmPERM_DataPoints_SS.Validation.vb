' Copies the data-point form into the shared PERM_Misc.Permeability record. It stores units,
' optional constants and offsets converted to SI, and every measured grid column. Validate_Renamed
' does the work in a fixed order: scalar fields and units first, then a count of the grid rows,
' then resizing and filling the per-point arrays. After that, constants override column values,
' the PQ series is derived for gas, and display formats are stored through Actualise_Format. It
' also updates GEN_Defaut navigation and the six XY graph settings, and may start the engine on
' frmPERM_Home. The Validate button runs it.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Partial Friend Class frmPERM_DataPoints_SS
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the whole Permeability data set from the form. The per-point arrays are rebuilt only
    ''' when the grid holds at least one non-blank row. With an empty grid, only units, flags,
    ''' constants and offsets change, and the arrays keep their earlier contents. Navigation focus
    ''' and the optional engine call happen in both cases.
    ''' </summary>
    Public Sub Validate_Renamed()
        Dim i, j As Integer
        Dim IsNoData As Boolean
        Dim temp As String
        Dim Number_Of_Points As Integer
        Dim N As Integer
        Dim dTemp As Double
        Dim Var_Nb_Old As Integer
        Dim flagInitializeDG As Boolean = False

        ' Commits the cell still being edited, so its new value is seen by the row scan and the
        ' column reads below.
        flextable.EndEdit()

        ' From here on, a failing statement (a bad CDbl, a cell without a value) is skipped and
        ' the method carries on. A field can therefore silently keep its earlier value.
        On Error Resume Next

        GEN_Defaut.Navigation.Modif = True

        With PERM_Misc.Permeability

            .Validated = True
            .Data_Pin_U = cboUnit_Pin.Text
            .Data_Pout_U = cboUnit_Pout.Text
            .Data_DP_U = cboUnit_DP.Text
            ' Qmax is converted only for the flow-rate type in use, and only when a user value is
            ' allowed and numeric. Otherwise Calcul_Qmax_SI keeps what it held before. The stored
            ' value is text times unit factor: 2 in a unit with factor 0.001 gives 0.002.
            Select Case .Data_FlowRate_Type
                Case "mass"
                    .Data_Qmass_U = cboUnit_Qmass.Text
                    If .Calcul_Qmax_Default = False And GEN_Fonctions.loIsNumeric(txtQmax.Text) Then
                        dTemp = CDbl(txtQmax.Text)
                        .Calcul_Qmax_SI = dTemp * GEN_Units.Factor_Unit("flowrate_m", .Data_Qmass_U)
                    End If
                Case "volume"
                    .Data_Qvol_U = cboUnit_Qvol.Text
                    If .Calcul_Qmax_Default = False And GEN_Fonctions.loIsNumeric(txtQmax.Text) Then
                        dTemp = CDbl(txtQmax.Text)
                        .Calcul_Qmax_SI = dTemp * GEN_Units.Factor_Unit("flowrate", .Data_Qvol_U)
                    End If
            End Select

            If PERM_Misc.PermFluid.Type_Fluid = "gas" Then
                .Data_PQ_U = cboUnit_PQ.Text
                .Data_PQ_Type = cboPQ.Text
            End If

            .Data_Patm_U = cboUnit_Patm.Text
            .Data_Tin_U = cboUnit_Tin.Text
            .Data_Tout_U = cboUnit_Tout.Text

            ' A quantity that is not measured cannot be held constant. Clearing the flag here
            ' keeps the constant-override loops further down from replacing its series.
            If .Data_Pin_Measured = False Then .Data_Pin_Constant = False
            If .Data_Pout_Measured = False Then .Data_Pout_Constant = False
            If .Data_PQ_Type <> "measured" Then .Data_PQ_Constant = False

            ' Same object as the outer With, so member references still resolve to
            ' PERM_Misc.Permeability.
            With PERM_Misc.Permeability

                ' Each constant and offset follows one rule. Numeric text is multiplied by the
                ' factor of its own unit; anything else, including an empty box, becomes 1.0E+100.
                temp = txtPin_Constant.Text
                If GEN_Fonctions.loIsNumeric(temp) Then
                    .Data_Pin_Constant_SI = CDbl(temp) * GEN_Units.Factor_Unit("pressure", .Data_Pin_U)
                Else
                    .Data_Pin_Constant_SI = 1.0E+100
                End If

                temp = txtPin_Offset.Text
                If GEN_Fonctions.loIsNumeric(temp) Then
                    .Data_Pin_Offset_SI = CDbl(temp) * GEN_Units.Factor_Unit("pressure", .Data_Pin_U)
                Else
                    .Data_Pin_Offset_SI = 1.0E+100
                End If

                temp = txtPout_Constant.Text
                If GEN_Fonctions.loIsNumeric(temp) Then
                    .Data_Pout_Constant_SI = CDbl(temp) * GEN_Units.Factor_Unit("pressure", .Data_Pout_U)
                Else
                    .Data_Pout_Constant_SI = 1.0E+100
                End If

                temp = txtPout_Offset.Text
                If GEN_Fonctions.loIsNumeric(temp) Then
                    .Data_Pout_Offset_SI = CDbl(temp) * GEN_Units.Factor_Unit("pressure", .Data_Pout_U)
                Else
                    .Data_Pout_Offset_SI = 1.0E+100
                End If

                temp = txtDP_Offset.Text
                If GEN_Fonctions.loIsNumeric(temp) Then
                    .Data_DP_Offset_SI = CDbl(temp) * GEN_Units.Factor_Unit("pressure", .Data_DP_U)
                Else
                    .Data_DP_Offset_SI = 1.0E+100
                End If

                ' Temperatures take a shift before scaling: SI = factor × (value + shift). If
                ' Shift_Unit gave 273.15 and Factor_Unit gave 1, an entry of 20 would be stored as
                ' 293.15.
                temp = txtTin_Constant.Text
                If GEN_Fonctions.loIsNumeric(temp) Then
                    .Data_Tin_Constant_SI = GEN_Units.Factor_Unit("temperature", .Data_Tin_U) * (CDbl(temp) + GEN_Units.Shift_Unit("temperature", .Data_Tin_U, 0))
                Else
                    .Data_Tin_Constant_SI = 1.0E+100
                End If

                temp = txtTout_Constant.Text
                If GEN_Fonctions.loIsNumeric(temp) Then
                    .Data_Tout_Constant_SI = GEN_Units.Factor_Unit("temperature", .Data_Tout_U) * (CDbl(temp) + GEN_Units.Shift_Unit("temperature", .Data_Tout_U, 0))
                Else
                    .Data_Tout_Constant_SI = 1.0E+100
                End If

                temp = txtPQ_Constant.Text
                If GEN_Fonctions.loIsNumeric(temp) Then
                    .Data_PQ_Constant_SI = CDbl(temp) * GEN_Units.Factor_Unit("pressure", .Data_PQ_U)
                Else
                    .Data_PQ_Constant_SI = 1.0E+100
                End If

                temp = txtPq_Offset.Text
                If GEN_Fonctions.loIsNumeric(temp) Then
                    .Data_PQ_Offset_SI = CDbl(temp) * GEN_Units.Factor_Unit("pressure", .Data_PQ_U)
                Else
                    .Data_PQ_Offset_SI = 1.0E+100
                End If

                temp = txtPatm_Constant.Text
                If GEN_Fonctions.loIsNumeric(temp) Then
                    .Data_Patm_Constant_SI = CDbl(temp) * GEN_Units.Factor_Unit("pressure", .Data_Patm_U)
                Else
                    .Data_Patm_Constant_SI = 1.0E+100
                End If

                temp = txtPatm_Offset.Text
                If GEN_Fonctions.loIsNumeric(temp) Then
                    .Data_Patm_Offset_SI = CDbl(temp) * GEN_Units.Factor_Unit("pressure", .Data_Patm_U)
                Else
                    .Data_Patm_Offset_SI = 1.0E+100
                End If

                ' Only the offset for the active flow-rate type is updated. A non-numeric entry
                ' gives 0 here, unlike the 1.0E+100 used for the other constants and offsets.
                temp = txtQ_offset.Text
                Select Case .Data_FlowRate_Type
                    Case "mass"
                        If GEN_Fonctions.loIsNumeric(temp) Then
                            .Data_Qmass_Offset_SI = CDbl(temp) * GEN_Units.Factor_Unit("flowrate_m", .Data_Qmass_U)
                        Else
                            .Data_Qmass_Offset_SI = 0
                        End If
                    Case "volume"
                        If GEN_Fonctions.loIsNumeric(temp) Then
                            .Data_Qvol_Offset_SI = CDbl(temp) * GEN_Units.Factor_Unit("flowrate", .Data_Qvol_U)
                        Else
                            .Data_Qvol_Offset_SI = 0
                        End If
                End Select

            End With

        End With

        With flextable

            ' Grid sizing and selection modes are fixed while the cells are read. They are put
            ' back at the end of the point block, and only when points exist.
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
            .SelectionMode = DataGridViewSelectionMode.CellSelect

            ' Search Number_Of_Points
            Number_Of_Points = 0
            ' The point count is one past the last row holding any non-blank cell, so blank rows
            ' in the middle are counted. With rows 0 and 3 filled, the count is 4, and rows 1 and
            ' 2 are read as blanks.
            For i = 0 To .RowCount - 1
                IsNoData = True
                For j = 0 To .ColumnCount - 1
                    ' DBNull cells are skipped before the comparison with an empty string.
                    If flextable.Item(j, i).Value.GetType().FullName <> "System.DBNull" Then
                        If flextable.Item(j, i).Value <> "" Then
                            IsNoData = False
                            Exit For
                        End If
                    End If
                Next j
                If Not IsNoData Then Number_Of_Points = i + 1
            Next i
            ' Stored even when zero. The test below then leaves every per-point array as it was.
            PERM_Misc.Permeability.Number_Of_Points = Number_Of_Points

        End With

        If PERM_Misc.Permeability.Number_Of_Points <> 0 Then

            With PERM_Misc.Permeability

                ' Every series gets the same count, so all arrays share one index range.
                .Data_Day_Nb = Number_Of_Points
                .Data_Hour_Nb = Number_Of_Points
                .Data_Pin_Nb = Number_Of_Points
                .Data_Pout_Nb = Number_Of_Points
                .Data_DP_Nb = Number_Of_Points
                .Data_Qmass_Nb = Number_Of_Points
                .Data_Qvol_Nb = Number_Of_Points
                .Data_PQ_Nb = Number_Of_Points
                .Data_Patm_Nb = Number_Of_Points
                .Data_Tin_Nb = Number_Of_Points
                .Data_Tout_Nb = Number_Of_Points
                .Data_Symbols_Nb = Number_Of_Points
                .Data_Comments_Nb = Number_Of_Points

                ' ReDim without Preserve drops old contents. The upper bound equals the point
                ' count, so index 0 goes unused and array index i holds grid row i - 1.
                ReDim .Data_Day(Number_Of_Points)
                ReDim .Data_Hour(Number_Of_Points)
                ReDim .Data_Pin_SI(Number_Of_Points)
                ReDim .Data_Pout_SI(Number_Of_Points)
                ReDim .Data_DP_SI(Number_Of_Points)
                ReDim .Data_Qmass_SI(Number_Of_Points)
                ReDim .Data_Qvol_SI(Number_Of_Points)
                ReDim .Data_PQ_SI(Number_Of_Points)
                ReDim .Data_Patm_SI(Number_Of_Points)
                ReDim .Data_Tin_SI(Number_Of_Points)
                ReDim .Data_Tout_SI(Number_Of_Points)
                ReDim .Data_Symbols(Number_Of_Points)
                ReDim .Data_Comments(Number_Of_Points)

                ' Numeric series start at 1.0E+100. A series whose column is not shown keeps that
                ' value for every point unless a constant or the PQ rules below replace it.
                For i = 1 To Number_Of_Points
                    .Data_Pin_SI(i) = 1.0E+100
                    .Data_Pout_SI(i) = 1.0E+100
                    .Data_DP_SI(i) = 1.0E+100
                    .Data_Qmass_SI(i) = 1.0E+100
                    .Data_Qvol_SI(i) = 1.0E+100
                    .Data_PQ_SI(i) = 1.0E+100
                    .Data_Patm_SI(i) = 1.0E+100
                    .Data_Tin_SI(i) = 1.0E+100
                    .Data_Tout_SI(i) = 1.0E+100
                Next i

            End With

            With flextable

                ' Column widths are saved along with the data, so the layout can be stored with
                ' the values.
                PERM_Misc.Permeability.FirstCol_ColWidth = .RowHeadersWidth

                ' N is the index of the last grid column read. Day is column 0 and hour column 1;
                ' each optional column present moves N on by one.
                N = -1
                PERM_Misc.Permeability.Data_Day_ColWidth = .Columns(0).Width
                N = 0
                For i = 1 To Number_Of_Points
                    ' Day and hour values are copied as raw cell values, without unit conversion
                    ' or numeric checks.
                    PERM_Misc.Permeability.Data_Day(i) = flextable.Item(0, i - 1).Value
                Next i

                PERM_Misc.Permeability.Data_Hour_ColWidth = .Columns(1).Width
                N = 1
                For i = 1 To Number_Of_Points
                    PERM_Misc.Permeability.Data_Hour(i) = flextable.Item(1, i - 1).Value
                Next i

                ' These optional blocks must stay in the same order as the grid columns: Pin,
                ' Pout, DP, Qmass, Qvol, PQ, Patm, Tin, Tout, then symbols and comments. N
                ' advances only for columns that are present, so a reordered block would read the
                ' wrong column. A blank cell of a grid bound after a paste holds DBNull, which
                ' & "" reads as blank.
                If PERM_Misc.Permeability.Data_Pin_Col Then
                    N = N + 1
                    PERM_Misc.Permeability.Data_Pin_ColWidth = .Columns(N).Width
                    For i = 1 To Number_Of_Points
                        temp = .Item(N, i - 1).Value & ""
                        If GEN_Fonctions.loIsNumeric(temp) Then
                            PERM_Misc.Permeability.Data_Pin_SI(i) = CDbl(temp) * GEN_Units.Factor_Unit("pressure", PERM_Misc.Permeability.Data_Pin_U)
                        Else
                            PERM_Misc.Permeability.Data_Pin_SI(i) = 1.0E+100
                        End If
                    Next i
                End If

                If PERM_Misc.Permeability.Data_Pout_Col Then
                    N = N + 1
                    PERM_Misc.Permeability.Data_Pout_ColWidth = .Columns(N).Width
                    For i = 1 To Number_Of_Points
                        temp = .Item(N, i - 1).Value & ""
                        If GEN_Fonctions.loIsNumeric(temp) Then
                            PERM_Misc.Permeability.Data_Pout_SI(i) = CDbl(temp) * GEN_Units.Factor_Unit("pressure", PERM_Misc.Permeability.Data_Pout_U)
                        Else
                            PERM_Misc.Permeability.Data_Pout_SI(i) = 1.0E+100
                        End If
                    Next i
                End If

                If PERM_Misc.Permeability.Data_DP_Col Then
                    N = N + 1
                    PERM_Misc.Permeability.Data_DP_ColWidth = .Columns(N).Width
                    For i = 1 To Number_Of_Points
                        temp = .Item(N, i - 1).Value & ""
                        If GEN_Fonctions.loIsNumeric(temp) Then
                            PERM_Misc.Permeability.Data_DP_SI(i) = CDbl(temp) * GEN_Units.Factor_Unit("pressure", PERM_Misc.Permeability.Data_DP_U)
                        Else
                            PERM_Misc.Permeability.Data_DP_SI(i) = 1.0E+100
                        End If
                    Next i
                End If

                If PERM_Misc.Permeability.Data_Qmass_Col Then
                    N = N + 1
                    PERM_Misc.Permeability.Data_Qmass_ColWidth = .Columns(N).Width
                    For i = 1 To Number_Of_Points
                        temp = .Item(N, i - 1).Value & ""
                        If GEN_Fonctions.loIsNumeric(temp) Then
                            PERM_Misc.Permeability.Data_Qmass_SI(i) = CDbl(temp) * GEN_Units.Factor_Unit("flowrate_m", PERM_Misc.Permeability.Data_Qmass_U)
                        Else
                            PERM_Misc.Permeability.Data_Qmass_SI(i) = 1.0E+100
                        End If
                    Next i
                End If

                If PERM_Misc.Permeability.Data_Qvol_Col Then
                    N = N + 1
                    PERM_Misc.Permeability.Data_Qvol_ColWidth = .Columns(N).Width
                    For i = 1 To Number_Of_Points
                        temp = .Item(N, i - 1).Value & ""
                        If GEN_Fonctions.loIsNumeric(temp) Then
                            PERM_Misc.Permeability.Data_Qvol_SI(i) = CDbl(temp) * GEN_Units.Factor_Unit("flowrate", PERM_Misc.Permeability.Data_Qvol_U)
                        Else
                            PERM_Misc.Permeability.Data_Qvol_SI(i) = 1.0E+100
                        End If
                    Next i
                End If

                If PERM_Misc.Permeability.Data_PQ_Col Then
                    N = N + 1
                    PERM_Misc.Permeability.Data_PQ_ColWidth = .Columns(N).Width
                    For i = 1 To Number_Of_Points
                        temp = .Item(N, i - 1).Value & ""
                        If GEN_Fonctions.loIsNumeric(temp) Then
                            PERM_Misc.Permeability.Data_PQ_SI(i) = CDbl(temp) * GEN_Units.Factor_Unit("pressure", PERM_Misc.Permeability.Data_PQ_U)
                        Else
                            PERM_Misc.Permeability.Data_PQ_SI(i) = 1.0E+100
                        End If
                    Next i
                End If

                If PERM_Misc.Permeability.Data_Patm_Col Then
                    N = N + 1
                    PERM_Misc.Permeability.Data_Patm_ColWidth = .Columns(N).Width
                    For i = 1 To Number_Of_Points
                        temp = .Item(N, i - 1).Value & ""
                        If GEN_Fonctions.loIsNumeric(temp) Then
                            PERM_Misc.Permeability.Data_Patm_SI(i) = CDbl(temp) * GEN_Units.Factor_Unit("pressure", PERM_Misc.Permeability.Data_Patm_U)
                        Else
                            PERM_Misc.Permeability.Data_Patm_SI(i) = 1.0E+100
                        End If
                    Next i
                End If

                If PERM_Misc.Permeability.Data_Tin_Col Then
                    N = N + 1
                    PERM_Misc.Permeability.Data_Tin_ColWidth = .Columns(N).Width
                    For i = 1 To Number_Of_Points
                        temp = .Item(N, i - 1).Value & ""
                        If GEN_Fonctions.loIsNumeric(temp) Then
                            PERM_Misc.Permeability.Data_Tin_SI(i) = GEN_Units.Factor_Unit("temperature", PERM_Misc.Permeability.Data_Tin_U) * (CDbl(temp) + GEN_Units.Shift_Unit("temperature", PERM_Misc.Permeability.Data_Tin_U, 0))
                        Else
                            PERM_Misc.Permeability.Data_Tin_SI(i) = 1.0E+100
                        End If
                    Next i
                End If

                If PERM_Misc.Permeability.Data_Tout_Col Then
                    N = N + 1
                    PERM_Misc.Permeability.Data_Tout_ColWidth = .Columns(N).Width
                    For i = 1 To Number_Of_Points
                        temp = .Item(N, i - 1).Value & ""
                        If GEN_Fonctions.loIsNumeric(temp) Then
                            PERM_Misc.Permeability.Data_Tout_SI(i) = GEN_Units.Factor_Unit("temperature", PERM_Misc.Permeability.Data_Tout_U) * (CDbl(temp) + GEN_Units.Shift_Unit("temperature", PERM_Misc.Permeability.Data_Tout_U, 0))
                        Else
                            PERM_Misc.Permeability.Data_Tout_SI(i) = 1.0E+100
                        End If
                    Next i
                End If

                ' Symbols and comments are always the last two columns, after whatever optional
                ' ones exist. With only Pin, DP and Qvol shown, those are columns 2, 3 and 4,
                ' symbols is 5 and comments is 6.
                N = N + 1
                PERM_Misc.Permeability.Data_Symbols_ColWidth = .Columns(N).Width
                For i = 1 To Number_Of_Points
                    ' A missing or non-numeric symbol is written back into the grid as 1. The grid
                    ' then shows the same value the array receives.
                    If Not GEN_Fonctions.loIsNumeric(CObj(.Item(N, i - 1)).value) Then .Item(N, i - 1).Value = 1
                    PERM_Misc.Permeability.Data_Symbols(i) = CInt(.Item(N, i - 1).Value)
                Next i

                N = N + 1
                PERM_Misc.Permeability.Data_Comments_ColWidth = .Columns(N).Width
                For i = 1 To Number_Of_Points
                    ' Comments are kept as text; appending an empty string turns a DBNull cell
                    ' into a blank comment.
                    PERM_Misc.Permeability.Data_Comments(i) = .Item(N, i - 1).Value & ""
                Next i

                ' Restores the sizing and selection modes that were fixed before the read.
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize

                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders

                .SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect

            End With

            ' The old count of graph 1 is kept to detect a change. All six graphs then get 1, or 2
            ' as soon as two neighbouring points have different symbols. Symbols 1, 1, 2 give 2;
            ' symbols 3, 3, 3 give 1.
            Var_Nb_Old = GEN_Defaut.VAR_DisplayGraph_XY(1).Var_Nb
            For i = 1 To 6 : GEN_Defaut.VAR_DisplayGraph_XY(i).Var_Nb = 1 : Next i

            For j = 2 To Number_Of_Points
                If PERM_Misc.Permeability.Data_Symbols(j) <> PERM_Misc.Permeability.Data_Symbols(j - 1) Then
                    For i = 1 To 6
                        GEN_Defaut.VAR_DisplayGraph_XY(i).Var_Nb = 2
                    Next i
                    Exit For
                End If
            Next j

            ' A visible graph window whose count differs from graph 1's old count is closed. The
            ' comparison uses graph 1's old value for all six graphs.
            For i = 1 To 6
                If Var_Nb_Old <> GEN_Defaut.VAR_DisplayGraph_XY(i).Var_Nb And GEN_Defaut.VAR_DisplayGraph_XY(i).Visible Then
                    GEN_Defaut.frmVAR_Graph_XY(i).Close()
                End If
            Next i

            With PERM_Misc.Permeability

                ' Constants run after the grid read, so they override any column values. If the
                ' constant text was not numeric, every point receives 1.0E+100.
                If .Data_Pin_Constant Then
                    For i = 1 To Number_Of_Points
                        .Data_Pin_SI(i) = .Data_Pin_Constant_SI
                    Next i
                End If
                If .Data_Pout_Constant Then
                    For i = 1 To Number_Of_Points
                        .Data_Pout_SI(i) = .Data_Pout_Constant_SI
                    Next i
                End If
                If .Data_Tin_Constant Then
                    For i = 1 To Number_Of_Points
                        .Data_Tin_SI(i) = .Data_Tin_Constant_SI
                    Next i
                End If
                If .Data_Tout_Constant Then
                    For i = 1 To Number_Of_Points
                        .Data_Tout_SI(i) = .Data_Tout_Constant_SI
                    Next i
                End If
                If .Data_Patm_Constant Then
                    For i = 1 To Number_Of_Points
                        .Data_Patm_SI(i) = .Data_Patm_Constant_SI
                    Next i
                End If

                ' For gas, Curve_Impossible_Pq starts as True. It becomes False only when the
                ' chosen PQ source is held constant, and then Data_PQ_Constant_SI is filled from
                ' that source. The inlet and outlet cases copy the Pin and Pout series after their
                ' constants were applied, so this block must stay after those loops.
                If PERM_Misc.PermFluid.Type_Fluid = "gas" Then
                    .Curve_Impossible_Pq = True
                    Select Case .Data_PQ_Type
                        Case "measured"
                            If .Data_PQ_Constant Then
                                For i = 1 To Number_Of_Points
                                    .Data_PQ_SI(i) = .Data_PQ_Constant_SI
                                Next i
                                .Curve_Impossible_Pq = False
                            End If
                        ' With atmospheric as the reference, the PQ series is 0 for every point.
                        ' Only a constant Patm also makes the PQ constant 0.
                        Case "P atmospheric"
                            For i = 1 To Number_Of_Points
                                .Data_PQ_SI(i) = 0
                            Next i
                            If .Data_Patm_Constant Then
                                .Data_PQ_Constant_SI = 0
                                .Curve_Impossible_Pq = False
                            End If
                        Case "P inlet"
                            For i = 1 To Number_Of_Points
                                .Data_PQ_SI(i) = .Data_Pin_SI(i)
                            Next i
                            If .Data_Pin_Constant Then
                                .Data_PQ_Constant_SI = .Data_Pin_Constant_SI
                                .Curve_Impossible_Pq = False
                            End If
                        Case "P outlet"
                            For i = 1 To Number_Of_Points
                                .Data_PQ_SI(i) = .Data_Pout_SI(i)
                            Next i
                            If .Data_Pout_Constant Then
                                .Data_PQ_Constant_SI = .Data_Pout_Constant_SI
                                .Curve_Impossible_Pq = False
                            End If
                    End Select
                End If

            End With

            ' Formats are refreshed only in the branch where points exist.
            Actualise_Format()

        End If

        ' Focus and the optional engine run happen whether or not the grid had any points.
        GEN_Defaut.Navigation.Feuille_Focus = FORM_PERM_SS_DATAPOINTS
        If GEN_Defaut.Navigation.FlagCallMoteur = True Then My.Forms.frmPERM_Home.PERM_Moteur()

    End Sub
    ''' <summary>
    ''' The Validate button runs the full validation with no extra checks of its own.
    ''' </summary>
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Call Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Stores each text box's AccessibleDescription as the format of the matching Qmax, constant or
    ''' offset field. Validate_Renamed calls it only when the grid has points.
    ''' </summary>
    Public Sub Actualise_Format()

        With PERM_Misc.Permeability
            .Calcul_Qmax_F = txtQmax.AccessibleDescription
            .Data_Pin_F = txtPin_Constant.AccessibleDescription
            .Data_Pout_F = txtPout_Constant.AccessibleDescription
            .Data_PQ_F = txtPQ_Constant.AccessibleDescription
            .Data_Patm_F = txtPatm_Constant.AccessibleDescription
            .Data_Tin_F = txtTin_Constant.AccessibleDescription
            .Data_Tout_F = txtTout_Constant.AccessibleDescription
            .Data_Pin_Offset_F = txtPin_Offset.AccessibleDescription
            .Data_Pout_Offset_F = txtPout_Offset.AccessibleDescription
            .Data_DP_Offset_F = txtDP_Offset.AccessibleDescription
            .Data_PQ_Offset_F = txtPq_Offset.AccessibleDescription
            .Data_Patm_Offset_F = txtPatm_Offset.AccessibleDescription
        End With

    End Sub

End Class
