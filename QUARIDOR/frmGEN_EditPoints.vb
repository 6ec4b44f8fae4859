' Edits one curve's data points: the first and last points of the fitted range, whether each
' endpoint is calculated or a typed value, and the add, remove, Gomme and move modes shown on the
' companion graph. Validate_Renamed writes control values into VAR_EditPoints. Validate_Edit_Cor
' turns range changes into inclusion codes in the third row of VAR_EditPoints_Cor, and mirrors
' them into VAR_DataPoints through the VAR_EditPoints_NoCor map. CYD_Calculate commits the active
' mode, pushes pending endpoint changes as an undo record and asks for a new fit. Stack_ReadWrite
' replays records, and EditPoints_to_Edit_Cor_et_Added spreads the replayed codes.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Friend Class frmGEN_EditPoints
	Inherits System.Windows.Forms.Form
	Public frmIndex As Integer 'index du posteur (Var_EditPoints()...) relatif à cette instance
	
    ''' <summary>
    ''' Indexed as (axis, end): axis 1 is X and 2 is Y, end 1 is the lower point and 2 the larger.
    ''' Actualise_Frames fills it from VAR_EditPoints only while all four entries are zero, so it
    ''' keeps the first values it sees until the form closes and clears it.
    ''' </summary>
    Dim EndPoints_Values_SI(2, 2) As Double 'pour save EndPoints_Values_SI avant MOVE et remise en l'état si RESET MOVE
	''' <summary>
	''' Pending endpoint snapshot in the ten-slot layout of To_Local_EndPoints_Variant. Slot 0 being
	''' Nothing means no change is pending. Validate_Renamed fills it on the first endpoint change,
	''' and CYD_Calculate pushes it as an "endpoints" undo record and then clears it.
	''' </summary>
	Dim EndPoints_Stack(9) As Object


    Dim Var_EditPoints_BackUp(0) As EditPoints 'back up for Var_EditPoints() as this form is a poster for it (thus index points to index in Var_EditPoints())
    ''' <summary>
    ''' Single-slot snapshots taken by cmdMove_Click before a move starts and copied back by
    ''' cmdresetMove_Click. Each holds a Clone, so the live arrays can change during the move
    ''' without touching the saved state.
    ''' </summary>
    Dim Added_BackUp(0) As Datapoints
    Dim EditPoints_Cor_BackUp(0) As EditPoints 'back up for VAR_EditPoints_Cor()
    Dim DataPoints_BackUp(0) As Datapoints

    ''' <summary>
    ''' Typed views of the control groups, built in Load from the InitArray results. Entry 1 of
    ''' LabelAddRem is made visible by each mode button and by Actualise_Frames.
    ''' </summary>
    Public LabelAddRem() As System.Windows.Forms.Label
    Public frameExperimental() As System.Windows.Forms.GroupBox
    Public lblFrameExp() As System.Windows.Forms.Label

    ''' <summary>
    ''' Undo/redo records for this window's curve. cmdReset_Click replaces it with a new empty
    ''' stack, and FormClosed drops it. Stack_BackUp holds a copy of its records only while Move
    ''' mode is active, so cmdresetMove_Click can put them back.
    ''' </summary>
    Public Stack As clsGEN_Stack_UndoRedo
    Public Stack_BackUp As clsGEN_Stack_UndoRedo

    Private Sub frmGEN_EditPoints_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.GotFocus
        ' Each instance keeps its own frmIndex. Focusing the window points the shared Indice back
        ' at this window's curve, so routines that read Indice act on it.
        Indice = frmIndex
    End Sub

    Private Sub frmGEN_EditPoints_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The modifier bits sit above bit 16 of KeyData, so the integer division moves them down.
        ' For example, Ctrl+Shift+A gives KeyData &H30041, and dividing by &H10000 yields 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        ' The mask keeps only Shift (1), Ctrl (2) and Alt (4), so Ctrl+Shift is stored as 3.
        Navigation.Flag_KeyShift = Shift And 7
    End Sub
    Private Sub frmGEN_EditPoints_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Select Case KeyAscii
            Case 25 'Ctrl -Redo

            Case 26 'Ctrl -Undo

        End Select
        ' The character goes back as read. A zero code would mark the key as handled, so the
        ' focused control would not receive it.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub frmGEN_EditPoints_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Releasing any key clears both flags, so Navigation sees no key as held until the next
        ' KeyDown.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
    Private Sub frmGEN_EditPoints_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim Ctrl As Control
        Dim ctrl2 As Control
        Dim CtrlArray() As Object


        ' With KeyPreview on, the form's key handlers see keys before the focused control does, so
        ' the key flags are set whatever control has focus.
        KeyPreview = True
        ' The instance takes the shared Indice current at load time as its curve index. The caller
        ' must therefore point Indice at the curve before showing the form, and every later
        ' handler works from frmIndex.
        frmIndex = Indice
        ' Each InitArray result is an Object array. Array.Copy casts its entries into the typed
        ' public arrays, whose sizes match the number of controls returned.
        CtrlArray = InitArray(Me, "_LabelAddRem_")
        ReDim LabelAddRem(CtrlArray.Length - 1)
        Array.Copy(CtrlArray, LabelAddRem, LabelAddRem.Length)
        CtrlArray = InitArray(Me, "_frameExperimental_")
        ReDim frameExperimental(CtrlArray.Length - 1)
        Array.Copy(CtrlArray, frameExperimental, frameExperimental.Length)
        CtrlArray = InitArray(Me, "_lblFrameExp_")
        ReDim lblFrameExp(CtrlArray.Length - 1)
        Array.Copy(CtrlArray, lblFrameExp, lblFrameExp.Length)

        ' The position is saved in the registry through GetSetting and SaveSetting, and the size
        ' is fixed to hold the frames, as the font scales them, down to the Move frame. A window
        ' that would open outside the main window is moved back inside it.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "Var_EditPoints(indice)Left", 313))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "Var_EditPoints(indice)Top", 0))
        Me.ClientSize = New System.Drawing.Size(frameMovePoint.Right + 6, frameMovePoint.Bottom + 3)
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66

        UpdateFrameFont(Me)

        Me.BackColor = Color_EditFit
        ' The edit colour reaches the form, group boxes, radio buttons at top level and radio
        ' buttons directly inside a group box. Controls nested deeper keep their own colour.
        For Each Ctrl In Me.Controls
            If TypeOf Ctrl Is System.Windows.Forms.RadioButton Then Ctrl.BackColor = Color_EditFit
            If TypeOf Ctrl Is System.Windows.Forms.GroupBox Then
                Ctrl.BackColor = Color_EditFit
                For Each ctrl2 In Ctrl.Controls
                    If TypeOf ctrl2 Is System.Windows.Forms.RadioButton Then ctrl2.BackColor = Color_EditFit
                Next ctrl2
            End If
        Next Ctrl

        cmdvalidate.BackColor = Color_EditFit_Button
        cmdCalculate.BackColor = Color_Calculate
        'texte titre
        Me.Text = VAR_InfoProperties(Indice).Name
        ' Marks the edit-points form as shown. FormClosed clears the same flag.
        Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = True
        Stack = New clsGEN_Stack_UndoRedo
        With VAR_DataPoints(Indice)
            ' With no data points the form opens empty: the edit points are not built, and the
            ' added-point compaction and cursor reset below are skipped.
            If .NbPoints = 0 Then Exit Sub
        End With
        ' Edit points are built from the data points only when none exist yet, so reopening the
        ' form keeps earlier edits.
        If VAR_EditPoints(Indice).NbPoints = 0 Then
            GEN_DataPoints_to_EditPoints()
            Actualisation_EditPoints()
        End If

        Dim A As Integer
        Dim VP4(,) As Double
        'le cas échéant recalcul Stack VAR: 1 repasser les endpoints en NbPoints
        '                                              2 reconstruire une table valide(nopts, t, noptscor, tcor, a) (quelques points), et recalculer kphi en ajoutant les added à la fin
        '                                              3 recalculer le fit (cette proc ne fait que le stack et non le fit, c'est le programmeur qui, avant appel, doit calculer le fit pour que l'entrée dans EditPoints soit fitée) -> tout cela est fait dans la Read du stack every EditPoints de TImeProfData
        With VAR_DataPoints_Added(frmIndex)
            ' Compacts the added points: entries whose third-row code is negative are dropped, and
            ' the rest are renumbered after the corrected points. For example, with 10 corrected
            ' points and added codes 11, -12 and 13, two points remain, coded 11 and 12.
            If .NbPoints > 0 Then
                .NbPoints = 0
                For A = 1 To UBound(.Values_SI, 2)
                    If .Values_SI(3, A) >= 0 Then
                        .NbPoints = .NbPoints + 1
                        ReDim Preserve VP4(3, .NbPoints)
                        VP4(1, .NbPoints) = .Values_SI(1, A)
                        VP4(2, .NbPoints) = .Values_SI(2, A)
                        ' The code of a kept added point is the corrected-point count plus its new
                        ' rank, which keeps added codes just above the corrected range that
                        ' EditPoints_to_Edit_Cor_et_Added tests with NpCor.
                        VP4(3, .NbPoints) = VAR_EditPoints_Cor(frmIndex).NbPoints + .NbPoints
                    End If
                Next A
                If .NbPoints > 0 Then
                    ' VP4 has 4 rows, so Length / 4 - 1 is its last column index and .Values_SI
                    ' gets the same shape, letting the flat Array.Copy line up element for
                    ' element. If every added point was dropped, NbPoints is 0 and Values_SI keeps
                    ' its old contents.
                    ReDim .Values_SI(VP4.GetLength(0) - 1, VP4.Length / VP4.GetLength(0) - 1)
                    Array.Copy(VP4, .Values_SI, VP4.Length)
                End If
            End If
        End With

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

	Private Sub frmGEN_EditPoints_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Dim A As Integer
        Dim VP4(,) As Double
		
		' The position is saved only for a normal window, so a minimized or maximized state does
		' not overwrite the stored coordinates.
		If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
			SaveSetting(My.Application.Info.Title, "Settings_v8", "Var_EditPoints(indice)Left", CStr(Me.Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "Var_EditPoints(indice)Top", CStr(Me.Top))
		End If
		Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = False
		' An unfinished move is undone before the backups are cleared below, because
		' cmdresetMove_Click restores from those backups.
		If Navigation.Flag_Move_Pts = True Then cmdresetMove_Click(cmdresetMove, New System.EventArgs())
		If Navigation.Feuille_Visible(FORM_GEN_INTERPOL_TABLE) Then frmGEN_Interpol_Table.Close()
        ' Dropping both stacks discards the undo history of this window.
        Me.Stack = Nothing
        Me.Stack_BackUp = Nothing
        Array.Clear(EndPoints_Values_SI, 0, EndPoints_Values_SI.Length)
        Array.Clear(EndPoints_Stack, 0, EndPoints_Stack.Length)
        Array.Clear(Var_EditPoints_BackUp, 0, Var_EditPoints_BackUp.Length)
        Array.Clear(Added_BackUp, 0, Added_BackUp.Length)
        Array.Clear(EditPoints_Cor_BackUp, 0, EditPoints_Cor_BackUp.Length)
        Array.Clear(DataPoints_BackUp, 0, DataPoints_BackUp.Length)


        'le cas échéant recalcul Stack VAR: 1 repasser les endpoints en NbPoints
        '                                              2 reconstruire une table valide(nopts, t, noptscor, tcor, a) (quelques points), et recalculer kphi en ajoutant les added à la fin
        '                                              3 recalculer le fit (cette proc ne fait que le stack et non le fit, c'est le programmeur qui, avant appel, doit calculer le fit pour que l'entrée dans EditPoints soit fitée) -> tout cela est fait dans la Read du stack every EditPoints de TImeProfData
        With VAR_DataPoints_Added(frmIndex)
            If .NbPoints > 0 Then
                .NbPoints = 0
                For A = 1 To UBound(.Values_SI, 2)
                    If .Values_SI(3, A) >= 0 Then
                        .NbPoints = .NbPoints + 1
                        ReDim Preserve VP4(3, .NbPoints)
                        VP4(1, .NbPoints) = .Values_SI(1, A)
                        VP4(2, .NbPoints) = .Values_SI(2, A)
                        VP4(3, .NbPoints) = VAR_EditPoints_Cor(frmIndex).NbPoints + .NbPoints
                    End If
                Next A
                If .NbPoints > 0 Then
                    ReDim .Values_SI(VP4.GetLength(0) - 1, VP4.Length / VP4.GetLength(0) - 1)
                    Array.Copy(VP4, .Values_SI, VP4.Length)
                End If
            End If
        End With

        Indice = frmIndex 'vrai index
        If VAR_DisplayGraph_EditPoints(Indice).Visible Then
            VAR_DisplayGraph_EditPoints(Indice).Visible = False
            A = Indice
            ' The shared Indice is -1 only while GEN_Efface_GraphEditPoints runs, and is then set
            ' back to this window's curve.
            Indice = -1
            GEN_Efface_GraphEditPoints()
            Indice = A
        End If

    End Sub
	
	
	'UPGRADE_WARNING: L'événement cmdAdd.Click peut se déclencher lorsque le formulaire est initialisé. Cliquez pour en savoir plus.
	Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
		' Switching mode first runs Calculate, which commits and recalculates the edits of the
		' mode being left and clears its flag.
		If Navigation.Flag_Remove = True Or Navigation.Flag_Move_Pts = True Or Navigation.Flag_Gomme = True Then
			cmdCalculate_Click(cmdCalculate, New System.EventArgs())
			'tener le jeu
		End If
		Indice = frmIndex 'vrai index
		' A window with index 0 does nothing here.
		If Indice = 0 Then Exit Sub
		
		' Each mode button sets its own flag and clears the three others, so at most one of add,
		' remove, Gomme and move is active.
		VAR_DisplayGraph_EditPoints(Indice).AddedPoints = True
		Navigation.Flag_Add = True
		Navigation.Flag_Remove = False
		Navigation.Flag_Gomme = False
		Navigation.Flag_Move_Pts = False
		
		' The graph is cleared and then either opened or redrawn, so it shows the added points at
		' once.
		GEN_Efface_GraphEditPoints()
		If VAR_DisplayGraph_EditPoints(Indice).Visible = False Then
			GEN_Lance_Graph_EditPoints()
		Else
			frmVAR_Graph_EditPoints(Indice).Actualise_Graph()
		End If
		'    UPGRADE_WARNING: L'objet frmVAR_Graph_EditPoints().TChart.Cursor a une nouvelle valeur par défaut. Cliquez pour en savoir plus.
		frmVAR_Graph_EditPoints(Indice).TChart.Cursor = System.Windows.Forms.Cursors.Cross
		' The lime colour marks the active mode. Actualise_Frames puts the system colour back on
		' buttons whose mode flag is off.
		cmdAdd.BackColor = System.Drawing.Color.Lime
	End Sub
	
	Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		' Indice is set to this window's curve here, and CYD_Calculate sets it again.
		Indice = frmIndex 'vrai index
		If Indice = 0 Then Exit Sub
		' Calculation needs the graph window, so a hidden graph is made visible and opened first.
		If VAR_DisplayGraph_EditPoints(Indice).Visible = False Then
			VAR_DisplayGraph_EditPoints(Indice).Visible = True
			GEN_Lance_Graph_EditPoints()
		End If
		'UPGRADE_WARNING: L'objet frmVAR_Graph_EditPoints().TChart.Cursor a une nouvelle valeur par défaut. Cliquez pour en savoir plus.
		frmVAR_Graph_EditPoints(Indice).TChart.Cursor = System.Windows.Forms.Cursors.Default
		
		' CYD_Calculate commits pending edits, leaves every mode and asks for a new fit.
		CYD_Calculate()
	End Sub
	
	
	Private Sub cmdFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit.Click
		Indice = frmIndex 'vrai index
		If Indice = 0 Then Exit Sub
		' These flags record that the fit changed and the document is modified, before
		' GEN_Validate_Fit applies the fit type chosen in the combo.
		Navigation.TPF_Change_Fit = True
		Navigation.Modif = True
		Navigation.Flag_ModifGraph_TeeChart = False
        VAR_InfoProperties(Indice).Analytical_Type = Me.cboFit_Type.Text
		GEN_Validate_Fit()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
	Private Sub cmdGomme_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGomme.Click
		If Navigation.Flag_Remove = True Or Navigation.Flag_Move_Pts = True Or Navigation.Flag_Add = True Then
			cmdCalculate_Click(cmdCalculate, New System.EventArgs())
			'tener le jeu
		End If
		Indice = frmIndex 'vrai index
		If Indice = 0 Then Exit Sub
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Navigation.Flag_Gomme = True
        Navigation.Flag_Remove = False
        Navigation.Flag_Add = False
        Navigation.Flag_Move_Pts = False
        With VAR_DisplayGraph_EditPoints(Indice)
            ' Unless point renaming is on, Gomme turns on the display of corrected points and
            ' added points.
            If .EditPoints_Renamed = False Then
                .Editpoints_Cor = True
                .Editpoints_CodeLP = 1
                .AddedPoints = True
            End If
        End With
		GEN_Efface_GraphEditPoints()
		If VAR_DisplayGraph_EditPoints(Indice).Visible = False Then
			GEN_Lance_Graph_EditPoints()
		Else
			frmVAR_Graph_EditPoints(Indice).Actualise_Graph()
		End If
		cmdGomme.BackColor = System.Drawing.Color.Lime
		' Entry 1 of LabelAddRem is shown whenever an editing mode is entered.
		LabelAddRem(1).Visible = True
	End Sub
	
	Private Sub cmdMove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMove.Click
		Dim i As Short
		
		If Navigation.Flag_Remove = True Or Navigation.Flag_Add = True Or Navigation.Flag_Gomme = True Then
			cmdCalculate_Click(cmdCalculate, New System.EventArgs())
			'tener le jeu
		End If
		
		Indice = frmIndex 'vrai index
		If Indice = 0 Then Exit Sub
		' Without edit points there is nothing to move, and no snapshot is taken.
		If VAR_EditPoints(frmIndex).NbPoints = 0 Then Exit Sub
		
		' The four point tables are cloned so cmdresetMove_Click can restore the exact state
		' before the move.
		Var_EditPoints_BackUp(0) = VAR_EditPoints(frmIndex).Clone()
        Added_BackUp(0) = VAR_DataPoints_Added(frmIndex).Clone()
        EditPoints_Cor_BackUp(0) = VAR_EditPoints_Cor(frmIndex).Clone()
        DataPoints_BackUp(0) = VAR_DataPoints(frmIndex).Clone()

        ' A fresh stack receives a copy of every current undo record, so the moves made in this
        ' mode can be rolled back together with the stack.
        Stack_BackUp = New clsGEN_Stack_UndoRedo
        ' The undo records are copied one by one by moving Istack, and the user's position in the
        ' stack is restored afterwards. Write_Record stores a record just after the pointer, so
        ' the pointer is put before slot i to keep each record at its own place.
        With Stack
            If .Nstack > 0 Then
                Dim IStack_non_moved As Short = .Istack
                For i = 1 To .Nstack
                    .Istack = i
                    Stack_BackUp.Istack = i - 1
                    Stack_BackUp.col = .col
                    Stack_BackUp.row = .row
                    Stack_BackUp.KeyAscii = .KeyAscii
                    Stack_BackUp.Tag = .Tag
                    Stack_BackUp.VarStack = .VarStack
                    Stack_BackUp.Write_Record()
                Next i
                .Istack = IStack_non_moved
                Stack_BackUp.Istack = IStack_non_moved
            End If

        End With


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Navigation.Flag_Move_Pts = True
        Navigation.Flag_Gomme = False
        Navigation.Flag_Remove = False
        Navigation.Flag_Add = False
		' Move mode turns on point renaming with CodeLP 1 on the graph before it is redrawn.
		VAR_DisplayGraph_EditPoints(Indice).EditPoints_Renamed = True
		VAR_DisplayGraph_EditPoints(Indice).Editpoints_CodeLP = 1
		
		GEN_Efface_GraphEditPoints()
		If VAR_DisplayGraph_EditPoints(Indice).Visible = False Then
			GEN_Lance_Graph_EditPoints()
		Else
			frmVAR_Graph_EditPoints(Indice).Actualise_Graph()
		End If
		
		Actualise_Frames()
        cmdMove.BackColor = System.Drawing.Color.Lime
        LabelAddRem(1).Visible = True
		
		' The interpolation table is closed and reopened so it starts from the state saved above.
		If Navigation.Feuille_Visible(FORM_GEN_INTERPOL_TABLE) Then frmGEN_Interpol_Table.Close()
        ' While Flag_Initialization is True, the option and spinner handlers of this form return
        ' without validating, so showing the table does not trigger validation here.
        Navigation.Flag_Initialization = True
        frmGEN_Interpol_Table.Show()
        Navigation.Flag_Initialization = False
        frmGEN_Interpol_Table.Activate()
		frmGEN_Interpol_Table.Efface()
		frmGEN_Interpol_Table.Actualise_Frames()
		' The graph is activated last, so it ends with focus for the move.
		frmVAR_Graph_EditPoints(Indice).Activate()
	End Sub
	
	'UPGRADE_WARNING: L'événement cmdRemove.Click peut se déclencher lorsque le formulaire est initialisé. Cliquez pour en savoir plus.
	Private Sub cmdremove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click
		If Navigation.Flag_Move_Pts = True Or Navigation.Flag_Add = True Or Navigation.Flag_Gomme = True Then
			cmdCalculate_Click(cmdCalculate, New System.EventArgs())
			'tener le jeu
		End If
		Indice = frmIndex 'vrai index
		If Indice = 0 Then Exit Sub
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Navigation.Flag_Remove = True
        Navigation.Flag_Gomme = False
        Navigation.Flag_Add = False
        Navigation.Flag_Move_Pts = False
        ' Remove mode shows the added points and the corrected points with CodeLP 1, and uses a
        ' cross cursor on the chart for picking.
        VAR_DisplayGraph_EditPoints(Indice).AddedPoints = True
		VAR_DisplayGraph_EditPoints(Indice).Editpoints_Cor = True
		VAR_DisplayGraph_EditPoints(Indice).Editpoints_Cor_CodeLP = 1
		
		GEN_Efface_GraphEditPoints()
		If VAR_DisplayGraph_EditPoints(Indice).Visible = False Then
			GEN_Lance_Graph_EditPoints()
		Else
			frmVAR_Graph_EditPoints(Indice).Actualise_Graph()
		End If
		'    UPGRADE_WARNING: L'objet frmVAR_Graph_EditPoints().TChart.Cursor a une nouvelle valeur par défaut. Cliquez pour en savoir plus.
		frmVAR_Graph_EditPoints(Indice).TChart.Cursor = System.Windows.Forms.Cursors.Cross
        cmdRemove.BackColor = System.Drawing.Color.Lime
        LabelAddRem(1).Visible = True
	End Sub
	
	Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
		Dim Nop As Integer
		Indice = frmIndex 'vrai index
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Navigation.Flag_Move_Pts = False
        Navigation.Flag_Gomme = False
        Navigation.Flag_Remove = False
        Navigation.Flag_Add = False
        'remettre tous les points à la condition Editcor=false

        With VAR_EditPoints_Cor(Indice)
            ' Taking the absolute value brings back every point marked negative: a code of -1
            ' becomes 1 and -0.5 becomes 0.5, in both the corrected table and the data points.
            For Nop = 1 To .NbPoints
                .Values_SI(3, Nop) = Math.Abs(.Values_SI(3, Nop))
            Next Nop
        End With
        With VAR_DataPoints(Indice)
            For Nop = 1 To .NbPoints
                .Values_SI(3, Nop) = Math.Abs(.Values_SI(3, Nop))
            Next Nop
        End With
		
		' All added points are discarded, and Values_SI is left as an empty 4 by 2 array.
		VAR_DataPoints_Added(Indice).NbPoints = 0
        ReDim VAR_DataPoints_Added(Indice).Values_SI(3, 1)

		VAR_DisplayGraph_EditPoints(Indice).AddedPoints = True
        Navigation.Flag_ModifGraph_TeeChart = False
		' For the porosity-permeability curve and index 97, the edit points are rebuilt from the
		' data points and KPhi is recalculated. Other curves only refresh their edit points.
		Select Case Indice
			Case TPF_VariablesGraph.numDatapoints.PorosityPermeability, 97
                GEN_DataPoints_to_EditPoints()
                TPF_Calcul_EditPts_KPhi()
            Case Else
                Actualisation_EditPoints()
		End Select
        ' Fit_Asked makes Select_Moteur run a new fit on the reset points.
        Navigation.Fit_Asked = True
		Select_Moteur()
		If VAR_DisplayGraph_EditPoints(Indice).Visible Then frmVAR_Graph_EditPoints(Indice).Activate()
		Me.Activate()
		'UPGRADE_WARNING: L'objet frmVAR_Graph_EditPoints().TChart.Cursor a une nouvelle valeur par défaut. Cliquez pour en savoir plus.
		frmVAR_Graph_EditPoints(Indice).TChart.Cursor = System.Windows.Forms.Cursors.Default
		
		' Reset starts a new empty undo stack and drops any pending endpoint snapshot, so nothing
		' before the reset can be undone.
		Stack = Nothing
        Stack = New clsGEN_Stack_UndoRedo
        Array.Clear(EndPoints_Stack, 0, EndPoints_Stack.Length)
    End Sub
	
	Private Sub cmdresetMove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdresetMove.Click
	
        ' Any failing statement is skipped and the next one runs, so a missing stack or graph does
        ' not stop the restore.
        On Error Resume Next
        Indice = frmIndex 'vrai index
        If Indice = 0 Then Exit Sub
        ' Restoring needs corrected points, an active move and a snapshot holding points.
        ' FormClosed calls this method only in Move mode.
        If VAR_EditPoints_Cor(frmIndex).NbPoints = 0 Then Exit Sub
        If Navigation.Flag_Move_Pts = False Then Exit Sub
        If Var_EditPoints_BackUp(0).NbPoints = 0 Then Exit Sub
        ' Clones are restored so the backups stay separate from the live tables.
        VAR_EditPoints(frmIndex) = Var_EditPoints_BackUp(0).Clone()
        VAR_EditPoints_Cor(frmIndex) = EditPoints_Cor_BackUp(0).Clone()
        VAR_DataPoints_Added(frmIndex) = Added_BackUp(0).Clone()
        VAR_DataPoints(frmIndex) = DataPoints_BackUp(0).Clone()
        
        ' Copies every record saved by cmdMove_Click back into Stack, slot by slot, in the same
        ' way the records were saved, and then restores Stack's position.
        With Stack_BackUp
            If .Nstack > 0 Then
                Dim IStack_non_moved As Short = .Istack
                For i As Short = 1 To .Nstack
                    .Istack = i
                    Stack.Istack = i - 1
                    Stack.col = .col
                    Stack.row = .row
                    Stack.KeyAscii = .KeyAscii
                    Stack.Tag = .Tag
                    Stack.VarStack = .VarStack
                    Stack.Write_Record()
                Next i
                Stack.Istack = IStack_non_moved

            End If
        End With
        ' The backup stack is released after use, so a second reset finds nothing to restore.
        Stack_BackUp = Nothing

        Navigation.Flag_Move_Pts = False
        Navigation.Flag_ModifGraph_TeeChart = False
        ' After the tables are restored, the edit points are refreshed and a fit is asked for, as
        ' in Calculate.
        Call Actualisation_EditPoints()

        Navigation.Fit_Asked = True
        Call Select_Moteur()

        'UPGRADE_WARNING: Impossible de déterminer le type par défaut de la propriété « Active ». Cliquez pour en savoir plus: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If VAR_DisplayGraph_EditPoints(Indice).Visible Then frmVAR_Graph_EditPoints(Indice).Activate()

        Activate()
        If Navigation.Feuille_Visible(FORM_GEN_INTERPOL_TABLE) Then frmGEN_Interpol_Table.Close()

        ' Zooming on the graph is turned on again.
        frmVAR_Graph_EditPoints(frmIndex).TChart.Zoom.Active = True

    End Sub
	
	'UPGRADE_WARNING: L'événement cmdvalidate.Click peut se déclencher lorsque le formulaire est initialisé. Cliquez pour en savoir plus.
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click
		' The Validate button only runs Validate_Renamed, which reads every control into
		' VAR_EditPoints.
		Validate_Renamed()
	End Sub
	Private Sub optionLargerX_Calculated_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLargerX_Calculated.CheckedChanged
		' Actualise_Frames sets these options from code while Flag_ActualiseFrames is True.
		' Returning here stops Validate_Renamed, which calls Actualise_Frames, from running again
		' inside itself.
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		' Switching an option unchecks its partner as well. Acting only on the newly checked
		' button validates once per switch.
		If eventSender.Checked Then
			Validate_Renamed()
		End If
	End Sub
	Private Sub optionLargerX_Value_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLargerX_Value.CheckedChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			Validate_Renamed()
		End If
	End Sub
	Private Sub optionLargerY_Calculated_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLargerY_Calculated.CheckedChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			Validate_Renamed()
		End If
	End Sub
	Private Sub optionLargerY_Value_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLargerY_Value.CheckedChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			Validate_Renamed()
		End If
	End Sub

	Private Sub optionLowerX_Calculated_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLowerX_Calculated.CheckedChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			Validate_Renamed()
		End If
	End Sub
	Private Sub optionLowerX_Value_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLowerX_Value.CheckedChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			Validate_Renamed()
		End If
	End Sub
	Private Sub optionLowerY_Calculated_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLowerY_Calculated.CheckedChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			Validate_Renamed()
		End If
	End Sub
	Private Sub optionLowerY_Value_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLowerY_Value.CheckedChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			Validate_Renamed()
		End If
	End Sub
    Private Sub txtFirstPoint_Nb_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	Private Sub txtLargerX_Value_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLargerX_Value.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		' CDbl inside Validate_Renamed throws InvalidCastException on non-numeric text. It is
		' reported here instead of cancelling the focus change.
		Try
			Validate_Renamed()
		Catch ex As InvalidCastException
			Call MsgBox("error: missing or non numeric data")
		End Try
	End Sub
	Private Sub txtLargerY_Value_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLargerY_value.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Try
			Validate_Renamed()
		Catch ex As InvalidCastException
			Call MsgBox("error: missing or non numeric data")
		End Try
	End Sub
	Private Sub txtlastPoint_Nb_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLastPoint_Nb.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub txtLowerX_Value_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLowerX_Value.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Try
			Validate_Renamed()
		Catch ex As InvalidCastException
			Call MsgBox("error: missing or non numeric data")
		End Try
	End Sub
	Private Sub txtLowerY_Value_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLowerY_Value.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Try
			Validate_Renamed()
		Catch ex As InvalidCastException
			Call MsgBox("error: missing or non numeric data")
		End Try
	End Sub
	
	''' <summary>
	''' Handles both spinners: any change of the first or last point number validates at once,
	''' unless frames are being refreshed or a form is initializing.
	''' </summary>
	Private Sub UpDown_FirstPoint_Nb_Change() Handles txtFirstPoint_Nb.ValueChanged, txtLastPoint_Nb.ValueChanged
		' Mono raises ValueChanged while InitializeComponent sets the boxes, before Load gives the
		' window its index: that change must not point the shared Indice at 0.
		If frmIndex = 0 Then Exit Sub
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub UpDown_LastPoint_Nb_Change()
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub

    ''' <summary>
    ''' Actualise le format num ex
    ''' </summary>
    Public Sub Actualise_Format()
        ' Copies back the number formats that Actualise_Frames keeps in each text box's
        ' AccessibleDescription. Validate_Renamed calls this before Actualise_Frames, so the
        ' formats survive the refresh of the text boxes.
        Indice = frmIndex 'vrai index
        With VAR_EditPoints(Indice)
            .LowerX_Value_F = txtLowerX_Value.AccessibleDescription
            .LowerY_Value_F = txtLowerY_Value.AccessibleDescription
            .LargerX_Value_F = txtLargerX_Value.AccessibleDescription
            .LargerY_Value_F = txtLargerY_value.AccessibleDescription
        End With

    End Sub
	''' <summary>
	''' Actualise les valeurs des frames des endpoints relatifs à la form
	''' </summary>
	''' <remarks></remarks>
	Public Sub Actualise_Frames()
		Dim iend As Short
		Dim NBR As Integer
		Dim EndPoints_Cor_XFactor As Double
		Dim EndPoints_Cor_YFactor As Double
		Dim EndPoints_Cor_XShift As Double
		Dim EndPoints_Cor_YShift As Double
		Dim Msg As String = ""
		Dim SumEndPoints_Values_SI As Double
		
		' Set first, so the option and spinner changes made below from code do not start a new
		' validation. It is cleared at the end of the method.
		Navigation.Flag_ActualiseFrames = True
		
		' Buttons of inactive modes go back to the system colour. The active one keeps the lime
		' set by its handler.
		If Navigation.Flag_Add = False Then cmdAdd.BackColor = System.Drawing.SystemColors.Control
		If Navigation.Flag_Gomme = False Then cmdGomme.BackColor = System.Drawing.SystemColors.Control
		If Navigation.Flag_Remove = False Then cmdRemove.BackColor = System.Drawing.SystemColors.Control
		If Navigation.Flag_Move_Pts = False Then cmdMove.BackColor = System.Drawing.SystemColors.Control
		
		LabelAddRem(1).Visible = True
		
		Indice = frmIndex 'vrai index
		If Indice = 0 Then Exit Sub
		
		' The range and endpoints are read from the corrected points. With none, the frames are
		' left unchanged after a message.
		NBR = VAR_EditPoints_Cor(Indice).NbPoints
		If NBR = 0 Then
            Call MsgBox("no points to edit")
            Navigation.Flag_ActualiseFrames = False
			Exit Sub
        End If

        Msg = "error in unit factor, will continue with 1 can be corrected by redifining units on graph"
        With VAR_InfoGraph_EditPoints(Indice)

            ' A unit factor at or below 1E-30 would make the divisions below blow up, so the value
            ' 1 is used instead after a warning.
            If .UnitXFactor > 1.0E-30 Then
                EndPoints_Cor_XFactor = .UnitXFactor
            Else
                Call MsgBox(Msg)
                EndPoints_Cor_XFactor = 1
            End If

            If .UnitYFactor > 1.0E-30 Then
                EndPoints_Cor_YFactor = .UnitYFactor
            Else
                Call MsgBox(Msg)
                EndPoints_Cor_YFactor = 1
            End If

            EndPoints_Cor_XShift = .UnitXshift
            EndPoints_Cor_YShift = .UnitYshift

        End With

        'si pas dediées j'utilise les LargerX... LowerX... et je les garde de coté (il n'y a pas de lowerpoint_X = 0 qui soulève des interprétations)
        With VAR_EditPoints(Indice)
            ' EndPoints_Values_SI is treated as empty when its four entries sum to zero in
            ' absolute value, and only then is it loaded from the current endpoint values.
            SumEndPoints_Values_SI = 0
            For iend = 1 To 2
                SumEndPoints_Values_SI = SumEndPoints_Values_SI + Math.Abs(EndPoints_Values_SI(1, iend)) + Math.Abs(EndPoints_Values_SI(2, iend))
            Next iend
            If SumEndPoints_Values_SI = 0 Then
                EndPoints_Values_SI(1, 1) = .LowerX_Values_SI
                EndPoints_Values_SI(2, 1) = .LowerY_Values_SI
                EndPoints_Values_SI(1, 2) = .LargerX_Values_SI
                EndPoints_Values_SI(2, 2) = .LargerY_Values_SI
            End If
            lblTotalNbPoints.Text = CStr(NBR)
            ' Point numbers out of range are reset. For example, with 50 corrected points, a
            ' FirstPoint_Nb of 60 becomes 1 and a LastPoint_Nb of 0 becomes 50.
            If .FirstPoint_Nb = 0 Then .FirstPoint_Nb = 1
            If .FirstPoint_Nb > NBR Then .FirstPoint_Nb = 1
            If .LastPoint_Nb = 0 Then .LastPoint_Nb = NBR
            If .LastPoint_Nb > NBR Then .LastPoint_Nb = NBR
            ' The spinners' maximum is set before their text, so the point number written next
            ' lies within range.
            txtLastPoint_Nb.Maximum = NBR
            txtFirstPoint_Nb.Maximum = NBR
            txtFirstPoint_Nb.Text = CStr(.FirstPoint_Nb)
            txtLastPoint_Nb.Text = CStr(.LastPoint_Nb)

            'UPGRADE_WARNING: Tableau 'Points de terminaison' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
            SumEndPoints_Values_SI = VAR_EditPoints_Cor(Indice).Values_SI(1, .FirstPoint_Nb) / EndPoints_Cor_XFactor - EndPoints_Cor_XShift
            lblFirstPoint.Text = Format(SumEndPoints_Values_SI, "0.000")

            'UPGRADE_WARNING: Tableau 'Points de terminaison' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
            SumEndPoints_Values_SI = VAR_EditPoints_Cor(Indice).Values_SI(1, .LastPoint_Nb) / EndPoints_Cor_XFactor - EndPoints_Cor_XShift
            lblLastPoint.Text = Format(SumEndPoints_Values_SI, "0.000")


            ' An empty number format falls back to "0.000".
            If .LowerX_Value_F = "" Then .LowerX_Value_F = "0.000"
            If .LowerY_Value_F = "" Then .LowerY_Value_F = "0.000"

            If .LargerX_Value_F = "" Then .LargerX_Value_F = "0.000"
            If .LargerY_Value_F = "" Then .LargerY_Value_F = "0.000"


            ' Each format is passed with the axis unit through Test_Date_Numeric, and the result
            ' replaces the stored format.
            .LowerX_Value_F = Test_Date_Numeric(.LowerX_Value_F, VAR_InfoGraph_EditPoints(Indice).UnitX)
            .LowerY_Value_F = Test_Date_Numeric(.LowerY_Value_F, VAR_InfoGraph_EditPoints(Indice).UnitY)

            .LargerX_Value_F = Test_Date_Numeric(.LargerX_Value_F, VAR_InfoGraph_EditPoints(Indice).UnitX)
            .LargerY_Value_F = Test_Date_Numeric(.LargerY_Value_F, VAR_InfoGraph_EditPoints(Indice).UnitY)

            ' Both options are cleared first, so only the case matching the stored type checks one
            ' of them.
            Me.optionLowerX_Calculated.Checked = False
            Me.optionLowerX_Value.Checked = False
            ' "calculated" or empty shows the corrected point's coordinate at FirstPoint_Nb in a
            ' read-only box. "value" shows the stored SI value converted to display units in a
            ' writable box.
            Select Case .LowerX_Type
                Case "calculated", ""
                    Me.optionLowerX_Calculated.Checked = True
                    Me.txtLowerX_Value.BackColor = Color_Read_Only
                    'UPGRADE_WARNING: Tableau 'Points de terminaison' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                    'UPGRADE_WARNING: Tableau 'éditer pts' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                    'UPGRADE_WARNING: Tableau Cor_points'points corrigés' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                    SumEndPoints_Values_SI = VAR_EditPoints_Cor(Indice).Values_SI(1, .FirstPoint_Nb) / EndPoints_Cor_XFactor - EndPoints_Cor_XShift

                Case "value"
                    Me.optionLowerX_Value.Checked = True
                    Me.txtLowerX_Value.BackColor = Color_Write

                    SumEndPoints_Values_SI = .LowerX_Values_SI / EndPoints_Cor_XFactor - EndPoints_Cor_XShift
            End Select
            ' The format used is also kept in AccessibleDescription, from which Actualise_Format
            ' reads it back.
            Me.txtLowerX_Value.Text = Format(SumEndPoints_Values_SI, .LowerX_Value_F)
            Me.txtLowerX_Value.AccessibleDescription = .LowerX_Value_F

            Me.optionLowerY_Calculated.Checked = False
            Me.optionLowerY_Value.Checked = False
            Select Case .LowerY_Type
                Case "calculated", ""
                    Me.optionLowerY_Calculated.Checked = True
                    Me.txtLowerY_Value.BackColor = Color_Read_Only
                    'UPGRADE_WARNING: Tableau 'Points de terminaison' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                    'UPGRADE_WARNING: Tableau Cor_points'points corrigés' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                    SumEndPoints_Values_SI = VAR_EditPoints_Cor(Indice).Values_SI(2, .FirstPoint_Nb) / EndPoints_Cor_YFactor - EndPoints_Cor_YShift
                Case "value"
                    Me.optionLowerY_Value.Checked = True
                    Me.txtLowerY_Value.BackColor = Color_Write
                    SumEndPoints_Values_SI = .LowerY_Values_SI / EndPoints_Cor_YFactor - EndPoints_Cor_YShift
            End Select
            Me.txtLowerY_Value.Text = Format(SumEndPoints_Values_SI, .LowerY_Value_F)
            Me.txtLowerY_Value.AccessibleDescription = .LowerY_Value_F

            Me.optionLargerX_Calculated.Checked = False
            Me.optionLargerX_Value.Checked = False
            Select Case .LargerX_Type
                Case "calculated", ""
                    Me.optionLargerX_Calculated.Checked = True
                    Me.txtLargerX_Value.BackColor = Color_Read_Only
                    'UPGRADE_WARNING: Tableau 'Points de terminaison' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                    'UPGRADE_WARNING: Tableau 'éditer pts' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                    'UPGRADE_WARNING: Tableau Cor_points'points corrigés' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                    SumEndPoints_Values_SI = VAR_EditPoints_Cor(Indice).Values_SI(1, .LastPoint_Nb) / EndPoints_Cor_XFactor - EndPoints_Cor_XShift
                Case "value"
                    Me.optionLargerX_Value.Checked = True
                    Me.txtLargerX_Value.BackColor = Color_Write
                    SumEndPoints_Values_SI = .LargerX_Values_SI / EndPoints_Cor_XFactor - EndPoints_Cor_XShift
            End Select
            Me.txtLargerX_Value.Text = Format(SumEndPoints_Values_SI, .LargerX_Value_F)
            Me.txtLargerX_Value.AccessibleDescription = .LargerX_Value_F

            Me.optionLargerY_Calculated.Checked = False
            Me.optionLargerY_Value.Checked = False
            Select Case .LargerY_Type
                Case "calculated", ""
                    Me.optionLargerY_Calculated.Checked = True
                    Me.txtLargerY_value.BackColor = Color_Read_Only
                    'UPGRADE_WARNING: Tableau 'Points de terminaison' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                    'UPGRADE_WARNING: Tableau 'éditer pts' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                    'UPGRADE_WARNING: Tableau Cor_points'points corrigés' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                    SumEndPoints_Values_SI = VAR_EditPoints_Cor(Indice).Values_SI(2, .LastPoint_Nb) / EndPoints_Cor_YFactor - EndPoints_Cor_YShift
                Case "value"
                    Me.optionLargerY_Value.Checked = True
                    Me.txtLargerY_value.BackColor = Color_Write
                    SumEndPoints_Values_SI = .LargerY_Values_SI / EndPoints_Cor_YFactor - EndPoints_Cor_YShift
            End Select
            Me.txtLargerY_value.Text = Format(SumEndPoints_Values_SI, .LargerY_Value_F)
            Me.txtLargerY_value.AccessibleDescription = .LargerY_Value_F

            ' The combo is refilled, and the types "log(1-X/X)" and empty are replaced by "linear"
            ' before the curve's fit type is shown.
            Call Combo_Analytical_Type(cboFit_Type)
            If VAR_InfoProperties(Indice).Analytical_Type = "log(1-X/X)" Then VAR_InfoProperties(Indice).Analytical_Type = "linear"
            If VAR_InfoProperties(Indice).Analytical_Type = "" Then VAR_InfoProperties(Indice).Analytical_Type = "linear"
            Me.cboFit_Type.Text = VAR_InfoProperties(Indice).Analytical_Type

            ' An open interpolation table is refreshed with the same endpoints.
            If Navigation.Feuille_Visible(FORM_GEN_INTERPOL_TABLE) Then frmGEN_Interpol_Table.Actualise_Frames()

            Navigation.Flag_ActualiseFrames = False

        End With

	End Sub
	
	Private Sub CYD_Calculate()
		'Flag_Cal_Load: rien n'a été modifié avant calcul
		'Flag_Cal_Manual: calcul demandé par le user
		Dim Flag_go_Calculation As Boolean = False
        ' Any error raised below jumps to L0, which shows the missing-data message.
        On Error GoTo L0

        Indice = frmIndex 'vrai index
        If Indice = 0 Then GoTo nxt

        ' The current control values are committed first, so the checks below see what the user
        ' typed.
        Validate_Renamed()
		'UPGRADE_WARNING: Variables locales statiques non prises en charge. Cliquez pour en savoir plus.
        With Navigation
            ' A pending endpoint snapshot is pushed as one undo record only when no editing mode
            ' is active. It holds the state before the first change since the last calculation.
            If (.Flag_Gomme = False) And (.Flag_Remove = False) And (.Flag_Add = False) And (.Flag_Move_Pts = False) Then
                With Stack
                    If Not IsNothing(EndPoints_Stack(0)) Then
                        .Tag = "endpoints"
                        .VarStack = EndPoints_Stack.Clone
                        .Write_Record()
                    End If
                End With
            End If
            ' The snapshot is cleared in every case, so the next endpoint change starts a new
            ' pending record.
            Array.Clear(EndPoints_Stack, 0, EndPoints_Stack.Length)
            .Flag_Gomme = False
            .Flag_Remove = False
            .Flag_Add = False
            ' Leaving Move mode discards its backup stack and interpolation table. With the flag
            ' now off, cmdresetMove_Click exits at its guard.
            If .Flag_Move_Pts = True Then
                Stack_BackUp = Nothing
                If .Feuille_Visible(FORM_GEN_INTERPOL_TABLE) Then frmGEN_Interpol_Table.Close()
                .Flag_Move_Pts = False
            End If
        End With
        Navigation.Modif = True
        Navigation.Moteur = False

        Indice = frmIndex 'vrai index

        ' The range must lie within 1 to the number of corrected points. Any failure stops the
        ' calculation after a message.
        If VAR_EditPoints_Cor(Indice).NbPoints = 0 Then
            Call MsgBox("error: no points to edit")
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        With VAR_EditPoints(Indice)
            If .FirstPoint_Nb < 1 Then
                Call MsgBox("error : negative or nul point number")
                Exit Sub
            End If
            If .FirstPoint_Nb > VAR_EditPoints_Cor(Indice).NbPoints Then
                Call MsgBox("error : point number larger than total number of points")
                Exit Sub
            End If

            If .LastPoint_Nb < 1 Then
                Call MsgBox("error : negative or nul point number")
                Exit Sub
            End If
            If .LastPoint_Nb > VAR_EditPoints_Cor(Indice).NbPoints Then
                Call MsgBox("error : point number larger than total number of points")
                Exit Sub
            End If

            ' With the range valid, the edit points are refreshed, a fit is asked for, and the
            ' graph and this form are activated again.
            Navigation.Flag_ModifGraph_TeeChart = False
            Call Actualisation_EditPoints()

            Navigation.Fit_Asked = True
            Call Select_Moteur()

            'UPGRADE_WARNING: Impossible de déterminer le type par défaut de la propriété « Active ». Cliquez pour en savoir plus: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If VAR_DisplayGraph_EditPoints(Indice).Visible Then frmVAR_Graph_EditPoints(Indice).Activate()
            'UPGRADE_WARNING: Impossible de déterminer le type par défaut de la propriété « Active ». Cliquez pour en savoir plus: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Me.Activate()

        End With

nxt:    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub

L0:     System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Call MsgBox("error: missing or non numeric data")

    End Sub

    ''' <summary>
    ''' Reads the codes in the third row of the edit table and applies them to the corrected, added
    ''' and data points, then rebuilds the fit, analytical curve, graph and frames. Integer codes
    ''' are point numbers, with negative meaning excluded and numbers above the corrected count
    ''' meaning added points. Fractional codes next to FirstPoint_Nb or LastPoint_Nb carry the
    ''' endpoint types.
    ''' </summary>
    Public Sub EditPoints_to_Edit_Cor_et_Added()
        With VAR_EditPoints(frmIndex)
            Dim iaux As Short
            Dim NoP As Short
            Dim NpCor, Nop_Added, NBOP As Integer
            Dim calculatedLowerX_Values_SIFactor, calculatedLowerY_Values_SIFactor, calculatedLowerX_Values_SIShift, calculatedLowerY_Values_SIShift As Double

            Dim t(,) As Double


            ' t is the edit table: row 1 holds X, row 2 holds Y and row 3 holds the code of each
            ' edit point.
            NBOP = .NbPoints
            'UPGRADE_WARNING: Tableau 'éditer pts' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
            t = .Values_SI


            If NBOP = 0 Then Exit Sub


            NpCor = VAR_EditPoints_Cor(frmIndex).NbPoints
            'UPGRADE_WARNING: Tableau 'éditer pts' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
            With VAR_EditPoints(frmIndex)

                ' Each edit row is handled by its code. Endpoint rows set the endpoint types and
                ' values, and other rows set the inclusion code of the point they name.
                For Nop_Added = 1 To NBOP
                    'UPGRADE_WARNING: Tableau 'éditer pts' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                    iaux = t(3, Nop_Added)  'iaux contient le signe +/-
                    If t(3, Nop_Added) <> iaux Then
                        Select Case t(3, Nop_Added)
                            ' Endpoint encoding, shown for FirstPoint_Nb 5: 5.25 is
                            ' calculated-calculated, 4.75 value-value, 4.5 value-calculated and
                            ' 4.25 calculated-value. For LastPoint_Nb 20: 19.75 is
                            ' calculated-calculated, 20.25 value-value, 20.5 value-calculated and
                            ' 20.75 calculated-value.
                            Case .FirstPoint_Nb + 0.25
                                .LowerX_Type = "calculated"
                                .LowerY_Type = "calculated"
                                .LowerX_Values_SI = t(1, Nop_Added)
                                .LowerY_Values_SI = t(2, Nop_Added)
                                ' A calculated endpoint stays in the fit with code 1, while any
                                ' typed coordinate marks the corrected point -0.5.
                                VAR_EditPoints_Cor(frmIndex).Values_SI(3, .FirstPoint_Nb) = 1
                                iaux = .FirstPoint_Nb  'pour que l'erreur de saisie fo=>FO ou (FO) et donc ne corresponde plus à LP puisse réactualiser datapoints
                            Case .FirstPoint_Nb - 0.25
                                .LowerX_Type = "value"
                                .LowerY_Type = "value"
                                .LowerX_Values_SI = t(1, Nop_Added)
                                .LowerY_Values_SI = t(2, Nop_Added)
                                VAR_EditPoints_Cor(frmIndex).Values_SI(3, .FirstPoint_Nb) = -0.5
                                ' iaux is set back to the endpoint number, because rounding may
                                ' have given a neighbour, as 4.5 gives 4. This lets the test below
                                ' update the data point.
                                iaux = .FirstPoint_Nb  'pour que l'erreur de saisie fo=>FO ou (FO) et donc ne corresponde plus à LP puisse réactualiser datapoints
                            Case .FirstPoint_Nb - 0.5
                                .LowerX_Type = "value"
                                .LowerY_Type = "calculated"
                                .LowerX_Values_SI = t(1, Nop_Added)
                                .LowerY_Values_SI = t(2, Nop_Added)
                                VAR_EditPoints_Cor(frmIndex).Values_SI(3, .FirstPoint_Nb) = -0.5
                                iaux = .FirstPoint_Nb  'pour que l'erreur de saisie fo=>FO ou (FO) et donc ne corresponde plus à LP puisse réactualiser datapoints
                            Case .FirstPoint_Nb - 0.75
                                .LowerX_Type = "calculated"
                                .LowerY_Type = "value"
                                .LowerX_Values_SI = t(1, Nop_Added)
                                .LowerY_Values_SI = t(2, Nop_Added)
                                VAR_EditPoints_Cor(frmIndex).Values_SI(3, .FirstPoint_Nb) = -0.5
                                iaux = .FirstPoint_Nb  'pour que l'erreur de saisie fo=>FO ou (FO) et donc ne corresponde plus à LP puisse réactualiser datapoints
                            Case .LastPoint_Nb - 0.25
                                .LargerX_Type = "calculated"
                                .LargerY_Type = "calculated"
                                .LargerX_Values_SI = t(1, Nop_Added)
                                .LargerY_Values_SI = t(2, Nop_Added)
                                VAR_EditPoints_Cor(frmIndex).Values_SI(3, .LastPoint_Nb) = 1
                                iaux = .LastPoint_Nb  'pour que l'erreur de saisie LD=>ld ou (LD) et donc ne corresponde plus à LP puisse réactualiser datapoints
                            Case .LastPoint_Nb + 0.25
                                .LargerX_Type = "value"
                                .LargerY_Type = "value"
                                .LargerX_Values_SI = t(1, Nop_Added)
                                .LargerY_Values_SI = t(2, Nop_Added)
                                VAR_EditPoints_Cor(frmIndex).Values_SI(3, .LastPoint_Nb) = -0.5
                                iaux = .LastPoint_Nb  'pour que l'erreur de saisie LD=>ld ou (LD) et donc ne corresponde plus à LP puisse réactualiser datapoints
                            Case .LastPoint_Nb + 0.5
                                .LargerX_Type = "value"
                                .LargerY_Type = "calculated"
                                .LargerX_Values_SI = t(1, Nop_Added)
                                .LargerY_Values_SI = t(2, Nop_Added)
                                VAR_EditPoints_Cor(frmIndex).Values_SI(3, .LastPoint_Nb) = -0.5
                                iaux = .LastPoint_Nb  'pour que l'erreur de saisie LD=>ld ou (LD) et donc ne corresponde plus à LP puisse réactualiser datapoints
                            Case .LastPoint_Nb + 0.75
                                .LargerX_Type = "calculated"
                                .LargerY_Type = "value"
                                .LargerX_Values_SI = t(1, Nop_Added)
                                .LargerY_Values_SI = t(2, Nop_Added)
                                VAR_EditPoints_Cor(frmIndex).Values_SI(3, .LastPoint_Nb) = -0.5
                                iaux = .LastPoint_Nb  'pour que l'erreur de saisie LD=>ld ou (LD) et donc ne corresponde plus à LP puisse réactualiser datapoints
                        End Select
                        ' The endpoint's new code is copied to its data point, found through the
                        ' absolute value of the VAR_EditPoints_NoCor code.
                        If iaux = .FirstPoint_Nb Or iaux = .LastPoint_Nb Then
                            NoP = Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, iaux))
                            VAR_DataPoints(frmIndex).Values_SI(3, NoP) = VAR_EditPoints_Cor(frmIndex).Values_SI(3, iaux)
                        End If
                    Else  'les points externes au FO ou LP
                        'UPGRADE_WARNING: Tableau 'éditer pts' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                        Select Case t(3, Nop_Added)
                            ' Integer codes: 0 is ignored. Below -NpCor is an excluded added
                            ' point, and from -NpCor to -1 is an excluded corrected point.
                            ' Positive codes are tested against the range in order, so each case
                            ' only sees codes the earlier cases let through.
                            Case Is = 0
                            ' For example, with 20 corrected points, code -23 makes added point 3
                            ' negative, as long as it exists.
                            Case Is < -NpCor
                                With VAR_DataPoints_Added(frmIndex)
                                    If Math.Abs(iaux) - NpCor <= .NbPoints Then
                                        .Values_SI(3, Math.Abs(iaux) - NpCor) = -Math.Abs(.Values_SI(3, Math.Abs(iaux) - NpCor))
                                    End If
                                End With
                            ' An excluded corrected point gets -1, which the range updates below
                            ' leave alone because they only touch codes above -1.
                            Case Is < 0
                                If Math.Abs(iaux) <= NpCor Then
                                    VAR_EditPoints_Cor(frmIndex).Values_SI(3, Math.Abs(iaux)) = -1
                                    NoP = Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, Math.Abs(iaux)))
                                    VAR_DataPoints(frmIndex).Values_SI(3, NoP) = VAR_EditPoints_Cor(frmIndex).Values_SI(3, Math.Abs(iaux))
                                End If
                            ' Positive codes up to FirstPoint_Nb - 1 lie before the range and
                            ' become -0.5, unless they are already at -1 or below.
                            Case Is < .FirstPoint_Nb - 0.75
                                'tester si le point n'est pas déjà considéré comme endpoint i.e. le point lower est le premier point corrigé
                                If VAR_EditPoints_Cor(frmIndex).Values_SI(3, iaux) > -1 Then
                                    VAR_EditPoints_Cor(frmIndex).Values_SI(3, iaux) = -0.5
                                    NoP = Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, iaux))
                                    VAR_DataPoints(frmIndex).Values_SI(3, NoP) = VAR_EditPoints_Cor(frmIndex).Values_SI(3, iaux)
                                End If
                            ' Codes from FirstPoint_Nb to LastPoint_Nb - 1 are inside the range
                            ' and become 1.
                            Case Is <= .LastPoint_Nb - 0.25
                                VAR_EditPoints_Cor(frmIndex).Values_SI(3, iaux) = 1
                                NoP = Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, iaux))
                                VAR_DataPoints(frmIndex).Values_SI(3, NoP) = VAR_EditPoints_Cor(frmIndex).Values_SI(3, iaux)
                            ' The remaining codes up to NpCor lie after the range and become -0.5,
                            ' unless they are already at -1 or below.
                            Case Is <= NpCor
                                'tester si le point n'a pas déjà été considéré comme endpoint i.e. le point Larger est le dernier point corrigé
                                If VAR_EditPoints_Cor(frmIndex).Values_SI(3, iaux) > -1 Then
                                    VAR_EditPoints_Cor(frmIndex).Values_SI(3, iaux) = -0.5
                                    NoP = Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, iaux))
                                    VAR_DataPoints(frmIndex).Values_SI(3, NoP) = VAR_EditPoints_Cor(frmIndex).Values_SI(3, iaux)
                                End If
                            ' Codes above NpCor name added points: the edit row's X, Y and code
                            ' overwrite added point iaux - NpCor, if it exists.
                            Case Is > NpCor 'added
                                With VAR_DataPoints_Added(frmIndex)
                                    If iaux - NpCor <= .NbPoints Then
                                        .Values_SI(1, iaux - NpCor) = t(1, Nop_Added)
                                        .Values_SI(2, iaux - NpCor) = t(2, Nop_Added)
                                        .Values_SI(3, iaux - NpCor) = t(3, Nop_Added)
                                    End If
                                End With
                        End Select
                    End If
                Next Nop_Added
            End With

            'mem: uniquement si des endpoints ont été bougés ou effacés (avec xmax et ymax) donc en mode endpoints empiriques on recalcule exactement(fonction de endpoints-cor et non des éditées), sinon tels calculés

            With VAR_InfoGraph_EditPoints(frmIndex)
                ' Inverse unit factors and negated shifts are passed to Graph_EdPts_Calc_Anal.
                ' There, X / (1 / factor) - (-shift) gives X × factor + shift; for example, a
                ' factor of 1000 stores 2.5 as 2500.
                If .UnitXFactor > 0.000000000000000000000000000001 Then calculatedLowerX_Values_SIFactor = 1 / .UnitXFactor Else calculatedLowerX_Values_SIFactor = 1
                If .UnitYFactor > 0.000000000000000000000000000001 Then calculatedLowerY_Values_SIFactor = 1 / .UnitYFactor Else calculatedLowerY_Values_SIFactor = 1
                calculatedLowerX_Values_SIShift = -.UnitXshift
                calculatedLowerY_Values_SIShift = -.UnitYshift


            End With
            ' The order matters: edit points are refreshed before the fit, and the fit is computed
            ' before the analytical curve is sampled and the graph drawn.
            Actualisation_EditPoints() 'important car la majorité des Operators_Def Editpoints+corrections doivent être recalculés
            GEN_CalculFit_Fit()
            Graph_EdPts_Calc_Anal(calculatedLowerX_Values_SIFactor, calculatedLowerX_Values_SIShift, calculatedLowerY_Values_SIFactor, calculatedLowerY_Values_SIShift)
            GEN_Lance_Graph_EditPoints()
            Call Actualise_Frames()


        End With



    End Sub
    ''' <summary>
    ''' Samples the analytical fit curve across the chart's X range into
    ''' VAR_GraphData(frmIndex).Analytical_Value. Row 1 holds X, row 2 holds Y and row 3 holds 1,
    ''' and both X and Y are converted with the factor and shift passed in.
    ''' </summary>
    Private Sub Graph_EdPts_Calc_Anal(ByRef Xfactor As Double, ByRef Xshift As Double, ByRef Yfactor As Double, ByRef Yshift As Double)
        Dim i As Integer
        Dim Points As Double

        With VAR_GraphData(frmIndex)

            Dim Analytical_NbPoints As Short

            Dim Analytical_Value_SI As Double
            Dim Analytical_Ex As Boolean


            Dim XMaxChart_SI, XMinChart_SI, XAdim_SI, XChart_SI As Double
            If VAR_InfoProperties(frmIndex).Analytical_Type = "" Then Exit Sub
            ' With automatic X the range comes from the curve's lower and larger X in SI;
            ' otherwise it comes from the chart's minimum and maximum.
            If VAR_DisplayGraph_XY(frmIndex).AutoX Then
                XMinChart_SI = VAR_InfoProperties(frmIndex).LowerX_Values_SI
                XMaxChart_SI = VAR_InfoProperties(frmIndex).LargerX_Values_SI
            Else
                XMinChart_SI = VAR_DisplayGraph_XY(frmIndex).MinX_SI
                XMaxChart_SI = VAR_DisplayGraph_XY(frmIndex).MaxX_SI
            End If

            Points = XMaxChart_SI - XMinChart_SI
            ' An empty or reversed range leaves the previous analytical points unchanged.
            If Points < 0.000000000000000000000000000001 Then Exit Sub
            Analytical_NbPoints = VAR_DisplayGraph_XY(frmIndex).Analytical_NbPoints
            ' A count of 0 means the default of 99 samples.
            If Analytical_NbPoints = 0 Then
                Analytical_NbPoints = 99
            End If
            ' Results restart empty, and each accepted sample grows the array by one column.
            ReDim .Analytical_Value(3, 1)
            .Analytical_NbPoints = 0
            For i = 1 To Analytical_NbPoints
                ' Samples are spread evenly and include both ends. For example, 0 to 10 with 99
                ' samples gives a step of 10 / 98.
                XChart_SI = XMinChart_SI + (i - 1) * (XMaxChart_SI - XMinChart_SI) / (Analytical_NbPoints - 1)
                ' The shared Indice is set again before each sample, so each call made for it sees
                ' this window's curve.
                Indice = frmIndex
                XAdim_SI = GEN_Calcul_XAdim(XChart_SI)
                ' Samples whose dimensionless X falls outside 0 to 1, or where Calcul_Analytical
                ' reports no value, are skipped.
                If XAdim_SI < 0 Or XAdim_SI > 1 Then
                    Continue For
                End If

                Call Calcul_Analytical(XAdim_SI, Analytical_Value_SI, Analytical_Ex)
                If Not Analytical_Ex Then
                    Continue For
                End If
                .Analytical_NbPoints = .Analytical_NbPoints + 1
                ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)
                ' The X stored is the chart X of the sample, converted with the
                ' factor and shift passed in.
                .Analytical_Value(1, .Analytical_NbPoints) = XChart_SI / Xfactor - Xshift
                .Analytical_Value(2, .Analytical_NbPoints) = Analytical_Value_SI / Yfactor - Yshift
                .Analytical_Value(3, .Analytical_NbPoints) = 1
            Next i


        End With

    End Sub

    ''' <summary>
    ''' Write saves a clone of the edit table as a record with an empty tag. Read replays the record
    ''' at the stack pointer for undo (code 26) or redo (code 25). It applies the record, stores the
    ''' reverse change in its place, moves the pointer and spreads the codes through
    ''' EditPoints_to_Edit_Cor_et_Added.
    ''' </summary>
    Public Sub Stack_ReadWrite(ByRef Action As String, Optional ByRef KeyAscii As Short = 0)
        Dim NbPoints As Integer
        Dim Nop, NoPcor As Short
        'on cree t() => t(0,*) aux
        Dim t_Stack, t_Stack_Redo As Object
        Dim EndPoints_Stack_SI() As Object
        On Error GoTo Erreur_Stack_ReadWrite
        With VAR_EditPoints(frmIndex)
            'UPGRADE_WARNING: Tableau 'éditer pts' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
            NbPoints = .NbPoints
            ' A clone is taken, so later edits do not change the saved table.
            t_Stack = .Values_SI.Clone
            If NbPoints = 0 Then Exit Sub 'sureté
        End With
        ' Holds the endpoint state before an "endpoints" replay, in the To_Local_EndPoints_Variant
        ' layout, for Validate_Edit_Cor.
        ReDim EndPoints_Stack_SI(9)

        With Stack
            Select Case Action
                ' Records written here always get col 1, row 1 and an empty tag, so Read restores
                ' them as a whole table.
                Case "Write"
                    .col = 1
                    .row = 1
                    .VarStack = t_Stack
                    .Tag = ""
                    .Write_Record()
                Case "Read"
                    'UPGRADE_WARNING: L'utilisation d'un type Variant nécessite un article de type String. Cliquez pour en savoir plus.
                    Select Case KeyAscii
                        ' Redo first moves the pointer forward and steps back if that slot holds
                        ' no record. With no record ahead, nothing happens.
                        Case 25 'Ctrl -Redo
                            If .Istack < .Nstack Then
                                .Istack = .Istack + 1
                                If IsNothing(.VarStack) Then
                                    .Istack = .Istack - 1
                                    Exit Sub
                                End If
                            Else
                                Exit Sub
                            End If
                        ' Undo reads the record at the pointer and moves back after applying it.
                        ' With the pointer at 0, nothing is done.
                        Case 26 'Ctrl -Undo
                            If .Istack = 0 Then Exit Sub
                        Case Else  'du rien

                            Exit Sub
                    End Select
                    Select Case .Tag '.Tag est le Tag AVANT le Undo ou le Redo, qui a permis de construire le Varstack
                        ' The stored points are appended to the edit table. The record becomes a
                        ' "remove" holding the same points with negated codes.
                        Case "add"
                            t_Stack = .VarStack
                            t_Stack_Redo = t_Stack
                            NbPoints = UBound(t_Stack, 2)
                            'UPGRADE_WARNING: Tableau 'éditer pts' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                            With VAR_EditPoints(frmIndex)
                                ReDim t_Stack_Redo(3, NbPoints)
                                For Nop = 1 To NbPoints
                                    .NbPoints = .NbPoints + 1
                                    ReDim Preserve .Values_SI(3, .NbPoints)
                                    .Values_SI(1, .NbPoints) = t_Stack(1, Nop)
                                    .Values_SI(2, .NbPoints) = t_Stack(2, Nop)
                                    .Values_SI(3, .NbPoints) = t_Stack(3, Nop)
                                    t_Stack_Redo(1, Nop) = t_Stack(1, Nop)
                                    t_Stack_Redo(2, Nop) = t_Stack(2, Nop)
                                    t_Stack_Redo(3, Nop) = -t_Stack(3, Nop)
                                Next Nop

                            End With
                            .Tag = "remove"
                        ' Each edit point whose code is the negation of a stored code takes the
                        ' stored code. The record becomes an "add" whose codes are negated again.
                        Case "remove"
                            t_Stack = .VarStack
                            t_Stack_Redo = t_Stack
                            NbPoints = UBound(t_Stack, 2)
                            'UPGRADE_WARNING: Tableau 'éditer pts' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                            With VAR_EditPoints(frmIndex)
                                ReDim t_Stack_Redo(3, NbPoints)
                                For Nop = 1 To .NbPoints
                                    For NoPcor = 1 To NbPoints
                                        If t_Stack(3, NoPcor) = -.Values_SI(3, Nop) Then

                                            .Values_SI(3, Nop) = t_Stack(3, NoPcor)

                                            t_Stack_Redo(1, NoPcor) = t_Stack(1, NoPcor)
                                            t_Stack_Redo(2, NoPcor) = t_Stack(2, NoPcor)
                                            t_Stack_Redo(3, NoPcor) = -t_Stack(3, NoPcor)
                                        End If


                                    Next NoPcor
                                Next Nop


                            End With
                            .Tag = "add"
                        ' The first half of the record lists points to exclude and the second half
                        ' lists points to append. The replacement record swaps the halves, with
                        ' negative codes in the first and positive codes in the second.
                        Case "swap"
                            t_Stack = .VarStack
                            t_Stack_Redo = t_Stack
                            NbPoints = UBound(t_Stack, 2)
                            'UPGRADE_WARNING: Tableau 'éditer pts' comprend la nouvelle valeur du tableau. Cliquez pour en savoir plus.
                            With VAR_EditPoints(frmIndex)

                                ReDim t_Stack_Redo(3, NbPoints)

                                For Nop = 1 To NbPoints / 2
                                    t_Stack_Redo(1, Nop) = t_Stack(1, NbPoints / 2 + Nop)
                                    t_Stack_Redo(2, Nop) = t_Stack(2, NbPoints / 2 + Nop)
                                    t_Stack_Redo(3, Nop) = -Math.Abs(t_Stack(3, NbPoints / 2 + Nop))
                                    t_Stack_Redo(1, NbPoints / 2 + Nop) = t_Stack(1, Nop)
                                    t_Stack_Redo(2, NbPoints / 2 + Nop) = t_Stack(2, Nop)
                                    t_Stack_Redo(3, NbPoints / 2 + Nop) = Math.Abs(t_Stack(3, Nop))
                                    ' Points are matched by absolute code: the first edit row,
                                    ' then the last, then the rows in between, stopping at the
                                    ' first match. A stored -(FirstPoint_Nb + 0.25) makes the
                                    ' first row -FirstPoint_Nb.
                                    If Math.Abs(t_Stack(3, Nop)) = Math.Abs(.Values_SI(3, 1)) Then

                                        If t_Stack(3, Nop) = -(.FirstPoint_Nb + 0.25) Then

                                            .Values_SI(3, 1) = -.FirstPoint_Nb
                                        Else
                                            .Values_SI(3, 1) = -Math.Abs(t_Stack(3, Nop))
                                        End If
                                    Else
                                        If Math.Abs(t_Stack(3, Nop)) = Math.Abs(.Values_SI(3, .NbPoints)) Then
                                            ' -.LastPoint_Nb + 0.25 equals -(LastPoint_Nb - 0.25),
                                            ' the negated calculated-calculated last code; for
                                            ' example, LastPoint_Nb 20 gives -19.75.
                                            If t_Stack(3, Nop) = -.LastPoint_Nb + 0.25 Then
                                                .Values_SI(3, .NbPoints) = -.LastPoint_Nb
                                            Else
                                                .Values_SI(3, .NbPoints) = -Math.Abs(t_Stack(3, Nop))
                                            End If
                                        Else
                                            For NoPcor = 2 To .NbPoints - 1
                                                If Math.Abs(t_Stack(3, Nop)) = Math.Abs(.Values_SI(3, NoPcor)) Then
                                                    .Values_SI(3, NoPcor) = -Math.Abs(t_Stack(3, Nop))
                                                    Exit For
                                                End If

                                            Next NoPcor
                                        End If
                                    End If
                                Next Nop
                                ' The second half of the record is appended to the edit table with
                                ' its codes as stored.
                                For Nop = NbPoints / 2 + 1 To NbPoints
                                    .NbPoints = .NbPoints + 1
                                    ReDim Preserve .Values_SI(3, .NbPoints)
                                    .Values_SI(1, .NbPoints) = t_Stack(1, Nop)
                                    .Values_SI(2, .NbPoints) = t_Stack(2, Nop)
                                    .Values_SI(3, .NbPoints) = t_Stack(3, Nop)
                                Next Nop
                            End With
                            .Tag = "swap"
                        ' The ten-slot record restores the range and endpoints. The current values
                        ' are saved into the replacement record first.
                        Case "endpoints"
                            t_Stack = .VarStack
                            t_Stack_Redo = t_Stack.Clone
                            With VAR_EditPoints(frmIndex)
                                t_Stack_Redo(0) = .FirstPoint_Nb
                                t_Stack_Redo(1) = .LastPoint_Nb
                                t_Stack_Redo(2) = .LowerX_Type
                                t_Stack_Redo(3) = .LowerY_Type
                                t_Stack_Redo(4) = .LargerX_Type
                                t_Stack_Redo(5) = .LargerY_Type
                                t_Stack_Redo(6) = .LowerX_Values_SI
                                t_Stack_Redo(7) = .LowerY_Values_SI
                                t_Stack_Redo(8) = .LargerX_Values_SI
                                t_Stack_Redo(9) = .LargerY_Values_SI


                                For Nop = 0 To 9
                                    EndPoints_Stack_SI(Nop) = t_Stack_Redo(Nop)
                                Next Nop

                                .FirstPoint_Nb = t_Stack(0)
                                .LastPoint_Nb = t_Stack(1)
                                .LowerX_Type = t_Stack(2)
                                .LowerY_Type = t_Stack(3)
                                ' The first and last edit rows get their codes from the restored
                                ' types, with the same encoding that
                                ' EditPoints_to_Edit_Cor_et_Added reads, and their X and Y from
                                ' the restored values.
                                Select Case .LowerX_Type & "-" & .LowerY_Type
                                    Case "value-value"
                                        .Values_SI(3, 1) = .FirstPoint_Nb - 0.25
                                    Case "value-calculated" : .Values_SI(3, 1) = .FirstPoint_Nb - 0.5
                                    Case "calculated-value" : .Values_SI(3, 1) = .FirstPoint_Nb - 0.75
                                    Case Else : .Values_SI(3, 1) = .FirstPoint_Nb + 0.25
                                End Select
                                .LargerX_Type = t_Stack(4)
                                .LargerY_Type = t_Stack(5)
                                Select Case .LargerX_Type & "-" & .LargerY_Type
                                    Case "value-value"
                                        .Values_SI(3, .NbPoints) = .LastPoint_Nb + 0.25
                                    Case "value-calculated" : .Values_SI(3, .NbPoints) = .LastPoint_Nb + 0.5
                                    Case "calculated-value" : .Values_SI(3, .NbPoints) = .LastPoint_Nb + 0.75
                                    Case Else : .Values_SI(3, .NbPoints) = .LastPoint_Nb - 0.25
                                End Select
                                .LowerX_Values_SI = t_Stack(6)
                                .LowerY_Values_SI = t_Stack(7)
                                .Values_SI(1, 1) = t_Stack(6)
                                .Values_SI(2, 1) = t_Stack(7)
                                .LargerX_Values_SI = t_Stack(8)
                                .LargerY_Values_SI = t_Stack(9)
                                .Values_SI(1, .NbPoints) = t_Stack(8)
                                .Values_SI(2, .NbPoints) = t_Stack(9)
                            End With
                            .Tag = "endpoints"
                            ' The previous endpoint state is passed, so Validate_Edit_Cor re-marks
                            ' the corrected points between the old and restored ranges.
                            Call Validate_Edit_Cor(EndPoints_Stack_SI)
                        ' Untagged records replace the whole edit table, and the current table
                        ' becomes the replacement record.
                        Case Else
                            t_Stack_Redo = t_Stack
                            t_Stack = .VarStack
                            NbPoints = UBound(t_Stack, 2)
                            With VAR_EditPoints(frmIndex)
                                .NbPoints = NbPoints
                                .Values_SI = t_Stack
                            End With
                            .Tag = ""
                    End Select
                    'on remet les écrans à leur état
                    .VarStack = t_Stack_Redo
                    ' The applied record is overwritten with the reverse change, so the next undo
                    ' or redo at this slot goes the other way.
                    .Replace_Record()
                    Select Case KeyAscii
                        Case 25 'Ctrl -Redo
                        Case 26 'Ctrl -Undo
                            .Istack = .Istack - 1
                        Case Else  'du rien
                            Exit Sub
                    End Select
                    ' After the pointer moves, the replayed codes are applied to the corrected,
                    ' added and data points.
                    EditPoints_to_Edit_Cor_et_Added()


            End Select
        End With

' Any error in replay jumps here and ends the method without a message.
Erreur_Stack_ReadWrite:

    End Sub
    ''' <summary>
    ''' Slot layout shared by EndPoints_Stack and "endpoints" records: 0 is the first point number,
    ''' 1 the last, 2 to 5 the lower X, lower Y, larger X and larger Y types, and 6 to 9 their SI
    ''' values.
    ''' </summary>
    Private Sub To_Local_EndPoints_Variant(ByRef Vedit As EditPoints, ByRef EP() As Object)
        'UPGRADE_WARNING: Impossible de résoudre la propriété par défaut de l'objet EP(). Cliquez pour en savoir plus.
        EP(0) = Vedit.FirstPoint_Nb
        EP(1) = Vedit.LastPoint_Nb
        EP(2) = Vedit.LowerX_Type
        EP(3) = Vedit.LowerY_Type
        EP(4) = Vedit.LargerX_Type
        EP(5) = Vedit.LargerY_Type
        EP(6) = Vedit.LowerX_Values_SI
        EP(7) = Vedit.LowerY_Values_SI
        EP(8) = Vedit.LargerX_Values_SI
        EP(9) = Vedit.LargerY_Values_SI


    End Sub
    ''' <summary>
    ''' Reads the spinners, options and text boxes into VAR_EditPoints, re-marks the corrected
    ''' points for the new range, and records the previous endpoints as pending when anything
    ''' changed. It then refreshes the formats and frames. Non-numeric text in a value box makes
    ''' CDbl throw InvalidCastException to the caller.
    ''' </summary>
    Public Sub Validate_Renamed()
        Dim i As Short
        Dim DeltaGraph_SI_to_Edit, DeltaEdit_to_SI, YDeltaGraph_SI_to_Edit, YDeltaEdit_to_SI, VD As Double
        Dim EndPoints_Old(9) As Object
        Dim EndPoints(9) As Object
        Dim Msg As String = ""
        Dim Flag_modif As Boolean
        Indice = frmIndex 'vrai index
        Navigation.Modif = True
        Navigation.Moteur = False

        If Indice = 0 Then Exit Sub

        Msg = "error in unit factor, will continue with 1. can be corrected by redifining units on graph"
        With VAR_InfoGraph_EditPoints(Indice)
            ' A unit factor at or below 1E-30 is replaced by 1 after a warning, as in
            ' Actualise_Frames.
            If .UnitXFactor > 0.000000000000000000000000000001 Then
                DeltaEdit_to_SI = .UnitXFactor
            Else
                Call MsgBox(Msg)
                DeltaEdit_to_SI = 1
            End If
            If .UnitYFactor > 0.000000000000000000000000000001 Then
                YDeltaEdit_to_SI = .UnitYFactor
            Else
                Call MsgBox(Msg)
                YDeltaEdit_to_SI = 1
            End If
            DeltaGraph_SI_to_Edit = .UnitXshift
            YDeltaGraph_SI_to_Edit = .UnitYshift
        End With
		
        ' The endpoints are captured before any control is read, for both the range re-marking and
        ' the change test.
        To_Local_EndPoints_Variant(VAR_EditPoints(frmIndex), EndPoints_Old)
		
        With VAR_EditPoints(Indice)
            ' The range is forced to at least two points inside the corrected table. For example,
            ' with 30 points, last 40 and first 35, the result is last 30 and first 29.
            .LastPoint_Nb = CInt(Me.txtLastPoint_Nb.Value)
            If .LastPoint_Nb = 1 Then .LastPoint_Nb = 2
            If .LastPoint_Nb > VAR_EditPoints_Cor(frmIndex).NbPoints Then .LastPoint_Nb = VAR_EditPoints_Cor(frmIndex).NbPoints
            .FirstPoint_Nb = CInt(Me.txtFirstPoint_Nb.Value)
            If .FirstPoint_Nb <= 0 Then .FirstPoint_Nb = 1
            If .FirstPoint_Nb >= .LastPoint_Nb Then .FirstPoint_Nb = .LastPoint_Nb - 1

            ' Only a "value" option reads its text box. An empty box is first set to "0".
            If Me.optionLowerX_Calculated.Checked Then .LowerX_Type = "calculated"
            If Me.optionLowerX_Value.Checked Then
                .LowerX_Type = "value"
                If Me.txtLowerX_Value.Text = "" Then Me.txtLowerX_Value.Text = "0"
                VD = CDbl(txtLowerX_Value.Text)
                ' Typed values become SI as factor × (typed + shift), the inverse of the display
                ' in Actualise_Frames. For example, a factor of 1000 and a shift of 0 turn 2.5
                ' into 2500.
                .LowerX_Values_SI = DeltaEdit_to_SI * (VD + DeltaGraph_SI_to_Edit)
            End If

            If Me.optionLowerY_Calculated.Checked Then .LowerY_Type = "calculated"
            If Me.optionLowerY_Value.Checked Then
                .LowerY_Type = "value"
                If Me.txtLowerY_Value.Text = "" Then Me.txtLowerY_Value.Text = "0"
                VD = CDbl(txtLowerY_Value.Text)
                .LowerY_Values_SI = YDeltaEdit_to_SI * (VD + YDeltaGraph_SI_to_Edit)
            End If
            If Me.optionLargerX_Calculated.Checked Then .LargerX_Type = "calculated"
            If Me.optionLargerX_Value.Checked Then
                .LargerX_Type = "value"
                If Me.txtLargerX_Value.Text = "" Then Me.txtLargerX_Value.Text = "0"
                VD = CDbl(txtLargerX_Value.Text)
                .LargerX_Values_SI = DeltaEdit_to_SI * (VD + DeltaGraph_SI_to_Edit)
            End If

            If Me.optionLargerY_Calculated.Checked Then .LargerY_Type = "calculated"
            If Me.optionLargerY_Value.Checked Then
                .LargerY_Type = "value"
                If Me.txtLargerY_value.Text = "" Then Me.txtLargerY_value.Text = "0"
                VD = CDbl(txtLargerY_value.Text)
                .LargerY_Values_SI = YDeltaEdit_to_SI * (VD + YDeltaGraph_SI_to_Edit)
            End If
            Me.cboFit_Type.Text = VAR_InfoProperties(Indice).Analytical_Type

            ' Corrected points are re-marked between the old and new ranges before the new state
            ' is captured.
            Call Validate_Edit_Cor(EndPoints_Old)
            To_Local_EndPoints_Variant(VAR_EditPoints(frmIndex), EndPoints)
            Flag_modif = False
            ' The slots are compared as late-bound Objects, and the first difference is enough to
            ' count as a change.
            For i = 0 To 9
                If EndPoints_Old(i) <> EndPoints(i) Then
                    Flag_modif = True
                    Exit For
                End If
            Next i
            ' Only the first change since the last calculation is kept, so one undo record returns
            ' to the state before a series of edits.
            If IsNothing(EndPoints_Stack(0)) And Flag_modif Then
                For i = 0 To 9
                    EndPoints_Stack(i) = EndPoints_Old(i)
                Next i
            End If


            Call Actualise_Format()

            Call Actualise_Frames()
        End With
		
	End Sub
	
	
	''' <summary>
	''' Updates the codes of corrected points whose side of the range changed between the old
	''' endpoints in EP and the current ones, and then sets the codes of the two endpoints from
	''' their types. Each change is copied to the data point found through VAR_EditPoints_NoCor.
	''' </summary>
	Private Sub Validate_Edit_Cor(ByRef EP() As Object) 'EP=EndPoints
		Dim Ic, NoP As Integer
        Dim RangeEndCor(3) As Integer
        With VAR_EditPoints(frmIndex)
            ''enregistre la ligne de base 
            If .FirstPoint_Nb > EP(0) Then
                RangeEndCor(0) = EP(0) : RangeEndCor(1) = .FirstPoint_Nb
            ElseIf .FirstPoint_Nb < EP(0) Then
                RangeEndCor(0) = .FirstPoint_Nb : RangeEndCor(1) = EP(0)
            Else
                RangeEndCor(0) = .FirstPoint_Nb : RangeEndCor(1) = .FirstPoint_Nb
            End If
            If .LastPoint_Nb > EP(1) Then
                RangeEndCor(2) = EP(1) : RangeEndCor(3) = .LastPoint_Nb
            ElseIf .LastPoint_Nb < EP(1) Then
                RangeEndCor(2) = .LastPoint_Nb : RangeEndCor(3) = EP(1)
            Else
                RangeEndCor(2) = .LastPoint_Nb : RangeEndCor(3) = .LastPoint_Nb
            End If
            With VAR_EditPoints_Cor(frmIndex)
                'tous les endpoints doivent être -.5 mais Edit_cor n'était pas Orientable si > LP donc
                'réorientation de tous les endpoints ij<FO et k<<Lp  qui ne seraient pas negectifs pour les imposer negatifs
                'car si compte rendu interprété => ne savoir si step)
                For Ic = RangeEndCor(0) To VAR_EditPoints(frmIndex).FirstPoint_Nb - 1
                    If .Values_SI(3, Ic) > -1 Then
                        .Values_SI(3, Ic) = -0.5
                        NoP = Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, Ic))
                        VAR_DataPoints(frmIndex).Values_SI(3, NoP) = .Values_SI(3, Ic)
                    End If
                Next Ic
                ' Points from the new first point up to the span's end that were marked -0.5 go
                ' back to 1. For example, moving the first point from 5 down to 3 re-includes
                ' points 3, 4 and 5, while points at -1 stay excluded.
                For Ic = VAR_EditPoints(frmIndex).FirstPoint_Nb To RangeEndCor(1)
                    If .Values_SI(3, Ic) = -0.5 Then
                        .Values_SI(3, Ic) = 1
                        NoP = Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, Ic))
                        VAR_DataPoints(frmIndex).Values_SI(3, NoP) = .Values_SI(3, Ic)
                    End If
                Next Ic
                ' Points from the start of the span up to the new last point that were marked -0.5
                ' go back to 1.
                For Ic = RangeEndCor(2) To VAR_EditPoints(frmIndex).LastPoint_Nb
                    If .Values_SI(3, Ic) = -0.5 Then
                        .Values_SI(3, Ic) = 1
                        NoP = Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, Ic))
                        VAR_DataPoints(frmIndex).Values_SI(3, NoP) = .Values_SI(3, Ic)
                    End If
                Next Ic
                ' Points now after the last point become -0.5, unless they are already at -1 or
                ' below.
                For Ic = VAR_EditPoints(frmIndex).LastPoint_Nb + 1 To RangeEndCor(3)
                    If .Values_SI(3, Ic) > -1 Then
                        .Values_SI(3, Ic) = -0.5
                        NoP = Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, Ic))
                        VAR_DataPoints(frmIndex).Values_SI(3, NoP) = .Values_SI(3, Ic)
                    End If
                Next Ic
            End With

            With VAR_EditPoints(frmIndex)
                ' If either axis of an endpoint is "value", compared without case, its corrected
                ' point is marked -0.5; otherwise it is marked 1. A point already at -1 or below
                ' keeps its code.
                If InStr(.LowerX_Type & "-" & .LowerY_Type, "value", CompareMethod.Text) > 0 Then
                    If VAR_EditPoints_Cor(frmIndex).Values_SI(3, .FirstPoint_Nb) > -1 Then
                        VAR_EditPoints_Cor(frmIndex).Values_SI(3, .FirstPoint_Nb) = -0.5
                        NoP = Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, .FirstPoint_Nb))
                        VAR_DataPoints(frmIndex).Values_SI(3, NoP) = -0.5
                    End If
                Else
                    If VAR_EditPoints_Cor(frmIndex).Values_SI(3, .FirstPoint_Nb) > -1 Then
                        VAR_EditPoints_Cor(frmIndex).Values_SI(3, .FirstPoint_Nb) = 1
                        NoP = Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, .FirstPoint_Nb))
                        VAR_DataPoints(frmIndex).Values_SI(3, NoP) = 1
                    End If
                End If

                If InStr(.LargerX_Type & "-" & .LargerY_Type, "value", CompareMethod.Text) > 0 Then
                    If VAR_EditPoints_Cor(frmIndex).Values_SI(3, .LastPoint_Nb) > -1 Then
                        VAR_EditPoints_Cor(frmIndex).Values_SI(3, .LastPoint_Nb) = -0.5
                        NoP = Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, .LastPoint_Nb))
                        VAR_DataPoints(frmIndex).Values_SI(3, NoP) = -0.5
                    End If
                Else
                    If VAR_EditPoints_Cor(frmIndex).Values_SI(3, .LastPoint_Nb) > -1 Then
                        VAR_EditPoints_Cor(frmIndex).Values_SI(3, .LastPoint_Nb) = 1
                        NoP = Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, .LastPoint_Nb))
                        VAR_DataPoints(frmIndex).Values_SI(3, NoP) = 1
                    End If
                End If
            End With


        End With
    End Sub


End Class
