' Builds the display labels for every function index and manages two kinds of linked data series,
' all through shared globals (TwoPhaseFlow, VAR_DataPoints, VAR_InfoProperties and the current
' index Indice). TPF_Fonction_Name writes a label into each slot of TwoPhaseFlow.Fonction_Name,
' many of them built from RefFluid.Name and NonRefFluid.Name. Slots 32–37 and 68–93 are then
' relabelled according to GEN_Info.SousCategorie, and every label up to GEN_IndexMax is copied
' into VAR_InfoProperties. Because fluid names are read at call time, the labels only reflect the
' current names after a fresh call. TPF_Load_Saturations takes the saturation series at Indice,
' derives its partner series and restores Indice afterwards. TPF_LoadData_Pressure_Verif rejects a
' third pressure series when the other two are already filled.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Math
Partial Public Module TPF_Fonctions

    ''' <summary>
    ''' Labels are only ever assigned here, never cleared, so a slot that no branch writes keeps
    ''' whatever it held before the call.
    ''' </summary>
    Public Sub TPF_Fonction_Name()
        Dim i As Integer
        With TwoPhaseFlow
            .Fonction_Name(1) = "CapPressure"
            .Fonction_Name(2) = "Kr " & RefFluid.Name
            .Fonction_Name(3) = "Kr " & NonRefFluid.Name
            .Fonction_Name(4) = "RelPerm_S"
            .Fonction_Name(5) = "Optimization"
            .Fonction_Name(6) = "FracFlow"
            .Fonction_Name(7) = "DPressure " & RefFluid.Name
            .Fonction_Name(8) = "Dpressure " & NonRefFluid.Name
            .Fonction_Name(9) = "DPressure"
            .Fonction_Name(10) = "VolOut " & RefFluid.Name
            .Fonction_Name(11) = "VolOut " & NonRefFluid.Name
            .Fonction_Name(12) = "VolOut"
            .Fonction_Name(13) = "VolIn " & RefFluid.Name
            .Fonction_Name(14) = "VolIn " & NonRefFluid.Name
            .Fonction_Name(15) = "VolIn"
            .Fonction_Name(16) = "RateIn " & RefFluid.Name
            .Fonction_Name(17) = "RateIn " & NonRefFluid.Name
            .Fonction_Name(18) = "RateIn"
            .Fonction_Name(19) = "PressureOut " & RefFluid.Name
            .Fonction_Name(20) = "PressureOut " & NonRefFluid.Name
            .Fonction_Name(21) = "PressureOut"
            .Fonction_Name(22) = "PressureIn " & RefFluid.Name
            .Fonction_Name(23) = "PressureIn " & NonRefFluid.Name
            .Fonction_Name(24) = "PressureIn"
            .Fonction_Name(25) = "RateOut " & RefFluid.Name
            .Fonction_Name(26) = "RateOut " & NonRefFluid.Name
            .Fonction_Name(27) = "RateOut"
            .Fonction_Name(28) = "sat(Pc) centri"
            .Fonction_Name(29) = "Pc(sat) centri"
            .Fonction_Name(30) = "sat(speed) centri"
            ' Slot 31 is not written on this common path; only the two centrifuge branches below
            ' fill it. Slots 32–37 get generic labels here that the CentriVinci, CentriDAQ and
            ' DarcyCap branches then overwrite.
            .Fonction_Name(32) = RefFluid.Name & " saturation profiles"
            .Fonction_Name(33) = "PressProf " & RefFluid.Name
            .Fonction_Name(34) = "PressProf " & NonRefFluid.Name
            .Fonction_Name(35) = "PressProf"
            .Fonction_Name(36) = "SatProf " & RefFluid.Name
            .Fonction_Name(37) = "SatProf " & NonRefFluid.Name
            .Fonction_Name(38) = NonRefFluid.Name & " saturation profiles"
            .Fonction_Name(39) = "SatInit " & RefFluid.Name
            .Fonction_Name(40) = "SatInit " & NonRefFluid.Name
            .Fonction_Name(41) = "SatInit"
            .Fonction_Name(42) = "Sat(t)"
            .Fonction_Name(43) = "Kr " & RefFluid.Name
            .Fonction_Name(44) = "Kr " & NonRefFluid.Name
            .Fonction_Name(45) = "Kr " & RefFluid.Name & "/Kr " & NonRefFluid.Name
            .Fonction_Name(46) = "Kr " & NonRefFluid.Name & "/Kr " & RefFluid.Name
            .Fonction_Name(47) = "Kr " & RefFluid.Name & "/Kr " & NonRefFluid.Name
            .Fonction_Name(48) = "Kr " & NonRefFluid.Name & "/Kr " & RefFluid.Name
            .Fonction_Name(49) = RefFluid.Name & " pressure profiles"
            .Fonction_Name(50) = NonRefFluid.Name & " pressure profiles"
            .Fonction_Name(51) = "capillary pressure"
            .Fonction_Name(52) = "Kr " & RefFluid.Name
            .Fonction_Name(53) = "Kr " & NonRefFluid.Name
            .Fonction_Name(54) = "relative permeability"
            .Fonction_Name(55) = "times for optimization"
            .Fonction_Name(56) = "fractional flow"
            .Fonction_Name(57) = "Kr " & RefFluid.Name & "/Kr " & NonRefFluid.Name
            .Fonction_Name(58) = "Kr " & NonRefFluid.Name & "/Kr " & RefFluid.Name
            .Fonction_Name(59) = "Pc centri"
            .Fonction_Name(60) = RefFluid.Name & " average saturation <sat>"
            .Fonction_Name(61) = " outlet lag time"
            .Fonction_Name(64) = " simulation time indice"
            .Fonction_Name(65) = " inlet pressure (in end-piece)"
            .Fonction_Name(66) = " outlet pressure (in end-piece)"
            .Fonction_Name(67) = " rotation speed"

            ' Option Compare Text makes these string matches case-insensitive, so "centridaq"
            ' selects the CentriDAQ branch just like "CentriDAQ".
            Select Case GEN_Info.SousCategorie
                Case "CentriVinci"
                    ' Each of the six core holders gets five labels spaced six slots apart; for
                    ' example, i = 1 writes slots 68, 32, 74, 80 and 86. Sample_CentriDAQ is
                    ' zero-based, so holder i reads element i - 1, and the array must have at
                    ' least six entries.
                    For i = 1 To 6
                        .Fonction_Name(67 + i) = "distance - CoreHolder " & i & " " & Sample_CentriDAQ(i - 1).Name
                        .Fonction_Name(31 + i) = "corrected distance - CoreHolder " & i & " " & Sample_CentriDAQ(i - 1).Name
                        .Fonction_Name(73 + i) = "produced volume - CoreHolder " & i & " " & Sample_CentriDAQ(i - 1).Name
                        .Fonction_Name(79 + i) = "<" & RefFluid.Name & " saturation> - CoreHolder " & i & " - " & Sample_CentriDAQ(i - 1).Name
                        .Fonction_Name(85 + i) = "Entry Capillary pressure - CoreHolder " & i & " " & Sample_CentriDAQ(i - 1).Name
                    Next i
                Case "CentriDAQ"
                    For i = 1 To 6
                        .Fonction_Name(67 + i) = "measured volume - CoreHolder " & i & " " & Sample_CentriDAQ(i - 1).Name
                        .Fonction_Name(31 + i) = "corrected volume - CoreHolder " & i & " " & Sample_CentriDAQ(i - 1).Name
                        .Fonction_Name(73 + i) = "produced volume - CoreHolder " & i & " " & Sample_CentriDAQ(i - 1).Name
                        .Fonction_Name(79 + i) = "average ref saturation - CoreHolder " & i & " " & Sample_CentriDAQ(i - 1).Name
                        .Fonction_Name(85 + i) = "Entry Capillary pressure - CoreHolder " & i & " " & Sample_CentriDAQ(i - 1).Name
                    Next i
                Case "DarcyCap"
                    .Fonction_Name(32) = "raw mass"
                    .Fonction_Name(33) = "corrected mass for temperature"
                    .Fonction_Name(34) = "saturation"
                    .Fonction_Name(35) = "pressure P1"
                    .Fonction_Name(36) = "pressure P2"

                    ' Each channel gets a display slot at 67 + i and a record slot N further on,
                    ' where N is the channel count. With N = 10, display labels land in slots
                    ' 68–77 and record labels in 78–87. Slots 88 and 89 are written after the
                    ' loop, so they replace any channel label that reaches them, which happens
                    ' once N is 11 or more.
                    For i = 1 To DAQ_Misc.DAQ.Total_NumberChannels

                        .Fonction_Name(67 + i) = DAQ_Misc.Channel(i).Name & " - display"
                        .Fonction_Name(67 + i + DAQ_Misc.DAQ.Total_NumberChannels) = DAQ_Misc.Channel(i).Name & " - record"
                    Next


                    .Fonction_Name(88) = "control panel - display"
                    .Fonction_Name(89) = "control panel - record"

                    .Fonction_Name(90) = "S(LogP)"
                    .Fonction_Name(91) = "dS/sP(r)"
                    .Fonction_Name(92) = "psd(r)"
                    .Fonction_Name(93) = "dS/dlogP(r)"

                ' Every sub-category other than the three named ones gets these fixed
                ' fluid-property and salinity labels in slots 68–87.
                Case Else
                    .Fonction_Name(68) = NonRefFluid.Name & " viscosity"
                    .Fonction_Name(69) = RefFluid.Name & " viscosity"
                    .Fonction_Name(70) = "IFT"
                    .Fonction_Name(71) = "Sor(Nc)"
                    .Fonction_Name(72) = NonRefFluid.Name & " Kr max"
                    .Fonction_Name(73) = RefFluid.Name & " Kr max"
                    .Fonction_Name(74) = "Rk(Crp)"
                    .Fonction_Name(75) = RefFluid.Name & " Kr at low salinity"
                    .Fonction_Name(76) = RefFluid.Name & " Kr at high salinity"
                    .Fonction_Name(77) = NonRefFluid.Name & " Kr at low salinity"
                    .Fonction_Name(78) = NonRefFluid.Name & " Kr at high salinity"
                    .Fonction_Name(79) = "Kr at low and high salinity"
                    .Fonction_Name(80) = "Pc at low salinity"
                    .Fonction_Name(81) = "Pc at high salinity"
                    .Fonction_Name(82) = "Pc at low and high salinity"
                    .Fonction_Name(83) = "weighting factor vs concentration for Kr Ref Interpolation"
                    .Fonction_Name(84) = "weighting factor vs concentration for Kr NonRef Interpolation"
                    .Fonction_Name(85) = "weighting factor vs concentration for Pc Interpolation"
                    .Fonction_Name(86) = "Nc profiles"
                    .Fonction_Name(87) = RefFluid.Name & " viscosity"
            End Select

            ' These are assigned after the Select, so they apply to every sub-category and replace
            ' any label a branch put in slot 92 or 93.
            .Fonction_Name(92) = "Hysteresis Pc" ' kr d  hyst
            .Fonction_Name(93) = "Hysteresis Pc" ' kr i  hyst
            .Fonction_Name(94) = "Pc Porous Plate"
            ' Slot 95 reuses the porous-plate label of slot 94 instead of having text of its own.
            .Fonction_Name(95) = .Fonction_Name(94)
            .Fonction_Name(96) = "porosity profile" 'sizing
            .Fonction_Name(97) = "permeability profile" 'sizing
            .Fonction_Name(98) = "welge production"

            .Fonction_Name(99) = "gas rate at average pressure"

            .Fonction_Name(100) = RefFluid.Name & " volume balance" 'tubing
            .Fonction_Name(101) = NonRefFluid.Name & " volume balance"

            .Fonction_Name(102) = "temperature"

            .Fonction_Name(103) = "control panel"

            .Fonction_Name(104) = "VolOut tubing " & RefFluid.Name
            .Fonction_Name(105) = "VolOut tubing " & NonRefFluid.Name
            .Fonction_Name(106) = "VolOut tubing total"
            .Fonction_Name(107) = "balance VolOut tubing " & RefFluid.Name
            .Fonction_Name(108) = "balance VolOut tubing " & NonRefFluid.Name

            .Fonction_Name(109) = "CapPressure liquid"

            .Fonction_Name(110) = "RelPerm_S liquid"

            .Fonction_Name(111) = "SatProf liquid" & RefFluid.Name

            .Fonction_Name(112) = RefFluid.Name & " liquid average saturation <sat>"
            .Fonction_Name(113) = NonRefFluid.Name & " average saturation <sat>"

            .Fonction_Name(114) = "abscissas of the pressure sensors"
            ' Reference-fluid sensor labels start at slot 115, and non-reference labels follow
            ' Psensor_Max slots later. With Psensor_Max = 20, these fill slots 115–134 and
            ' 135–154, ending just before the fixed label at 155. Str puts a leading space before
            ' a positive number, so Str(1) gives " 1" and the label reads "... sensor 1".
            For i = 115 To 114 + TPF_flow.Psensor_Max
                .Fonction_Name(i) = RefFluid.Name & " pressure - sensor" & Str(i - 114)
                .Fonction_Name(i + TPF_flow.Psensor_Max) = NonRefFluid.Name & " pressure - sensor" & Str(i - 114)
            Next i

            .Fonction_Name(155) = "electrode abscissas"
            .Fonction_Name(156) = "Vpower(t)"
            .Fonction_Name(157) = "V(x) or R(x) - saturated sample"
            .Fonction_Name(158) = "Rload(t)"
            .Fonction_Name(159) = "Current I(t)"
            .Fonction_Name(160) = "time for V(x,t) or R(x,t)"
            .Fonction_Name(161) = "V(x,t) or R(x,t)"
            .Fonction_Name(162) = "<sat>(t) from RI"
            ' Slots 163–177 hold fifteen labels, running from "S from RI 1" to "S from RI 15".
            For i = 163 To 177
                .Fonction_Name(i) = "S from RI " & Str(i - 162)
            Next i


            .Fonction_Name(178) = "alkali"
            .Fonction_Name(179) = "surfactant"
            .Fonction_Name(180) = "polymer"
            .Fonction_Name(181) = "salinity 1"
            .Fonction_Name(182) = "salinity 2"
            .Fonction_Name(183) = "salinity 3"
            ' Slots 184–189 are derived from the chemical names in slots 178–183; for example,
            ' slot 184 becomes "alkali concentration profiles".
            For i = 184 To 189
                .Fonction_Name(i) = .Fonction_Name(i - 6) & " concentration profiles"
            Next i

            ' Slots 190–195 reach back 12 slots, so they read the same six chemical names in
            ' 178–183.
            For i = 190 To 195
                .Fonction_Name(i) = .Fonction_Name(i - 12) & " Inlet concentration"
            Next i

            ' Slots 196–201 reach back 18 slots, again reading slots 178–183.
            For i = 196 To 201
                .Fonction_Name(i) = .Fonction_Name(i - 18) & " outlet concentration"
            Next i

            ' This loop has to come after the three derived loops, because it rewrites slots
            ' 178–183 in place. If it ran first, the profile, inlet and outlet labels would all
            ' start with "time for". After it runs, slot 178 reads "time for alkali concentration
            ' profiles".
            For i = 178 To 183
                .Fonction_Name(i) = "time for " & .Fonction_Name(i) & " concentration profiles"
            Next i

            ' This writes 70 labels with suffixes 1 to 70. ToString adds no leading space, unlike
            ' Str above, so slot 202 ends in "- 1".
            For i = 202 To 271
                .Fonction_Name(i) = "Pc for composite/porous plate - " & (i - 201).ToString()
            Next i

            ' Fonction_Name and VAR_InfoProperties both need to reach index GEN_IndexMax, and any
            ' slot this method never assigned is copied across unassigned.
            For i = 1 To GEN_IndexMax
                VAR_InfoProperties(i).Name = TwoPhaseFlow.Fonction_Name(i)
            Next i

        End With
    End Sub

    ''' <summary>
    ''' The series at the global Indice is the input, and the partner slot's data is overwritten
    ''' with values computed as 1 - S - SatImmobile_SI. Slot 111 instead becomes slot 36 shifted up
    ''' by SatImmobile_SI. Calls that happen partway through run while Indice still points at the
    ''' partner slot.
    ''' </summary>
    Public Sub TPF_Load_Saturations()

        Dim i As Integer
        ' Indice is a shared global that gets redirected to the partner slot below, so its
        ' starting value is kept here and restored at the end.
        Dim IndiceInitial As Integer = Indice
        Dim j As Integer

        ' Saturations come in fixed pairs (36/37, 39/40, 32/38), and Indice is switched to the
        ' partner slot; slot 111 is rebuilt in place from 36, and any other index leaves without
        ' changing anything.
        Select Case IndiceInitial

            Case 36, 39
                Indice = IndiceInitial + 1

            Case 37, 40
                Indice = IndiceInitial - 1

            Case 32
                Indice = IndiceInitial + 6

            Case 38
                Indice = IndiceInitial - 6

            Case 111
                Indice = IndiceInitial

            Case Else
                Exit Sub

        End Select

        ' The whole series is cloned first, so the partner gets the same point count, profile
        ' count and X values before its Y values are overwritten. For 32 and 38 this clone is the
        ' only data change, so the partner ends up an exact copy. For 111, Indice equals
        ' IndiceInitial, so this clones the series onto itself and the next block replaces it
        ' anyway.
        VAR_DataPoints(Indice) = VAR_DataPoints(IndiceInitial).Clone

        Select Case IndiceInitial

            Case 36, 37
                With VAR_DataPoints(IndiceInitial)

                    For j = 1 To .NbProfils
                        For i = 1 To .NbPoints
                            ' Each profile value becomes the complementary saturation minus the
                            ' immobile saturation; for example, S = 0.7 with SatImmobile_SI = 0.1
                            ' gives 0.2.
                            VAR_DataPoints(Indice).Values_Profils_Y(i, j) = 1 - .Values_Profils_Y(i, j) - TPF_flow.SatImmobile_SI
                        Next i
                    Next j

                End With

                ' Only the profile pair 36/37 copies the info properties across and relabels them,
                ' using the partner slot's entry in Fonction_Name. TPF_Fonction_Name therefore has
                ' to have run first.
                VAR_InfoProperties(Indice) = VAR_InfoProperties(IndiceInitial).Clone

                VAR_InfoProperties(Indice).Name = TwoPhaseFlow.Fonction_Name(Indice).Clone

            Case 111

                VAR_DataPoints(IndiceInitial) = VAR_DataPoints(36).Clone
                With VAR_DataPoints(IndiceInitial)

                    For j = 1 To .NbProfils
                        For i = 1 To .NbPoints
                            ' Values are read from slot 36 rather than from the fresh clone, which
                            ' holds the same numbers; for example, 0.6 with SatImmobile_SI = 0.1
                            ' becomes 0.7.
                            .Values_Profils_Y(i, j) = VAR_DataPoints(36).Values_Profils_Y(i, j) + TPF_flow.SatImmobile_SI
                        Next i
                    Next j

                End With

                VAR_InfoProperties(IndiceInitial) = VAR_InfoProperties(36).Clone
                VAR_InfoProperties(IndiceInitial).Name = TwoPhaseFlow.Fonction_Name(IndiceInitial)

            Case 39, 40

                With VAR_DataPoints(IndiceInitial)
                    For i = 1 To .NbPoints
                        ' Only row 2 of Values_SI is rewritten, so the other rows keep the values
                        ' cloned from the source. The info properties of slots 39 and 40 are left
                        ' untouched.
                        VAR_DataPoints(Indice).Values_SI(2, i) = 1 - .Values_SI(2, i) - TPF_flow.SatImmobile_SI
                    Next i
                    GEN_DataPoints_to_EditPoints()

                End With

            Case 32, 38
                GEN_DataPoints_to_EditPoints()

        End Select

        ' Restoring Indice makes the partner switch invisible to callers, whichever Select branch
        ' ran.
        Indice = IndiceInitial
    End Sub

    ''' <summary>
    ''' The three pressure slots are 65 for inlet, 66 for outlet and 9 for differential. Loading any
    ''' one of them fails when both of the other two already have points. succes starts False and is
    ''' set True only once the check passes, so every early exit reports failure. An Indice outside
    ''' these three always passes.
    ''' </summary>
    Public Sub TPF_LoadData_Pressure_Verif(ByRef succes As Boolean)

        Dim buf As String = ""

        succes = False

        buf = "error: you cannot enter as input data the inlet, outlet and differencial pressure"

        Select Case Indice

            Case 65
                ' For example, with Indice = 65 the load is refused only if slots 66 and 9 both
                ' hold points; one filled partner is not enough. And evaluates both sides, but
                ' both are plain property reads.
                If VAR_DataPoints(66).NbPoints > 0 And VAR_DataPoints(9).NbPoints > 0 Then
                    MsgBox(buf)
                    Exit Sub
                End If
            Case 66
                If VAR_DataPoints(65).NbPoints > 0 And VAR_DataPoints(9).NbPoints > 0 Then
                    MsgBox(buf)
                    Exit Sub
                End If
            Case 9
                If VAR_DataPoints(66).NbPoints > 0 And VAR_DataPoints(65).NbPoints > 0 Then
                    MsgBox(buf)
                    Exit Sub
                End If
        End Select

        succes = True

    End Sub

End Module
