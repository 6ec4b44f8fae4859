' Builds the tab-separated text lines that an ASCII save writes for a two-phase flow experiment:
' the experiment settings, the JBN injection settings with breakthrough time, and the analytical
' relative-permeability fits for the reference and non-reference fluids. Each routine resizes the
' caller's string array and fills it in order through the index I. Stored SI values are turned
' back into display units by dividing by Factor_Unit for the stored unit name. Option Compare Text
' makes the string Select Case and equality tests here case-insensitive, so "KrSS" and "krss" pick
' the same branch.
Option Compare Text

Partial Module TPF_OpenSave
#Region "Save to ascii"
    Private Sub TPFSaveAscii_Experiment(ByRef balise() As String)
        ' Eleven slots cover the fullest fixed layout: header, displacement, angle or gravity,
        ' three external pressures, two saturations, and then either the three centrifuge rows or
        ' the three two-plate rows at indices 8 to 10.
        ReDim balise(10)
        Dim J As Integer
        Dim V, B As Double
        Dim Label() As String
        ' Label holds the inlet plate row, the outlet plate row and the column header, in that
        ' order.
        ReDim Label(3 - 1)
        I = 0
        balise(I) = "EXPERIMENT"
        With TPF_flow
            Dim ExpName As String
            ' Known type codes get a readable name; any other code, including "gravity", is
            ' written as it stands.
            Select Case .ExperimentType
                Case "KrUSS"
                    ExpName = "Unsteady State"
                Case "KrSS"
                    ExpName = "Steady State"
                Case "SDM_Pos"
                    ExpName = "Semi-dynamic method Pc>0"
                Case "SDM_Neg"
                    ExpName = "Semi-dynamic method Pc<0"
                Case "centri"
                    ExpName = "Centrifugation"
                Case "PorousPlate"
                    ExpName = "Porous Plate"
                Case Else
                    ExpName = .ExperimentType
            End Select
            I = I + 1
            balise(I) = "displacement:" & vbTab & .DisplacementType & vbTab & ExpName
            ' Gravity experiments write their tilt angle in degrees instead of the gravity type,
            ' so row 2 holds one or the other.
            Select Case .ExperimentType
                Case "gravity"
                    I = I + 1
                    B = Factor_Unit("angle", "degree")
                    ' A unit factor below 1e-30, including zero or a negative one, falls back to 1
                    ' so the SI value is written unconverted rather than dividing by zero.
                    If B < 1.0E-30 Then B = 1
                    V = .Angle_SI / B
                    balise(I) = "angle:" & vbTab & Format(V, .Angle_F) & vbTab & "deg."
                Case Else
                    I = I + 1
                    balise(I) = "gravity:" & vbTab & .GravityType
            End Select

            B = Factor_Unit("pressure", .ExternalPressure_Unit)
            If B < 1.0E-30 Then B = 1
            V = .ExternalPressure_SI / B
            I = I + 1
            balise(I) = "external pressure:" & vbTab & Format(V, .ExternalPressure_F) & vbTab & .ExternalPressure_Unit

            ' The r and n hybrid pressures share one unit, so both rows show the same unit text.
            B = Factor_Unit("pressure", .ExternalPressure_hybrid_Unit)
            If B < 1.0E-30 Then B = 1
            V = .ExternalPressure_hybrid_r_SI / B
            I = I + 1
            balise(I) = "external pressure hybrid_r:" & vbTab & Format(V, .ExternalPressure_hybrid_r_F) & vbTab & .ExternalPressure_hybrid_Unit

            B = Factor_Unit("pressure", .ExternalPressure_hybrid_Unit)
            If B < 1.0E-30 Then B = 1
            V = .ExternalPressure_hybrid_n_SI / B
            I = I + 1
            balise(I) = "external pressure hybrid_n:" & vbTab & Format(V, .ExternalPressure_hybrid_n_F) & vbTab & .ExternalPressure_hybrid_Unit

            ' A unit stored as "0.00" is replaced by "frac." inside TPF_flow itself, so the change
            ' persists after the save as well as feeding Factor_Unit.
            If .SatInit_Unit = "0.00" Then .SatInit_Unit = "frac."
            B = Factor_Unit("saturation", .SatInit_Unit)
            If B < 1.0E-30 Then B = 1
            V = .SatInit_SI / B
            I = I + 1
            balise(I) = "initial saturation:" & vbTab & Format(V, .SatInit_F) & vbTab & .SatInit_Unit

            If .SatImmobile_U = "0.00" Then .SatImmobile_U = "frac."
            B = Factor_Unit("saturation", .SatImmobile_U)
            If B < 1.0E-30 Then B = 1
            V = .SatImmobile_SI / B
            I = I + 1
            balise(I) = "third phase saturation:" & vbTab & Format(V, .SatImmobile_F) & vbTab & .SatImmobile_U
            Select Case .ExperimentType
                Case "centri"
                    ' If the input radius choice matches none of the three, no radius row is
                    ' written and the foot bath row moves up to index 8.
                    Select Case .Centri_InputRadius
                        Case "Rmax"
                            I = I + 1
                            V = .Centri_RadiusMax_SI / Factor_Unit("length", .Centri_L_Unit)
                            balise(I) = "R max:" & vbTab & Format(V, .Centri_RadiusMax_F) & vbTab & .Centri_L_Unit
                        Case "Rmin"
                            I = I + 1
                            V = .Centri_RadiusMin_SI / Factor_Unit("length", .Centri_L_Unit)
                            balise(I) = "R min:" & vbTab & Format(V, .Centri_RadiusMin_F) & vbTab & .Centri_L_Unit
                        Case "Ravg"
                            I = I + 1
                            ' The average radius is the mean of the SI bounds before unit
                            ' conversion, e.g. max 0.20 m and min 0.10 m give 0.15 m; it is
                            ' formatted with the minimum-radius format.
                            V = (.Centri_RadiusMax_SI + .Centri_RadiusMin_SI) * 0.5
                            V = V / Factor_Unit("length", .Centri_L_Unit)
                            balise(I) = "R average:" & vbTab & Format(V, .Centri_RadiusMin_F) & vbTab & .Centri_L_Unit
                    End Select
                    I = I + 1
                    V = .Centri_Plaque_SI / Factor_Unit("length", .Centri_L_Unit)
                    balise(I) = "foot bath e:" & vbTab & Format(V, .Centri_Plaque_F) & vbTab & .Centri_L_Unit
                    I = I + 1
                    V = .Centri_FreeLevel_SI / Factor_Unit("length", .Centri_L_Unit)
                    balise(I) = "R liquid:" & vbTab & Format(V, .Centri_FreeLevel_F) & vbTab & .Centri_L_Unit
                Case "PorousPlate"
                    Label(0) = "plate in:"
                    Label(1) = "plate out:"
                    Label(2) = "K (" & .PorousPlate_Perm_U & ")" & vbTab & "length (" & .PorousPlate_Length_U & ")"
                    ' J = 0 fills the inlet row and J = 1 the outlet row; each gains a
                    ' permeability column then a length column, e.g. "plate out:", tab, K, tab,
                    ' length.
                    For J = 0 To 1
                        V = .PorousPlate_Perm_SI(J) / Factor_Unit("permeability", .PorousPlate_Perm_U)
                        Label(J) = Label(J) & vbTab & Format(V, .PorousPlate_Perm_F(J))
                        V = .PorousPlate_Length_SI(J) / Factor_Unit("length", .PorousPlate_Length_U)
                        Label(J) = Label(J) & vbTab & Format(V, .PorousPlate_Length_F(J))
                    Next
                    ' One plate writes the header and only the outlet row; two plates write the
                    ' header, inlet and outlet; anything else writes a single "no plates" row.
                    Select Case .PorousPlate_Type
                        Case "one plate"
                            I = I + 1
                            balise(I) = "one plate:" & vbTab & Label(2)
                            I = I + 1
                            balise(I) = Label(1)
                        Case "two plates"
                            I = I + 1
                            balise(I) = "two plates:" & vbTab & Label(2)
                            I = I + 1
                            balise(I) = Label(0)
                            I = I + 1
                            balise(I) = Label(1)
                        Case Else
                            I = I + 1
                            balise(I) = "no plates"
                    End Select
                    ' Leaving here keeps the array at eleven slots with unused trailing entries
                    ' left empty, and writes no resistance rows for porous plate experiments.
                    Exit Sub
            End Select
            ' Resistances are written only when positive, as raw SI values with a fixed "1/m3"
            ' label. ReDim Preserve sizes the array to exactly I, which trims unused slots, e.g.
            ' to nine entries after a gravity layout, or grows it past index 10 after centrifuge
            ' rows.
            If .Resistance_In_SI > 0 Then
                I = I + 1
                ReDim Preserve balise(I)
                V = .Resistance_In_SI
                balise(I) = "resitance in:" & vbTab & Format(V, .Resistance_In_F) & vbTab & "1/m3"
            End If
            ' When both resistances are positive, the outlet row follows the inlet row at the next
            ' index.
            If .Resistance_out_SI > 0 Then
                I = I + 1
                ReDim Preserve balise(I)
                V = .Resistance_out_SI
                balise(I) = "resitance out:" & vbTab & Format(V, .Resistance_out_F) & vbTab & "1/m3"
            End If
        End With
    End Sub
