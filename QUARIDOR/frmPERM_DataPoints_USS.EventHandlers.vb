' Handles the events of a data-entry form: Load builds the indexed control arrays, restores the
' saved position, colours the controls and fills the unit combos. Almost every edit, combo change
' or option change then calls Validate_Renamed. Most handlers first check
' Navigation.Flag_Initialization and Navigation.Flag_ActualiseFrames and return if either is set.
' The command buttons call Recherche_Indice and then act on the shared Indice, using it to index
' the VAR_ arrays. Load and FormClosed set and clear this form's Navigation.Feuille_Visible entry.
' Option Compare Text makes string tests ignore case, so a Categorie of "DarcyPress" still matches
' "darcypress".
Option Compare Text
Option Strict Off
Option Explicit On
Partial Friend Class frmPERM_DataPoints_USS
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Saves the key being held and its modifiers in Navigation for other code to read; KeyUp
	''' clears them.
	''' </summary>
	Private Sub frmPERM_DataPoints_USS_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' The modifier flags sit above bit 16 of KeyData (Shift 1, Control 2, Alt 4 after the
		' division), so Ctrl+Shift+A, with KeyData &H30041, gives 3.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = Shift And &H7s
	End Sub
	
	
	Private Sub frmPERM_DataPoints_USS_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		' Both values go back to zero on any key release, so a held modifier stops being reported
		' once any key is released.
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
	
	
	Private Sub frmPERM_DataPoints_USS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' KeyPreview sends key events to the form before the focused control, so the key handlers
		' above run whatever control has focus.
		Me.KeyPreview = True
		
		Dim Ctrl As System.Windows.Forms.Control
		Dim Cpt As Integer
		Dim Tableau As Object()
		
		' Each block copies the array InitArray returns for a name prefix into the matching typed
		' field; handlers and Actualise_Format read those fields by index, so this must run before
		' them. An empty result gives a zero-length array.
		Tableau = InitArray(Me, "_Frame_Pressure_", Nothing)
		ReDim Frame_Pressure(Tableau.Length - 1)
		System.Array.Copy(Tableau, Frame_Pressure, Frame_Pressure.Length)
		Tableau = InitArray(Me, "_LabelComprV_", Nothing)
		ReDim LabelComprV(Tableau.Length - 1)
		System.Array.Copy(Tableau, LabelComprV, LabelComprV.Length)
		Tableau = InitArray(Me, "_LabelInitSampleP_", Nothing)
		ReDim LabelInitSampleP(Tableau.Length - 1)
		System.Array.Copy(Tableau, LabelInitSampleP, LabelInitSampleP.Length)
		Tableau = InitArray(Me, "_LabelVd_", Nothing)
		ReDim LabelVd(Tableau.Length - 1)
		System.Array.Copy(Tableau, LabelVd, LabelVd.Length)
		Tableau = InitArray(Me, "_LabelVol_", Nothing)
		ReDim LabelVol(Tableau.Length - 1)
		System.Array.Copy(Tableau, LabelVol, LabelVol.Length)
		Tableau = InitArray(Me, "_OptionInitSampleP_", Nothing)
		ReDim OptionInitSampleP(Tableau.Length - 1)
		System.Array.Copy(Tableau, OptionInitSampleP, OptionInitSampleP.Length)
		Tableau = InitArray(Me, "_OptionP_Constant_", Nothing)
		ReDim OptionP_Constant(Tableau.Length - 1)
		System.Array.Copy(Tableau, OptionP_Constant, OptionP_Constant.Length)
		Tableau = InitArray(Me, "_OptionP_From_File_", Nothing)
		ReDim OptionP_From_File(Tableau.Length - 1)
		System.Array.Copy(Tableau, OptionP_From_File, OptionP_From_File.Length)
		Tableau = InitArray(Me, "_OptionP_Initial_", Nothing)
		ReDim OptionP_Initial(Tableau.Length - 1)
		System.Array.Copy(Tableau, OptionP_Initial, OptionP_Initial.Length)
		Tableau = InitArray(Me, "_OptionSetUp_", Nothing)
		ReDim OptionSetUp(Tableau.Length - 1)
		System.Array.Copy(Tableau, OptionSetUp, OptionSetUp.Length)
		Tableau = InitArray(Me, "_TxtDead_Volume_", Nothing)
		ReDim TxtDead_Volume(Tableau.Length - 1)
		System.Array.Copy(Tableau, TxtDead_Volume, TxtDead_Volume.Length)
		Tableau = InitArray(Me, "_cboUnit_ComprV_", Nothing)
		ReDim cboUnit_ComprV(Tableau.Length - 1)
		System.Array.Copy(Tableau, cboUnit_ComprV, cboUnit_ComprV.Length)
		Tableau = InitArray(Me, "_cboUnit_Dead_Volume_", Nothing)
		ReDim cboUnit_Dead_Volume(Tableau.Length - 1)
		System.Array.Copy(Tableau, cboUnit_Dead_Volume, cboUnit_Dead_Volume.Length)
		Tableau = InitArray(Me, "_cboUnit_Pressure_", Nothing)
		ReDim cboUnit_Pressure(Tableau.Length - 1)
		System.Array.Copy(Tableau, cboUnit_Pressure, cboUnit_Pressure.Length)
		Tableau = InitArray(Me, "_cboUnit_Vol_USS_", Nothing)
		ReDim cboUnit_Vol_USS(Tableau.Length - 1)
		System.Array.Copy(Tableau, cboUnit_Vol_USS, cboUnit_Vol_USS.Length)
		Tableau = InitArray(Me, "_optionPressures_", Nothing)
		ReDim optionPressures(Tableau.Length - 1)
		System.Array.Copy(Tableau, optionPressures, optionPressures.Length)
		Tableau = InitArray(Me, "_txtComprV_", Nothing)
		ReDim txtComprV(Tableau.Length - 1)
		System.Array.Copy(Tableau, txtComprV, txtComprV.Length)
		Tableau = InitArray(Me, "_txtVol_USS_", Nothing)
		ReDim txtVol_USS(Tableau.Length - 1)
		System.Array.Copy(Tableau, txtVol_USS, txtVol_USS.Length)
		Tableau = InitArray(Me, "_txt_Pressure_", Nothing)
		ReDim txt_Pressure(Tableau.Length - 1)
		System.Array.Copy(Tableau, txt_Pressure, txt_Pressure.Length)
		
		' The position comes from the registry settings of the application, with 0 if nothing was
		' saved.
		Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_DataPoints_USSLeft", CStr(0))))
		Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_DataPoints_USSTop", CStr(0))))
		
		Me.Width = 534
		Me.Height = 539
		' initialize a default placement
		If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
		If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66
		
		
		' All six pictures are given the same location, so they all take the same place on the
		' form.
		PictureV1V2_P1.Top = 52
		PictureV1V2_P1.Left = 4
		PictureV1V2_P2.Top = 52
		PictureV1V2_P2.Left = 4
		PictureV1V2_P1P2.Top = 52
		PictureV1V2_P1P2.Left = 4
		
		PictureV1P2_P1.Top = 52
		PictureV1P2_P1.Left = 4
		PictureV1P2_P2.Top = 52
		PictureV1P2_P2.Left = 4
		PictureV1P2_P1P2.Top = 52
		PictureV1P2_P1P2.Left = 4
		
		' Initialise la police des Frames Titres de Menu
		UpdateFrameFont(Me)
		
		Me.BackColor = Color_Data
		FramePressures.BackColor = Color_Data
		' Only direct children that are radio buttons, group boxes, labels or check boxes are
		' recoloured; inside a group box, only its own labels and radio buttons change.
		For	Each Ctrl In Me.Controls
			If TypeOf Ctrl Is RadioButton Then
				Ctrl.BackColor = Color_Data
			ElseIf TypeOf Ctrl Is GroupBox Then 
				Ctrl.BackColor = Color_Data
				For	Each SubCtrl As Control In Ctrl.Controls
					If TypeOf SubCtrl Is Label Or TypeOf SubCtrl Is RadioButton Then
						SubCtrl.BackColor = Color_Data
					End If
				Next SubCtrl
			ElseIf TypeOf Ctrl Is Label Then 
				Ctrl.BackColor = Color_Data
			ElseIf TypeOf Ctrl Is CheckBox Then 
				Ctrl.BackColor = Color_Data
			End If
		Next Ctrl
		
		' Initialise les couleurs
		FrameFit_Edit.BackColor = Color_Data
		cmdLoadData.BackColor = Color_Data_Button
		cmdFit.BackColor = Color_EditFit_Button
		cmdEditPoints.BackColor = Color_EditFit_Button
		
		' Initialise les combos
		For	Cpt = 0 To 4
			GEN_Combo_Unit(cboUnit_Pressure(Cpt), "pressure")
		Next Cpt
		
		For	Cpt = 1 To 2
			GEN_Combo_Unit(cboUnit_Vol_USS(Cpt), "volume")
			GEN_Combo_Unit(cboUnit_Dead_Volume(Cpt), "volume")
			GEN_Combo_Unit(cboUnit_Pressure(Cpt), "pressure")
			GEN_Combo_Unit(cboUnit_ComprV(Cpt), "inverse_pressure")
		Next Cpt
		GEN_Combo_Unit(cboUnit_ComprCell, "inverse_pressure")
		
		' Initialise les combos de DAQ : compressibilité cellule
		If GEN_Info.Categorie = "darcypress" Then
			cboRawData_Channel.Visible = True
			cboRawData_Channel.Items.Clear()
			For	Cpt = 0 To DAQ.NumberChannels - 1
				' Channels are named by letter from "a", uppercased, so three channels give
				' "channel A", "channel B", "channel C".
				cboRawData_Channel.Items.Add("channel " & UCase(Chr(Asc("a") + Cpt)))
			Next Cpt
		End If
		
		' These flags are set last, after every control has been built and filled.
		Navigation.Feuille_Visible(FORM_PERM_USS_DATAPOINTS) = True
		Navigation.FlagCallMoteur = True
	End Sub
	
	
	' Sauvegarde la position de la feuille dans la base de registre
	' Surcharge l'événement Form Unload
	Private Sub frmPERM_DataPoints_USS_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' The position is stored only for a normal window, so minimized or maximized coordinates
		' are never saved; in those states Validate_Renamed is also skipped.
		If Not (Me.WindowState = System.Windows.Forms.FormWindowState.Minimized) And Not (Me.WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
			Call Validate_Renamed()
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_DataPoints_USSLeft", CStr(Me.Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_DataPoints_USSTop", CStr(Me.Top))
		End If
		' The visibility flag is cleared whatever the window state.
		Navigation.Feuille_Visible(FORM_PERM_USS_DATAPOINTS) = False
	End Sub
	
	
	Private Sub cboRawData_Channel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboRawData_Channel.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		
		' Only Indice 25 or 26 triggers the raw-data channel update.
		If Indice < 27 And Indice > 24 Then
			If cboRawData_Channel.Visible = True Then Call RawData_Channel()
		End If
	End Sub
	
	
	''' <summary>
	''' Each unit combo handler revalidates the form only when neither navigation flag is set, so
	''' changes made by code while either flag is set are ignored.
	''' </summary>
	Private Sub cboUnit_ComprCell_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_ComprCell.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	
	Private Sub cboUnit_ComprV_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_ComprV_1.SelectedIndexChanged, _cboUnit_ComprV_2.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	
	Private Sub cboUnit_Dead_Volume_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Dead_Volume_1.SelectedIndexChanged, _cboUnit_Dead_Volume_2.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	
	Private Sub cboUnit_Pressure_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Pressure_0.SelectedIndexChanged, _cboUnit_Pressure_1.SelectedIndexChanged, _cboUnit_Pressure_2.SelectedIndexChanged, _cboUnit_Pressure_3.SelectedIndexChanged, _cboUnit_Pressure_4.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	
	Private Sub cboUnit_Vol_USS_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Vol_USS_1.SelectedIndexChanged, _cboUnit_Vol_USS_2.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	
	' Affiche les Éditions de données brutes
	Private Sub cmdEditPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditPoints.Click
		Dim MessageErreur As String
		
		MessageErreur = ""
		' Resets the graph-modified flag before the edit window is built.
		Navigation.Flag_ModifGraph_TeeChart = False
		
		Call Recherche_Indice()
		
		' Verif_Edition fills MessageErreur; any non-empty text aborts and is shown to the user.
		Call Verif_Edition(MessageErreur)
		If MessageErreur <> "" Then
			MsgBox(MessageErreur)
			Exit Sub
		End If
		
		' Affiche le tableau d'édition des points
		If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = True Then
			' An already open edit window is closed first, so Show below always opens a fresh
			' instance.
			frmGEN_EditPoints.Close()
		End If
		' Flag_Initialization is True only while Show runs, so handlers that check it ignore
		' events raised while the window loads.
		Navigation.Flag_Initialization = True 'Setformposition took into account
		frmGEN_EditPoints.Show()
		Navigation.Flag_Initialization = False
		frmGEN_EditPoints.Activate()
		
		' The edit window is refreshed before this Indice's graph is marked visible and the graph
		' is launched.
		Call frmGEN_EditPoints.Actualise_Frames()
		VAR_DisplayGraph_EditPoints(Indice).Visible = True
		
		Call GEN_Lance_Graph_EditPoints()
	End Sub
	
	
	Private Sub cmdFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit.Click
		Dim MessageErreur As String
		
		MessageErreur = ""
		
		Call Recherche_Indice()
		
		' Verifie si les données saisie dans la feuille sont sauvegardées
		' Si des données n'avaient pas été sauvegardées alors elles le
		' sont ici pour garder une cohérence dans la méthodologie de saisie
		Call Verif_Edition(MessageErreur)
		
		If MessageErreur <> "" Then
			MsgBox(MessageErreur)
			Exit Sub
		End If
		
		' Initialisations
		Navigation.Flag_ModifGraph_TeeChart = False
		VAR_DisplayGraph_EditPoints(Indice).Visible = True
		Navigation.Modif = True
		' The fit type is copied from the combo into the properties of the current Indice before
		' GEN_Validate_Fit runs.
		VAR_InfoProperties(Indice).Analytical_Type = cboFit_Type.Text
		GEN_Validate_Fit()
		
	End Sub
	
	
	
	Private Sub cmdLoadData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadData.Click
		' Unlike the unit handlers, this button is blocked only by Flag_ActualiseFrames, not by
		' Flag_Initialization.
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Call PermDataPoints_loadData()
	End Sub
	
	
	Private Sub cmdModifyPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModifyPoints.Click
		Cursor.Current = Cursors.Default
		Call Recherche_Indice()
		' Indice values 7, 8, 14 and 17 to 19 are the ones optionPressures_CheckedChanged can
		' produce; any other value shows an error.
		Select Case Indice
			Case 7, 8, 14, 17 To 19
				' on fait rien
			Case Else
				MsgBox("error: an option must be selected")
				Exit Sub
		End Select
		
		' Flag_ModifyData is set before loading starts.
		Navigation.Flag_ModifyData = True
		GEN_Lance_LoadData()
	End Sub
	
	
	Private Sub cmdpressure_Edit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdpressure_Edit.Click
		
		' Same pattern as cmdEditPoints_Click: Flag_Initialization is held True only while the
		' pressure-edit window is shown, then its frames are refreshed.
		Navigation.Flag_Initialization = True 'add setformposition
		frmPERM_Pressure_Edit.Show()
		Navigation.Flag_Initialization = False
		frmPERM_Pressure_Edit.Activate()
		Call frmPERM_Pressure_Edit.Actualise_Frames()
		
	End Sub
	
	
	' Efface les données d'une variable, permet trace phi vs 1/M
	Private Sub cmdremove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdremove.Click
		' Any runtime error jumps to err_gest, which ends the handler without a message whatever
		' the error number.
		On Error GoTo err_gest
		
		Call Recherche_Indice()
		Select Case Indice
			Case 7, 8, 14, 17 To 19
				' on fait rien
			Case Else
				MsgBox("error: an option must be selected")
				Exit Sub
		End Select
		
		If VAR_DataPoints(Indice).NbPoints = 0 Then
			MsgBox(" already no data for this variable ")
			Exit Sub
		End If
		
		Dim Reponse As New MsgBoxResult
		' Style 35 is Yes/No/Cancel with a question icon; only Yes goes on to erase.
		Reponse = MsgBox("this action will erease the existing points. Continue ?", 35, "remove data points ")
		
		Select Case Reponse
			Case MsgBoxResult.Yes
			Case MsgBoxResult.No
				Exit Sub
			Case MsgBoxResult.Cancel
				Exit Sub
		End Select
		
		
		' - on remet a zero les nb de points
		VAR_DataPoints(Indice).NbPoints = 0
		VAR_EditPoints_Cor(Indice).NbPoints = 0
		VAR_EditPoints_NoCor(Indice).NbPoints = 0
		VAR_EditPoints(Indice).NbPoints = 0
		
		' on supprime les proprietes
		VAR_InfoProperties(Indice).Analytical_Type = ""
		VAR_InfoProperties(Indice).LargerX_Values_SI = 0
		VAR_InfoProperties(Indice).LowerX_Values_SI = 0
		
		' Retour_DataPoints is set before PERM_Moteur runs.
		Navigation.Retour_DataPoints = True
		Call frmPERM_Home.PERM_Moteur()
		Exit Sub
		
