' Runs the home form's calculation engine and refreshes its graphs. Validate_Renamed reads the
' fluid and sample inputs, converts them to SI and calls PUR_Moteur. PUR_Moteur recomputes the fit
' and parameters, refreshes the open child forms, then calls PUR_lance_Graph_XY once per graph
' index, which rebuilds visible XY graphs and closes hidden ones. PUR_Reticule_Boucle turns the
' reticule position into an SI radius and redraws the reticule on the graphs. The current graph is
' passed through the shared Indice field, so callers save it and restore it around calls that may
' move it. Option Compare Text makes every string comparison here case-insensitive, including form
' names and curve-type names.
Option Compare Text

Partial Class frmPUR_Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works on the graph selected by the shared Indice. If that graph is flagged hidden or the
    ''' data are not validated, it closes the graph's open window and draws nothing. Otherwise it
    ''' recomputes the graph data by index group, shows or recreates the window and rebuilds the
    ''' table data. PUR_Moteur calls it for every index, so one pass closes hidden graphs and
    ''' redraws visible ones.
    ''' </summary>
    Public Sub PUR_lance_Graph_XY()

        'check if there is data to work with...
        If Indice = 0 Then
            ' Index 0 means no graph is selected; the arrays below are read at Indice.
            Exit Sub
        End If

        ' Saved because PUR_Fonction_GraphCaptions may move Indice; it is restored right after
        ' that call and again before the window is shown.
        Dim IndiceSave As Integer = Indice

        If VAR_DisplayGraph_XY(Indice).Visible = False _
            Or Navigation.PUR_Data_Validated = False Then

            ' cette procedure PERMET DE FERMER UNE FEUILLE SI ON CLIQUE DEUX FOIS SUR LE TABLEAU

            For i As Integer = 0 To Application.OpenForms.Count - 1
                Dim a As String = Application.OpenForms(i).Name
                ' Exit For below is needed because Close removes the form from
                ' Application.OpenForms, which shifts the indexes after i; only the first matching
                ' window is closed.
                If a = "frmGEN_Graph_XY" Then
                    Dim f As frmGEN_Graph_XY = Application.OpenForms(i)
                    If f.frmIndex = Indice Then
                        Application.OpenForms(i).Close()
                        f = Nothing
                        If VAR_DisplayGraph_XY(Indice).Visible = False Then
                            If Navigation.Feuille_Visible(FORM_PUR_GRAPHTABLE_SELECTION) = True Then frmPUR_GraphTable_Selection.Actualise_Frames()
                        End If
                        If Navigation.Feuille_Visible(FORM_PUR_PERMEABILITY) = True Then frmPUR_Permeability.Actualise_Frames()
                        If Navigation.Feuille_Visible(FORM_PUR_GRAPHTABLE_SELECTION) = True Then frmPUR_GraphTable_Selection.Actualise_Frames()
                        Exit For
                    End If
                End If
            Next i

            ' The closing branch never computes graph data.
            Exit Sub
        End If

        PUR_Misc.PUR_Fonction_GraphCaptions()

        Indice = IndiceSave

        '--------------------------------------
        VAR_InfoGraph_XY(Indice).GraphDefault = False

        ' Each index group has its own calculation. For example, Indice 7 falls in 4 To 10 and
        ' gets both PSD data and reticule data, while indices outside every group, such as 24 or
        ' 33, get no calculation but are still shown below.
        Select Case Indice
            Case 3, 23
                Call PUR_Calcul_GraphData_XY_Swanson()
            Case 1, 2, 11
                Call PUR_Calcul_Graphdata_XY_Experimental()
            Case 4 To 10, 12 To 16
                Call PUR_Calcul_Graphdata_XY_PSD()
                Call PUR_Calcul_GraphData_Reticule_XY()
            Case 17 To 22, 31 To 32
                Call PUR_Calcul_GraphData_XY_Pc_h()
            Case 29, 30
                Call PUR_Calcul_GraphData_XY_Leverett()
            Case 25
                Call PUR_Calcul_Graphdata_XY_Thomeer()
            Case 34
                Call PUR_Calcul_Graphdata_XY_Thomeer()
        End Select
        '--------------------------------------

        If VAR_DisplayGraph_XY(Indice).Visible = False Then
            ' Visible was True on entry, so this branch runs only when a calculation above hid the
            ' graph; then only the selection form's frames are refreshed.
            If Navigation.Feuille_Visible(FORM_PUR_GRAPHTABLE_SELECTION) = True Then frmPUR_GraphTable_Selection.Actualise_Frames()
        Else
            If Navigation.Feuille_Visible(FORM_PUR_PERMEABILITY) = True Then frmPUR_Permeability.Actualise_Frames()
            If Navigation.Feuille_Visible(FORM_PUR_GRAPHTABLE_SELECTION) = True Then frmPUR_GraphTable_Selection.Actualise_Frames()

            ' Unless Flag_DisplayGraph is set, the display-options form is hidden and its default
            ' instance released before the graph window opens; the flag is then cleared so it
            ' affects only this one call.
            If Navigation.Flag_DisplayGraph = False Then
                If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = True Then
                    If My.Forms.m_frmGEN_DisplayGraph_XY IsNot Nothing Then
                        frmGEN_DisplayGraph_XY.Visible = False
                        My.Forms.frmGEN_DisplayGraph_XY = Nothing
                    End If
                    Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = False
                End If
            End If

            Navigation.Flag_DisplayGraph = False

            Indice = IndiceSave

            VAR_DisplayGraph_XY(Indice).Visible = True

            ' A new window is made when the slot is empty or its window was disposed by closing; a
            ' live window is reused.
            If frmVAR_Graph_XY(Indice) Is Nothing Then frmVAR_Graph_XY(Indice) = New frmGEN_Graph_XY

            If frmVAR_Graph_XY(Indice).frmIndex <> Indice OrElse frmVAR_Graph_XY(Indice).IsDisposed = True Then
                If frmVAR_Graph_XY(Indice).IsDisposed = True Then
                    frmVAR_Graph_XY(Indice) = New frmGEN_Graph_XY
                End If
            End If

            ' Flag_Initialization is set only while Show runs and is cleared before the graph
            ' refresh.
            Navigation.Flag_Initialization = True

            frmVAR_Graph_XY(Indice).Show()

            Navigation.Flag_Initialization = False

            frmVAR_Graph_XY(Indice).Actualise_Graph(False)

            ' The four table builds run after the graph is drawn, all on the same Indice.
            Call GEN_Calcul_TableData_XY_EditPoints()
            Call GEN_Calcul_TableData_XY_Analytical()
            Call GEN_Calcul_TableData_XY_Simulation()
            Call GEN_Calcul_TableData_XY_Optimized()

        End If

    End Sub
    ''' <summary>
    ''' Recomputes everything from the current inputs in a fixed order: fit, parameters, form
    ''' refresh, XY graphs, then a single edit-points graph. PUR_Data_Validated becomes True only at
    ''' the end. So on a return from data points with index 2, which sets it False, the XY loop
    ''' closes every graph window instead of drawing it.
    ''' </summary>
    Public Sub PUR_Moteur()

        Dim i As Integer
        Dim j As Integer
        Dim IndiceSave As Integer

        IndiceSave = Indice

        ' Under Mono, re-activating the calling form raises its text box's Validating again, which
        ' would run the engine inside itself without end.
        If Navigation.Moteur Then Exit Sub
        ' Cleared on both exits below, so a nested call during a run returns at once.
        Navigation.Moteur = True

        ' A chart edit only needs the edit-points graph relaunched; the fit and parameters are not
        ' recomputed.
        If Navigation.Flag_ModifGraph_TeeChart = True Then

            Call GEN_Lance_Graph_EditPoints()

            Navigation.Moteur = False
            Exit Sub
        End If

        If Navigation.Retour_DataPoints = True Then

            ' Only index 2 has follow-up work: validation is reset, the data are reinitialised and
            ' the curve-type form is brought forward.
            Select Case Indice
                Case 2
                    Navigation.PUR_Data_Validated = False
                    Call PUR_Initialisation()

                    Navigation.Flag_Initialization = True
                    frmPUR_Type_Of_Curve.Show()
                    Navigation.Flag_Initialization = False

                    frmPUR_Type_Of_Curve.Activate()
                    frmPUR_Type_Of_Curve.Actualise_Frames()
                    Navigation.Feuille_Focus = FORM_PUR_TYPE_OF_CURVE
            End Select

            Navigation.Retour_DataPoints = False
        End If

        Indice = IndiceSave

        '******************************************************************************************
        ' calcul de la courbe d'ajustement (fit)
        '******************************************************************************************

        Call GEN_CalculFit_Fit()

        '==========================================================================================
        Call PUR_Calcul_Parameters()
        '==========================================================================================

        Indice = IndiceSave

        With Navigation

            If .Feuille_Visible(FORM_PUR_PC) = True Then
                Navigation.Flag_Initialization = True
                frmPUR_Pc.Show()
                Navigation.Flag_Initialization = False
                frmPUR_Pc.Actualise_Frames()
            End If

            If .Feuille_Visible(FORM_PUR_PERMEABILITY) = True Then
                Navigation.Flag_Initialization = True
                frmPUR_Permeability.Show()
                Navigation.Flag_Initialization = False
                frmPUR_Permeability.Actualise_Frames()
            End If

            If .Feuille_Visible(FORM_GEN_EDITINFO) = True Then
                Navigation.Flag_Initialization = True
                frmGEN_Infos.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Infos.Actualise_Frames()
            End If

        End With

        '******************************************************************************************
        ' Lancement des courbes de donnees experimentales
        '******************************************************************************************

        Indice = IndiceSave

        ' Each visible child form is handled the same way: Flag_Initialization stays True around
        ' Show, then Actualise_Frames runs.
        If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = True Then
            frmGEN_DisplayGraph_XY.Visible = True
            Navigation.Flag_Initialization = True
            frmGEN_DisplayGraph_XY.Show()
            frmGEN_DisplayGraph_XY.notFirstTime()
            Navigation.Flag_Initialization = False
            frmGEN_DisplayGraph_XY.Actualise_Frames()
        End If

        If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_EditPoints) = True Then
            frmGEN_DisplayGraph_EditPoints.Visible = True
            Navigation.Flag_Initialization = True
            frmGEN_DisplayGraph_EditPoints.Show()
            frmGEN_DisplayGraph_EditPoints.notFirstTime()
            Navigation.Flag_Initialization = False

            frmGEN_DisplayGraph_EditPoints.Actualise_Frames()
        End If

        If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = True Then
            frmGEN_EditPoints.Visible = True
            Navigation.Flag_Initialization = True
            frmGEN_EditPoints.Show()
            Navigation.Flag_Initialization = False
            frmGEN_EditPoints.Actualise_Frames()
        End If

        '---------------------------------------------------------

        With Navigation

            If .Feuille_Visible(FORM_PUR_GRAPHTABLE_SELECTION) = True Then
                Navigation.Flag_Initialization = True
                frmPUR_GraphTable_Selection.Show()
                Navigation.Flag_Initialization = False
                frmPUR_GraphTable_Selection.Actualise_Frames()
            End If

            If .Feuille_Visible(FORM_PUR_TYPE_OF_CURVE) = True Then
                Navigation.Flag_Initialization = True
                frmPUR_Type_Of_Curve.Show()
                Navigation.Flag_Initialization = False
                frmPUR_Type_Of_Curve.Actualise_Frames()
            End If

        End With
        '******************************************************************************************
        ' Lancement des graphes XY
        '******************************************************************************************

        Call GEN_Actualisation_Feuilles()

        ' Indice is set before each call because PUR_lance_Graph_XY reads it instead of taking an
        ' argument.
        For i = 1 To GEN_IndexMax
            Indice = i
            Call PUR_lance_Graph_XY()
        Next i

        '******************************************************************************************
        ' Conversion XY Editpoints	 !!!! Ex MODULE Conversion_XY_EditPoints = pUR_Lance_Graph_EditPoints
        '******************************************************************************************

        j = 0
        ' Only the lowest index with a visible edit-points graph is kept. For example, if 14 and
        ' 15 are both visible, j is 14, all edit-points graphs are cleared and only 14 is
        ' relaunched.
        For i = 1 To GEN_IndexMax
            Indice = i
            If VAR_DisplayGraph_EditPoints(Indice).Visible = True Then
                j = i
                Exit For
            End If
        Next i

        Call GEN_Efface_GraphEditPoints()

        If j > 0 Then
            Indice = j
            VAR_DisplayGraph_EditPoints(Indice).Visible = True
            Call GEN_Lance_Graph_EditPoints()
        End If

        Indice = IndiceSave

        ' Indice 0 is skipped because no XY graph belongs to it.
        If Indice > 0 Then
            If VAR_DisplayGraph_XY(Indice).Visible = True Then
                frmVAR_Graph_XY(Indice).Activate()
            End If
        End If

        Call Actualise_Frames()

        Call GEN_Focus()
        Call PUR_Focus()

        Cursor.Current = Cursors.Default

        Navigation.Moteur = False

        Navigation.PUR_Data_Validated = True

    End Sub
    ''' <summary>
    ''' Moves the reticule to the position stored in Navigation. It first converts that position to
    ''' an SI radius in Reticule_SI. The curve-type edit-points graph and each visible XY graph then
    ''' update their reticule. Finally the graph named by Reticule_Focus is reactivated.
    ''' </summary>
    Public Sub PUR_Reticule_Boucle()

        Dim Focus As Integer
        Dim i As Integer

        Focus = Navigation.Reticule_Focus

        If Navigation.Reticule_GraphType = "EditPoints" Then

            ' This axis holds a log value, so the scaled position x becomes 10^x and the radius is
            ' CoefIFT divided by it. For example, with factor 1, shift 0 and value 2, 10^2 = 100
            ' and Reticule_SI = CoefIFT / 100. Values at or below -30 use MinRadius_SI instead.
            If Navigation.Reticule_Value > -30 Then
                Dim GraphData_Reticule_X As Double = Navigation.Reticule_Value * VAR_InfoGraph_EditPoints(Focus).UnitXFactor + VAR_InfoGraph_EditPoints(Focus).UnitXshift
                Dim GraphData_valueX As Double = Math.Pow(10, GraphData_Reticule_X)
                Navigation.Reticule_SI = PUR_Misc.Purcell.CoefIFT / GraphData_valueX
            Else
                Navigation.Reticule_SI = PUR_Misc.Purcell.MinRadius_SI
            End If

        End If

        If Navigation.Reticule_GraphType = "XY" Then

            ' Graphs 14 to 16 use the same log conversion as edit points; 4 to 10, 12 and 13 read
            ' the radius directly from a linear axis. Any other focus leaves Reticule_SI
            ' unchanged.
            Select Case Focus
                Case 14, 15, 16
                    If Navigation.Reticule_Value > -30 Then
                        Dim GraphData_Reticule_X As Double = Navigation.Reticule_Value * VAR_InfoGraph_XY(Focus).UnitXFactor + VAR_InfoGraph_XY(Focus).UnitXshift
                        Dim GraphData_valueX As Double = Math.Pow(10, GraphData_Reticule_X)
                        Navigation.Reticule_SI = PUR_Misc.Purcell.CoefIFT / GraphData_valueX
                    Else
                        Navigation.Reticule_SI = PUR_Misc.Purcell.MinRadius_SI
                    End If

                Case 4 To 10, 12, 13
                    Dim GraphData_valueX As Double = Navigation.Reticule_Value * VAR_InfoGraph_XY(Focus).UnitXFactor + VAR_InfoGraph_XY(Focus).UnitXshift
                    ' Positions at or below 1E-30, including zero and negatives, use MinRadius_SI.
                    If GraphData_valueX > 1.0E-30 Then
                        Navigation.Reticule_SI = GraphData_valueX
                    Else
                        Navigation.Reticule_SI = PUR_Misc.Purcell.MinRadius_SI
                    End If
            End Select
        End If

        ' An empty curve type counts as intrusion; any other unmatched text leaves Indice at its
        ' previous value.
        Select Case PUR_Misc.Purcell.Display_CurveType
            Case "intrusion", ""
                Indice = 14
            Case "extrusion"
                Indice = 15
            Case "2nd intrusion"
                Indice = 16
        End Select

        If VAR_DisplayGraph_EditPoints(Indice).Visible = True Then
            Call PUR_Calcul_GraphData_Reticule_editPoints()
            frmVAR_Graph_EditPoints(Indice).Actualise_Reticule()
        End If

        '----------------------------

        For i = 1 To GEN_IndexMax
            Indice = i

            If VAR_DisplayGraph_XY(i).Visible = True Then

                ' All four cases call the same routine, so graphs 1, 2 and 4 to 16 get
                ' recalculated reticule data; other visible graphs only redraw their existing
                ' reticule.
                Select Case Indice
                    Case 1, 2, 11
                        Call PUR_Calcul_GraphData_Reticule_XY()
                    Case 8 To 10, 14
                        Call PUR_Calcul_GraphData_Reticule_XY()
                    Case 4 To 6, 15
                        Call PUR_Calcul_GraphData_Reticule_XY()
                    Case 7, 12, 13, 16
                        Call PUR_Calcul_GraphData_Reticule_XY()
                End Select

                Navigation.Flag_Initialization = True
                frmVAR_Graph_XY(i).Show()
                Navigation.Flag_Initialization = False
                frmVAR_Graph_XY(i).Actualise_Reticule()
            End If

        Next i

        ' Restores the graph that owned the reticule, since the loop left Indice at GEN_IndexMax.
        Indice = Focus

        If Navigation.Reticule_GraphType = "EditPoints" Then
            frmVAR_Graph_EditPoints(Indice).Visible = True
            frmVAR_Graph_EditPoints(Indice).Activate()
        Else
            Indice = Navigation.Reticule_Focus
            frmVAR_Graph_XY(Indice).Visible = True
            frmVAR_Graph_XY(Indice).Activate()
        End If

    End Sub
    ''' <summary>
    ''' Copies the home form's inputs into PUR_Misc.Purcell in SI units, then runs the engine.
    ''' Double.Parse uses the current culture's number format.
    ''' </summary>
    Public Sub Validate_Renamed()
        ' Validate Button Code

        Dim temp As Double
        Dim ErrorMsg As Boolean = False

        On Error GoTo ErrorHandler

        ' Modif is set before parsing, so it stays True when an input fails, and fields assigned
        ' before the failing box keep their new values.
        Navigation.Modif = True
        With PUR_Misc.Purcell
            '-----------------------------------------
            .Type_RawData = cboType_RawData.Text
            '-----------------------------------------
            .IFT_U = cboUnit_IFT.Text
            temp = Double.Parse(txtIFT.Text)
            .IFT_SI = temp * Factor_Unit("IFT", .IFT_U)
            .Theta_U = cboUnit_Theta.Text
            temp = Double.Parse(txtTheta.Text)
            .Theta_SI = temp * Factor_Unit("angle", .Theta_U)
            ' Math.Cos takes radians, so Theta_SI is used as radians. For example, IFT_SI 0.48 and
            ' Theta_SI 2.443 (140 degrees) give a cosine of -0.766 and CoefIFT = |2 × 0.48 ×
            ' -0.766| ≈ 0.735. Abs keeps the value positive for angles above 90 degrees.
            .CoefIFT = Math.Abs(2 * .IFT_SI * Math.Cos(.Theta_SI))
            ' Mean radius and porosity store only their unit text; no value is read for them here.
            .MeanRadius_U = cboUnit_MeanRadius.Text

            .Porosity_U = cboUnit_Porosity.Text
            '==============================================
            .TotalVolume_U = cboUnit_TotalVolume.Text
            temp = Double.Parse(txttotalVolume.Text)
            .TotalVolume_SI = temp * Factor_Unit("volume", .TotalVolume_U)
            .BulkDensity_U = cboUnit_BulkDensity.Text
            temp = Double.Parse(txtBulkDensity.Text)
            .BulkDensity_SI = temp * Factor_Unit("density", .BulkDensity_U)
            .SampleMass_U = cboUnit_SampleMass.Text
            temp = Double.Parse(txtSampleMass.Text)
            .SampleMass_SI = temp * Factor_Unit("mass", .SampleMass_U)
        End With

        ' PUR_Moteur has no handler of its own, so errors raised inside it are also caught by the
        ' handler below.
        Call PUR_Moteur()

        ' Reached only when parsing and the engine both finish without error.
        Navigation.Feuille_Focus = FORM_PUR_HOME
        Exit Sub

ErrorHandler:
        ' Error 513 is reported as a units problem. Any other error, such as Double.Parse failing
        ' on an empty or non numeric box, gets the data message.
        If Err.Number = 513 Then
            MsgBox("error in units")
        Else
            MsgBox("error: missing or non numeric data")
        End If
    End Sub

End Class
