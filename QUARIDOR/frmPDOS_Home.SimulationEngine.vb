' Drives the pressure-pulse simulation screens. PDOS_Moteur is the refresh pass: it refits data if
' asked, copies fluid properties, refreshes visible forms, then rebuilds every XY graph window,
' LED and edit-points window in turn. Graph building hangs on the shared Indice field: a caller
' sets Indice to a graph slot, and PDOS_Lance_Graph_XY dispatches to a routine that fills
' VAR_GraphData(Indice) in display units. PDOS_Verif checks inputs and, in calibration mode,
' writes a synthetic result curve, while PDOS_Valeurs_Theoriques derives theoretical pressures
' from cell volumes. Option Compare Text makes the string Select Case tests on pulse type and
' geometry case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Friend Class frmPDOS_Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes each open PDOS form and the DAQ home form; Indice is saved first and put back
    ''' after every Actualise_Frames call so the caller keeps its graph slot.
    ''' </summary>
    Private Sub PDOS_Actualisation_Feuilles()
        Dim i As Integer = Indice
        With Navigation
            If .Feuille_Visible(FORM_PERM_PDOS_HOME) Then
                Actualise_Frames()
                Indice = i
            End If
            If .Feuille_Visible(FORM_PERM_PDOS_RAWDATA) Then
                frmPDOS_RawData.Actualise_Frames()
                Indice = i
            End If
            If .Feuille_Visible(FORM_PERM_PDOS_PARAMETERS) Then
                frmPDOS_Parameters.Actualise_Frames()
                Indice = i
            End If
            If .Feuille_Visible(FORM_DAQ_HOME) Then
                ' Flag_Initialization is raised only around Show, so code reacting to the show
                ' sees an initialisation in progress, and it is lowered before the frames are
                ' refreshed.
                Navigation.Flag_Initialization = True : frmDAQ_home.Show() : Navigation.Flag_Initialization = False
                Call frmDAQ_home.Actualise_Frames()
                Indice = i
            End If
            If .Feuille_Visible(FORM_PERM_PDOS_PRESSURE_EDIT) Then
                frmPDOS_Pressure_Edit.Actualise_Frames()
                Indice = i
            End If
            If .Feuille_Visible(FORM_PERM_PDOS_GRAPHTABLE_SELECTION) Then
                frmPDOS_GraphTable_Selection.Actualise_Frames()
                Indice = i
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds the optimizer graph in slot 8: X is the step number and Y is Ecart for that step,
    ''' written both as edit points and as the first simulation column, each with code 1. Example:
    ''' NbSteps 3 gives (1, Ecart(1)), (2, Ecart(2)), (3, Ecart(3)). Indice is left at 8 on return.
    ''' </summary>
    Public Sub PDOS_Calcul_GraphData_Optim() 'for optimizer

        Indice = 8
        Call GEN_Efface_GraphData()

        With VAR_DisplayGraph_XY(Indice)
            ' When neither reference nor non-reference edit points are flagged, EditPoints_Renamed
            ' is switched on instead.
            If .Editpoints_Ref = False And .Editpoints_NonRef = False Then .EditPoints_Renamed = True
        End With

        Dim i As Integer
        With VAR_GraphData(Indice)
            Dim a As Integer = GEN_Optim_Function.NbSteps
            ' Both counts are set before the zero test, so zero steps leaves the slot cleared with
            ' counts of 0 and no arrays resized.
            .EditPoints_NbPoints = a : .Simulation_NbPoints = a : If a = 0 Then Exit Sub
            .EditPoints_NbPoints = a
            ReDim .EditPoints_Value(3, a), .Simulation_Value_X(a, 1), .Simulation_Value_Y(a, 1), .Simulation_Value_Code(a, 1)
            For i = 1 To a
                .EditPoints_Value(1, i) = i : .EditPoints_Value(2, i) = GEN_Optim_Function.Ecart(i)
                .EditPoints_Value(3, i) = 1
                'sub_simulation
                .Simulation_Value_X(i, 1) = i
                .Simulation_Value_Y(i, 1) = GEN_Optim_Function.Ecart(i)
                .Simulation_Value_Code(i, 1) = 1
            Next
        End With

    End Sub

    ''' <summary>
    ''' Fills VAR_GraphData(Indice) with the edit points, the analytical fit curve and, for slot 1
    ''' only, the simulated and backup pressure curves, each converted from SI as value / factor -
    ''' shift. Example: 250000 Pa with Y factor 100000 and shift 0 plots as 2.5.
    ''' </summary>
    Private Sub PDOS_Calcul_GraphData_XY()

        Dim UnitXFactor, UnitYFactor, UnitXShift, UnitYShift As Double
        Dim ErrorMessage As String = ""

        If Indice = 0 Then Exit Sub
        ' Any runtime error jumps to L3 and ends the routine, keeping whatever series were already
        ' written.
        On Error GoTo L3

        With VAR_InfoGraph_XY(Indice)
            ErrorMessage = "error in unit factor - PDOS_Calcul_GraphData_XY"
            ' A factor at or below 1e-30 would blow up the division, so it is reported and
            ' replaced by 1, which plots raw SI values.
            If .UnitXFactor > 0.000000000000000000000000000001 Then UnitXFactor = .UnitXFactor Else MsgBox(ErrorMessage) : UnitXFactor = 1
            If .UnitYFactor > 0.000000000000000000000000000001 Then UnitYFactor = .UnitYFactor Else MsgBox(ErrorMessage) : UnitYFactor = 1
            UnitXShift = .UnitXshift
            UnitYShift = .UnitYshift
        End With

        Dim x As Double
        Dim y As Double : Dim M As Integer
        Dim i As Integer
        Dim Minx As Double
        Dim Maxx As Double
        Dim Flag_Empty_Graph As Boolean = True
        Dim BufferR1(), BufferR2() As Double

        'EFFACE CONTENU PRECEDENT
        Call GEN_Efface_GraphData()

        'RECUPERE X_Min, X_Max
        With VAR_DisplayGraph_XY(Indice)
            ' Minx and Maxx are set here only when AutoX is off; the edit-point, simulation and
            ' backup filters below are also guarded by AutoX being off, so they never use unset
            ' bounds.
            If Not .AutoX Then Minx = .MinX_SI : Maxx = .MaxX_SI
        End With

        'CALCUL VALEURS GRAPH POINTS FIXES
        With VAR_GraphData(Indice)
            'dans le cas double Simulation
            M = VAR_EditPoints(Indice).NbPoints
            If M = 0 Then
            Else
                .EditPoints_NbPoints = 0 : ReDim .EditPoints_Value(3, 1)
                For i = 1 To M 'RECUPERE LES VALEURS A ENREGISTRER SELON AXES X et Y
                    x = VAR_EditPoints(Indice).Values_SI(1, i)
                    y = VAR_EditPoints(Indice).Values_SI(2, i)
                    ' With a manual X range a point outside [Minx, Maxx] is skipped, so
                    ' EditPoints_NbPoints can end below M.
                    If (VAR_DisplayGraph_XY(Indice).AutoX = False) And (x < Minx Or x > Maxx) Then GoTo L2

                    Flag_Empty_Graph = False : .EditPoints_NbPoints = .EditPoints_NbPoints + 1 :
                    ReDim Preserve .EditPoints_Value(3, .EditPoints_NbPoints)
                    .EditPoints_Value(1, .EditPoints_NbPoints) = (VAR_EditPoints(Indice).Values_SI(1, i) / UnitXFactor) - UnitXShift
                    .EditPoints_Value(2, .EditPoints_NbPoints) = (VAR_EditPoints(Indice).Values_SI(2, i) / UnitYFactor) - UnitYShift
                    .EditPoints_Value(3, .EditPoints_NbPoints) = 1 'idem, pour enregistrement dans le fichier
