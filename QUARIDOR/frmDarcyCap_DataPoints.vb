' Lets the user pick one of several data options (radio buttons whose Tag holds an index) and
' load, modify, remove, edit or fit the data points stored under that index in the shared
' GEN_Defaut arrays. Before each action, Recherche_Indice reads the shared Indice from the checked
' radio button in FramePressures. Actualise_Frames rebuilds the display from shared state and
' raises Flag_ActualiseFrames so that the change handlers ignore the events it causes. The channel
' combo boxes link a raw channel record to an option: loItemData maps each item position to a
' record index, and RawData_Channel writes the link into Values_SI(3, 1) of both records.
Option Compare Text
Option Strict Off
Option Explicit On
Friend Class frmDarcyCap_DataPoints
	Inherits System.Windows.Forms.Form
	'------------------------------------------------------------------
	'   Form: Pressures DarcyCap Data points
	'   Called via:
	'       - all option in the left part of main Window
	'   Used to: Entering data points for a specified variable
	'------------------------------------------------------------------
	'===========
	'DECLARATION
	'===========
	
	Public cboRawData_Channel() As System.Windows.Forms.ComboBox
	''' <summary>
	''' Filled on Load from the controls named _optionExpData_; the routines below find the checked
	''' option by walking FramePressures.Controls rather than through this array.
	''' </summary>
	Public optionPressures() As System.Windows.Forms.RadioButton
	
	''' <summary>
	''' Row is the combo number (0 to 2), column is the item position in that combo, and the value
	''' is the data-record index of the listed channel; it is reset to (2, 0) on Load and at every
	''' refresh.
	''' </summary>
	Dim loItemData As Integer(,)
	
	'====================
	'FORM RELATED ROUTINES
	'====================
	Private Sub frmPERM_DarcyCap_DataPoints_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyData \ &H10000 moves the modifier bits down, and And 7 keeps Shift=1, Control=2 and
		' Alt=4; for Ctrl+A, KeyData is &H20041, which gives 2.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
		GEN_Defaut.Navigation.Flag_KeyShift = Shift And 7
	End Sub
	
	Private Sub frmPERM_DarcyCap_DataPoints_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Releasing any key clears both flags, so nothing is reported as held after KeyUp.
		GEN_Defaut.Navigation.Flag_KeyCode = 0
		GEN_Defaut.Navigation.Flag_KeyShift = 0
	End Sub
	
	Private Sub frmPERM_DarcyCap_DataPoints_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		'------------------------------------------------------------
		'   Initialization code when form is first loaded
		'
		'------------------------------------------------------------
		Dim LpLst_Frame() As Object
		
		Me.KeyPreview = True
		
		' Sizes each control array to however many controls InitArray returns for the name prefix,
		' so the handlers can reach them by position.
		LpLst_Frame = GEN_Fonctions.InitArray(Me, "_cboRawData_Channel_", Nothing)
		ReDim cboRawData_Channel(LpLst_Frame.Length - 1)
		Array.Copy(LpLst_Frame, cboRawData_Channel, cboRawData_Channel.Length)
		
		LpLst_Frame = GEN_Fonctions.InitArray(Me, "_optionExpData_", Nothing)
		ReDim optionPressures(LpLst_Frame.Length - 1)
		Array.Copy(LpLst_Frame, optionPressures, optionPressures.Length)
		
		' form placement
		Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyCap_DataPointsLeft", CStr(0))))
		' A missing setting defaults to 0, so the first opening places the form at the top-left
		' corner.
		Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyCap_DataPointsTop", CStr(0))))
		Me.Width = 338
		Me.Height = 382
		GEN_Fonctions.UpdateFrameFont(Me)
		'to verify form placement
		'this in mainwindow at 0,0 so may be better to set it at 0,0 when placing
		'other screens
		If Me.Top + 166 > GEN_Defaut.GEN_Info.Main_Height Then Me.Top = 20
		' Pulls the form back when its stored position lies beyond the main window; with
		' Main_Width 800 and a stored Left of 760, 826 > 800 resets Left to 66.
		If Me.Left + 66 > GEN_Defaut.GEN_Info.Main_Width Then Me.Left = 66
		
		BackColor = GEN_Definitions.Color_Data
		FramePressures.BackColor = GEN_Definitions.Color_Data
		FrameFit_Edit.BackColor = GEN_Definitions.Color_Data
		
		'set the color of the command buttons
		cmdLoadData.BackColor = GEN_Definitions.Color_Data_Button
		cmdFit.BackColor = GEN_Definitions.Color_EditFit_Button
		cmdEditPoints.BackColor = GEN_Definitions.Color_EditFit_Button
		
		' Marks the form as open in the navigation table; FormClosed clears the same entry.
		GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_TPF_DATAPOINTS) = True
		GEN_Defaut.Navigation.FlagCallMoteur = True
		ReDim loItemData(2, 0)
	End Sub
	
	Private Sub frmPERM_DarcyCap_DataPoints_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Saves form last position while closing it
		If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
			' The position is saved only in the normal window state, so minimized or maximized
			' coordinates are never stored.
			SaveSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyCap_DataPointsLeft", CStr(Me.Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyCap_DataPointsTop", CStr(Me.Top))
		End If
		GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_TPF_DATAPOINTS) = False
	End Sub
	
	Private Sub cboRawData_Channel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboRawData_Channel_3.SelectedIndexChanged, _cboRawData_Channel_2.SelectedIndexChanged, _cboRawData_Channel_1.SelectedIndexChanged, _cboRawData_Channel_0.SelectedIndexChanged
		Dim Sauv_Indice As Integer
		
		' Selection changes raised while Actualise_Frames fills the combos, or during
		' initialization, are ignored; otherwise RawData_Channel would call Actualise_Frames again
		' from inside itself.
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Dim Index As Short = getIndex(eventSender)
		Sauv_Indice = GEN_Definitions.Indice
		' Indice is switched to the focused control's numeric Tag only for the RawData_Channel
		' call, then restored from Sauv_Indice.
		If loIsNumeric(Me.ActiveControl.Tag) Then
			GEN_Definitions.Indice = Me.ActiveControl.Tag
		End If
		RawData_Channel()
		GEN_Definitions.Indice = Sauv_Indice
	End Sub
	
	Private Sub cmdEditPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditPoints.Click
		Dim Message As String
		
		Message = ""
		GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False
		' Verif_Edition accepts only options 7, 8 and 14, and only when they hold points; any
		' message stops the action.
		Recherche_Indice()
		Verif_Edition(Message)
		If Message <> "" Then
			MsgBox(Message)
			Exit Sub
		End If
		' An open edit window is closed first, so it is rebuilt for the current option.
		If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
			Call frmGEN_EditPoints.Close()
		End If
		' The flag stays raised during Show, so handlers that test Flag_Initialization, as this
		' form's do, return early while the window loads.
		GEN_Defaut.Navigation.Flag_Initialization = True
		frmGEN_EditPoints.Show()
		GEN_Defaut.Navigation.Flag_Initialization = False
		frmGEN_EditPoints.Activate()
		frmGEN_EditPoints.Actualise_Frames()
		GEN_Defaut.VAR_DisplayGraph_EditPoints(Indice).Visible = True
		GEN_Lance_Graph_EditPoints()
	End Sub
	
	Private Sub cmdFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit.Click
		Dim Message As String
		
		Message = ""
		Recherche_Indice()
		Verif_Edition(Message)
		If Message <> "" Then
			MsgBox(Message)
			Exit Sub
		End If
		GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False
		GEN_Defaut.VAR_DisplayGraph_EditPoints(Indice).Visible = True
		GEN_Defaut.Navigation.Modif = True
		' The fit type is taken from the combo text and stored before GEN_Validate_Fit runs.
		GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = cboFit_Type.Text
		GEN_Validate_Fit()
	End Sub
	
	Private Sub cmdLoadData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadData.Click
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		Call LoadData()
	End Sub
	
	Private Sub cmdModifyPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModifyPoints.Click
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Recherche_Indice()
		Select Case Indice
			' Only options 7, 8, 14, 15 and 17 to 19 are accepted; any other value, including 0
			' when nothing is checked, is refused.
			Case 7, 8, 14, 15, 17 To 19
				' do nothing
			Case Else
				MsgBox("error: an option must be selected")
				Exit Sub
		End Select
		' Flag_ModifyData = True separates a modify from a plain load, since LoadData calls the
		' same GEN_Lance_LoadData with the flag False.
		GEN_Defaut.Navigation.Flag_ModifyData = True
		GEN_Lance_LoadData()
	End Sub
	
	Private Sub cmdremove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdremove.Click
		Dim Sauv_Indice As Integer
		Dim Reponse As Object
		Dim Message, Titre, Defaut As Object
		Dim NewDatapoints As GEN_Definitions.Datapoints
		Dim NewEditPoints As GEN_Definitions.EditPoints
		
		' Every error jumps to error_remove and ends the routine without a message.
		On Error GoTo error_remove
		
		Recherche_Indice()
		Select Case Indice
			Case 7, 8, 14, 15, 17 To 19
				' do nothing
			Case Else
				MsgBox("error: an option must be selected")
				Exit Sub
		End Select
		
		If GEN_Defaut.VAR_DataPoints(Indice).NbPoints = 0 Then
			MsgBox("no data to remove")
			Exit Sub
		End If
		
		Message = "This action will erease the existing points."
		' OK/Cancel with an exclamation icon, with Cancel as the default button.
		Defaut = vbOKCancel + vbExclamation + vbDefaultButton2
		Titre = "remove data points "
		Reponse = MsgBox(Message, Defaut, Titre)
		If Reponse = MsgBoxResult.Cancel Then
			Exit Sub
		End If
		
		NewDatapoints.Initialize()
		
		' retrait du lien entre la donnee raw search et lui meme
		Sauv_Indice = VAR_DataPoints(Indice).Values_SI(3, 1)
		' Values_SI(3, 1) holds the linked record. A channel record above 19 is unlinked only if
		' it points back to this option, so a link now owned by another option is kept.
		If Sauv_Indice > 19 Then
			If GEN_Defaut.VAR_DataPoints(Sauv_Indice).NbPoints > 0 Then
				If GEN_Defaut.VAR_DataPoints(Sauv_Indice).Values_SI(3, 1) = Indice Then
					GEN_Defaut.VAR_DataPoints(Sauv_Indice).Values_SI(3, 1) = 0
				End If
			End If
		End If
		
		'effacement des donnees du tableau principal donc de leur mise a zero
		GEN_Defaut.VAR_DataPoints(Indice) = NewDatapoints.Clone
		' Every store for this index is reset to an empty copy, along with its fit type and X
		' range.
		GEN_Defaut.VAR_DataPoints_Added(Indice) = NewDatapoints.Clone
		GEN_Defaut.VAR_EditPoints(Indice) = NewEditPoints.Clone
		GEN_Defaut.VAR_EditPoints_Cor(Indice) = NewEditPoints.Clone
		GEN_Defaut.VAR_EditPoints_NoCor(Indice) = NewEditPoints.Clone
		GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = ""
		GEN_Defaut.VAR_InfoProperties(Indice).LargerX_Values_SI = 0
		GEN_Defaut.VAR_InfoProperties(Indice).LowerX_Values_SI = 0
		' Retour_DataPoints tells PERM_Moteur that the refresh comes from this form.
		GEN_Defaut.Navigation.Retour_DataPoints = True
		frmPERM_Home.PERM_Moteur()
		Exit Sub
error_remove: 
		If Err.Number = 32755 Then
			Exit Sub
		End If
	End Sub
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	Private Sub optionPressures_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optionExpData_6.CheckedChanged, _optionExpData_5.CheckedChanged, _optionExpData_4.CheckedChanged, _optionExpData_3.CheckedChanged, _optionExpData_2.CheckedChanged, _optionExpData_1.CheckedChanged, _optionExpData_0.CheckedChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		' CheckedChanged fires for both the button losing the check and the one gaining it; only
		' the checked one acts, so Validate_Renamed runs once per switch.
		If eventSender.Checked Then
			Dim Index As Short = getIndex(eventSender)
			If loIsNumeric(Me.ActiveControl.Tag) Then
				GEN_Definitions.Indice = Me.ActiveControl.Tag
			End If
			Validate_Renamed()
		End If
	End Sub
	
	'======================
	'OTHER ROUTINES
	'=======================
	Public Sub Actualise_Format()
	End Sub
	
	Public Sub Actualise_Frames()
		' Displays current available Datapoints
		
		Dim i As Short
		Dim NbPoint As Short
		Dim MaxLoadedDatapoints As Integer
		Dim k As Short
		Dim obj As System.Windows.Forms.Control
		
		' A failing line is skipped, so the reset of Flag_ActualiseFrames at the end still runs.
		On Error Resume Next
		GEN_Defaut.Navigation.Flag_ActualiseFrames = True
		' Values below 7 fall back to 7, the lowest option this form handles.
		If GEN_Definitions.Indice < 7 Then
			GEN_Definitions.Indice = 7
		End If
		
		'updates name
		LabelSampleName.Text = GEN_Defaut.GEN_Info.SampleName
		If LabelSampleName.Text = "" Then
			LabelSampleName.Text = "no sample name"
		End If
		
		'updates options color
		Call Actualise_Option_Color()
		
		' updates comboboxes
		
		ReDim loItemData(2, 0)
		MaxLoadedDatapoints = 0
		
		For k = 0 To 2
			With cboRawData_Channel(k)
				NbPoint = 0
				.Items.Clear()
				' Channel is numbered from 1 and labels from A, so i = 0 is listed as "channel A";
				' only pressure channels whose record holds points are listed.
				For i = 0 To DAQ.Total_NumberChannels - 1
					Select Case Channel(i + 1).TypeMeasure
						Case "pressure"
							If GEN_Defaut.VAR_DataPoints(Channel(i + 1).I_Data_Record).NbPoints > 0 Then
								.Items.Add("channel " & UCase(Chr(Asc("a") + i)))
								If NbPoint >= MaxLoadedDatapoints Then MaxLoadedDatapoints = NbPoint
								' ReDim Preserve can only grow the last dimension, which is why
								' the item position is the second index; the second listed item
								' (NbPoint 1) grows the array to (2, 1).
								ReDim Preserve loItemData(2, MaxLoadedDatapoints)
								' loItemData contains pointers to Datapoints
								loItemData(k, NbPoint) = Channel(i + 1).I_Data_Record
								NbPoint = NbPoint + 1
							End If
					End Select
				Next i
				' With no eligible channel, a placeholder item is added and selected at position
				' 0.
				If NbPoint = 0 Then
					cboRawData_Channel(k).Items.Add("no DAQ record")
					.SelectedIndex = NbPoint
				Else
					' The combo's Tag gives the option whose link is read; the item whose record
					' equals that option's Values_SI(3, 1) is reselected.
					NbPoint = .Tag
					If GEN_Defaut.VAR_DataPoints(NbPoint).NbPoints > 0 Then
						'loads selected Datapoints following Datapoints link
						For i = 0 To .Items.Count - 1
							If GEN_Defaut.VAR_DataPoints(NbPoint).Values_SI(3, 1) = loItemData(k, i) Then
								.SelectedIndex = i
								Exit For
							End If
						Next i
					End If
				End If
			End With
		Next k
		
		'display radio buttons
		' validates options
		For	Each obj In FramePressures.Controls
			If TypeOf obj Is System.Windows.Forms.RadioButton Then
				If loIsNumeric(obj.Tag) Then
					' Checks the radio button matching Indice; the flag is still raised, so
					' optionPressures_CheckedChanged ignores this change.
					If Indice = CInt(obj.Tag) Then
						Dim switchOnRadioControl As RadioButton = obj
						switchOnRadioControl.Checked = True
						Exit For
					End If
				End If
			End If
		Next obj
		
		Combo_Analytical_Type(Me.cboFit_Type)
		' An empty fit type defaults to "linear". "log(X^beta)" is not copied into the combo,
		' which keeps its text.
		If GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = "" Then GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = "linear"
		If GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type <> "log(X^beta)" Then
			cboFit_Type.Text = GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type
		End If
		GEN_Defaut.Navigation.Flag_ActualiseFrames = False
	End Sub
	
	''' <summary>
	''' Options whose record holds points get the button colour and the others the plain data
	''' colour. Both the form's own controls and FramePressures are walked, because Controls lists
	''' only direct children.
	''' </summary>
	Private Sub Actualise_Option_Color()
		
		Dim i As Short
		Dim obj As Control
		
		' validates options
		For	Each obj In Me.Controls
			If TypeOf obj Is System.Windows.Forms.RadioButton Then
				If loIsNumeric(obj.Tag) Then
					i = obj.Tag
					If GEN_Defaut.VAR_DataPoints(i).NbPoints > 0 Then
						obj.BackColor = GEN_Definitions.Color_Data_Button
					Else
						obj.BackColor = GEN_Definitions.Color_Data
					End If
				End If
			End If
		Next obj
		
		' validates options
		For	Each obj In FramePressures.Controls
			If TypeOf obj Is System.Windows.Forms.RadioButton Then
				If loIsNumeric(obj.Tag) Then
					i = obj.Tag
					If GEN_Defaut.VAR_DataPoints(i).NbPoints > 0 Then
						obj.BackColor = GEN_Definitions.Color_Data_Button
					Else
						obj.BackColor = GEN_Definitions.Color_Data
					End If
				End If
			End If
		Next obj
		
	End Sub
	
	Private Sub LoadData()
		Recherche_Indice()
		Select Case Indice
			Case 7, 8, 14, 15, 17 To 19
				' do nothing
			Case Else
				MsgBox("error: an option must be selected")
				Exit Sub
		End Select
		
		GEN_Defaut.Navigation.Flag_ModifyData = False
		' The graph for the option is marked visible before the load routine runs.
		GEN_Defaut.VAR_DisplayGraph_EditPoints(Indice).Visible = True
		GEN_Lance_LoadData()
	End Sub
	
	Private Sub RawData_Channel()
		
		Dim Indice_Temp As Short
		Dim Info As Integer
		Dim NbPoint As Integer
		Dim Indice_Opt As Short
		Dim Save_Indice As Integer
		
		Select Case Indice
			' Only options 15, 17 and 18 own a channel combo: 15 uses row 0 and Indice - 16 maps
			' 17 to 1 and 18 to 2; any other option returns at once.
			Case 15 ' raw_data for temp.
				Indice_Opt = 0
			Case 17 To 18
				Indice_Opt = Indice - 16
			Case Else
				Exit Sub
		End Select
		
		
		
		'link between data from data fit (temp for ex)
		'and raw data search through time is created
		
		
		Indice_Temp = cboRawData_Channel(Indice_Opt).SelectedIndex
		' The selected item position is turned into the record index through loItemData; an empty
		' record ends the routine.
		Info = loItemData(Indice_Opt, Indice_Temp)
		NbPoint = GEN_Defaut.VAR_DataPoints(Info).NbPoints
		If NbPoint < 1 Then
			Exit Sub
		End If
		' An option with no points has no earlier link, so the unlinking step is skipped.
		If GEN_Defaut.VAR_DataPoints(Indice).NbPoints = 0 Then
			'no previous choice
			GoTo Fin_RawData_Channel
		End If
		' Re-selecting the channel already linked changes nothing.
		If GEN_Defaut.VAR_DataPoints(Indice).Values_SI(3, 1) = Info Then
			' data raw_search already linked to Indice
			Exit Sub
		End If
		'erases previous link if exist this history of
		' previous choice does not exist
		Indice_Temp = GEN_Defaut.VAR_DataPoints(Indice).Values_SI(3, 1)
		' The previously linked record is unlinked only if it still points back to this option.
		If GEN_Defaut.VAR_DataPoints(Indice_Temp).Values_SI(3, 1) = Indice Then
			'choice was to link indice with raw_data
			GEN_Defaut.VAR_DataPoints(Indice_Temp).Values_SI(3, 1) = 0
		End If
		
