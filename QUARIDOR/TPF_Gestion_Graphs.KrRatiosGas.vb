' Builds the point tables for relative-permeability ratio graphs and for the gas fractional-flow
' graph, and writes them into VAR_GraphData for one graph index. Each curve routine sweeps the
' saturation range covered by property entries 2 and 3 of VAR_InfoProperties. It clips that range
' to the display's X window, which is either automatic or user set. At each point it evaluates
' both curves through GEN_Calcul_XAdim and Calcul_Analytical and appends only the points that
' pass. The shared Indice is switched to 2 and then 3 around those calls and set back to the graph
' index at the end, and the gas routines plot against the mirrored saturation 1 - S -
' SatImmobile_SI. A last routine flags open simulation graphs after a save.
Partial Module TPF_Gestion_Graphs
    '------------------------------------------------------------------------------------------------
    ' Routine TPF_Calcul_GraphData_Rapports_Kr
    '
    ' Module Gestion des Graphiques
    '
    ' Mise a jour des données : cas des rapports de perméabilités relatives 
    '------------------------------------------------------------------------------------------------
    ' Modifs : 18/11/2008 
    '------------------------------------------------------------------------------------------------
    Public Sub TPF_Calcul_GraphData_Rapports_Kr(ByRef Save_indice As Integer)

        ' Save_indice selects the graph: 47 divides the entry 2 result by the entry 3 result, and
        ' 48 divides the other way. Results go to VAR_GraphData(Save_indice), with the saturation
        ' itself, converted to display units, as X.
        Dim PasGraphX As Double
        Dim PasGraphY As Double
        Dim MinX As Double
        Dim MaxX As Double
        Dim DeltaX As Double
        Dim MinY As Double
        Dim MaxY As Double
        Dim DeltaY As Double
        Dim NbPoints As Integer
        Dim CompPoints As Integer
        Dim Pas As Integer
        Dim Xcurrent As Double
        Dim XAdim As Double
        Dim XSI As Double
        Dim Ycurrent As Double
        Dim Analytical_Valid_XY As Boolean
        Dim Beta As Double
        Dim PermT As Double
        Dim PermW As Double
        Dim PermNW As Double
        Dim PermG As Double
        Dim Diviseur As Double
        Dim Message As String = ""


        '---------------------------------------------------------
        ' Indices
        '---------------------------------------------------------
        Indice = Save_indice

        ' The same text is shown for any non-positive X unit factor, and the routine then carries
        ' on with a factor of 1 rather than dividing by zero.
        Message = "error in unit factor, will continue with 1 check the definition of units"

        '---------------------------------------------------------
        ' Recuperation des infos varx et vary
        ' NB : varx convertit la donnée en SI et vary converti la donnée dans l'unité de xIn
        '---------------------------------------------------------
        With VAR_InfoGraph_XY(Save_indice)

            '---------------------------------------------------------
            ' On recupere le facteur de conversion de X
            '---------------------------------------------------------
            If .UnitXFactor > 0.000000000000000000000000000001 Then
                ' PasGraphX converts SI values to display units. For example, a UnitXFactor of
                ' 0.01 gives 100, so an SI saturation of 0.35 is stored as 35.
                PasGraphX = 1 / (.UnitXFactor)
            Else
                MsgBox(Message)
                PasGraphX = 1
            End If

        End With

        '---------------------------------------------------------
        ' Determination de DeltaY (bornes des array Analytical dans l'unite de xIn
        '---------------------------------------------------------
        MinY = VAR_InfoProperties(2).LowerX_Values_SI

        ' MinY..MaxY is the union of the ranges of property entries 2 and 3, so the sweep covers
        ' wherever either curve is defined. For example, 0.2–0.7 and 0.1–0.8 give 0.1–0.8.
        If VAR_InfoProperties(3).LowerX_Values_SI < MinY Then
            MinY = VAR_InfoProperties(3).LowerX_Values_SI
        End If

        MaxY = VAR_InfoProperties(2).LargerX_Values_SI
        If VAR_InfoProperties(3).LargerX_Values_SI > MaxY Then
            MaxY = VAR_InfoProperties(3).LargerX_Values_SI
        End If

        '---------------------------------------------------------
        ' On determine MinX et MaxX (en SI)
        '---------------------------------------------------------
        With VAR_DisplayGraph_XY(Save_indice)

            ' With AutoX the display window equals the sweep range, so no point is clipped.
            ' Otherwise the stored SI limits clip the sweep.
            If .AutoX = True Then
                MinX = MinY
                MaxX = MaxY
            Else
                MinX = .MinX_SI
                MaxX = .MaxX_SI
            End If

        End With

        DeltaX = MaxX - MinX

        ' A reversed or near-empty window falls back to 0..1, so the clipping tests below still
        ' have a usable range.
        If DeltaX < 0.0000000001 Then
            MinX = 0
            MaxX = 1
            DeltaX = 1
        End If

        DeltaY = MaxY - MinY


        ' If both property ranges collapse to one value there is nothing to sweep, and the routine
        ' returns with VAR_GraphData untouched and Indice at Save_indice.
        If Math.Abs(DeltaY) < 0.000000000000000000000000000001 Then
            Exit Sub
        End If

        '---------------------------------------------------------
        ' On calcule les coordonnées
        '---------------------------------------------------------
        NbPoints = VAR_DisplayGraph_XY(Save_indice).Analytical_NbPoints
        CompPoints = 0
        ' A point count of 0 means unset and becomes 50.
        If NbPoints = 0 Then NbPoints = 50

        ' The table is reset before the sweep to a count of 0 and a single column, so if no point
        ' passes, the graph gets an empty curve instead of the previous data.
        VAR_GraphData(Save_indice).Analytical_NbPoints = 0
        ReDim VAR_GraphData(Save_indice).Analytical_Value(3, 1)

        For Pas = 1 To NbPoints

            ' Even spacing: with MinY 0.2, MaxY 0.8 and 50 points, step 26 gives 0.2 + 25×0.6/49 ≈
            ' 0.506, while the first and last steps are pinned to exactly 0.2 and 0.8.
            Ycurrent = MinY + ((Pas - 1) * DeltaY) / ((NbPoints - 1))
            ' 08/11/2010 :Pour contourner le pb d'arrondi à 1.0000000000000002 / 1 en YW, pour supp. le 2 ou 4 derniers points
            If Pas = 1 Then Ycurrent = MinY
            If Pas = NbPoints Then Ycurrent = MaxY

            'Calcul des coordonnées du point dans le repère actif SI
            If Ycurrent < MinX Then
                ' Points outside the display window are skipped without being counted, so the
                ' stored count can be smaller than NbPoints.
                GoTo GR_Suivant
            End If

            If Ycurrent > MaxX Then
                GoTo GR_Suivant
            End If

            ' Both curves are evaluated at the same saturation, with Indice at 2 for the first
            ' call and 3 for the second. If either call reports the point invalid, the point is
            ' dropped.
            Indice = 2
            XAdim = GEN_Calcul_XAdim(Ycurrent)
            Call Calcul_Analytical(XAdim, PermW, Analytical_Valid_XY)
            '---------------------------------------------------------
            ' Si Valid_XY est "false" alors on n'affiche pas le point 
            '---------------------------------------------------------
            If Analytical_Valid_XY = False Then GoTo GR_Suivant

            Indice = 3
            XAdim = GEN_Calcul_XAdim(Ycurrent)
            Call Calcul_Analytical(XAdim, PermNW, Analytical_Valid_XY)
            '---------------------------------------------------------
            ' Si Valid_XY est "false" alors on n'affiche pas le point 
            '---------------------------------------------------------
            If Analytical_Valid_XY = False Then GoTo GR_Suivant

            ' The 1e-10 floor keeps the divisor away from zero. A point where the dividing curve
            ' is at or below it is skipped rather than plotted as a huge ratio.
            Select Case Save_indice
                Case 47
                    'relperm Eau / HC
                    If (PermNW < 0.0000000001) Then GoTo GR_Suivant
                    Beta = PermW / PermNW
                Case 48
                    If (PermW < 0.0000000001) Then GoTo GR_Suivant
                    Beta = PermNW / PermW
            End Select

            ' Columns start at 1: row 1 holds X in display units, row 2 the ratio, and row 3 a
            ' constant 1. ReDim Preserve can only grow the last dimension, which is why points are
            ' columns, and the count is updated in step with the array.
            CompPoints = CompPoints + 1
            VAR_GraphData(Save_indice).Analytical_NbPoints = CompPoints
            ReDim Preserve VAR_GraphData(Save_indice).Analytical_Value(3, CompPoints)
            VAR_GraphData(Save_indice).Analytical_Value(1, CompPoints) = PasGraphX * (Ycurrent)
            VAR_GraphData(Save_indice).Analytical_Value(2, CompPoints) = Beta
            VAR_GraphData(Save_indice).Analytical_Value(3, CompPoints) = 1