L2:             Next i
            End If
            If .EditPoints_NbPoints = 0 Then
            Else
                ' The analytical curve is drawn only when some edit point survived and an
                ' analytical type has been chosen; otherwise control jumps to the simulation part.
                If VAR_InfoProperties(Indice).Analytical_Type = "" Then GoTo L0
                'RECUPERE Min et Max
                If (VAR_DisplayGraph_XY(Indice).AutoX = True) Then Minx = VAR_InfoProperties(Indice).LowerX_Values_SI : Maxx = VAR_InfoProperties(Indice).LargerX_Values_SI Else Minx = VAR_DisplayGraph_XY(Indice).MinX_SI : Maxx = VAR_DisplayGraph_XY(Indice).MaxX_SI
                'definition largeur
                Dim W As Double = Maxx - Minx : If W < 0.000000000000000000000000000001 Then GoTo L0
                ' An Analytical_NbPoints of 0 means the default of 99 samples.
                Dim NbPoints As Integer = VAR_DisplayGraph_XY(Indice).Analytical_NbPoints : If NbPoints = 0 Then NbPoints = 99
                'RECUPERE LES VALEURS A ENREGISTRER SELON AXES X et Y

                ReDim .Analytical_Value(3, 1) : .Analytical_NbPoints = 0
                For i = 1 To NbPoints
                    ' Samples are evenly spaced from Minx to Maxx inclusive; Math.Max keeps a
                    ' single sample from dividing by zero and places it at Minx. Example: Minx 0,
                    ' Maxx 98 and 99 samples give m_x = 0, 1, ..., 98.
                    Dim m_x As Double = Minx + (i - 1) * (Maxx - Minx) / Math.Max(NbPoints - 1, 1)
                    Indice = Indice
                    x = GEN_Calcul_XAdim(m_x) ' calcule abscisse adimensionnelle X selon parametres associes a la courbe selectionnee
                    ' Samples whose dimensionless abscissa from GEN_Calcul_XAdim falls outside [0,
                    ' 1] are skipped, as are those Calcul_Analytical rejects through Flag_Result.
                    If x < 0 Or x > 1 Then GoTo L2A
                    'Calcul Lissage Point
                    Dim Flag_Result As Boolean
                    Call Calcul_Analytical(x, y, Flag_Result) : If Flag_Result = False Then GoTo L2A
                    Flag_Empty_Graph = False : .Analytical_NbPoints = .Analytical_NbPoints + 1 :
                    ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)

                    .Analytical_Value(1, .Analytical_NbPoints) = m_x / UnitXFactor - UnitXShift
                    .Analytical_Value(2, .Analytical_NbPoints) = y / UnitYFactor - UnitYShift
                    .Analytical_Value(3, .Analytical_NbPoints) = 1 'idem, pour enregistrement dans le fichier
