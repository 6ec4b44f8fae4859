' A Windows form edits the acquisition channel setup: on/off, input selection, gain, name, measure
' type, calibration unit, slope and offset for each channel, plus display and record point counts
' and the automatic record periods. Load_Controls builds rows 2 to DAQ.Total_NumberChannels by
' cloning row 1, and most user edits go to Validate_Renamed. Validate_Renamed writes every control
' into the shared Channel and DAQ data, then calls Actualise_Frames to rewrite the controls from
' that data. Navigation.Flag_ActualiseFrames is raised during that rewrite so the handlers ignore
' the events it fires. A second path fits a and b from averaged live readings, driven by cmdCalc
' and TimerCalc_a_b on the private globChannel snapshot.
Option Compare Text

Imports GEN_Combos
Imports GEN_Definitions
Imports GEN_Units


Partial Friend Class frmDAQ_Config_8
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Number of TimerCalc_a_b ticks summed since the last min or max button started, used as the
    ''' divisor for the average.
    ''' </summary>
    Dim globNbRecord As Integer
    ''' <summary>
    ''' Per-channel working copy used only by the a and b calculation, indexed 1 to
    ''' DAQ.Total_NumberChannels with slot 0 unused; Actif marks channels taking part and Value_SI
    ''' accumulates raw readings.
    ''' </summary>
    Dim globChannel() As DAQ_Misc.DAQ_Channel

    ''' <summary>
    ''' True while at least one channel has its calculation checkbox ticked; it enables the min, max
    ''' and compute buttons and shows FrameCalc_a_b.
    ''' </summary>
    Dim globFlag_Enable_Calcul As Boolean
    ''' <summary>
    ''' Whether globChannel already holds a snapshot of Channel for the current session; cleared by
    ''' any edit so the next acquisition re-copies.
    ''' </summary>
    Dim globFlag_Calcul_a_b As Boolean
    ''' <summary>
    ''' Measure type shared by all channels ticked for calculation; empty when none is ticked, so
    ''' the first channel ticked sets it.
    ''' </summary>
    Dim globTypeMesure_Calcul_a_b As String

    ''' <summary>
    ''' Control arrays indexed by channel number (1 to DAQ.Total_NumberChannels) for the per-channel
    ''' rows, and 0 to 2 for the record period rows and the three calc buttons; element 1 comes from
    ''' the designer and the rest are created in Load_Controls.
    ''' </summary>
    Public Check_Cal_Calculation() As System.Windows.Forms.CheckBox
    Public cboGain_Channel() As System.Windows.Forms.ComboBox
    Public cboType_Channel() As System.Windows.Forms.ComboBox
    Public cboUnit_Cal() As System.Windows.Forms.ComboBox
    Public cboUnit_Rec_Period() As System.Windows.Forms.ComboBox
    Public cboUnit_Rec_Time() As System.Windows.Forms.ComboBox
    Public cbo_Channel() As System.Windows.Forms.ComboBox
    Public check_Channel() As System.Windows.Forms.CheckBox
    Public cmdCalc() As System.Windows.Forms.Button
    Public lblCal() As System.Windows.Forms.Label
    Public lblFrameMaxNbPts() As System.Windows.Forms.Label
    Public lblPeriodAuto() As System.Windows.Forms.Label
    Public lbl_cal() As System.Windows.Forms.Label
    Public lblcalc_a_b() As System.Windows.Forms.Label
    Public txtCalc_a_b() As System.Windows.Forms.TextBox
    Public txtName_Channel() As System.Windows.Forms.TextBox
    Public txt_Cal_a() As System.Windows.Forms.TextBox
    Public txt_Cal_b() As System.Windows.Forms.TextBox
    Public txt_Rec_Period() As System.Windows.Forms.TextBox
    Public txt_Rec_Time() As System.Windows.Forms.TextBox

    '''=========================================================================
    ''' <summary>
    '''     Constructeur de la classe "frmDAQ_Config_8".
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    '''=========================================================================
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The form is made an MDI child of the main window, and the main window is shown so that
        ' the child has a visible parent.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Dans le constructeur, après l'appel à InitializeComponent

        Me.MdiParent = QUARIDOR.frmGEN_Main
        frmGEN_Main.Show()

    End Sub

    '''=========================================================================
    ''' <summary>
    '''     Evènement: AppuieTouche bas - édition.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    '''=========================================================================
    Private Sub frmDAQ_Config_8_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Dividing KeyData by &H10000 moves the modifier bits to the low end, giving Shift = 1,
        ' Control = 2 and Alt = 4, so a held Control key yields 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' The pressed key and modifiers are kept in Navigation so other code, such as FormClosing
        ' here, can tell how the user closed or acted.
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = CShort(Shift And 7)

    End Sub

    '''=========================================================================
    ''' <summary>
    '''     Evènement: AppuieTouche haut - édition.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    '''=========================================================================
    Private Sub frmDAQ_Config_8_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Releasing any key clears both values, so a later close without a held modifier is seen
        ' as a plain close.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0

    End Sub

	Private Sub frmDAQ_Config_8_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Short
		Dim ctrlArray() As Object

        ' KeyPreview lets the form's KeyDown and KeyUp see keys typed into child controls, which
        ' keeps the Navigation flags current wherever focus is.
        Me.KeyPreview = True

		' Each public control array is filled from the Object array InitArray returns for the
		' matching name prefix, then copied into the typed array of the same length.
		ctrlArray = InitArray((Me), "_Check_Cal_Calculation_", Nothing)
		ReDim Check_Cal_Calculation(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, Check_Cal_Calculation, Check_Cal_Calculation.Length)
		ctrlArray = InitArray((Me), "_cboGain_Channel_", Nothing)
		ReDim cboGain_Channel(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, cboGain_Channel, cboGain_Channel.Length)
		ctrlArray = InitArray((Me), "_cboType_Channel_", Nothing)
		ReDim cboType_Channel(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, cboType_Channel, cboType_Channel.Length)
		ctrlArray = InitArray((Me), "_cboUnit_Cal_", Nothing)
		ReDim cboUnit_Cal(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, cboUnit_Cal, cboUnit_Cal.Length)
		ctrlArray = InitArray((Me), "_cboUnit_Rec_Period_", Nothing)
		ReDim cboUnit_Rec_Period(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, cboUnit_Rec_Period, cboUnit_Rec_Period.Length)
		ctrlArray = InitArray((Me), "_cboUnit_Rec_Time_", Nothing)
		ReDim cboUnit_Rec_Time(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, cboUnit_Rec_Time, cboUnit_Rec_Time.Length)
		ctrlArray = InitArray((Me), "_cbo_Channel_", Nothing)
		ReDim cbo_Channel(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, cbo_Channel, cbo_Channel.Length)
		ctrlArray = InitArray((Me), "_check_Channel_", Nothing)
		ReDim check_Channel(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, check_Channel, check_Channel.Length)
		ctrlArray = InitArray((Me), "_cmdCalc_", Nothing)
		ReDim cmdCalc(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, cmdCalc, cmdCalc.Length)
		ctrlArray = InitArray((Me), "_lblCal_", Nothing)
		ReDim lblCal(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, lblCal, lblCal.Length)
		ctrlArray = InitArray((Me), "_lblFrameMaxNbPts_", Nothing)
		ReDim lblFrameMaxNbPts(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, lblFrameMaxNbPts, lblFrameMaxNbPts.Length)
		ctrlArray = InitArray((Me), "_lblPeriodAuto_", Nothing)
		ReDim lblPeriodAuto(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, lblPeriodAuto, lblPeriodAuto.Length)
		ctrlArray = InitArray((Me), "_lbl_cal_", Nothing)
		ReDim lbl_cal(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, lbl_cal, lbl_cal.Length)
		ctrlArray = InitArray((Me), "_lblcalc_a_b_", Nothing)
		ReDim lblcalc_a_b(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, lblcalc_a_b, lblcalc_a_b.Length)
		ctrlArray = InitArray((Me), "_txtCalc_a_b_", Nothing)
		ReDim txtCalc_a_b(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, txtCalc_a_b, txtCalc_a_b.Length)
		ctrlArray = InitArray((Me), "_txtName_Channel_", Nothing)
		ReDim txtName_Channel(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, txtName_Channel, txtName_Channel.Length)
		ctrlArray = InitArray((Me), "_txt_Cal_a_", Nothing)
		ReDim txt_Cal_a(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, txt_Cal_a, txt_Cal_a.Length)
		ctrlArray = InitArray((Me), "_txt_Cal_b_", Nothing)
		ReDim txt_Cal_b(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, txt_Cal_b, txt_Cal_b.Length)
		ctrlArray = InitArray((Me), "_txt_Rec_Period_", Nothing)
		ReDim txt_Rec_Period(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, txt_Rec_Period, txt_Rec_Period.Length)
		ctrlArray = InitArray((Me), "_txt_Rec_Time_", Nothing)
		ReDim txt_Rec_Time(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, txt_Rec_Time, txt_Rec_Time.Length)

        ' The last saved position is read from the application settings under Settings_v8,
        ' defaulting to 0 when nothing has been stored yet.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Config_HomeLeft", 0))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Config_HomeTop", 0))

		' A saved position that would push the form past the main area is pulled back; for example
		' Top = 900 with Main_Height = 1000 gives 1066.67 > 1000, so Top becomes 20.
		If (Me.Top + 166.66666666666666) > GEN_Info.Main_Height Then Me.Top = 20
		If (Me.Left + 66.66666666666667) > GEN_Info.Main_Width Then Me.Left = 67
		
		' Height is set here but Load_Controls recomputes it once the extra channel rows are laid
		' out.
		Me.Width = 698
		Me.Height = 605

        ' globChannel is sized 0 to Total_NumberChannels so it can be indexed directly by channel
        ' number, and each slot from 1 up is initialized.
        ReDim globChannel(DAQ.Total_NumberChannels)
        For i = 1 To DAQ.Total_NumberChannels
            globChannel(i).Initialize()
        Next

        globFlag_Enable_Calcul = False
        globFlag_Calcul_a_b = False
        globTypeMesure_Calcul_a_b = ""
        ' Load_Controls must run before the loop below, because it creates the combo boxes for
        ' channels 2 and up that the loop fills.
        Load_Controls()
        
        For i = 1 To DAQ.Total_NumberChannels
            Call combo_DAQ_Channel(cbo_Channel(i))
            Call combo_DAQ_Gain(cboGain_Channel(i))
            ' Every gain combo starts on its second item; Actualise_Frames later selects the item
            ' matching the stored gain.
            cboGain_Channel(i).SelectedIndex = 1
            Call combo_DAQ_measure(cboType_Channel(i))
        Next

        ' The three record-period rows and their duration rows are indexed 0 to 2, unlike the
        ' channel rows, and both take time units.
        For i = 0 To 2
            Call GEN_Combo_Unit(cboUnit_Rec_Period(i), "time")
            Call GEN_Combo_Unit(cboUnit_Rec_Time(i), "time")
        Next

		' Marks the form as open for other forms, which check this flag before touching it;
		' FormClosed clears it.
		Navigation.Feuille_Visible(FORM_DAQ_CONFIG) = True
		
	End Sub
	
	Private Sub frmDAQ_Config_8_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus
		' Losing focus records this form in Navigation.Feuille_Focus.
		Navigation.Feuille_Focus = FORM_DAQ_CONFIG
	End Sub
	
	Private Sub frmDAQ_Config_8_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Cancel is read and written back unchanged, so closing is never blocked here.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		
		If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
			' A user close with Control held (modifier value 2) also runs
			' GEN_Nettoyage_Ecran_Perm; other modifier values only close the form. The modifier is
			' then cleared.
			Select Case Navigation.Flag_KeyShift
				Case 2
					GEN_Nettoyage_Ecran_Perm()
				Case 0
				Case Else
			End Select
			Navigation.Flag_KeyShift = 0
		End If
		
		eventArgs.Cancel = Cancel
	End Sub
    Private Sub frmDAQ_Config_8_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Position is saved only in the normal window state, so a minimized or maximized placement
        ' is not restored on the next load.
        If (Not Me.WindowState = FormWindowState.Minimized) And (Not Me.WindowState = FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Config_HomeLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Config_HomeTop", CStr(Me.Top))
        End If

        Navigation.Feuille_Visible(FORM_DAQ_CONFIG) = False

    End Sub
    Private Sub cbo_Channel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cbo_Channel_1.SelectedIndexChanged

        ' Both flags stop the handler while controls are being filled by code, so only user
        ' changes reach Validate_Renamed.
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Dim Index As Short
        Dim i As Short = 0
        ' Any exception from the search is swallowed so the change still reaches Validate_Renamed.
        Try
            While CType(eventSender, ComboBox).Equals(cbo_Channel(i)) = False And i < cbo_Channel.Length
                i = i + 1
            End While

        Catch ex As Exception

        End Try

        ' Validate_Renamed rereads every row, so the changed combo does not need to be identified
        ' for the update.
        Call Validate_Renamed()

    End Sub

	Private Sub cboGain_Channel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboGain_Channel_1.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Dim Index As Short
        Dim i As Short = 0
        ' The sender is found by scanning the array; the result is not needed because
        ' Validate_Renamed processes all channels.
        While CType(eventSender, ComboBox).Equals(cboGain_Channel(i)) = False And i < cboGain_Channel.Length
            i = i + 1
        End While

        Call Validate_Renamed()
    End Sub
   
	''' <summary>
	''' A measure-type change is applied directly to that channel instead of going through
	''' Validate_Renamed: it resets the unit list and default unit, recomputes the SI factors and
	''' updates the linked graph and LED settings.
	''' </summary>
	Private Sub cboType_Channel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboType_Channel_1.SelectedIndexChanged
        Dim Index_Unit As Short

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Dim Index As Short
        Dim i As Short = 0
        ' The scan stops at the array slot whose combo raised the event, and that slot number is
        ' the channel number.
        While CType(eventSender, ComboBox).Equals(cboType_Channel(i)) = False And i < cboType_Channel.Length
            i = i + 1
        End While
        Index = i
        ' Nothing happens when the text equals the stored type, so refilling the combo with the
        ' same value is harmless.
        If cboType_Channel(Index).Text <> Channel(Index).TypeMeasure Then
            With Channel(Index)
                .TypeMeasure = cboType_Channel(Index).Text
                ' TypeMeasure_Modif stays True only until the end of this block; Actualise_Frames,
                ' if run while it is set, uses the default unit for the new type instead of
                ' Cal_Unit.
                .TypeMeasure_Modif = True
                ' Unchecking fires Check_Cal_Calculation_CheckStateChanged before the refresh flag
                ' is raised, so the channel leaves the calculation group through that handler.
                If Check_Cal_Calculation(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
                    Check_Cal_Calculation(Index).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                ' Only fluid level, volume, length and length fraction allow the a and b
                ' calculation; any other type disables its checkbox.
                Select Case .TypeMeasure
                    Case "fluid level", "volume", "length"
                        Check_Cal_Calculation(Index).Enabled = True
                    Case "length fraction"
                        Check_Cal_Calculation(Index).Enabled = True
                    Case Else
                        Check_Cal_Calculation(Index).Enabled = False
                End Select

                ' The flag is raised while the unit combo is refilled and set, so
                ' cboUnit_Cal_SelectedIndexChanged exits early and does not call Validate_Renamed
                ' mid-update.
                Navigation.Flag_ActualiseFrames = True
                Call GEN_Combo_Unit(cboUnit_Cal(Index), .TypeMeasure)
                ' Each type picks a default position in the list GEN_Combo_Unit has just built:
                ' item 2 for volume, 11 for flowrate, 1 for mass and 0 for every other type.
                Select Case .TypeMeasure
                    Case "volume"
                        Index_Unit = 2
                    Case "flowrate"
                        Index_Unit = 11
                    Case "mass"
                        Index_Unit = 1
                    Case Else
                        Index_Unit = 0
                End Select
                cboUnit_Cal(Index).Text = CStr(cboUnit_Cal(Index).Items(Index_Unit))
                .Value_U = CStr(cboUnit_Cal(Index).Items(Index_Unit))
                .Cal_Unit = CStr(cboUnit_Cal(Index).Items(Index_Unit))
                Navigation.Flag_ActualiseFrames = False

                ' The display factor and shift are recomputed for the new unit; offset 0 is passed
                ' to Shift_Unit.
                .Value_UnitFactor = Factor_Unit(.TypeMeasure, .Value_U)
                .Value_Unit_Shift = Shift_Unit(.TypeMeasure, .Value_U, 0)

                ' Slope and offset are rescaled to SI with the new unit's factor; for example
                ' Cal_a = 2 with a factor of 0.001 gives Cal_a_SI = 0.002.
                .Cal_a_SI = .Cal_a * Factor_Unit(.TypeMeasure, .Cal_Unit)
                .Cal_b_SI = .Cal_b * Factor_Unit(.TypeMeasure, .Cal_Unit)

                ' The channel's display graph takes the new type as Y caption and unit, with its
                ' own factor and shift.
                With VAR_InfoGraph_XY(Channel(Index).I_Data_Display)
                    .CaptionY = Channel(Index).TypeMeasure
                    .UnitY_type = Channel(Index).TypeMeasure
                    .UnitY = Channel(Index).Value_U
                    .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                    .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
                End With
                ' Outside the CentriDAQ subcategory, the record graph is replaced by a clone of
                ' the display graph so both share the new Y settings without sharing one object.
                Select Case GEN_Info.SousCategorie
                    Case "CentriDAQ"
                    Case Else
                        VAR_InfoGraph_XY(Channel(Index).I_Data_Record) = CType(VAR_InfoGraph_XY(Channel(Index).I_Data_Display).Clone, GEN_Definitions.InfoGraph)
                End Select
                With VAR_DisplayLED(Index)
                    .unit_type = Channel(Index).TypeMeasure
                    .Value_U = Channel(Index).Value_U
                End With

                ' Once the channel data is updated, Select_Retour_DAQ_Config is called, as at the
                ' end of Validate_Renamed.
                Call Select_Retour_DAQ_Config()
            End With

            Channel(Index).TypeMeasure_Modif = False
        End If
    End Sub

	''' <summary>
	''' A user-chosen calibration unit is stored through Validate_Renamed; changes made by code
	''' during a refresh are ignored by the flag checks.
	''' </summary>
	Private Sub cboUnit_Cal_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Cal_1.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Call Validate_Renamed()
        
	End Sub
	
	''' <summary>
	''' These handlers cover the three designer-made unit combos of the record period rows, indexed
	''' 0 to 2.
	''' </summary>
	Private Sub cboUnit_Rec_Period_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Rec_Period_2.SelectedIndexChanged, _cboUnit_Rec_Period_1.SelectedIndexChanged, _cboUnit_Rec_Period_0.SelectedIndexChanged

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Call Validate_Renamed()
        
    End Sub

	Private Sub cboUnit_Rec_Time_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Rec_Time_2.SelectedIndexChanged, _cboUnit_Rec_Time_1.SelectedIndexChanged, _cboUnit_Rec_Time_0.SelectedIndexChanged

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Call Validate_Renamed()

    End Sub
	
	''' <summary>
	''' Adds or removes a channel from the a and b calculation group, keeping all ticked channels on
	''' one measure type and updating the calc buttons and the FrameCalc_a_b frame.
	''' </summary>
	Private Sub Check_Cal_Calculation_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Check_Cal_Calculation_1.CheckStateChanged
        Dim Index As Short
        Dim i As Short

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Dim y As Short = 0
        Index = y
        ' The scan stops on the checkbox that raised the event; its slot number is the channel
        ' number.
        While CType(eventSender, CheckBox).Equals(Check_Cal_Calculation(y)) = False And y < Check_Cal_Calculation.Length
            y = y + 1
        End While
        Index = y
		
		' The first channel ticked fixes the shared measure type; a later one with a different
		' type is refused.
		If Check_Cal_Calculation(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
			If globTypeMesure_Calcul_a_b = "" Then
                globTypeMesure_Calcul_a_b = Channel(Index).TypeMeasure
            ElseIf globTypeMesure_Calcul_a_b <> Channel(Index).TypeMeasure Then
                ' Setting the box to Unchecked re-enters this handler, which clears Actif and
                ' recomputes the group state before the outer call exits.
                MsgBox("not the same measure type than the other selected channels.")
				globChannel(Index).Actif = False
				Check_Cal_Calculation(Index).CheckState = System.Windows.Forms.CheckState.Unchecked
				Exit Sub
			End If
		End If
		
		' Changing the group forces cmdCalc_Click to take a fresh snapshot of Channel on its next
		' acquisition.
		globFlag_Calcul_a_b = False
		
		' CBool of the CheckState gives False for Unchecked (0) and True for Checked (1).
		globChannel(Index).Actif = CBool(Check_Cal_Calculation(Index).CheckState)
		
		' When this channel was just unticked, the other channels are scanned; the first still
		' active keeps calculation enabled and restores its type as the shared type.
		globFlag_Enable_Calcul = globChannel(Index).Actif
		If globFlag_Enable_Calcul = False Then
			For i = 1 To DAQ.Total_NumberChannels
				If globChannel(i).Actif = True Then
					globFlag_Enable_Calcul = True
                    globTypeMesure_Calcul_a_b = Channel(i).TypeMeasure
                    Exit For
                End If
            Next
        End If
		
		' All three buttons (min, max and compute) follow the same enable state.
		For i = 0 To 2
			cmdCalc(i).Enabled = globFlag_Enable_Calcul
		Next 
		
		' The two min/max boxes show the target values stored on the channel just toggled, each
		' with its own format string.
		With Channel(Index)
			For i = 0 To 1
                txtCalc_a_b(i).Enabled = globFlag_Enable_Calcul
                txtCalc_a_b(i).Text = Format(.Cal_MinMax(i), .Cal_MinMax_F(i))
            Next
        End With
        
        ' Once no channel is ticked the frame is hidden and the shared type is cleared, so the
        ' next tick can set a new one.
        FrameCalc_a_b.Visible = globFlag_Enable_Calcul
        If globFlag_Enable_Calcul = False Then globTypeMesure_Calcul_a_b = ""
        
	End Sub
	
	Private Sub check_Channel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _check_Channel_1.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Call Validate_Renamed()
        
	End Sub

   
	''' <summary>
	''' The automatic record-period choice is stored through Validate_Renamed like the other fields.
	''' </summary>
	Private Sub CheckPeriodAuto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPeriodAuto.CheckedChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Call Validate_Renamed()

	End Sub
	
	''' <summary>
	''' Buttons 0 and 1 (min and max) start and stop averaging live readings into
	''' globChannel.Cal_MinMax(0 or 1). Button 2 fits a and b from those averages and the user's
	''' target min and max.
	''' </summary>
	Private Sub cmdCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdCalc_2.Click, _cmdCalc_1.Click, _cmdCalc_0.Click
        Dim i As Short

        If Navigation.Flag_Initialization = True Then Exit Sub

        Dim Index As Short = 0
        ' The scan leaves Index at the array slot of the clicked button.
        While CType(eventSender, Button).Equals(cmdCalc(Index)) = False And Index < cmdCalc.Length
            Index = Index + 1
        End While

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Dim Err_Acquisition As Integer
        Dim Unit_Cal As String

        ' A button showing Stop skips the whole Case Else and falls through to the stop code after
        ' End Select.
        Select Case cmdCalc(Index).Text
            Case "Stop"

        Case Else

            ' While one button is averaging, the other start buttons are ignored until it is
            ' stopped.
            If TimerCalc_a_b.Enabled = True Then Exit Sub

            ' Compute button: the last active channel scanned (the highest number) gives its
            ' calibration unit to every active channel, so all share one unit.
            If Index = 2 Then
                Unit_Cal = ""
                For i = DAQ.Total_NumberChannels To 1 Step -1
                    With globChannel(i)
                        If .Actif Then
                            If Unit_Cal = "" Then Unit_Cal = globChannel(i).Cal_Unit
                            globChannel(i).Cal_Unit = Unit_Cal
                            Channel(i).Cal_Unit = Unit_Cal
                            ' Cal_a = (target max − target min) / (read max − read min) and Cal_b
                            ' = target max − Cal_a × read max; e.g. readings 1 and 3 with targets
                            ' 0 and 10 give a = 5 and b = −5.
                            If Not (.Cal_MinMax(1) - .Cal_MinMax(0) = 0) Then
                                If Factor_Unit(.TypeMeasure, .Cal_Unit) > 0 Then
                                    Channel(i).Cal_a = (Channel(i).Cal_MinMax(1) - Channel(i).Cal_MinMax(0)) / (.Cal_MinMax(1) - .Cal_MinMax(0))
                                    Channel(i).Cal_b = Channel(i).Cal_MinMax(1) - Channel(i).Cal_a * .Cal_MinMax(1)
                                Else
                                    MsgBox("unit error.")
                                    Exit Sub
                                End If
                            Else
                                ' Equal readings would divide by zero, so the fit stops at the
                                ' first such channel; channels already processed keep their new
                                ' values.
                                MsgBox("min and max are equal, nothing done.")
                                Exit Sub
                            End If
                        End If
                    End With
                Next
                ' Actualise_Frames shows the new coefficients, and Validate_Renamed then reads
                ' them back from the boxes and applies the SI factors.
                Call Actualise_Frames()
                Call Validate_Renamed()
                Exit Sub
            End If

            ' One test read on board 0, input 0, gain 0 checks that the board answers before the
            ' timer starts; a nonzero return ends the click.
            Err_Acquisition = cbAIn(0, 0, 0, i)
            If Err_Acquisition <> 0 Then
                ' The error message is shown only while Navigation.FirstPassage is set; otherwise
                ' the click returns silently.
                If Navigation.FirstPassage Then

                    Dim msg As String
                    msg = "error: no PMD acquisition board." & vbNewLine & vbNewLine & "Close QUARIDOR and plug the board."
                    Dim Var As String
                    Var = MsgBox(msg, MsgBoxStyle.Information, "Acquisition desabled")
                End If

                Exit Sub
            End If
			
			' Channel is snapshotted into globChannel only once per calculation session. Any edit
			' through Validate_Renamed, Actualise_Frames or the calc checkboxes clears the flag,
			' so the next acquisition takes a fresh copy. The readings already taken with the min
			' and max buttons are kept in it.
			If globFlag_Calcul_a_b = False Then
				globFlag_Calcul_a_b = True
				For i = 1 To DAQ.Total_NumberChannels
                    Dim MinMax() As Double = globChannel(i).Cal_MinMax
                    globChannel(i) = CType(Channel(i).Clone(), DAQ_Misc.DAQ_Channel)
                    With globChannel(i)
                        .Cal_MinMax = MinMax
                        .Actif = CBool(Check_Cal_Calculation(i).CheckState)
                        ' ConfigIndex above 7 is replaced by 0 before the timer passes it to
                        ' cbAIn.
                        If .ConfigIndex > 7 Then .ConfigIndex = 0
                    End With	
				Next
			End If
			
			' The sum and count are reset so the average covers only this run.
			globNbRecord = 0
			For i = 1 To DAQ.Total_NumberChannels
				globChannel(i).Value_SI = 0
            Next
            
            ' A 1 ms interval is requested, so readings are taken as often as the message loop
            ' allows.
            TimerCalc_a_b.Enabled = True
            TimerCalc_a_b.Interval = 1
            With cmdCalc(Index)
                .BackColor = System.Drawing.Color.Lime
                .Text = "Stop"
            End With 
            Exit Sub

        End Select

        ' Stop branch: the timer is halted and the button goes back to its idle color and label.
        TimerCalc_a_b.Enabled = False
        With cmdCalc(Index)
            ' BackColor here is the form's own color.
            .BackColor = BackColor
            If Index = 0 Then
                .Text = "min"
            Else
                .Text = "max"
            End If
        End With

        For i = 1 To DAQ.Total_NumberChannels
            With globChannel(i)
                If .Actif = True Then
                    ' The average is the summed readings divided by the tick count; e.g. 4 ticks
                    ' summing 8.0 give 2.0. With no ticks the previous value is kept.
                    If globNbRecord > 0 Then _
                        .Cal_MinMax(Index) = .Value_SI / globNbRecord
                End If
            End With
        Next i
	End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		' The validate button runs the same full read and refresh as the other edit handlers.
		Call Validate_Renamed()
	End Sub
	
	''' <summary>
	''' Each tick reads every active channel once from board 0 with its input and gain, converts the
	''' raw count to engineering units and adds it to Value_SI.
	''' </summary>
	Private Sub TimerCalc_a_b_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerCalc_a_b.Tick
        ' With On Error Resume Next, a runtime error skips only that statement and the tick goes
        ' on with the next one.
        On Error Resume Next
        Dim i As Short
        Dim Valeur_Meas As Short
        Dim Valeur_Eng As Single
        Dim Err_Acquisition As Integer

        For i = 1 To DAQ.Total_NumberChannels
            With globChannel(i)
                If (.Actif) Then
                    ' On a read or conversion error the tick returns before the count is
                    ' increased, so that partial pass is not counted in the divisor.
                    Err_Acquisition = cbAIn(0, .ConfigIndex, .Gain, Valeur_Meas)
                    If (Err_Acquisition <> 0) Then
                        Exit Sub
                    End If
                    Err_Acquisition = cbToEngUnits(0, .Gain, Valeur_Meas, Valeur_Eng)
                    If (Err_Acquisition <> 0) Then
                        Exit Sub
                    End If
                    .Value_SI = .Value_SI + Valeur_Eng
                End If


            End With
        Next

        ' Counted once per full pass, so every active channel shares the same divisor.
        globNbRecord = globNbRecord + 1

    End Sub

    ''' <summary>
    ''' Entering the box selects its whole text so typing replaces the value.
    ''' </summary>
    Private Sub txt_Cal_a_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txt_Cal_a_1.Enter
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)

        SelectAllText(Me.ActiveControl)

    End Sub

    ''' <summary>
    ''' Leaving the box commits all fields through Validate_Renamed, except while a refresh is
    ''' filling the boxes.
    ''' </summary>
    Private Sub txt_Cal_a_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txt_Cal_a_1.Validating
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
	End Sub

    Private Sub txt_Cal_b_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txt_Cal_b_1.Enter
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)

        SelectAllText(Me.ActiveControl)

    End Sub
    Private Sub txt_Cal_b_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txt_Cal_b_1.Validating
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()

    End Sub

    ''' <summary>
    ''' Same select-all on entry for the three record period boxes.
    ''' </summary>
    Private Sub txt_Rec_Period_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txt_Rec_Period_2.Enter, _txt_Rec_Period_1.Enter, _txt_Rec_Period_0.Enter
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)

        SelectAllText(Me.ActiveControl)
    End Sub
    ''' <summary>
    ''' The period and duration boxes commit through Validate_Renamed, except during a refresh.
    ''' </summary>
    Private Sub txt_Rec_Period_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txt_Rec_Period_2.Validating, _txt_Rec_Period_1.Validating, _txt_Rec_Period_0.Validating
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()

    End Sub

    Private Sub txt_Rec_Time_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txt_Rec_Time_2.Enter, _txt_Rec_Time_1.Enter, _txt_Rec_Time_0.Enter
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)

        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txt_Rec_Time_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txt_Rec_Time_2.Validating, _txt_Rec_Time_1.Validating, _txt_Rec_Time_0.Validating
        Dim Index As Short = getIndex(eventSender)
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()

    End Sub
    ''' <summary>
    ''' The min and max target boxes are read by Validate_Renamed only while they are enabled.
    ''' </summary>
    Private Sub txtCalc_a_b_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtCalc_a_b_0.Validating, _txtCalc_a_b_1.Validating
        Dim Index As Short = getIndex(eventSender)
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()

    End Sub

    Private Sub txtCalc_a_b_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtCalc_a_b_0.Enter, _txtCalc_a_b_1.Enter
        Dim Index As Short = getIndex(eventSender)

        SelectAllText(Me.ActiveControl)

    End Sub

    Private Sub txtMaxPoints_Display_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMaxPoints_Display.Enter

        SelectAllText(Me.ActiveControl)

    End Sub
    Private Sub txtMaxPoints_Record_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMaxPoints_Record.Enter

        SelectAllText(Me.ActiveControl)

    End Sub
    Private Sub txtName_Channel_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtName_Channel_1.Enter
        Dim Index As Short = getIndex(eventSender)

        SelectAllText(Me.ActiveControl)

    End Sub
    ''' <summary>
    ''' Every keystroke in a channel name is committed at once, except during a refresh.
    ''' </summary>
    Private Sub txtName_Channel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtName_Channel_1.TextChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()

    End Sub
    ''' <summary>
    ''' Copies the number format strings, kept in each box's AccessibleDescription, back into
    ''' Channel and DAQ; Validate_Renamed runs it before Actualise_Frames so the formats survive the
    ''' refresh.
    ''' </summary>
    Sub Actualise_Format()
        Dim i As Short
        Dim j As Short
        With DAQ
            For i = 1 To DAQ.Total_NumberChannels
                Channel(i).Cal_a_F = txt_Cal_a(i).AccessibleDescription
                Channel(i).Cal_b_F = txt_Cal_b(i).AccessibleDescription
                ' Only channels active in the calculation snapshot take the format of the shared
                ' min/max boxes.
                If globChannel(i).Actif = True Then
                    For j = 0 To 1
                        Channel(i).Cal_MinMax_F(j) = txtCalc_a_b(j).AccessibleDescription
                    Next
                End If
            Next i
            ' The point-count and record-period formats are saved in the same way from their
            ' boxes.
            .Display_Nb_Total_F = txtMaxPoints_Display.AccessibleDescription
            .Record_Nb_Total_F = txtMaxPoints_Record.AccessibleDescription
            For j = 0 To 2
                .Record_Period_F(j) = txt_Rec_Period(j).AccessibleDescription
                .Record_Period_Time_F(j) = txt_Rec_Time(j).AccessibleDescription
            Next
        End With
    End Sub
    ''' <summary>
    ''' Rewrites every control from Channel and DAQ. Navigation.Flag_ActualiseFrames is raised for
    ''' the duration, so events fired by the assignments do not call Validate_Renamed again.
    ''' </summary>
    Sub Actualise_Frames()
        Dim j As Short
        Dim Index As Short
        Dim Valeur As Double

        ' On Error Resume Next lets a single failing assignment, such as a missing list item, be
        ' skipped without stopping the refresh.
        On Error Resume Next
        Navigation.Flag_ActualiseFrames = True
        ' Any refresh invalidates the calculation snapshot.
        globFlag_Calcul_a_b = False

        ' While recording is on, every top-level group box is disabled and the information label
        ' says so in red.
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is GroupBox Then
                ctrl.Enabled = Not DAQ.Record_Record
            End If
        Next

        If DAQ.Record_Record Then
            lblInformation.Text = "Recording" & vbCrLf & "Read Only"
            lblInformation.BackColor = Color.Red
        Else
            lblInformation.Text = "a and b calculation available for:" & vbCrLf & _
                "fluid level, volume, length fraction, length."
            lblInformation.BackColor = SystemColors.Control
        End If

        With DAQ
            For Index = 1 To DAQ.Total_NumberChannels
                With Channel(Index)
                    ' Negating CInt(True) gives 1, which is CheckState.Checked; False gives 0,
                    ' Unchecked.
                    check_Channel(Index).CheckState = CType(-CInt(.Actif), CheckState)
                    cbo_Channel(Index).SelectedIndex = .ConfigIndex

                    ' The stored gain code picks the gain combo item by its text; any code not
                    ' listed, including the &H1 that Validate_Renamed stores for list index 0,
                    ' shows as -10/+10V.
                    Select Case Channel(Index).Gain
                        Case &H0 '-5/+5V
                            cboGain_Channel(Index).SelectedItem = "-5/+5V"
                        Case &HE '-2/+2V
                            cboGain_Channel(Index).SelectedItem = "-2/+2V"
                        Case &H4 '-1/+1V
                            cboGain_Channel(Index).SelectedItem = "-1/+1V"
                        Case Else
                            cboGain_Channel(Index).SelectedItem = "-10/+10V"
                    End Select

                    txtName_Channel(Index).Text = .Name
                    cboType_Channel(Index).Text = .TypeMeasure

                    cbo_Channel(Index).Enabled = .Actif
                    cboGain_Channel(Index).Enabled = .Actif
                    txtName_Channel(Index).Enabled = .Actif
                    cboType_Channel(Index).Enabled = .Actif

                    ' ConfigIndex above 9 is stored back into Channel as 0.
                    If Channel(Index).ConfigIndex > 9 Then
                        Channel(Index).ConfigIndex = 0
                    End If

                    ' The unit list is rebuilt for the current type; after a type change the
                    ' default unit at the same positions as in
                    ' cboType_Channel_SelectedIndexChanged is shown, otherwise the saved Cal_Unit.
                    GEN_Combo_Unit(cboUnit_Cal(Index), Channel(Index).TypeMeasure)
                    If Channel(Index).TypeMeasure_Modif Then
                        Select Case Channel(Index).TypeMeasure
                            Case "volume"
                                cboUnit_Cal(Index).Text = CStr(cboUnit_Cal(Index).Items(2))
                            Case "flowrate"
                                cboUnit_Cal(Index).Text = CStr(cboUnit_Cal(Index).Items(11))
                            Case "mass"
                                cboUnit_Cal(Index).Text = CStr(cboUnit_Cal(Index).Items(1))
                            Case Else
                                cboUnit_Cal(Index).Text = CStr(cboUnit_Cal(Index).Items(0))
                        End Select
                    Else
                        cboUnit_Cal(Index).Text = Channel(Index).Cal_Unit
                    End If

                    ' Each box's AccessibleDescription stores its format string, so
                    ' Actualise_Format can save it back.
                    Valeur = Channel(Index).Cal_a
                    txt_Cal_a(Index).Text = Format(Valeur, .Cal_a_F)
                    txt_Cal_a(Index).AccessibleDescription = .Cal_a_F

                    Valeur = Channel(Index).Cal_b
                    txt_Cal_b(Index).Text = Format(Valeur, .Cal_b_F)
                    txt_Cal_b(Index).AccessibleDescription = .Cal_b_F

                    cboUnit_Cal(Index).Enabled = .Actif
                    txt_Cal_a(Index).Enabled = .Actif
                    txt_Cal_b(Index).Enabled = .Actif
                    ' Input index 9 locks gain, slope, offset and unit, whatever Actif says; other
                    ' inputs follow Actif.
                    If Channel(Index).ConfigIndex = 9 Then
                        cboGain_Channel(Index).Enabled = False
                        txt_Cal_a(Index).Enabled = False
                        txt_Cal_b(Index).Enabled = False
                        cboUnit_Cal(Index).Enabled = False
                    Else
                        cboGain_Channel(Index).Enabled = .Actif
                        txt_Cal_a(Index).Enabled = .Actif
                        txt_Cal_b(Index).Enabled = .Actif

                    End If

                    ' For the types that allow the fit, the checkbox is usable only when the
                    ' channel is on, and a ticked channel shows its target min and max.
                    Select Case .TypeMeasure
                        Case "fluid level", "volume", "length fraction", "length"
                            Check_Cal_Calculation(Index).Enabled = .Actif And check_Channel(Index).Checked
                            If Check_Cal_Calculation(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
                                With Channel(Index)
                                    For j = 0 To 1
                                        txtCalc_a_b(j).Text = Format(.Cal_MinMax(j), .Cal_MinMax_F(j))
                                        txtCalc_a_b(j).AccessibleDescription = .Cal_MinMax_F(j)
                                    Next
                                End With
                            End If
                        Case Else
                            Check_Cal_Calculation(Index).Enabled = False
                    End Select

                End With
            Next

            txtMaxPoints_Display.Text = Format(.Display_Nb_Total, .Display_Nb_Total_F)
            txtMaxPoints_Display.AccessibleDescription = .Display_Nb_Total_F
            txtMaxPoints_Record.Text = Format(.Record_Nb_Total, .Record_Nb_Total_F)
            txtMaxPoints_Record.AccessibleDescription = .Record_Nb_Total_F

            ' The record-period controls are enabled only when automatic periods are on.
            CheckPeriodAuto.CheckState = CType(-CInt(.Record_Period_Auto), CheckState)
            For Each ctrl As Control In Me.Controls
                If InStr(ctrl.Name, "_Rec_") > 0 Then
                    ctrl.Enabled = .Record_Period_Auto
                End If
            Next

            ' An empty unit defaults to s; each shown value is the stored SI value divided by the
            ' unit factor, e.g. 120 with a factor of 60 shows as 2.
            For Index = 0 To 2
                If .Record_Period_U(Index) = vbNullString Then .Record_Period_U(Index) = "s"
                cboUnit_Rec_Period(Index).Text = .Record_Period_U(Index)

                Valeur = .Record_Period_SI(Index) / Factor_Unit("time", .Record_Period_U(Index))
                txt_Rec_Period(Index).Text = Format(Valeur, .Record_Period_F(Index))
                txt_Rec_Period(Index).AccessibleDescription = .Record_Period_F(Index)

                If .Record_Period_Time_U(Index) = vbNullString Then .Record_Period_Time_U(Index) = "s"
                cboUnit_Rec_Time(Index).Text = .Record_Period_Time_U(Index)

                Valeur = .Record_Period_Time_SI(Index) / Factor_Unit("time", .Record_Period_Time_U(Index))
                txt_Rec_Time(Index).Text = Format(Valeur, .Record_Period_Time_F(Index))
                txt_Rec_Time(Index).AccessibleDescription = .Record_Period_Time_F(Index)
            Next


            With lblPeriodAutoInfo
                .Enabled = DAQ.Record_Period_Auto
            End With

            ' The three period rows and their units are enabled together with the automatic period
            ' checkbox.
            For Index = 0 To 2
                txt_Rec_Time(Index).Enabled = DAQ.Record_Period_Auto
                txt_Rec_Period(Index).Enabled = DAQ.Record_Period_Auto
                cboUnit_Rec_Time(Index).Enabled = DAQ.Record_Period_Auto
                cboUnit_Rec_Period(Index).Enabled = DAQ.Record_Period_Auto
            Next

            CheckPeriodAuto.Enabled = True
        End With
        ' Lowering the flag ends the refresh, so events after this point are handled as user edits
        ' again.
        Navigation.Flag_ActualiseFrames = False
    End Sub
    ''' <summary>
    ''' Builds channel rows 2 to DAQ.Total_NumberChannels in FrameConfig and FrameCal by copying row
    ''' 1's size and left edge, stacking each new control 10 below the one above, and wiring the
    ''' same handlers. The frames and the form are then resized to fit.
    ''' </summary>
    Private Sub Load_Controls()
        Dim numControle As Integer
        Dim TabIndex As Short

        Dim gapV As Single

        Dim Last_y As Single

        gapV = 10

        Last_y = check_Channel(1).Top

        ' Tab order continues from the last control of row 1; with a base of 20, row 2 takes 21 to
        ' 25 and row 3 takes 26 to 30.
        TabIndex = cboType_Channel(1).TabIndex

        ' AddHandler is needed because the Handles clauses only cover the designer controls of row
        ' 1.
        For numControle = 2 To DAQ.Total_NumberChannels

            ReDim Preserve check_Channel(numControle)
            check_Channel(numControle) = New CheckBox
            With check_Channel(numControle)
                .Size = New System.Drawing.Size(check_Channel(numControle - 1).Size)
                .Top = check_Channel(numControle - 1).Top + check_Channel(numControle - 1).Height + 10
                .Left = check_Channel(numControle - 1).Left
                .CheckAlign = check_Channel(numControle - 1).CheckAlign
                AddHandler .CheckStateChanged, AddressOf check_Channel_CheckStateChanged
                FrameConfig.Controls.Add(check_Channel(numControle))
            End With

            ReDim Preserve cbo_Channel(numControle)
            cbo_Channel(numControle) = New ComboBox
            With cbo_Channel(numControle)
                .Size = New System.Drawing.Size(cbo_Channel(numControle - 1).Size)
                .Top = cbo_Channel(numControle - 1).Top + cbo_Channel(numControle - 1).Height + 10
                .Left = cbo_Channel(numControle - 1).Left
                AddHandler .SelectedIndexChanged, AddressOf cbo_Channel_SelectedIndexChanged
                FrameConfig.Controls.Add(cbo_Channel(numControle))
            End With

            ReDim Preserve cboGain_Channel(numControle)
            cboGain_Channel(numControle) = New ComboBox
            With cboGain_Channel(numControle)
                .Size = New System.Drawing.Size(cboGain_Channel(numControle - 1).Size)
                .Top = cboGain_Channel(numControle - 1).Top + cboGain_Channel(numControle - 1).Height + 10
                .Left = cboGain_Channel(numControle - 1).Left
                AddHandler .SelectedIndexChanged, AddressOf cboGain_Channel_SelectedIndexChanged
                FrameConfig.Controls.Add(cboGain_Channel(numControle))
            End With

            ReDim Preserve txtName_Channel(numControle)
            txtName_Channel(numControle) = New TextBox
            With txtName_Channel(numControle)
                .Size = New System.Drawing.Size(txtName_Channel(numControle - 1).Size)
                ' The name box is placed under the gain combo of the row above.
                .Top = cboGain_Channel(numControle - 1).Top + cboGain_Channel(numControle - 1).Height + 10
                .Left = txtName_Channel(numControle - 1).Left
                AddHandler .Enter, AddressOf txtName_Channel_Enter
                AddHandler .TextChanged, AddressOf txtName_Channel_TextChanged
                FrameConfig.Controls.Add(txtName_Channel(numControle))
            End With

            ReDim Preserve cboType_Channel(numControle)
            cboType_Channel(numControle) = New ComboBox
            With cboType_Channel(numControle)
                .Size = New System.Drawing.Size(cboType_Channel(numControle - 1).Size)
                .Top = cboType_Channel(numControle - 1).Top + cboType_Channel(numControle - 1).Height + 10
                .Left = cboType_Channel(numControle - 1).Left
                AddHandler .SelectedIndexChanged, AddressOf cboType_Channel_SelectedIndexChanged
                FrameConfig.Controls.Add(cboType_Channel(numControle))
            End With



            ''Affection dans les Frames

            check_Channel(numControle).TabIndex = TabIndex + 1
            TabIndex = TabIndex + 1
            cbo_Channel(numControle).TabIndex = TabIndex + 1
            TabIndex = TabIndex + 1
            cboGain_Channel(numControle).TabIndex = TabIndex + 1
            TabIndex = TabIndex + 1
            txtName_Channel(numControle).TabIndex = TabIndex + 1
            TabIndex = TabIndex + 1
            cboType_Channel(numControle).TabIndex = TabIndex + 1
            TabIndex = TabIndex + 1

            ' Rows are lettered from their number: Chr(64 + 2) gives Channel B, 3 gives C.
            check_Channel(numControle).Text = "Channel " & Chr(64 + numControle)

        Next

        ' FrameConfig is sized to end 10 below the last channel checkbox.
        With check_Channel(DAQ.Total_NumberChannels)
            FrameConfig.Height = .Top + .Height + 10
        End With

        Last_y = cboUnit_Cal(1).Top

        ' The calibration rows in FrameCal are built the same way, each lettered like its channel.
        For numControle = 2 To DAQ.Total_NumberChannels

            ReDim Preserve cboUnit_Cal(numControle)
            cboUnit_Cal(numControle) = New ComboBox
            With cboUnit_Cal(numControle)
                .Size = New System.Drawing.Size(cboUnit_Cal(numControle - 1).Size)
                .Top = cboUnit_Cal(numControle - 1).Top + cboUnit_Cal(numControle - 1).Height + 10
                .Left = cboUnit_Cal(numControle - 1).Left
                AddHandler .SelectedIndexChanged, AddressOf cboUnit_Cal_SelectedIndexChanged
                FrameCal.Controls.Add(cboUnit_Cal(numControle))
            End With

            ReDim Preserve txt_Cal_a(numControle)
            txt_Cal_a(numControle) = New TextBox
            With txt_Cal_a(numControle)
                .Size = New System.Drawing.Size(txt_Cal_a(numControle - 1).Size)
                .Top = cboUnit_Cal(numControle - 1).Top + cboUnit_Cal(numControle - 1).Height + 10
                .Left = txt_Cal_a(numControle - 1).Left
                AddHandler .Enter, AddressOf txt_Cal_a_Enter
                AddHandler .Validating, AddressOf txt_Cal_a_Validating
                FrameCal.Controls.Add(txt_Cal_a(numControle))
            End With

            ReDim Preserve txt_Cal_b(numControle)
            txt_Cal_b(numControle) = New TextBox
            With txt_Cal_b(numControle)
                .Size = New System.Drawing.Size(txt_Cal_b(numControle - 1).Size)
                .Top = cboUnit_Cal(numControle - 1).Top + cboUnit_Cal(numControle - 1).Height + 10
                .Left = txt_Cal_b(numControle - 1).Left
                AddHandler .Enter, AddressOf txt_Cal_b_Enter
                AddHandler .Validating, AddressOf txt_Cal_b_Validating
                FrameCal.Controls.Add(txt_Cal_b(numControle))
            End With

            ReDim Preserve Check_Cal_Calculation(numControle)
            Check_Cal_Calculation(numControle) = New CheckBox
            With Check_Cal_Calculation(numControle)
                .Size = New System.Drawing.Size(Check_Cal_Calculation(numControle - 1).Size)
                .Top = cboUnit_Cal(numControle - 1).Top + cboUnit_Cal(numControle - 1).Height + 10
                .Left = Check_Cal_Calculation(numControle - 1).Left
                AddHandler .CheckStateChanged, AddressOf Check_Cal_Calculation_CheckStateChanged
                FrameCal.Controls.Add(Check_Cal_Calculation(numControle))
            End With

            ReDim Preserve lbl_cal(numControle)
            lbl_cal(numControle) = New Label
            With lbl_cal(numControle)
                .Size = New System.Drawing.Size(lbl_cal(numControle - 1).Size)
                ' The letter label is placed 14 below the previous row instead of 10.
                .Top = cboUnit_Cal(numControle - 1).Top + cboUnit_Cal(numControle - 1).Height + 14
                .Left = lbl_cal(numControle - 1).Left
                .Font = New System.Drawing.Font(lbl_cal(numControle - 1).Font.FontFamily, lbl_cal(numControle - 1).Font.Size, lbl_cal(numControle - 1).Font.Style)
                FrameCal.Controls.Add(lbl_cal(numControle))
            End With
            lbl_cal(numControle).Text = Chr(64 + numControle)

        Next

        ' Calibration tab order continues from row 1's calc checkbox, five controls per row.
        TabIndex = Check_Cal_Calculation(1).TabIndex

        For numControle = 2 To DAQ.Total_NumberChannels


            lbl_cal(numControle).TabIndex = TabIndex + 1
            TabIndex = TabIndex + 1
            cboUnit_Cal(numControle).TabIndex = TabIndex + 1
            TabIndex = TabIndex + 1
            txt_Cal_a(numControle).TabIndex = TabIndex + 1
            TabIndex = TabIndex + 1
            txt_Cal_b(numControle).TabIndex = TabIndex + 1
            TabIndex = TabIndex + 1
            Check_Cal_Calculation(numControle).TabIndex = TabIndex + 1
            TabIndex = TabIndex + 1


        Next

        ' FrameCal matches FrameConfig's height so both columns line up.
        FrameCal.Height = FrameConfig.Height

        ' The point-count, auto-period and calc frames share one row below FrameCal with a 10-unit
        ' gap; the information label goes under the calc frame.
        With FrameCal
            FrameMaxNbPts.Top = .Top + .Height + gapV
            FramePeriodAuto.Top = FrameMaxNbPts.Top
            FrameCalc_a_b.Top = FrameMaxNbPts.Top
            lblInformation.Top = FrameCalc_a_b.Top + FrameCalc_a_b.Height + gapV
        End With
        ' The form height is fitted to the auto-period frame plus a 40-unit margin.
        Me.Height = FramePeriodAuto.Top + FramePeriodAuto.Height + 40
    End Sub
	''' <summary>
	''' Reads every control back into Channel and DAQ, rebuilds the list of active channels,
	''' converts values to SI, then refreshes the form so it shows what was stored.
	''' </summary>
	Sub Validate_Renamed()
        Dim numControle As Integer
        Dim i As Integer

        ' A text that does not parse raises an error that skips only that assignment, so the field
        ' keeps its previous value and the rest is still read.
        On Error Resume Next

        ' Flags unsaved changes and drops the calculation snapshot.
        GEN_Defaut.Navigation.Modif = True
        globFlag_Calcul_a_b = False
        ' Running display or recording is paused before the channel set changes under it.
        If (DAQ.Display_Run) Then DAQ.Display_Pause = True
        If (DAQ.Record_Record) Then DAQ.Record_Pause = True

        With DAQ
            ' The active list starts empty: a one-slot array and NumberChannels = 0; each active
            ' channel is written to the next slot, so channels 1 and 3 on give {1, 3} and a count
            ' of 2.
            .NumberChannels = 0
            ReDim .iDisplay_Array(.NumberChannels)
            ' iCTR slot 0 is a placeholder; channels using input index 8 are appended from slot 1
            ' up.
            ReDim .iCTR(0)

            For numControle = 1 To DAQ.Total_NumberChannels
                With Channel(numControle)
                    .Actif = CBool(check_Channel(numControle).CheckState)
                    .ConfigIndex = cbo_Channel(numControle).SelectedIndex
                    ' The gain list position maps to a code: 0 and any unknown position give &H1,
                    ' 1 gives &H0, 2 gives &HE, 3 gives &H4.
                    Select Case cboGain_Channel(numControle).SelectedIndex
                        Case 0
                            .Gain = &H1
                        Case 1
                            .Gain = &H0
                        Case 2
                            .Gain = &HE
                        Case 3
                            .Gain = &H4
                        Case Else
                            .Gain = &H1
                    End Select
                    .Cal_Unit = cboUnit_Cal(numControle).Text

                    .Name = txtName_Channel(numControle).Text

                    If .Actif Then
                        ReDim Preserve DAQ.iDisplay_Array(DAQ.NumberChannels)
                        DAQ.iDisplay_Array(DAQ.NumberChannels) = numControle
                        DAQ.NumberChannels = DAQ.NumberChannels + 1
                        If .ConfigIndex = 8 Then
                            i = UBound(DAQ.iCTR)
                            ReDim Preserve DAQ.iCTR(i + 1)
                            DAQ.iCTR(i + 1) = numControle
                        End If
                    Else
                        ' A channel turned off is also taken out of recording.
                        .Record = False
                    End If

                End With
            Next
            ' With no active channel the user is warned, but the remaining fields are still
            ' stored.
            If (DAQ.NumberChannels = 0) Then
				MsgBox("you must select at least one channel")
			End If


            For numControle = 1 To DAQ.Total_NumberChannels
                With Channel(numControle)
                    .Cal_a = Double.Parse(txt_Cal_a(numControle).Text)
                    .Cal_a_SI = .Cal_a * Factor_Unit(.TypeMeasure, .Cal_Unit)
                    .Cal_b = Double.Parse(txt_Cal_b(numControle).Text)
                    .Cal_b_SI = .Cal_b * Factor_Unit(.TypeMeasure, .Cal_Unit)
                    For i = 0 To 1
                        ' While calculation is enabled, the two target boxes are copied into every
                        ' channel's Cal_MinMax.
                        If txtCalc_a_b(i).Enabled Then .Cal_MinMax(i) = Double.Parse(txtCalc_a_b(i).Text)
                    Next


                End With
            Next

            ' Display and record properties and the LED take the channel name; the record entry is
            ' skipped for CentriDAQ.
            For numControle = 1 To DAQ.Total_NumberChannels
                With Channel(numControle)
                    VAR_InfoProperties(.I_Data_Display).Name = .Name & " - display"
                    Select Case GEN_Info.SousCategorie
                        Case "CentriDAQ"
                        Case Else
                            VAR_InfoProperties(.I_Data_Record).Name = .Name & " - record"
                    End Select
                    VAR_DisplayLED(numControle).Caption = .Name
                End With
            Next


            .Display_Nb_Total = CInt(txtMaxPoints_Display.Text)
            .Record_Nb_Total = CInt(txtMaxPoints_Record.Text)


            .Record_Period_Auto = CBool(CheckPeriodAuto.CheckState)

            For numControle = 0 To 2
                .Record_Period_U(numControle) = cboUnit_Rec_Period(numControle).Text
                ' Each record period and its duration are stored in SI as typed value ×
                ' Factor_Time(unit).
                .Record_Period_SI(numControle) = Double.Parse(txt_Rec_Period(numControle).Text) * Factor_Time(.Record_Period_U(numControle))

                .Record_Period_Time_U(numControle) = cboUnit_Rec_Time(numControle).Text
                .Record_Period_Time_SI(numControle) = Double.Parse(txt_Rec_Time(numControle).Text) * Factor_Time(.Record_Period_Time_U(numControle))
            Next

            ' Resetting the period index makes the automatic sequence start again from its first
            ' row.
            .Record_Period_I = 0
            .Record_Period_Loop = .Record_Period_Auto
            ' Home forms that are open get their auto-period checkbox synced to the new setting.
            If Navigation.Feuille_Visible(FORM_DAQ_HOME) Then QUARIDOR.frmDAQ_home.CheckPeriodAuto.Checked = DAQ.Record_Period_Auto
            If Navigation.Feuille_Visible(107) Then QUARIDOR.frmDarcyCap_DAQhome.CheckPeriodAuto.Checked = DAQ.Record_Period_Auto

        End With

        ' Formats are saved from the boxes before Actualise_Frames rewrites them.
        Actualise_Format()
        Actualise_Frames()

        Navigation.Feuille_Focus = FORM_DAQ_CONFIG
        ' Focus is recorded as this form before Select_Retour_DAQ_Config runs.
        Call Select_Retour_DAQ_Config()

	End Sub
End Class
