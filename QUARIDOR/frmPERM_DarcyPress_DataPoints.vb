' Runs the form that picks pressure data series for a permeability calculation, loads or removes
' their points, copies raw channel records into raw-data slots, and starts point editing or curve
' fitting. Each radio button's Tag holds a slot number into the shared VAR_DataPoints and
' VAR_InfoProperties arrays, and Recherche_Indice copies the checked one into Indice before each
' command acts. Actualise_Frames rebuilds the three channel combos and the option state. While it
' runs, Navigation.Flag_ActualiseFrames is set so the change handlers ignore the selections it
' makes. A raw-data slot and its source record point to each other through the cell Values_SI(3,
' 1).
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmPERM_DarcyPress_DataPoints
    Inherits System.Windows.Forms.Form
    Public cboRawData_Channel() As System.Windows.Forms.ComboBox
    Public optionPressures() As System.Windows.Forms.RadioButton

    Private loItemData(,) As Integer

	''' <summary>
	''' Dividing KeyData by &amp;H10000 moves the Shift, Control and Alt bits to 1, 2 and 4, and the
	''' mask of 7 keeps only those bits. The key and modifiers are published in Navigation, and
	''' KeyUp clears them.
	''' </summary>
	Private Sub frmPERM_DarcyPress_DataPoints_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7
	End Sub

	Private Sub frmPERM_DarcyPress_DataPoints_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
	End Sub

	Private Sub frmPERM_DarcyPress_DataPoints_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim tbArray() As Object

        ' KeyPreview lets the form's KeyDown and KeyUp handlers see keys before the focused
        ' control gets them.
        Me.KeyPreview = True

        ' Builds the designer controls whose names start with the prefix into arrays, so the
        ' combos and radio buttons can be reached by number.
        tbArray = InitArray(Me, "_cboRawData_Channel_", Nothing)
        ReDim cboRawData_Channel(UBound(tbArray))
        Array.Copy(tbArray, cboRawData_Channel, cboRawData_Channel.Length)

        tbArray = InitArray(Me, "_optionPressures_", Nothing)
        ReDim optionPressures(UBound(tbArray))
        Array.Copy(tbArray, optionPressures, optionPressures.Length)


        ' Restores the last saved position from the application's settings, and falls back to 0
        ' when nothing is stored yet.
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyPress_DataPointsLeft", CStr(0))))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyPress_DataPointsTop", CStr(0))))
        Me.Width = 275
        Me.Height = 338
        UpdateFrameFont(Me)

        ' Pulls the window back to a fixed spot when the saved position would put it too far down
        ' or right of the main window's size.
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66

        Me.BackColor = Color_Data
        Me.FramePressures.BackColor = Color_Data
        Me.FrameFit_Edit.BackColor = Color_Data
        Me.cmdLoadData.BackColor = Color_Data_Button
        Me.cmdFit.BackColor = Color_EditFit_Button
        Me.cmdEditPoints.BackColor = Color_EditFit_Button

        Navigation.Feuille_Visible(FORM_PERM_DARCPRESS_DATAPOINTS) = True
        Navigation.FlagCallMoteur = True

        ' Three rows, one per channel combo, with one column per combo item; Actualise_Frames
        ' widens it as items are added.
        ReDim loItemData(2, 0)

	End Sub

	Private Sub frmPERM_DarcyPress_DataPoints_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The position is saved only for a normal window, so the coordinates of a minimized or
        ' maximized window are never stored as the next start position.
        If (Not Me.WindowState = System.Windows.Forms.FormWindowState.Minimized) And (Not Me.WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyPress_DataPointsLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyPress_DataPointsTop", CStr(Me.Top))
        End If
        Navigation.Feuille_Visible(FORM_PERM_DARCPRESS_DATAPOINTS) = False
	End Sub

	Private Sub cboRawData_Channel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboRawData_Channel_0.SelectedIndexChanged, _cboRawData_Channel_2.SelectedIndexChanged, _cboRawData_Channel_1.SelectedIndexChanged
        Dim ii As Integer
        ' Selections made by Actualise_Frames or during initialization must not relink data, so
        ' they are ignored here.
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Dim Indice As Short = CShort(getIndex(eventSender))
        ' Indice is switched to the combo's own slot from its Tag just for RawData_Channel and
        ' then restored, so the checked option is left as it was.
        ii = GEN_Definitions.Indice
        If loIsNumeric(ActiveControl.Tag) Then GEN_Definitions.Indice = CInt(ActiveControl.Tag)
        RawData_Channel()
        GEN_Definitions.Indice = ii
	End Sub

	Private Sub cmdEditPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditPoints.Click
		Dim Message As String
		Message = ""
		Navigation.Flag_ModifGraph_TeeChart = False
        Recherche_Indice()
		Verif_Edition(Message)
		If Message <> "" Then
			MsgBox(Message)
		Else
			' Any open edit form is closed first, so that Show loads it fresh for the current
			' slot.
			If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then frmGEN_EditPoints.Close()
			' The flag is held during Show so that handlers which test Flag_Initialization,
			' including this form's, ignore events raised while the edit form loads.
			Navigation.Flag_Initialization = True
			frmGEN_EditPoints.Show()
			Navigation.Flag_Initialization = False
			frmGEN_EditPoints.Activate()
			frmGEN_EditPoints.Actualise_Frames()
			VAR_DisplayGraph_EditPoints(GEN_Definitions.Indice).Visible = True
			GEN_Lance_Graph_EditPoints()
		End If
	End Sub

    Private Sub cmdFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit.Click
        Dim Message As String
        Message = ""
        Call Recherche_Indice()
        Call Verif_Edition(Message)
        If Message <> "" Then
            MsgBox(Message)
            Exit Sub
        End If
        Navigation.Flag_ModifGraph_TeeChart = False
        VAR_DisplayGraph_EditPoints(GEN_Definitions.Indice).Visible = True
        Navigation.Modif = True
        ' The chosen fit type is stored on the slot before GEN_Validate_Fit runs, so the fit uses
        ' it.
        VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type = cboFit_Type.Text
        GEN_Validate_Fit()
    End Sub

    Private Sub cmdLoadData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadData.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        LoadData()
    End Sub

    Private Sub cmdModifyPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModifyPoints.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Call Recherche_Indice()

        ' Only slots 7, 8, 14, 15 and 17 to 19 can take data. Any other value means no usable
        ' option is checked.
        Select Case GEN_Definitions.Indice
            Case 7, 8, 14, 15, 17 To 19
            Case Else
                MsgBox("error: an option must be selected")
                Exit Sub
        End Select
        ' Flag_ModifyData tells the shared loader to change the existing points; LoadData clears
        ' it for a fresh load.
        Navigation.Flag_ModifyData = True
        Call GEN_Lance_LoadData()
    End Sub

	Private Sub cmdremove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdremove.Click
	    ' On any error, the handler ends with no message.
	    On Error GoTo ErrorHandler
        Dim Message As Object
        Dim ChoixMsgBox2 As Object
        Dim Reponse As Object
        Dim Style As Object
		Dim IndexBuddyGraph As Integer

		Call Recherche_Indice()

		Select Case GEN_Definitions.Indice
			Case 7, 8, 14, 15, 17 To 19
			Case Else
				MsgBox("error: an option must be selected")
				Exit Sub
		End Select

		If VAR_DataPoints(GEN_Definitions.Indice).NbPoints = 0 Then
			MsgBox("no data to remove")
			Exit Sub
		End If

		Message = "This action will erease the existing points."
		Style = vbExclamation + vbOKCancel
		Reponse = "remove data points "
		ChoixMsgBox2 = MsgBox(Message, Style, Reponse)

		If ChoixMsgBox2 = MsgBoxResult.Cancel Then Exit Sub

		' The link cell is read before Initialize resets the slot, because afterwards the partner
		' record could no longer be found.
		IndexBuddyGraph = CShort(VAR_DataPoints(GEN_Definitions.Indice).Values_SI(3, 1))

		VAR_DataPoints(GEN_Definitions.Indice).Initialize()

		' Only a partner above 19 that still points back to this slot loses its link. A partner
		' already relinked elsewhere keeps it.
		If IndexBuddyGraph > 19 Then
			If VAR_DataPoints(IndexBuddyGraph).NbPoints > 0 Then
				If VAR_DataPoints(IndexBuddyGraph).Values_SI(3, 1) = GEN_Definitions.Indice Then
					VAR_DataPoints(IndexBuddyGraph).Values_SI(3, 1) = 0
				End If
			End If
		End If

		' The slot is refilled from its VAR_DataPoints_Added copy, and its edit points are reset
		' from the templates in entry 0.
		VAR_DataPoints(GEN_Definitions.Indice) = CType(VAR_DataPoints_Added(GEN_Definitions.Indice).Clone, GEN_Definitions.Datapoints)

		VAR_EditPoints(GEN_Definitions.Indice) = CType(VAR_EditPoints(0).Clone, GEN_Definitions.EditPoints)
		VAR_EditPoints_Cor(GEN_Definitions.Indice) = CType(VAR_EditPoints_Cor(0).Clone, GEN_Definitions.EditPoints)
		VAR_EditPoints_NoCor(GEN_Definitions.Indice) = CType(VAR_EditPoints_NoCor(0).Clone, GEN_Definitions.EditPoints)

		VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type = ""
		VAR_InfoProperties(GEN_Definitions.Indice).LargerX_Values_SI = 0
		VAR_InfoProperties(GEN_Definitions.Indice).LowerX_Values_SI = 0

		Navigation.Retour_DataPoints = True

		' Retour_DataPoints is set before the engine reruns.
		frmPERM_Home.PERM_Moteur()

		Exit Sub

ErrorHandler:
		If Err.Number = 32755 Then Exit Sub

	End Sub

	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Call Validate_Renamed()
	End Sub

	Private Sub optionPressures_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optionPressures_0.CheckedChanged, _optionPressures_1.CheckedChanged, _optionPressures_2.CheckedChanged, _optionPressures_3.CheckedChanged, _optionPressures_4.CheckedChanged, _optionPressures_5.CheckedChanged, _optionPressures_6.CheckedChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
        ' CheckedChanged fires for the button being cleared as well as the one being checked, so
        ' only the newly checked button acts.
        If eventSender.Checked Then
            Dim Indice As Short = CShort(getIndex(eventSender))
			If loIsNumeric(ActiveControl.Tag) Then GEN_Definitions.Indice = CInt(ActiveControl.Tag)
			Call Validate_Renamed()
		End If
	End Sub

	Public Sub Actualise_Format()
	End Sub

	Public Sub Actualise_Frames()

        Dim Index As Short
		Dim Compteur As Short
        Dim loControl As System.Windows.Forms.Control
        Dim SeriesIndex As Short
        Dim loMax As Integer

		' Errors are skipped for the whole refresh, so one bad slot or channel does not stop the
		' rest of the form from updating.
		On Error Resume Next
		Navigation.Flag_ActualiseFrames = True

        ' Any slot below 7 is raised to 7, so the refresh below never indexes a slot below 7.
        If GEN_Definitions.Indice < 7 Then
            GEN_Definitions.Indice = 7
        End If

        LabelSampleName.Text = "sample name: " & GEN_Info.SampleName

        Actualise_Option_Color()
        ReDim loItemData(2, 0)

        loMax = 0
        For ii As Short = 0 To 2
            With cboRawData_Channel(ii)
                Compteur = 0
                .Items.Clear()

                ' Only pressure channels whose record holds points are listed. The channel's
                ' position gives its letter: position 0 shows "channel A" and position 2 shows
                ' "channel C".
                For Index = 0 To (DAQ.Total_NumberChannels - 1)
                    If Channel(Index + 1).TypeMeasure = "pressure" Then
                        If VAR_DataPoints(Channel(Index + 1).I_Data_Record).NbPoints > 0 Then
                            .Items.Add("channel " & UCase(Microsoft.VisualBasic.Chr(Asc("a") + Index)))
                            If Compteur >= loMax Then loMax = Compteur
                            ' ReDim Preserve can only grow the last dimension, so the item number
                            ' is kept there. loMax only grows, so items already stored are kept.
                            ' Example: with three listed channels, loMax reaches 2 and the array
                            ' becomes (2, 2).
                            ReDim Preserve loItemData(2, loMax)
                            loItemData(ii, Compteur) = Channel(Index + 1).I_Data_Record
                            Compteur = Compteur + 1
                        End If
                    End If
                Next Index
                ' The combo gets a placeholder when no pressure channel has data. SelectedIndex 0
                ' then selects that placeholder.
                If Compteur = 0 Then
                    Me.cboRawData_Channel(ii).Items.Add("no pressure record")
                    .SelectedIndex = Compteur
                Else
                    ' The combo's Tag is the slot it feeds. The item whose record matches that
                    ' slot's link cell is selected, so the combo shows the channel the slot was
                    ' copied from.
                    SeriesIndex = CShort(.Tag)
                    If VAR_DataPoints(SeriesIndex).NbPoints > 0 Then
                        For Index = 0 To .Items.Count - 1
                            If VAR_DataPoints(SeriesIndex).Values_SI(3, 1) = loItemData(ii, Index) Then
                                .SelectedIndex = Index
                                Exit For
                            End If
                        Next Index
                    End If
                End If

            End With
        Next ii

        For Each loControl In Me.FramePressures.Controls
            If TypeOf loControl Is System.Windows.Forms.RadioButton Then
                With loControl
                    If loIsNumeric(.Tag) Then
                        ' Checks the radio button for the current slot and jumps past the loop
                        ' once it is found.
                        If Indice = CInt(loControl.Tag) Then
                            CType(loControl, System.Windows.Forms.RadioButton).Checked = True
                            GoTo ActualiseFrame_Exit0

                        End If
                    End If
                End With
            End If
        Next

ActualiseFrame_Exit0:

        Combo_Analytical_Type(cboFit_Type)
        ' A slot with no fit type starts as "linear".
        If VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type = "" Then
            VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type = "linear"
        End If

        ' "log(X^beta)" is stored on the slot but is not written into the combo text.
        If VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type <> "log(X^beta)" Then cboFit_Type.Text = VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type

		Navigation.Flag_ActualiseFrames = False
	End Sub

    Private Sub Actualise_Option_Color()

        Dim i As Short
        Dim loControl As System.Windows.Forms.Control


        ' Options on the form itself and inside FramePressures get the button colour when their
        ' slot holds points and the data colour when it does not.
        For Each loControl In Me.Controls
            If TypeOf loControl Is System.Windows.Forms.RadioButton Then
                With loControl
                    If loIsNumeric(.Tag) Then
                        i = CShort(loControl.Tag)
                        If VAR_DataPoints(i).NbPoints > 0 Then
                            loControl.BackColor = Color_Data_Button
                        Else
                            loControl.BackColor = Color_Data
                        End If
                    End If
                End With
            End If
        Next

        For Each loControl In Me.FramePressures.Controls
            If TypeOf loControl Is System.Windows.Forms.RadioButton Then
                With loControl
                    If loIsNumeric(.Tag) Then
                        i = CShort(loControl.Tag)
                        If VAR_DataPoints(i).NbPoints > 0 Then
                            loControl.BackColor = Color_Data_Button
                        Else
                            loControl.BackColor = Color_Data
                        End If
                    End If
                End With
            End If
        Next

    End Sub

	Private Sub LoadData()

		Call Recherche_Indice()

		Select Case GEN_Definitions.Indice
			Case 7, 8, 14, 15, 17 To 19
			Case Else
				MsgBox("error: an option must be selected")
				Exit Sub
		End Select

		Navigation.Flag_ModifyData = False
		VAR_DisplayGraph_EditPoints(GEN_Definitions.Indice).Visible = True
        GEN_Lance_LoadData()

	End Sub

    Private Sub RawData_Channel()
        Dim j As Integer
        Dim Compteur As Short
        Dim IndiceControl As Short
        Dim Index As Integer
        Dim IndexBuddyGraph As Short
        Dim ii As Integer

        ' Slot 15 uses combo 0, and slots 17 and 18 use combos 1 and 2. For example, slot 18 gives
        ' 18 - 16 = 2. Other slots have no raw-data channel, so the method exits.
        Select Case GEN_Definitions.Indice
            Case 15
                IndiceControl = 0
            Case 17, 18
                IndiceControl = Indice - 16
            Case Else
                Exit Sub
        End Select
        Compteur = Me.cboRawData_Channel(IndiceControl).SelectedIndex
        ' loItemData turns the chosen combo item into the record number of its channel.
        Index = loItemData(IndiceControl, Compteur)

        j = VAR_DataPoints(Index).NbPoints
        If j < 1 Then Exit Sub
		If VAR_DataPoints(GEN_Definitions.Indice).NbPoints = 0 Then
		Else
			' When the slot is already linked to this record, the method stops with no change.
			' When it is linked to another record, that record's link back is cleared.
			If VAR_DataPoints(GEN_Definitions.Indice).Values_SI(3, 1) = Index Then Exit Sub
			IndexBuddyGraph = CShort(VAR_DataPoints(GEN_Definitions.Indice).Values_SI(3, 1))
			If VAR_DataPoints(IndexBuddyGraph).Values_SI(3, 1) = GEN_Definitions.Indice Then
				VAR_DataPoints(IndexBuddyGraph).Values_SI(3, 1) = 0
			End If
		End If

		' When the chosen record is already copied into another raw-data slot (15, 17 or 18), that
		' slot is emptied and redrawn under its own Indice. This keeps a record in only one
		' raw-data slot.
		IndexBuddyGraph = CShort(VAR_DataPoints(Index).Values_SI(3, 1))
		If IndexBuddyGraph = 15 Or (IndexBuddyGraph >= 17 And IndexBuddyGraph <= 18) Then
			VAR_DataPoints(IndexBuddyGraph).Values_SI = Nothing
			VAR_DataPoints(IndexBuddyGraph).NbPoints = 0
			ii = GEN_Definitions.Indice
			GEN_Definitions.Indice = IndexBuddyGraph
			PERM_Lance_Graph_XY()
			GEN_Definitions.Indice = ii
		End If

		' The slot gets a clone of the record, and the two are linked both ways. For example,
		' copying record 22 into slot 17 sets slot 17's cell to 22 and record 22's cell to 17.
		VAR_DataPoints(GEN_Definitions.Indice) = CType(VAR_DataPoints(Index).Clone, GEN_Definitions.Datapoints)
        VAR_DataPoints(GEN_Definitions.Indice).Values_SI(3, 1) = Index
		VAR_DataPoints(Index).Values_SI(3, 1) = GEN_Definitions.Indice
        VAR_InfoGraph_XY(GEN_Definitions.Indice) = CType(VAR_InfoGraph_XY(Index).Clone, GEN_Definitions.InfoGraph)

        PERM_Lance_Graph_XY()
        Actualise_Frames()
    End Sub

    ''' <summary>
    ''' Takes Indice from the first checked radio button in FramePressures that has a numeric Tag.
    ''' When none is checked, Indice keeps its previous value.
    ''' </summary>
    Private Sub Recherche_Indice()
        Dim loControl As System.Windows.Forms.Control

        For Each loControl In Me.FramePressures.Controls
            If TypeOf loControl Is System.Windows.Forms.RadioButton Then
                With CType(loControl, System.Windows.Forms.RadioButton)
                    If .Checked And loIsNumeric(loControl.Tag) Then
                        Indice = CInt(loControl.Tag)
                        Exit For
                    End If
                End With
            End If
        Next loControl
    End Sub

	Public Sub Validate_Renamed()

		Dim i As Short
		Dim loForm As Object

		On Error GoTo ErrorHandler

        If GEN_Definitions.Indice = 0 Then
			MsgBox("error: an option must be selected")
			Exit Sub
        End If

		Navigation.Fit_Asked = False
		' All edit-point displays up to GEN_IndexMax are hidden before the form is rebuilt for the
		' new slot.
		For i = 1 To GEN_IndexMax
			VAR_DisplayGraph_EditPoints(i).Visible = False
		Next

		' Loops over a copy of OpenForms, because closing a form removes it from the live
		' collection while the loop runs. A name containing "_Fit_" is matched without regard to
		' case.
		For Each loForm In New ArrayList(Application.OpenForms)
			If InStr(loForm.Name, "_Fit_", CompareMethod.Text) > 0 Then
				loForm.Close()
			End If
		Next loForm

		GEN_Efface_GraphEditPoints()
		If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then frmGEN_EditPoints.Close()

		Call Actualise_Format()
		Call Actualise_Frames()

		Exit Sub

' Errors end the method with no message.
ErrorHandler:
	End Sub

	Private Sub Verif_Edition(ByRef Message As String)

		Message = ""

		' Slots 7, 8 and 14 can be edited. Raw-data slots 15 and 17 to 19 cannot, and any other
		' slot is an error. An editable slot must also hold points.
		Select Case GEN_Definitions.Indice

			Case 7, 8, 14

			Case 15, 17 To 19
				Message = "Raw data cannot be edited."
			Case Else
				Message = "error: no data selected."
		End Select

		If Message <> "" Then Exit Sub


		If VAR_DataPoints(GEN_Definitions.Indice).NbPoints = 0 Then
			Message = "error : no data to edit."
		End If

	End Sub

End Class
