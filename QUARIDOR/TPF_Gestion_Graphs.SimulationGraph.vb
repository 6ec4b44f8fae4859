' Appends the latest simulation results to whichever XY graph windows are visible, once per call.
' Each routine first runs a recording step in TPF_Simul_prepro. It then reads the last acquired
' index Result_NbPoints_Acquis from TPF_Simul and converts every raw value to the graph's units as
' raw / Unit*Factor - Unit*shift. Time-series graphs receive one new point through Add_simul,
' while profile graphs receive a whole curve over Nb_Mailles + 2 cells through AddCurve.
' TPF_Simul_Graph can also place time-series points on a dimensionless pore-volume axis, while
' TPF_Simul_Graph_Impes always plots against scaled time and covers fewer graph slots. Option
' Compare Text makes the "adim (PoreVol)" unit test below case-insensitive.
Option Compare Text

Partial Module TPF_Gestion_Graphs

    ''' <summary>
    ''' Graph indices are fixed slots shared by VAR_DisplayGraph_XY, VAR_InfoGraph_XY and
    ''' frmVAR_Graph_XY. Each block below handles a hard-coded range of slots and skips any slot
    ''' whose display is not visible.
    ''' </summary>
    Public Sub TPF_Simul_Graph()
        Dim i As Integer
        Dim j As Integer
        Dim ScaleX As Double
        Dim ScaleY As Double
        ' Declared with one element and resized below once Nb_Mailles is known. The profile loops
        ' fill indices 1 to Nb_Mailles + 2 and never write index 0.
        Dim CurveY(0) As Double
        Dim CurveX(0) As Double
        Dim A As Double
        Dim Ana As Boolean
        Dim TimeAdim As Double
        Dim Compt As Integer
        Dim TimeXadim As Double
        Dim TimeYAdim As Double

        ' Called before anything is read from TPF_Simul, so every value plotted below is whatever
        ' is present after this recording step.
        TPF_Simul_prepro.Enregistrement()
        With TPF_Simul

            ' The upper bound Nb_Mailles + 2 matches the profile loops and the point count passed
            ' to AddCurve. With Nb_Mailles = 10 the arrays hold indices 0 to 12 and 12 points are
            ' plotted. ReDim without Preserve clears any previous contents on each call.
            ReDim CurveY(.Nb_Mailles + 2)
            ReDim CurveX(.Nb_Mailles + 2)
            'trace des courbes avs le temps
            For j = 9 To 27
                ' Visibility is the only gate, so a hidden graph receives no point for this step.
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    ' The unit comparison ignores case because of Option Compare Text. The
                    ' pore-volume threshold keeps the later division by Sample.PoreVolume_SI away
                    ' from zero. If either condition fails, the point is plotted against scaled
                    ' time instead. VB's And evaluates both operands.
                    If (VAR_InfoGraph_XY(j).UnitX = "adim (PoreVol)") And Sample.PoreVolume_SI > 1.0E-30 Then
                        ' Indice is shared state. Its value is saved in Compt and forced to 15
                        ' only around the two GEN_Fonctions calls, then restored, so code outside
                        ' this block keeps seeing its previous value.
                        Compt = Indice
                        Indice = 15
                        ' Starts from the time of the last acquired point. TimeYAdim is read right
                        ' after Calcul_Analytical, so it is taken as that call's output.
                        TimeAdim = GEN_Fonctions.GEN_Calcul_XAdim(.Result_Time(.Result_NbPoints_Acquis))
                        GEN_Fonctions.Calcul_Analytical(TimeAdim, TimeYAdim, Ana)
                        Indice = Compt
                        ' In this mode the horizontal coordinate is TimeYAdim divided by the pore
                        ' volume, with no X unit factor or shift applied. For example, TimeYAdim =
                        ' 0.5 with PoreVolume_SI = 2 gives x = 0.25.
                        TimeXadim = TimeYAdim / Sample.PoreVolume_SI

                        ' Only the y value uses the graph's unit settings here. A raw 200000 with
                        ' UnitYFactor 100000 and UnitYshift 0 plots as 2.
                        ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                        frmVAR_Graph_XY(j).Add_simul(TimeXadim, ScaleY, 0)
                    Else
                        ' Worked example: a last time of 3600 with UnitXFactor 60 and UnitXshift 0
                        ' gives x = 60. Any nonzero shift is subtracted after the division.
                        ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                        ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                        frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
                    End If
                End If
            Next j

            'rho_g
            j = 60
            ' The single slot 60 goes through the same two-branch choice as the loop above.
            If (VAR_DisplayGraph_XY(j).Visible = True) Then
                If (VAR_InfoGraph_XY(j).UnitX = "adim (PoreVol)") And Sample.PoreVolume_SI > 1.0E-30 Then
                    Compt = Indice
                    Indice = 15
                    TimeAdim = GEN_Fonctions.GEN_Calcul_XAdim(.Result_Time(.Result_NbPoints_Acquis))
                    GEN_Fonctions.Calcul_Analytical(TimeAdim, TimeYAdim, Ana)
                    Indice = Compt
                    TimeXadim = TimeYAdim / Sample.PoreVolume_SI

                    ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                    frmVAR_Graph_XY(j).Add_simul(TimeXadim, ScaleY, 0)
                Else
                    ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                    ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                    frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
                End If


            End If

            'P vs temps
            For j = 112 To 113
                ' Slots 112 and 113, and the ranges 65-66, 99-101, 104-108 and 190-201 below, each
                ' repeat the same per-slot choice between the pore-volume axis and scaled time.
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    If (VAR_InfoGraph_XY(j).UnitX = "adim (PoreVol)") And Sample.PoreVolume_SI > 1.0E-30 Then
                        Compt = Indice
                        Indice = 15
                        TimeAdim = GEN_Fonctions.GEN_Calcul_XAdim(.Result_Time(.Result_NbPoints_Acquis))
                        GEN_Fonctions.Calcul_Analytical(TimeAdim, TimeYAdim, Ana)
                        Indice = Compt
                        TimeXadim = TimeYAdim / Sample.PoreVolume_SI

                        ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                        frmVAR_Graph_XY(j).Add_simul(TimeXadim, ScaleY, 0)
                    Else
                        ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                        ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                        frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
                    End If


                End If
            Next

            'dP vs Temps
            For j = 65 To 66
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    If (VAR_InfoGraph_XY(j).UnitX = "adim (PoreVol)") And Sample.PoreVolume_SI > 1.0E-30 Then
                        Compt = Indice
                        Indice = 15
                        TimeAdim = GEN_Fonctions.GEN_Calcul_XAdim(.Result_Time(.Result_NbPoints_Acquis))
                        GEN_Fonctions.Calcul_Analytical(TimeAdim, TimeYAdim, Ana)
                        Indice = Compt
                        TimeXadim = TimeYAdim / Sample.PoreVolume_SI

                        ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                        frmVAR_Graph_XY(j).Add_simul(TimeXadim, ScaleY, 0)
                    Else
                        ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                        ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                        frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
                    End If


                End If
            Next j

            'dP autres vs Temps
            For j = 99 To 101
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    If (VAR_InfoGraph_XY(j).UnitX = "adim (PoreVol)") And Sample.PoreVolume_SI > 1.0E-30 Then
                        Compt = Indice
                        Indice = 15
                        TimeAdim = GEN_Fonctions.GEN_Calcul_XAdim(.Result_Time(.Result_NbPoints_Acquis))
                        GEN_Fonctions.Calcul_Analytical(TimeAdim, TimeYAdim, Ana)
                        Indice = Compt
                        TimeXadim = TimeYAdim / Sample.PoreVolume_SI

                        ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                        frmVAR_Graph_XY(j).Add_simul(TimeXadim, ScaleY, 0)
                    Else
                        ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                        ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                        frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
                    End If


                End If
            Next j

            'P vs temps
            For j = 104 To 108
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    If (VAR_InfoGraph_XY(j).UnitX = "adim (PoreVol)") And Sample.PoreVolume_SI > 1.0E-30 Then
                        Compt = Indice
                        Indice = 15
                        TimeAdim = GEN_Fonctions.GEN_Calcul_XAdim(.Result_Time(.Result_NbPoints_Acquis))
                        GEN_Fonctions.Calcul_Analytical(TimeAdim, TimeYAdim, Ana)
                        Indice = Compt
                        TimeXadim = TimeYAdim / Sample.PoreVolume_SI

                        ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                        frmVAR_Graph_XY(j).Add_simul(TimeXadim, ScaleY, 0)
                    Else
                        ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                        ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                        frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
                    End If


                End If
            Next j

            'P aux injecteurs
            For j = 115 To 114 + .Psensors_Nb
                ' Runs once per sensor over slots 115 to 114 + Psensors_Nb. Psensors_Nb = 3 covers
                ' 115, 116 and 117, and 0 skips the loop. These graphs always use scaled time,
                ' never the pore-volume axis.
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                    ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                    frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
                End If
                ' Each sensor also has a companion slot offset by TPF_flow.Psensor_Max, which is
                ' checked and plotted independently. For example, with Psensor_Max = 20, slot 115
                ' pairs with 135.
                If (VAR_DisplayGraph_XY(j + TPF_flow.Psensor_Max).Visible = True) Then
                    ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j + TPF_flow.Psensor_Max).UnitXFactor - VAR_InfoGraph_XY(j + TPF_flow.Psensor_Max).UnitXshift
                    ScaleY = .Result_vs_Time(j + TPF_flow.Psensor_Max, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j + TPF_flow.Psensor_Max).UnitYFactor - VAR_InfoGraph_XY(j + TPF_flow.Psensor_Max).UnitYshift
                    frmVAR_Graph_XY(j + TPF_flow.Psensor_Max).Add_simul(ScaleX, ScaleY, 0)
                End If
            Next j


            ' Both bounds are inclusive, so RI_Sw_Nb + 1 slots starting at 162 are plotted. Slot
            ' 162 is handled even when RI_Sw_Nb is 0.
            For j = 162 To 162 + .RI_Sw_Nb
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                    ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                    frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
                End If
            Next

            'SW autres vs Temps
            For j = 190 To 201
                ' This is the last block offering the pore-volume axis. The profile blocks that
                ' follow always use Result_Space for x.
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    If (VAR_InfoGraph_XY(j).UnitX = "adim (PoreVol)") And Sample.PoreVolume_SI > 1.0E-30 Then
                        Compt = Indice
                        Indice = 15
                        TimeAdim = GEN_Fonctions.GEN_Calcul_XAdim(.Result_Time(.Result_NbPoints_Acquis))
                        GEN_Fonctions.Calcul_Analytical(TimeAdim, TimeYAdim, Ana)
                        Indice = Compt
                        TimeXadim = TimeYAdim / Sample.PoreVolume_SI

                        ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                        frmVAR_Graph_XY(j).Add_simul(TimeXadim, ScaleY, 0)
                    Else
                        ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                        ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                        frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
                    End If


                End If
            Next j

            'Profils
            For j = 33 To 38
                ' Slot 38 is never plotted. When the counter reaches 38 it is reassigned to 111
                ' and that slot is processed instead. At Next the counter becomes 112, which
                ' exceeds 38, so the loop ends after this pass.
                If (j = 38) Then j = 111
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    ' The acquired-point count is stored on the graph data before the new curve is
                    ' handed over.
                    VAR_GraphData(j).Simulation_NbCurves = .Result_NbPoints_Acquis
                    ' Cells 1 to Nb_Mailles + 2 are read from Result_Space and from the chosen
                    ' profile array at the last acquired point, so both must hold that many cells.
                    For i = 1 To .Nb_Mailles + 2

                        CurveX(i) = (.Result_Space(i) / VAR_InfoGraph_XY(j).UnitXFactor) - VAR_InfoGraph_XY(j).UnitXshift
                        ' The slot selects the source profile. Slot 111 reuses the reference
                        ' saturation profile raised by TPF_flow.SatImmobile_SI; for example, 0.3
                        ' plus 0.2 gives 0.5 before unit scaling.
                        Select Case j
                            Case 33
                                A = .Result_PressProf_Ref(i, .Result_NbPoints_Acquis)
                            Case 34
                                A = .Result_PressProf_NonRef(i, .Result_NbPoints_Acquis)
                            Case 35
                                A = .Result_PressProf(i, .Result_NbPoints_Acquis)
                            Case 36
                                A = .Result_SatProfRef(i, .Result_NbPoints_Acquis)
                            Case 37
                                A = .Result_SatProfNonRef(i, .Result_NbPoints_Acquis)
                            Case 111
                                A = .Result_SatProfRef(i, .Result_NbPoints_Acquis) + TPF_flow.SatImmobile_SI
                        End Select
                        ' Unit scaling is applied per cell, after the source value is chosen.
                        CurveY(i) = A / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                    Next i
                    ' The same two buffers are refilled for every visible profile slot in these
                    ' loops.
                    frmVAR_Graph_XY(j).AddCurve(.Nb_Mailles + 2, CurveX, CurveY)
                End If
            Next j
            'concentrations profils
            For j = 184 To 189
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    VAR_GraphData(j).Simulation_NbCurves = .Result_NbPoints_Acquis
                    For i = 1 To .Nb_Mailles + 2
                        CurveX(i) = (.Result_Space(i) / VAR_InfoGraph_XY(j).UnitXFactor) - VAR_InfoGraph_XY(j).UnitXshift
                        ' Slots 184 to 189 map to component index j - 184, that is 0 to 5, in the
                        ' first dimension of Result_CProf.
                        CurveY(i) = .Result_CProf(j - 184, i, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                    Next i
                    frmVAR_Graph_XY(j).AddCurve(.Nb_Mailles + 2, CurveX, CurveY)
                End If
            Next j
            ' Slot 86 plots a single profile from Result_NcProf, with the same per-cell scaling as
            ' the other profiles.
            j = 86
            If (VAR_DisplayGraph_XY(j).Visible = True) Then
                VAR_GraphData(j).Simulation_NbCurves = .Result_NbPoints_Acquis
                For i = 1 To .Nb_Mailles + 2
                    CurveX(i) = (.Result_Space(i) / VAR_InfoGraph_XY(j).UnitXFactor) - VAR_InfoGraph_XY(j).UnitXshift
                    CurveY(i) = .Result_NcProf(i, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                Next i
                frmVAR_Graph_XY(j).AddCurve(.Nb_Mailles + 2, CurveX, CurveY)
            End If


        End With
    End Sub

    ''' <summary>
    ''' Performs the same update for the other recording path, but with no pore-volume axis. Every
    ''' time-series point is placed at scaled time, and only profile slots 33 to 37 are drawn.
    ''' </summary>
    Public Sub TPF_Simul_Graph_Impes()
        Dim i As Integer
        Dim j As Integer
        Dim ScaleX As Double
        Dim ScaleY As Double
        Dim CurveY(0) As Double
        Dim CurveX(0) As Double
        Dim A As Double

        ' DoEvents processes pending Windows Forms messages before recording, so the interface can
        ' repaint and respond to input. Event handlers may therefore run at this point, before any
        ' value is read.
        System.Windows.Forms.Application.DoEvents()
        ' Uses Enregistrement_Impes rather than Enregistrement, so the values read below are those
        ' left by this call.
        TPF_Simul_prepro.Enregistrement_Impes()
        With TPF_Simul

            ReDim CurveY(.Nb_Mailles + 2)
            ReDim CurveX(.Nb_Mailles + 2)
            'trace des courbes avs le temps
            For j = 9 To 27
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    ' Unlike TPF_Simul_Graph, the X unit is never checked here, so a graph set to
                    ' "adim (PoreVol)" still receives scaled time.
                    ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                    ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                    frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
                End If
            Next j

            'rho_g
            j = 60
            If (VAR_DisplayGraph_XY(j).Visible = True) Then
                ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
            End If

            'P vs temps
            For j = 65 To 66
                ' This range covers only 65 and 66. Slots 112, 113 and 190 to 201 are not updated
                ' by this routine.
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                    ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                    frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
                End If
            Next j

            'dP autres vs Temps
            For j = 99 To 101
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                    ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                    frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
                End If
            Next j

            'P vs temps
            For j = 104 To 108
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                    ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                    frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
                End If
            Next j

            'P aux injecteurs
            For j = 115 To 114 + .Psensors_Nb
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                    ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                    frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
                End If

                ' Companion slots at j + TPF_flow.Psensor_Max are updated independently of the
                ' main sensor slot, as in the other routine.
                If (VAR_DisplayGraph_XY(j + TPF_flow.Psensor_Max).Visible = True) Then
                    ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j + TPF_flow.Psensor_Max).UnitXFactor - VAR_InfoGraph_XY(j + TPF_flow.Psensor_Max).UnitXshift
                    ScaleY = .Result_vs_Time(j + TPF_flow.Psensor_Max, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j + TPF_flow.Psensor_Max).UnitYFactor - VAR_InfoGraph_XY(j + TPF_flow.Psensor_Max).UnitYshift
                    frmVAR_Graph_XY(j + TPF_flow.Psensor_Max).Add_simul(ScaleX, ScaleY, 0)
                End If
            Next j

            'sat vs temps
            For j = 162 To 162 + .RI_Sw_Nb
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    ScaleX = .Result_Time(.Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitXFactor - VAR_InfoGraph_XY(j).UnitXshift
                    ScaleY = .Result_vs_Time(j, .Result_NbPoints_Acquis) / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                    frmVAR_Graph_XY(j).Add_simul(ScaleX, ScaleY, 0)
                End If
            Next

            'Profils
            For j = 33 To 37
                ' The loop stops at 37, so slot 111 (reference saturation plus immobile
                ' saturation) is not drawn here. No concentration profiles or slot 86 profile are
                ' produced either.
                If (VAR_DisplayGraph_XY(j).Visible = True) Then
                    VAR_GraphData(j).Simulation_NbCurves = .Result_NbPoints_Acquis
                    For i = 1 To .Nb_Mailles + 2
                        CurveX(i) = (.Result_Space(i) / VAR_InfoGraph_XY(j).UnitXFactor) - VAR_InfoGraph_XY(j).UnitXshift
                        Select Case j
                            Case 33
                                A = .Result_PressProf_Ref(i, .Result_NbPoints_Acquis)
                            Case 34
                                A = .Result_PressProf_NonRef(i, .Result_NbPoints_Acquis)
                            Case 35
                                A = .Result_PressProf(i, .Result_NbPoints_Acquis)
                            Case 36
                                A = .Result_SatProfRef(i, .Result_NbPoints_Acquis)
                            Case 37
                                A = .Result_SatProfNonRef(i, .Result_NbPoints_Acquis)
                        End Select
                        CurveY(i) = A / VAR_InfoGraph_XY(j).UnitYFactor - VAR_InfoGraph_XY(j).UnitYshift
                    Next i
                    ' The curve length Nb_Mailles + 2 matches the ReDim above, which clears both
                    ' buffers at the start of each call.
                    frmVAR_Graph_XY(j).AddCurve(.Nb_Mailles + 2, CurveX, CurveY)
                End If
            Next j

        End With
    End Sub

End Module
