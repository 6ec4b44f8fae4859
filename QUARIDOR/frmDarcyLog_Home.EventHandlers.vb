' Handles the events of the home form: on load it restores the saved position, colours the
' controls, sets the shared navigation flags and asks the data-acquisition board for the board
' count stored in Cuttings, and on close it validates and saves the position. Nearly every edit to
' a unit list, check box, option button or text box ends in Validate_Renamed. Each of these
' handlers first returns while GEN_Defaut.navigation.Flag_ActualiseFrames is True, and most also
' return while Flag_Initialization is True. Buttons that open child forms set Flag_Initialization
' to True around Show, clear it, then activate and refresh the child. State passes through
' GEN_Defaut and Cuttings rather than through parameters.
Option Compare Text
#Region "Imports"
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks

Imports CalreVex.QuaridorAuthLib.Business
#End Region

Partial Friend Class frmDarcyLog_Home
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the same Run routine as cmdrun. The only difference is that Flag_Optim is cleared
    ''' first, so Run sees a direct simulation request.
    ''' </summary>
    Private Sub cmdSimDirect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSimDirect.Click

        GEN_Defaut.navigation.Flag_Optim = False

		Call Run

	End Sub

	''' <summary>
	''' Records the key held down in the shared navigation state, so other code can read it without
	''' handling key events itself. KeyPreview is set in Load, so this handler runs even when a
	''' child control has focus.
	''' </summary>
	Private Sub frmCUT_Home_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Keys packs the Shift, Control and Alt modifiers at &H10000, &H20000 and &H40000.
		' Dividing by &H10000 moves them to bits 1, 2 and 4. For example, Ctrl+Shift+A is &H30041,
		' which gives 3.
		Dim Shift As Short = eventArgs.KeyData \ &H10000

	    GEN_Defaut.navigation.Flag_KeyCode = KeyCode
        ' The mask 7 keeps only the three modifier bits, so Ctrl+Shift gives 3 and Alt alone gives
        ' 4.
        GEN_Defaut.navigation.Flag_KeyShift = Shift And 7

	End Sub
	''' <summary>
	''' Any key release clears both stored values, even if another key is still held, so the shared
	''' state only reflects a key between its down and up events.
	''' </summary>
	Private Sub frmCUT_Home_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		GEN_Defaut.navigation.Flag_KeyCode = 0
        GEN_Defaut.navigation.Flag_KeyShift = 0

	End Sub
	''' <summary>
	''' The error handler set below stays active for the rest of the method. A failing line is
	''' skipped and execution carries on, so the board checks further down are the only places that
	''' end Load early.
	''' </summary>
	Private Sub frmCUT_Home_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Channel As Integer
        Dim Channel_Low As Integer
        Dim Channel_High As Integer
        Dim DirectionMask As Integer

        Dim PortValue As Short
        Dim BdNum As Integer

        'permet de gèrer l'utilisation des raccourcis clavier
        Me.KeyPreview = True

        'position de la feuille dans la fenêtre
        On Error Resume Next
        ' The stored text goes through CSng and then CInt, with "0" as the default when the key is
        ' missing. If the text does not parse, the conversion raises an error and Resume Next
        ' skips the assignment, so Left keeps its designer value. FormClosed writes these same
        ' keys.
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CUT_HomeLeft", CStr(0))))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CUT_HomeTop", CStr(0))))

        ' The size is fixed here on every load, whatever size was saved at close.
        Me.Width = 446
        Me.Height = 600

        ' Keeps the form reachable when the saved position lies outside the main area. For
        ' example, with Main_Height 800 and a saved Top of 700, 700 + 160 = 860 exceeds 800, so
        ' Top becomes 20.
        If Me.Top + 160 > GEN_Defaut.GEN_Info.Main_Height Then
            Me.Top = 20
        End If
        ' This is the same check for the horizontal position. It uses a margin of 66, and 66 is
        ' also the fallback Left.
        If Me.Left + 66 > GEN_Defaut.GEN_Info.Main_Width Then
            Me.Left = 66
        End If

        'met à la bonne dimension/position la frame de la feuille car il n'y a pas de frame dans les fenêtres VB
        Call UpdateFrameFont(Me)
        ' Filled now: Mono validates the focused box when the form is activated, and Validate_Renamed
        ' would read empty boxes over the project.
        Actualise_Frames()

        'initialisation des variables generales
        GEN_Defaut.GEN_Info.Customer = Company.Login
        Me.BackColor = Color_Home
        Me.FrameHome.BackColor = Color_Home
        Me.Check_NoPerm.BackColor = Color_Home

        txtK_poreVolume.BackColor = Color_Read_Only
        txtVG_HorsCuttings_Final.BackColor = Color_Read_Only
        txtK_Final.BackColor = Color_Read_Only
        txtSg0_Final.BackColor = Color_Read_Only
        txtCout.BackColor = Color_Read_Only

        cmdrun.BackColor = Color_Calculate
        cmdSimDirect.BackColor = Color_Calculate
        cmdStop.BackColor = Color_Stop
        cmdAccept.BackColor = Color_Accept

        'récupération du logo de la société
        PictureLogo_Licenced_Client.Image = Company.Logo_Licenced.Image
        PictureLogo_Licenced_Client.SizeMode = PictureBoxSizeMode.StretchImage

        Check_Database.Visible = False

        ' TB holds a tab character that other code shares as a separator.
        TB = Chr(9)

        ' Marks this form as open in the shared visibility table, so other forms can test it the
        ' way this file tests FORM_DARCY_LOG_GRAPHTABLE.
        GEN_Defaut.navigation.Feuille_Visible(FORM_DARCY_LOG_HOME) = True
        GEN_Defaut.navigation.FirstPassage = True
        ' Graph slot 4 is set to windowed and slot 8 to full window. Slot 8 is the one that
        ' checkConvergence shows or hides.
        VAR_DisplayGraph_XY(4).FullWindow = False
        VAR_DisplayGraph_XY(8).FullWindow = True

        lblDisplay_Memory.Visible = False
        lblRecord_Memory.Visible = False
        lblOvervoltage.Visible = False
        cmdReport_Print.Visible = False
        ' cmdExperiment_Data stays shown: it is the only way to the logger-file import.


        Dim CUL_Version As Single
        Dim error_ As Integer

        'initialisation de la carte Meilhaus (PMD-168FS) version 4.63
        CUL_Version = 5.55
        ' The value returned by this call is overwritten by the next call without being read.
        error_ = cbDeclareRevision(CUL_Version)
        ' The return value of cbDeclareRevision is the Universal
        ' Library version.  Since new versions are fully compatible with
        ' old ones, this value can be ignored, or used for information.
        ' Initiate error handling
        ' Note that if the error handler is not disabled within the program
        ' with a call to cbErrHandling(PRINTALL, DONTSTOP), before the
        ' program terminates a message box will display any Warnings or
        ' Errors encountered.  This MessageBox is embedded within the CB.DLL;
        ' it cannot be disabled programatically.
        error_ = cbErrHandling(0, 0)
        ' Any nonzero return code counts as failure. Load then ends after the message, and the
        ' board setup and board count below are never reached.
        If error_ Then
            MsgBox("error : PMD-168FS board not initialized, see instruction manual")
            Exit Sub
        End If

        ' These are the fixed arguments for the port calls below. BdNum is never assigned, so it
        ' keeps its Integer default of 0 and board 0 is the one addressed.
        Channel = 1
        Channel_Low = 1
        Channel_High = 2
        DirectionMask = 0

        ' The port must be configured before it is read. If configuration fails, Load ends
        ' silently and Darcylog_Number_Board keeps whatever value it had.
        error_ = cbDConfigPort(BdNum, Channel, Channel_High)
        If error_ Then
            Exit Sub
        End If
        ' PortValue is passed so the library can fill it with the port reading. If the read fails,
        ' Load ends silently and the board count is left unchanged.
        error_ = cbDIn(BdNum, Channel, PortValue)
        If error_ Then
            Exit Sub
        End If
        ' PortValue corresponds to number of defaultoard
        ' this value is normally equal to 4
        Cuttings.Darcylog_Number_Board = PortValue

    End Sub
    Private Sub frmCUT_Home_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus
    End Sub

    ''' <summary>
    ''' Runs validation before the form closes, so edits still pending in the focused box are
    ''' committed to the shared data. Cancel is read and written back unchanged, so closing is never
    ''' blocked here.
    ''' </summary>
    Private Sub frmCUT_Home_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        Call Validate_Renamed()

        eventArgs.Cancel = Cancel
    End Sub
    Private Sub frmCUT_Home_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'enregistre la position de la feuille si elle n'est pas minimisée ou maximisée
        If Not (Me.WindowState = FormWindowState.Minimized) And Not (Me.WindowState = FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_HomeLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_HomeTop", CStr(Me.Top))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_HomeWidth", CStr(Me.Width))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_HomeHeight", CStr(Me.Height))
        End If

    End Sub

    ''' <summary>
    ''' Every unit list uses this same pattern. A change made while frames are being refreshed, or
    ''' while a child form is opening, is ignored; any other change runs validation at once.
    ''' </summary>
    Private Sub cboUnit_Diameter_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Diameter.SelectedIndexChanged

        If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub

        Call Validate_Renamed()

    End Sub

    Private Sub cboUnit_Duration_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Duration.SelectedIndexChanged

        If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub


        Call Validate_Renamed()

    End Sub

    Private Sub cboUnit_K_PoreVolume_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_K_PoreVolume.SelectedIndexChanged

        If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub


        Call Validate_Renamed()

    End Sub

    Private Sub cboUnit_K_Weight_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_K_Weight.SelectedIndexChanged

        If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub


        Call Validate_Renamed()

    End Sub

    Private Sub cboUnit_Permeability_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Permeability.SelectedIndexChanged

        If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub


        Call Validate_Renamed()

    End Sub

    Private Sub cboUnit_Pyc_GrainDensity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Pyc_GrainDensity.SelectedIndexChanged

        If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub


        Call Validate_Renamed()

    End Sub

    Private Sub cboUnit_Pyc_Porosity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Pyc_Porosity.SelectedIndexChanged

        If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub


        Call Validate_Renamed()

    End Sub

    Private Sub cboUnit_Sg0_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Sg0.SelectedIndexChanged

        If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub


        Call Validate_Renamed()

    End Sub


	Private Sub cboUnit_VG_HorsCuttings_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_VG_HorsCuttings.SelectedIndexChanged

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
		If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub


		Call Validate_Renamed()

	End Sub

	Private Sub cboUnit_Viscosity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Viscosity.SelectedIndexChanged

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
		If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub


		Call Validate_Renamed()

	End Sub

	Private Sub Check_Database_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Database.CheckStateChanged

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
		If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub
	    ' The flag is stored before Validate_Renamed runs, so validation already sees the new
	    ' database setting.
	    GEN_Defaut.GEN_Info.DTB_Activated = CBool(Check_Database.CheckState)
	    Call Validate_Renamed()

	End Sub
	Private Sub Check_NoPerm_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_NoPerm.CheckStateChanged

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
		If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub

		' Negating the check state maps Unchecked (0) to False, and Checked (1, negated to -1) to
		' True. Indeterminate (2) also maps to True.
		Cuttings.NoPerm = CBool(-Check_NoPerm.CheckState)

		Call Validate_Renamed()

	End Sub


	Private Sub checkCalc_Viscosity_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkCalc_Viscosity.CheckStateChanged

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
		If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub

		' This uses the same check-state mapping as Check_NoPerm. The value is stored before
		' validation runs.
		Cuttings.Calc_Viscosity = CBool(-checkCalc_Viscosity.CheckState)

		Call Validate_Renamed()

	End Sub

	Private Sub checkConvergence_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkConvergence.CheckStateChanged

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
		If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub

		' Indice is a shared variable rather than a local one, so it is set to graph slot 8 before
		' CUT_Lance_Graph_XY is called. This handler only shows or hides the graph and does not
		' run validation.
		Indice = 8
		VAR_DisplayGraph_XY(Indice).Visible = CBool(-checkConvergence.CheckState)

		Call CUT_Lance_Graph_XY()


	End Sub

    Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click

        ' Makes the last results the new starting point. The final K, Sg0 and VG_HorsCuttings
        ' values are copied into the initial values, and then the initial values are copied into
        ' the current ones. Keep that order, or the current values would take the old initial
        ' values.
        Cuttings.K_Initial_SI = Cuttings.K_Final_SI

        Cuttings.Sg0_Initial_SI = Cuttings.Sg0_Final_SI

        Cuttings.VG_HorsCuttings_Initial_SI = Cuttings.VG_HorsCuttings_Final_SI

        Cuttings.K_SI = Cuttings.K_Initial_SI

        Cuttings.Sg0_SI = Cuttings.Sg0_Initial_SI

        Cuttings.VG_HorsCuttings_SI = Cuttings.VG_HorsCuttings_Initial_SI

        Call Actualise_Frames()

    End Sub

    Private Sub cmdCalculate_Volume_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate_Volume.Click

        ' Raising Flag_Initialization while Show runs makes the handlers that test it ignore
        ' events fired as the child form loads. The flag is cleared before Activate and the
        ' refresh.
        GEN_Defaut.navigation.Flag_Initialization = True
        frmDarcyLog_Calculate_Volume.Show()
        GEN_Defaut.navigation.Flag_Initialization = False
        frmDarcyLog_Calculate_Volume.Activate()
        frmDarcyLog_Calculate_Volume.Actualise_Frames()

    End Sub

    Private Sub cmdData_Acquisition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdData_Acquisition.Click
        Dim I As Integer

        ' Data acquisition needs a saved project. An empty NomProjet only shows the message and
        ' changes nothing.
        If GEN_Defaut.GEN_Info.NomProjet = "" Then
            MsgBox("you must save the project before data acquisition")
        Else

            ' Empties the record buffer of every channel from 1 to Total_NumberChannels, so a new
            ' acquisition starts with no points. With zero channels the loop does not run.
            For I = 1 To DAQ.Total_NumberChannels
                VAR_DataPoints(Channel(I).I_Data_Record).NbPoints = 0
            Next I

            GEN_Defaut.navigation.Flag_exit = False

            lblDisplay_Memory.Visible = False
            lblRecord_Memory.Visible = False
            lblOvervoltage.Visible = False

            ' Resets the recording state to not recording, not paused and first pass before the
            ' acquisition form opens.
            With DAQ
                .Record_Record = False
                .Record_Pause = False
                .Record_PremierPassage = True
            End With

            GEN_Defaut.navigation.Flag_Initialization = True
            frmDAQ_home.Show()
            GEN_Defaut.navigation.Flag_Initialization = False
            frmDAQ_home.Activate()
            frmDAQ_home.DAQ_Init_Feuille()
            frmDAQ_home.Actualise_Frames()
            ' The graph table is refreshed only if its form is open, so opening acquisition never
            ' creates that form.
            If GEN_Defaut.navigation.Feuille_Visible(FORM_DARCY_LOG_GRAPHTABLE) = True Then
                frmDarcyLog_GraphTable_selection.Actualise_Frames()
            End If
        End If

    End Sub

    Private Sub cmdExperiment_Data_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExperiment_Data.Click

        GEN_Defaut.navigation.Flag_Initialization = True
        frmDarcyLog_RawData.Show()
        GEN_Defaut.navigation.Flag_Initialization = False
        frmDarcyLog_RawData.Activate()
        frmDarcyLog_RawData.Actualise_Frames()

    End Sub

    Private Sub cmdInfos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInfos.Click

        ' This uses the same Flag_Initialization guard around Show as the other child forms.
        GEN_Defaut.navigation.Flag_Initialization = True
        frmGEN_Infos.Show()
        GEN_Defaut.navigation.Flag_Initialization = False
        ' Refreshed before it is activated (Mono validates the activated child's first box).
        frmGEN_Infos.Actualise_Frames()
        frmGEN_Infos.Activate()

        ' The home form is refreshed after the information form, so any shared values shown here
        ' are redrawn.
        Call Actualise_Frames()

    End Sub


    Private Sub cmdReport_Ascii_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReport_Ascii.Click

        ' Validates first, so the saved file reflects what is currently typed in the boxes.
        Validate_Renamed()

        Dim OpenSave As String

        OpenSave = "Save"

        DialogAscii(OpenSave)

    End Sub


	Private Sub cmdrun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdrun.Click

        ' Same as cmdSimDirect, except that Flag_Optim is set before Run.
        GEN_Defaut.navigation.Flag_Optim = True

		Call Run

	End Sub

	Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click

		' Only sets a flag in Cuttings; the click does not interrupt anything directly.
		Cuttings.Stop_Renamed = True

	End Sub

	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click
		'********************************************************************************
		'procedure de validation des données
		'********************************************************************************

		Call Validate_Renamed()

	End Sub

	Private Sub optionNbCuttings_count_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionNbCuttings_Count.CheckedChanged
		' CheckedChanged fires on both the option button being cleared and the one being selected.
		' Testing Checked makes a switch run validation once. eventSender is an Object, so Checked
		' is resolved at run time.
		If eventSender.Checked Then

			If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
			If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub

			Call Validate_Renamed()

		End If
	End Sub

	Private Sub optionNbCuttings_density_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionNbCuttings_Density.CheckedChanged
		If eventSender.Checked Then

			If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
			If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub

			Call Validate_Renamed()

		End If
	End Sub

	''' <summary>
	''' The text-box Validating handlers check only Flag_ActualiseFrames, not Flag_Initialization,
	''' so they still validate while a child form is opening. Cancel is never set, so focus is never
	''' held in the box.
	''' </summary>
	Private Sub txtDiameter_Max_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDiameter_Max.Validating

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then
			Exit Sub
		End If

		Call Validate_Renamed()

	End Sub


	Private Sub txtDiameter_Min_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDiameter_Min.Validating

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then
			Exit Sub
		End If

		Call Validate_Renamed()

	End Sub

	Private Sub txtDuration_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDuration.Validating

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then
			Exit Sub
		End If

		Call Validate_Renamed()

	End Sub

	Private Sub txtK_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtK_Initial.Validating

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then
			Exit Sub
		End If

		Call Validate_Renamed()

	End Sub

	Private Sub txtK_PoreVolume_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtK_poreVolume.Validating

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then
			Exit Sub
		End If

		Call Validate_Renamed()

	End Sub

	Private Sub txtK_Weight_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtK_Weight.Validating

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then
			Exit Sub
		End If

		Call Validate_Renamed()

	End Sub

	Private Sub txtNbCuttings_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNbCuttings.Validating

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then
			Exit Sub
		End If

		Call Validate_Renamed()

	End Sub

	Private Sub txtPyc_GrainDensity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPyc_GrainDensity.Validating

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then
			Exit Sub
		End If

		Call Validate_Renamed()

	End Sub

	Private Sub txtPyc_Porosity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPyc_Porosity.Validating

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then
			Exit Sub
		End If

		Call Validate_Renamed()

	End Sub

	Private Sub txtremove_n_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRemove_n.Validating

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then
			Exit Sub
		End If

		Call Validate_Renamed()

	End Sub

	Private Sub txtSample_Name_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSample_Name.TextChanged

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then Exit Sub
		If GEN_Defaut.navigation.Flag_Initialization = True Then Exit Sub

		' Updates the sample name on every keystroke without running validation. Validation runs
		' only when the box loses focus, through txtSample_Name_Validating.
		GEN_Defaut.GEN_Info.SampleName = txtSample_Name.Text

	End Sub


	Private Sub txtSample_Name_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSample_Name.Validating

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then
			Exit Sub
		End If

		Call Validate_Renamed()

	End Sub

	Private Sub txtSg0_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSg0_Initial.Validating

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then
			Exit Sub
		End If

		Call Validate_Renamed()

	End Sub

	Private Sub txtTemperature_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTemperature.Validating

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then
			Exit Sub
		End If

		Call Validate_Renamed()

	End Sub

	Private Sub txtVG_HorsCuttings_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtVG_HorsCuttings_Initial.Validating

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then
			Exit Sub
		End If

		Call Validate_Renamed()

	End Sub

	Private Sub txtViscosity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtViscosity.Validating

		If GEN_Defaut.navigation.Flag_ActualiseFrames = True Then
			Exit Sub
		End If

		Call Validate_Renamed()

	End Sub


    ''' <summary>
    ''' Copies the AccessibleDescription text stored on each text box into the matching _F field of
    ''' Cuttings, so Cuttings holds what the controls carry. K_VolTotal_F is taken from
    ''' txtK_poreVolume. Read-only result boxes such as txtK_Final and txtCout are copied too.
    ''' </summary>
    Public Sub Actualise_Format()

        With Cuttings
            .Pyc_GrainDensity_F = txtPyc_GrainDensity.AccessibleDescription
            .Pyc_Porosity_F = txtPyc_Porosity.AccessibleDescription

            .K_Weight_F = txtK_Weight.AccessibleDescription
            .K_VolTotal_F = txtK_poreVolume.AccessibleDescription

            .Diameter_Min_F = txtDiameter_Min.AccessibleDescription
            .Diameter_Max_F = txtDiameter_Max.AccessibleDescription

            .Viscosity_F = txtViscosity.AccessibleDescription

            .Temperature_F = txtTemperature.AccessibleDescription

            .Duration_F = txtDuration.AccessibleDescription

            .NbCuttings_F = txtNbCuttings.AccessibleDescription
            .VG_HorsCuttings_Initial_F = txtVG_HorsCuttings_Initial.AccessibleDescription

            .VG_HorsCuttings_Final_F = txtVG_HorsCuttings_Final.AccessibleDescription
            .K_Initial_F = txtK_Initial.AccessibleDescription
            .K_Final_F = txtK_Final.AccessibleDescription
            .Sg0_Initial_F = txtSg0_Initial.AccessibleDescription
            .Sg0_Final_F = txtSg0_Final.AccessibleDescription
            .Cout_F = txtCout.AccessibleDescription
        End With


    End Sub

End Class
