' Shows valve-and-tubing panel state as a window that reads valve positions from a digital IO
' board or lets the user set them by hand. On load, the numbered controls are gathered into
' arrays, the window is placed from saved settings, the port is configured, and a one-second timer
' is started if the port answers. Each tick copies the port bits into `Digital_IO` and the valve
' `Closed` flags, and redraws the tubing when the port value changes. Actualise_Tubing turns valve
' states into path strings, matches them against tubing tags to set `FluidsNb`, then passes those
' values down to end pieces, separator tubes and arrows. Closing stores the window bounds and
' clears the visibility flags.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Friend Class frmATAP_Panel
	Inherits System.Windows.Forms.Form

	Private Sub frmATAP_Panel_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Dim W, L, T, H As Single
		Dim Rep As Integer
		Dim n() As Object

		' Each group of three lines sizes a field array to what InitArray returns and copies the
		' controls in. Later code indexes these arrays directly (Tubing up to 13, Tub_Sep up to
		' 13, ArrowFluide 1 and 2), so the returned counts must cover those indexes.
		n = GEN_Fonctions.InitArray(Me, "_FrameP_", Nothing)
		ReDim FrameP(n.Length - 1)
		System.Array.Copy(n, FrameP, FrameP.Length)
		n = GEN_Fonctions.InitArray(Me, "_LabelCO2_", Nothing)
		ReDim LabelCO2(n.Length - 1)
		System.Array.Copy(n, LabelCO2, LabelCO2.Length)
		n = GEN_Fonctions.InitArray(Me, "_LabelConfining_P_", Nothing)
		ReDim LabelConfining_P(n.Length - 1)
		System.Array.Copy(n, LabelConfining_P, LabelConfining_P.Length)
		n = GEN_Fonctions.InitArray(Me, "_LabelIscoPump_", Nothing)
		ReDim LabelIscoPump(n.Length - 1)
		System.Array.Copy(n, LabelIscoPump, LabelIscoPump.Length)
		n = GEN_Fonctions.InitArray(Me, "_Label_P_", Nothing)
		ReDim Label_P(n.Length - 1)
		System.Array.Copy(n, Label_P, Label_P.Length)
		n = GEN_Fonctions.InitArray(Me, "_OptionPanelType_", Nothing)
		ReDim OptionPanelType(n.Length - 1)
		System.Array.Copy(n, OptionPanelType, OptionPanelType.Length)
		n = GEN_Fonctions.InitArray(Me, "_lblGasometr_", Nothing)
		ReDim lblGasometr(n.Length - 1)
		System.Array.Copy(n, lblGasometr, lblGasometr.Length)
		n = GEN_Fonctions.InitArray(Me, "_lbl_In_A_", Nothing)
		ReDim lbl_In_A(n.Length - 1)
		System.Array.Copy(n, lbl_In_A, lbl_In_A.Length)
		n = GEN_Fonctions.InitArray(Me, "_lbl_In_B_", Nothing)
		ReDim lbl_In_B(n.Length - 1)
		System.Array.Copy(n, lbl_In_B, lbl_In_B.Length)
		n = GEN_Fonctions.InitArray(Me, "_lbl_Out_A_", Nothing)
		ReDim lbl_Out_A(n.Length - 1)
		System.Array.Copy(n, lbl_Out_A, lbl_Out_A.Length)
		n = GEN_Fonctions.InitArray(Me, "_lbl_Out_B_", Nothing)
		ReDim lbl_Out_B(n.Length - 1)
		System.Array.Copy(n, lbl_Out_B, lbl_Out_B.Length)
		n = GEN_Fonctions.InitArray(Me, "_txtP_", Nothing)
		ReDim txtP(n.Length - 1)
		System.Array.Copy(n, txtP, txtP.Length)
		n = GEN_Fonctions.InitArray(Me, "_ArrowFluide_", Nothing)
		ReDim ArrowFluide(n.Length - 1)
		System.Array.Copy(n, ArrowFluide, ArrowFluide.Length)
		n = GEN_Fonctions.InitArray(Me, "_LineGasometr_", Nothing)
		ReDim LineGasometr(n.Length - 1)
		System.Array.Copy(n, LineGasometr, LineGasometr.Length)
		n = GEN_Fonctions.InitArray(Me, "_LineP_", Nothing)
		ReDim LineP(n.Length - 1)
		System.Array.Copy(n, LineP, LineP.Length)
		n = GEN_Fonctions.InitArray(Me, "_ShapeConfining_P_", Nothing)
		ReDim ShapeConfining_P(n.Length - 1)
		System.Array.Copy(n, ShapeConfining_P, ShapeConfining_P.Length)
		n = GEN_Fonctions.InitArray(Me, "_ShapeIscoPump0_", Nothing)
		ReDim ShapeIscoPump0(n.Length - 1)
		System.Array.Copy(n, ShapeIscoPump0, ShapeIscoPump0.Length)
		n = GEN_Fonctions.InitArray(Me, "_ShapeIscoPump1_", Nothing)
		ReDim ShapeIscoPump1(n.Length - 1)
		System.Array.Copy(n, ShapeIscoPump1, ShapeIscoPump1.Length)
		n = GEN_Fonctions.InitArray(Me, "_ShapeIscoPump2_", Nothing)
		ReDim ShapeIscoPump2(n.Length - 1)
		System.Array.Copy(n, ShapeIscoPump2, ShapeIscoPump2.Length)
		n = GEN_Fonctions.InitArray(Me, "_Tub_CO2_Gasometr_", Nothing)
		ReDim Tub_CO2_Gasometr(n.Length - 1)
		System.Array.Copy(n, Tub_CO2_Gasometr, Tub_CO2_Gasometr.Length)
		n = GEN_Fonctions.InitArray(Me, "_Tub_CO2_Pompe_", Nothing)
		ReDim Tub_CO2_Pompe(n.Length - 1)
		System.Array.Copy(n, Tub_CO2_Pompe, Tub_CO2_Pompe.Length)
		n = GEN_Fonctions.InitArray(Me, "_Tub_Embout_", Nothing)
		ReDim Tub_Embout(n.Length - 1)
		System.Array.Copy(n, Tub_Embout, Tub_Embout.Length)
		n = GEN_Fonctions.InitArray(Me, "_Tub_PompeSeparateur_0_", Nothing)
		ReDim Tub_PompeSeparateur_0(n.Length - 1)
		System.Array.Copy(n, Tub_PompeSeparateur_0, Tub_PompeSeparateur_0.Length)
		n = GEN_Fonctions.InitArray(Me, "_Tub_Pompe_0_", Nothing)
		ReDim Tub_Pompe_0(n.Length - 1)
		System.Array.Copy(n, Tub_Pompe_0, Tub_Pompe_0.Length)
		n = GEN_Fonctions.InitArray(Me, "_Tub_Pompe_1_", Nothing)
		ReDim Tub_Pompe_1(n.Length - 1)
		System.Array.Copy(n, Tub_Pompe_1, Tub_Pompe_1.Length)
		n = GEN_Fonctions.InitArray(Me, "_Tub_Sep_", Nothing)
		ReDim Tub_Sep(n.Length - 1)
		System.Array.Copy(n, Tub_Sep, Tub_Sep.Length)
		n = GEN_Fonctions.InitArray(Me, "_Tubing_", Nothing)
		ReDim Tubing(n.Length - 1)
		System.Array.Copy(n, Tubing, Tubing.Length)
		n = GEN_Fonctions.InitArray(Me, "_TubingConfining_P_", Nothing)
		ReDim TubingConfining_P(n.Length - 1)
		System.Array.Copy(n, TubingConfining_P, TubingConfining_P.Length)
		n = GEN_Fonctions.InitArray(Me, "_Vanne_In_A_", Nothing)
		ReDim Vanne_In_A(n.Length - 1)
		System.Array.Copy(n, Vanne_In_A, Vanne_In_A.Length)
		n = GEN_Fonctions.InitArray(Me, "_Vanne_In_B_", Nothing)
		ReDim Vanne_In_B(n.Length - 1)
		System.Array.Copy(n, Vanne_In_B, Vanne_In_B.Length)
		n = GEN_Fonctions.InitArray(Me, "_Vanne_Out_A_", Nothing)
		ReDim Vanne_Out_A(n.Length - 1)
		System.Array.Copy(n, Vanne_Out_A, Vanne_Out_A.Length)
		n = GEN_Fonctions.InitArray(Me, "_Vanne_Out_B_", Nothing)
		ReDim Vanne_Out_B(n.Length - 1)
		System.Array.Copy(n, Vanne_Out_B, Vanne_Out_B.Length)

		W = DAQ_Misc.VAR_DisplaySetUpPanel.Width + 15
		H = DAQ_Misc.VAR_DisplaySetUpPanel.Height + 15
		L = DAQ_Misc.VAR_DisplaySetUpPanel.Left_Renamed
		T = DAQ_Misc.VAR_DisplaySetUpPanel.Top
		DAQ_Misc.VAR_DisplaySetUpPanel.Visible = True
		GEN_Fonctions.UpdateFrameFont(Me)
		' Keeps the window reachable. If the saved top plus 10000/60 (about 166.7) passes the main
		' height, top becomes 20. If the saved left plus 4000/60 (about 66.7) passes the main
		' width, left becomes 6000/90 (about 66.7).
		If T + 10000 / 60 > GEN_Defaut.GEN_Info.Main_Height Then
			T = 20
		End If
		If L + 4000 / 60 > GEN_Defaut.GEN_Info.Main_Width Then
			L = 6000 / 90
		End If
		SetBounds(L, T, W, H)
		Association_Vannes_Tubings()
		''VANNES

		With DAQ_Misc.Digital_IO
			For I = 0 To 1
				Vanne_In_B(I).Closed = CBool(.Bit(4 * I))
				Vanne_Out_B(I).Closed = CBool(.Bit(1 + 4 * I))
				Vanne_In_A(I).Closed = CBool(.Bit(2 + 4 * I))
				Vanne_Out_A(I).Closed = CBool(.Bit(3 + 4 * I))
			Next 
		End With

		' A nonzero return code means the port could not be configured. An exception is mapped to
		' -1, so it takes the same failure branch.
		Try
			Rep = DAQ_Misc.cbDConfigPort(0, 1, 2)
		Catch ex As Exception
			Rep = -1
		End Try

		' Under Option Strict Off the integer converts to Boolean, so any nonzero code counts as
		' failure.
		If Rep Then
			MsgBox("enable to read valves state. check PMD.")
			TimerATAP.Stop()
			OptionPanelType(1).Text = "From acquisition board but no board working"
		Else
			TimerATAP.Start()
			TimerATAP.Interval = 1000
			OptionPanelType(1).Text = "From acquisition board"
		End If
		' The board option is selected only when a board answered; otherwise the manual option is.
		ReadVanneFromCard = IIf(Rep, 0, 1)
		OptionPanelType(1).Checked = ReadVanneFromCard
		' Option 0 is manual mode. Actualise_Tubing_Proxy tests it to decide whether a valve click
		' redraws the tubing.
		OptionPanelType(0).Checked = Not OptionPanelType(1).Checked

		' All eight valves send their clicks to the same proxy; the sender tells which valve was
		' clicked.
		AddHandler _Vanne_In_A_0.VanneClicked, AddressOf Actualise_Tubing_Proxy
		AddHandler _Vanne_In_A_1.VanneClicked, AddressOf Actualise_Tubing_Proxy
		AddHandler _Vanne_In_B_0.VanneClicked, AddressOf Actualise_Tubing_Proxy
		AddHandler _Vanne_In_B_1.VanneClicked, AddressOf Actualise_Tubing_Proxy
		AddHandler _Vanne_Out_A_0.VanneClicked, AddressOf Actualise_Tubing_Proxy
		AddHandler _Vanne_Out_A_1.VanneClicked, AddressOf Actualise_Tubing_Proxy
		AddHandler _Vanne_Out_B_0.VanneClicked, AddressOf Actualise_Tubing_Proxy
		AddHandler _Vanne_Out_B_1.VanneClicked, AddressOf Actualise_Tubing_Proxy

		' Puts the two end pieces above any overlapping tubing controls.
		Tub_Embout(0).BringToFront()
		Tub_Embout(1).BringToFront()
		Actualise_Tubing()

		GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_ATAP) = True

	End Sub

	Private Sub frmATAP_Panel_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		' Only a close started by the user updates navigation and refreshes the home frames.
		' Cancel is read and written back unchanged.
		If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
			GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_ATAP) = False
			frmDAQ_home.Actualise_Frames()

		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub frmATAP_Panel_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Dividing KeyData by 65536 moves the modifier flags down to the low bits. And 7 then
		' gives 1 for Shift, 2 for Control and 4 for Alt; Control+Shift gives 3.
		Dim Shift As Short = eventArgs.KeyData \ 65536
		With GEN_Defaut.Navigation
			.Flag_KeyCode = KeyCode
			.Flag_KeyShift = Shift And 7
		End With
	End Sub

	Private Sub frmATAP_Panel_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ 65536
		With GEN_Defaut.Navigation
			' Any key release clears both flags, whichever key was pressed.
			.Flag_KeyCode = 0
			.Flag_KeyShift = 0
		End With
	End Sub


	Private Sub frmATAP_Panel_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

		' Bounds are saved only in the normal window state, so a minimized or maximized size never
		' replaces the stored position. Visible is cleared in every case.
		If Not (WindowState = System.Windows.Forms.FormWindowState.Minimized) And Not (WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
			With DAQ_Misc.VAR_DisplaySetUpPanel
				.Left_Renamed = Left
				.Top = Top
				.Width = Width
				.Height = Height
				.Visible = 0
			End With
		End If
		DAQ_Misc.VAR_DisplaySetUpPanel.Visible = 0

		GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_ATAP) = 0
		SaveFontSize = 0
		SaveWidth = 0
		SaveHeight = 0

	End Sub

	Private Sub TimerATAP_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerATAP.Tick
		Dim Data As Short
		Dim Rep As Integer = DAQ_Misc.cbDIn(0, 1, Data)
		' When the read fails, the tick ends early and the previous bits and valve states are
		' kept.
		If Rep Then
			Exit Sub
		End If
		With DAQ_Misc.Digital_IO
			'Poll entire digital IO channel
			For I = 0 To .NbBit - 1
				If Data And (2 ^ (I)) Then
					.Bit(I) = 1
				Else
					.Bit(I) = 0
				End If
			Next 
			For I = 0 To 1
				Vanne_In_B(I).Closed = CBool(.Bit(4 * I))
				Vanne_Out_B(I).Closed = CBool(.Bit(1 + 4 * I))
				Vanne_In_A(I).Closed = CBool(.Bit(2 + 4 * I))
				Vanne_Out_A(I).Closed = CBool(.Bit(3 + 4 * I))
			Next 
			' Redraws only when the port word differs from the previous one. Value is stored after
			' the comparison, so the next tick compares against this reading.
			If Data <> .Value Then
				Actualise_Tubing()
			End If
			.Value = Data
		End With
	End Sub

	Public Sub Actualise_Tubing_Proxy(ByVal sender As Object, ByVal e As EventArgs)
		' In manual mode a click redraws the paths. In board mode the sender's Closed is inverted
		' without a redraw, and the next tick's bits set it again.
		If _OptionPanelType_0.Checked Then
			Actualise_Tubing()
		Else
			With CType(sender, Vanne)
				.Closed = Not (.Closed)
			End With
		End If
	End Sub

	Private Sub Actualise_Tubing()
		' K runs from 1 to 16, so index 0 stays Nothing. Join turns empty entries into empty
		' strings.
		Dim TubArray(16) As String 'Tab pour creer le tubing a trace jusqu'a present
		Dim Output As String
		Dim FluideArrowWillBeVisible(2 - 1) As Boolean
		' Resets every tube whose name lacks "Pompe" to 0. Tubes whose name contains "Gasometr"
		' are set to 2 afterwards. Arrows are hidden and their heads cleared.
		For Each ctl As Control In Controls 'initialisation de tous les tubings  ayant comme fluideNb 0
			If TypeOf ctl Is Tubing Then
				With CType(ctl, Tubing)
					If InStr(.Name, "Pompe", CompareMethod.Text) = 0 Then
						.FluidsNb = 0
					End If
					If InStr(ctl.Name, "Gasometr", CompareMethod.Text) > 0 Then
						.FluidsNb = 2
					End If
				End With
			End If
			If TypeOf ctl Is Arrow Then
				ctl.Visible = False
				CType(ctl, Arrow).Head0 = False
				CType(ctl, Arrow).Head1 = False
			End If
		Next
		K = 0
		For J = 0 To 1
			For I = 0 To 1
				'tubing in B to out B
				K = K + 1
				' Order of K is 1 to 8 for inlet B and 9 to 16 for inlet A. A path is recorded
				' when both valves are open, and either I = J or the same-side outlet Out_B(J) is
				' closed. Example: In_B0 open, Out_B1 open and Out_B0 closed stores
				' "Vanne_In_B0-Vanne_Out_B1" at K = 3.
				If Vanne_In_B(J).Closed = False And _
					Vanne_Out_B(I).Closed = False Then
					If Vanne_Out_B(J).Closed = True Or I = J Then
						TubArray(K) = "Vanne_In_B" & J & "-" & "Vanne_Out_B" & I
					End If
				End If
				'tubing in B to out A
				K = K + 1
				' A crossing path from inlet B to outlet A also needs In_A(J) closed and both B
				' outlets closed.
				If Vanne_In_B(J).Closed = False And _
					Vanne_Out_A(I).Closed = False And Vanne_In_A(J).Closed = True Then
					If Vanne_Out_B(0).Closed = True And _
						Vanne_Out_B(1).Closed = True Then
						TubArray(K) = "Vanne_In_B" & J & "-" & "Vanne_Out_A" & I
					End If
				End If
			Next 
		Next 
		For J = 0 To 1
			For I = 0 To 1
				'tubing in A to out B
				K = K + 1
				' This is the mirror of the B-to-A rule: In_B(J) must be closed, and both A
				' outlets must be closed.
				If Vanne_In_A(J).Closed = False And _
					Vanne_Out_B(I).Closed = False And Vanne_In_B(J).Closed = True Then
					If Vanne_Out_A(0).Closed = True And _
												Vanne_Out_A(1).Closed = True Then
						TubArray(K) = "Vanne_In_A" & J & "-" & "Vanne_Out_B" & I
					End If
				End If
				'tubing in A to out A
				K = K + 1
				If Vanne_In_A(J).Closed = False And _
					Vanne_Out_A(I).Closed = False Then
					If Vanne_Out_A(J).Closed = True Or I = J Then
						TubArray(K) = "Vanne_In_A" & J & "-" & "Vanne_Out_A" & I
					End If
				End If
			Next 
		Next 
		Output = Join(TubArray, vbTab)
		' If no entry was filled, no path is open. The method returns early, and the tubes and
		' arrows stay as the reset loop left them.
		If Replace(Output, vbTab, "") = "" Then
			Exit Sub
		End If

		For K = 1 To 16 'association 
			For I = 0 To 13
				' Each path string is searched for inside each tube's Tag. An empty entry matches
				' every tag, but it contains no inlet name, so it adds nothing. A tube reached
				' from inlet pair J gets J+1 added unless it already equals J+1. So paths from
				' pair 0 and pair 1 give 1+2 = 3, while two paths from pair 0 leave 1.
				If InStr(Tubing(I).Tag, TubArray(K), CompareMethod.Text) > 0 Then
					For J = 0 To 1
						If InStr(TubArray(K), "Vanne_In_B" & J, CompareMethod.Text) > 0 Then
							If Tubing(I).FluidsNb <> J + 1 Then
								Tubing(I).FluidsNb = Tubing(I).FluidsNb + J + 1
							End If
						End If
						If InStr(TubArray(K), "Vanne_In_A" & J, CompareMethod.Text) > 0 Then
							If Tubing(I).FluidsNb <> J + 1 Then
								Tubing(I).FluidsNb = Tubing(I).FluidsNb + J + 1
							End If
						End If
					Next 
				End If
			Next 
		Next 
		For I = 0 To 1 'TubEmbout/pompe a Embout tubing
			' End piece 0 combines Tubing(5) and Tubing(12); end piece 1 combines Tubing(3) and
			' Tubing(10). Different values are added together, as in the tag loop.
			K = 5 - I * 2
			With Tub_Embout(I)
				If Tubing(K).FluidsNb >= 0 Then
					.FluidsNb = Tubing(K).FluidsNb
				End If
				If .FluidsNb <> Tubing(K + 7).FluidsNb Then
					.FluidsNb = .FluidsNb + Tubing(K + 7).FluidsNb
				End If
			End With
		Next 
		For I = 0 To 1
			With TubingConfining_P(I)
				.FluidsNb = Tub_Embout(I).FluidsNb
			End With
		Next 
		' K = 0 and K = 7 fill two groups of seven separator tubes. Entries 0 to 3 (or 7 to 10)
		' copy Tubing(1+K) and Tubing(6+K). Entry 4+K merges entries 1+K and 3+K and overwrites
		' the earlier copy; entry 5+K repeats that value.
		For K = 0 To 7 Step 7
			For I = 0 To 1
				With Tub_Sep(I + K)
					.FluidsNb = Tubing(1 + K).FluidsNb
					Tub_Sep(I + 4 + K).FluidsNb = .FluidsNb
				End With
				With Tub_Sep(I + 2 + K)
					.FluidsNb = Tubing(6 + K).FluidsNb
				End With
			Next 
			With Tub_Sep(4 + K)
				.FluidsNb = Tub_Sep(1 + K).FluidsNb
				If .FluidsNb <> Tub_Sep(3 + K).FluidsNb Then
					.FluidsNb = .FluidsNb + Tub_Sep(3 + K).FluidsNb
				End If
				Tub_Sep(5 + K).FluidsNb = .FluidsNb
			End With
		Next 
		' Tub_Sep(6) merges the two group results, 5 and 12, and Tub_Sep(13) repeats it. This loop
		' leaves K at 14.
		With Tub_Sep(6)
			.FluidsNb = Tub_Sep(5).FluidsNb
			If .FluidsNb <> Tub_Sep(12).FluidsNb Then
				.FluidsNb = .FluidsNb + Tub_Sep(12).FluidsNb
			End If
		End With
		Tub_Sep(13).FluidsNb = Tub_Sep(6).FluidsNb

		' When only B inlets appear, K takes end piece 1's value and head 0 shows if end piece 0
		' carries fluid. When only A inlets appear, the mirror applies. When both appear, the
		' outlets named in Output decide. If both outlet names also appear, K stays 14 and both
		' flags stay False.
		If InStr(Output, "Vanne_In_B", CompareMethod.Text) > 0 And InStr(Output, "Vanne_In_A", CompareMethod.Text) = 0 Then
			K = Tub_Embout(1).FluidsNb
			FluideArrowWillBeVisible(0) = (Tub_Embout(0).FluidsNb > 0)
			FluideArrowWillBeVisible(1) = False
		ElseIf InStr(Output, "Vanne_In_A", CompareMethod.Text) > 0 And InStr(Output, "Vanne_In_B", CompareMethod.Text) = 0 Then
			K = Tub_Embout(0).FluidsNb
			FluideArrowWillBeVisible(1) = (Tub_Embout(1).FluidsNb > 0)
			FluideArrowWillBeVisible(0) = False
		ElseIf InStr(Output, "Vanne_In_B", CompareMethod.Text) > 0 And InStr(Output, "Vanne_In_A", CompareMethod.Text) > 0 Then
			If InStr(Output, "Vanne_Out_B", CompareMethod.Text) > 0 And InStr(Output, "Vanne_Out_A", CompareMethod.Text) = 0 Then
				K = Tub_Embout(0).FluidsNb
				FluideArrowWillBeVisible(1) = (Tub_Embout(1).FluidsNb > 0)
				FluideArrowWillBeVisible(0) = False
			End If
			If InStr(Output, "Vanne_Out_A", CompareMethod.Text) > 0 And InStr(Output, "Vanne_Out_B", CompareMethod.Text) = 0 Then
				K = Tub_Embout(1).FluidsNb
				FluideArrowWillBeVisible(0) = (Tub_Embout(0).FluidsNb > 0)
				FluideArrowWillBeVisible(1) = False
			End If
		End If
		' K = 1 or 2 sets only that arrow. Any value above 2, such as 3 or the leftover 14,
		' applies the flags to both arrows. K = 0 leaves the heads cleared by the reset loop.
		Select Case K
			Case 1, 2
				ArrowFluide(K).Head0 = FluideArrowWillBeVisible(0)
				ArrowFluide(K).Head1 = FluideArrowWillBeVisible(1)
			Case Is > 2
				For I = 1 To 2
					ArrowFluide(I).Head0 = FluideArrowWillBeVisible(0)
					ArrowFluide(I).Head1 = FluideArrowWillBeVisible(1)
				Next 
		End Select
		For I = 1 To 2
			With ArrowFluide(I)
				' An arrow is shown only when at least one of its heads is set.
				.Visible = .Head0 Or .Head1
			End With
		Next 
	End Sub

End Class
