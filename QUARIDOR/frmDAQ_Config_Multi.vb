' Edits the settings of one acquisition board's block of nine channels in the shared Channel array
' and writes them back, along with the display and record point counts and the three automatic
' record periods. Row 1 of each channel column comes from the designer, and Load_Controls clones
' it into rows 2 to 9. Edits go through Validate_Renamed, which copies the controls into Channel
' and DAQ and then calls Actualise_Frames to redraw them. While Actualise_Frames runs,
' Navigation.Flag_ActualiseFrames is set so the change handlers do not re-validate. A separate
' calibration path averages live readings per channel in globChannel with TimerCalc_a_b and fits a
' and b from a min and a max point.
Option Compare Text
Option Strict Off
Option Explicit On
Partial Friend Class frmDAQ_Config_Multi
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Count of timer ticks summed since the current min or max run started; the Stop branch
	''' divides the summed volts by it.
	''' </summary>
	Private globNbRecord As Integer
	''' <summary>
	''' Working copies for calibration, indexed 1 to 9 by form row (element 0 is allocated but not
	''' used). Actif mirrors the row's calculation checkbox, Value_SI accumulates volts during a
	''' run, and Cal_MinMax holds the averaged min (0) and max (1) readings.
	''' </summary>
	Private globChannel() As DAQ_Misc.DAQ_Channel
	''' <summary>
	''' True while at least one calculation checkbox is checked; it enables the three calc buttons
	''' and the two Y text boxes, and shows FrameCalc_a_b.
	''' </summary>
	Dim globFlag_Enable_Calcul As Boolean
	''' <summary>
	''' False until a min or max run copies Channel into globChannel; anything that clears it forces
	''' a fresh copy on the next run.
	''' </summary>
	Dim globFlag_Calcul_a_b As Boolean
	''' <summary>
	''' Measure type shared by all checked calculation rows, or "" when none is checked; rows of
	''' another type are refused.
	''' </summary>
	Dim globTypeMesure_Calcul_a_b As String
	
    ''' <summary>
    ''' Filled in Load from the designer controls by name. The per-channel arrays are indexed 1 to 9
    ''' by form row, the Rec arrays 0 to 2, txtCalc_a_b 0 (min) and 1 (max), and cmdCalc 0 (min), 1
    ''' (max) and 2 (calculate).
    ''' </summary>
    Public Check_Cal_Calculation() As CheckBox
    Public cboGain_Channel() As ComboBox
    Public cboType_Channel() As ComboBox
    Public cboUnit_Cal() As ComboBox
    Public cboUnit_Rec_Period() As ComboBox
    Public cboUnit_Rec_Time() As ComboBox
    Public cbo_Channel() As ComboBox
    Public check_Channel() As CheckBox
    Public cmdCalc() As Button
    Public lblCal() As Label
    Public lblFrameMaxNbPts() As Label
    Public lblPeriodAuto() As Label
    Public lbl_cal() As Label
    Public lblcalc_a_b() As Label
    Public txtCalc_a_b() As TextBox
    Public txtName_Channel() As TextBox
    Public txt_Cal_a() As TextBox
    Public txt_Cal_b() As TextBox
    Public txt_Rec_Period() As TextBox
    Public txt_Rec_Time() As TextBox
	
	''' <summary>
	''' Global Channel indices shown on this form, inclusive; a form row r maps to
	''' Channel(lowChannel + r - 1).
	''' </summary>
	Dim lowChannel As Integer = 1
	Dim hiChannel As Integer = 9
	''' <summary>
	''' Board number passed to cbAIn and cbToEngUnits and stored in each channel's BoardNb; it stays
	''' 0 in demo mode.
	''' </summary>
	Dim DAQBoardNum As Integer
	
    ''' <summary>
    ''' Records the held key and modifiers in Navigation so the FormClosing handler can tell which
    ''' modifier was down.
    ''' </summary>
    Private Sub frmDAQ_Config_Multi_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData carries the modifier flags above the key code, so dividing by &H10000 gives 1
        ' for Shift, 2 for Ctrl and 4 for Alt. Ctrl+A (&H20041) gives 2, and And 7 keeps those
        ' three bits.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7
    End Sub

    ''' <summary>
    ''' Clears the modifier state as soon as any key is released.
    ''' </summary>
    Private Sub frmDAQ_Config_Multi_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    ''' <summary>
    ''' The order matters. The control arrays must exist before Load_Controls clones row 1.
    ''' ActualiseBoard fixes the channel block and board number. Rows 2 to 9 must exist before their
    ''' combos are filled.
    ''' </summary>
    Private Sub frmDAQ_Config_Multi_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True

        Dim i As Short
        Dim ctlArray() As Object

        ' Each InitArray call collects the form's controls whose name carries the prefix into an
        ' array. Load_Controls needs element 1 of every per-channel array as its template.
        ctlArray = InitArray(Me, "_Check_Cal_Calculation_", Nothing)
        ReDim Check_Cal_Calculation(ctlArray.Length - 1)
        Array.Copy(ctlArray, Check_Cal_Calculation, Check_Cal_Calculation.Length)

        ctlArray = InitArray(Me, "_cboGain_Channel_", Nothing)
        ReDim cboGain_Channel(ctlArray.Length - 1)
        Array.Copy(ctlArray, cboGain_Channel, cboGain_Channel.Length)

        ctlArray = InitArray(Me, "_cboType_Channel_", Nothing)
        ReDim cboType_Channel(ctlArray.Length - 1)
        Array.Copy(ctlArray, cboType_Channel, cboType_Channel.Length)

        ctlArray = InitArray(Me, "_cboUnit_Cal_", Nothing)
        ReDim cboUnit_Cal(ctlArray.Length - 1)
        Array.Copy(ctlArray, cboUnit_Cal, cboUnit_Cal.Length)

        ctlArray = InitArray(Me, "_cboUnit_Rec_Period_", Nothing)
        ReDim cboUnit_Rec_Period(ctlArray.Length - 1)
        Array.Copy(ctlArray, cboUnit_Rec_Period, cboUnit_Rec_Period.Length)

        ctlArray = InitArray(Me, "_cboUnit_Rec_Time_", Nothing)
        ReDim cboUnit_Rec_Time(ctlArray.Length - 1)
        Array.Copy(ctlArray, cboUnit_Rec_Time, cboUnit_Rec_Time.Length)

        ctlArray = InitArray(Me, "_cbo_Channel_", Nothing)
        ReDim cbo_Channel(ctlArray.Length - 1)
        Array.Copy(ctlArray, cbo_Channel, cbo_Channel.Length)

        ctlArray = InitArray(Me, "_check_Channel_", Nothing)
        ReDim check_Channel(ctlArray.Length - 1)
        Array.Copy(ctlArray, check_Channel, check_Channel.Length)

        ctlArray = InitArray(Me, "_cmdCalc_", Nothing)
        ReDim cmdCalc(ctlArray.Length - 1)
        Array.Copy(ctlArray, cmdCalc, cmdCalc.Length)

        ctlArray = InitArray(Me, "_lblCal_", Nothing)
        ReDim lblCal(ctlArray.Length - 1)
        Array.Copy(ctlArray, lblCal, lblCal.Length)

        ctlArray = InitArray(Me, "_lblFrameMaxNbPts_", Nothing)
        ReDim lblFrameMaxNbPts(ctlArray.Length - 1)
        Array.Copy(ctlArray, lblFrameMaxNbPts, lblFrameMaxNbPts.Length)

        ctlArray = InitArray(Me, "_lblPeriodAuto_", Nothing)
        ReDim lblPeriodAuto(ctlArray.Length - 1)
        Array.Copy(ctlArray, lblPeriodAuto, lblPeriodAuto.Length)

        ctlArray = InitArray(Me, "_lbl_cal_", Nothing)
        ReDim lbl_cal(ctlArray.Length - 1)
        Array.Copy(ctlArray, lbl_cal, lbl_cal.Length)

        ctlArray = InitArray(Me, "_lblcalc_a_b_", Nothing)
        ReDim lblcalc_a_b(ctlArray.Length - 1)
        Array.Copy(ctlArray, lblcalc_a_b, lblcalc_a_b.Length)

        ctlArray = InitArray(Me, "_txtCalc_a_b_", Nothing)
        ReDim txtCalc_a_b(ctlArray.Length - 1)
        Array.Copy(ctlArray, txtCalc_a_b, txtCalc_a_b.Length)

        ctlArray = InitArray(Me, "_txtName_Channel_", Nothing)
        ReDim txtName_Channel(ctlArray.Length - 1)
        Array.Copy(ctlArray, txtName_Channel, txtName_Channel.Length)

        ctlArray = InitArray(Me, "_txt_Cal_a_", Nothing)
        ReDim txt_Cal_a(ctlArray.Length - 1)
        Array.Copy(ctlArray, txt_Cal_a, txt_Cal_a.Length)

        ctlArray = InitArray(Me, "_txt_Cal_b_", Nothing)
        ReDim txt_Cal_b(ctlArray.Length - 1)
        Array.Copy(ctlArray, txt_Cal_b, txt_Cal_b.Length)

        ctlArray = InitArray(Me, "_txt_Rec_Period_", Nothing)
        ReDim txt_Rec_Period(ctlArray.Length - 1)
        Array.Copy(ctlArray, txt_Rec_Period, txt_Rec_Period.Length)

        ctlArray = InitArray(Me, "_txt_Rec_Time_", Nothing)
        ReDim txt_Rec_Time(ctlArray.Length - 1)
        Array.Copy(ctlArray, txt_Rec_Time, txt_Rec_Time.Length)

        ActualiseBoard()

        ' Restores the saved position, defaulting to 0,0 on first use.
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Config_HomeLeft", CStr(0))))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Config_HomeTop", CStr(0))))
        ' Pulls the window back when it would fall off the main area. With Main_Height 700 and a
        ' saved Top of 600, 600 + 166 > 700, so Top becomes 20.
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66

        ' Load_Controls later recomputes Height from the frame layout.
        Me.Width = 700
        Me.Height = 605

        ' Allocates elements 0 to 9 and initialises rows 1 to 9, the only rows the calibration
        ' code reads.
        ReDim globChannel(9)
        For i = 1 To 9
            globChannel(i).Initialize()
        Next

        globFlag_Enable_Calcul = False
        globFlag_Calcul_a_b = False
        globTypeMesure_Calcul_a_b = ""

        ' Must come before the loop below, which fills the combos of rows 2 to 9 that this call
        ' creates.
        Load_Controls()

        For i = 1 To 9

            combo_DAQ_Channel(cbo_Channel(i))
            combo_DAQ_Gain(cboGain_Channel(i))
            ' Index 1 is turned into gain code 0 by Validate_Renamed, the code Actualise_Frames
            ' shows as "-5/+5V".
            cboGain_Channel(i).SelectedIndex = 1
            combo_DAQ_measure(cboType_Channel(i))

        Next

        ' One period row and one duration row for each of the three automatic record periods.
        For i = 0 To 2

            GEN_Combo_Unit(cboUnit_Rec_Period(i), "time")
            GEN_Combo_Unit(cboUnit_Rec_Time(i), "time")

        Next
    End Sub

    ''' <summary>
    ''' Takes the board number from the text of the home form's board combo, and the channel block
    ''' from that combo's position: nine channels per entry.
    ''' </summary>
    Private Sub ActualiseBoard()

        ' A non-numeric board text makes CInt fail. The message is shown and the board number and
        ' block keep their previous values.
        On Error GoTo L0

        ' Under Option Compare Text this match ignores case. In demo mode the board number keeps
        ' its initial 0 and the channel block its initial 1 to 9.
        If (frmDAQ_home_multi.ComboBoxDAQBoard.Text = "demo") Then Exit Sub
        DAQBoardNum = CInt(frmDAQ_home_multi.ComboBoxDAQBoard.Text)

        Dim selectedIndex As Integer = frmDAQ_home_multi.ComboBoxDAQBoard.SelectedIndex
        ' Selected index 2 gives channels 19 to 27; index 0 gives 1 to 9.
        lowChannel = 1 + 9 * selectedIndex
        hiChannel = 9 + 9 * selectedIndex

        Me.Text = "Channels Configuration - Board " & DAQBoardNum.ToString()

        Exit Sub