L2A:            Next i
            End If

' Simulation and backup curves belong to slot 1 only; other slots keep just edit points and the
' analytical curve.
L0:         If (Indice = 1) Then
                'RECUPERE LES VALEURS simulation A ENREGISTRER SELON AXES X et Y
                M = PDOS.Result_Nb
                If M = 0 Then
                Else
                    .Simulation_NbPoints = 0
                    For i = 1 To M
                        x = PDOS.Result_Time(i) : y = PDOS.Result_Pressure(i)
                        If (VAR_DisplayGraph_XY(Indice).AutoX = False) And (x < Minx Or x > Maxx) Then GoTo L1
                        Flag_Empty_Graph = False : .Simulation_NbPoints = .Simulation_NbPoints + 1 :
                        ' Kept points go into growing 1-based buffers first and are copied into
                        ' the first column of the 2D simulation arrays once the final count is
                        ' known.
                        ReDim Preserve BufferR1(.Simulation_NbPoints), BufferR2(.Simulation_NbPoints)
                        x = PDOS.Result_Time(i) : BufferR1(.Simulation_NbPoints) = (x / UnitXFactor) - UnitXShift
                        y = PDOS.Result_Pressure(i) : BufferR2(.Simulation_NbPoints) = (y / UnitYFactor) - UnitYShift
