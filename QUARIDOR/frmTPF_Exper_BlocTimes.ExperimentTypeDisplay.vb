' Rebuilds the block-time grid flextable and the unit controls around it so that they match the
' experiment type and subtype held in TPF_Defaut.TPF_flow. Actualise_ExperimentType first hides
' every optional control. It then lets each experiment type set the column count, the headers and
' the visible controls. Each type also fills two parallel slots of unit divisors and format
' strings, which one shared loop uses to convert the SI arrays for grid columns 1 and 2. Optional
' EOR columns are appended at the end. Actualise_Format copies the format strings kept in text
' boxes' AccessibleDescription back into TPF_flow. Option Compare Text makes every string test
' below case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Friend Class frmTPF_Exper_BlocTimes
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Values are stored in SI and divided by a unit factor for display, so Factor_Unit must return
    ''' the SI size of the chosen unit. Row i-1 of the grid shows element i of the 1-based data
    ''' arrays.
    ''' </summary>
    Private Sub Actualise_ExperimentType()

        '' -----------------------------------------------------------------
        '' Needs to adapt the display to the Experiment type and subtype
        '' -----------------------------------------------------------------  
        Dim i As Short
        ' Slot 0 feeds grid column 1 and slot 1 feeds grid column 2 in the shared loop after the
        ' Select Case. Formats runs in parallel with Facteur.
        Dim Facteur(1) As Double
        Dim Formats(1) As String

        ' Any failing statement, such as an out-of-range cell index or an unknown unit name, is
        ' skipped and the refresh carries on with the next line.
        On Error Resume Next

        ' The -1 sentinel makes the shared loop's "> 0" tests skip any slot that a branch leaves
        ' unset. KrUSS, for example, sets only slot 0, so its optional column 2 keeps the
        ' dimensionless numbers written inside the branch.
        For i = 0 To 1
            Facteur(i) = -1
            Formats(i) = ""
        Next i

        ' Everything optional is hidden first so that only the controls of the current type
        ' reappear. Without this, controls from a previously shown type would stay visible.
        lblPressure.Visible = False
        cboBlocTime_Pressure_Unit.Visible = False

        lblSpeed.Visible = False
        lblrate.Visible = False
        cboBlocTime_Speed_Unit.Visible = False
        cboBlocTime_Rate_unit.Visible = False
        FrameVitesseMontee.Visible = False
        FrameCentriSpeedFromData.Visible = False

        CheckBondNumber.Visible = False
        CheckCapillaryNumber.Visible = False
        frmITWANumber.Visible = False
        CheckPcInletFace.Visible = False
        cboUnit_Pc.Visible = False
        CheckRapoportNumber.Visible = False

        Dim col As System.Windows.Forms.DataGridViewColumn


        With TPF_Defaut.TPF_flow
            ' Column 0 is always the duration. Its cell values are not written by this method.
            flextable.Columns(0).HeaderCell.Value = "Duration"
            Select Case .ExperimentType

                ' Customized and KrSS show three columns: duration plus one value column per
                ' fluid.
                Case "customized", "KrSS"
                    ' ---------------------------------------------------------------
                    ' foam displacements
                    flextable.ColumnCount = 3

                    Select Case .ExperimentSousType_In

                        ' Both value columns are flow rates, so both slots share the rate factor
                        ' and format.
                        Case "QnQr"

                            For i = 0 To 1
                                Facteur(i) = GEN_Units.Factor_Unit("flowrate", .BlocTime_UnitRate)
                                Formats(i) = .BlocTime_ColR_F
                            Next i

                            flextable.Columns(1).HeaderCell.Value = GEN_Defaut.RefFluid.Name & " rate"
                            flextable.Columns(2).HeaderCell.Value = GEN_Defaut.NonRefFluid.Name & " rate"
                            lblrate.Visible = True
                            cboBlocTime_Rate_unit.Visible = True

                        ' Slot 0 is a pressure and slot 1 a rate. Only the header order differs:
                        ' for QnPr the reference fluid is listed first as pressure, for PnQr the
                        ' non-reference fluid is.
                        Case "QnPr", "PnQr"

                            Facteur(0) = GEN_Units.Factor_Unit("pressure", .BlocTime_UnitPressure)
                            Formats(0) = .BlocTime_ColP_F
                            Facteur(1) = GEN_Units.Factor_Unit("flowrate", .BlocTime_UnitRate)
                            Formats(1) = .BlocTime_ColR_F

                            lblPressure.Visible = True
                            lblrate.Visible = True
                            cboBlocTime_Pressure_Unit.Visible = True
                            cboBlocTime_Rate_unit.Visible = True

                            If TPF_Defaut.TPF_flow.ExperimentSousType_In = "QnPr" Then
                                flextable.Columns(1).HeaderCell.Value = GEN_Defaut.RefFluid.Name & " pressure"
                                flextable.Columns(2).HeaderCell.Value = GEN_Defaut.NonRefFluid.Name & " rate"
                            Else
                                flextable.Columns(1).HeaderCell.Value = GEN_Defaut.NonRefFluid.Name & " pressure"
                                flextable.Columns(2).HeaderCell.Value = GEN_Defaut.RefFluid.Name & " rate"
                            End If

                    End Select

                ' KrUSS shows a single value column whose header names the non-reference fluid for
                ' drainage and the reference fluid for imbibition. Any other DisplacementType
                ' leaves the header unchanged.
                Case "KrUSS"
                    ' ---------------------------------------------------------------
                    ' foam displacements
                    flextable.ColumnCount = 2

                    Select Case .ExperimentSousType_In

                        Case "QnQr"

                            Facteur(0) = GEN_Units.Factor_Unit("flowrate", .BlocTime_UnitRate)
                            Formats(0) = .BlocTime_ColR_F

                            Select Case .DisplacementType
                                Case "drainage"
                                    flextable.Columns(1).HeaderCell.Value = GEN_Defaut.NonRefFluid.Name & " rate"
                                Case "imbibition"
                                    flextable.Columns(1).HeaderCell.Value = GEN_Defaut.RefFluid.Name & " rate"
                            End Select
                            lblrate.Visible = True
                            cboBlocTime_Rate_unit.Visible = True

                            ' If the Rapoport box is ticked, a read-only third column is filled
                            ' directly from RapoportNumber_SI with no unit division. Facteur(1)
                            ' stays -1, so the shared loop does not overwrite this column.
                            CheckRapoportNumber.Visible = True
                            If CInt(CheckRapoportNumber.CheckState) <> 0 Then
                                flextable.ColumnCount = 3
                                flextable.Columns(2).HeaderCell.Value = "Rapoport number"
                                ' Grid rows are 0-based while the data arrays run from 1 to
                                ' BlocTime_Nb, hence the i - 1.
                                For i = 1 To .BlocTime_Nb
                                    flextable(2, i - 1).Style.BackColor = GEN_Definitions.Color_Read_Only
                                    flextable(2, i - 1).Value = Format(.RapoportNumber_SI(i), .RapoportNumber_F)
                                Next i
                            End If


                        ' This mirrors the QnQr case with a pressure column, and uses the
                        ' capillary number instead of the Rapoport number for the optional
                        ' read-only column.
                        Case "PnQr", "QnPr"

                            Facteur(0) = GEN_Units.Factor_Unit("pressure", .BlocTime_UnitPressure)
                            Formats(0) = .BlocTime_ColP_F

                            Select Case .DisplacementType
                                Case "drainage"
                                    flextable.Columns(1).HeaderCell.Value = GEN_Defaut.NonRefFluid.Name & " pressure"
                                Case "imbibition"
                                    flextable.Columns(1).HeaderCell.Value = GEN_Defaut.RefFluid.Name & " pressure"
                            End Select
                            lblPressure.Visible = True
                            cboBlocTime_Pressure_Unit.Visible = True

                            CheckCapillaryNumber.Visible = True
                            If CInt(CheckCapillaryNumber.CheckState) <> 0 Then
                                flextable.ColumnCount = 3
                                flextable.Columns(2).HeaderCell.Value = "capillary number"
                                For i = 1 To .BlocTime_Nb
                                    flextable(2, i - 1).Style.BackColor = GEN_Definitions.Color_Read_Only
                                    flextable(2, i - 1).Value = Format(.CapillaryNumber_SI(i), .CapillaryNumber_F)
                                Next i
                                ' frmITWANumber is shown only when a dimensionless-number column
                                ' is actually displayed, here and in the centri bond-number case.
                                frmITWANumber.Visible = True
                            End If

                    End Select

                ' SDM types show one rate column. Its header names the non-reference fluid for
                ' SDM_Pos and the reference fluid otherwise.
                Case "SDM_Pos", "SDM_Neg"
                    ' ---------------------------------------------------------------
                    ' SDM displacements

                    flextable.ColumnCount = 2
                    Facteur(0) = GEN_Units.Factor_Unit("flowrate", .BlocTime_UnitRate)
                    Formats(0) = .BlocTime_ColR_F

                    lblrate.Visible = True
                    cboBlocTime_Rate_unit.Visible = True

                    If TPF_Defaut.TPF_flow.ExperimentType = "SDM_Pos" Then
                        flextable.Columns(1).HeaderCell.Value = GEN_Defaut.NonRefFluid.Name & " rate"
                    Else
                        flextable.Columns(1).HeaderCell.Value = GEN_Defaut.RefFluid.Name & " rate"
                    End If

                ' The porous plate shows both fluid pressures plus a Pc column equal to column 2
                ' minus column 1, divided by the same pressure factor. Example: BlocTime_3_SI =
                ' 150000 and BlocTime_2_SI = 100000 with a factor of 1000 give 50 in column 3.
                Case "PorousPlate"
                    ' ---------------------------------------------------------------
                    flextable.ColumnCount = 4
                    For i = 0 To 1
                        Facteur(i) = GEN_Units.Factor_Unit("pressure", .BlocTime_UnitPressure)
                        Formats(i) = .BlocTime_ColP_F
                    Next i

                    For i = 1 To .BlocTime_Nb
                        Value = (.BlocTime_3_SI(i) - .BlocTime_2_SI(i)) / Facteur(0)
                        flextable(3, i - 1).Value = Format(Value, .BlocTime_ColP_F)
                    Next i

                    lblPressure.Visible = True
                    cboBlocTime_Pressure_Unit.Visible = True

                    flextable.Columns(1).HeaderCell.Value = GEN_Defaut.RefFluid.Name & " pressure"
                    flextable.Columns(2).HeaderCell.Value = GEN_Defaut.NonRefFluid.Name & " pressure"
                    flextable.Columns(3).HeaderCell.Value = "Pc"

                ' Rotation speed goes in column 1. Both slots keep -1, so the shared loop writes
                ' nothing for centri and the speed is filled inside this branch.
                Case "centri"
                    ' ---------------------------------------------------------------

                    CheckBondNumber.Visible = True
                    CheckPcInletFace.Visible = True

                    flextable.ColumnCount = 2


                    ' The bond number takes index 2 when its box is ticked. The inlet-face Pc
                    ' column is appended after it, so Pc lands at index 2 without the bond column
                    ' and at index 3 with it, hence the Columns.Count - 1 indexing.
                    If CInt(CheckBondNumber.CheckState) <> 0 Then
                        flextable.ColumnCount = 3
                        flextable.Columns(2).HeaderCell.Value = "bond number"
                        For i = 1 To .BlocTime_Nb
                            flextable(2, i - 1).Style.BackColor = GEN_Definitions.Color_Read_Only
                            flextable(2, i - 1).Value = Format(.BondNumber_SI(i), .BondNumber_F)
                        Next i
                        frmITWANumber.Visible = True
                    End If

                    If CInt(CheckPcInletFace.CheckState) <> 0 Then
                        col = New System.Windows.Forms.DataGridViewColumn()
                        col.CellTemplate = New System.Windows.Forms.DataGridViewTextBoxCell()

                        flextable.Columns.Add(col)
                        flextable.Columns(flextable.Columns.Count - 1).HeaderCell.Value = "inlet face Pc"

                        For i = 1 To .BlocTime_Nb
                            flextable(flextable.Columns.Count - 1, i - 1).Style.BackColor = GEN_Definitions.Color_Read_Only
                            ' Inlet-face Pc uses its own unit CapillaryPressure_U rather than
                            ' BlocTime_UnitPressure.
                            Value = .CapillaryPressure_SI(i) / GEN_Units.Factor_Unit("pressure", .CapillaryPressure_U)
                            flextable(flextable.Columns.Count - 1, i - 1).Value = Format(Value, .CapillaryPressure_F)
                        Next i
                        cboUnit_Pc.Visible = True
                    End If

                    ' Speed values come from BlocTime_6_SI, converted with the unit chosen in the
                    ' speed combo.
                    For i = 1 To .BlocTime_Nb
                        Value = .BlocTime_6_SI(i) / GEN_Units.Factor_Unit("speed", .BlocTime_UnitSpeed)
                        flextable(1, i - 1).Value = Format(Value, .BlocTime_ColS_F)
                    Next i

                    lblSpeed.Visible = True
                    cboBlocTime_Speed_Unit.Visible = True
                    flextable.Columns(1).HeaderCell.Value = "rotation speed"

                    FrameCentriSpeedFromData.Visible = True
                    FrameCentriSpeedFromData.Enabled = True
                    ' The ramp frame is editable only when the speed is not taken from the data,
                    ' so the two settings exclude each other in the UI.
                    OptionCentriSpeedFrom(0).Checked = .Centri_Speed_From_Data

                    FrameVitesseMontee.Visible = True
                    FrameVitesseMontee.Enabled = Not (.Centri_Speed_From_Data)

                    CheckVitesseMontee.Enabled = True
                    LblVitesseMontee.Enabled = True

                    ' CInt(True) is -1, so negating it gives 1 (Checked) for True and 0
                    ' (Unchecked) for False.
                    CheckVitesseMontee.CheckState = -CInt(.Vitesse_Montee_On)
                    ' The ramp is always shown in rpm, whatever unit the speed combo holds. The
                    ' format string is stored in AccessibleDescription so that Actualise_Format
                    ' can read it back.
                    Value = .Vitesse_Montee_SI / GEN_Units.Factor_Speed("rpm")
                    TextVitesseMontee.Text = Format(Value, .Vitesse_Montee_F)
                    TextVitesseMontee.AccessibleDescription = .Vitesse_Montee_F
                    TextVitesseMontee.Enabled = .Vitesse_Montee_On
                    ' When the ramp is off, the formatted value is replaced by the literal "0.0".
                    If .Vitesse_Montee_On = False Then TextVitesseMontee.Text = "0.0"

                ' Spontaneous and gravity experiments show only the duration column, and both
                ' slots stay -1.
                Case "spontaneous", "gravity"
                    flextable.ColumnCount = 1
                Case Else
                    ' An unknown type exits before the shared loop and the column sizing, leaving
                    ' the optional controls hidden and the column count unchanged.
                    MsgBox("type of displacement not implemented")
                    Exit Sub
            End Select

            ' ---------------------------------------------------------------------------

            For i = 1 To .BlocTime_Nb
                ' Example: with a pressure factor of 100000, a BlocTime_2_SI value of 250000
                ' displays as 2.5, formatted with Formats(0).
                If Facteur(0) > 0 Then

                    Value = .BlocTime_2_SI(i) / Facteur(0)
                    flextable(1, i - 1).Value = Format(Value, Formats(0))
                End If

                ' Column 2 is overwritten here only when a branch set slot 1, which keeps the
                ' dimensionless-number columns intact.
                If Facteur(1) > 0 Then

                    Value = .BlocTime_3_SI(i) / Facteur(1)
                    flextable(2, i - 1).Value = Format(Value, Formats(1))
                End If
            Next i

            ' Three columns are appended after whatever the type branch built: IFT from
            ' BlocTime_8_SI, then the reference and non-reference viscosities from BlocTime_9_SI
            ' and BlocTime_10_SI.
            If .BlocTime_EOR_Show_Cols Then
                ' "IFT"
                Facteur(0) = GEN_Units.Factor_Unit("IFT", .BlocTime_UnitIFT)
                col = New System.Windows.Forms.DataGridViewColumn()
                col.CellTemplate = New System.Windows.Forms.DataGridViewTextBoxCell()

                flextable.Columns.Add(col)
                ' Here i briefly holds the new column's index. The following For loop reuses i as
                ' the row counter.
                i = flextable.Columns.Count - 1
                flextable.Columns(i).HeaderCell.Value = "IFT"

                For i = 1 To .BlocTime_Nb
                    Value = .BlocTime_8_SI(i) / Facteur(0)
                    flextable(flextable.Columns.Count - 1, i - 1).Value = Format(Value, .BlocTime_ColIFT_F)
                Next i

                ' ref viscosity
                Facteur(0) = GEN_Units.Factor_Unit("viscosity", .BlocTime_UnitViscosity)
                col = New System.Windows.Forms.DataGridViewColumn()
                col.CellTemplate = New System.Windows.Forms.DataGridViewTextBoxCell()

                flextable.Columns.Add(col)
                i = flextable.Columns.Count - 1
                flextable.Columns(i).HeaderCell.Value = "viscosity " & GEN_Defaut.RefFluid.Name

                For i = 1 To .BlocTime_Nb
                    Value = .BlocTime_9_SI(i) / Facteur(0)
                    ' A zero or negative stored viscosity is replaced by the fluid's average
                    ' viscosity, converted with the same factor.
                    If Value <= 0 Then Value = GEN_Defaut.RefFluid.Viscosity_Average_SI / Facteur(0)
                    flextable(flextable.Columns.Count - 1, i - 1).Value = Format(Value, .BlocTime_ColViscosity_F)
                Next i

                ' Nonref viscosity
                Facteur(0) = GEN_Units.Factor_Unit("viscosity", .BlocTime_UnitViscosity)
                col = New System.Windows.Forms.DataGridViewColumn()
                col.CellTemplate = New System.Windows.Forms.DataGridViewTextBoxCell()

                flextable.Columns.Add(col)
                i = flextable.Columns.Count - 1
                flextable.Columns(i).HeaderCell.Value = "viscosity " & GEN_Defaut.NonRefFluid.Name

                For i = 1 To .BlocTime_Nb
                    Value = .BlocTime_10_SI(i) / Facteur(0)
                    If Value <= 0 Then Value = GEN_Defaut.NonRefFluid.Viscosity_Average_SI / Facteur(0)
                    flextable(flextable.Columns.Count - 1, i - 1).Value = Format(Value, .BlocTime_ColViscosity_F)
                Next i
            End If 'Params%EOR_Show_Cols

            ' Six columns are appended whenever EOR is enabled. Their visibility depends on
            ' EOR_Type: "APS" shows the three concentrations and "HS_LS" shows the three
            ' salinities. All six share the concentration factor.
            If .EOR_enabled Then

                Facteur(0) = GEN_Units.Factor_Unit("concentration", .BlocTime_UnitC)

                col = New System.Windows.Forms.DataGridViewColumn()
                col.CellTemplate = New System.Windows.Forms.DataGridViewTextBoxCell()

                flextable.Columns.Add(col)
                i = flextable.Columns.Count - 1
                flextable.Columns(i).HeaderCell.Value = "C alkali"
                ' Under Option Compare Text this test is case-insensitive, so "aps" also shows
                ' these columns.
                flextable.Columns(i).Visible = TPF_Defaut.TPF_EOR.EOR_Type = "APS"
                For i = 1 To .BlocTime_Nb
                    ' The concentration columns read the same BlocTime_8_SI to BlocTime_10_SI
                    ' arrays as the IFT and viscosity columns above, divided by a different
                    ' factor.
                    Value = .BlocTime_8_SI(i) / Facteur(0)
                    flextable(flextable.Columns.Count - 1, i - 1).Value = Format(Value, .BlocTime_ColC_F)
                Next i

                col = New System.Windows.Forms.DataGridViewColumn()
                col.CellTemplate = New System.Windows.Forms.DataGridViewTextBoxCell()

                flextable.Columns.Add(col)
                i = flextable.Columns.Count - 1
                flextable.Columns(i).HeaderCell.Value = "C surfactant"
                flextable.Columns(i).Visible = TPF_Defaut.TPF_EOR.EOR_Type = "APS"

                For i = 1 To .BlocTime_Nb
                    Value = .BlocTime_9_SI(i) / Facteur(0)
                    flextable(flextable.Columns.Count - 1, i - 1).Value = Format(Value, .BlocTime_ColC_F)
                Next i

                col = New System.Windows.Forms.DataGridViewColumn()
                col.CellTemplate = New System.Windows.Forms.DataGridViewTextBoxCell()

                flextable.Columns.Add(col)
                i = flextable.Columns.Count - 1
                flextable.Columns(i).HeaderCell.Value = "C polymer"
                flextable.Columns(i).Visible = TPF_Defaut.TPF_EOR.EOR_Type = "APS"
                For i = 1 To .BlocTime_Nb
                    Value = .BlocTime_10_SI(i) / Facteur(0)
                    flextable(flextable.Columns.Count - 1, i - 1).Value = Format(Value, .BlocTime_ColC_F)
                Next i

                col = New System.Windows.Forms.DataGridViewColumn()
                col.CellTemplate = New System.Windows.Forms.DataGridViewTextBoxCell()

                flextable.Columns.Add(col)
                i = flextable.Columns.Count - 1
                flextable.Columns(i).HeaderCell.Value = "Salinity 1"
                ' The salinity columns read BlocTime_11_SI to BlocTime_13_SI and use the
                ' concentration factor set before the C alkali column.
                flextable.Columns(i).Visible = TPF_Defaut.TPF_EOR.EOR_Type = "HS_LS"
                For i = 1 To .BlocTime_Nb
                    Value = .BlocTime_11_SI(i) / Facteur(0)
                    flextable(flextable.Columns.Count - 1, i - 1).Value = Format(Value, .BlocTime_ColC_F)
                Next i
                col = New System.Windows.Forms.DataGridViewColumn()
                col.CellTemplate = New System.Windows.Forms.DataGridViewTextBoxCell()

                flextable.Columns.Add(col)
                i = flextable.Columns.Count - 1
                flextable.Columns(i).HeaderCell.Value = "Salinity 2"
                flextable.Columns(i).Visible = TPF_Defaut.TPF_EOR.EOR_Type = "HS_LS"
                For i = 1 To .BlocTime_Nb
                    Value = .BlocTime_12_SI(i) / Facteur(0)
                    flextable(flextable.Columns.Count - 1, i - 1).Value = Format(Value, .BlocTime_ColC_F)
                Next i


                col = New System.Windows.Forms.DataGridViewColumn()
                col.CellTemplate = New System.Windows.Forms.DataGridViewTextBoxCell()

                flextable.Columns.Add(col)
                i = flextable.Columns.Count - 1
                flextable.Columns(i).HeaderCell.Value = "Salinity 3"
                flextable.Columns(i).Visible = TPF_Defaut.TPF_EOR.EOR_Type = "HS_LS"
                For i = 1 To .BlocTime_Nb
                    Value = .BlocTime_13_SI(i) / Facteur(0)
                    flextable(flextable.Columns.Count - 1, i - 1).Value = Format(Value, .BlocTime_ColC_F)
                Next i

            End If

        End With

        ' These settings also cover every column added above. Making the columns not sortable
        ' keeps grid row i-1 aligned with data index i.
        For Each col In flextable.Columns
            col.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next col

    End Sub


    '**************************************************************************************
    ' **************************** PRESENTATION PUBLIC ********************************
    '**************************************************************************************

    Public Sub Actualise_Format()

        ' Each text box's AccessibleDescription must already hold its format string; the ramp one
        ' is set in Actualise_ExperimentType. An empty description would clear the stored format.
        With TPF_Defaut.TPF_flow
            .Vitesse_Montee_F = TextVitesseMontee.AccessibleDescription
            .BlocTime_1_Offset_F = TextOffsetTime.AccessibleDescription

            .Theta_F = txtTheta.AccessibleDescription
            .IFT_F = txtIFT.AccessibleDescription

        End With

    End Sub

End Class