err_gest:
		If Err.Number <> 32755 Then Exit Sub
		
	End Sub
	
	
	
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	
	''' <summary>
	''' CheckedChanged fires on both the button being cleared and the one being set; testing Checked
	''' runs Validate_Renamed once per switch. eventSender is late-bound, which Option Strict Off
	''' allows.
	''' </summary>
	Private Sub optionInitSampleP_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionInitSampleP_0.CheckedChanged, _OptionInitSampleP_1.CheckedChanged, _OptionInitSampleP_2.CheckedChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		
		If eventSender.Checked Then Call Validate_Renamed()
	End Sub
	
	
	Private Sub optionP_Constant_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionP_Constant_1.CheckedChanged, _OptionP_Constant_2.CheckedChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		
		If eventSender.Checked Then Call Validate_Renamed()
		
	End Sub
	
	
	Private Sub optionP_From_File_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionP_From_File_1.CheckedChanged, _OptionP_From_File_2.CheckedChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		
		If eventSender.Checked Then Call Validate_Renamed()
	End Sub
	
	
	Private Sub optionP_Initial_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionP_Initial_1.CheckedChanged, _OptionP_Initial_2.CheckedChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		
		If eventSender.Checked Then Call Validate_Renamed()
		
	End Sub
	
	
	Private Sub optionPressures_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optionPressures_0.CheckedChanged, _optionPressures_1.CheckedChanged, _optionPressures_2.CheckedChanged, _optionPressures_3.CheckedChanged, _optionPressures_4.CheckedChanged, _optionPressures_5.CheckedChanged
		' Flag_ActualiseFrames is tested only after the index is read, and only for a button that
		' became checked.
		If Navigation.Flag_Initialization = True Then Exit Sub
		
		If eventSender.Checked Then
			Dim Index As Short = GetIndex(eventSender)
			If Navigation.Flag_ActualiseFrames Then Exit Sub
			Select Case Index
				Case 0 To 2
					' In VB True is -1, so (Index = 0) * 8 is -8 for index 0: 0 + 6 + 8 = 14,
					' while 1 gives 7 and 2 gives 8.
					Indice = Index + 6 - ((Index = 0) * 8)
				Case 3 To 5
					' Indexes 3, 4 and 5 map to Indice 17, 18 and 19.
					Indice = Index + 14
			End Select
			Call Validate_Renamed()
		End If
	End Sub
	
	
	Private Sub optionSetUp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionSetUp_0.CheckedChanged, _OptionSetUp_1.CheckedChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		If eventSender.Checked Then Call Validate_Renamed()
	End Sub
	
	
	Private Sub txt_Pressure_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txt_Pressure_0.Enter, _txt_Pressure_1.Enter, _txt_Pressure_2.Enter, _txt_Pressure_3.Enter, _txt_Pressure_4.Enter
		Dim Index As Short = GetIndex(eventSender)
		' Selects the whole content of the box being entered, so typing replaces the old value.
		Call SelectAllText(ActiveControl)
	End Sub
	
	
	Private Sub txt_Pressure_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txt_Pressure_0.Validating, _txt_Pressure_1.Validating, _txt_Pressure_2.Validating, _txt_Pressure_3.Validating, _txt_Pressure_4.Validating
		Dim Index As Short = GetIndex(eventSender)
		
		' eventArgs.Cancel is never set, so validation never keeps focus in the box; only
		' Validate_Renamed reacts to the new text.
		If Navigation.Flag_Initialization = True Then Exit Sub
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		'changement de valeur de texte
		Call Validate_Renamed()
	End Sub
	
	
	Private Sub txtComprCell_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComprCell.Enter
		Call SelectAllText(ActiveControl)
	End Sub
	
	
	''' <summary>
	''' Same guards and call as the pressure boxes, for the cell compressibility box.
	''' </summary>
	Private Sub txtComprCell_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtComprCell.Validating
		If Navigation.Flag_Initialization = True Then Exit Sub
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	
	Private Sub txtComprV_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtComprV_2.Enter, _txtComprV_1.Enter
		Dim NumPoint As Short = GetIndex(eventSender)
		
		Call SelectAllText(ActiveControl)
	End Sub
	
	
	''' <summary>
	''' NumPoint is read but not used in the guarded call below.
	''' </summary>
	Private Sub txtComprV_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtComprV_2.Validating, _txtComprV_1.Validating
		Dim NumPoint As Short = GetIndex(eventSender)
		
		If Navigation.Flag_Initialization = True Then Exit Sub
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	
	Private Sub txtDead_Volume_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _TxtDead_Volume_1.Enter, _TxtDead_Volume_2.Enter
		Dim NumPoint As Short = GetIndex(eventSender)
		Call SelectAllText(ActiveControl)
	End Sub
	
	
	''' <summary>
	''' Dead volume boxes 1 and 2 follow the same validation path.
	''' </summary>
	Private Sub txtDead_Volume_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _TxtDead_Volume_1.Validating, _TxtDead_Volume_2.Validating
		Dim NumPoint As Short = GetIndex(eventSender)
		
		If Navigation.Flag_Initialization = True Then Exit Sub
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	
	Private Sub txtVol_USS_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtVol_USS_1.Enter, _txtVol_USS_2.Enter
		Dim NumPoint As Short = GetIndex(eventSender)
		Call SelectAllText(ActiveControl)
	End Sub
	
	
	''' <summary>
	''' Volume boxes 1 and 2 follow the same validation path.
	''' </summary>
	Private Sub txtVol_USS_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtVol_USS_1.Validating, _txtVol_USS_2.Validating
		Dim NumPoint As Short = GetIndex(eventSender)
		
		If Navigation.Flag_Initialization = True Then Exit Sub
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	' Formate les valeurs des objects en fontions des unites sélectionnées
	' SI unites
	Public Sub Actualise_Format()
		Dim Cpt As Integer
		' Copies the AccessibleDescription string of each text box into the matching _F field of
		' Permeability_USS, using the same indexes as the control arrays built in Load.
		With Permeability_USS
			.Pressure_F(0) = txt_Pressure(0).AccessibleDescription
			' Indexes 1 and 2 exist for every value type; pressure also uses 0, 3 and 4.
			For	Cpt = 1 To 2
				.Vol_USS_F(Cpt) = txtVol_USS(Cpt).AccessibleDescription
				.Dead_Volume_F(Cpt) = TxtDead_Volume(Cpt).AccessibleDescription
				.Pressure_F(Cpt) = txt_Pressure(Cpt).AccessibleDescription
				.ComprV_F(Cpt) = txtComprV(Cpt).AccessibleDescription
			Next Cpt
			For	Cpt = 3 To 4
				.Pressure_F(Cpt) = txt_Pressure(Cpt).AccessibleDescription
			Next Cpt
			.ComprCell_F = txtComprCell.AccessibleDescription
		End With
	End Sub
End Class