GR_Suivant:

        Next Pas

        ' The last evaluation left Indice at 3, so it is set back to the graph index for the
        ' caller.
        Indice = Save_indice

    End Sub

    '------------------------------------------------------------------------------------------------
    ' Routine "TPF_Calcul_GraphData_FracFlow_Gaz" 
    '
    ' 		"fracflow"	            - Fractional flow 			
    '
    ' Module Gestion des Graphiques
    '
    ' Mise a jour des données : cas des fractional flow
    '------------------------------------------------------------------------------------------------
    Public Sub TPF_Calcul_GraphData_FracFlow_Gaz()

        ' Builds the gas fractional-flow curve and three edit points. The edit points are the
        ' curve's start, the point where a straight line from that start touches the curve, and
        ' the place where that line reaches a fraction of 1. Gas relative permeability comes from
        ' property entry 2 and the other phase from entry 3.
        Dim Indice_init As Integer
        Dim PasGraphx As Double
        Dim PasGraphy As Double
        Dim Shift_X As Double
        Dim Shift_Y As Double
        Dim Xmin As Double
        Dim Xmax As Double
        Dim DeltaX As Double
        Dim Xmin1 As Double
        Dim Xmax1 As Double
        Dim DeltaX1 As Double
        Dim Xmin2 As Double
        Dim Xmax2 As Double
        Dim DeltaX2 As Double
        Dim Xlow As Double
        Dim Xhigh As Double
        Dim Ymin As Double
        Dim Ymax As Double
        Dim DeltaY As Double
        Dim NbPoints As Integer
        Dim Inbpoints As Integer
        Dim Inbcurvepoints As Integer
        Dim Pas As Integer
        Dim i As Integer
        Dim Xcurrent As Double
        Dim XAdim As Double
        Dim Xsi() As Double
        Dim Fracflow As Double
        Dim Krggas As Double
        Dim Krgco As Double
        Dim Valid_XY As Boolean
        Dim id As Integer
        Dim idex As Integer
        Dim Fg As Double
        Dim PermGxsiG As Double
        Dim SwImmo As Double
        Dim VisGas As Double
        Dim VisCo As Double
        Dim Numerateur As Double
        Dim Denominateur As Double
        Dim Dfgdsge As Double
        Dim Dfgdw As Double
        Dim Dsgdw As Double
        Dim Dfgdsg As Double
        Dim Xpte As Double
        Dim Fgpte As Double
        Dim Dfgdsgpte As Double
        Dim Pentem1 As Double
        Dim Pentep1 As Double
        Dim Pentec As Double
        Dim Fgt1() As Double
        Dim Message As String = ""


        '---------------------------------------------------------
        ' On enregistre l'indice d'origine
        '---------------------------------------------------------
        Indice = 56
        ' Indice is fixed to 56 here, so this routine always fills VAR_GraphData(56), whatever
        ' Indice held on entry.
        Indice_init = Indice

        ' Saturations are mirrored on the X axis as 1 - S - SwImmo, and the two viscosities weight
        ' the mobilities in the fractional-flow formula below.
        SwImmo = TPF_flow.SatImmobile_SI
        VisGas = RefFluid.Viscosity_SI
        VisCo = NonRefFluid.Viscosity_SI
        Message = "error in unit factor, will continue with 1 check the definition of units"

        With VAR_InfoGraph_XY(Indice)
            '---------------------------------------------------------
            ' On recupere les facteurs de conversion de X et Y
            '---------------------------------------------------------
            If .UnitXFactor > 0.000000000000000000000000000001 Then
                ' Each factor is checked separately, so a bad Y factor shows the message a second
                ' time.
                PasGraphx = 1 / (.UnitXFactor)
            Else
                MsgBox(Message)
                PasGraphx = 1
            End If
            If .UnitYFactor > 0.000000000000000000000000000001 Then
                PasGraphy = 1 / (.UnitYFactor)
            Else
                MsgBox(Message)
                PasGraphy = 1
            End If
            ' variables du shift


            Shift_X = -(.UnitXshift)
            Shift_Y = -(.UnitYshift)
        End With

        '---------------------------------------------------------
        ' Determination des paramètres affectes par les shifts
        ' Parametres affectes : Xmin, Xmax et donc NbPoints  
        '---------------------------------------------------------

        Xmin1 = VAR_InfoProperties(2).LowerX_Values_SI


        ' Xmin1..Xmax1 is the union of the two property ranges in the curves' own saturation,
        ' before mirroring.
        If (VAR_InfoProperties(3).LowerX_Values_SI < Xmin1) Then
            Xmin1 = VAR_InfoProperties(3).LowerX_Values_SI

        End If


        Xmax1 = VAR_InfoProperties(2).LargerX_Values_SI


        If (VAR_InfoProperties(3).LargerX_Values_SI > Xmax1) Then
            Xmax1 = VAR_InfoProperties(3).LargerX_Values_SI

        End If

        '---------------------------------------------------------
        ' On determine Xmin et Xmax (en SI)
        ' Shift de Xmin1 vers Xmax1 entre 0 et (1-SwImmo) donc Xmin=(1-Xmax1-SwImmo)         [*1]
        '                                        et Xmax=(1-Xmin1-SwImmo)                     [*2]
        '---------------------------------------------------------
        With VAR_DisplayGraph_XY(Indice_init)

            If .AutoX = True Then
                ' Mirroring swaps the ends. For example, Xmin1 0.1, Xmax1 0.7 and SwImmo 0.2 give
                ' a plotted window from 0.1 to 0.7.
                Xmin = 1 - Xmax1 - SwImmo           ' [*1]
                Xmax = 1 - Xmin1 - SwImmo           ' [*2]
            Else
                Xmin = .MinX_SI
                Xmax = .MaxX_SI
            End If

        End With

        DeltaX = Xmax - Xmin

        ' The threshold here is far smaller than in the ratio routines, so only a reversed or
        ' equal window resets to 0..1.
        If (DeltaX < 0.000000000000000000000000000001) Then
            Xmin = 0
            Xmax = 1
            DeltaX = 1
        End If


        DeltaX1 = Xmax1 - Xmin1

        ' With no spread in the property ranges there is no curve, and control jumps straight to
        ' building the edit points.
        If (Math.Abs(DeltaX1) < 0.000000000000000000000000000001) Then
            GoTo GR_Sortie
        End If

        '---------------------------------------------------------
        ' 2006/09/05
        ' On calcule les coordonnées
        ' Cause du pb : En fonction de L et pour un delta L, fractional flow peut passer d'un maximum pour une section au dessous si NbPoints pas assez grand
        '               et donc la courbe ne peut pas décrire ce phénomène; mais pas avoir Fgt1 en fonction de Fg
        '
        ' 1. Calculer avec NbPoints actuel
        ' 2. Detecter Xlow et Xhigh    si d(Fg/(Xmax-Xhigh)/dXhigh) > d(Fg/(Xmax-X)/dX)
        ' 3. Re-calculer pour Xlow <= X <= Xhigh avec 1000
        '
        '---------------------------------------------------------
        Inbpoints = 0
        ' Inbpoints counts stored points. Inbcurvepoints follows it and is the number of filled
        ' entries in Xsi and Fgt1 used by the tangent search.
        Inbcurvepoints = 0

        With VAR_GraphData(Indice)

            NbPoints = VAR_DisplayGraph_XY(Indice).Analytical_NbPoints
            If NbPoints = 0 Then NbPoints = 50

            .Analytical_NbPoints = 0
            ReDim .Analytical_Value(3, 1)

            For Pas = 1 To NbPoints

                ' The sweep walks the curves' saturation upward, so the plotted X, being its
                ' mirror, decreases along the table.
                Xcurrent = Xmin1 + ((Pas - 1) * DeltaX1) / ((NbPoints - 1))

                ' The window test uses the mirrored value because the display limits are in the
                ' plotted coordinate.
                If (1 - Xcurrent - SwImmo) < Xmin Then
                    GoTo GR_Suivant
                End If

                If (1 - Xcurrent - SwImmo) > Xmax Then
                    GoTo GR_Suivant
                End If

                Indice = 2
                XAdim = GEN_Calcul_XAdim(Xcurrent)
                Call Calcul_Analytical(XAdim, Krggas, Valid_XY)
                '---------------------------------------------------------
                ' Si Valid_XY est "false" alors on n'affiche pas le point 
                '---------------------------------------------------------
                If Valid_XY = False Then GoTo GR_Suivant

                ' Negative relative permeabilities are rejected as well as invalid results, so
                ' both mobilities are non-negative when the fraction is formed.
                If (Krggas < 0) Then GoTo GR_Suivant

                Indice = 3
                XAdim = GEN_Calcul_XAdim(Xcurrent)
                Call Calcul_Analytical(XAdim, Krgco, Valid_XY)
                '---------------------------------------------------------
                ' Si Valid_XY est "false" alors on n'affiche pas le point 
                '---------------------------------------------------------
                If Valid_XY = False Then GoTo GR_Suivant

                If (Krgco < 0) Then GoTo GR_Suivant


                ' The fraction is (Krggas/VisGas)/(Krggas/VisGas + Krgco/VisCo), with both terms
                ' multiplied by VisGas·VisCo. For example, Krggas 0.2, Krgco 0.4, VisCo 0.001 and
                ' VisGas 0.00002 give 0.0002/0.000208 ≈ 0.96.
                PermGxsiG = VisCo * Krggas
                Denominateur = VisCo * Krggas + VisGas * Krgco

                ' A zero denominator means neither phase moves, so the point is skipped and the
                ' division is never by zero.
                If (Denominateur < 0.000000000000000000000000000001) Then GoTo GR_Suivant

                Inbpoints = Inbpoints + 1
                .Analytical_NbPoints = Inbpoints
                ReDim Preserve .Analytical_Value(3, Inbpoints)

                ' The column layout matches the ratio tables: plotted X in display units,
                ' fractional flow, and a constant 1.
                .Analytical_Value(1, Inbpoints) = PasGraphx * (1 - Xcurrent - SwImmo)
                .Analytical_Value(2, Inbpoints) = PermGxsiG / Denominateur
                .Analytical_Value(3, Inbpoints) = 1

                Inbcurvepoints = Inbpoints
                ' Xsi and Fgt1 keep the unmirrored saturation and the fraction of each stored
                ' point, at the same index as its table column, for the tangent search.
                ReDim Preserve Xsi(Inbpoints)
                Xsi(Inbpoints) = Xcurrent
                ReDim Preserve Fgt1(Inbpoints)
                Fgt1(Inbpoints) = .Analytical_Value(2, Inbpoints)