L1:                 Next i
                    ' If no simulated point survives the X filter, the simulation arrays are left
                    ' as GEN_Efface_GraphData set them.
                    If .Simulation_NbPoints = 0 Then
                    Else
                        ReDim .Simulation_Value_X(.Simulation_NbPoints, 1),
                              .Simulation_Value_Y(.Simulation_NbPoints, 1),
                              .Simulation_Value_Code(.Simulation_NbPoints, 1)
                        For i = 1 To .Simulation_NbPoints
                            .Simulation_Value_X(i, 1) = BufferR1(i) : .Simulation_Value_Y(i, 1) = BufferR2(i) : .Simulation_Value_Code(i, 1) = 1
                        Next
                    End If
                End If
            End If

            If (Indice = 1) Then
                'RECUPERE LES VALEURS a ENREGISTRER SELON AXES X et Y
                M = PDOS_BckUp.Result_Nb
                If M = 0 Then
                Else
                    .CurveBackUp_NbPoints = 0
                    For i = 1 To M
                        x = PDOS_BckUp.Result_Time(i) : y = PDOS_BckUp.Result_Pressure(i)
                        If (VAR_DisplayGraph_XY(Indice).AutoX = False) And (x < Minx Or x > Maxx) Then GoTo L2B
                        Flag_Empty_Graph = False : .CurveBackUp_NbPoints = .CurveBackUp_NbPoints + 1 :
                        ' The backup curve from PDOS_BckUp reuses the same buffers; entries are
                        ' overwritten from index 1 and only the first CurveBackUp_NbPoints are
                        ' copied, so leftovers from the simulation pass are not plotted.
                        ReDim Preserve BufferR1(.CurveBackUp_NbPoints), BufferR2(.CurveBackUp_NbPoints)
                        x = PDOS_BckUp.Result_Time(i) : BufferR1(.CurveBackUp_NbPoints) = (x / UnitXFactor) - UnitXShift 'add
                        y = PDOS_BckUp.Result_Pressure(i) : BufferR2(.CurveBackUp_NbPoints) = (y / UnitYFactor) - UnitYShift 'add
L2B:                Next i
                    If .CurveBackUp_NbPoints = 0 Then
                    Else
                        ReDim .CurveBackUp_Value_X(.CurveBackUp_NbPoints, 1), _
                              .CurveBackUp_Value_Y(.CurveBackUp_NbPoints, 1), _
                              .CurveBackUp_Value_Code(.CurveBackUp_NbPoints, 1)
                        For i = 1 To .CurveBackUp_NbPoints
                            .CurveBackUp_Value_X(i, 1) = BufferR1(i) : .CurveBackUp_Value_Y(i, 1) = BufferR2(i) : .CurveBackUp_Value_Code(i, 1) = 1
                        Next
                    End If
                End If
            End If

        End With