#End Region
    Private Sub TPFSaveAscii_JBN(ByRef balise() As String)
        ' Four slots hold header, injection type, pressure or rate, and breakthrough time; when
        ' data set 42 has no points the caller receives four empty entries.
        ReDim balise(3)
        If VAR_DataPoints(42).NbPoints <= 0 Then Exit Sub
        I = 0
        balise(I) = "JBN"
        Dim V As Double
        With JBN_CalculKr
            I = I + 1
            balise(I) = "Injection:" & vbTab & .ExperimentType
            ' An injection type that is neither constant pressure nor constant rate adds no row,
            ' so breakthrough time lands at index 2 and index 3 stays empty.
            Select Case .ExperimentType
                Case "constant pressure"
                    I = I + 1
                    V = .CstPressure_SI / Factor_Unit("pressure", .CstPressure_U)
                    balise(I) = "pressure" & vbTab & Format(V, .CstPressure_F) & vbTab & .CstPressure_U
                Case "constant rate"
                    I = I + 1
                    V = .CstRate_SI / Factor_Unit("flowrate", .CstRate_U)
                    balise(I) = "rate" & vbTab & Format(V, .CstRate_F) & vbTab & .CstRate_U
            End Select
        End With
        ' Breakthrough time comes from the flow settings rather than from the JBN calculation
        ' object.
        With TPF_flow
            I = I + 1
            V = .BT_Time_SI / Factor_Unit("time", .BT_Time_U)
            balise(I) = "breakthrough time" & vbTab & Format(V, .BT_Time_F) & vbTab & .BT_Time_U
        End With
    End Sub
    Private Sub TPFSaveAscii_KrCorey(ByRef balise() As String, _
                                      ByRef InfoRef As InfoProperties, ByRef CoreyRef As PowerFit, ByRef ModCoreyRef As ModPowerFit, ByRef fctLETRef As LETFIT, _
                                      ByRef InfoNonRef As InfoProperties, ByRef CoreyNonRef As PowerFit, ByRef ModCoreyNonRef As ModPowerFit, ByRef fctLETNonRef As LETFIT)
        ' Preserve keeps existing entries up to index 8; index 0 is never written here, so
        ' whatever the caller stored there survives. Nine slots hold analytical type, saturation
        ' min and max, fluid names and the four parameter rows.
        ReDim Preserve balise(8)
        Dim V, B As Double
        Dim Corey(2 - 1) As PowerFit
        Dim ModCorey(2 - 1) As ModPowerFit
        Dim fctLET(2 - 1) As LETFIT
        Dim Info(2 - 1) As InfoProperties
        ' The reference set goes to index 0 and the non-reference set to index 1, so the loop at
        ' the end can handle both fluids by J.
        Info(0) = InfoRef.Clone
        Info(1) = InfoNonRef.Clone
        Corey(0) = CoreyRef.Clone
        Corey(1) = CoreyNonRef.Clone
        ModCorey(0) = ModCoreyRef.Clone
        ModCorey(1) = ModCoreyNonRef.Clone
        fctLET(0) = fctLETRef.Clone
        fctLET(1) = fctLETNonRef.Clone

        I = 1
        balise(I) = "analytical type:" & vbTab & Info(0).Analytical_Type
        ' Every "power" in the line, in any case, becomes "Corey", so "modified Power" is written
        ' as "modified Corey"; a trailing tab is appended.
        balise(I) = Replace(balise(I), "power", "Corey", 1, -1, CompareMethod.Text) & vbTab
        If TPF_Defaut.RelPerm.Sat_U = "0.00" Then TPF_Defaut.RelPerm.Sat_U = "frac."
        B = Factor_Unit("saturation", TPF_Defaut.RelPerm.Sat_U)
        ' The saturation range comes from the reference fluid's fit only, converted with the
        ' default relative-permeability saturation unit.
        With Info(0)
            V = .LowerX_Values_SI / B
            I = I + 1
            balise(I) = "Sat min:" & vbTab & Format(V, .LowerX_Value_F) & vbTab & TPF_Defaut.RelPerm.Sat_U
            V = .LargerX_Values_SI / B
            I = I + 1
            balise(I) = "Sat max:" & vbTab & Format(V, .LargerX_Value_F) & vbTab & TPF_Defaut.RelPerm.Sat_U
        End With

        I = I + 1
        ' The leading tab leaves the label column blank so the two fluid names sit above the two
        ' value columns.
        balise(I) = vbTab & GEN_Defaut.RefFluid.Name & vbTab & GEN_Defaut.NonRefFluid.Name
        I = I + 1
        ' Row labels follow the reference fit type only; a non-reference fit of another model
        ' still puts its values under these labels.
        Select Case Info(0).Analytical_Type
            Case "LET", "Kr LET"
                balise(I) = "Kr max:"
                balise(I + 1) = "L:"
                balise(I + 2) = "E:"
                balise(I + 3) = "T:"
            Case Else
                balise(I) = "Kr max:"
                balise(I + 1) = "alpha:"
                balise(I + 2) = "H:"
                balise(I + 3) = "V:"
        End Select

        ' Each pass appends one tab-prefixed column to the four parameter rows, reference first,
        ' writing the SI values with default number formatting.
        For J As Integer = 0 To 1
            Select Case Info(J).Analytical_Type
                Case "modified Power"
                    With ModCorey(J)
                        balise(I) = balise(I) & vbTab & .YMax_SI
                        balise(I + 1) = balise(I + 1) & vbTab & .Alpha_SI
                        balise(I + 2) = balise(I + 2) & vbTab & .H_SI
                        balise(I + 3) = balise(I + 3) & vbTab & .V_SI
                    End With
                Case "LET", "Kr LET"
                    With fctLET(J)
                        balise(I) = balise(I) & vbTab & .YMax_SI
                        balise(I + 1) = balise(I + 1) & vbTab & .L_SI
                        balise(I + 2) = balise(I + 2) & vbTab & .E_SI
                        balise(I + 3) = balise(I + 3) & vbTab & .T_SI
                    End With
                Case "power"
                    With Corey(J)
                        balise(I) = balise(I) & vbTab & .YMax_SI
                        balise(I + 1) = balise(I + 1) & vbTab & .Alpha_SI
                        ' The power fit has only Kr max and alpha, so the H and V rows get empty
                        ' cells to keep the columns aligned.
                        balise(I + 2) = balise(I + 2) & vbTab
                        balise(I + 3) = balise(I + 3) & vbTab
                    End With
                ' An unrecognised fit type adds empty cells to all four rows, keeping the other
                ' fluid's column in place.
                Case Else
                    balise(I) = balise(I) & vbTab
                    balise(I + 1) = balise(I + 1) & vbTab
                    balise(I + 2) = balise(I + 2) & vbTab
                    balise(I + 3) = balise(I + 3) & vbTab
            End Select
        Next

    End Sub
End Module