Fin_RawData_Channel: 
		' verifies new choice exists
		Indice_Temp = GEN_Defaut.VAR_DataPoints(Info).Values_SI(3, 1)
		' If the chosen record is already linked to option 15, 17 or 18, that option's data is
		' cleared and its graph redrawn, with Indice switched to it for the PERM_Lance_Graph_XY
		' call and then restored.
		Select Case Indice_Temp
			Case 15, 17 To 18
				GEN_Defaut.VAR_DataPoints(Indice_Temp).Values_SI = Nothing
				GEN_Defaut.VAR_DataPoints(Indice_Temp).NbPoints = 0
				Save_Indice = Indice
				Indice = Indice_Temp
				Call PERM_Lance_Graph_XY()
				Indice = Save_Indice
				'creates new link choice
		End Select
		'choice is associated to pointer
		GEN_Defaut.VAR_DataPoints(Indice) = GEN_Defaut.VAR_DataPoints(Info).Clone
		GEN_Defaut.VAR_DataPoints(Indice).Values_SI(3, 1) = Info
		GEN_Defaut.VAR_DataPoints(Info).Values_SI(3, 1) = Indice
		GEN_Defaut.VAR_InfoGraph_XY(Indice) = GEN_Defaut.VAR_InfoGraph_XY(Info).Clone
		Call PERM_Lance_Graph_XY()
		Actualise_Frames()
	End Sub
	
	''' <summary>
	''' Takes the first checked radio button with a numeric Tag; if none is checked, Indice keeps
	''' its previous value.
	''' </summary>
	Private Sub Recherche_Indice()
		
		Dim obj As Control
		
		For	Each obj In FramePressures.Controls
			If TypeOf obj Is System.Windows.Forms.RadioButton Then
				Dim optionPressures As RadioButton = obj
				Dim checkedvalue = optionPressures.Checked
				If checkedvalue And loIsNumeric(obj.Tag) Then
					Indice = obj.Tag
					Exit For
				End If
			End If
		Next obj
	End Sub
	
	
	'   *************************
	'   Name : Validate_Renamed
	'   Description : procedure qui active lorsau'un pression(time) (variable1) est
	'    selectionnee.
	'   *************************
	Public Sub Validate_Renamed()
		Dim i As Short
		Dim obj As Object
		' Any error ends the routine silently.
		On Error GoTo error_validate
		
		' Indice 0 means no option has been chosen yet.
		If Indice = 0 Then
			'select any option ?
			MsgBox("error: an option must be selected")
			Exit Sub
		End If
		
		GEN_Defaut.Navigation.Fit_asked = False
		
		'ferme tous les graph
		For i = 1 To GEN_Definitions.GEN_IndexMax
			' Hides the edit-point graph of every index from 1 to GEN_IndexMax before the new
			' option is shown.
			GEN_Defaut.VAR_DisplayGraph_EditPoints(i).Visible = False
		Next i
		'ferme tous les frames
		Dim lesForms(System.Windows.Forms.Application.OpenForms.Count - 1) As System.Windows.Forms.Form
		' The open forms are copied to an array first, so that closing them does not change the
		' collection being looped over.
		CType(System.Windows.Forms.Application.OpenForms, System.Collections.ICollection).CopyTo(lesForms, 0)
		For	Each obj In lesForms
			' Every open form whose Name contains "_Fit_" is closed.
			If InStr(obj.Name, "_Fit_") > 0 Then
				obj.Close()
			End If
		Next obj
		
		'detruit le separateur de graphique
		GEN_Efface_GraphEditPoints()
		
		If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
			Call frmGEN_EditPoints.Close()
		End If
		'actualise les options voir on clear
		Actualise_Format()
		
		'actualise les frames Message et Value
		Actualise_Frames()
		Exit Sub
error_validate: 
	End Sub
	
	''' <summary>
	''' An empty Message means editing may go ahead. Options 7, 8 and 14 pass if they hold points,
	''' raw-data options 15 and 17 to 19 are refused, and any other index is reported as no data
	''' selected.
	''' </summary>
	Private Sub Verif_Edition(ByRef Message As String)
		Message = ""
		Select Case Indice
			Case 7, 8, 14
				
			Case 15, 17 To 19
				Message = "Raw data cannot be edited."
				Exit Sub
			Case Else
				Message = "error: no data selected."
				Exit Sub
		End Select
		If GEN_Defaut.VAR_DataPoints(Indice).NbPoints = 0 Then
			Message = "error : no data to edit."
		End If
	End Sub
End Class
