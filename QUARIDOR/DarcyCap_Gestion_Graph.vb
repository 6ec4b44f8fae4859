' Opens or closes the XY graph for the global index Indice, and returns at once when Indice is 0.
' When the graph's display flag is false, any open frmGEN_Graph_XY with the same index is closed.
' Otherwise the unit factors, title and data points are recomputed, and the form is created if
' needed and shown. Its points are then refreshed and the edit, analytical, simulation, backup and
' optimized tables rebuilt. Indice is restored after the table updates so it still names this
' graph on return.
Option Compare Text
Option Strict Off
Option Explicit On

Module DarcyCap_Gestion_Graph

    Public Sub DarcyCap_Lance_Graph_XY()

        If Indice = 0 Then Exit Sub
        Dim i As Integer
        Dim IndiceTmp As Integer = Indice

        'GRAPH DEJA OUVERT : FERMETURE
        Dim ff As String
        If Not VAR_DisplayGraph_XY(Indice).Visible Then
            Dim CloseForm As Boolean = False
            ' The loop counts down because closing a form removes it from OpenForms, which would
            ' shift the positions of forms not yet visited.
            For i = (System.Windows.Forms.Application.OpenForms.Count - 1) To 0 Step -1
                ff = System.Windows.Forms.Application.OpenForms.Item(i).Name
                Select Case ff
                    Case "frmGEN_Graph_XY"
                        Dim frmTmp As frmGEN_Graph_XY = CType(System.Windows.Forms.Application.OpenForms.Item(i), frmGEN_Graph_XY)
                        If frmTmp.frmIndex = Indice Then
                            System.Windows.Forms.Application.OpenForms.Item(i).Close()
                            CloseForm = True
                            Exit For
                        End If
                        frmTmp = Nothing
                        If CloseForm Then Exit For
                    Case Else
                End Select
            Next
        Else
            'GRAPH DEFAUT --> CALCUL Y UNIT ET SHIFT
            VAR_InfoGraph_XY(Indice).GraphDefault = False

            With VAR_InfoGraph_XY(Indice)
                ' Only a Reynolds unit has its factor and shift recomputed here, with a shift base
                ' of 0; other units keep their stored values.
                If .UnitX = "Reynolds" Then
                    .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                    .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, 0)
                End If
                If .UnitY = "Reynolds" Then
                    .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                    .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
                End If
            End With

            ' Unless Title_Modif_XY is set, the title is rebuilt: Name "Flow" with SampleName "S1"
            ' gives "Flow - S1", and an empty or Nothing sample name gives just "Flow".
            If Not VAR_InfoGraph_XY(Indice).Title_Modif_XY Then
                If IsNothing(VAR_InfoGraph_XY(Indice).Title) Then VAR_InfoGraph_XY(Indice).Title = ""
                If IsNothing(VAR_InfoProperties(Indice).Name) Then VAR_InfoProperties(Indice).Name = ""
                If GEN_Info.SampleName = "" Then
                    VAR_InfoGraph_XY(Indice).Title = VAR_InfoProperties(Indice).Name
                Else
                    VAR_InfoGraph_XY(Indice).Title = VAR_InfoProperties(Indice).Name & " - " & GEN_Info.SampleName
                End If
            End If

            'MAJ des DATAPOINTS
            'Calcul des variables de GEN, TPF, DAQ
            Select Case Indice
                ' Cases are tested in order, so a control-panel index that also falls in 32 to 35
                ' or 68 to 87 is taken by the earlier case; 32 to 35 and Case Else run the same
                ' routine.
                Case 32
                    '*IPERM_Name
                    TPF_Calcul_GraphData_XY()

                Case 33
                    '*IPERM_Row
                    TPF_Calcul_GraphData_XY()

                Case 34
                    '*IPERM_Wellbore
                    TPF_Calcul_GraphData_XY()

                Case 35
                    '*IPERM_Eq_Well_Hagen
                    TPF_Calcul_GraphData_XY()

                Case 68 To 87
                    DAQ_Calcul_GraphData_XY()

                Case DAQ.iDisplay_CP, DAQ.iRecord_CP
                    ' The Y-axis count is read before the control-panel data is recomputed, and
                    ' the open form is closed when that count changes.
                    Dim iNbAxesY As Integer = VAR_DisplayGraph_XY(Indice).NbAxesY
                    DAQ_Calcul_GraphData_ControlPanel()
                    If iNbAxesY <> VAR_DisplayGraph_XY(Indice).NbAxesY Then
                        If frmVAR_Graph_XY(Indice) IsNot Nothing Then
                            frmVAR_Graph_XY(Indice).Close()
                        End If
                    End If

                Case Else
                    TPF_Calcul_GraphData_XY()
            End Select
            VAR_DisplayGraph_XY(Indice).Visible = True


            'OUVERTURE GRAPH NORMAL
            If frmVAR_Graph_XY(Indice) Is Nothing Then
                Navigation.Flag_Initialization = True
                frmVAR_Graph_XY(Indice) = New frmGEN_Graph_XY
                Navigation.Flag_Initialization = False
            End If
            Navigation.Flag_Initialization = True
            frmVAR_Graph_XY(Indice).Show()
            Navigation.Flag_Initialization = False
            'CALCUL DES POINTS A AFFICHER VAR_GraphPoints
            frmVAR_Graph_XY(Indice).Actualise_Graph(False)

            'MAJ des TABLES
            IndiceTmp = Indice
            ' Control-panel graphs build the annotated edit-point table and the rest the plain
            ' one; the four tables after this run for every graph.
            Select Case Indice
                Case DAQ.iDisplay_CP, DAQ.iRecord_CP
                    GEN_Calcul_TableData_XYAnot_EditPoints()
                Case Else
                    GEN_Calcul_TableData_XY_EditPoints()
            End Select

            GEN_Calcul_TableData_XY_Analytical()
            GEN_Calcul_TableData_XY_Simulation()
            GEN_Calcul_TableData_XY_CurveBackUp()
            GEN_Calcul_TableData_XY_Optimized()

            'Ré-Initialisation du flag VAR_DiplayGraph_XY(ind).Table_Visible
            VAR_DisplayGraph_XY(Indice).Table_Visible = False

            Indice = IndiceTmp
        End If

    End Sub
End Module