GR_Suivant:

            Next Pas

        End With

        ' At least three points are needed because the refinement reaches back two samples from
        ' the current one.
        If (Inbcurvepoints < 3) Then GoTo GR_Sortie


        '       Liaison avec la courbe
        '---------------------------

        Xlow = Xsi(1)
        ' Xlow is the lowest stored saturation, and the tangent line is drawn from (Xlow, 0).
        Xhigh = Xsi(Inbcurvepoints)
        DeltaX2 = Xhigh - Xlow
        If (DeltaX2 < 0.0000000001) Then GoTo GR_Sortie

        ' The search runs only when the curve starts at essentially zero flow, so that the line
        ' from (Xlow, 0) begins on the curve.
        Pentem1 = Fgt1(1)
        Pentep1 = Fgt1(Inbcurvepoints)
        If (Pentem1 > 0.0000000001) Then GoTo GR_Sortie

        ' Pentec is the slope of the chord from the previous sample. Once the line from (Xlow, 0)
        ' to the current sample is steeper than that chord, the touching point is taken to lie
        ' between Xsi(i-2) and Xsi(i).
        For i = 2 To Inbcurvepoints
            Pentec = (Fgt1(i) - Fgt1(i - 1)) / (Xsi(i) - Xsi(i - 1))
            If Fgt1(i) / (Xsi(i) - Xlow) > Pentec Then

                ' That interval is resampled with 1000 points. Xpte and Fgpte start at the sample
                ' two steps back and always hold the previous fine point for the chord slope.
                NbPoints = 1000
                Xpte = Xsi(i - 2)
                Fgpte = Fgt1(i - 2)

                For Pas = 2 To NbPoints

                    ' Pas starts at 2 because step 1 would be Xsi(i-2) itself, which Xpte already
                    ' holds.
                    Xcurrent = Xsi(i - 2) + ((Pas - 1) * (Xsi(i) - Xsi(i - 2))) / (NbPoints - 1)

                    Indice = 2
                    XAdim = GEN_Calcul_XAdim(Xcurrent)
                    Call Calcul_Analytical(XAdim, Krggas, Valid_XY)
                    '---------------------------------------------------------
                    ' Si Valid_XY est "false" alors on n'affiche pas le point 
                    '---------------------------------------------------------
                    If Valid_XY = False Then GoTo GR_Suivant2

                    If (Krggas < 0) Then GoTo GR_Suivant2

                    Indice = 3
                    XAdim = GEN_Calcul_XAdim(Xcurrent)
                    Call Calcul_Analytical(XAdim, Krgco, Valid_XY)
                    '---------------------------------------------------------
                    ' Si Valid_XY est "false" alors on n'affiche pas le point 
                    '---------------------------------------------------------
                    If Valid_XY = False Then GoTo GR_Suivant2

                    If (Krgco < 0) Then GoTo GR_Suivant2


                    PermGxsiG = VisCo * Krggas
                    Denominateur = VisCo * Krggas + VisGas * Krgco

                    If (Denominateur < 0.000000000000000000000000000001) Then GoTo GR_Suivant2

                    ' This repeats the coarse test at fine resolution. The first fine point where
                    ' the line from (Xlow, 0) is steeper than the local chord becomes the tangent
                    ' point.
                    Pentec = ((PermGxsiG / Denominateur) - Fgpte) / (Xcurrent - Xpte)

                    If (PermGxsiG / Denominateur) / (Xcurrent - Xlow) > Pentec Then

                        Xpte = Xcurrent
                        Fgpte = PermGxsiG / Denominateur

                        ' Fg holds an X position, not a fraction: it is where the line from (Xlow,
                        ' 0) through the tangent point reaches 1. For example, Xlow 0.1, Xcurrent
                        ' 0.4 and a fraction of 0.6 give 0.1 + 0.3/0.6 = 0.6.
                        Fg = Xlow + (Xcurrent - Xlow) / (PermGxsiG / Denominateur)

                        ' This jump leaves both loops at the first tangent point found.
                        GoTo GR_Sortie

                    End If

                    ' A point that fails the test becomes the previous point for the next chord.
                    Xpte = Xcurrent
                    Fgpte = PermGxsiG / Denominateur