' Label target of the error handler; the assignment leaves Indice unchanged.
L3:     Indice = Indice

    End Sub


    ''' <summary>
    ''' Brings the PDOS home form to the front only when the focus code is 72 and the form is
    ''' visible; any other code does nothing here.
    ''' </summary>
    Private Sub PDOS_Focus()

        With Navigation
            Select Case .Feuille_Focus
                Case 72
                    If .Feuille_Visible(FORM_PERM_PDOS_HOME) Then Navigation.Flag_Initialization = True : Me.Show() : Navigation.Flag_Initialization = False : Me.Activate()
                Case Else
            End Select
        End With

    End Sub


    Public Sub PDOS_Impression() 'cette sub est vide
    End Sub


    ''' <summary>
    ''' Opens, refreshes or closes the XY graph window for slot Indice according to
    ''' VAR_DisplayGraph_XY(Indice).Visible; Indice 0 returns at once.
    ''' </summary>
    Public Sub PDOS_Lance_Graph_XY()

        If Indice = 0 Then Exit Sub
        Dim CurrentPoint As Integer

        'TEST POUR SAVOIR SI LA FEUILLE EXISTE ET SI ELLE EST VISIBLE
        'EGALEMENT ON VERIFIE SI TOUT LES POINTS SONT VISIBLES
        If Not VAR_DisplayGraph_XY(Indice).Visible Then
            'CAS OU LA FEUILLE EST INVISIBLE ON L'EFFACE
            Dim f As Object
            ' Closing removes the form from Application.OpenForms, so the loop stops right after
            ' the close instead of enumerating a changed collection.
            For Each f In Application.OpenForms
                If f.Name = "frmGEN_Graph_XY" Then
                    With CType(f, Global.Quaridor.frmGEN_Graph_XY)
                        If .frmIndex = Indice Then
                            .Close() : frmVAR_Graph_XY(Indice) = Nothing
                            Exit For ' plus sur de mettre exit sub
                        End If
                    End With
                End If
            Next
        Else
            'CAS OU LA FEUILLE EST VISIBLE, ON VERIFIE ELLE EST CHARGEE
            VAR_InfoGraph_XY(Indice).GraphDefault = False 'peut-etre inutile?
            Navigation.Flag_Initialization = True
            ' One window object per slot is kept in frmVAR_Graph_XY and created on first use.
            If frmVAR_Graph_XY(Indice) Is Nothing Then frmVAR_Graph_XY(Indice) = New Global.Quaridor.frmGEN_Graph_XY()
            ' Cases are tried in order and the first match wins: slots below 8 use the PDOS
            ' builder, 8 the optimizer, and slots above 8 equal to DAQ.iDisplay_CP or
            ' DAQ.iRecord_CP reach the control-panel case before the general Is > 8 case.
            Select Case Indice
                Case Is < 8
                    Call PDOS_Calcul_GraphData_XY()
                Case 8
                    Call PDOS_Calcul_GraphData_Optim()
                Case DAQ.iDisplay_CP, DAQ.iRecord_CP
                    Dim N As Integer = VAR_DisplayGraph_XY(Indice).NbAxesY
                    Call DAQ_Calcul_GraphData_ControlPanel()
                    If N <> VAR_DisplayGraph_XY(Indice).NbAxesY Then
                    End If
                Case Is > 8
                    Call DAQ_Calcul_GraphData_XY()
            End Select

            'AFFICHAGE FEUILLE
            VAR_DisplayGraph_XY(Indice).Visible = True
            Navigation.Flag_Initialization = True
            ' Show is called only when the window's frmIndex differs from Indice; the graph is
            ' then redrawn either way.
            If frmVAR_Graph_XY(Indice).frmIndex <> Indice Then frmVAR_Graph_XY(Indice).Show()
            Navigation.Flag_Initialization = False
            frmVAR_Graph_XY(Indice).Actualise_Graph(False)
            If Navigation.Flag_PDOS_PtheoOnGraph Then
                Call Active_P_Theo_On_Graph()
            End If
            ' With the table shown, all five table series are recomputed from the graph data just
            ' built.
            If VAR_DisplayGraph_XY(Indice).Table_Visible Then
                Call GEN_Calcul_TableData_XY_EditPoints()
                Call GEN_Calcul_TableData_XY_Analytical()
                Call GEN_Calcul_TableData_XY_Simulation()
                Call GEN_Calcul_TableData_XY_Optimized()
                Call GEN_Calcul_TableData_XY_CurveBackUp()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Main refresh pass, run with Navigation.Moteur set for its whole duration. Every graph
    ''' routine works on the shared Indice, so each loop sets Indice itself and Sauve_Indice
    ''' restores the caller's slot between stages and at the end.
    ''' </summary>
    Public Sub PDOS_Moteur()

        Navigation.Moteur = True

        Dim i As Integer
        Dim Sauve_Indice As Integer : Sauve_Indice = Indice 'pour pouvoir garder dans courante la derniere valeur de indice

        'FIT
        If Navigation.Fit_Asked Then Call GEN_CalculFit_Fit() : Navigation.Fit_Asked = False

        'CHARGE LES PROPRIETES DU FLUIDE
        Fluid_Gen = Fluid.Clone

        'ACTUALISATION FEUILLES
        Call GEN_Actualisation_Feuilles()
        Call PDOS_Actualisation_Feuilles()
        'AFFICHAGE GRAPH_XY 
        For i = 8 To GEN_IndexMax
            ' Slots 8 to GEN_IndexMax are relaunched before PDOS slots 1 to 5.
            Indice = i : Call PDOS_Lance_Graph_XY()
        Next i

        Indice = Sauve_Indice

        For i = 1 To 5
            Indice = i : Call PDOS_Lance_Graph_XY()
        Next i

        Indice = Sauve_Indice
        For i = 1 To 4
            Indice = i : Call DAQ_Lance_LED()
        Next i


        Indice = Sauve_Indice
        Dim IndexEP As Integer : IndexEP = 0
        ' The last visible edit-points slot wins: with slots 2 and 4 visible, IndexEP ends at 4
        ' and only that window is relaunched.
        For i = 1 To GEN_IndexMax
            Indice = i : If VAR_DisplayGraph_EditPoints(Indice).Visible Then IndexEP = i
        Next i

        'RETAILLE FENETRE EDIT POINTS
        Indice = Sauve_Indice : Call GEN_Efface_GraphEditPoints()
        ' The edit-points window was just cleared under the caller's slot and is reopened only for
        ' IndexEP; when none is visible it stays cleared.
        If IndexEP > 0 Then Indice = IndexEP : VAR_DisplayGraph_EditPoints(Indice).Visible = True : Call GEN_Lance_Graph_EditPoints()
        Indice = Sauve_Indice
        Call GEN_Focus()
        Call PDOS_Focus()
        Indice = Sauve_Indice

        'ACTUALISE FRAMES
        Call Actualise_Frames()

        Cursor.Current = Cursors.Default

        Navigation.Moteur = False

    End Sub


    ''' <summary>
    ''' Resets slot 1 data points to zero, pushes them to edit points and fits with linear as the
    ''' default analytical type, then does the same for slot 2 after replacing its data points with
    ''' their own clone. If slot 2 has no points the routine returns before the second fit and
    ''' before Select_Moteur.
    ''' </summary>
    Public Sub PDOS_retour_Datapoints()

        Indice = 1 : VAR_DataPoints(Indice).NbPoints = 0
        Call GEN_DataPoints_to_EditPoints() : Call Actualisation_EditPoints()
        If VAR_InfoProperties(Indice).Analytical_Type = "" Then VAR_InfoProperties(Indice).Analytical_Type = "linear"

        Call GEN_CalculFit_Fit()
        'FIT SUR 2 POINTS
        Indice = 2 : VAR_DataPoints(Indice) = VAR_DataPoints(2).Clone
        Dim M As Integer = VAR_DataPoints(Indice).NbPoints : If M = 0 Then Exit Sub
        Dim i As Integer
        For i = 1 To M
            VAR_DataPoints(Indice).Values_SI(2, i) = VAR_DataPoints(Indice).Values_SI(2, i)
        Next
        Call GEN_DataPoints_to_EditPoints() : Call Actualisation_EditPoints()
        If VAR_InfoProperties(Indice).Analytical_Type = "" Then VAR_InfoProperties(Indice).Analytical_Type = "linear"
        ' Fit_Asked is cleared after the fit so the next PDOS_Moteur pass does not fit again.
        Call GEN_CalculFit_Fit() : Navigation.Fit_Asked = False
        Call Select_Moteur()

    End Sub

    ''' <summary>
    ''' Derives P_Eq_Theo_SI and P_Init_Theo_SI from cell volumes with the relation (Pressure_Sat -
    ''' P_Atm) * Cell_Vol / Cell_Vol_Final + P_Atm. A zero porosity, fluid volume or final volume
    ''' jumps to L0 and leaves the outputs as they were.
    ''' </summary>
    Public Sub PDOS_Valeurs_Theoriques()

        With PDOS

            If .Phi_SI < 0.000000000000000000000000000001 Then GoTo L0

            ' Bulk sample volume is PoreVolume / Phi, so this is bulk minus pores. Example: pore
            ' volume 2e-6 m3 and Phi 0.2 give 1e-5 m3 bulk and 8e-6 m3 here.
            Dim Cell_Vol_Fluid As Double = Sample.PoreVolume_SI / .Phi_SI * (1 - .Phi_SI)
            If Cell_Vol_Fluid < 0.000000000000000000000000000001 Then GoTo L0

            Dim Cell_Vol_Solide1 As Double
            ' Without a filling density the filling volume stays 0.
            If .Cell_Density_Filling_SI > 0.000000000000000000000000000001 Then Cell_Vol_Solide1 = .Cell_Mass_Filling_SI / .Cell_Density_Filling_SI

            Dim Cell_Vol, Cell_Vol_Final As Double
            ' A positive pulse adds the piston volume to the starting volume and ends without it;
            ' a negative pulse starts without it and ends with it added. Any other pulse type
            ' matches no case, leaves Cell_Vol_Final at 0 and exits at the next test.
            Select Case PDOS.Manip_Type_Pulse
                Case "positive"
                    Cell_Vol = .cell_vol_SI - Cell_Vol_Solide1 - Cell_Vol_Fluid + .cell_vol_piston_SI
                    Cell_Vol_Final = Cell_Vol - .cell_vol_piston_SI
                Case "negative"
                    Cell_Vol = .cell_vol_SI - Cell_Vol_Solide1 - Cell_Vol_Fluid
                    Cell_Vol_Final = Cell_Vol + .cell_vol_piston_SI
            End Select
            If Cell_Vol_Final < 0.000000000000000000000000000001 Then GoTo L0
            ' Example: Pressure_Sat 300000 Pa, P_Atm 100000 Pa, Cell_Vol 10 and Cell_Vol_Final 8
            ' give 200000 * 1.25 + 100000 = 350000 Pa.
            .P_Eq_Theo_SI = (.Pressure_Sat_SI - .Manip_P_Atm_SI) * Cell_Vol / Cell_Vol_Final + .Manip_P_Atm_SI

            Select Case PDOS.Manip_Type_Pulse
                Case "positive"
                    ' The initial pressure uses the same relation but removes the whole bulk
                    ' sample volume PoreVolume / Phi instead of only the non-pore part.
                    Cell_Vol = .cell_vol_SI - Cell_Vol_Solide1 - Sample.PoreVolume_SI / .Phi_SI + .cell_vol_piston_SI
                    Cell_Vol_Final = Cell_Vol - .cell_vol_piston_SI
                Case "negative"
                    Cell_Vol = .cell_vol_SI - Cell_Vol_Solide1 - Sample.PoreVolume_SI / .Phi_SI
                    Cell_Vol_Final = Cell_Vol + .cell_vol_piston_SI
            End Select
            ' If this second check fails, P_Eq_Theo_SI has already been updated while
            ' P_Init_Theo_SI and Flag_Actualise_Edited_Pressure are not.
            If Cell_Vol_Final < 0.000000000000000000000000000001 Then GoTo L0
            .P_Init_Theo_SI = (.Pressure_Sat_SI - .Manip_P_Atm_SI) * Cell_Vol / Cell_Vol_Final + .Manip_P_Atm_SI
            If Navigation.Flag_PDOS_PtheoOnGraph Then Call Active_P_Theo_On_Graph()
            Flag_Actualise_Edited_Pressure = True

