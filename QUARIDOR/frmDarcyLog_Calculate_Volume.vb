' Extracts a pressure-versus-time series from VAR_DataPoints(2), picks a time window either by
' hand or from the first pressure drop, and builds a reduced series in VAR_DataPoints(3). That
' series holds elapsed time against pressure, starting from a plateau pressure. A linear fit and a
' graph on frmDarcyLog_Home follow, and a second button passes the volume calculation to the home
' form. Settings live on Cuttings: Actualise_Frames writes them into the controls, and
' Validate_Renamed reads the controls back, converting between the chosen unit and SI with
' Factor_Unit. Navigation.Flag_ActualiseFrames is raised while controls are filled, so their
' change and validating handlers do not write half-filled values back.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Friend Class frmDarcyLog_Calculate_Volume
	Inherits System.Windows.Forms.Form
	
	
    ''' <summary>
    ''' Stores the key and modifier state for FormClosing to read; KeyData \ &amp;H10000 moves the
    ''' modifier bits down, so Shift=1, Ctrl=2, Alt=4 (Ctrl+X gives &amp;H20058 \ &amp;H10000 = 2)
    ''' and And 7 keeps just those three.
    ''' </summary>
    Private Sub frmCUT_Calculate_Volume_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = (Shift And 7)
    End Sub

    ''' <summary>
    ''' Clearing both flags on release keeps a modifier from an earlier key press from changing what
    ''' a later close does.
    ''' </summary>
    Private Sub frmCUT_Calculate_Volume_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
    Private Sub frmCUT_Calculate_Volume_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        KeyPreview = True
        ' Position comes from saved settings, defaulting to 714 and 0; width and height are saved
        ' at close but fixed below rather than restored.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CUT_ExperimentLeft", 714.0))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CUT_ExperimentTop", 0))

        Me.Width = 265
        Me.Height = 340

        ' Pulls the form back if the saved position lies past the main window, e.g. Top 900 with
        ' Main_Height 1000 gives 1067 > 1000, so Top becomes 20.
        If Top + 167 > GEN_Info.Main_Height Then Top = 20
        If Left + 67 > GEN_Info.Main_Width Then Left = 67

        UpdateFrameFont(Me)
        cmdPressure.BackColor = Color_Calculate
        cmdVolume.BackColor = Color_Calculate
        ' Marks the form as open in the navigation table; FormClosed clears the same entry.
        Navigation.Feuille_Visible(FORM_DARCY_LOG_DISSOL_CALCULATEVOLUME) = True
    End Sub
    Private Sub frmCUT_Calculate_Volume_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Bounds are saved only in the normal window state, since minimized or maximized bounds
        ' are not the user's placement.
        If Not Me.WindowState = System.Windows.Forms.FormWindowState.Minimized And Not Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_ExperimentLeft", Me.Left)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_ExperimentTop", Me.Top)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_ExperimentWidth", Me.Width)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_ExperimentHeight", Me.Height)
        End If
        Navigation.Feuille_Visible(FORM_DARCY_LOG_DISSOL_CALCULATEVOLUME) = False
    End Sub
    Private Sub frmCUT_Calculate_Volume_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' When the user closes the window with Ctrl alone held (Flag_KeyShift exactly 2), the
        ' permanent screen clean-up also runs; the flag is then reset, and Cancel is written back
        ' unchanged, so the close always proceeds.
        If (UnloadMode = CloseReason.UserClosing) Then
            Select Case Navigation.Flag_KeyShift
                Case 2
                    GEN_Nettoyage_Ecran_Perm()
                Case Else
            End Select
            Navigation.Flag_KeyShift = 0
        End If

        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Each value is shown as its SI value divided by the factor of its stored unit, formatted with
    ''' its stored format string. With a factor of 1000, an SI value of 2500 shows as 2.5. The
    ''' format string is also parked in AccessibleDescription so Actualise_Format can copy it back.
    ''' </summary>
    Sub Actualise_Frames()

        ' A failing step is skipped and the rest still run, so Flag_ActualiseFrames is always
        ' lowered at the end.
        On Error Resume Next

        Navigation.Flag_ActualiseFrames = True

        ' The check box takes -Manip_Auto_Interval because True is -1 in VB: True shows as 1
        ' (Checked), False as 0. An empty unit is replaced by bar or s and written back into
        ' Cuttings.
        With Cuttings

            'pressure calc
            checkAuto_Interval.CheckState = -.Manip_Auto_Interval
            GEN_Combo_Unit(cboAuto_DP, "pressure")
            If .Manip_Auto_DP_U = "" Then .Manip_Auto_DP_U = "bar"
            cboAuto_DP.Text = .Manip_Auto_DP_U
            txtAuto_DP.Text = Format(.Manip_Auto_DP_SI / Factor_Unit("pressure", .Manip_Auto_DP_U), .Manip_Auto_DP_F)
            txtAuto_DP.AccessibleDescription = .Manip_Auto_DP_F
            GEN_Combo_Unit(cboUnit_Time, "time")
            If .Manip_Temps_U = "" Then .Manip_Temps_U = "s"
            cboUnit_Time.Text = .Manip_Temps_U
            txtInitialT.Text = Format(.Manip_Temps_Init_SI / Factor_Unit("time", .Manip_Temps_U), .Manip_Temps_Init_F)
            txtInitialT.AccessibleDescription = .Manip_Temps_Init_F
            txtFinalT.Text = Format(.Manip_Temps_Final_SI / Factor_Unit("time", .Manip_Temps_U), .Manip_Temps_Final_F)
            txtFinalT.AccessibleDescription = .Manip_Temps_Final_F
            GEN_Combo_Unit(cboUnit_P_Comp, "pressure")
            If .Manip_P_Comp_U = "" Then .Manip_P_Comp_U = "bar"
            cboUnit_P_Comp.Text = .Manip_P_Comp_U
            txtP_Comp.Text = Format(.Manip_P_Comp_SI / Factor_Unit("pressure", .Manip_P_Comp_U), .Manip_P_Comp_F)
            txtP_Comp.AccessibleDescription = .Manip_P_Comp_F
            GEN_Combo_Unit(cboUnit_Patm, "pressure")
            If .Manip_P_Atm_U = "" Then .Manip_P_Atm_U = "bar"
            cboUnit_Patm.Text = .Manip_P_Atm_U
            txtPatm.Text = Format(.Manip_P_Atm_SI / Factor_Unit("pressure", .Manip_P_Atm_U), .Manip_P_Atm_F)
            txtPatm.AccessibleDescription = .Manip_P_Atm_F

        End With

        Navigation.Flag_ActualiseFrames = False
    End Sub
    ''' <summary>
    ''' Copies each box's format string back to Cuttings; Validate_Renamed calls this before
    ''' Actualise_Frames, so formats survive the refill.
    ''' </summary>
    Sub Actualise_Format()

        With Cuttings

            .Manip_Auto_DP_F = txtAuto_DP.AccessibleDescription
            .Manip_Temps_Init_F = txtInitialT.AccessibleDescription
            .Manip_Temps_Final_F = txtFinalT.AccessibleDescription
            .Manip_P_Comp_F = txtP_Comp.AccessibleDescription
            .Manip_P_Atm_F = txtPatm.AccessibleDescription

        End With

    End Sub

    ''' <summary>
    ''' In manual mode the final time must exceed the initial one. In automatic mode
    ''' Automatic_Interval overwrites both times from the data before the calculation.
    ''' </summary>
    Private Sub cmdPressure_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPressure.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Navigation.Modif = True
        With Cuttings

            If Not .Manip_Auto_Interval Then
                If .Manip_Temps_Final_SI <= .Manip_Temps_Init_SI Then
                    MsgBox("error: time interval is not defined")
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
            End If
            If .Manip_Auto_Interval Then
                Automatic_Interval()
            End If

            VAR_InfoProperties(1).Analytical_Type = ""

            Calcul_Pressure()
        End With

        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Column 1 of a series holds time and column 2 pressure, indexed by point from 1. The result
    ''' replaces series 3 entirely.
    ''' </summary>
    Private Sub Calcul_Pressure()

        Navigation.Modif = True


        Dim Value As Boolean
        Dim Npoints_in, NpointsTemps, NpointsPression As Integer
        Dim Npoints_out, Npoints_Sum, Temps_min_Position, Temps_max_Position As Integer
        Dim dP, P_min, P_max As Double
        Dim Temps As Double
        Dim DeltaTemps, Temps_Init, Temps_Final As Double
        Dim Debit As Double
        Dim Debit_Sum As Double
        Dim flag_Neg As Boolean

        flag_Neg = False

        NpointsPression = VAR_DataPoints(2).NbPoints

        ' With no loaded points the routine stops before touching series 3 or Cuttings.
        If NpointsPression = 0 Then
            MsgBox("error : no data points, load data first")
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' Finds the last point at or before the initial time: times 0,1,2,3 with an initial time
        ' of 1.5 stop at index 3 and keep index 2. If no point exceeds it, the position stays 1.
        Temps_min_Position = 1

        Temps = VAR_DataPoints(2).Values_SI(1, 1)

        For Npoints_out = 2 To NpointsPression
            If VAR_DataPoints(2).Values_SI(1, Npoints_out) > Cuttings.Manip_Temps_Init_SI Then
                Temps_min_Position = Npoints_out - 1
                Exit For
            End If
        Next Npoints_out

        Temps_Init = VAR_DataPoints(2).Values_SI(1, Temps_min_Position)
        P_min = VAR_DataPoints(2).Values_SI(2, Temps_min_Position)

        ' Finds the first point at or after the final time. If none reaches it the position stays
        ' 1, and the loop below then adds no points.
        Temps_max_Position = 1

        Temps = VAR_DataPoints(2).Values_SI(1, 1)

        For Npoints_out = 2 To NpointsPression
            If VAR_DataPoints(2).Values_SI(1, Npoints_out) >= Cuttings.Manip_Temps_Final_SI Then
                Temps_max_Position = Npoints_out
                Exit For
            End If
        Next Npoints_out

        Temps_Final = VAR_DataPoints(2).Values_SI(1, Temps_max_Position)
        P_max = VAR_DataPoints(2).Values_SI(2, Temps_max_Position)

        ' Plateau pressure is the mean of up to 10 points ending at the start point and walking
        ' backward. Start index 4 averages points 4,3,2,1, e.g. 10,10,12,8 gives 10. A point below
        ' a tenth of P_min jumps past the mean, leaving P_min as the start point's own value.
        Npoints_Sum = 10

        If Temps_min_Position < 10 Then Npoints_Sum = Temps_min_Position
        Debit_Sum = 0
        'si amplitude est <1 on garde Pmin = la pression sur le plateau
        For Npoints_out = 1 To Npoints_Sum
            Debit = VAR_DataPoints(2).Values_SI(2, (Temps_min_Position - Npoints_out + 1))
            Debit_Sum = Debit_Sum + Debit
            If Debit < (P_min / 10) Then GoTo then0
        Next Npoints_out


        'si on arrive ici : amplitude est >1
        P_min = Debit_Sum / Npoints_Sum


