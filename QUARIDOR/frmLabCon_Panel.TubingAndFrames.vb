' Shows on the lab panel where fluid flows, based on valve states read from a digital input port,
' and shows the measuring channels' readings in their frames. On each timer tick the port word is
' split into bits and those bits set the Closed flag of each valve. When the word differs from the
' previous tick, Actualise_Tubing works out the open inlet-outlet paths, marks the tubing they
' pass through with a fluid bitmask, carries it to the Tub_Embout and Tub_Sep segments and sets
' the ArrowFluide arrows. Actualise_Frames runs on its own and writes each channel's converted
' value and unit into its frame. Option Compare Text makes "=" and InStr without a compare
' argument ignore case.
Option Compare Text
Partial Friend Class frmLabCon_Panel
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Rebuilds every tubing's FluidsNb from the current valve Closed flags, so it must run after
    ''' those flags are set.
    ''' </summary>
    Public Sub Actualise_Tubing()
        '' Cette Fonction permet les Connexions entre les Tubing.serie  
        '' avec les Labcocks .series
        Dim NbTub, N1_Vb, N2_Vb, I, J, IFlag As Short
        ' Each filled entry reads "inlet-outlet", for example "Vanne_In_B0-Vanne_Out_A1", and is
        ' searched for inside each Tubing's Tag.
        Dim sValvePaths(16) As String
        Dim IN_Set(1) As Boolean
        Dim SS As String
        Dim Un_Tubing As Tubing

        ' Mise a zero des Textes du Tubings
        For Each C As Control In Me.Controls
            If TypeOf C Is Tubing Then
                Un_Tubing = C
                ' Tubing whose name contains "Pompe" keep their FluidsNb; every other tubing
                ' starts again from 0.
                If InStr(Un_Tubing.Name, "Pompe", CompareMethod.Text) = 0 Then Un_Tubing.FluidsNb = 0
            End If
            ' Every arrow is hidden here; only ArrowFluide(1) and (2) can be shown again at the
            ' end.
            If TypeOf C Is Arrow Then
                C.Visible = False
                CType(C, Arrow).Head0 = False
                CType(C, Arrow).Head1 = False
            End If
        Next C
        '---------------------------------------------
        NbTub = 0
        For N1_Vb = 0 To 1 ' 2 V_In
            For N2_Vb = 0 To 1
                ' NbTub moves on whether or not the path is open, so each sValvePaths slot from 1 to 16
                ' always stands for the same inlet-outlet pair. Slot 0 is never used.
                NbTub = NbTub + 1
                ' A B-to-B path needs both valves open, and also needs either the same index or
                ' the B outlet with the inlet's own index closed.
                If Not Vanne_In_B(N1_Vb).Closed And Not Vanne_Out_B(N2_Vb).Closed Then
                    If Vanne_Out_B(N1_Vb).Closed Or (N2_Vb = N1_Vb) Then
                        sValvePaths(NbTub) = "Vanne_In_B" + CStr(N1_Vb) + "-" + "Vanne_Out_B" + CStr(N2_Vb)
                    End If
                End If
                NbTub = NbTub + 1
                ' A B-to-A cross path also needs the matching A inlet closed and both B outlets
                ' closed.
                If Not (Vanne_In_B(N1_Vb).Closed) And Not Vanne_Out_A(N2_Vb).Closed And Vanne_In_A(N1_Vb).Closed Then
                    If Vanne_Out_B(0).Closed And Vanne_Out_B(1).Closed Then
                        sValvePaths(NbTub) = "Vanne_In_B" + CStr(N1_Vb) + "-" + "Vanne_Out_A" + CStr(N2_Vb)
                    End If
                End If
            Next N2_Vb
        Next N1_Vb
        '---------------------------------------------
        For N1_Vb = 0 To 1 ' 2 V_In
            For N2_Vb = 0 To 1
                NbTub = NbTub + 1
                ' Mirror of the B-to-A case: the matching B inlet must be closed and both A
                ' outlets closed.
                If Not (Vanne_In_A(N1_Vb).Closed) And Not Vanne_Out_B(N2_Vb).Closed And Vanne_In_B(N1_Vb).Closed Then
                    If Vanne_Out_A(0).Closed And Vanne_Out_A(1).Closed Then
                        sValvePaths(NbTub) = "Vanne_In_A" + CStr(N1_Vb) + "-" + "Vanne_Out_B" + CStr(N2_Vb)
                    End If
                End If
                NbTub = NbTub + 1
                If Not (Vanne_In_A(N1_Vb).Closed) And Not Vanne_Out_A(N2_Vb).Closed Then
                    If Vanne_Out_A(N1_Vb).Closed Or (N2_Vb = N1_Vb) Then
                        sValvePaths(NbTub) = "Vanne_In_A" + CStr(N1_Vb) + "-" + "Vanne_Out_A" + CStr(N2_Vb)
                    End If
                End If
            Next N2_Vb
        Next N1_Vb
        '---------------------------------------------
        Dim Temp As String
        Temp = Join(sValvePaths, vbTab)
        ' With no open path the method ends here, so the tubing stays cleared and the arrows stay
        ' hidden.
        If Replace(Temp, vbTab, "") = "" Then
            Exit Sub
        End If

        '--------------------------------------------
        For I = 1 To 16
            For J = 0 To 13
                With Me.Tubing(J)
                    ' One Tag may hold several path names, so one tubing can be reached by more
                    ' than one path.
                    If InStr(.Tag, sValvePaths(I)) > 0 Then
                        For N1_Vb = 0 To 1 ' 2 V_In
                            If InStr(sValvePaths(I), "Vanne_In_B" + CStr(N1_Vb)) > 0 Then
                                ' Inlet 0 sets bit 1 and inlet 1 sets bit 2; the test stops the
                                ' same bit being added twice. Two paths from inlet 0 leave 1, and
                                ' paths from both inlets give 3.
                                If (.FluidsNb And (N1_Vb + 1)) = 0 Then
                                    .FluidsNb = .FluidsNb + N1_Vb + 1
                                End If
                            End If
                            If InStr(sValvePaths(I), "Vanne_In_A" + CStr(N1_Vb)) > 0 Then
                                If (.FluidsNb And (N1_Vb + 1)) = 0 Then
                                    .FluidsNb = .FluidsNb + N1_Vb + 1
                                End If
                            End If
                        Next N1_Vb
                    End If
                End With
            Next J
        Next I

        '---------------------------------------------
        ' Actualizing Tub_Embout To Tub_Sep 
        Dim Un_Tub_Emb, Un_Tub_Sep As Tubing
        For I = 0 To 1
            ' I=0 gives IFlag 5, so Tub_Embout(0) merges Tubing(5) and Tubing(12); I=1 gives 3, so
            ' Tub_Embout(1) merges Tubing(3) and Tubing(10).
            IFlag = 5 - I * 2
            Un_Tub_Emb = Tub_Embout(I)
            If Me.Tubing(IFlag).FluidsNb >= 0 Then Un_Tub_Emb.FluidsNb = Me.Tubing(IFlag).FluidsNb
            ' The second value is added only when it differs, so 1 with 2 gives 3 and 1 with 1
            ' stays 1.
            If Un_Tub_Emb.FluidsNb <> Me.Tubing(IFlag + 7).FluidsNb Then Un_Tub_Emb.FluidsNb = Un_Tub_Emb.FluidsNb + Me.Tubing(IFlag + 7).FluidsNb
        Next I

        '---------------------------------------------
        ' Actualizing Tub_Sep
        For IFlag = 0 To 7 Step 7
            For N1_Vb = 0 To 1 ' 2 V_In
                ' For IFlag 0, Tub_Sep 0, 1, 4 and 5 copy Tubing(1) and Tub_Sep 2 and 3 copy
                ' Tubing(6). For IFlag 7, Tub_Sep 7, 8, 11 and 12 copy Tubing(8) and Tub_Sep 9 and
                ' 10 copy Tubing(13).
                Un_Tub_Emb = Tub_Sep(N1_Vb + IFlag)
                Un_Tub_Emb.FluidsNb = Tubing(1 + IFlag).FluidsNb
                Tub_Sep(N1_Vb + 4 + IFlag).FluidsNb = Un_Tub_Emb.FluidsNb
                Un_Tub_Sep = Tub_Sep(N1_Vb + 2 + IFlag)
                Un_Tub_Sep.FluidsNb = Tubing(6 + IFlag).FluidsNb
            Next N1_Vb
            ' This must follow the inner loop: it overwrites Tub_Sep(4+IFlag) with
            ' Tub_Sep(1+IFlag) merged with Tub_Sep(3+IFlag), then copies the result to
            ' Tub_Sep(5+IFlag).
            Un_Tub_Emb = Tub_Sep(4 + IFlag)
            Un_Tub_Emb.FluidsNb = Tub_Sep(1 + IFlag).FluidsNb
            If Un_Tub_Emb.FluidsNb <> Tub_Sep(3 + IFlag).FluidsNb Then Un_Tub_Emb.FluidsNb = Un_Tub_Emb.FluidsNb + Tub_Sep(3 + IFlag).FluidsNb
            Tub_Sep(5 + IFlag).FluidsNb = Un_Tub_Emb.FluidsNb
        Next IFlag
        Dim tempTub_Sep As Tubing
        ' Tub_Sep(6) joins the two halves by merging Tub_Sep(5) with Tub_Sep(12), so both loop
        ' passes must be done first.
        tempTub_Sep = Tub_Sep(6)
        tempTub_Sep.FluidsNb = Tub_Sep(5).FluidsNb
        If tempTub_Sep.FluidsNb <> Tub_Sep(12).FluidsNb Then tempTub_Sep.FluidsNb = tempTub_Sep.FluidsNb + Tub_Sep(12).FluidsNb
        tempTub_Sep = Nothing
        '---------------------------------------------
        If InStr(Temp, "Vanne_In_B", CompareMethod.Text) > 0 And InStr(Temp, "Vanne_In_A", CompareMethod.Text) = 0 Then
            I = CInt(Tub_Embout(1).FluidsNb)
            IN_Set(0) = Tub_Embout(0).FluidsNb > 0
            IN_Set(1) = False
        ElseIf InStr(Temp, "Vanne_In_A", CompareMethod.Text) > 0 And InStr(Temp, "Vanne_In_B", CompareMethod.Text) = 0 Then 'Vanne_In_A01
            I = CInt(Tub_Embout(0).FluidsNb)
            IN_Set(1) = Tub_Embout(1).FluidsNb > 0
            IN_Set(0) = False
        ElseIf InStr(Temp, "Vanne_In_B", CompareMethod.Text) > 0 And InStr(Temp, "Vanne_In_A", CompareMethod.Text) > 0 Then
            ' When both inlet families are open, the outlet family that is present decides which
            ' Tub_Embout is used.
            If InStr(Temp, "Vanne_Out_B", CompareMethod.Text) > 0 And InStr(Temp, "Vanne_Out_A", CompareMethod.Text) = 0 Then
                I = CInt(Tub_Embout(0).FluidsNb)
                IN_Set(1) = Tub_Embout(1).FluidsNb > 0
                IN_Set(0) = False
            End If
            If InStr(Temp, "Vanne_Out_A", CompareMethod.Text) > 0 And InStr(Temp, "Vanne_Out_B", CompareMethod.Text) = 0 Then
                I = CInt(Tub_Embout(1).FluidsNb)
                IN_Set(0) = Tub_Embout(0).FluidsNb > 0
                IN_Set(1) = False
            End If
        End If
        ' If no branch sets I, it still holds 2 from the Tub_Embout loop and both IN_Set are
        ' False, so ArrowFluide(2) loses both heads. I=0 changes no arrow, and 3 (both inlets)
        ' sets both arrows.
        Select Case I
            Case 1, 2
                ArrowFluide(I).Head0 = IN_Set(0)
                ArrowFluide(I).Head1 = IN_Set(1)
            Case Is > 2
                For N1_Vb = 1 To 2
                    ArrowFluide(N1_Vb).Head0 = IN_Set(0)
                    ArrowFluide(N1_Vb).Head1 = IN_Set(1)
                Next N1_Vb
        End Select
        For N1_Vb = 1 To 2
            With ArrowFluide(N1_Vb)
                .Visible = .Head0 Or .Head1
            End With
        Next N1_Vb
    End Sub

    ''' <summary>
    ''' Writes the name, unit and formatted value of each channel into its frame and text box,
    ''' keeping Navigation.Flag_ActualiseFrames True while it runs.
    ''' </summary>
    Public Sub Actualise_Frames()
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True
        Dim I As Short
        Dim sName, sText, Unit As String
        Dim ValueU, ValueSI, Factor, ShiftUnitU, ShiftUnitSI As Double

        For I = 1 To DAQ.Total_NumberChannels
            With Channel(I)
                ' Under Option Compare Text this matches "Celsius" in any case.
                If (.Value_U = "celsius") Then
                    Unit = "°C"
                Else
                    Unit = .Value_U
                End If
                Factor = Factor_Unit(.TypeMeasure, .Value_U)
                ' A factor of zero or less would make the division below meaningless, so the unit
                ' is shown as an error and the raw SI value is shown instead.
                If Factor <= 0 Then
                    Unit = "error in unit" : Factor = 1
                End If
                If (.Actif = True) Then
                    sName = .Name + " (" + Unit + ")"
                    ValueSI = Channel(I).Value_SI
                    ' For example, Value_SI 10 with Factor 2 and shift 1 shows 4.
                    ValueU = ValueSI / Factor
                    ShiftUnitU = Shift_Unit(.TypeMeasure, .Value_U)
                    ValueU = ValueU - ShiftUnitU
                    sText = Format(ValueU, .Value_F)
                Else
                    sName = .Name
                    sText = ""
                End If
                ' Only channels 1 to 6 have controls; any later channel is converted but not
                ' shown.
                Select Case I
                    Case 1, 2
                        FramePompe(I - 1).Text = sName
                        txtPompe(I - 1).Text = sText
                        ' The channel's format string is stored with the text box as well as being
                        ' used for sText.
                        txtPompe(I - 1).AccessibleDescription = .Value_F
                        txtPompe(I - 1).Visible = .Actif
                    Case 3, 4
                        FrameP(I - 3).Text = sName
                        txtP(I - 3).Text = sText
                        txtP(I - 3).AccessibleDescription = .Value_F
                        txtP(I - 3).Visible = .Actif
                    Case 5
                        FrameSeparateur.Text = sName
                        txtSeparateur.Text = sText
                        txtSeparateur.AccessibleDescription = .Value_F
                        txtSeparateur.Visible = .Actif
                    Case 6
                        FrameTemp.Text = sName
                        txtTemp.Text = sText
                        txtTemp.AccessibleDescription = .Value_F
                        txtTemp.Visible = .Actif
                End Select
            End With
        Next I
        GEN_Defaut.Navigation.Flag_ActualiseFrames = False
    End Sub

    ''' <summary>
    ''' Polls the digital input, updates the valve flags and redraws the tubing only when the input
    ''' word has changed.
    ''' </summary>
    Private Sub TimerLabCon_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerLabCon.Tick
        Dim I As Short
        Dim dataR As Short
        Dim e As Integer
        Dim Same As Boolean

        ' Any nonzero return code turns the timer off, so polling stays stopped until something
        ' turns it on again.
        e = cbDIn(0, 1, dataR)
        If e Then
            TimerLabCon.Enabled = False
            Exit Sub
        End If
        With Digital_IO
            For I = 0 To .NbBit - 1
                ' Each Bit holds dataR masked by 2^I, so it is nonzero exactly when that bit is
                ' set. For example, dataR 5 gives Bit(0)=1, Bit(1)=0 and Bit(2)=4.
                .Bit(I) = dataR And CLng(System.Math.Pow(2, I))
            Next I
            '---------------------------------------------
            For I = 0 To 1
                ' Each valve index uses a block of four bits; for example, dataR 1 closes only
                ' Vanne_In_B(0).
                Vanne_In_B(I).Closed = (.Bit(0 + 4 * I))   ' 0,4,8,12
                Vanne_Out_B(I).Closed = (.Bit(1 + 4 * I)) ' 1,5,9,13
                Vanne_In_A(I).Closed = (.Bit(2 + 4 * I))    ' 2,6,10,14
                Vanne_Out_A(I).Closed = (.Bit(3 + 4 * I))  ' 3,7,11,15
            Next
            '---------------------------------------------
            ' To avoid problems due to intempestive changes
            Same = dataR = .Value
            '  allow to have a little effect (1 more cycle), the fluid change
            If Not Same Then Actualise_Tubing()

            ' Stored after the comparison, so the next tick compares its word with this one; the
            ' Closed flags are still updated on every tick.
            .Value = dataR
        End With

    End Sub
End Class