' Invalid fine points skip the update of Xpte, so the next chord spans back to the last valid
' point.
GR_Suivant2:

                Next Pas

            End If
        Next i


GR_Sortie:


        '           Definition des courbes etendues
        '                et des tables d'interpolation
        '-------------------------------------------------------

        With VAR_GraphData(Indice_init)

            ' The three edit points are the line's start at fraction 0, the tangent point, and the
            ' line's end at fraction 1. Each X is mirrored and converted the same way as the
            ' curve's X values.
            .EditPoints_NbPoints = 3
            ReDim .EditPoints_Value(3, 3)
            .EditPoints_Value(1, 1) = PasGraphx * (1 - Xlow - SwImmo)
            .EditPoints_Value(2, 1) = 0
            .EditPoints_Value(3, 1) = 1

            .EditPoints_Value(1, 2) = PasGraphx * (1 - Xpte - SwImmo)
            .EditPoints_Value(2, 2) = Fgpte
            .EditPoints_Value(3, 2) = 1

            .EditPoints_Value(1, 3) = PasGraphx * (1 - Fg - SwImmo)
            .EditPoints_Value(2, 3) = 1
            .EditPoints_Value(3, 3) = 1

        End With


        ' Indice is left at 56 on exit, whatever it held before the call.
        Indice = Indice_init

    End Sub

    '------------------------------------------------------------------------------------------------
    ' Routine TPF_Calcul_GraphData_Rapports_Kr_Gaz
    '
    ' Module Gestion des Graphiques
    '
    ' Mise a jour des données : cas des rapports de perméabilités relatives 
    '------------------------------------------------------------------------------------------------
    ' Modifs : 18/11/2008 
    '------------------------------------------------------------------------------------------------
    Public Sub TPF_Calcul_GraphData_Rapports_Kr_Gaz(ByRef Save_indice As Integer)

        ' Works like the first ratio routine, but for graphs 57 (entry 2 result over entry 3) and
        ' 58 (the inverse), and plots against the mirrored saturation 1 - S - SwImmo.
        Dim PasGraphX As Double
        Dim PasGraphY As Double
        Dim MinX As Double
        Dim MaxX As Double
        Dim DeltaX As Double
        Dim MinY As Double
        Dim MaxY As Double
        Dim DeltaY As Double
        Dim NbPoints As Integer
        Dim CompPoints As Integer
        Dim Pas As Integer
        Dim Xcurrent As Double
        Dim XAdim As Double
        Dim XSI As Double
        Dim Ycurrent As Double
        Dim Analytical_Valid_XY As Boolean

        Dim SwImmo As Double
        Dim Beta As Double
        Dim PermG As Double
        Dim PermHC As Double
        Dim Diviseur As Double
        Dim Message As String = ""


        '---------------------------------------------------------
        ' Indices
        '---------------------------------------------------------
        Indice = Save_indice
        ' SwImmo shifts the mirrored axis. For example, SwImmo 0.2 and a saturation of 0.3 plot at
        ' 0.5.
        SwImmo = TPF_flow.SatImmobile_SI

        Message = "error in unit factor, will continue with 1 check the definition of units"

        '---------------------------------------------------------
        ' Recuperation des infos varx et vary
        ' NB : varx convertit la donnée en SI et vary converti la donnée dans l'unité de xIn
        '---------------------------------------------------------
        With VAR_InfoGraph_XY(Save_indice)

            '---------------------------------------------------------
            ' On recupere le facteur de conversion de X
            '---------------------------------------------------------
            If .UnitXFactor > 0.000000000000000000000000000001 Then
                PasGraphX = 1 / (.UnitXFactor)
            Else
                MsgBox(Message)
                PasGraphX = 1
            End If

        End With

        '---------------------------------------------------------
        ' Determination de DeltaY (bornes des array Analytical dans l'unite de xIn
        '---------------------------------------------------------
        MinY = VAR_InfoProperties(2).LowerX_Values_SI

        If VAR_InfoProperties(3).LowerX_Values_SI < MinY Then
            MinY = VAR_InfoProperties(3).LowerX_Values_SI
        End If

        MaxY = VAR_InfoProperties(2).LargerX_Values_SI
        If VAR_InfoProperties(3).LargerX_Values_SI > MaxY Then
            MaxY = VAR_InfoProperties(3).LargerX_Values_SI
        End If

        '---------------------------------------------------------
        ' On determine MinX et MaxX (en SI)
        '---------------------------------------------------------
        With VAR_DisplayGraph_XY(Save_indice)

            If .AutoX = True Then
                ' The automatic window is the mirror of the sweep range, so with AutoX every sweep
                ' point lies inside it. For example, MinY 0.1, MaxY 0.7 and SwImmo 0.2 give
                ' 0.1..0.7.
                MinX = 1 - MaxY - SwImmo
                MaxX = 1 - MinY - SwImmo
            Else
                MinX = .MinX_SI
                MaxX = .MaxX_SI
            End If

        End With

        DeltaX = MaxX - MinX

        ' A window narrower than 1e-10, or reversed, falls back to 0..1.
        If DeltaX < 0.0000000001 Then
            MinX = 0
            MaxX = 1
            DeltaX = 1
        End If

        DeltaY = MaxY - MinY


        ' If the property ranges have no spread, the routine returns with the table unchanged.
        If Math.Abs(DeltaY) < 0.000000000000000000000000000001 Then
            Exit Sub
        End If

        '---------------------------------------------------------
        ' On calcule les coordonnées
        '---------------------------------------------------------
        NbPoints = VAR_DisplayGraph_XY(Save_indice).Analytical_NbPoints
        CompPoints = 0
        If NbPoints = 0 Then NbPoints = 50

        VAR_GraphData(Save_indice).Analytical_NbPoints = 0
        ReDim VAR_GraphData(Save_indice).Analytical_Value(3, 1)

        For Pas = 1 To NbPoints

            ' Spacing and pinned end points are the same as in the first ratio sweep.
            Ycurrent = MinY + ((Pas - 1) * DeltaY) / ((NbPoints - 1))
            ' 08/11/2010 :Pour contourner le pb d'arrondi à 1.0000000000000002 / 1 en YW, pour supp. le 2 ou 4 derniers points
            If Pas = 1 Then Ycurrent = MinY
            If Pas = NbPoints Then Ycurrent = MaxY

            'Calcul des coordonnées du point dans le repère actif SI
            If (1 - Ycurrent - SwImmo) < MinX Then
                ' Clipping compares the mirrored value because MinX and MaxX are in the plotted
                ' coordinate.
                GoTo GR_Suivant
            End If

            If (1 - Ycurrent - SwImmo) > MaxX Then
                GoTo GR_Suivant
            End If

            ' PermHC takes entry 2 and PermG takes entry 3, both evaluated at the unmirrored
            ' saturation.
            Indice = 2
            XAdim = GEN_Calcul_XAdim(Ycurrent)
            Call Calcul_Analytical(XAdim, PermHC, Analytical_Valid_XY)
            '---------------------------------------------------------
            ' Si Valid_XY est "false" alors on n'affiche pas le point 
            '---------------------------------------------------------
            If Analytical_Valid_XY = False Then GoTo GR_Suivant

            Indice = 3
            XAdim = GEN_Calcul_XAdim(Ycurrent)
            Call Calcul_Analytical(XAdim, PermG, Analytical_Valid_XY)
            '---------------------------------------------------------
            ' Si Valid_XY est "false" alors on n'affiche pas le point 
            '---------------------------------------------------------
            If Analytical_Valid_XY = False Then GoTo GR_Suivant

            ' The 1e-10 floor on the divisor skips points where that curve vanishes instead of
            ' plotting a near-infinite ratio.
            Select Case Save_indice
                Case 57
                    'relperm gaz / HC
                    If (PermG < 0.0000000001) Then GoTo GR_Suivant
                    Beta = PermHC / PermG
                Case 58
                    If (PermHC < 0.0000000001) Then GoTo GR_Suivant
                    Beta = PermG / PermHC
            End Select

            CompPoints = CompPoints + 1
            VAR_GraphData(Save_indice).Analytical_NbPoints = CompPoints
            ReDim Preserve VAR_GraphData(Save_indice).Analytical_Value(3, CompPoints)

            ' The table's X is the mirrored saturation in display units, so X falls from column to
            ' column as the sweep rises.
            VAR_GraphData(Save_indice).Analytical_Value(1, CompPoints) = PasGraphX * (1 - Ycurrent - SwImmo)
            VAR_GraphData(Save_indice).Analytical_Value(2, CompPoints) = Beta
            VAR_GraphData(Save_indice).Analytical_Value(3, CompPoints) = 1

GR_Suivant:

        Next Pas

        ' Indice is set back from 3 to the graph index.
        Indice = Save_indice

    End Sub

    '------------------------------------------------------------------------------------------------
    ' Metier pour mettre a jour la courbe de simulation
    '------------------------------------------------------------------------------------------------
    Public Sub UpdateGraphsAfterSaveSimulation()
        ' This local Indice hides the shared one, so the loop leaves the module-wide Indice
        ' untouched.
        Dim Indice As Integer = 0
        For Each f As Object In Application.OpenForms
            If TypeOf (f) Is frmGEN_Graph_XY Then
                ' frmIndex is read late-bound through Object after the type check, and it gives
                ' the VAR_DisplayGraph_XY entry that the form shows.
                Indice = f.frmIndex
                ' Only graphs whose Simulation flag is set get CurveBackUp and code 2, and all
                ' other open graphs are left as they are.
                If VAR_DisplayGraph_XY(Indice).Simulation Then
                    VAR_DisplayGraph_XY(Indice).CurveBackUp = True
                    VAR_DisplayGraph_XY(Indice).CurveBackUp_CodeLP = 2
                End If
            End If
        Next
    End Sub

End Module