L0:     End With

    End Sub

    ''' <summary>
    ''' Checks inputs before a run and returns the first problem in Message, or an empty Message
    ''' when all checks pass; in calibration mode it also writes the result curve itself and skips
    ''' the nominal checks.
    ''' </summary>
    Private Sub PDOS_Verif(ByRef Message As String)

        Message = ""
        ' Fluid properties and duration use a 1e-10 floor, the other quantities 1e-30.
        If Fluid.Viscosity_SI < 0.0000000001 Then Message = "error: fluid viscosity cannot be 0; check fluid properties" : Exit Sub
        If Fluid.Density_SI < 0.0000000001 Then Message = "error: fluid density cannot be 0; check fluid properties" : Exit Sub

        If PDOS.Duration_SI < 0.0000000001 Then Message = "error: duration of the simulation cannot be 0" : Exit Sub
        If PDOS.Pressure_Init_SI < 0.000000000000000000000000000001 Then Message = "error: initial pressure cannot be 0" : Exit Sub
        If PDOS.cell_vol_SI < 0.000000000000000000000000000001 Then Message = "error:the volume of the cell cannot be 0" : Exit Sub
        If PDOS.Cell_Mass_Filling_SI > 0.000000000000000000000000000001 Then If PDOS.Cell_Density_Filling_SI < 0.000000000000000000000000000001 Then Message = "error: define the density of filling material in the parameter window" : Exit Sub

        Dim Cell_Vol_Solide2 As Double
        With Sample
            Select Case .Geometrie
                ' Sample volumes use 3.14 for pi; a cylinder of length 0.05 m and diameter 0.04 m
                ' gives 0.05 * 3.14 * 0.0016 / 4 = 6.28e-5 m3.
                Case "cylindrical" : Cell_Vol_Solide2 = .Length_SI * 3.14 * .Diameter_SI * .Diameter_SI / 4
                Case "spherical" : Cell_Vol_Solide2 = 3.14 * .Diameter_SI * .Diameter_SI * .Diameter_SI / 6
                Case "rectangular" : Cell_Vol_Solide2 = .Length_x_SI * .Length_y_SI * .Length_z_SI
                Case "cylindrical_inf" : Cell_Vol_Solide2 = .Length_SI * 3.14 * .Diameter_SI * .Diameter_SI / 4
                Case "OneDimentional" : Cell_Vol_Solide2 = .Section_SI * .Length_SI
                ' An unknown geometry sets a message without leaving, so the volume stays 0:
                ' outside calibration the next test replaces it with the zero-volume message,
                ' while in calibration it is kept and the curve is still built.
                Case Else : Message = "error: you must select a geometry in the combo box"
            End Select
        End With
        If Cell_Vol_Solide2 < 0.000000000000000000000000000001 And PDOS.Manip_Calibration = False Then Message = "error: total sample volume cannot be 0" : Exit Sub

        'info global pour stopper la rotule a la fin de la premiere pulse
        Dim Cell_Vol_Solide1, Cell_Vol_Final, P_Aval_EQ As Double
        With PDOS
            If .Cell_Density_Filling_SI > 0.000000000000000000000000000001 Then Cell_Vol_Solide1 = .Cell_Mass_Filling_SI / .Cell_Density_Filling_SI
            ' Outside calibration control goes straight to the nominal checks at L1.
            If .Manip_Calibration = False Then GoTo L1

            Select Case PDOS.Manip_Type_Pulse
                Case "positive"
                    ' In this block P_Aval_EQ holds a volume: for a positive pulse it is the free
                    ' volume minus the piston, for a negative pulse the free volume itself, with
                    ' Cell_Vol_Final the other of the two.
                    Cell_Vol_Final = .cell_vol_SI - Cell_Vol_Solide2 - Cell_Vol_Solide1 : P_Aval_EQ = Cell_Vol_Final - .cell_vol_piston_SI
                Case "negative"
                    P_Aval_EQ = .cell_vol_SI - Cell_Vol_Solide2 - Cell_Vol_Solide1 : Cell_Vol_Final = P_Aval_EQ - .cell_vol_piston_SI
            End Select

            If Cell_Vol_Final < 0.000000000000000000000000000001 Or P_Aval_EQ < 0.000000000000000000000000000001 Then Message = "error: final volume is =0 or <0 " : Exit Sub
            ' Pr_ref scales Pressure_Sat by the volume ratio: with free volume 10 and piston 2, a
            ' positive pulse gives Pressure_Sat * 10 / 8 and a negative one Pressure_Sat * 8 / 10.
            Dim Pr_ref As Double = .Pressure_Sat_SI * Cell_Vol_Final / P_Aval_EQ
            Dim i As Integer

            ' The calibration curve has 21 samples at Duration * (i - 1) / 20, holding
            ' Pressure_Sat for samples 1 to 10 and Pr_ref for 11 to 21. Example: Duration 100 s
            ' puts sample 10 at 45 s and the step at sample 11, 50 s.
            .Result_Nb = 21 : ReDim .Result_Time(.Result_Nb), .Result_Pressure(.Result_Nb)
            For i = 1 To 10
                .Result_Time(i) = PDOS.Duration_SI * (i - 1) / 20.0# : .Result_Pressure(i) = .Pressure_Sat_SI
            Next i
            For i = 11 To 21
                .Result_Time(i) = PDOS.Duration_SI * (i - 1) / 20.0# : .Result_Pressure(i) = Pr_ref
            Next i
            Exit Sub
        End With

L1:     With PDOS 'moteur nominal

            If .Phi_SI < 0.0000000001 Then Message = "error: porosity cannot be 0" : Exit Sub
            If .KH_Initial_SI < 0.000000000000000000000000000001 Then Message = "error: permeability cannot be < 10^-30 m2" : Exit Sub
            ' Fraction_SI is checked only when Milieu_Model is not simple.
            If .Milieu_Model <> "simple" Then If .Fraction_SI < 0.000000000000000000000000000001 Then Message = "error: low K fraction cannot be 0 in double porosity" : Exit Sub

            Dim i As Integer = VAR_EditPoints(1).NbPoints 'verif compatibité valeurs initiale et bornes
            ' With no slot-1 edit points the cost bounds are left as they are.
            If i = 0 Then Exit Sub
            ' Borne_Cout_SI is clamped to the X values of the first and last slot-1 edit points:
            ' bounds 0 to 500 with points running from 10 to 400 become 10 to 400.
            If .Borne_Cout_SI(1) < VAR_EditPoints(1).Values_SI(1, 1) Then .Borne_Cout_SI(1) = VAR_EditPoints(1).Values_SI(1, 1)
            If .Borne_Cout_SI(2) > VAR_EditPoints(1).Values_SI(1, i) Then .Borne_Cout_SI(2) = VAR_EditPoints(1).Values_SI(1, i)

        End With

    End Sub

End Class