then0:

        Cuttings.Manip_P_Comp_SI = P_min

        Indice = 3


        'set number of valid points in the stabilization regime to zero
        Npoints_in = 1
        VAR_DataPoints(3).NbPoints = 1
        ReDim VAR_DataPoints(3).Values_SI(3, 1)

        'First point for flow = 0 and pressure value corresponding to
        'stabilisation regime (and delta P = amplit.)
        VAR_DataPoints(3).Values_SI(1, 1) = 0
        VAR_DataPoints(3).Values_SI(2, 1) = P_min

        Npoints_Sum = 0
        DeltaTemps = 0
        Debit_Sum = 0

        ' dP here is elapsed time since the start point, not a pressure difference. Negative
        ' pressures are skipped and reported once after the loop.
        For Npoints_out = (Temps_min_Position + 1) To Temps_max_Position
            dP = VAR_DataPoints(2).Values_SI(1, Npoints_out) - Temps_Init
            Debit = VAR_DataPoints(2).Values_SI(2, Npoints_out)
            If Debit < 0 Then
                flag_Neg = True
                GoTo new01
            End If

            ' The first Remove_N points after the start are dropped.
            If Npoints_out <= (Cuttings.Remove_N + Temps_min_Position) Then
                Debug.Print("1")
            Else
                ' Without averaging, each remaining point is added as it is.
                If Not Cuttings.Manip_Average Then
                    Debit_Sum = Debit
                    DeltaTemps = dP
                Else
                    ' With averaging, points collect until their count reaches the threshold for
                    ' the elapsed-time band (≤0.1, to 1, to 10, to 100, above 100), then their
                    ' mean time and pressure become one point. With Manip_Average_1 = 3, points at
                    ' 2,3,4 s with pressures 9,8,7 add (3, 8). A group crossing a band uses the
                    ' last point's band, and a leftover group at the end is never added.
                    If dP <= 10 ^ -1 Then
                        Debug.Print("1")
                        Npoints_Sum = Npoints_Sum + 1
                        DeltaTemps = DeltaTemps + dP
                        Debit_Sum = Debit_Sum + Debit
                        If Npoints_Sum < Cuttings.Manip_Average_0 Then
                            GoTo new01
                        Else
                            DeltaTemps = DeltaTemps / Npoints_Sum
                            Debit_Sum = Debit_Sum / Npoints_Sum
                            Npoints_Sum = 0
                        End If
                    ElseIf dP > 10 ^ -1 And dP <= 1 Then
                        Debug.Print("2")
                        Npoints_Sum = Npoints_Sum + 1
                        DeltaTemps = DeltaTemps + dP
                        Debit_Sum = Debit_Sum + Debit
                        If Npoints_Sum < Cuttings.Manip_Average_01 Then
                            GoTo new01
                        Else
                            DeltaTemps = DeltaTemps / Npoints_Sum
                            Debit_Sum = Debit_Sum / Npoints_Sum
                            Npoints_Sum = 0
                        End If
                    ElseIf dP > 1 And dP <= 10 Then
                        Debug.Print("3")
                        Npoints_Sum = Npoints_Sum + 1
                        DeltaTemps = DeltaTemps + dP
                        Debit_Sum = Debit_Sum + Debit
                        If Npoints_Sum < Cuttings.Manip_Average_1 Then
                            GoTo new01
                        Else
                            DeltaTemps = DeltaTemps / Npoints_Sum
                            Debit_Sum = Debit_Sum / Npoints_Sum
                            Npoints_Sum = 0
                        End If
                    ElseIf dP > 10 And dP <= 100 Then
                        Debug.Print("4")
                        Npoints_Sum = Npoints_Sum + 1
                        DeltaTemps = DeltaTemps + dP
                        Debit_Sum = Debit_Sum + Debit
                        If Npoints_Sum < Cuttings.Manip_Average_10 Then
                            GoTo new01
                        Else
                            DeltaTemps = DeltaTemps / Npoints_Sum
                            Debit_Sum = Debit_Sum / Npoints_Sum
                            Npoints_Sum = 0
                        End If
                    ElseIf dP > 100 Then
                        Debug.Print("5")
                        Npoints_Sum = Npoints_Sum + 1
                        DeltaTemps = DeltaTemps + dP
                        Debit_Sum = Debit_Sum + Debit
                        If Npoints_Sum < Cuttings.Manip_Average_100 Then
                            GoTo new01
                        Else
                            DeltaTemps = DeltaTemps / Npoints_Sum
                            Debit_Sum = Debit_Sum / Npoints_Sum
                            Npoints_Sum = 0
                        End If
                    Else
                        Debug.Print("error")
                    End If

                End If

                ' Point index is the last array dimension because ReDim Preserve can only grow the
                ' last dimension.
                Npoints_in = Npoints_in + 1
                VAR_DataPoints(3).NbPoints = Npoints_in
                ReDim Preserve VAR_DataPoints(3).Values_SI(3, Npoints_in)
                VAR_DataPoints(3).Values_SI(1, Npoints_in) = DeltaTemps
                VAR_DataPoints(3).Values_SI(2, Npoints_in) = Debit_Sum
                VAR_DataPoints(3).Values_SI(3, Npoints_in) = 1

                DeltaTemps = 0
                Debit_Sum = 0

            End If
