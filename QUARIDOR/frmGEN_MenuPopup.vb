' Context-menu handlers that act on the graph, edit table and data points selected by the shared
' index Indice. Edit commands go to frmGEN_Main, and format commands go to whichever interpolation
' form is the active MDI child. Graph commands change the display settings in VAR_DisplayGraph_XY
' and then redraw through GEN_Selection_FULL. Simulation to data copies the current simulated
' curve into the edit points and reruns the fit engine. Every handler reads Indice, and the undo
' handlers can change it, so the commands depend on it being set correctly before the menu opens.
Option Compare Text
Option Explicit On
Class frmGEN_MenuPopup
    Inherits System.Windows.Forms.Form
    Public I, J As Integer

    ''' <summary>
    ''' Turns on automatic scaling for X, Y and every extra Y axis, then clears the table and
    ''' relaunches the graph. On Error Resume Next lets later steps run even if a step fails, for
    ''' example UBound on an undimensioned Auto_Renamed array. The frames are refreshed only when
    ''' the XY display form is visible.
    ''' </summary>
    Public Sub mnuAutoScale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAutoScale.Click
        On Error Resume Next
        Dim iAxis As Integer
        With VAR_DisplayGraph_XY(Indice)
            .AutoX = True
            .AutoY = True
            If .NbAxesY > 1 And .iMultiAxes > 0 Then
                ' Extra axes are counted from index 1, so element 0 of Auto_Renamed is never set.
                For iAxis = 1 To UBound(DisplayGraph_MultiAxes(.iMultiAxes).Auto_Renamed)
                    DisplayGraph_MultiAxes(.iMultiAxes).Auto_Renamed(iAxis) = True
                Next iAxis
            End If
        End With
        GEN_Efface_Table()
        GEN_Selection_FULL.Select_Lance_Graph_XY()
        With Navigation
            If .Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then
                frmGEN_DisplayGraph_XY.Actualise_Frames()
            End If
        End With
    End Sub

    Public Sub mnuEditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCopy.Click
        frmGEN_Main.EditCopy()
    End Sub

    Public Sub mnuEditCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCut.Click
        frmGEN_Main.EditCut()
    End Sub

    Public Sub mnuEditDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditDelete.Click
        ' This item calls the same EditCut routine as the cut item.
        frmGEN_Main.EditCut()
    End Sub

    Public Sub MnuEditInserLigneafter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEditInserLigneafter.Click
        frmGEN_Main.EditAddLine("after")
    End Sub

    Public Sub MnuEditInserLignebefore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEditInserLignebefore.Click
        frmGEN_Main.EditAddLine("before")
    End Sub

    Public Sub mnuEditInterpolTable_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditInterpolTable.Click

    End Sub

    Public Sub mnuEditPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPaste.Click
        frmGEN_Main.EditPaste()
    End Sub

    Public Sub mnuEditSupLigne_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditSupLigne.Click
        frmGEN_Main.EditRemoveLine()
    End Sub

    ''' <summary>
    ''' Formats column 1 (X) of the grid. The Y and final Y handlers below differ only in the column
    ''' number, 2 and 3.
    ''' </summary>
    Public Sub mnuFormatX_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFormatX.Click
        ' Acts only when the active control of the focused child is a DataGridView. Otherwise the
        ' click does nothing.
        If TypeOf frmGEN_Main.ActiveMdiChild.ActiveControl Is DataGridView Then
            If TypeOf frmGEN_Main.ActiveMdiChild Is frmTPF_Interpol_Optim Then
                Dim InterpolOptimForm As frmTPF_Interpol_Optim = CType(frmGEN_Main.ActiveMdiChild, frmTPF_Interpol_Optim)
                Dim FormatColumn As Integer = 1
                InterpolOptimForm.Actualise_Format_Colonne(FormatColumn, Indice)
            Else
                ' Any child that is not frmTPF_Interpol_Optim must be a frmGEN_Interpol_Table
                ' here, because CType raises InvalidCastException for any other type.
                Dim InterpolTableForm As frmGEN_Interpol_Table = CType(frmGEN_Main.ActiveMdiChild, frmGEN_Interpol_Table)
                Dim FormatColumn As Integer = 1
                InterpolTableForm.Actualise_Format_Colonne(FormatColumn, Indice)
            End If
        End If
    End Sub

    Public Sub mnuFormatY_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFormatY.Click
        If TypeOf frmGEN_Main.ActiveMdiChild.ActiveControl Is DataGridView Then
            If TypeOf frmGEN_Main.ActiveMdiChild Is frmTPF_Interpol_Optim Then
                Dim InterpolOptimForm As frmTPF_Interpol_Optim = CType(frmGEN_Main.ActiveMdiChild, frmTPF_Interpol_Optim)
                Dim FormatColumn As Integer = 2
                InterpolOptimForm.Actualise_Format_Colonne(FormatColumn, Indice)
            Else
                Dim InterpolTableForm As frmGEN_Interpol_Table = CType(frmGEN_Main.ActiveMdiChild, frmGEN_Interpol_Table)
                Dim FormatColumn As Integer = 2
                InterpolTableForm.Actualise_Format_Colonne(FormatColumn, Indice)
            End If
        End If
    End Sub

    Public Sub mnuFormatYFinal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFormatYFinal.Click
        If TypeOf frmGEN_Main.ActiveMdiChild.ActiveControl Is DataGridView Then
            If TypeOf frmGEN_Main.ActiveMdiChild Is frmTPF_Interpol_Optim Then
                Dim InterpolOptimForm As frmTPF_Interpol_Optim = CType(frmGEN_Main.ActiveMdiChild, frmTPF_Interpol_Optim)
                Dim FormatColumn As Integer = 3
                InterpolOptimForm.Actualise_Format_Colonne(FormatColumn, Indice)
            Else
                Dim InterpolTableForm As frmGEN_Interpol_Table = CType(frmGEN_Main.ActiveMdiChild, frmGEN_Interpol_Table)
                Dim FormatColumn As Integer = 3
                InterpolTableForm.Actualise_Format_Colonne(FormatColumn, Indice)
            End If
        End If
    End Sub

    Public Sub mnuFullWindow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFullWindow.Click
        ' The check mark stores the full-window state, so each click switches it and saves the new
        ' value before the graph is redrawn.
        mnuFullWindow.Checked = Not mnuFullWindow.Checked
        VAR_DisplayGraph_XY(Indice).FullWindow = mnuFullWindow.Checked
        frmVAR_Graph_XY(Indice).Actualise_Graph(False)
    End Sub

    ''' <summary>
    ''' Replaces the edit points with the first simulated curve, converted to SI units, and then
    ''' runs a fit on them.
    ''' </summary>
    Public Sub mnuSimToData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSimToData.Click
        ' If there are no simulated points yet, the graph is relaunched once to produce them. If
        ' there are still none, the handler stops.
        If VAR_GraphData(Indice).Simulation_NbPoints <= 0 Then
            GEN_Selection_FULL.Select_Lance_Graph_XY()
            If VAR_GraphData(Indice).Simulation_NbPoints <= 0 Then
                Exit Sub
            End If
        End If
        ' Only one curve can be copied, because the loop reads column 1 of the simulation arrays.
        If VAR_GraphData(Indice).Simulation_NbCurves > 1 Then
            Exit Sub
        End If
        Dim Reponse As Object
        Dim Message, Style, Titre As Object
        Dim iPoint As Integer
        With VAR_DataPoints(Indice)
            If VAR_DataPoints(Indice).NbPoints > 0 Then
                Message = "this action will erease the existing edit points. Continue ?"
                Style = MsgBoxStyle.YesNo + MsgBoxStyle.Question
                Titre = "new edit points"
                Reponse = MsgBox(Message, Style, Titre)
                If Reponse = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' Each unit factor must be greater than 1e-30. A zero or negative factor stops the
            ' handler before any point is overwritten.
            If VAR_InfoGraph_XY(Indice).UnitXFactor > 1.0E-30 Then
                .UnitXFactor = VAR_InfoGraph_XY(Indice).UnitXFactor
            Else : Exit Sub
            End If

            If VAR_InfoGraph_XY(Indice).UnitYFactor > 1.0E-30 Then
                .UnitYFactor = VAR_InfoGraph_XY(Indice).UnitYFactor
            Else : Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            .UnitXshift = VAR_InfoGraph_XY(Indice).UnitXshift
            .UnitYshift = VAR_InfoGraph_XY(Indice).UnitYshift
            .NbPoints = VAR_GraphData(Indice).Simulation_NbPoints
            ' The array runs from 0 to 3 and from 0 to NbPoints, but the loop below uses rows 1 to
            ' 3 and points from 1 up. ReDim clears the array, so points whose code is 0 or less
            ' stay at zero.
            ReDim .Values_SI(3, .NbPoints)

            For iPoint = 1 To .NbPoints
                If VAR_GraphData(Indice).Simulation_Value_Code(iPoint, 1) > 0 Then
                    ' The shift is added before scaling. For example, X = 2, UnitXshift = 1 and
                    ' UnitXFactor = 1000 give (2 + 1) * 1000 = 3000.
                    .Values_SI(1, iPoint) = (VAR_GraphData(Indice).Simulation_Value_X(iPoint, 1) + .UnitXshift) * .UnitXFactor
                    .Values_SI(2, iPoint) = (VAR_GraphData(Indice).Simulation_Value_Y(iPoint, 1) + .UnitYshift) * .UnitYFactor
                    .Values_SI(3, iPoint) = VAR_GraphData(Indice).Simulation_Value_Code(iPoint, 1)
                End If
            Next
            .FirstRow = 1
            .LastRow = .NbPoints
            .ColX = 1
            .ColY = 1
            ' The added points are cleared so that only the copied curve becomes the edit points.
            VAR_DataPoints_Added(Indice).NbPoints = 0
            GEN_DataPoints_to_EditPoints()
            Actualisation_EditPoints()
            VAR_InfoProperties(Indice).Analytical_Type = "linear"
            ' Both flags are true only while Select_Moteur runs and are reset right after it, so
            ' later engine calls run without them.
            Navigation.Fit_Asked = True
            Navigation.Retour_DataPoints = True
            GEN_Selection_FULL.Select_Moteur()
            Navigation.Fit_Asked = False
            Navigation.Retour_DataPoints = False
            Cursor.Current = Cursors.Default
        End With
    End Sub

    Public Sub mnuTables_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTables.Click
        ' Option Compare Text makes this comparison ignore case, so "FREE" also blocks the option.
        If Company.LicenseType = "free" Then
            MessageBox.Show("This option is not available with the free license.")
        Else
            ' Table_Visible is true only during this relaunch and is set back to false afterwards.
            VAR_DisplayGraph_XY(Indice).Table_Visible = True
            GEN_Efface_Table()
            GEN_Selection_FULL.Select_Lance_Graph_XY()
            VAR_DisplayGraph_XY(Indice).Table_Visible = False
        End If


    End Sub

    Public Sub mnuUndoAllMoves_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUndoAllMoves.Click
        MovePoints_Save_To_Edit()
    End Sub

    Public Sub mnuUndoBleuMoves_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUndoBleuMoves.Click
        ' When Indice is 4 it is changed to 2 before the restore, and it is not set back
        ' afterwards. Any other value is left as it is.
        Select Case Indice
            Case 4 : Indice = 2
        End Select
        MovePoints_Save_To_Edit()
    End Sub

    Public Sub mnuUndoRedMoves_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUndoRedMoves.Click
        ' As in the blue handler, but Indice 4 becomes 3. The new value stays in effect for later
        ' commands.
        Select Case Indice
            Case 4 : Indice = 3
        End Select
        MovePoints_Save_To_Edit()
    End Sub
End Class
