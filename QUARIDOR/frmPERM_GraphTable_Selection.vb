' A floating selection window lets the user choose which XY graph curves and LED displays are
' shown. It also stores which graph, LED and other windows are open for three layout sets. Load
' builds the control arrays, restores the saved position and, for the darcypress USS case, creates
' one row of checkboxes per acquisition channel. Actualise_Frames copies the shared
' VAR_DisplayGraph_XY and VAR_DisplayLED visibility into the boxes. The click handlers write the
' user's choices back and redraw. The click handlers do nothing while
' GEN_Defaut.Navigation.Flag_ActualiseFrames or Flag_Initialization is set, so a refresh in
' progress does not trigger a redraw.
Option Compare Text
Option Strict Off
Option Explicit On
Friend Class frmPERM_GraphTable_Selection
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Stores the pressed key and its modifiers in shared navigation flags for other code to read.
	''' </summary>
	Private Sub frmPERM_GraphTable_Selection_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyData keeps modifiers in the high word, so dividing by &H10000 gives Shift=1, Ctrl=2,
		' Alt=4; for example Ctrl+Shift+A gives &H30041 \ &H10000 = 3, and the And 7 below keeps
		' those three bits.
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
		GEN_Defaut.Navigation.Flag_KeyShift = (Shift And 7)

	End Sub

	''' <summary>
	''' Clears both flags on the release of any key, not only the one recorded in KeyDown.
	''' </summary>
	Private Sub frmPERM_GraphTable_Selection_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		GEN_Defaut.Navigation.Flag_KeyCode = 0
		GEN_Defaut.Navigation.Flag_KeyShift = 0

	End Sub

	Private Sub frmPERM_GraphTable_Selection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
		Dim C() As Object
		Dim i As Short

		Dim ctl As System.Windows.Forms.Control
		Dim CtlChild, CtlChild2 As System.Windows.Forms.Control

		KeyPreview = True

		' The control arrays are gathered here from controls whose names carry each prefix, so
		' every later use of Check_Graph, checkChannel, checkChannel_LED or cmdAffichage_Save
		' depends on this running first.
		C = InitArray(Me, "_Check_Graph_", Nothing)
		Check_Graph = New System.Windows.Forms.CheckBox(C.Length - 1) {}
		Array.Copy(C, Check_Graph, Check_Graph.Length)

		C = InitArray(Me, "_checkChannel_", Nothing)
		checkChannel = New System.Windows.Forms.CheckBox(C.Length - 1) {}
		Array.Copy(C, checkChannel, checkChannel.Length)

		C = InitArray(Me, "_checkChannel_LED_", Nothing)
		checkChannel_LED = New System.Windows.Forms.CheckBox(C.Length - 1) {}
		Array.Copy(C, checkChannel_LED, checkChannel_LED.Length)

		C = InitArray(Me, "_cmdAffichage_Save_", Nothing)
		cmdAffichage_Save = New System.Windows.Forms.Button(C.Length - 1) {}
		Array.Copy(C, cmdAffichage_Save, cmdAffichage_Save.Length)

		' Restores the last saved position, defaulting to 714, 0 when nothing has been saved.
		Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_Graphtable_SelectLeft", CStr(714))))
		Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_Graphtable_SelectTop", CStr(0))))

        ' Keeps the window reachable when the saved position lies beyond the main window's size.
        If Top + 166 > GEN_Defaut.GEN_Info.Main_Height Then Top = 20
        If Left + 66 > GEN_Defaut.GEN_Info.Main_Width Then Left = 66

		BackColor = GEN_Definitions.Color_Graph_XY

		' Recolours controls at most two group-box levels deep; buttons keep their own colour.
		For Each ctl In MyBase.Controls
			If Not (TypeOf ctl Is System.Windows.Forms.Button) Then
				ctl.BackColor = GEN_Definitions.Color_Graph_XY
				If TypeOf ctl Is System.Windows.Forms.GroupBox Then
					ctl.BackColor = GEN_Definitions.Color_Graph_XY

					For Each CtlChild In ctl.Controls
						If TypeOf CtlChild Is System.Windows.Forms.CheckBox Then
							CtlChild.BackColor = GEN_Definitions.Color_Graph_XY
						End If

						If TypeOf CtlChild Is System.Windows.Forms.GroupBox Then
							CtlChild.BackColor = GEN_Definitions.Color_Graph_XY

							For Each CtlChild2 In CtlChild.Controls
								If TypeOf CtlChild2 Is System.Windows.Forms.CheckBox Then
									CtlChild2.BackColor = GEN_Definitions.Color_Graph_XY
								End If
							Next
						End If
					Next
				End If
			End If
		Next

		UpdateFrameFont(Me)

		' SS uses a fixed 188x298 size; USS sizes the form from FramePERM_USS after it may have
		' been enlarged; any other value leaves size and frames unchanged.
		Select Case GEN_Defaut.GEN_Info.SousCategorie
			Case "SS"
				FrameHome.Visible = True
				FramePERM_USS.Visible = False
				SetBounds(Left, Top, 188, 298)
			Case "USS"
				FrameHome.Visible = False
				FramePERM_USS.Visible = True

				If GEN_Defaut.GEN_Info.Categorie = "darcypress" Then
                    FrameData_Acquisition.Visible = True
                    FrameSave_Windows_State.Visible = True

                    ' Boxes 7 to 18 take their labels from the variable names, with " - raw data"
                    ' removed regardless of case; box 14 gets a fixed pressure-difference label
                    ' instead.
                    For i = 7 To 18 Step 1
                        If i = 14 Then
                            Check_Graph(i).Text = "DP=P down - P up"
                        Else
                            If InStr(VAR_InfoProperties(i).Name, " - raw data", CompareMethod.Text) > 0 Then
                                Check_Graph(i).Text = Replace(VAR_InfoProperties(i).Name, " - raw data", "", 1, -1, CompareMethod.Text)
                            Else
                                Check_Graph(i).Text = VAR_InfoProperties(i).Name
                            End If
                        End If
                    Next

                    ' Must follow the relabelling, because it creates the extra channel boxes and
                    ' resizes FramePERM_USS, which the SetBounds below relies on.
                    Load_Controls_DAQ()
                Else
                    FramePERM_USS.SetBounds(4, 24, 250, 175)
                End If

                ' The form is sized to the frame's right and bottom edges plus margins of 20 and
                ' 42 for the border and title bar.
                With FramePERM_USS
                    SetBounds(Left, Top, (.Left + .Width) + 20, (.Top + .Height) + 42)
                End With
        End Select

		Select Case GEN_Defaut.GEN_Info.Categorie
			Case "permeability"
				Text = "Permeability"
			Case Else
				Text = "DarcyPress"
		End Select

		'Confirmation de l'affichage de la forme
		GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_GRAPHTABLE_SELECTION) = True

		'Etablissement de la feuille de variable
		GEN_Defaut.Navigation.Feuille_Focus = FORM_PERM_GRAPHTABLE_SELECTION

	End Sub

	Private Sub frmPERM_GraphTable_Selection_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		'Mise en mémoire de la position des feuilles esclaves

		If WindowState <> FormWindowState.Minimized And WindowState <> FormWindowState.Maximized Then
			' Saved only in the normal window state, so a minimized or maximized position is never
			' stored as the next start position.
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_Graphtable_SelectLeft", CStr(Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_Graphtable_SelectTop", CStr(Top))
		End If

		GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_GRAPHTABLE_SELECTION) = False

	End Sub

	''' <summary>
	''' Handles all Check_Graph boxes; getIndex gives the clicked box's array index, which is also
	''' the curve index in VAR_DisplayGraph_XY.
	''' </summary>
	Private Sub check_Graph_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Check_Graph_16.Click, _Check_Graph_14.Click, _Check_Graph_15.Click, _Check_Graph_13.Click, _Check_Graph_11.Click, _Check_Graph_12.Click, _Check_Graph_18.Click, _Check_Graph_17.Click, _Check_Graph_10.Click, _Check_Graph_2.Click, _Check_Graph_1.Click, _Check_Graph_7.Click, _Check_Graph_9.Click, _Check_Graph_8.Click, _Check_Graph_6.Click, _Check_Graph_5.Click, _Check_Graph_4.Click, _Check_Graph_3.Click

		'Gestion des affichages
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		Dim Index As Short = getIndex(eventSender)
		Indice = Index

		' CheckState Checked (1) becomes -1 and so True, Unchecked (0) gives False.
		VAR_DisplayGraph_XY(Indice).Visible = CBool(-Check_Graph(Index).CheckState)
		Affiche_Graph_XY()

	End Sub

	Private Sub CheckChannel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkChannel_1.Click
		'Gestion des affichages
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		Dim i As Short = 0
		' Finds the clicked box's position by a linear search through checkChannel.
		While i < checkChannel.Length And Not checkChannel(i) Is eventSender
			i = i + 1
		End While

		' With N channels, boxes 1..N select a channel's display curve, N+1..2N its record curve,
		' 2N+1 the control panel display and 2N+2 its record; for N=4, box 6 maps to
		' Channel(2).I_Data_Record.
		Select Case i
			Case Is <= DAQ.Total_NumberChannels 'Pression
				Indice = Channel(i).I_Data_Display

			Case Is <= 2 * DAQ.Total_NumberChannels 'Pression
				Indice = Channel(i - DAQ.Total_NumberChannels).I_Data_Record

			Case 2 * DAQ.Total_NumberChannels + 1
				Indice = DAQ.iDisplay_CP

			Case 2 * DAQ.Total_NumberChannels + 2
				Indice = DAQ.iRecord_CP

		End Select

		VAR_DisplayGraph_XY(Indice).Visible = CBool(-checkChannel(i).CheckState)
		Affiche_Graph_XY()

	End Sub

	Private Sub checkchannel_LED_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkChannel_LED_1.Click
		'Gestion des affichages
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		Dim i As Short = 0
		While i < checkChannel_LED.Length And Not checkChannel_LED(i) Is eventSender
			i = i + 1
		End While

		' LED boxes are numbered like the channels, so the box position is used directly as the
		' LED index.
		Indice = i
		VAR_DisplayLED(Indice).Visible = CBool(-checkChannel_LED(i).CheckState)

		' LED changes rerun the main home routine instead of relaunching the XY graph.
		GEN_Defaut.Navigation.Modif = True
		frmPERM_Home.PERM_Moteur()

	End Sub

	''' <summary>
	''' Buttons 0, 1 and 2 store the current window layout into the DAQ_, INT_ or OFF_ arrays
	''' respectively.
	''' </summary>
	Private Sub cmdAffichage_Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdAffichage_Save_2.Click, _cmdAffichage_Save_1.Click, _cmdAffichage_Save_0.Click

		Dim Index As Short = getIndex(eventSender)

        On Error Resume Next

        Dim Nb_Windows(2), i_Main As Short
        ' Each list starts with one slot, so with no window of a kind the saved array holds a single
        ' 0, the empty value that the save and the layout buttons expect.
        Dim i_Graph_XY(0) As Integer, i_Graph_LED(0) As Integer, i_Forms(0) As Integer
        Dim oFreeForm As System.Windows.Forms.Form

        For Each oFreeForm In System.Windows.Forms.Application.OpenForms

            With oFreeForm
                ' Windows are classified by their Tag compared as text: 60 is an XY graph, 72 an
                ' LED window, the listed tags are ignored, and every other tag is saved as a
                ' number.
                Select Case .Tag
                    Case CStr(60) 'Graph XY
                        ' Grows the list to count+1, so the first window overwrites the initial
                        ' slot; two XY graphs with FrmIndex 3 and 5 give {3, 5}.
                        ReDim Preserve i_Graph_XY(Nb_Windows(0))
                        i_Graph_XY(Nb_Windows(0)) = CType(oFreeForm, frmGEN_Graph_XY).FrmIndex
                        Nb_Windows(0) += 1

                    Case CStr(72) 'Graph LED
                        ReDim Preserve i_Graph_LED(Nb_Windows(1))
                        i_Graph_LED(Nb_Windows(1)) = CType(oFreeForm, frmGEN_LED).FrmIndex
                        Nb_Windows(1) += 1

                    Case CStr(59), CStr(66), CStr(67), CStr(73), CStr(94), CStr(95), CStr(98) _
                        , CType(100, String) To CType(103, String)
                    Case Else
                        ReDim Preserve i_Forms(Nb_Windows(2))
                        i_Forms(Nb_Windows(2)) = CType(oFreeForm.Tag, Int32)
                        Nb_Windows(2) += 1

                End Select
            End With

        Next oFreeForm

        ' Each target array is resized to the collected length and then filled, replacing the
        ' previous layout completely.
        Select Case Index
            Case 0
                ReDim DAQ.DAQ_indice_Graph(CType(i_Graph_XY.Length - 1, Short))
                Array.Copy(i_Graph_XY, DAQ.DAQ_indice_Graph, i_Graph_XY.Length)

                ReDim DAQ.DAQ_indice_LED(CType(i_Graph_LED.Length - 1, Short))
                Array.Copy(i_Graph_LED, DAQ.DAQ_indice_LED, i_Graph_LED.Length)

                ReDim DAQ.DAQ_indice_Forms(CType(i_Forms.Length - 1, Short))
                Array.Copy(i_Forms, DAQ.DAQ_indice_Forms, i_Forms.Length)

            Case 1
                ReDim DAQ.INT_indice_Graph(CType(i_Graph_XY.Length - 1, Short))
                Array.Copy(i_Graph_XY, DAQ.INT_indice_Graph, i_Graph_XY.Length)

                ReDim DAQ.INT_indice_LED(CType(i_Graph_LED.Length - 1, Short))
                Array.Copy(i_Graph_LED, DAQ.INT_indice_LED, i_Graph_LED.Length)

                ReDim DAQ.INT_indice_Forms(CType(i_Forms.Length - 1, Short))
                Array.Copy(i_Forms, DAQ.INT_indice_Forms, i_Forms.Length)

            Case 2
                ReDim DAQ.OFF_indice_Graph(CType(i_Graph_XY.Length - 1, Short))
                Array.Copy(i_Graph_XY, DAQ.OFF_indice_Graph, i_Graph_XY.Length)

                ReDim DAQ.OFF_indice_LED(CType(i_Graph_LED.Length - 1, Short))
                Array.Copy(i_Graph_LED, DAQ.OFF_indice_LED, i_Graph_LED.Length)

                ReDim DAQ.OFF_indice_Forms(CType(i_Forms.Length - 1, Short))
                Array.Copy(i_Forms, DAQ.OFF_indice_Forms, i_Forms.Length)

        End Select

    End Sub

	Public Sub Actualise_Format()

	End Sub

	''' <summary>
	''' Sets the shared flag for the whole refresh so the click handlers ignore state changes made
	''' here.
	''' </summary>
	Public Sub Actualise_Frames()
		Dim i As Short

		GEN_Defaut.Navigation.Flag_ActualiseFrames = True

		Select Case GEN_Defaut.GEN_Info.SousCategorie
			Case "SS"
				pictSS_Gas.Visible = (PERM_Misc.PermFluid.Type_Fluid = "gas")
				pictSS_Liquid.Visible = (PERM_Misc.PermFluid.Type_Fluid = "liquid")

				' Visible True converts to -1, so liquid gives i = 1 and gas gives i = 2.
				i = -CShort(pictSS_Liquid.Visible) - 2 * CShort(pictSS_Gas.Visible)
				Check_Graph(i).Visible = True
				' 2 / i picks the other box: 2/1 = 2 hides the gas box when liquid is shown, and
				' 2/2 = 1 hides the liquid box.
				Check_Graph(CInt(2 / i)).Visible = False

				Check_Graph(i).Checked = VAR_DisplayGraph_XY(i).Visible
				For i = 3 To 6
					Check_Graph(i).Checked = VAR_DisplayGraph_XY(i).Visible
				Next

			Case Else
				For i = 7 To 18
					Check_Graph(i).Checked = VAR_DisplayGraph_XY(i).Visible
				Next

				If GEN_Defaut.GEN_Info.Categorie = "darcypress" Then
					Dim j As Short = 0

					' For each channel, its display box, record box (offset by N) and LED box take
					' the channel name, the current visibility and the channel's active state.
					For i = 1 To DAQ.Total_NumberChannels
						With Channel(i)
							checkChannel(i).Text = .Name
							checkChannel(i).Checked = VAR_DisplayGraph_XY(.I_Data_Display).Visible
							checkChannel(i).Enabled = .Actif

							checkChannel(i + DAQ.Total_NumberChannels).Checked = VAR_DisplayGraph_XY(.I_Data_Record).Visible
							checkChannel(i + DAQ.Total_NumberChannels).Enabled = .Actif

							checkChannel_LED(i).Checked = VAR_DisplayLED(i).Visible
							checkChannel_LED(i).Enabled = .Actif

							' -CShort(True) is 1, so j counts the active channels.
							j = CType(j + (-CShort(.Actif)), Short)
						End With
					Next

					' The control panel boxes are enabled only when at least one channel is
					' active; otherwise a tooltip explains why.
					With checkChannel(2 * DAQ.Total_NumberChannels + 1)
						.Checked = VAR_DisplayGraph_XY(DAQ.iDisplay_CP).Visible
						.Enabled = CBool(j)

						If Not .Enabled Then
							ToolTip1.SetToolTip(checkChannel(2 * DAQ.Total_NumberChannels + 1), "no active channel")
						End If

					End With

					With checkChannel(2 * DAQ.Total_NumberChannels + 2)
						.Checked = VAR_DisplayGraph_XY(DAQ.iRecord_CP).Visible
						.Enabled = CBool(j)

						If Not .Enabled Then
							ToolTip1.SetToolTip(checkChannel(2 * DAQ.Total_NumberChannels + 2), "no active channel")
						End If
					End With
                End If
		End Select

		GEN_Defaut.Navigation.Flag_ActualiseFrames = False
	End Sub

	Private Sub Affiche_Graph_XY()

		GEN_Defaut.Navigation.Modif = True
		PERM_Gestion_Graph.PERM_Lance_Graph_XY()

		' Brings this form back to the front after the graph is relaunched.
		Me.Activate()

	End Sub

	''' <summary>
	''' Uses the designer box checkChannel(1) as the template for size and position and creates
	''' boxes 2 to 2N+2 in FrameData_Acquisition.
	''' </summary>
	Private Sub Load_Controls_DAQ()

		Dim i As Short

		Dim Lf, Tp, Wi, Ht, Tp_Max As Single

		With checkChannel(1)
			Wi = .Width
			Ht = .Height

			Lf = .Left
			Tp = .Top + Ht + 3
		End With

		' Tp moves down by one row (Ht+3) after each box; some cases reset it or Lf to start a new
		' column.
		For i = 2 To 2 * DAQ.Total_NumberChannels + 2

			ReDim Preserve checkChannel(i)

			checkChannel(i) = New System.Windows.Forms.CheckBox
			AddHandler checkChannel(i).CheckStateChanged, AddressOf CheckChannel_CheckStateChanged
			FrameData_Acquisition.Controls.Add(checkChannel(i))

			With checkChannel(i)
				Select Case i
					Case Is <= DAQ.Total_NumberChannels
						' Box i is labelled with the i-th letter, so i = 2 gives "channel B".
						.Text = "channel " & Chr(Asc("A") - 1 + i)
						Wi = checkChannel(1).Width
						.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
					' The first record box goes back up to the top row, centred under
					' lblRecordColonne; boxes N+2..2N then stack below it in that column.
					Case DAQ.Total_NumberChannels + 1
						.Text = ""
						Wi = 13
						Tp = checkChannel(1).Top
						Lf = lblRecordColonne.Left + 0.5 * lblRecordColonne.Width - 0.5 * Wi

					Case Is < 2 * DAQ.Total_NumberChannels + 1
						.Text = ""
						Wi = 13

					' The control panel box sits one row below the last channel box in the first
					' column, and its record box below box 2N.
					Case 2 * DAQ.Total_NumberChannels + 1
						.Text = "control panel"
						Wi = checkChannel(DAQ.Total_NumberChannels).Width
						Tp = checkChannel(DAQ.Total_NumberChannels).Top + Ht + 3
						Lf = checkChannel(DAQ.Total_NumberChannels).Left
						.CheckAlign = System.Drawing.ContentAlignment.MiddleRight

					Case 2 * DAQ.Total_NumberChannels + 2
						.Text = ""
						Wi = 13
						Tp = checkChannel(2 * DAQ.Total_NumberChannels).Top + Ht + 3
						Lf = checkChannel(2 * DAQ.Total_NumberChannels).Left

				End Select
				.Visible = True
				.SetBounds(CInt(Lf), CInt(Tp), CInt(Wi), CInt(Ht))
			End With

			' Each channel row also gets an LED box at the same height, aligned with the designer
			' LED box checkChannel_LED(1).
			If i <= DAQ.Total_NumberChannels Then
				ReDim Preserve checkChannel_LED(i)

				checkChannel_LED(i) = New System.Windows.Forms.CheckBox
				AddHandler checkChannel_LED(i).CheckStateChanged, AddressOf checkchannel_LED_CheckStateChanged
				FrameData_Acquisition.Controls.Add(checkChannel_LED(i))

				With checkChannel_LED(i)
					.Text = ""
					.Visible = True
					Wi = 13
					.SetBounds(.Left, CInt(Tp), CInt(Wi), .Height)
					.SetBounds(checkChannel_LED(1).Left, CInt(Tp), CInt(Wi), .Height)
				End With

			End If

			Tp = Ht + Tp + 3
		Next

		' The frame ends 6 below the control panel box, the lowest box in the first column.
		With checkChannel(2 * DAQ.Total_NumberChannels + 1)
			FrameData_Acquisition.Height = .Top + .Height + 6
		End With

		' The frame is widened to 257 when narrower than that, then FramePERM_USS is resized to
		' enclose it with a 6-pixel margin.
		With FrameData_Acquisition
			If .Width + 6 < 263 Then
				.Width = 257
			End If

			FramePERM_USS.SetBounds(4, 24, (.Left + .Width) + 6, (.Top + .Height) + 6)

		End With

	End Sub

End Class