new01:

        Next Npoints_out

        If flag_Neg Then
            MsgBox(" warning: negative pressure value have been removed")

        End If

        ' The analytical type of entry 3 is set to linear before the linear-fit routine runs, with
        ' Indice at 3 for the shared min/max, edit-point and fit calls.
        Indice = 3

        DataPoints_MinMax()

        GEN_DataPoints_to_EditPoints()


        VAR_InfoProperties(Indice).Analytical_Type = "linear"

        GEN_CalculFit_Linear()


        Actualise_Frames()

        ' Reads point 1 of series 3, which was set to the plateau pressure above.
        Cuttings.Manip_P_Comp_SI = VAR_DataPoints(3).Values_SI(2, 1)

        Indice = 3
        ' Graph 3 is flagged visible and renamed before the home form is asked to draw.
        VAR_DisplayGraph_XY(Indice).Visible = True
        VAR_DisplayGraph_XY(Indice).Datapoints_Renamed = True


        ' DESSIN
        frmDarcyLog_Home.CUT_Lance_Graph_XY()

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Scans consecutive pairs; at the first drop larger than Manip_Auto_DP_SI the earlier point's
    ''' time becomes the initial time. Pressures 10,10,7 with a threshold of 2 drop 3 at index 3, so
    ''' point 2's time is used. With no such drop the initial time is left unchanged. The final time
    ''' is always the last point's time.
    ''' </summary>
    Private Sub Automatic_Interval()
        Dim DP_Interv As Double
        Dim index, Npoints As Integer
        Dim Pm1, Pb, T0m1, T0b As Double

        DP_Interv = Cuttings.Manip_Auto_DP_SI

        Npoints = VAR_DataPoints(2).NbPoints

        If Npoints = 0 Then
            MsgBox("error : no data points, load data first")
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        Pb = VAR_DataPoints(2).Values_SI(2, 1)
        T0b = VAR_DataPoints(2).Values_SI(1, 1)

        For index = 2 To VAR_DataPoints(2).NbPoints
            T0m1 = VAR_DataPoints(2).Values_SI(1, index)
            Pm1 = VAR_DataPoints(2).Values_SI(2, index)
            If (Pb - Pm1) > DP_Interv Then
                Cuttings.Manip_Temps_Init_SI = T0b
                Exit For
            End If
            T0b = T0m1
            Pb = Pm1
        Next index

        index = VAR_DataPoints(2).NbPoints
        Cuttings.Manip_Temps_Final_SI = VAR_DataPoints(2).Values_SI(1, index)
    End Sub
	
	''' <summary>
	''' Calibration starts at 0 and is read after CUT_VolumeRessort, so the check below passes only
	''' if that call sets it.
	''' </summary>
	Private Sub cmdVolume_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVolume.Click
		Dim Npoints As Integer
        Dim Calibration, Dimension As Double
		Dim Data As Boolean
		Dim Message As String = ""
        Navigation.Modif = True
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Indice = 4
        With Cuttings
            Data = True
            Dimension = 1000000
            frmDarcyLog_Home.CUT_VolumeRessort(Dimension, Calibration, Data)


            ' Each error path jumps to nocalib2 so the wait cursor is reset.
            If Calibration < 10 ^ -10 Then
                MsgBox("error in calibration units or missing calibration")
                GoTo nocalib2
            End If

            Npoints = VAR_DataPoints(3).NbPoints

            If Npoints = 0 Then
                MsgBox("error: no data points")
                GoTo nocalib2
            End If
            ' The compression pressure is in SI, so any value under 100 is treated as not entered.
            If .Manip_P_Comp_SI < 100 Then
                Message = "error: initial pressure is not defined. Enter the value in the experimental window"
                MsgBox(Message)
                GoTo nocalib2
            End If

            ' Graphs 2 to 4 are hidden before the home form recalculates the volume data and its
            ' corrected form.
            VAR_DisplayGraph_XY(2).Visible = False
            VAR_DisplayGraph_XY(3).Visible = False
            VAR_DisplayGraph_XY(4).Visible = False


            frmDarcyLog_Home.CUT_Calcul_VolumeData()

            frmDarcyLog_Home.CUT_Calcul_Volume_Corrige()

            System.Windows.Forms.Cursor.Current = Cursors.Default

        End With

        Exit Sub

