' Shows a panel of check boxes, each tied to one slot of VAR_DisplayGraph_XY. Ticking a box copies
' its state into that slot's Visible flag, stores the slot number in the shared Indice and asks
' frmPUR_Home to redraw the XY graphs. Actualise_Frames runs the other way, writing the shared
' display state into the boxes. While it runs, Navigation.Flag_ActualiseFrames is raised so the
' change handlers ignore those writes. The window position is restored from settings on Load and
' saved on close, and Navigation.Feuille_Visible records whether the form is open.
Option Strict Off
Option Explicit On
Friend Class frmPUR_GraphTable_Selection
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Filled in Load from the "_CheckFw_" controls; position 0 drives graph slot 31 and position 1
	''' drives slot 32.
	''' </summary>
	Public CheckFw() As System.Windows.Forms.CheckBox
	''' <summary>
	''' Modifier keys sit above bit 16 of KeyData, so dividing by &amp;H10000 shifts them down and
	''' And 7 keeps the low three bits: Shift gives 1, Control 2, Alt 4, and Ctrl+Shift gives 3. The
	''' key and modifiers are stored in Navigation for code elsewhere to read while the key is held.
	''' </summary>
	Private Sub frmPUR_GraphTable_Selection_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = Shift And 7
	End Sub
	
	''' <summary>
	''' Both flags are cleared on any key release, so a key combination reads as released as soon as
	''' one of its keys goes up.
	''' </summary>
	Private Sub frmPUR_GraphTable_Selection_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
	
	Private Sub frmPUR_GraphTable_Selection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' With KeyPreview the form gets key events before the focused child control; without it
		' the key handlers above would not run while a check box has focus.
		Me.KeyPreview = True
		Dim checkArray() As Object
		Dim frameControl As System.Windows.Forms.Control
		Dim textcontrol As System.Windows.Forms.Control
		' InitArray returns the grouped controls as an Object array. Array.Copy casts each element
		' into the typed CheckFw array, so getIndex and CheckFw(Index) in the shared handler work
		' on CheckBox values.
		checkArray = InitArray(Me, "_CheckFw_")
		ReDim CheckFw(checkArray.Length - 1)
		System.Array.Copy(checkArray, CheckFw, CheckFw.Length)
		' The last position is read from the settings store under the application title, with
		' defaults of 100 and 0 on first run. CInt throws if a stored value is not numeric.
		Me.Left = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "PUR_Graphtable_SelectLeft", CStr(100)))
		Me.Top = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "PUR_Graphtable_SelectTop", CStr(0)))
		' The fixed size replaces the designer size before the bounds check below uses it.
		Me.Width = 225
		Me.Height = 638
		
		' Each axis is checked separately, and only the one that overflows is reset. Example: with
		' Top 500, Height 638 and Main_Height 1000, the sum 1138 exceeds 1000, so Top becomes 0
		' while Left is kept.
		If Me.Top + Me.Height > GEN_Info.Main_Height Then Me.Top = 0
		If Me.Left + Me.Width > GEN_Info.Main_Width Then Me.Left = 0
		
		' Only top-level group boxes and check boxes, plus check boxes directly inside a group
		' box, are recoloured. Deeper nesting is not visited, and other control types inside
		' frames keep their colour.
		For Each frameControl In Me.Controls
			If TypeOf frameControl Is System.Windows.Forms.GroupBox Or TypeOf frameControl Is System.Windows.Forms.CheckBox Then
				frameControl.BackColor = Color_Graph_XY
				For Each textcontrol In frameControl.Controls
					If TypeOf textcontrol Is System.Windows.Forms.CheckBox Then textcontrol.BackColor = Color_Graph_XY
				Next textcontrol
			End If
		Next frameControl
		
		UpdateFrameFont(Me)
		Me.BackColor = Color_Graph_XY
		' FormClosed resets this flag to False.
		Navigation.Feuille_Visible(FORM_PUR_GRAPHTABLE_SELECTION) = True
	End Sub
	
	Private Sub frmPUR_GraphTable_Selection_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.LostFocus
		Me.Top = Me.Top
	End Sub
	
	Private Sub frmPUR_GraphTable_Selection_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' The position is saved only in the Normal state, because a minimized or maximized
		' window's Left/Top do not describe its normal placement.
		If Not Me.WindowState = System.Windows.Forms.FormWindowState.Minimized And Not Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PUR_Graphtable_SelectLeft", CStr(Me.Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PUR_Graphtable_SelectTop", CStr(Me.Top))
		End If
		Navigation.Feuille_Visible(FORM_PUR_GRAPHTABLE_SELECTION) = False
	End Sub
	
	''' <summary>
	''' Every single-box handler below follows this pattern. It returns early while Actualise_Frames
	''' is writing states or during initialization. Otherwise CBool(-CInt(state)) maps the box to a
	''' Boolean: Checked (1) becomes -1, which is True; Unchecked (0) is False; Indeterminate (2)
	''' becomes -2, which is True. The slot number then goes into Indice before the redraw.
	''' </summary>
	Private Sub check_1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_1.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(1).Visible = CBool(-CInt(Check_1.CheckState))
		Indice = 1
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_10_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_10.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(10).Visible = CBool(-CInt(check_10.CheckState))
		Indice = 10
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_11_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_11.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(11).Visible = CBool(-CInt(Check_11.CheckState))
		Indice = 11
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_12_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_12.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(12).Visible = CBool(-CInt(check_12.CheckState))
		Indice = 12
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_13_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_13.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(13).Visible = CBool(-CInt(check_13.CheckState))
		Indice = 13
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_14_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_14.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(14).Visible = CBool(-CInt(Check_14.CheckState))
		Indice = 14
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_15_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_15.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(15).Visible = CBool(-CInt(Check_15.CheckState))
		Indice = 15
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_16_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_16.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(16).Visible = CBool(-CInt(Check_16.CheckState))
		Indice = 16
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_17_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_17.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(17).Visible = CBool(-CInt(check_17.CheckState))
		Indice = 17
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_18_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_18.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(18).Visible = CBool(-CInt(Check_18.CheckState))
		Indice = 18
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_19_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_19.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(19).Visible = CBool(-CInt(Check_19.CheckState))
		Indice = 19
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_2.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(2).Visible = CBool(-CInt(Check_2.CheckState))
		Indice = 2
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_20_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_20.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(20).Visible = CBool(-CInt(Check_20.CheckState))
		Indice = 20
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_21_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_21.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(21).Visible = CBool(-CInt(Check_21.CheckState))
		Indice = 21
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_22_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_22.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(22).Visible = CBool(-CInt(Check_22.CheckState))
		Indice = 22
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_23_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_23.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(23).Visible = CBool(-CInt(Check_23.CheckState))
		Indice = 23
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_25_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_25.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(25).Visible = CBool(-CInt(Check_25.CheckState))
		Indice = 25
		Affiche_Graph_XY()
	End Sub
	
	''' <summary>
	''' Slot numbers handled on this form are not contiguous: 24, 26 to 28 and 33 have no box here,
	''' and 29 to 32 are handled by the named and array boxes further down.
	''' </summary>
	Private Sub check_34_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_34.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(34).Visible = CBool(-CInt(Check_34.CheckState))
		Indice = 34
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_3.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(3).Visible = CBool(-CInt(Check_3.CheckState))
		Indice = 3
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_4.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(4).Visible = CBool(-CInt(check_4.CheckState))
		Indice = 4
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_5.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(5).Visible = CBool(-CInt(check_5.CheckState))
		Indice = 5
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_6_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_6.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(6).Visible = CBool(-CInt(check_6.CheckState))
		Indice = 6
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_7_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_7.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(7).Visible = CBool(-CInt(check_7.CheckState))
		Indice = 7
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_8_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_8.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(8).Visible = CBool(-CInt(check_8.CheckState))
		Indice = 8
		Affiche_Graph_XY()
	End Sub
	
	Private Sub check_9_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_9.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(9).Visible = CBool(-CInt(check_9.CheckState))
		Indice = 9
		Affiche_Graph_XY()
	End Sub
	
	''' <summary>
	''' Shared handler for both array boxes, where getIndex gives 0 or 1 and the slot is 31 + Index,
	''' so 31 or 32. Unlike the other handlers, it checks only Flag_ActualiseFrames and not
	''' Flag_Initialization. Each box also has its own handler below for the same event, which
	''' writes the same slot and also calls Affiche_Graph_XY.
	''' </summary>
	Private Sub CheckFw_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CheckFw_1.CheckStateChanged, _CheckFw_0.CheckStateChanged
		Dim Index As Short = getIndex(eventSender)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		VAR_DisplayGraph_XY(31 + Index).Visible = CBool(-CInt(CheckFw(Index).CheckState))
		Indice = 31 + Index
		Affiche_Graph_XY()
	End Sub
	
	Private Sub _CheckFw_0_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CheckFw_0.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(31).Visible = CBool(-CInt(_CheckFw_0.CheckState))
		Indice = 31
		Affiche_Graph_XY()
	End Sub
	Private Sub _CheckFw_1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CheckFw_1.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(32).Visible = CBool(-CInt(_CheckFw_1.CheckState))
		Indice = 32
		Affiche_Graph_XY()
	End Sub
	
	Private Sub CheckJNonRef_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckJNonRef.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(30).Visible = CBool(-CInt(CheckJNonRef.CheckState))
		Indice = 30
		Affiche_Graph_XY()
	End Sub
	
	Private Sub CheckJRef_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckJRef.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		VAR_DisplayGraph_XY(29).Visible = CBool(-CInt(CheckJRef.CheckState))
		Indice = 29
		Affiche_Graph_XY()
	End Sub
	
	''' <summary>
	''' The crosshair setting is stored on Purcell and copied to edit-point graphs 14 and 15 and to
	''' every XY slot from 1 to GEN_IndexMax. The flag is written on hidden slots too, but only
	''' visible graphs are redrawn. Indice is set to each slot before its Actualise_Graph call, and
	''' the value saved in ind is put back at the end, so the slot last chosen by a check handler
	''' survives.
	''' </summary>
	Private Sub checkReticule_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkReticule.CheckStateChanged
		Dim i As Integer
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		Dim ind As Integer = Indice
		
		With Purcell
			.Reticule = CBool(-CInt(checkReticule.CheckState))
			
			For i = 14 To 15 'pour tracé capillaire et psd
				VAR_DisplayGraph_EditPoints(i).Reticule = .Reticule
				If VAR_DisplayGraph_EditPoints(i).Visible Then
					Indice = i
					frmVAR_Graph_EditPoints(i).Actualise_Graph()
				End If
			Next 
			For i = 1 To GEN_IndexMax
				VAR_DisplayGraph_XY(i).Reticule = .Reticule
				If VAR_DisplayGraph_XY(i).Visible Then
					Indice = i
					frmVAR_Graph_XY(i).Actualise_Graph()
				End If
			Next 
		End With
		
		Indice = ind
	End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		Validate_Renamed()
	End Sub
	
	
	Sub Actualise_Format()
	End Sub
	
	''' <summary>
	''' The flag is raised before any assignment, so each CheckState write below fires a change
	''' event that returns at once instead of redrawing. It is lowered only at the end. Each
	''' curve-type group (intrusion, extrusion, second intrusion) enables its frame and its boxes
	''' from the matching Purcell flag.
	''' </summary>
	Sub Actualise_Frames()
		Navigation.Flag_ActualiseFrames = True
		lblRefFluid_Sat.Text = "1 - " & RefFluid.Name & " saturation"
		lblNonRefFluid_Sat.Text = "2 - " & NonRefFluid.Name & " saturation"
		frameIntrusion.Enabled = Purcell.CurveType_Intrusion
		Check_14.Enabled = Purcell.CurveType_Intrusion
		check_8.Enabled = Purcell.CurveType_Intrusion
		check_10.Enabled = Purcell.CurveType_Intrusion
		check_9.Enabled = Purcell.CurveType_Intrusion

		frameExtrusion.Enabled = Purcell.CurveType_Extrusion
		Check_15.Enabled = Purcell.CurveType_Extrusion
		check_4.Enabled = Purcell.CurveType_Extrusion
		check_6.Enabled = Purcell.CurveType_Extrusion
		check_5.Enabled = Purcell.CurveType_Extrusion

		frame2ndIntrusion.Enabled = Purcell.CurveType_2ndIntrusion
		Check_16.Enabled = Purcell.CurveType_2ndIntrusion
		check_7.Enabled = Purcell.CurveType_2ndIntrusion
		check_13.Enabled = Purcell.CurveType_2ndIntrusion
		check_12.Enabled = Purcell.CurveType_2ndIntrusion

		' A Boolean converts to -1 or 0, so Math.Abs turns True into 1 (Checked) and False into 0
		' (Unchecked).
		Check_1.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(1).Visible))
		Check_2.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(2).Visible))
		Check_3.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(3).Visible))
		check_4.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(4).Visible))
		check_5.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(5).Visible))
		check_6.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(6).Visible))
		check_7.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(7).Visible))
		check_8.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(8).Visible))
		check_9.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(9).Visible))
		check_10.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(10).Visible))
		Check_11.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(11).Visible))
		check_12.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(12).Visible))
		check_13.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(13).Visible))
		Check_14.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(14).Visible))
		Check_15.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(15).Visible))
		Check_16.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(16).Visible))
		check_17.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(17).Visible))
		Check_18.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(18).Visible))
		Check_19.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(19).Visible))
		Check_20.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(20).Visible))
		Check_21.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(21).Visible))
		Check_22.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(22).Visible))
		Check_23.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(23).Visible))
		Check_25.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(25).Visible))
		CheckJRef.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(29).Visible))
		CheckJNonRef.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(30).Visible))
		Check_34.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(34).Visible))

		_CheckFw_0.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(31).Visible))
		_CheckFw_1.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(32).Visible))

		' The fractional-flow boxes are enabled only when the product of both viscosities is
		' positive. For example, 0.001 * 0.0005 > 0 enables them, while a zero viscosity in either
		' fluid gives 0, which disables them and shows the warning label.
		If RefFluid.Viscosity_SI * NonRefFluid.Viscosity_SI > 0 Then
			_CheckFw_0.Enabled = True
			_CheckFw_1.Enabled = True
			lblFwwarning.Visible = False
		Else
			_CheckFw_0.Enabled = False
			_CheckFw_1.Enabled = False
			lblFwwarning.Visible = True

		End If
		' -CInt(True) is 1 (Checked) and -CInt(False) is 0 (Unchecked).
		checkReticule.CheckState = -CInt(Purcell.Reticule)
		Navigation.Flag_ActualiseFrames = False
	End Sub 'Sub Actualise_Frames()
	
	''' <summary>
	''' Callers set Indice before calling, then the home form redraws the XY graphs. Setting
	''' Navigation.Modif first suppresses the save prompt.
	''' </summary>
	Private Sub Affiche_Graph_XY()
		'----- sort de la boucle (souris sablier dans les boucles lors de la creation des controles
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Navigation.Modif = True 'permet d'eviter le message sauvegarde
		Call frmPUR_Home.PUR_lance_Graph_XY()
	End Sub
	
	''' <summary>
	''' Refreshes this panel from the shared state, then runs PUR_Moteur on the home form.
	''' Navigation.Modif is set before the error handler is installed, so it stays set even when a
	''' later step fails. Any error from Actualise_Frames or PUR_Moteur jumps to the single message
	''' at the end, and then Feuille_Focus is not updated.
	''' </summary>
	Sub Validate_Renamed()
		Dim Control_valide As Boolean
		Control_valide = False
		
		' ----- Controle de cherent --
		Navigation.Modif = True 'permet d'eviter le msgbox de sauvegarde
		On Error GoTo ERROR_RENAMED
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
		Actualise_Format()
		Actualise_Frames()
		
		Call frmPUR_Home.PUR_Moteur()
		
		' -----
		Navigation.Feuille_Focus = FORM_PUR_GRAPHTABLE_SELECTION
		'-----
		Exit Sub
		
ERROR_RENAMED: 
		'---- ERREUR -------------------------------------------
		MsgBox("error: missing or non numeric data")
	End Sub
End Class
