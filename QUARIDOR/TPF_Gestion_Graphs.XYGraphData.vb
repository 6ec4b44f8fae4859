' Builds the provisional plot data for one XY graph, chosen through the shared Indice, by
' converting stored SI values into that graph's display units. Each series (editor or measured
' points, block boundaries, sensor and electrode positions, an analytical curve, fit knots and
' simulation results) is written into GEN_GraphData_prov after GEN_Efface_GraphData_Prov has
' cleared it. While it works, the routine points Indice at a reference graph (36, 39 or 60) for
' property and data lookups, then writes the requested graph number back before most exits. Option
' Compare Text makes the unit, unit-type and heterogeneity string tests case-insensitive.
Option Compare Text

Imports Microsoft.VisualBasic.PowerPacks
Imports QUARIDOR.QUARIDOR_Auth
Imports System.Math
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports System.ComponentModel


Partial Module TPF_Gestion_Graphs

    '*************************************************************************************************
    '* 
    '*  ROUTINES DE CALCUL GENERALES
    '* 
    '*************************************************************************************************

#Region "routines de Gestion des élements du type GraphData"

    ''' <summary>
    ''' The caller must set Indice to the graph number first. Every displayed value is computed as
    ''' SI value times the reciprocal unit factor minus the unit shift.
    ''' </summary>
    Sub TPF_Calcul_GraphData_XY()

        ' calcule les datas du graphe GraphData en XY
        Dim GraphNum As Integer

        Dim minx As Double
        Dim maxx As Double
        Dim lx As Double
        Dim xadim As Double
        Dim Pres_Analytical As Double
        Dim Valid_Analytical As Boolean

        Dim i As Integer
        Dim j As Integer
        Dim iProfil As Integer
        Dim NbProfils As Integer
        Dim NbPoints As Integer
        Dim NbPoints_Data As Integer
        Dim iPoint As Integer
        Dim iColumn As Integer
        Dim iProfilData As Integer
        Dim iPointData As Integer
        Dim t As Double

        Dim Code_err As String = ""

        Dim x As Double
        Dim y As Double
        Dim UnitXFactor As Double
        Dim UnitYFactor As Double
        Dim UnitZFactor As Double
        Dim xshift As Double
        Dim yshift As Double
        Dim Value_x As Double
        Dim Value_y As Double
        Dim Value_z As Double
        Dim Alphap As Single
        Dim Valid As Boolean
        Dim valid1 As Boolean
        Dim tadim As Double
        Dim tmin As Double
        Dim tmax As Double
        Dim ltot As Double
        Dim tReal As Double
        Dim ypi As Double
        Dim iBloc As Integer
        Dim NbColumns As Integer
        Dim Value As Double
        Dim REF_Value As Double
        Dim Zmin As Double
        Dim LZ As Double
        Dim SwirrNW As Double
        Dim R_satGas_SI As Double
        Dim ymin As Double
        Dim ymax As Double
        Dim Ly As Double

        ' With On Error Resume Next, a runtime error such as an index outside an array skips to
        ' the next statement instead of stopping, so a series can be left partly filled.
        On Error Resume Next

        ' Indice 0 means no graph is selected, so nothing is cleared or computed.
        If Indice = 0 Then
            Exit Sub
        End If

        ' GraphNum keeps the requested graph because Indice is reassigned below. It selects the
        ' display settings and the simulation series, and it is written back into Indice before
        ' returning.
        GraphNum = Indice

        ' A pore-volume dimensionless X axis is handled entirely by a separate routine, but only
        ' when the sample pore volume is positive. Otherwise the ordinary SI conversion below is
        ' used.
        If (VAR_InfoGraph_XY(Indice).UnitX = "adim (PoreVol)") And (Sample.PoreVolume_SI > 1.0E-30) Then
            TPF_Calcul_GraphData_XY_adim_time()
            Exit Sub
        End If

        ' The immobile saturation is used below to shift the saturation axes of graphs 37, 40 and
        ' 111.
        SwirrNW = TPF_flow.SatImmobile_SI

        ' efface les graphData
        GEN_Efface_GraphData_Prov()

        ' Both unit-factor checks show this same message.
        Code_err = "error in unit factor - TPF_Calcul_GraphData_XY"

        With VAR_InfoGraph_XY(Indice)

            ' facteurs de conversion de l'unité SI
            If .UnitXFactor > 1.0E-30 Then
                ' The reciprocal is stored so that every later conversion is a multiplication. A
                ' factor of 0.01 becomes 100, so 0.05 SI displays as 5 when the shift is 0.
                UnitXFactor = 1.0 / .UnitXFactor
            Else
                ' A zero or negative factor would divide by zero, so a message is shown and values
                ' are left unscaled.
                MsgBox(Code_err)
                UnitXFactor = 1.0
            End If

            If .UnitYFactor > 1.0E-30 Then
                UnitYFactor = 1.0 / .UnitYFactor
            Else
                MsgBox(Code_err)
                UnitYFactor = 1.0
            End If

            xshift = .UnitXshift
            yshift = .UnitYshift

            ' Coordonnées éventuellement inversées pour les saturations=1-Sw

            Select Case Indice

                ' The Y axis is flipped so these profiles show 1 - Swirr - S. With the shift
                ' rewritten this way, the displayed y equals U*(1 - Swirr - y) minus the original
                ' shift. For example, Swirr 0.2, y 0.5, U 1 and no shift plot as 0.3.
                Case 37, 40 ' profils de saturation , profils de saturation normés
                    yshift = -UnitYFactor * (1.0 - SwirrNW) + yshift
                    UnitYFactor = -UnitYFactor
                ' This case adds the immobile saturation instead: the displayed y equals U*(y +
                ' Swirr) minus the shift, so 0.5 with Swirr 0.2 plots as 0.7.
                Case 111
                    yshift = -UnitYFactor * SwirrNW + yshift
                    UnitYFactor = UnitYFactor
            End Select

            ' facteurs de conversion de l'unité INTENSIVE (Z) SI
            Select Case GraphNum
                ' Profile graphs carry each profile's time as a Z quantity. An empty Z unit
                ' defaults to "min", and the factor and shift are refreshed from the unit tables
                ' and written back into the graph settings. A non-positive factor leaves Z
                ' unscaled.
                Case 33 To 37, 86, 111, 184 To 189
                    If .UnitZ = "" Then .UnitZ = "min"
                    .UnitZFactor = Factor_Unit(.UnitZ_Type, .UnitZ)
                    If .UnitZFactor > 1.0E-30 Then
                        UnitZFactor = 1.0 / .UnitZFactor
                    Else
                        UnitZFactor = 1.0
                    End If
                    .UnitZshift = Shift_Unit(.UnitZ_Type, .UnitZ, 0)
            End Select

            ' graphe de référence pour les propriétés
            Select Case GraphNum
                ' Indice is redirected to the graph whose properties and stored data this one
                ' reuses. Until it is restored, VAR_InfoProperties, VAR_DataPoints and
                ' VAR_EditPoints are read at that reference index.
                Case 37, 111
                    Indice = 36
                Case 40
                    Indice = 39
                Case 112, 113
                    Indice = 60
            End Select

            With VAR_DisplayGraph_XY(GraphNum)
                ' When AutoX is set, the X range is the reference graph's data extent. Otherwise
                ' it is the user's limits, which are already in SI.
                If .AutoX Then
                    minx = VAR_InfoProperties(Indice).LowerX_Values_SI
                    maxx = VAR_InfoProperties(Indice).LargerX_Values_SI
                Else
                    minx = .MinX_SI
                    maxx = .MaxX_SI
                End If

                ' vérifie si unité d'espace définie
                Select Case GraphNum
                    ' For time-based graphs, an automatic range is stretched to cover the whole
                    ' flow duration. An empty range falls back to zero up to the larger of the
                    ' data maximum and the duration.
                    Case 1 To 9, 11 To 18, 20 To 22, 24 To 27, 55, 60, 61, 65 To 85, 99 To 101, 104 To 108, 112 To 113, 115 To 177, 190 To 201
                        If .AutoX Then
                            minx = VAR_InfoProperties(Indice).LowerX_Values_SI
                            If TPF_flow.Duration_SI > maxx Then maxx = TPF_flow.Duration_SI
                        End If
                        If (maxx - minx) < 0.0000000001 Then
                            minx = 0.0
                            maxx = VAR_InfoProperties(Indice).LargerX_Values_SI
                            If TPF_flow.Duration_SI > maxx Then maxx = TPF_flow.Duration_SI
                        End If
                    ' Spatial profiles with an empty range fall back to zero up to the sample
                    ' length. If that length is also zero, the routine shows a message, restores
                    ' Indice and stops.
                    Case 33 To 37, 39, 40, 86, 96, 97, 111, 184 To 189
                        If (maxx - minx) < 0.0000000001 Then
                            minx = 0.0
                            maxx = Sample.Length_SI
                        End If
                        If (maxx - minx) < 0.000000000000000000000000000001 Then
                            MsgBox(" error: sample length is not defined")
                            Indice = GraphNum
                            Exit Sub
                        End If
                End Select
                lx = maxx - minx
                ' A graph outside both lists that still has an empty range stops here, because lx
                ' sets the analytical sampling step.
                If lx < 1.0E-30 Then
                    Indice = GraphNum
                    Exit Sub
                End If
            End With

            ' le nombre de points par profil éventuellement interpolés
            With GEN_GraphData_prov

                NbProfils = VAR_DataPoints(Indice).NbProfils
                ' A graph with no recorded profile count is treated as a single profile.
                If NbProfils = 0 Then NbProfils = 1

                ' A single profile is taken from the editor points. Rows 1 and 2 are converted X
                ' and Y, and row 3 is copied unchanged.
                If NbProfils = 1 Then

                    ' un seul profil
                    ' on considère le fichier de points editor
                    NbPoints = VAR_EditPoints(Indice).NbPoints
                    .EditPoints_NbPoints = NbPoints
                    If NbPoints = 0 Then
                    Else
                        ReDim .EditPoints_Value(3, NbPoints)
                        For iPoint = 1 To NbPoints
                            .EditPoints_Value(1, iPoint) = VAR_EditPoints(Indice).Values_SI(1, iPoint) * UnitXFactor - xshift
                            .EditPoints_Value(2, iPoint) = VAR_EditPoints(Indice).Values_SI(2, iPoint) * UnitYFactor - yshift
                            .EditPoints_Value(3, iPoint) = VAR_EditPoints(Indice).Values_SI(3, iPoint)
                        Next
                    End If
                Else

                    ' plusieurs profils
                    ' le nombre de points par profil éventuellement interpolés
                    NbPoints = VAR_DataPoints(Indice).NbPoints

                    ' With several profiles, each profile is one column of the X, Y and code
                    ' arrays, and all columns share the same point count.
                    .EditPoints_NbCurves = NbProfils

                    .EditPoints_NbPoints = NbPoints

                    If NbPoints = 0 Then
                    Else

                        ReDim .EditPoints_Value_X(NbPoints, NbProfils)
                        ReDim .EditPoints_Value_Y(NbPoints, NbProfils)
                        ReDim .EditPoints_Value_Code(NbPoints, NbProfils)

                        For iProfil = 1 To NbProfils
                            For iPoint = 1 To NbPoints
                                .EditPoints_Value_X(iPoint, iProfil) = VAR_DataPoints(Indice).Values_Profils_X(iPoint, iProfil) * UnitXFactor - xshift
                                .EditPoints_Value_Y(iPoint, iProfil) = VAR_DataPoints(Indice).Values_Profils_Y(iPoint, iProfil) * UnitYFactor - yshift
                                .EditPoints_Value_Code(iPoint, iProfil) = VAR_DataPoints(Indice).Values_Profils_Code(iPoint, iProfil)
                            Next
                        Next

                        ReDim .EditPoints_Value(3, NbProfils)

                        ' iColumn chooses the data set that holds one Z value (a time) per
                        ' profile. Graphs 184 to 189 read data sets 178 to 183; for example, 184
                        ' reads 178.
                        Select Case GraphNum
                                ' on vérifie que l'on a des données en pression ou saturation terminales
                            Case 33
                                iColumn = 49
                            Case 34
                                iColumn = 50
                            Case 35
                            Case 36, 111
                                iColumn = 32
                            Case 37
                                iColumn = 38
                            Case 184 To 189
                                iColumn = GraphNum - 6
                            Case Else
                                REM non traité
                        End Select

                        If UnitZFactor > 1.0E-30 Then

                            ' The per-profile times are copied into row 2 of EditPoints_Value only
                            ' when that data set has exactly one point per profile. When the
                            ' counts differ, row 2 stays at its cleared value.
                            If VAR_DataPoints(iColumn).NbPoints = NbProfils Then
                                For iProfil = 1 To NbProfils
                                    .EditPoints_Value(2, iProfil) = (VAR_DataPoints(iColumn).Values_SI(2, iProfil) * UnitZFactor) - VAR_InfoGraph_XY(GraphNum).UnitZshift
                                Next
                            End If
                        End If
                        ' Indice is set back to the displayed graph once the multi-profile points
                        ' have been copied.
                        Indice = GraphNum
                    End If
                End If

                ' fichier de BlocTimes
                If VAR_InfoGraph_XY(Indice).UnitX_type = "time" Then
                    tmin = 0.0
                    ' Graph 61 builds block boundaries by adding up block durations. Durations of
                    ' 10 and 20 with factor 1 and no shift give 10 and 30. Other time graphs take
                    ' the stored block times as they are.
                    If Indice = 61 Then

                        NbPoints = TPF_flow.BlocTime_Nb
                        .BlocTimes_NbPoints = NbPoints
                        If NbPoints = 0 Then
                        Else
                            ReDim .BlocTimes_Value(NbPoints, 0)
                            For iPoint = 1 To NbPoints
                                .BlocTimes_Value(iPoint, 0) = tmin + TPF_flow.BlocTime_1_SI(iPoint) * UnitXFactor - xshift
                                tmin = .BlocTimes_Value(iPoint, 0)
                            Next
                        End If
                    Else
                        NbPoints = GEN_Info.BlocTimes_Nb
                        .BlocTimes_NbPoints = NbPoints
                        If NbPoints = 0 Then

                        Else
                            ReDim .BlocTimes_Value(NbPoints, 0)
                            For iPoint = 1 To NbPoints
                                .BlocTimes_Value(iPoint, 0) = GEN_Info.BlocTimes_T(iPoint) * UnitXFactor - xshift
                            Next
                        End If
                    End If
                End If


                ' fichier de BlocLengths
                If VAR_InfoGraph_XY(Indice).UnitX_type = "length" Then
                    tmin = 0.0
                    ' On length axes, BlocTimes_Value is reused to hold block boundaries,
                    ' accumulated from the lengths in data set 96 for composite or porous-plate
                    ' samples. Any other sample gets a count of zero and a one-element array.
                    Select Case Sample.Heterogeneity
                        Case "composite", "PorousPlate"

                            NbPoints = VAR_DataPoints(96).NbPoints
                            .BlocTimes_NbPoints = NbPoints
                            If NbPoints = 0 Then
                            Else
                                ReDim .BlocTimes_Value(NbPoints, 0)
                                For iPoint = 1 To NbPoints
                                    .BlocTimes_Value(iPoint, 0) = tmin + VAR_DataPoints(96).Values_SI(1, iPoint) * UnitXFactor - xshift
                                    tmin = .BlocTimes_Value(iPoint, 0)
                                Next
                            End If
                        Case Else
                            .BlocTimes_NbPoints = 0
                            ReDim .BlocTimes_Value(1, 0)
                    End Select
                End If

                ' emplacement des capteurs de pression
                If VAR_InfoGraph_XY(Indice).UnitX_type = "length" Then
                    ' Sensor positions from data set 114 are converted directly, not accumulated,
                    ' because tmin stays zero. An empty list still gets a one-element array.
                    tmin = 0.0
                    NbPoints = VAR_DataPoints(114).NbPoints
                    .Psensors_NbPoints = NbPoints
                    If NbPoints = 0 Then
                        ReDim .Psensors_Value(1)
                    Else
                        ReDim .Psensors_Value(NbPoints)
                        For iPoint = 1 To NbPoints
                            .Psensors_Value(iPoint) = tmin + VAR_DataPoints(114).Values_SI(1, iPoint) * UnitXFactor - xshift
                        Next
                    End If
                End If

                ' emplacement des electrodes
                If VAR_InfoGraph_XY(Indice).UnitX_type = "length" Then
                    ' Electrode positions come from data set 155 and follow the same rules as the
                    ' sensors.
                    tmin = 0.0
                    NbPoints = VAR_DataPoints(155).NbPoints
                    .Electrodes_NbPoints = NbPoints
                    If NbPoints = 0 Then
                        ReDim .Electrodes_Value(1)
                    Else
                        ReDim .Electrodes_Value(NbPoints)
                        For iPoint = 1 To NbPoints
                            .Electrodes_Value(iPoint) = tmin + VAR_DataPoints(155).Values_SI(1, iPoint) * UnitXFactor - xshift
                        Next
                    End If
                End If

                ' points analytiques
                ' on calcule une solution analytique (lorsque cela existe) avec
                ' un profil constitué par défaut de 50 points

                iProfil = Indice
                ' iProfil only saves Indice here, so that it can be restored after the analytical
                ' loop.
                NbPoints = VAR_DisplayGraph_XY(GraphNum).Analytical_NbPoints
                ' A graph with no configured analytical point count uses 50 points.
                If NbPoints = 0 Then NbPoints = 50
                .Analytical_NbPoints = 0
                ReDim .Analytical_Value(3, 1)

                If (GraphNum = 36) Or (GraphNum = 37) Or (GraphNum = 111) Then
                    ' profil solution de la saturation réduite = f(x,t)
                    Indice = 39
                End If

                For iPoint = 1 To NbPoints
                    ' Points are spread evenly from minx to maxx. Math.Max keeps the divisor at
                    ' least 1, so a single point sits at minx. For example, minx 0, lx 0.098 and
                    ' 50 points give a step of 0.002.
                    x = minx + (iPoint - 1) * lx / Math.Max(NbPoints - 1, 1)

                    ' abscisse adimensionnelle
                    xadim = GEN_Calcul_XAdim(x)

                    ' Only positions whose dimensionless abscissa lies within 0 to 1, and whose
                    ' analytical result is flagged valid, are kept.
                    If xadim >= 0.0 Then
                        If xadim <= 1.0 Then
                            ' abscisse adimensionnelle dans le domaine
                            ' point du graphe analytique
                            Calcul_Analytical(xadim, Pres_Analytical, Valid_Analytical)
                            If Valid_Analytical Then
                                .Analytical_NbPoints = .Analytical_NbPoints + 1
                                ' The array grows by one column per accepted point. ReDim Preserve
                                ' allows this because only the last dimension changes. Row 3 is
                                ' set to 1 for each kept point.
                                ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)
                                .Analytical_Value(1, .Analytical_NbPoints) = x * UnitXFactor - xshift
                                .Analytical_Value(2, .Analytical_NbPoints) = Pres_Analytical * UnitYFactor - yshift
                                .Analytical_Value(3, .Analytical_NbPoints) = 1.0
                            End If
                        End If
                    End If
                Next

                ' retour au paramètre graphique
                Indice = iProfil

                ' courbe representant les valeurs "aux noeuds" dans le cas d'une régression linéaire

                If VAR_InfoProperties(Indice).Analytical_Type = "linear" Then

                    ' avec simplification : on ne trace que les données x,y
                    NbPoints = VAR_SplinesFit_Linear(Indice).NbNoeuds
                    ' Linear-fit knots keep only their abscissa, converted from dimensionless to
                    ' real position. Y is -yshift, which is the display value of zero, so the
                    ' knots sit on the baseline.
                    .Knots_NbPoints = NbPoints

                    If NbPoints > 0 Then

                        ReDim .Knots_Value(2, NbPoints)

                        For iPoint = 1 To NbPoints
                            xadim = VAR_SplinesFit_Linear(Indice).XNoeuds(iPoint)
                            .Knots_Value(1, iPoint) = GEN_Calcul_XReal(xadim) * UnitXFactor - xshift
                            .Knots_Value(2, iPoint) = -yshift
                        Next
                    End If
                End If

                ' courbe representant les valeurs "aux noeuds" dans le cas d'un lissage
                If VAR_InfoProperties(Indice).Analytical_Type = "splines" Then

                    ' avec simplification : on ne trace que les données x,y
                    NbPoints = VAR_splinesfit(Indice).NbNoeuds
                    ' Spline knots follow the same layout. If the fit type is neither linear nor
                    ' splines, the knot count keeps its cleared value.
                    .Knots_NbPoints = NbPoints
                    If NbPoints > 0 Then

                        ReDim .Knots_Value(2, NbPoints)

                        For iPoint = 1 To NbPoints
                            xadim = VAR_splinesfit(Indice).XNoeuds(iPoint)
                            .Knots_Value(1, iPoint) = GEN_Calcul_XReal(xadim) * UnitXFactor - xshift
                            .Knots_Value(2, iPoint) = -yshift
                        Next
                    End If
                End If

                ' points simulation à l'issue du process de calcul
                Select Case GraphNum
                    ' Time-series graphs get one simulated curve: X comes from the acquisition
                    ' times and Y from Result_vs_Time at row Indice.
                    Case 1 To 27, 60 To 61, 65 To 85, 99 To 101, 104 To 108, 112 To 113, 115 To 154, 190 To 201

                        ' When nothing was acquired, the simulation fields keep the values set
                        ' when the data were cleared.
                        NbPoints = TPF_Simul.Result_NbPoints_Acquis
                        If NbPoints = 0 Then
                        Else
                            .Simulation_NbPoints = NbPoints
                            ReDim .Simulation_Value_X(NbPoints, 1)
                            ReDim .Simulation_Value_Y(NbPoints, 1)
                            ReDim .Simulation_Value_Code(NbPoints, 1)
                            For iPoint = 1 To NbPoints
                                tReal = TPF_Simul.Result_Time(iPoint)
                                .Simulation_Value_X(iPoint, 1) = tReal * UnitXFactor - xshift
                                Value_y = TPF_Simul.Result_vs_Time(Indice, iPoint)
                                .Simulation_Value_Y(iPoint, 1) = Value_y * UnitYFactor - yshift
                                .Simulation_Value_Code(iPoint, 1) = 1.0
                            Next
                        End If
                    Case 96, 97 ' profils des pressions et saturations
                        NbPoints = TPF_Simul.Nb_Mailles
                        If NbPoints = 0 Then
                        Else
                            ' Property profiles use Nb_Mailles + 2 positions read from
                            ' Result_Space.
                            NbPoints = TPF_Simul.Nb_Mailles + 2
                            .Simulation_NbPoints = NbPoints
                            ReDim .Simulation_Value_X(NbPoints, 1)
                            ReDim .Simulation_Value_Y(NbPoints, 1)
                            ReDim .Simulation_Value_Code(NbPoints, 1)
                            ' For heterogeneous samples, Calcul_Analytical writes the property at
                            ' each position straight into the Y array, and that value is then
                            ' converted in place.
                            Select Case TPF_Simul.Heterogeneity
                                Case "profiles", "composite", "PorousPlate"
                                    For iPoint = 1 To NbPoints
                                        .Simulation_Value_X(iPoint, 1) = TPF_Simul.Result_Space(iPoint) * UnitXFactor - xshift
                                        xadim = GEN_Calcul_XAdim(TPF_Simul.Result_Space(iPoint))
                                        GEN_Fonctions.Calcul_Analytical(xadim, .Simulation_Value_Y(iPoint, 1), Valid_Analytical)
                                        .Simulation_Value_Y(iPoint, 1) = .Simulation_Value_Y(iPoint, 1) * UnitYFactor - yshift
                                        .Simulation_Value_Code(iPoint, 1) = 1
                                    Next
                                Case Else
                                    ' In VB, True is -1, so -(Indice = 96) is 1 for graph 96 and 0
                                    ' otherwise. Graph 96 therefore plots the porosity and graph
                                    ' 97 the permeability, each as a constant line.
                                    Value_y = -(Indice = 96) * Sample.Porosity_SI - (Indice = 97) * Sample.Permeability_SI
                                    For iPoint = 1 To NbPoints
                                        .Simulation_Value_X(iPoint, 1) = TPF_Simul.Result_Space(iPoint) * UnitXFactor - xshift
                                        .Simulation_Value_Y(iPoint, 1) = Value_y * UnitYFactor - yshift
                                        .Simulation_Value_Code(iPoint, 1) = 1
                                    Next
                            End Select
                        End If
                    Case 33 To 37, 111, 184 To 189, 86
                        ' Each acquisition time gives one simulated profile of Nb_Mailles + 2
                        ' positions, and the Y source is chosen by GraphNum.
                        NbProfils = TPF_Simul.Result_NbPoints_Acquis
                        If NbProfils = 0 Then
                        Else
                            NbPoints = TPF_Simul.Nb_Mailles
                            .Simulation_NbPoints = NbPoints + 2
                            .Simulation_NbCurves = NbProfils
                            ReDim .Simulation_Value_X(NbPoints + 2, NbProfils)
                            ReDim .Simulation_Value_Y(NbPoints + 2, NbProfils)
                            ReDim .Simulation_Value_Code(NbPoints + 2, NbProfils)
                            For iProfil = 1 To NbProfils
                                For iPoint = 1 To NbPoints + 2
                                    tReal = TPF_Simul.Result_Space(iPoint)
                                    .Simulation_Value_X(iPoint, iProfil) = tReal * UnitXFactor - xshift
                                    Select Case GraphNum
                                        Case 33
                                            Value_y = TPF_Simul.Result_PressProf_Ref(iPoint, iProfil)
                                        Case 34
                                            Value_y = TPF_Simul.Result_PressProf_NonRef(iPoint, iProfil)
                                        Case 35
                                            Value_y = TPF_Simul.Result_PressProf(iPoint, iProfil)
                                        Case 36, 37, 111
                                            Value_y = TPF_Simul.Result_SatProfRef(iPoint, iProfil)
                                        Case 184 To 189
                                            ' GraphNum - 184 selects component 0 to 5 of
                                            ' Result_CProf.
                                            Value_y = TPF_Simul.Result_CProf(GraphNum - 184, iPoint, iProfil)
                                        Case 86
                                            Value_y = TPF_Simul.Result_NcProf(iPoint, iProfil)
                                    End Select
                                    .Simulation_Value_Y(iPoint, iProfil) = Value_y * UnitYFactor - yshift
                                    .Simulation_Value_Code(iPoint, iProfil) = 1.0
                                Next
                            Next

                            ' Row 2 of Simulation_Value receives each profile's acquisition time
                            ' in Z units, using the same layout as EditPoints_Value. It stays zero
                            ' if the Z factor is not positive.
                            ReDim .Simulation_Value(3, NbProfils)

                            If UnitZFactor > 1.0E-30 Then

                                ' temps de chaque profil simulé
                                For iProfil = 1 To NbProfils
                                    .Simulation_Value(2, iProfil) = (TPF_Simul.Result_Time(iProfil) * UnitZFactor) - VAR_InfoGraph_XY(GraphNum).UnitZshift
                                Next

                            End If

                        End If

                End Select

            End With

        End With

        ' Indice is restored on the normal path, so the caller sees the graph it asked for.
        Indice = GraphNum

    End Sub

#End Region

End Module