nocalib2:
        System.Windows.Forms.Cursor.Current = Cursors.Default


    End Sub

    ''' <summary>
    ''' Unit and check-box changes are ignored while Actualise_Frames fills controls or while
    ''' Flag_Initialization is raised; otherwise the whole form is read back.
    ''' </summary>
    Private Sub cboAuto_DP_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAuto_DP.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub

    Private Sub cboUnit_P_Comp_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_P_Comp.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub

    Private Sub cboUnit_Patm_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Patm.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub

    Private Sub cboUnit_Time_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Time.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub

    Private Sub checkAuto_Interval_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkAuto_Interval.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Validate_Renamed()
    End Sub
	
    ''' <summary>
    ''' Reads every control into Cuttings, then refills the controls so they show the stored values
    ''' in their stored formats.
    ''' </summary>
    Sub Validate_Renamed()

        Dim Changement As Boolean = False

        On Error GoTo final

        Navigation.Modif = True

        With Cuttings

            ' The check box state is negated back: Checked (1) becomes -1, which is True.
            .Manip_Auto_Interval = -checkAuto_Interval.CheckState
            .Manip_Auto_DP_U = cboAuto_DP.Text
            ' Empty or non-numeric text makes Double.Parse jump to final, and boxes read before it
            ' keep their new values. Each box is multiplied by its currently selected unit factor,
            ' so after a unit change the shown number is kept and the SI value changes.
            .Manip_Auto_DP_SI = Double.Parse(txtAuto_DP.Text) * Factor_Unit("pressure", .Manip_Auto_DP_U)
            .Manip_Temps_U = cboUnit_Time.Text
            .Manip_Temps_Init_SI = Double.Parse(txtInitialT.Text) * Factor_Unit("time", .Manip_Temps_U)
            .Manip_Temps_Final_SI = Double.Parse(txtFinalT.Text) * Factor_Unit("time", .Manip_Temps_U)
            .Manip_P_Comp_U = cboUnit_P_Comp.Text
            .Manip_P_Comp_SI = Double.Parse(txtP_Comp.Text) * Factor_Unit("pressure", .Manip_P_Comp_U)
            .Manip_P_Atm_U = cboUnit_Patm.Text
            .Manip_P_Atm_SI = Double.Parse(txtPatm.Text) * Factor_Unit("pressure", .Manip_P_Atm_U)

            ' Format strings must be copied back before Actualise_Frames, which formats with the
            ' values held in Cuttings.
            Actualise_Format()

            Actualise_Frames()

        End With

        Exit Sub

final:
        ' Fields read before the failing box keep their new values; nothing is refreshed on this
        ' path.
        MsgBox("error: missing or non numeric data", MsgBoxStyle.OkOnly)
    End Sub
	
	''' <summary>
	''' Flag_Initialization is raised only while the dissolution form is shown. After activation,
	''' its controls are filled by its own Actualise_Frames.
	''' </summary>
	Private Sub cmdDissCorrection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDissCorrection.Click
		Navigation.Flag_Initialization = True
        frmDarcyLog_Dissolution.Show()
		Navigation.Flag_Initialization = False
        frmDarcyLog_Dissolution.Activate()
        frmDarcyLog_Dissolution.Actualise_Frames()
	End Sub

    ''' <summary>
    ''' Text boxes, unlike the combos, do not check Flag_Initialization; leaving any box reads the
    ''' whole form back.
    ''' </summary>
    Private Sub txtAuto_DP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAuto_DP.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtInitialT_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtInitialT.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtFinalT_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFinalT.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtP_Comp_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtP_Comp.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPatm_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPatm.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
End Class
