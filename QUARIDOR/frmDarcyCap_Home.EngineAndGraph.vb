' Refreshes the DarcyCap display and fills the X-Y graph data for it, passing the current sample
' or graph index to every helper through the shared variable Indice. DarcyCap_Moteur runs a
' pending fit, refreshes the datasheets, walks every graph index, LED channel and edit-points
' window by setting Indice in turn, then restores the caller's value. DarcyCap_Lance_Graph_XY
' opens or closes one X-Y graph form for Indice, and DarcyCap_Calcul_GraphData_XY fills
' VAR_GraphData(Indice) with edit points, an analytical curve and the simulated and back-up
' curves, all converted to display units. Forms are shown with Navigation.Flag_Initialization set,
' and the validation handlers here return at once while that flag or Flag_ActualiseFrames is set.
' cmdAffichage_Open_Click swaps the open DAQ graphs, LEDs and forms for one of three preset sets.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Collections.Generic

Partial Public Class frmDarcyCap_Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Navigation.Moteur is True for the whole refresh. Indice is saved first and put back after
    ''' each loop, because every loop below overwrites it with the index it is working on.
    ''' </summary>
    Public Sub DarcyCap_Moteur()

        'Launch diagram according to options


        Navigation.Moteur = True

        Dim i As Integer
        Dim tempi_Sample As Integer
        Dim tempi_Apparatus As Integer
        Dim tempi_Fluid As Integer
        Dim tempi_Rock As Integer


        tempi_Sample = Indice

        ' A requested fit runs at most once per refresh, because the request flag is cleared right
        ' after the fit.
        If Navigation.Fit_Asked = True Then
            GEN_CalculFit_Fit()
            Navigation.Fit_Asked = False
        End If


        Fluid_Gen = CType(Fluid.Clone(), Fluid_Def)

        'Actualisation of datasheets)
        GEN_Actualisation_Feuilles()
        DarcyCap_Actualisation_Feuilles()


        'display graphics with no data
        For i = 1 To GEN_IndexMax
            ' Each graph index from 1 to GEN_IndexMax goes through DarcyCap_Lance_Graph_XY, which
            ' opens or closes the form according to VAR_DisplayGraph_XY(i).Visible.
            Indice = i
            DarcyCap_Lance_Graph_XY()
        Next


        Indice = tempi_Sample


        'display LED
        For i = 1 To DAQ.Total_NumberChannels
            Indice = i
            DAQ_Lance_LED()
        Next

        Indice = tempi_Sample


        'Display "right" GraphEditPoints
        Dim GraphEditPoints_Used As Integer
        ' Ends as the highest index whose edit-points display is visible, or 0 if none is. For
        ' example, if indices 3 and 7 are both visible, only 7 is kept.
        GraphEditPoints_Used = 0
        For i = 1 To GEN_IndexMax
            Indice = i
            If VAR_DisplayGraph_EditPoints(Indice).Visible = True Then
                GraphEditPoints_Used = i
            End If
        Next

        Indice = tempi_Sample
        'Delete only after looking for the index, since the variable used 'Indice' can be effected
        GEN_Efface_GraphEditPoints()


        ' Only that one index gets its edit-points window back. Its Visible flag is set again
        ' before relaunching, after GEN_Efface_GraphEditPoints has run.
        If GraphEditPoints_Used > 0 Then
            Indice = GraphEditPoints_Used
            VAR_DisplayGraph_EditPoints(Indice).Visible = True
            GEN_Lance_Graph_EditPoints()
        End If


        Indice = tempi_Sample

        GEN_Focus()

        ' DarcyCap_Focus runs after GEN_Focus, so a window it activates is the last one activated.
        DarcyCap_Focus()

        Indice = tempi_Sample

        'Actualise the frame of data sheet
        Actualise_Frames("sample")

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Navigation.Moteur = False

    End Sub

    Private Sub DarcyCap_Actualisation_Feuilles()

        'Update display of datasheets
        Dim tempi_Sample As Integer
        tempi_Sample = Indice

        With Navigation

        End With

    End Sub

    ''' <summary>
    ''' Feuille_Focus chooses the window to bring forward: 56 is the graph/table selection window
    ''' and 103 is this form. Nothing happens unless Feuille_Visible marks that window as visible.
    ''' Show is wrapped in Flag_Initialization so that handlers checking the flag stay idle while it
    ''' opens, and Activate follows.
    ''' </summary>
    Private Sub DarcyCap_Focus()

        'This routine focus the active window on the DarcyCap one
        With Navigation
            Select Case .Feuille_Focus
                Case 56
                    If .Feuille_Visible(56) = True Then
                        Navigation.Flag_Initialization = True
                        frmDarcyCap_GraphTable_Selection.Show()
                        Navigation.Flag_Initialization = False
                        frmDarcyCap_GraphTable_Selection.Activate()
                    End If

                Case 103
                    If .Feuille_Visible(103) = True Then
                        Navigation.Flag_Initialization = True
                        Me.Show()
                        Navigation.Flag_Initialization = False
                        Me.Activate()
                    End If

            End Select
        End With

    End Sub

    ''' <summary>
    ''' An Indice of 0 is ignored. When the index is marked not visible, its form is closed;
    ''' otherwise the form is created if needed, its data is computed, and it is shown and redrawn.
    ''' </summary>
    Public Sub DarcyCap_Lance_Graph_XY()

        'Launch graphic X-Y


        If Indice = 0 Then Exit Sub

        If VAR_DisplayGraph_XY(Indice).Visible = False Then
            'close and delete form

            Dim X As Object
            Dim i As Integer

            For Each X In System.Windows.Forms.Application.OpenForms
                ' X is typed Object, so X.Name is resolved late-bound under Option Strict Off.
                ' Under Option Compare Text the name test ignores case. Only the first form whose
                ' frmIndex equals Indice is closed, and its slot in frmVAR_Graph_XY is cleared so
                ' that a later launch creates a new form.
                If X.Name = "frmGEN_Graph_XY" Then
                    Dim frmGraph As frmGEN_Graph_XY = CType(X, frmGEN_Graph_XY)
                    If (frmGraph.frmIndex = Indice) Then
                        frmGraph.Close()
                        frmVAR_Graph_XY(Indice) = Nothing
                        frmGraph = Nothing
                        Exit For
                    End If
                End If
            Next
        Else
            'initialise if required
            VAR_InfoGraph_XY(Indice).GraphDefault = False
            ' Flag_Initialization stays True through the data calculation and Show, and is cleared
            ' only after Show.
            Navigation.Flag_Initialization = True
            If frmVAR_Graph_XY(Indice) Is Nothing Then frmVAR_Graph_XY(Indice) = New frmGEN_Graph_XY
            Dim NbAxesY_In As Integer
            ' The two control-panel indices get their data from DAQ_Calcul_GraphData_ControlPanel.
            ' Every other index, including the range 68 to 88, uses DAQ_Calcul_GraphData_XY.
            Select Case Indice
                Case DAQ.iDisplay_CP, DAQ.iRecord_CP
                    NbAxesY_In = VAR_DisplayGraph_XY(Indice).NbAxesY
                    DAQ_Calcul_GraphData_ControlPanel()
                    If NbAxesY_In <> VAR_DisplayGraph_XY(Indice).NbAxesY Then
                    End If
                Case 68 To 88
                    DAQ_Calcul_GraphData_XY()
                Case Else
                    DAQ_Calcul_GraphData_XY()
            End Select

            'display form if required
            VAR_DisplayGraph_XY(Indice).Visible = True
            Navigation.Flag_Initialization = True
            ' Show is called only when the form's frmIndex differs from Indice. A form already
            ' bound to this index is just redrawn by Actualise_Graph.
            If frmVAR_Graph_XY(Indice).frmIndex <> Indice Then frmVAR_Graph_XY(Indice).Show()
            Navigation.Flag_Initialization = False
            frmVAR_Graph_XY(Indice).Actualise_Graph(False)


            'initialise tables if needed
            If VAR_DisplayGraph_XY(Indice).Table_Visible = True Then
                GEN_Calcul_TableData_XY_EditPoints()
                GEN_Calcul_TableData_XY_Analytical()
                GEN_Calcul_TableData_XY_Simulation()
                GEN_Calcul_TableData_XY_Optimized()
                GEN_Calcul_TableData_XY_CurveBackUp()
            End If

        End If

    End Sub


    ''' <summary>
    ''' Each value is converted from SI as SI / factor - shift. For example, with factor 1000 and
    ''' shift 0, an SI value of 2500 is drawn as 2.5. A factor at or below 1E-30 shows a message and
    ''' falls back to 1, which avoids dividing by zero. On Error GoTo L3 sends any runtime error
    ''' straight to the end, where Indice is restored, so a failure can leave the series partly
    ''' filled.
    ''' </summary>
    Private Sub DarcyCap_Calcul_GraphData_XY()

        'initialisation of the variable "VAR_GraphData_XY"
        'identical for each examples we just have to complete "NbAxesY"(1 or 2)
        'and the tables if needed

        Dim MinX As Double 'Min axe X
        Dim MaxX As Double 'Max axe X
        Dim Y As Double 'axe Y
        Dim Valid As Boolean 'flag data validation

        Dim VtableX() As Double 'working variable
        Dim VtableY() As Double 'working variable

        Dim UnitXFactor As Double 'factor multiplying data to put in the chosen unit
        Dim UnitYFactor As Double

        Dim UnitXshift As Double 'term shifting data to put in chosen unit
        Dim UnitYshift As Double

        Dim i As Integer
        Dim NbPoints As Integer
        Dim X As Double

        Dim ErrorMessage As String = ""
        Dim RangeX As Double


        If Indice = 0 Then
            Exit Sub
        End If


        'Unit
        'When no units have been chosen, we display the data according to the unit and the facor of each property

        On Error GoTo L3

        Dim Continuer As Boolean = True
        Dim tempi_Sample As Integer = Indice

        ErrorMessage = "error in unit factor - DarcyCap_Calcul_GraphData_XY"
        With VAR_InfoGraph_XY(tempi_Sample)
            If .UnitXFactor > 1E-30 Then
                UnitXFactor = .UnitXFactor
            Else
                MsgBox(ErrorMessage)
                UnitXFactor = 1
            End If
            If .UnitYFactor > 1E-30 Then
                UnitYFactor = .UnitYFactor
            Else
                MsgBox(ErrorMessage)
                UnitYFactor = 1
            End If
            UnitXshift = .UnitXshift
            UnitYshift = .UnitYshift
        End With


        ' The previous graph data is erased before any series is rebuilt.
        GEN_Efface_GraphData()


        'We keep only the data in the range
        With VAR_DisplayGraph_XY(tempi_Sample)
            ' With AutoX off, points are filtered against the display limits, compared in SI
            ' before conversion. With AutoX on, no filtering is done here.
            If .AutoX = False Then
                MinX = .MinX_SI
                MaxX = .MaxX_SI
            End If
        End With


        'EditPoints Data
        With VAR_GraphData(tempi_Sample)
            NbPoints = VAR_EditPoints(tempi_Sample).NbPoints
            If NbPoints = 0 Then

            Else
                .EditPoints_NbPoints = 0
                ' Rows 1 to 3 hold x, y and a code of 1, and each kept point adds one column.
                ' Points go on the second dimension because ReDim Preserve can only grow the last
                ' dimension of an array.
                ReDim .EditPoints_Value(3, 1)
                For i = 1 To NbPoints
                    X = VAR_EditPoints(tempi_Sample).Values_SI(1, i)
                    Y = VAR_EditPoints(tempi_Sample).Values_SI(2, i)
                    If VAR_DisplayGraph_XY(tempi_Sample).AutoX = False Then
                        If X < MinX Or X > MaxX Then GoTo L4
                    End If
                    Continuer = False
                    .EditPoints_NbPoints = .EditPoints_NbPoints + 1
                    ReDim Preserve .EditPoints_Value(3, .EditPoints_NbPoints)
                    .EditPoints_Value(1, .EditPoints_NbPoints) = (VAR_EditPoints(tempi_Sample).Values_SI(1, i)) / UnitXFactor - UnitXshift
                    .EditPoints_Value(2, .EditPoints_NbPoints) = (VAR_EditPoints(tempi_Sample).Values_SI(2, i)) / UnitYFactor - UnitYshift
                    .EditPoints_Value(3, .EditPoints_NbPoints) = 1
L4:

                Next
            End If

            ' The analytical curve is built only if at least one edit point was kept and
            ' Analytical_Type is not empty.
            If .EditPoints_NbPoints = 0 Then

            Else

                'Data calculated
                '---------------
                If VAR_InfoProperties(tempi_Sample).Analytical_Type = "" Then GoTo L0


                ' With AutoX on, the curve spans the property's own x bounds; otherwise it spans
                ' the displayed range.
                If VAR_DisplayGraph_XY(tempi_Sample).AutoX = True Then
                    MinX = VAR_InfoProperties(tempi_Sample).LowerX_Values_SI
                    MaxX = VAR_InfoProperties(tempi_Sample).LargerX_Values_SI
                Else
                    MinX = VAR_DisplayGraph_XY(tempi_Sample).MinX_SI
                    MaxX = VAR_DisplayGraph_XY(tempi_Sample).MaxX_SI
                End If


                RangeX = MaxX - MinX

                ' A zero or negative range skips the curve and goes straight to the simulation
                ' data.
                If RangeX < 1.0E-30 Then GoTo L0

                NbPoints = VAR_DisplayGraph_XY(tempi_Sample).Analytical_NbPoints
                ' A point count of 0 falls back to 99 samples. These are spread evenly, so MinX 0
                ' and MaxX 10 with 99 points give a step of 10/98 ≈ 0.102, with point 1 at 0 and
                ' point 99 at 10. Math.Max keeps the divisor at least 1, so a single point lands
                ' at MinX.
                If NbPoints = 0 Then
                    NbPoints = 99
                End If

                ReDim .Analytical_Value(3, 1)
                .Analytical_NbPoints = 0
                For i = 1 To NbPoints
                    X = MinX + (i - 1) * (MaxX - MinX) / Math.Max(NbPoints - 1, 1)
                    ' Indice is set back to the sample before every GEN_Calcul_XAdim call, so each
                    ' point is evaluated for this sample whatever the previous iteration left in
                    ' Indice.
                    Indice = tempi_Sample
                    Dim xadim As Double = GEN_Calcul_XAdim(X)
                    ' Samples whose dimensionless x falls outside 0 to 1, or whose analytical
                    ' value is flagged invalid, are dropped. Analytical_NbPoints can therefore be
                    ' smaller than the requested count.
                    If (xadim < 0.0) Or (xadim > 1.0) Then GoTo L6
                    Calcul_Analytical(xadim, Y, Valid)
                    If Valid = False Then GoTo L6
                    Continuer = False
                    .Analytical_NbPoints = .Analytical_NbPoints + 1
                    ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)
                    .Analytical_Value(1, .Analytical_NbPoints) = X / UnitXFactor - UnitXshift
                    .Analytical_Value(2, .Analytical_NbPoints) = Y / UnitYFactor - UnitYshift
                    .Analytical_Value(3, .Analytical_NbPoints) = 1
L6:
                Next


                '----------------
            End If
        End With

L0:
        'simulated data
        With VAR_GraphData(tempi_Sample)
            ' Simulated results from PDOS are drawn only for index 1. Any other index gets an
            ' empty simulation series.
            If tempi_Sample <> 1 Then
                .Simulation_NbPoints = 0
                GoTo L1
            End If
            NbPoints = PDOS.Result_Nb
            If NbPoints = 0 Then GoTo L1
            .Simulation_NbPoints = 0
            For i = 1 To NbPoints
                X = PDOS.Result_Time(i)
                Y = PDOS.Result_Pressure(i)
                If VAR_DisplayGraph_XY(tempi_Sample).AutoX = False Then
                    If X < MinX Or X > MaxX Then GoTo L5
                End If
                Continuer = False
                .Simulation_NbPoints = .Simulation_NbPoints + 1
                ' VtableX and VtableY are 1-based scratch arrays grown one point at a time. They
                ' are reused for the back-up curve below.
                ReDim Preserve VtableX(.Simulation_NbPoints)
                ReDim Preserve VtableY(.Simulation_NbPoints)
                X = PDOS.Result_Time(i)
                VtableX(.Simulation_NbPoints) = X / UnitXFactor - UnitXshift
                Y = PDOS.Result_Pressure(i)
                VtableY(.Simulation_NbPoints) = Y / UnitYFactor - UnitYshift
L5:
            Next
            If .Simulation_NbPoints = 0 Then GoTo L1
            'the real table is defined with 2 columns: column 1 table calculated by FluidFlow, column 2 table computed here!
            ReDim .Simulation_Value_X(.Simulation_NbPoints, 1)
            ReDim .Simulation_Value_Y(.Simulation_NbPoints, 1)
            ReDim .Simulation_Value_Code(.Simulation_NbPoints, 1)
            For i = 1 To .Simulation_NbPoints
                .Simulation_Value_X(i, 1) = VtableX(i)
                .Simulation_Value_Y(i, 1) = VtableY(i)
                .Simulation_Value_Code(i, 1) = 1
            Next
        End With
L1:

        'the same for 'CurveBackUp' points
        With VAR_GraphData(tempi_Sample)
            ' The back-up curve follows the same rules as the simulation, read from PDOS_BckUp and
            ' drawn only for index 1, with the same range filter and unit conversion.
            If tempi_Sample <> 1 Then
                .CurveBackUp_NbPoints = 0
                GoTo L3
            End If
            NbPoints = PDOS_BckUp.Result_Nb
            If NbPoints = 0 Then GoTo L3
            .CurveBackUp_NbPoints = 0
            For i = 1 To NbPoints
                X = PDOS_BckUp.Result_Time(i)
                Y = PDOS_BckUp.Result_Pressure(i)
                If VAR_DisplayGraph_XY(tempi_Sample).AutoX = False Then
                    If X < MinX Or X > MaxX Then GoTo L7
                End If
                Continuer = False
                .CurveBackUp_NbPoints = .CurveBackUp_NbPoints + 1
                ReDim Preserve VtableX(.CurveBackUp_NbPoints)
                ReDim Preserve VtableY(.CurveBackUp_NbPoints)
                X = PDOS_BckUp.Result_Time(i)
                VtableX(.CurveBackUp_NbPoints) = (X) / UnitXFactor - UnitXshift
                Y = PDOS_BckUp.Result_Pressure(i)
                VtableY(.CurveBackUp_NbPoints) = (Y) / UnitYFactor - UnitYshift
L7:
            Next
            If .CurveBackUp_NbPoints = 0 Then GoTo L3
            ReDim .CurveBackUp_Value_X(.CurveBackUp_NbPoints, 1)
            ReDim .CurveBackUp_Value_Y(.CurveBackUp_NbPoints, 1)
            ReDim .CurveBackUp_Value_Code(.CurveBackUp_NbPoints, 1)
            For i = 1 To .CurveBackUp_NbPoints
                .CurveBackUp_Value_X(i, 1) = VtableX(i)
                .CurveBackUp_Value_Y(i, 1) = VtableY(i)
                .CurveBackUp_Value_Code(i, 1) = 1
            Next
        End With
' L3 is both the normal end and the error target, so Indice is restored on every path out of the
' routine.
L3:

        Indice = tempi_Sample

    End Sub

    ''' <summary>
    ''' The data points window is shown with Flag_Initialization set, and its frames are refreshed
    ''' before it is activated.
    ''' </summary>
    Private Sub cmdDataPoints_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDataPoints.Click
        'DAQ
        Navigation.Flag_Initialization = True
        frmDarcyCap_DataPoints.Show()
        Navigation.Flag_Initialization = False
        frmDarcyCap_DataPoints.Actualise_Frames()
        frmDarcyCap_DataPoints.Activate()
    End Sub

    ''' <summary>
    ''' The handler returns while frames are being refreshed or forms initialised, so changes made
    ''' by code do not trigger validation. An InvalidCastException from Validate_Form, such as text
    ''' that does not convert to a number, becomes a warning; any other exception still propagates.
    ''' </summary>
    Private Sub ButtonValidateForm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonValidateForm.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Try
            Validate_Form()
        Catch ex As InvalidCastException
            MsgBox(" WARNING : invalid numeric value - please check the entered values")
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the sample name box validates the form under the same guards as the validate button.
    ''' </summary>
    Private Sub ValidateFormWhenLeaving(ByVal sender As Object, ByVal e As EventArgs) Handles txtSample_Name.Leave
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Try
            Validate_Form()
        Catch ex As InvalidCastException
            MsgBox(" WARNING : invalid numeric value - please check the entered values")
        End Try
    End Sub


    Private Sub cmdAffichage_Open_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdAffichage_Open_2.MouseClick, _cmdAffichage_Open_1.MouseClick, _cmdAffichage_Open_0.MouseClick
        ' Button 0 selects the DAQ_ index sets, button 1 the INT_ sets and button 2 the OFF_ sets.
        ' Copies of the chosen arrays are then used.
        Dim Index As Short = getIndex(eventSender)


        Dim tempi_Sample As Integer
        tempi_Sample = Indice


        Dim i As Integer

        'open DAQ graph iGraph_Stabilisation+
        '-------------------------------------

        Dim DAQ_indice_Graph() As Integer
        Dim DAQ_indice_LED() As Integer
        Dim DAQ_indice_Forms() As Integer
        Select Case Index
            Case 0
                ReDim DAQ_indice_Graph(UBound(DAQ.DAQ_indice_Graph))
                Array.Copy(DAQ.DAQ_indice_Graph, DAQ_indice_Graph, DAQ.DAQ_indice_Graph.Length)
                ReDim DAQ_indice_LED(UBound(DAQ.DAQ_indice_LED))
                Array.Copy(DAQ.DAQ_indice_LED, DAQ_indice_LED, DAQ.DAQ_indice_LED.Length)
                ReDim DAQ_indice_Forms(UBound(DAQ.DAQ_indice_Forms))
                Array.Copy(DAQ.DAQ_indice_Forms, DAQ_indice_Forms, DAQ.DAQ_indice_Forms.Length)
            Case 1
                ReDim DAQ_indice_Graph(UBound(DAQ.INT_indice_Graph))
                Array.Copy(DAQ.INT_indice_Graph, DAQ_indice_Graph, DAQ.INT_indice_Graph.Length)
                ReDim DAQ_indice_LED(UBound(DAQ.INT_indice_LED))
                Array.Copy(DAQ.INT_indice_LED, DAQ_indice_LED, DAQ.INT_indice_LED.Length)
                ReDim DAQ_indice_Forms(UBound(DAQ.INT_indice_Forms))
                Array.Copy(DAQ.INT_indice_Forms, DAQ_indice_Forms, DAQ.INT_indice_Forms.Length)
            Case 2
                ReDim DAQ_indice_Graph(UBound(DAQ.OFF_indice_Graph))
                Array.Copy(DAQ.OFF_indice_Graph, DAQ_indice_Graph, DAQ.OFF_indice_Graph.Length)
                ReDim DAQ_indice_LED(UBound(DAQ.OFF_indice_LED))
                Array.Copy(DAQ.OFF_indice_LED, DAQ_indice_LED, DAQ.OFF_indice_LED.Length)
                ReDim DAQ_indice_Forms(UBound(DAQ.OFF_indice_Forms))
                Array.Copy(DAQ.OFF_indice_Forms, DAQ_indice_Forms, DAQ.OFF_indice_Forms.Length)
        End Select


        ' List starts as Nothing, which & treats as an empty string. It becomes a comma-delimited
        ' token list: graphs {5,7}, LED {3}, forms {12} and a Tag of 103 give
        ' ",g5,g7,l3,f12,f103,". Adding Me.Tag keeps this form from being closed.
        Dim List As String = Nothing

        For i = 0 To UBound(DAQ_indice_Graph)
            List = List & ",g" & CStr(DAQ_indice_Graph(i))
        Next
        For i = 0 To UBound(DAQ_indice_LED)
            List = List & ",l" & CStr(DAQ_indice_LED(i))
        Next
        For i = 0 To UBound(DAQ_indice_Forms)
            List = List & ",f" & CStr(DAQ_indice_Forms(i))
        Next

        List = List & ",f" & Me.Tag & ","

        Dim frmIndex As Integer

        'Close forms that are no longer wanted
        Dim escape As String 'number character id
        ' The loop runs from the last open form down to index 1, so closing a form never shifts a
        ' form still to be checked, and OpenForms(0) is never examined. Only forms with a numeric
        ' Tag are considered. Tag 38 maps to "g", 66 to "l" and any other value to "f". The search
        ' includes a comma on each side, so a form tagged 1 does not match the token f12.
        For i = Application.OpenForms.Count - 1 To 1 Step -1
            Dim frm As System.Windows.Forms.Form
            Dim Type As String
            Dim find As Boolean
            frm = Application.OpenForms.Item(i)
            With frm
                If (loIsNumeric(.Tag)) Then
                    Select Case .Tag
                        Case CStr(38)
                            Type = "g"
                        Case CStr(66)
                            Type = "l"
                        Case Else
                            Type = "f"
                    End Select
                    'attention s'il y a mois de 10 index de forms ou de graphs
                    If InStr(List, "," & Type & .Tag & ",", CompareMethod.Text) = 0 Then frm.Close()
                End If
            End With
        Next

        ' Entries of 0 or below are skipped. Visible is set True before launching; in
        ' DarcyCap_Lance_Graph_XY the same flag decides between opening and closing a graph.
        For Each frmIndex In DAQ_indice_Graph
            If frmIndex > 0 Then
                Indice = frmIndex
                If VAR_DisplayGraph_XY(Indice).Visible = False Then
                    VAR_DisplayGraph_XY(Indice).Visible = True
                    PERM_Lance_Graph_XY()
                End If
            End If
        Next
        For Each frmIndex In DAQ_indice_LED
            If frmIndex > 0 Then
                Indice = frmIndex
                If VAR_DisplayLED(Indice).Visible = False Then
                    VAR_DisplayLED(Indice).Visible = True
                    DAQ_Lance_LED()
                End If
            End If
        Next
        ' Form entries are opened through GEN_Open_Feuilles only if Feuille_Visible says they are
        ' not already open. Unlike the graph and LED loops, this one leaves Indice unchanged.
        For Each frmIndex In DAQ_indice_Forms
            If frmIndex > 0 Then
                If Navigation.Feuille_Visible(frmIndex) = False Then
                    GEN_Open_Feuilles(frmIndex)
                End If
            End If
        Next

        'hide demo.
        If Index = 0 And (Navigation.Feuille_Visible(107) = True) Then frmDarcyCap_DAQhome.Focus()


        '-------------------------------------
        'fin open DAQ graph

        Indice = tempi_Sample

    End Sub


End Class
