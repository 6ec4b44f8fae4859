' Sets up a calculation form and routes the user's choices into shared program state. On load it
' gathers numbered controls into typed arrays, restores and clamps the saved window position,
' colours the frames and fills the unit and curve-type combos. Each control handler first returns
' if Navigation.Flag_Initialization or Flag_ActualiseFrames is True. It then writes the choice
' into GEN_Defaut or TPF_Defaut and calls Validate_Renamed, Actualise_Frames, Lance_EditPoints or
' GEN_Gestion_Fit.GEN_Validate_Fit. The shared Indice must be set just before the edit and fit
' calls, and the time-based buttons need a True flag from TPF_Fonctions.JBN_Calcul_Kr_t before
' either runs.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Friend Class frmRELPERM_KrUSS_JBN
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Records the held key and its modifiers in the shared navigation state. Because KeyPreview is
	''' set on load, this runs before the focused control sees the key.
	''' </summary>
	Private Sub frmRELPERM_KrUSS_JBN_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
		' Integer division by &H10000 shifts the modifier bits of KeyData down, so Shift becomes
		' 1, Control 2 and Alt 4. For Ctrl+Shift+A, KeyData is &H30041, which gives 3. The And 7
		' below keeps only those three bits.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
		GEN_Defaut.Navigation.Flag_KeyShift = Shift And 7
	End Sub
	
	
	''' <summary>
	''' Any key release clears both navigation key flags, even when other keys are still held down.
	''' </summary>
	Private Sub frmRELPERM_KrUSS_JBN_KeyUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		GEN_Defaut.Navigation.Flag_KeyCode = 0
		GEN_Defaut.Navigation.Flag_KeyShift = 0
	End Sub
	
	
	Private Sub frmRELPERM_KrUSS_JBN_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Integer
		Dim b() As Object
		
		
		KeyPreview = True
		
		' Each InitArray result is an Object array. ReDim sizes the typed field to the same
		' length, and Array.Copy casts each element, so an element of the wrong control type makes
		' the copy throw. An empty result leaves a zero-length array, because ReDim to -1 creates
		' no elements.
		b = GEN_Fonctions.InitArray(Me, "_Label1_", Nothing)
		ReDim Label1(b.Length - 1)
		Array.Copy(b, Label1, Label1.Length)
		b = GEN_Fonctions.InitArray(Me, "_Option_Affichage_", Nothing)
		ReDim Option_Affichage(b.Length - 1)
		Array.Copy(b, Option_Affichage, Option_Affichage.Length)
		
		b = GEN_Fonctions.InitArray(Me, "_PictureGraph_", Nothing)
		ReDim PictureGraph(b.Length - 1)
		Array.Copy(b, PictureGraph, PictureGraph.Length)
		
		b = GEN_Fonctions.InitArray(Me, "_checkLargerX_Auto_", Nothing)
		ReDim checkLargerX_Auto(b.Length - 1)
		Array.Copy(b, checkLargerX_Auto, checkLargerX_Auto.Length)
		b = GEN_Fonctions.InitArray(Me, "_checkLargerY_Auto_", Nothing)
		ReDim checkLargerY_Auto(b.Length - 1)
		Array.Copy(b, checkLargerY_Auto, checkLargerY_Auto.Length)
		
		b = GEN_Fonctions.InitArray(Me, "_checkLowerX_Auto_", Nothing)
		ReDim checkLowerX_Auto(b.Length - 1)
		Array.Copy(b, checkLowerX_Auto, checkLowerX_Auto.Length)
		b = GEN_Fonctions.InitArray(Me, "_checkLowerY_Auto_", Nothing)
		ReDim checkLowerY_Auto(b.Length - 1)
		Array.Copy(b, checkLowerY_Auto, checkLowerY_Auto.Length)
		
		b = GEN_Fonctions.InitArray(Me, "_lblsat_", Nothing)
		ReDim lblsat(b.Length - 1)
		Array.Copy(b, lblsat, lblsat.Length)
		b = GEN_Fonctions.InitArray(Me, "_txtLargerX_Value_", Nothing)
		ReDim txtLargerX_Value(b.Length - 1)
		Array.Copy(b, txtLargerX_Value, txtLargerX_Value.Length)
		b = GEN_Fonctions.InitArray(Me, "_txtLargerY_Value_", Nothing)
		ReDim txtLargerY_Value(b.Length - 1)
		Array.Copy(b, txtLargerY_Value, txtLargerY_Value.Length)
		
		b = GEN_Fonctions.InitArray(Me, "_txtLowerX_Value_", Nothing)
		ReDim txtLowerX_Value(b.Length - 1)
		Array.Copy(b, txtLowerX_Value, txtLowerX_Value.Length)
		b = GEN_Fonctions.InitArray(Me, "_txtLowerY_Value_", Nothing)
		ReDim txtLowerY_Value(b.Length - 1)
		Array.Copy(b, txtLowerY_Value, txtLowerY_Value.Length)
		
		' Restores the last saved position from the application settings. CInt(CSng(...)) rounds,
		' so the default 136.666... becomes 137. A stored string that is not numeric makes the
		' conversion throw.
		Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "JBN_KrCalculLeft", CStr(136.66666666666666))))
		Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "JBN_KrCalculTop", CStr(0))))
		
		' Size is fixed on every load; only the position is saved and restored.
		Width = 532
		Height = 608
		' Pulls the window back when its saved position leaves too little of it inside the main
		' area. With Main_Height 600 and a saved Top of 450, 616.7 exceeds 600, so Top becomes 20.
		' Left is checked the same way against Main_Width and reset to 67.
		If Top + 166.66666666666666 > GEN_Defaut.GEN_Info.Main_Height Then Top = 20
        If Left + 66.66666666666667 > GEN_Defaut.GEN_Info.Main_Width Then Left = 67
		
		
		GEN_Fonctions.UpdateFrameFont(Me)
		
		BackColor = GEN_Definitions.Color_Home
		
		frameInjection.BackColor = GEN_Definitions.Color_Home
		frameEffluents.BackColor = GEN_Definitions.Color_Home
		frameBreakthrough.BackColor = GEN_Definitions.Color_Home
		frameSatInit.BackColor = GEN_Definitions.Color_Home
		frameparameters.BackColor = GEN_Definitions.Color_Home
		checkLogScale_Kr.BackColor = GEN_Definitions.Color_Home
		checkPositive_Kr.BackColor = GEN_Definitions.Color_Home
		CheckPositive_Nul.BackColor = GEN_Definitions.Color_Home
		CheckMonotonuous.BackColor = GEN_Definitions.Color_Home
		optionDrainage.BackColor = GEN_Definitions.Color_Home
		optionImbibition.BackColor = GEN_Definitions.Color_Home
		cmdValidate_Kr.BackColor = GEN_Definitions.Color_Calculate
		frame_JonesRoszelles.BackColor = GEN_Definitions.Color_EditFit
		
		Frame_Kr_Fit.BackColor = GEN_Definitions.Color_EditFit
		
		
		'''''''''''''''''''COMBO DES UNITES'''''''''''''''''''''''''''''''''''''''''''''''''
        If TPF_Defaut.JBN_CalculKr.ExperimentType = "constant rate" Then
            ' The unit list follows the experiment type stored when the form loads. Only "constant
            ' rate" gives flowrate units (the match is case-insensitive under Option Compare
            ' Text); any other value, including an empty one, gives pressure units.
            GEN_Combos.GEN_Combo_Unit(cboUnit_Injection, "flowrate")
        Else
            GEN_Combos.GEN_Combo_Unit(cboUnit_Injection, "pressure")
        End If
        GEN_Combos.GEN_Combo_Unit(Me.cbo_SatInit_SatUnit, "saturation")
		
		
		'Combo Volume de référence Effluent
		GEN_Combos.GEN_Combo_Unit(cboBT_Vol_U, "volume")
		
		GEN_Combos.GEN_Combo_Unit(cboBT_Time_U, "time")
		
		
		'''''''''''''''''''COMBO DES Types de  courbe d'interpolation'''''''''''''''''''''''''''''''''''''''''''''''''
		GEN_Combos.Combo_Analytical_Type(cboFit_S_t)
		' All five curve-type combos get the same list, so each curve can use any analytical type.
		GEN_Combos.Combo_Analytical_Type(cboFit_Kref_t)
		GEN_Combos.Combo_Analytical_Type(cboFit_Knonref_t)
		GEN_Combos.Combo_Analytical_Type(cboFit_KrRef_S)
		GEN_Combos.Combo_Analytical_Type(cboFit_KrNonRef_S)
		' Both graph pictures are placed at the same spot and overlap. The loop assumes
		' PictureGraph holds at least two controls; with fewer, it raises an index error.
		For i = 0 To 1
			PictureGraph(i).Top = 140
			PictureGraph(i).Left = 208
		Next i
		
		
		' Raises the shared first-pass flag before the form is marked visible. Nothing in this
		' form resets it.
		TPF_Defaut.JBN_CalculKr.Flag_Premier_Passage = True
		' Marks the form open in the navigation table. FormClosed clears the same entry.
		GEN_Defaut.Navigation.Feuille_Visible(FORM_RELPERM_KRUSS_JBN) = True
		
	End Sub
	
	Private Sub frmRELPERM_KrUSS_JBN_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The position is saved only for a normal window. A minimized window reports off-screen
        ' coordinates, and a maximized one reports its maximized origin, so neither is a useful
        ' position to restore.
        If Me.WindowState <> FormWindowState.Minimized And Me.WindowState <> FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "JBN_KrCalculLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "JBN_KrCalculTop", CStr(Me.Top))
        End If
        GEN_Defaut.Navigation.Feuille_Visible(FORM_RELPERM_KRUSS_JBN) = False
	End Sub
	
	
	''' <summary>
	''' Like the other unit and effluent combos, this does nothing while Flag_Initialization or
	''' Flag_ActualiseFrames is True. Selections made by code during setup or a frame refresh
	''' therefore do not start Validate_Renamed; any other new selection goes straight to it.
	''' </summary>
	Private Sub cbo_SatInit_SatUnit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbo_SatInit_SatUnit.SelectedIndexChanged
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub cboBT_Time_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBT_Time_U.SelectedIndexChanged
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub cboBT_Vol_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBT_Vol_U.SelectedIndexChanged
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()
	End Sub
	
    ''' <summary>
    ''' Effluent selections take the same guarded path to Validate_Renamed as the unit combos.
    ''' </summary>
    Private Sub cboEffluent_NonRef_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEffluent_NonRef.SelectedIndexChanged
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()
	End Sub
	
    Private Sub cboEffluent_Ref_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEffluent_Ref.SelectedIndexChanged
		
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()
	End Sub
	
	''' <summary>
	''' Curve-type combos only store the chosen text in the property slot of their curve; they do
	''' not validate. The slots are fixed: cboFit_S_t 42, cboFit_Kref_t 43, cboFit_Knonref_t 44,
	''' cboFit_KrRef_S 2, cboFit_KrNonRef_S 3. The matching edit and fit buttons use the same
	''' numbers, so changing a slot means changing it in all three handlers.
	''' </summary>
	Private Sub cboFit_Knonref_t_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFit_Knonref_t.SelectedIndexChanged
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		' Indice is shared rather than local, so it stays 44 after this handler until another
		' handler sets it.
		Indice = 44
		GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = cboFit_Knonref_t.Text
	End Sub
	
	Private Sub cboFit_Kref_t_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFit_Kref_t.SelectedIndexChanged
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		Indice = 43
		GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = cboFit_Kref_t.Text
	End Sub
	
	Private Sub cboFit_KrnonRef_S_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFit_KrNonRef_S.SelectedIndexChanged
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		Indice = 3
		
		GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = cboFit_KrNonRef_S.Text
	End Sub
	
	Private Sub cboFit_KrRef_S_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFit_KrRef_S.SelectedIndexChanged
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		Indice = 2
		GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = cboFit_KrRef_S.Text
		
	End Sub
	
	Private Sub cboFit_S_t_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFit_S_t.SelectedIndexChanged
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		Indice = 42
		GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = cboFit_S_t.Text
	End Sub
	
	''' <summary>
	''' Sets the experiment type and its sub-type pair, then refreshes the frames instead of
	''' validating.
	''' </summary>
	Private Sub cboInjection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboInjection.SelectedIndexChanged
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
        With TPF_Defaut.JBN_CalculKr
            ' These equality tests are case-insensitive because of Option Compare Text. Under
            ' constant rate the sub-type is always QnQr, whatever the displacement type.
            If cboInjection.Text = "constant rate" Then
                .ExperimentType = "constant rate"
                TPF_Defaut.TPF_flow.ExperimentSousType_In = "QnQr"
            End If ' "constant rate"
            If cboInjection.Text = "constant pressure" Then
                .ExperimentType = "constant pressure"
                ' Under constant pressure, the sub-type depends on the displacement type:
                ' imbibition gives QnPr and drainage gives PnQr. Any other DisplacementType leaves
                ' ExperimentSousType_In unchanged, although ExperimentType has already changed.
                Select Case TPF_Defaut.TPF_flow.DisplacementType
                    Case "imbibition"
                        TPF_Defaut.TPF_flow.ExperimentSousType_In = "QnPr"
                    Case "drainage"
                        TPF_Defaut.TPF_flow.ExperimentSousType_In = "PnQr"
                End Select
            End If 'ExperimentType = "constant pressure"
        End With
		
		' Runs even when the combo text matches neither case, in which case no state has changed.
		Actualise_Frames()
	End Sub
	
	Private Sub cboUnit_Injection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Injection.SelectedIndexChanged
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		Validate_Renamed()
	End Sub
	
	''' <summary>
	''' Both check boxes in this pair write to edit points 2 and 3 together, so the two points keep
	''' the same bound type. Checked gives "calculated" and unchecked gives "value". Index 0 sets
	''' LargerX_Type; index 1 sets LowerX_Type.
	''' </summary>
	Private Sub checklargerX_Auto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkLargerX_Auto_0.CheckStateChanged, _checkLargerX_Auto_1.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		
		' getIndex turns the sender into its position in the control array. An index other than 0
		' or 1 matches no case, so only Validate_Renamed runs.
		Dim index As Short = GEN_Fonctions.getIndex(eventSender)
		
		Select Case index
			Case 0
				If checkLargerX_Auto(index).CheckState = System.Windows.Forms.CheckState.Checked Then
					GEN_Defaut.VAR_EditPoints(2).LargerX_Type = "calculated"
                    GEN_Defaut.VAR_EditPoints(3).LargerX_Type = "calculated"
				Else
					GEN_Defaut.VAR_EditPoints(2).LargerX_Type = "value"
                    GEN_Defaut.VAR_EditPoints(3).LargerX_Type = "value"
				End If
			Case 1
				If checkLargerX_Auto(index).CheckState = System.Windows.Forms.CheckState.Checked Then
					GEN_Defaut.VAR_EditPoints(2).LowerX_Type = "calculated"
                    GEN_Defaut.VAR_EditPoints(3).LowerX_Type = "calculated"
				Else
					GEN_Defaut.VAR_EditPoints(2).LowerX_Type = "value"
                    GEN_Defaut.VAR_EditPoints(3).LowerX_Type = "value"
				End If
		End Select
		
		Validate_Renamed()
		
	End Sub
	
    ''' <summary>
    ''' Same pattern for the Y bounds: index 0 sets LargerY_Type and index 1 sets LowerY_Type, on
    ''' points 2 and 3 together.
    ''' </summary>
    Private Sub checklargerY_Auto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkLargerY_Auto_0.CheckStateChanged, _checkLargerY_Auto_1.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		Dim index As Short = GEN_Fonctions.getIndex(eventSender)
		
		Select Case index
			Case 0
				If checkLargerY_Auto(index).CheckState = System.Windows.Forms.CheckState.Checked Then
					GEN_Defaut.VAR_EditPoints(2).LargerY_Type = "calculated"
                    GEN_Defaut.VAR_EditPoints(3).LargerY_Type = "calculated"
				Else
					GEN_Defaut.VAR_EditPoints(2).LargerY_Type = "value"
                    GEN_Defaut.VAR_EditPoints(3).LargerY_Type = "value"
				End If
			Case 1
				If checkLargerY_Auto(index).CheckState = System.Windows.Forms.CheckState.Checked Then
					GEN_Defaut.VAR_EditPoints(2).LowerY_Type = "calculated"
                    GEN_Defaut.VAR_EditPoints(3).LowerY_Type = "calculated"
				Else
					GEN_Defaut.VAR_EditPoints(2).LowerY_Type = "value"
                    GEN_Defaut.VAR_EditPoints(3).LowerY_Type = "value"
				End If
		End Select
		
		Validate_Renamed()
		
	End Sub
	
	''' <summary>
	''' Display options such as the log scale change no stored state here; they only start
	''' Validate_Renamed.
	''' </summary>
	Private Sub checkLogScale_Kr_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkLogScale_Kr.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()
	End Sub
	
    ''' <summary>
    ''' Index 0 sets LowerX_Type and index 1 sets LargerX_Type. Each X bound type can therefore be
    ''' switched from two different check boxes, and the last change wins.
    ''' </summary>
    Private Sub checkLowerX_Auto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkLowerX_Auto_0.CheckStateChanged, _checkLowerX_Auto_1.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Dim index As Short = GEN_Fonctions.getIndex(eventSender)

        Select Case index
            Case 0
                If checkLowerX_Auto(index).CheckState = System.Windows.Forms.CheckState.Checked Then
                    GEN_Defaut.VAR_EditPoints(2).LowerX_Type = "calculated"
                    GEN_Defaut.VAR_EditPoints(3).LowerX_Type = "calculated"
                Else
                    GEN_Defaut.VAR_EditPoints(2).LowerX_Type = "value"
                    GEN_Defaut.VAR_EditPoints(3).LowerX_Type = "value"
                End If
            Case 1
                If checkLowerX_Auto(index).CheckState = System.Windows.Forms.CheckState.Checked Then
                    GEN_Defaut.VAR_EditPoints(2).LargerX_Type = "calculated"
                    GEN_Defaut.VAR_EditPoints(3).LargerX_Type = "calculated"
                Else
                    GEN_Defaut.VAR_EditPoints(2).LargerX_Type = "value"
                    GEN_Defaut.VAR_EditPoints(3).LargerX_Type = "value"
                End If
        End Select

        Validate_Renamed()
	End Sub
	
	''' <summary>
	''' Index 0 sets LowerY_Type and index 1 sets LargerY_Type on points 2 and 3, mirroring the X
	''' handler above.
	''' </summary>
	Private Sub checkLowerY_Auto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkLowerY_Auto_0.CheckStateChanged, _checkLowerY_Auto_1.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		Dim index As Short = GEN_Fonctions.getIndex(eventSender)
		
		Select Case index
			Case 0
				If checkLowerY_Auto(index).CheckState = System.Windows.Forms.CheckState.Checked Then
					GEN_Defaut.VAR_EditPoints(2).LowerY_Type = "calculated"
                    GEN_Defaut.VAR_EditPoints(3).LowerY_Type = "calculated"
				Else
					GEN_Defaut.VAR_EditPoints(2).LowerY_Type = "value"
                    GEN_Defaut.VAR_EditPoints(3).LowerY_Type = "value"
				End If
			Case 1
				If checkLowerY_Auto(index).CheckState = System.Windows.Forms.CheckState.Checked Then
					GEN_Defaut.VAR_EditPoints(2).LargerY_Type = "calculated"
                    GEN_Defaut.VAR_EditPoints(3).LargerY_Type = "calculated"
				Else
					GEN_Defaut.VAR_EditPoints(2).LargerY_Type = "value"
                    GEN_Defaut.VAR_EditPoints(3).LargerY_Type = "value"
				End If
		End Select
		
		Validate_Renamed()
	End Sub
	
	Private Sub CheckMonotonuous_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckMonotonuous.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		Validate_Renamed()
	End Sub
	
    ''' <summary>
    ''' The positivity and monotonicity boxes follow the same guarded path straight to
    ''' Validate_Renamed.
    ''' </summary>
    Private Sub checkPositive_Kr_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPositive_Kr.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()
	End Sub
	
    Private Sub CheckPositive_Nul_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPositive_Nul.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()
	End Sub
	
    ''' <summary>
    ''' The _S edit buttons open the point editor directly with their slot. Unlike the time-based
    ''' buttons, they do not run JBN_Calcul_Kr_t first.
    ''' </summary>
    Private Sub cmdEdit_KrNonref_S_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit_KrNonRef_S.Click
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub

        ' Clears the graph-modified flag before the editor starts.
        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False

        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False
        Indice = 3
        Lance_EditPoints()
	End Sub
	
    ''' <summary>
    ''' Time-based edits depend on calculation results, so JBN_Calcul_Kr_t runs first and reports
    ''' success through flag_OK.
    ''' </summary>
    Private Sub cmdEdit_KrNonref_t_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit_KrNonref_t.Click
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub

        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False

        ' A Boolean starts as False, so if the call never sets the flag, the message is shown and
        ' the editor does not open.
        Dim flag_OK As Boolean
        TPF_Fonctions.JBN_Calcul_Kr_t(flag_OK)

        If flag_OK = False Then
            MsgBox("no data: JBN calculation has not be done")
            Exit Sub
        End If

        ' Indice is set only after a successful calculation, so a failed attempt leaves the
        ' previous slot in place.
        Indice = 44
        Lance_EditPoints()
	End Sub
	
    Private Sub cmdEdit_KrRef_S_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit_KrRef_S.Click
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub

        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False

        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False
        Indice = 2
        Lance_EditPoints()
	End Sub
	
	Private Sub cmdEdit_KrRef_t_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit_KrRef_t.Click
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
		
		GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False
		
		Dim flag_OK As Boolean
		' Same check as the other time-based buttons: the editor opens for slot 43 only after the
		' calculation reports success.
		TPF_Fonctions.JBN_Calcul_Kr_t(flag_OK)
		
		If flag_OK = False Then
			MsgBox("no data: JBN calculation has not be done")
			Exit Sub
		End If
		
		Indice = 43
		Lance_EditPoints()
	End Sub
	
    Private Sub cmdEdit_S_t_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit_S_t.Click
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub

        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False

        Dim flag_OK As Boolean
        ' On success the editor opens for slot 42; on failure only the message appears and no
        ' shared state beyond the graph flag has changed.
        TPF_Fonctions.JBN_Calcul_Kr_t(flag_OK)

        If flag_OK = False Then
            MsgBox("no data: JBN calculation has not be done")
            Exit Sub
        End If

        Indice = 42
        Lance_EditPoints()
	End Sub

    ''' <summary>
    ''' Fit buttons mirror the edit buttons but pass their slot to GEN_Validate_Fit instead of the
    ''' point editor. GEN_Validate_Fit takes no arguments, so the Indice set just before the call is
    ''' the only slot information it gets from here.
    ''' </summary>
    Private Sub cmdFit_Knonref_t_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit_Knonref_t.Click
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub

        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False

        Dim flag_OK As Boolean
        TPF_Fonctions.JBN_Calcul_Kr_t(flag_OK)

        If flag_OK = False Then
            MsgBox("no data: JBN functions have not been calculated")
            Exit Sub
        End If

        Indice = 44
        GEN_Gestion_Fit.GEN_Validate_Fit()
    End Sub

    Private Sub cmdFit_Kref_t_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit_Kref_t.Click
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub

        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False

        Dim flag_OK As Boolean
        TPF_Fonctions.JBN_Calcul_Kr_t(flag_OK)

        If flag_OK = False Then
            MsgBox("no data: JBN functions have not been calculated")
            Exit Sub
        End If

        Indice = 43
        GEN_Gestion_Fit.GEN_Validate_Fit()
    End Sub

    ''' <summary>
    ''' The _S fits skip the calculation step, matching the _S edit buttons.
    ''' </summary>
    Private Sub cmdFit_KrNonRef_S_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit_KrNonRef_S.Click
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub

        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False

        Indice = 3
        GEN_Gestion_Fit.GEN_Validate_Fit()
    End Sub

    Private Sub cmdFit_KrRef_S_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit_KrRef_S.Click
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub

        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False

        Indice = 2
        GEN_Gestion_Fit.GEN_Validate_Fit()
    End Sub

    ''' <summary>
    ''' Calculates first, and on success fits slot 42, the same slot that cboFit_S_t writes its
    ''' curve type into.
    ''' </summary>
    Private Sub cmdFit_S_t_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit_S_t.Click
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub

        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False

        Dim flag_OK As Boolean
        TPF_Fonctions.JBN_Calcul_Kr_t(flag_OK)

        If flag_OK = False Then
            MsgBox("no data: JBN functions have not been calculated")
            Exit Sub
        End If

        Indice = 42
        GEN_Gestion_Fit.GEN_Validate_Fit()
    End Sub

    ''' <summary>
    ''' Sets Navigation.Feuille_Focus to 4 before validating; none of the other handlers that call
    ''' Validate_Renamed do this.
    ''' </summary>
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub

        GEN_Defaut.Navigation.Feuille_Focus = 4
        Validate_Renamed()
    End Sub
End Class