L0:
        MsgBox("Error configuring the boards")
    End Sub

    ''' <summary>
    ''' Stores this form's focus code, the same value Validate_Renamed sets after applying changes.
    ''' </summary>
    Private Sub frmDAQ_Config_Multi_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus
        Navigation.Feuille_Focus = 61
    End Sub

    ''' <summary>
    ''' On a user close with Ctrl held (Flag_KeyShift 2 from KeyDown) it calls
    ''' GEN_Nettoyage_Ecran_Perm. Alt (4) does nothing, and the modifier state is cleared either
    ''' way.
    ''' </summary>
    Private Sub frmDAQ_Config_Multi_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            Select Case Navigation.Flag_KeyShift
                Case 2
                    GEN_Nettoyage_Ecran_Perm()
                Case 4
            End Select
            Navigation.Flag_KeyShift = 0
        End If

        ' The cancel flag is written back as it was read, so this handler never stops the close.
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub frmDAQ_Config_Multi_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saves the position only in the normal window state, so minimized or maximized
        ' coordinates never become the next start position.
        If Not (Me.WindowState = System.Windows.Forms.FormWindowState.Minimized) And Not (Me.WindowState = System.Windows.Forms.FormWindowState.Maximized) Then

            SaveSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Config_HomeLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Config_HomeTop", CStr(Me.Top))

        End If
    End Sub

    ''' <summary>
    ''' The Handles clause covers only row 1; Load_Controls attaches this handler to rows 2 to 9
    ''' with AddHandler.
    ''' </summary>
    Private Sub cbo_Channel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cbo_Channel_1.SelectedIndexChanged
        ' Programmatic updates during Actualise_Frames or initialization must not re-validate, or
        ' each refresh would validate and refresh again.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Dim i As Short = 0

        Try
            ' Finds the row of the combo that raised the event by comparing references. Any change
            ' then re-validates the whole form.
            While Not CType(eventSender, ComboBox).Equals(cbo_Channel(i)) And i < cbo_Channel.Length
                i = i + 1
            End While
        Catch excep As System.Exception
        End Try


        Validate_Renamed()

    End Sub

    ''' <summary>
    ''' Any gain change re-validates the whole form; Validate_Renamed turns the selected index into
    ''' the stored gain code.
    ''' </summary>
    Private Sub cboGain_Channel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboGain_Channel_1.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Dim i As Short = 0

        While Not CType(eventSender, ComboBox).Equals(cboGain_Channel(i)) And i < cboGain_Channel.Length
            i = i + 1
        End While

        Validate_Renamed()
    End Sub


    ''' <summary>
    ''' A measure type change resets the channel's calibration unit to a default for that type and
    ''' pushes the type and unit to the channel's graph and LED settings.
    ''' </summary>
    Private Sub cboType_Channel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboType_Channel_1.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Dim i As Short = 0
        Dim index_Channel As Integer
        Dim choice As Short

        While Not CType(eventSender, ComboBox).Equals(cboType_Channel(i)) And i < cboType_Channel.Length
            i = i + 1
        End While
        ' Turns the form row into the global channel index. Row 3 with lowChannel 10 gives
        ' Channel(12).
        index_Channel = i + lowChannel - 1


        ' Acts only when the text really differs, so re-selecting the same type leaves units and
        ' graphs alone.
        If cboType_Channel(i).Text <> Channel(index_Channel).TypeMeasure Then
            With Channel(index_Channel)

                .TypeMeasure = cboType_Channel(i).Text
                .TypeMeasure_Modif = True

                ' Unchecking here fires Check_Cal_Calculation_CheckStateChanged at once, before
                ' Flag_ActualiseFrames is set, so the row is removed from any calculation session.
                If Check_Cal_Calculation(i).CheckState = System.Windows.Forms.CheckState.Checked Then
                    Check_Cal_Calculation(i).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                Select Case .TypeMeasure
                    ' Only these four types may take part in the a and b calculation;
                    ' Actualise_Frames applies the same list.
                    Case "fluid level", "volume", "length", "length fraction"
                        Check_Cal_Calculation(i).Enabled = True
                    Case Else
                        Check_Cal_Calculation(i).Enabled = False
                End Select

                ' Suppresses cboUnit_Cal_SelectedIndexChanged while the unit list is rebuilt and
                ' preselected, which would otherwise call Validate_Renamed in the middle of this
                ' update.
                Navigation.Flag_ActualiseFrames = True

                GEN_Combo_Unit(cboUnit_Cal(i), .TypeMeasure)

                ' Default unit position in the list from GEN_Combo_Unit: item 2 for volume, 11 for
                ' flowrate, otherwise the first item. Actualise_Frames uses the same positions.
                Select Case .TypeMeasure
                    Case "volume"
                        choice = 2
                    Case "flowrate"
                        choice = 11
                    Case Else
                        choice = 0
                End Select

                cboUnit_Cal(i).Text = cboUnit_Cal(i).Items(choice)
                .Value_U = cboUnit_Cal(i).Items(choice)
                .Cal_Unit = cboUnit_Cal(i).Items(choice)

                Navigation.Flag_ActualiseFrames = False

                ' Display factor and shift for the new unit; 0 is passed as the third argument to
                ' Shift_Unit.
                .Value_UnitFactor = Factor_Unit(.TypeMeasure, .Value_U)
                .Value_Unit_Shift = Shift_Unit(.TypeMeasure, .Value_U, 0)

                ' The SI coefficients are recomputed because the calibration unit just changed,
                ' even though Cal_a and Cal_b keep their numbers.
                .Cal_a_SI = .Cal_a * Factor_Unit(.TypeMeasure, .Cal_Unit)
                .Cal_b_SI = .Cal_b * Factor_Unit(.TypeMeasure, .Cal_Unit)

                ' The display graph's Y axis follows the new type and unit.
                With VAR_InfoGraph_XY(Channel(index_Channel).I_Data_Display)
                    .CaptionY = Channel(index_Channel).TypeMeasure
                    .UnitY_type = Channel(index_Channel).TypeMeasure
                    .UnitY = Channel(index_Channel).Value_U
                    .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                    .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
                End With

                ' Outside the CentriDAQ sub-category the record graph becomes a clone of the
                ' display graph settings; CentriDAQ leaves it untouched.
                Select Case GEN_Info.SousCategorie
                    Case "CentriDAQ"
                    Case Else
                        VAR_InfoGraph_XY(Channel(index_Channel).I_Data_Record) = VAR_InfoGraph_XY(Channel(index_Channel).I_Data_Display).Clone
                End Select

                With VAR_DisplayLED(index_Channel)
                    .unit_type = Channel(index_Channel).TypeMeasure
                    .Value_U = Channel(index_Channel).Value_U
                End With

                ' TypeMeasure_Modif stays True during Select_Retour_DAQ_Config and is cleared only
                ' after it returns.
                Select_Retour_DAQ_Config()

                Channel(index_Channel).TypeMeasure_Modif = False
            End With
        End If
    End Sub

    ''' <summary>
    ''' A unit change is applied by a full validation, which also recomputes the SI coefficients.
    ''' </summary>
    Private Sub cboUnit_Cal_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Cal_1.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' One handler serves all three period unit combos; they have no separate processing.
    ''' </summary>
    Private Sub cboUnit_Rec_Period_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Rec_Period_0.SelectedIndexChanged, _cboUnit_Rec_Period_1.SelectedIndexChanged, _cboUnit_Rec_Period_2.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub

    Private Sub cboUnit_Rec_Time_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Rec_Time_0.SelectedIndexChanged, _cboUnit_Rec_Time_1.SelectedIndexChanged, _cboUnit_Rec_Time_2.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Adds or removes a row from the calculation session, keeps every checked row on one measure
    ''' type, and enables the calc controls while any row is checked.
    ''' </summary>
    Private Sub Check_Cal_Calculation_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Check_Cal_Calculation_1.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Dim i As Short = 0
        Dim Index_Channel As Integer

        While Not CType(eventSender, CheckBox).Equals(Check_Cal_Calculation(i)) And i < Check_Cal_Calculation.Length
            i = i + 1
        End While
        ' Form row to global channel, as in the other handlers.
        Index_Channel = i + lowChannel - 1

        If Check_Cal_Calculation(i).CheckState = System.Windows.Forms.CheckState.Checked Then
            'ON : If only one measure type is checked
            If globTypeMesure_Calcul_a_b = "" Then
                globTypeMesure_Calcul_a_b = Channel(Index_Channel).TypeMeasure
            ElseIf globTypeMesure_Calcul_a_b <> Channel(Index_Channel).TypeMeasure Then
                ' Unchecking the box re-enters this handler with the Unchecked state, which
                ' recomputes the enable flags; this call then returns.
                MsgBox("not the same measure type than the other selected channels.")
                globChannel(i).Actif = False
                Check_Cal_Calculation(i).CheckState = System.Windows.Forms.CheckState.Unchecked
                Exit Sub
            End If
        End If

        ' Membership changed, so the next min or max run must take a fresh copy of Channel.
        globFlag_Calcul_a_b = False
        ' Checked (1) becomes True and Unchecked (0) becomes False.
        globChannel(i).Actif = Check_Cal_Calculation(i).CheckState

        globFlag_Enable_Calcul = globChannel(i).Actif
        ' When this row was unchecked, searches the rows for another checked one; the first found
        ' keeps the session alive and supplies the shared type.
        If globFlag_Enable_Calcul = False Then
            For i = 1 To 9 Step 1
                If globChannel(i).Actif Then
                    globFlag_Enable_Calcul = True
                    globTypeMesure_Calcul_a_b = Channel(i + lowChannel - 1).TypeMeasure
                    Exit For
                End If

            Next i
        End If

        ' The min, max and calculate buttons follow the session state.
        For i = 0 To 2 Step 1
            cmdCalc(i).Enabled = globFlag_Enable_Calcul
        Next i

        ' The Y boxes show the toggled channel's stored min and max in its own formats.
        With Channel(Index_Channel)
            For i = 0 To 1 Step 1
                txtCalc_a_b(i).Enabled = globFlag_Enable_Calcul
                txtCalc_a_b(i).Text = Format(.Cal_MinMax(i), .Cal_MinMax_F(i))
            Next i
        End With

        FrameCalc_a_b.Visible = globFlag_Enable_Calcul
        ' Once no row is checked, any measure type may start a new session.
        If globFlag_Enable_Calcul = False Then globTypeMesure_Calcul_a_b = ""

    End Sub

    Private Sub check_Channel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _check_Channel_1.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub CheckPeriodAuto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPeriodAuto.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()

    End Sub

    ''' <summary>
    ''' Buttons 0 and 1 start or stop averaging a min or max reading. Button 2 fits a and b for
    ''' every checked row from the averaged volts and the typed Y values.
    ''' </summary>
    Private Sub cmdCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdCalc_0.Click, _cmdCalc_1.Click, _cmdCalc_2.Click
        Dim i As Short
        Dim j As Short
        Dim Index As Integer
        Dim ErrCode As Integer
        Dim Valeur_Meas As Short
        Dim Title As String
        Dim msg As String

        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        i = 0
        ' Finds which of the three buttons was clicked.
        While Not CType(eventSender, Button).Equals(cmdCalc(i)) And i < cmdCalc.Length
            i = i + 1
        End While
        Index = i + lowChannel - 1

        ' The button's own caption picks the branch: "Stop" means a run is in progress on that
        ' button.
        Select Case cmdCalc(i).Text
            Case "Stop"
                ' Averages each active row's summed volts over the tick count into slot i (0 min,
                ' 1 max). A sum of 3.0 V over 3 ticks stores 1.0 V. With no ticks the slot is left
                ' as it was.
                TimerCalc_a_b.Enabled = False
                With cmdCalc(i)
                    .BackColor = Me.BackColor
                    Select Case i
                        Case 0
                            .Text = "min"
                        Case Else
                            .Text = "max"
                    End Select
                End With
                For j = 1 To 9
                    With globChannel(j)
                        If .Actif Then
                            If globNbRecord > 0 Then .Cal_MinMax(i) = .Value_SI / globNbRecord
                        End If
                    End With

                Next j
            Case Else

                ' Only one averaging run at a time; a second min or max click is ignored while the
                ' timer runs.
                If TimerCalc_a_b.Enabled = True Then Exit Sub

                ' Buttons 0 and 1 start a run; button 2 (calculate) goes to the Else branch.
                If i <> 2 Then
                    ' One reading on this window's board serves as a presence test. The message appears
                    ' only when Navigation.FirstPassage is set, but the run is refused either way.
                    ErrCode = cbAIn(DAQBoardNum, 0, 0, Valeur_Meas)
                    If ErrCode <> 0 Then
                        If Navigation.FirstPassage Then
                            Title = "Acquisition desabled"
                            msg = "error: no PMD acquisition board." & vbCrLf & vbCrLf & "Close QUARIDOR and plug the board."
                            ErrCode = MsgBox(msg, MsgBoxStyle.Information, Title)
                        End If

                        Exit Sub
                    End If

                    ' Channel is copied into globChannel once per calibration session.
                    ' Validate_Renamed, Actualise_Frames and the calculation checkboxes clear the
                    ' flag, so the next min or max run takes a fresh copy. The readings already
                    ' taken with the min and max buttons are kept in it.
                    If Not globFlag_Calcul_a_b Then
                        globFlag_Calcul_a_b = True
                        For j = 1 To 9 Step 1
                            ' The averaged readings from earlier runs survive the Clone, so a min
                            ' taken before a max is not lost.
                            Dim MinMax() As Double = globChannel(j).Cal_MinMax
                            globChannel(j) = Channel(j + lowChannel - 1).Clone
                            With globChannel(j)
                                .Cal_MinMax = MinMax
                                .Actif = Check_Cal_Calculation(j).CheckState
                                ' Calibration reads only analog inputs 0 to 7; a higher
                                ' configuration index, such as 8, is read as input 0 instead.
                                If .ConfigIndex > 7 Then .ConfigIndex = 0

                            End With
                        Next j
                    End If

                    ' Resets the tick count and the per-row sums so the coming run averages only
                    ' its own readings.
                    globNbRecord = 0

                    For j = 1 To 9 Step 1
                        globChannel(j).Value_SI = 0
                    Next j

                    TimerCalc_a_b.Enabled = True
                    ' A 1 ms interval asks for ticks as often as the timer allows; each tick takes
                    ' one reading from each active row.
                    TimerCalc_a_b.Interval = 1

                    With cmdCalc(i)
                        .BackColor = System.Drawing.Color.Lime
                        .Text = "Stop"
                    End With
                Else

                    ' Walks from row 9 down, so the highest checked row supplies the unit, which
                    ' is then forced on every checked row and its channel.
                    Dim Common_Cal_Unit As String

                    Common_Cal_Unit = ""

                    For j = 9 To 1 Step -1
                        With globChannel(j)
                            If .Actif Then
                                If Common_Cal_Unit = "" Then
                                    Common_Cal_Unit = globChannel(j).Cal_Unit
                                End If
                                globChannel(j).Cal_Unit = Common_Cal_Unit
                                Channel(j + lowChannel - 1).Cal_Unit = Common_Cal_Unit
                                ' Equal min and max volts would divide by zero, so the fit is
                                ' refused.
                                If .Cal_MinMax(1) - .Cal_MinMax(0) <> 0.0# Then
                                    ' A unit without a positive factor for the channel's type is
                                    ' refused.
                                    If Factor_Unit(.TypeMeasure, .Cal_Unit) > 0.0# Then
                                        ' Two-point fit. Its channel's Cal_MinMax holds the Y values
                                        ' typed in the boxes, and globChannel(j).Cal_MinMax holds
                                        ' the averaged volts. With Y 0 and 100 read at 1 V and 5
                                        ' V, a = (100 - 0) / (5 - 1) = 25.
                                        Channel(j + lowChannel - 1).Cal_a = (Channel(j + lowChannel - 1).Cal_MinMax(1) - Channel(j + lowChannel - 1).Cal_MinMax(0)) / (.Cal_MinMax(1) - .Cal_MinMax(0))
                                        ' The offset makes the line pass through the max point.
                                        ' With a = 25 at 5 V for Y 100, b = 100 - 25 * 5 = -25, so
                                        ' 1 V gives 0.
                                        Channel(j + lowChannel - 1).Cal_b = Channel(j + lowChannel - 1).Cal_MinMax(1) - Channel(j + lowChannel - 1).Cal_a * .Cal_MinMax(1)
                                    Else
                                        ' Rows with a higher index than the failing one have
                                        ' already received new a and b when this exits.
                                        MsgBox("unit error.")
                                        Exit Sub
                                    End If
                                Else
                                    MsgBox("min and max are equal, nothing done.")
                                    Exit Sub
                                End If

                            End If
                        End With
                    Next j
                    ' Redraws the new coefficients first, then Validate_Renamed reads them back
                    ' from the text boxes and recomputes the SI values.
                    Actualise_Frames()
                    Validate_Renamed()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Applies every field on the form at once.
    ''' </summary>
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Each tick adds one engineering-unit reading to every active row's sum and counts the tick.
    ''' The Stop branch of cmdCalc_Click turns the sums into averages.
    ''' </summary>
    Private Sub TimerCalc_a_b_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerCalc_a_b.Tick
        On Error Resume Next

        Dim i As Short
        Dim index_config As Short
        Dim Gain As Short
        Dim ErrCode As Integer
        Dim Valeur_Meas As Short
        Dim Valeur_Eng As Single

        For i = 1 To 9 Step 1
            With globChannel(i)
                If .Actif Then

                    index_config = .ConfigIndex
                    Gain = .Gain

                    ' Raw count from the row's input and gain on this window's board.
                    ErrCode = cbAIn(DAQBoardNum, index_config, Gain, Valeur_Meas)
                    ' A failed read or conversion ends the tick before globNbRecord is
                    ' incremented.
                    If ErrCode <> 0 Then Exit Sub

                    ' Converts the raw count to volts for the same gain range.
                    ErrCode = cbToEngUnits(DAQBoardNum, Gain, Valeur_Meas, Valeur_Eng)
                    If ErrCode Then Exit Sub

                    .Value_SI = .Value_SI + Valeur_Eng

                End If
            End With

        Next i


        ' Counted once per tick, not per row, so every active row is divided by the same number.
        globNbRecord = globNbRecord + 1

    End Sub

    ''' <summary>
    ''' Selects the whole text on entry so typing replaces the value.
    ''' </summary>
    Private Sub txt_Cal_a_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txt_Cal_a_1.Enter
        Dim Index As Short = getIndex(eventSender)
        SelectAllText(ActiveControl)
    End Sub

    ''' <summary>
    ''' Leaving the box applies the form, unless a refresh is setting the text.
    ''' </summary>
    Private Sub txt_Cal_a_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txt_Cal_a_1.Validating
        Dim Index As Short = getIndex(eventSender)
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_Renamed()
    End Sub

    Private Sub txt_Cal_b_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txt_Cal_b_1.Enter
        Dim Index As Short = getIndex(eventSender)
        SelectAllText(ActiveControl)
    End Sub

    Private Sub txt_Cal_b_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txt_Cal_b_1.Validating
        Dim Index As Short = getIndex(eventSender)
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_Renamed()
    End Sub

    Private Sub txt_Rec_Period_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txt_Rec_Period_0.Enter, _txt_Rec_Period_1.Enter, _txt_Rec_Period_2.Enter
        Dim Index As Short = getIndex(eventSender)
        SelectAllText(ActiveControl)
    End Sub

    Private Sub txt_Rec_Period_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txt_Rec_Period_0.Validating, _txt_Rec_Period_1.Validating, _txt_Rec_Period_2.Validating
        Dim Index As Short = getIndex(eventSender)
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_Renamed()
    End Sub

    Private Sub txt_Rec_Time_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txt_Rec_Time_0.Enter, _txt_Rec_Time_1.Enter, _txt_Rec_Time_2.Enter
        Dim Index As Short = getIndex(eventSender)
        SelectAllText(ActiveControl)
    End Sub

    Private Sub txt_Rec_Time_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txt_Rec_Time_0.Validating, _txt_Rec_Time_1.Validating, _txt_Rec_Time_2.Validating
        Dim Index As Short = getIndex(eventSender)
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_Renamed()
    End Sub

    Private Sub txtCalc_a_b_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtCalc_a_b_0.Validating, _txtCalc_a_b_1.Validating
        Dim Index As Short = getIndex(eventSender)
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_Renamed()
    End Sub

    Private Sub txtCalc_a_b_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtCalc_a_b_0.Enter, _txtCalc_a_b_1.Enter
        Dim Index As Short = getIndex(eventSender)
        SelectAllText(ActiveControl)
    End Sub

    Private Sub txtMaxPoints_Display_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMaxPoints_Display.Enter
        SelectAllText(ActiveControl)
    End Sub

    Private Sub txtMaxPoints_Record_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMaxPoints_Record.Enter
        SelectAllText(ActiveControl)
    End Sub
    Private Sub txtName_Channel_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtName_Channel_1.Enter
        Dim Index As Short = getIndex(eventSender)
        SelectAllText(ActiveControl)
    End Sub

    Private Sub txtName_Channel_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtName_Channel_1.Validating
        Dim Index As Short = getIndex(eventSender)
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Copies the number formats kept in the text boxes' AccessibleDescription back into the
    ''' channel and DAQ settings; Actualise_Frames wrote them there.
    ''' </summary>
    Public Sub Actualise_Format()

        Dim lf_i, lf_j, lf_index As Integer

        For lf_i = lowChannel To hiChannel
            ' Global channel to form row. 18 Mod 9 = 0 becomes row 9, and 10 becomes row 1.
            lf_index = lf_i Mod 9
            If lf_index = 0 Then lf_index = 9
            Channel(lf_i).Cal_b_F = txt_Cal_b(lf_index).AccessibleDescription

            ' The min and max formats are taken only for rows in the calculation session.
            If globChannel(lf_index).Actif Then
                For lf_j = 0 To 1
                    Channel(lf_i).Cal_MinMax_F(lf_j) = txtCalc_a_b(lf_j).AccessibleDescription
                Next lf_j
            End If
        Next lf_i

        DAQ.Display_Nb_Total_F = txtMaxPoints_Display.AccessibleDescription

        DAQ.Record_Nb_Total_F = txtMaxPoints_Record.AccessibleDescription

    End Sub

    ''' <summary>
    ''' Copies Channel and DAQ into the controls for this board's block and locks the group boxes
    ''' while recording.
    ''' </summary>
    Public Sub Actualise_Frames()

        Dim lf_i, lf_j, lf_index As Short
        Dim lf_doubleValue As Double
        Dim lf_Control As Control
        Dim lf_Verif_Calc_a_b As Boolean

        lf_Verif_Calc_a_b = True

        On Error Resume Next

        ' Set for the whole refresh so every change event raised by the assignments below returns
        ' at once; it is cleared at the end.
        Navigation.Flag_ActualiseFrames = True
        ' A refresh drops the calibration copy, so the next min or max run re-clones Channel.
        globFlag_Calcul_a_b = False

        For Each lf_Control In Me.Controls
            If TypeOf lf_Control Is GroupBox Then
                ' While recording, every group box is disabled so the configuration is read-only.
                lf_Control.Enabled = Not DAQ.Record_Record
            End If
        Next

        If DAQ.Record_Record Then
            lblInformation.Text = "Recording" & vbCrLf & "Read Only"
            lblInformation.BackColor = Color.Red
        Else
            lblInformation.Text = "a and b calculation available for:" & vbCrLf & "fluid level, volume, length fraction, length."
            lblInformation.BackColor = System.Drawing.SystemColors.Control
        End If

        lf_index = 0
        For lf_i = lowChannel To hiChannel
            lf_index = lf_i Mod 9
            If lf_index = 0 Then lf_index = 9
            With Channel(lf_i)

                ' -.Actif turns True (-1) into 1, the Checked state, and False into 0.
                check_Channel(lf_index).CheckState = -.Actif

                cbo_Channel(lf_index).SelectedIndex = .ConfigIndex
                ' Gain codes map back to the combo items; this is the reverse of the index-to-code
                ' mapping in Validate_Renamed.
                Select Case .Gain
                    Case 0 : cboGain_Channel(lf_index).SelectedItem = "-5/+5V"
                    Case 14 : cboGain_Channel(lf_index).SelectedItem = "-2/+2V"
                    Case 4 : cboGain_Channel(lf_index).SelectedItem = "-1/+1V"
                    Case Else : cboGain_Channel(lf_index).SelectedItem = "-10/+10V"
                End Select

                txtName_Channel(lf_index).Text = .Name

                cboType_Channel(lf_index).Text = .TypeMeasure
                cbo_Channel(lf_index).Enabled = .Actif
                cboGain_Channel(lf_index).Enabled = .Actif
                txtName_Channel(lf_index).Enabled = .Actif
                cboType_Channel(lf_index).Enabled = .Actif

                ' A configuration index above 8 is reset to 0 only after it has been shown in the
                ' combo.
                If .ConfigIndex > 8 Then .ConfigIndex = 0

                GEN_Combo_Unit(cboUnit_Cal(lf_index), .TypeMeasure)

                ' Right after a type change the default unit for the type is shown; otherwise the
                ' stored calibration unit.
                If .TypeMeasure_Modif Then
                    Select Case .TypeMeasure
                        Case "volume" : cboUnit_Cal(lf_index).Text = cboUnit_Cal(lf_index).Items(2)
                        Case "flowrate" : cboUnit_Cal(lf_index).Text = cboUnit_Cal(lf_index).Items(11)
                        Case Else : cboUnit_Cal(lf_index).Text = cboUnit_Cal(lf_index).Items(0)
                    End Select
                Else
                    cboUnit_Cal(lf_index).Text = Channel(lf_i).Cal_Unit
                End If

                lf_doubleValue = Channel(lf_i).Cal_a
                txt_Cal_a(lf_index).Text = Format(lf_doubleValue, .Cal_a_F)
                ' The format string is kept in AccessibleDescription so Actualise_Format can read
                ' it back.
                txt_Cal_a(lf_index).AccessibleDescription = .Cal_a_F

                lf_doubleValue = Channel(lf_i).Cal_b
                txt_Cal_b(lf_index).Text = Format(lf_doubleValue, .Cal_b_F)
                txt_Cal_b(lf_index).AccessibleDescription = .Cal_b_F


                cboUnit_Cal(lf_index).Enabled = .Actif
                txt_Cal_a(lf_index).Enabled = .Actif
                txt_Cal_b(lf_index).Enabled = .Actif

                Select Case .TypeMeasure
                    Case "fluid level", "volume", "length fraction", "length"
                        ' The calculation box is usable only for the four supported types and only
                        ' while the channel itself is enabled.
                        Check_Cal_Calculation(lf_index).Enabled = lf_Verif_Calc_a_b And check_Channel(lf_index).Checked
                        If Check_Cal_Calculation(lf_index).CheckState = System.Windows.Forms.CheckState.Checked Then
                            With Channel(lf_i)
                                For lf_j = 0 To 1
                                    ' The shared Y boxes show the values of the last checked row
                                    ' in the block.
                                    txtCalc_a_b(lf_j).Text = Format(.Cal_MinMax(lf_j), .Cal_MinMax_F(lf_j))
                                    txtCalc_a_b(lf_j).AccessibleDescription = .Cal_MinMax_F(lf_j)
                                Next lf_j
                            End With
                        End If
                    Case Else
                        Check_Cal_Calculation(lf_index).Enabled = False
                End Select

            End With
        Next lf_i

        With DAQ
            txtMaxPoints_Display.Text = Format(.Display_Nb_Total, .Display_Nb_Total_F)
            txtMaxPoints_Display.AccessibleDescription = .Display_Nb_Total_F

            txtMaxPoints_Record.Text = Format(.Record_Nb_Total, .Record_Nb_Total_F)
            txtMaxPoints_Record.AccessibleDescription = .Record_Nb_Total_F

            ' True (-1) becomes 1, the Checked state.
            CheckPeriodAuto.CheckState = -.Record_Period_Auto
            ' Every control whose name contains "_Rec_" follows the automatic period option.
            For Each lf_Control In Me.Controls
                If InStr(lf_Control.Name, "_Rec_") > 0 Then
                    lf_Control.Enabled = .Record_Period_Auto
                End If
            Next

            For lf_i = 0 To 2
                ' An empty unit defaults to "s" and is stored back into DAQ.
                If .Record_Period_U(lf_i) = "" Then .Record_Period_U(lf_i) = "s"
                cboUnit_Rec_Period(lf_i).Text = .Record_Period_U(lf_i)
                ' The stored value is in SI and shown in the chosen unit. 120 SI units in a unit
                ' whose factor is 60 show as 2.
                lf_doubleValue = .Record_Period_SI(lf_i) / Factor_Unit("time", .Record_Period_U(lf_i))
                txt_Rec_Period(lf_i).Text = Format(lf_doubleValue, .Record_Period_F(lf_i))
                txt_Rec_Period(lf_i).AccessibleDescription = .Record_Period_F(lf_i)

                If .Record_Period_Time_U(lf_i) = "" Then .Record_Period_Time_U(lf_i) = "s"

                cboUnit_Rec_Time(lf_i).Text = .Record_Period_Time_U(lf_i)

                lf_doubleValue = .Record_Period_Time_SI(lf_i) / Factor_Unit("time", .Record_Period_Time_U(lf_i))
                txt_Rec_Time(lf_i).Text = Format(lf_doubleValue, .Record_Period_Time_F(lf_i))
                txt_Rec_Time(lf_i).AccessibleDescription = .Record_Period_Time_F(lf_i)
            Next lf_i
        End With

        Navigation.Flag_ActualiseFrames = False

    End Sub

	''' <summary>
	''' Builds rows 2 to 9 of the configuration and calibration frames by copying size and left edge
	''' from the row above. It stacks each row 10 pixels below the one above, wires the same
	''' handlers, and then sizes the frames and the form.
	''' </summary>
	Private Sub Load_Controls()
		Dim i As Integer
		Dim Pos As Short
		Dim CheckTop As Single
		Dim Space_Between_Controls As Single
		Space_Between_Controls = 10
		CheckTop = check_Channel(1).Top
		Pos = cboType_Channel(1).TabIndex
		For i = 2 To 9
            
            ' Preserve keeps row 1 (and element 0) from InitArray while the array grows one row at
            ' a time.
            ReDim Preserve check_Channel(i)
            check_Channel(i) = New System.Windows.Forms.CheckBox
            With check_Channel(i)
                ' The Size is passed through a Point cast and back to rebuild the same width and
                ' height.
                .Size = New System.Drawing.Size(CType(check_Channel(i - 1).Size, System.Drawing.Point))
                .Top = check_Channel(i - 1).Top + check_Channel(i - 1).Height + 10
                .Left = check_Channel(i - 1).Left
                .CheckAlign = check_Channel(i - 1).CheckAlign
            End With
            ' Rows created here are absent from the Handles clauses, so their events are attached
            ' by hand.
            AddHandler check_Channel(i).CheckStateChanged, New System.EventHandler(AddressOf check_Channel_CheckStateChanged)
            FrameConfig.Controls.Add(check_Channel(i))

            ReDim Preserve cbo_Channel(i)
            cbo_Channel(i) = New System.Windows.Forms.ComboBox
            With cbo_Channel(i)
                .Size = New System.Drawing.Size(CType(cbo_Channel(i - 1).Size, System.Drawing.Point))
                .Top = cbo_Channel(i - 1).Top + cbo_Channel(i - 1).Height + 10
                .Left = cbo_Channel(i - 1).Left
            End With
            AddHandler cbo_Channel(i).SelectedIndexChanged, New System.EventHandler(AddressOf cbo_Channel_SelectedIndexChanged)
            FrameConfig.Controls.Add(cbo_Channel(i))

            ReDim Preserve cboGain_Channel(i)
            cboGain_Channel(i) = New System.Windows.Forms.ComboBox
            With cboGain_Channel(i)
                .Size = New System.Drawing.Size(CType(cboGain_Channel(i - 1).Size, System.Drawing.Point))
                .Top = cboGain_Channel(i - 1).Top + cboGain_Channel(i - 1).Height + 10
                .Left = cboGain_Channel(i - 1).Left
            End With
            AddHandler cboGain_Channel(i).SelectedIndexChanged, New System.EventHandler(AddressOf cboGain_Channel_SelectedIndexChanged)
            FrameConfig.Controls.Add(cboGain_Channel(i))

            ReDim Preserve txtName_Channel(i)
            txtName_Channel(i) = New System.Windows.Forms.TextBox
            With txtName_Channel(i)
                .Size = New System.Drawing.Size(CType(txtName_Channel(i - 1).Size, System.Drawing.Point))
                ' The name box lines up with the gain combo's row.
                .Top = cboGain_Channel(i - 1).Top + cboGain_Channel(i - 1).Height + 10
                .Left = txtName_Channel(i - 1).Left
            End With
            AddHandler txtName_Channel(i).Enter, New System.EventHandler(AddressOf txtName_Channel_Enter)
            AddHandler txtName_Channel(i).Validating, New System.ComponentModel.CancelEventHandler(AddressOf txtName_Channel_Validating)
            FrameConfig.Controls.Add(txtName_Channel(i))

            ReDim Preserve cboType_Channel(i)
            cboType_Channel(i) = New System.Windows.Forms.ComboBox
            With cboType_Channel(i)
                .Size = New System.Drawing.Size(CType(cboType_Channel(i - 1).Size, System.Drawing.Point))
                .Top = cboType_Channel(i - 1).Top + cboType_Channel(i - 1).Height + 10
                .Left = cboType_Channel(i - 1).Left
            End With
            AddHandler cboType_Channel(i).SelectedIndexChanged, New System.EventHandler(AddressOf cboType_Channel_SelectedIndexChanged)
            FrameConfig.Controls.Add(cboType_Channel(i))

			' Tab order continues from row 1's type combo across each row. If Pos starts at 20,
			' row 2 gets 21 to 25 and row 3 gets 26 to 30.
			check_Channel(i).TabIndex = Pos + 1
			Pos = Pos + 1
			cbo_Channel(i).TabIndex = Pos + 1
			Pos = Pos + 1
			cboGain_Channel(i).TabIndex = Pos + 1
			Pos = Pos + 1
			txtName_Channel(i).TabIndex = Pos + 1
			Pos = Pos + 1
			cboType_Channel(i).TabIndex = Pos + 1
			Pos = Pos + 1
			' Chr(64 + i) gives letters, so row 2 is "Channel B" and row 9 "Channel I".
			check_Channel(i).Text = "Channel " & Chr(64 + i)
		Next i
        ' The frame ends 10 pixels below the last row.
        With check_Channel(9)
            FrameConfig.Height = (.Top + .Height) + 10
        End With

        'cboUnit_Cal

        CheckTop = cboUnit_Cal(1).Top
        ' The calibration frame follows the same layout from its own row 1.
        For i = 2 To 9
            
            ReDim Preserve cboUnit_Cal(i)
            cboUnit_Cal(i) = New System.Windows.Forms.ComboBox

            With cboUnit_Cal(i)
                .Size = New System.Drawing.Size(CType(cboUnit_Cal(i - 1).Size, System.Drawing.Point))
                .Top = cboUnit_Cal(i - 1).Top + cboUnit_Cal(i - 1).Height + 10
                .Left = cboUnit_Cal(i - 1).Left
            End With
            AddHandler cboUnit_Cal(i).SelectedIndexChanged, New System.EventHandler(AddressOf cboUnit_Cal_SelectedIndexChanged)
            FrameCal.Controls.Add(cboUnit_Cal(i))

            ReDim Preserve txt_Cal_a(i)
            txt_Cal_a(i) = New System.Windows.Forms.TextBox
            With txt_Cal_a(i)
                .Size = New System.Drawing.Size(CType(txt_Cal_a(i - 1).Size, System.Drawing.Point))
                .Top = cboUnit_Cal(i - 1).Top + cboUnit_Cal(i - 1).Height + 10
                .Left = txt_Cal_a(i - 1).Left
            End With
            AddHandler txt_Cal_a(i).Enter, New System.EventHandler(AddressOf txt_Cal_a_Enter)
            AddHandler txt_Cal_a(i).Validating, New System.ComponentModel.CancelEventHandler(AddressOf txt_Cal_a_Validating)
            FrameCal.Controls.Add(txt_Cal_a(i))

            ReDim Preserve txt_Cal_b(i)
            txt_Cal_b(i) = New System.Windows.Forms.TextBox
            With txt_Cal_b(i)
                .Size = New System.Drawing.Size(CType(txt_Cal_b(i - 1).Size, System.Drawing.Point))
                .Top = cboUnit_Cal(i - 1).Top + cboUnit_Cal(i - 1).Height + 10
                .Left = txt_Cal_b(i - 1).Left
            End With
            AddHandler txt_Cal_b(i).Enter, New System.EventHandler(AddressOf txt_Cal_b_Enter)
            AddHandler txt_Cal_b(i).Validating, New System.ComponentModel.CancelEventHandler(AddressOf txt_Cal_b_Validating)
            FrameCal.Controls.Add(txt_Cal_b(i))

            ReDim Preserve Check_Cal_Calculation(i)
            Check_Cal_Calculation(i) = New System.Windows.Forms.CheckBox
            With Check_Cal_Calculation(i)
                .Size = New System.Drawing.Size(CType(Check_Cal_Calculation(i - 1).Size, System.Drawing.Point))
                .Top = cboUnit_Cal(i - 1).Top + cboUnit_Cal(i - 1).Height + 10
                .Left = Check_Cal_Calculation(i - 1).Left
            End With
            AddHandler Check_Cal_Calculation(i).CheckStateChanged, New System.EventHandler(AddressOf Check_Cal_Calculation_CheckStateChanged)
            FrameCal.Controls.Add(Check_Cal_Calculation(i))

            ReDim Preserve lbl_cal(i)
            lbl_cal(i) = New System.Windows.Forms.Label
            With lbl_cal(i)
                .Size = New System.Drawing.Size(CType(lbl_cal(i - 1).Size, System.Drawing.Point))
                ' The letter label sits 4 pixels lower than the other controls of its row.
                .Top = cboUnit_Cal(i - 1).Top + cboUnit_Cal(i - 1).Height + 14
                .Left = lbl_cal(i - 1).Left
                .Font = New System.Drawing.Font(lbl_cal(i - 1).Font.FontFamily, lbl_cal(i - 1).Font.Size, lbl_cal(i - 1).Font.Style)
            End With
            FrameCal.Controls.Add(lbl_cal(i))

            lbl_cal(i).Text = Chr(64 + i)

        Next i

        ' Calibration tab order continues from row 1's calculation checkbox.
        Pos = Check_Cal_Calculation(1).TabIndex

        For i = 2 To 9
            lbl_cal(i).TabIndex = Pos + 1
            Pos = Pos + 1
            cboUnit_Cal(i).TabIndex = Pos + 1
            Pos = Pos + 1
            txt_Cal_a(i).TabIndex = Pos + 1
            Pos = Pos + 1
            txt_Cal_b(i).TabIndex = Pos + 1
            Pos = Pos + 1
            Check_Cal_Calculation(i).TabIndex = Pos + 1
            Pos = Pos + 1
        Next i

        ' Both frames get the same height so the frames below line up.
        FrameCal.Height = FrameConfig.Height

        With FrameCal
            ' The point count, auto period and calculation frames share one top, 10 pixels under
            ' the calibration frame.
            FrameMaxNbPts.Top = CInt(.Top + .Height + Space_Between_Controls)
            FramePeriodAuto.Top = FrameMaxNbPts.Top
            FrameCalc_a_b.Top = FrameMaxNbPts.Top
            lblInformation.Top = CInt(FrameCalc_a_b.Top + FrameCalc_a_b.Height + Space_Between_Controls)
        End With

        ' The form height is fitted to the auto period frame.
        Me.Height = FramePeriodAuto.Top + FramePeriodAuto.Height + 40

    End Sub

    ''' <summary>
    ''' Applies every control to Channel and DAQ for this board's block. It rebuilds the display and
    ''' counter channel lists and pauses any running display or recording. It parses the
    ''' coefficients and periods, renames the outputs, then refreshes the form and returns focus to
    ''' the home form.
    ''' </summary>
    Public Sub Validate_Renamed()
        Dim i, k As Integer
        Dim j As Integer
        Dim index_Channel As Integer
        Dim NewChannels() As Integer
        Dim Count As Integer
        Dim Verif_a_b As Boolean = False


        ' Errors in parsing or conversion skip the failing statement, and processing continues.
        On Error Resume Next

        Navigation.Modif = True
        globFlag_Calcul_a_b = False

        ' The display and any recording are paused rather than stopped while the channel list
        ' changes.
        If DAQ.Display_Run Then DAQ.Display_Pause = True

        If DAQ.Record_Record Then
            DAQ.Record_Pause = True
        End If

        Count = 0

        ' Keeps the display entries of other boards. With [1, 2, 12] and block 10 to 18, Count
        ' becomes 2 and NewChannels is [1, 2].
        If IsNothing(DAQ.iDisplay_Array) Or DAQ.NumberChannels = 0 Then
        Else
            For i = 0 To DAQ.NumberChannels - 1
                If DAQ.iDisplay_Array(i) >= lowChannel And DAQ.iDisplay_Array(i) <= hiChannel Then
                Else
                    Count = Count + 1
                    ReDim Preserve NewChannels(Count - 1)
                    NewChannels(Count - 1) = DAQ.iDisplay_Array(i)
                End If
            Next i
        End If

        ' The kept entries form the new list; this board's active channels are appended in the
        ' loop below.
        DAQ.NumberChannels = Count
        ReDim DAQ.iDisplay_Array(Count - 1)
        Array.Copy(NewChannels, DAQ.iDisplay_Array, Count)

        ' Element 0 is never filled. Other boards' counters are kept; this board's channels with ConfigIndex 8 are appended.
        Dim OtherCTR() As Integer = DAQ.iCTR
        ReDim DAQ.iCTR(0)
        For Each k In OtherCTR
            ' Keeps the positive counter entries outside this block. With [0, 3, 12] and block 10
            ' to 18, iCTR becomes [0, 3].
            If k > 0 And (k < lowChannel Or k > hiChannel) Then ReDim Preserve DAQ.iCTR(UBound(DAQ.iCTR) + 1) : DAQ.iCTR(UBound(DAQ.iCTR)) = k
        Next

        index_Channel = 0

        ' Each form row is copied into its channel in the global block.
        For j = lowChannel To hiChannel

            index_Channel = j Mod 9
            If index_Channel = 0 Then index_Channel = 9

            With Channel(j)
                ' Checked (1) becomes True.
                .Actif = CBool(check_Channel(index_Channel).CheckState)

                .ConfigIndex = cbo_Channel(index_Channel).SelectedIndex
                .BoardNb = DAQBoardNum

                ' Combo position to gain code: 0 gives 1, 1 gives 0, 2 gives 14, 3 gives 4;
                ' anything else gives 1.
                Select Case cboGain_Channel(index_Channel).SelectedIndex
                    Case 0 : .Gain = 1
                    Case 1 : .Gain = 0
                    Case 2 : .Gain = 14
                    Case 3 : .Gain = 4
                    Case Else : .Gain = 1
                End Select

                .Cal_Unit = cboUnit_Cal(index_Channel).Text
                .Name = txtName_Channel(index_Channel).Text

                ' Active channels are appended in block order. Continuing the example with
                ' channels 10 and 15 active gives [1, 2, 10, 15] and NumberChannels 4.
                If .Actif Then

                    ReDim Preserve DAQ.iDisplay_Array(DAQ.NumberChannels)
                    DAQ.iDisplay_Array(DAQ.NumberChannels) = j
                    DAQ.NumberChannels = DAQ.NumberChannels + 1
                    ' Configuration index 8 also registers the channel as a counter channel.
                    If .ConfigIndex = 8 Then
                        k = UBound(DAQ.iCTR)
                        ReDim Preserve DAQ.iCTR(k + 1)
                        DAQ.iCTR(k + 1) = j
                    End If

                Else
                    ' An inactive channel is no longer recorded.
                    .Record = False
                End If

            End With

        Next j

        ' Only a warning; the rest of the changes are still applied.
        If DAQ.NumberChannels = 0 Then

            MsgBox("you must select at least one channel")

        End If

        For j = lowChannel To hiChannel

            index_Channel = j Mod 9
            If index_Channel = 0 Then index_Channel = 9

            With Channel(j)

                .Cal_a = Double.Parse(txt_Cal_a(index_Channel).Text)
                ' SI coefficient is the typed value times the unit factor for the channel's type.
                .Cal_a_SI = .Cal_a * Factor_Unit(.TypeMeasure, .Cal_Unit)

                .Cal_b = Double.Parse(txt_Cal_b(index_Channel).Text)
                .Cal_b_SI = .Cal_b * Factor_Unit(.TypeMeasure, .Cal_Unit)

                For k = 0 To 1

                    ' The Y boxes are read only while a calculation session enables them, and then
                    ' into every channel of the block.
                    If txtCalc_a_b(k).Enabled Then
                        .Cal_MinMax(k) = Double.Parse(txtCalc_a_b(k).Text)
                    End If
                Next k

            End With
        Next j

        ' Names are refreshed for every channel on every board, not just this block, because one
        ' validation may rename graphs.
        For j = 1 To DAQ.Total_NumberChannels

            With Channel(j)
                VAR_InfoProperties(.I_Data_Display).Name = .Name & " - display"

                Select Case GEN_Info.SousCategorie
                    Case "CentriDAQ"
                    Case Else
                        VAR_InfoProperties(.I_Data_Record).Name = .Name & " - record"
                End Select

                VAR_DisplayLED(j).Caption = .Name
            End With

        Next j

        ' Point counts for display and recording from the shared boxes.
        DAQ.Display_Nb_Total = CInt(txtMaxPoints_Display.Text)
        DAQ.Record_Nb_Total = CInt(txtMaxPoints_Record.Text)

        With DAQ
            .Record_Period_Auto = CBool(CheckPeriodAuto.CheckState)
            For j = 0 To 2
                .Record_Period_U(j) = cboUnit_Rec_Period(j).Text
                ' Typed periods are stored in SI through Factor_Time for the chosen unit.
                .Record_Period_SI(j) = Double.Parse(txt_Rec_Period(j).Text) * Factor_Time(.Record_Period_U(j))

                .Record_Period_Time_U(j) = cboUnit_Rec_Time(j).Text
                .Record_Period_Time_SI(j) = Double.Parse(txt_Rec_Time(j).Text) * Factor_Time(.Record_Period_Time_U(j))
            Next j
            ' Automatic period cycling restarts at the first period, and looping follows the auto
            ' option.
            .Record_Period_I = 0
            .Record_Period_Loop = .Record_Period_Auto

            ' Keeps the home form's checkbox in step when that form is visible.
            If Navigation.Feuille_Visible(102) Then frmDAQ_home_multi.CheckPeriodAuto.Checked = DAQ.Record_Period_Auto

        End With

        ' The formats must be saved before Actualise_Frames rewrites the boxes from Channel and
        ' DAQ.
        Actualise_Format()
        Actualise_Frames()
        Navigation.Feuille_Focus = 61
        Select_Retour_DAQ_Config()

    End Sub
End Class
