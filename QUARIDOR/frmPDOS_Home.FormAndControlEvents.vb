' Handles the window and control events of the home form for this pressure-decay permeability
' setup, linking user input to the shared PDOS state, the NAVIGATION flags and the other forms.
' Load restores the saved position, styles the form and stacks the geometry frames in one spot,
' and FormClosed saves the position again and clears the form's visibility entry. Most input
' handlers return at once while NAVIGATION.Flag_ActualiseFrames or Flag_Initialization is set, so
' changes made by code during a refresh or while a form opens never reach Validate_Renamed.
' Buttons open child forms, back up the simulated curve, or run the optimizer and then the
' simulation engine, and several of them set the shared Indice variable to pick which graph or
' data set they use.
Option Compare Text

Partial Friend Class frmPDOS_Home
    Inherits System.Windows.Forms.Form

    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents FrameGranular As System.Windows.Forms.Panel
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cboUnitGranular_MeanDiameter As System.Windows.Forms.ComboBox
    Public WithEvents txtGranular_MeanDiameter As System.Windows.Forms.TextBox
    Public WithEvents cboUnitGranular_GrainDensity As System.Windows.Forms.ComboBox
    Public WithEvents txtGranular_GrainDensity As System.Windows.Forms.TextBox
    Public WithEvents cboUnitGranular_Mass As System.Windows.Forms.ComboBox
    Public WithEvents txtGranular_Mass As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents CheckGranular As System.Windows.Forms.CheckBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txtNumber_Grains As System.Windows.Forms.TextBox


    ''' <summary>
    ''' Stores the pressed key and its modifier bits in NAVIGATION so other code can read the
    ''' current key state.
    ''' </summary>
    Private Sub frmPDOS_Home_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 moves the modifier flags of KeyData down to the low bits:
        ' Shift (&H10000) becomes 1, Control becomes 2 and Alt becomes 4, so Ctrl+Shift+A
        ' (&H30041) gives 3.
        Dim KeyShift As Short = eventArgs.KeyData \ &H10000
        NAVIGATION.Flag_KeyCode = KeyCode
        ' The mask with 7 keeps only the Shift, Control and Alt bits and drops any higher bits.
        NAVIGATION.Flag_KeyShift = KeyShift And 7

    End Sub
    ''' <summary>
    ''' Clears the key state stored by KeyDown once the key is released.
    ''' </summary>
    Private Sub frmPDOS_Home_KeyUp(eventSender As Object, eventArgs As KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim KeyShift As Short = eventArgs.KeyData \ &H10000

        NAVIGATION.Flag_KeyCode = Keys.None
        NAVIGATION.Flag_KeyShift = Nothing

    End Sub

    ''' <summary>
    ''' Restores the stored position, fixes the size, applies the colour theme and puts the layout
    ''' in place before the form first appears.
    ''' </summary>
    Private Sub frmPDOS_Home_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        ' KeyPreview makes the form raise KeyDown and KeyUp before the focused control gets them,
        ' so the key handlers above fire whichever control has focus.
        Me.KeyPreview = True


        'LOAD VARIABLES----------------------------------------------------------------:

        '===========================================================================================================================================

        On Error Resume Next


        ' Because of On Error Resume Next, a stored value that CSng cannot convert is skipped and
        ' the form keeps its default position instead of failing to load. A missing key returns
        ' the default "0".
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PDOS_HomeLeft", CStr(0)))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PDOS_HomeTop", CStr(0)))

        ' Width and height are set after the position is restored, so the saved settings control
        ' only where the form sits and never its size.
        Me.Width = 444
        Me.Height = 670

        'si le top est hors de l'ecran on place feuille a Top=20
        If Me.Top + (10000) / 60 > GEN_Info.Main_Height Then Me.Top = 20
        ' Each test adds a fixed margin (10000/60 ≈ 166.7 and 4000/60 ≈ 66.7) to the edge. With
        ' Main_Height 768 and a saved Top of 700, 866.7 > 768, so Top is reset to 20.
        If Me.Left + (4000) / 60 > GEN_Info.Main_Width Then Me.Left = 67

        Me.BackColor = Color_Home
        FrameHome.BackColor = Color_Home

        ' The four geometry frames are all given the same location, so they overlap in one area of
        ' the form.
        FrameLengthRectangular.Top = 56
        FrameLengthRectangular.Left = 128
        frameOther.Top = 56
        frameOther.Left = 128
        FrameSpherical.Top = 56
        FrameSpherical.Left = 128
        FrameGranular.Top = 56
        FrameGranular.Left = 128

        OptionPositive.BackColor = Color_Home
        OptionNegative.BackColor = Color_Home

        CheckCalibration.BackColor = Color_Home
        cmdRun.BackColor = Color_Calculate
        cmdsim.BackColor = Color_Calculate

        UpdateFrameFont(Me)


        ' Shows the licensed-client logo, stretched to fit the picture box.
        PictureLogo_Licenced_Client.Image = Company.Logo_Licenced.Image
        PictureLogo_Licenced_Client.SizeMode = PictureBoxSizeMode.StretchImage

        ' Marks this form as open in the shared visibility table. FormClosed clears the same
        ' entry.
        NAVIGATION.Feuille_Visible(FORM_PERM_PDOS_HOME) = True
        NAVIGATION.FirstPassage = True


        ' The Klinkenberg correlation button takes the vertical position of the report button,
        ' which is then hidden.
        cmdKlinkenCorr.Top = cmdReport.Top
        cmdReport.Visible = False

    End Sub

    ''' <summary>
    ''' Setting the two stop flags makes a running simulation or optimization stop when the window
    ''' closes. cmdrun_Click checks Flag_OptimStop after the optimizer returns and then skips the
    ''' simulation engine.
    ''' </summary>
    Private Sub frmPDOS_Home_FormClosing(eventSender As Object, eventArgs As FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As CloseReason = eventArgs.CloseReason
        '_____________________________________________________________________________
        'STOP SIMULATION EN COURS

        NAVIGATION.Flag_Simul_Stop = True
        NAVIGATION.Flag_OptimStop = True


        ' Cancel is written back unchanged, so closing is never blocked here.
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' The position is saved only while the window is in the normal state, because the Left and Top
    ''' of a minimized or maximized window do not describe its restorable placement.
    ''' </summary>
    Private Sub frmPDOS_Home_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles Me.FormClosed
        'SAVE VARIABLES____________________________________________________________


        If Not (Me.WindowState = System.Windows.Forms.FormWindowState.Minimized) And Not (Me.WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PDOS_HomeLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PDOS_HomeTop", CStr(Me.Top))
        End If

        ' Clears the visibility entry that Load set, so other code can see the form is closed.
        NAVIGATION.Feuille_Visible(FORM_PERM_PDOS_HOME) = False


    End Sub

    ''' <summary>
    ''' Changing the model, the geometry or the Klinkenberg option changes which inputs apply, so
    ''' these handlers follow Validate_Renamed with Actualise_Frames. The unit handlers below only
    ''' validate.
    ''' </summary>
    Private Sub cboMilieu_Model_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboMilieu_Model.SelectedIndexChanged
        ' Both guards stop a loop: while Actualise_Frames or a form's startup sets these combo
        ' boxes by code, the change must not run validation or another refresh.
        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
        Actualise_Frames()
    End Sub

    Private Sub cboPDOS_Geometry_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboPDOS_Geometry.SelectedIndexChanged
        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
        Actualise_Frames()
    End Sub

    ''' <summary>
    ''' Each unit selector below follows the same pattern: skip changes made by code, otherwise
    ''' revalidate so the new unit is taken into account.
    ''' </summary>
    Private Sub cboUnit_MassFilling_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnit_MassFilling.SelectedIndexChanged
        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitBH_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitBH.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitBL_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitBL.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitCH_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitCH.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitCL_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitCL.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitEchange_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitEchange.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitFraction_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitFraction.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitKH_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitKH.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitKL_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitKL.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitLength_rect_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitLength_rect.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitOther_Diameter_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitOther_Diameter.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitOther_Length_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitOther_Length.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitother_Volume_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitOther_Volume.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitPorosity_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitPorosity.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitPressureSat_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitPressureSat.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitRectangular_Volume_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitRectangular_Volume.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitspherical_Diameter_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitSpherical_Diameter.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitSpherical_Volume_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitSpherical_Volume.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitVolumeExt_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitVolumeExt.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitVolumePiston_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboUnitVolumePiston.SelectedIndexChanged

        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()

    End Sub

    ''' <summary>
    ''' The calibration checkbox only revalidates. cmdrun_Click reads the resulting
    ''' PDOS.Manip_Calibration and refuses to optimize in calibration mode.
    ''' </summary>
    Private Sub CheckCalibration_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles CheckCalibration.CheckStateChanged
        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub CheckGranular_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles CheckGranular.CheckStateChanged
        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Unlike the other checkboxes, this one does not validate. It shows or hides XY graph 8 to
    ''' match the checkbox and then starts the graph display.
    ''' </summary>
    Private Sub checkConvergence_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles checkConvergence.CheckStateChanged
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub

        NAVIGATION.Feuille_Focus = 0
        ' Indice is a shared variable that PDOS_Lance_Graph_XY and the graph arrays read to pick
        ' the graph, so it must be set before the calls below.
        Indice = 8

        VAR_DisplayGraph_XY(Indice).Visible = Not (checkConvergence.CheckState = CheckState.Unchecked)
        VAR_DisplayGraph_XY(Indice).FullWindow = True

        Call PDOS_Lance_Graph_XY()
    End Sub


    Private Sub checkKlinkenberg_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles checkKlinkenberg.CheckStateChanged
        If NAVIGATION.Flag_ActualiseFrames = True Then Exit Sub
        If NAVIGATION.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
        Actualise_Frames()
    End Sub



    ''' <summary>
    ''' Copies each current SI value (exchange, fraction, KH, KL, BH, CH, BL, CL and Phi) into its
    ''' matching initial field, so the latest values become the starting point, then refreshes the
    ''' frames to show them.
    ''' </summary>
    Private Sub cmdAccept_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdAccept.Click
        'ACCEPT THE VALUES AS INITIAL PERMEABILITY

        With PDOS
            .KH_Initial_SI = .KH_SI
            .KL_Initial_SI = .KL_SI
            .Echange_Initial_SI = .Echange_SI
            .Fraction_Initial_SI = .Fraction_SI
            .BH_Initial_SI = .BH_SI
            .CH_Initial_SI = .CH_SI
            .BL_Initial_SI = .BL_SI
            .CL_Initial_SI = .CL_SI
            .Phi_Initial_SI = .Phi_SI
        End With

        Actualise_Frames()
    End Sub
    ''' <summary>
    ''' Keeps the current simulation as a reference curve on both pressure graphs (1 and 8) so a
    ''' later run can be compared against it.
    ''' </summary>
    Private Sub cmdCurveBackUp_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCurveBackUp.Click
        'BackUp simulated curve

        Dim Indice_Save As Integer

        'SAVE SIMULATED CURVE-----------------------------------------------------------------------------------
        PDOS_BckUp = PDOS.Clone

        ' Indice is shared with other routines, so its value is kept here and restored at the end
        ' to leave the caller's graph selection unchanged.
        Indice_Save = Indice
        '--------------------------------------------------------------------------------------------------------  
        Indice = 1 'PRESSURE VERSUS TIME
        VAR_DisplayGraph_XY(Indice).FrameCurveBackUp_Visible = True
        VAR_DisplayGraph_XY(Indice).FrameCurveBackUp_Caption = "saved simulation"
        ' Turns on the backup frame and its caption for this graph and copies the simulated curve
        ' into its backup slot before the graph is redrawn.
        Call GEN_BackUp_Curve_SimToBackUp(Indice)


        ' The graph form is shown inside the Flag_Initialization guard so its startup events are
        ' ignored, and is redrawn only after the flag is cleared.
        Call Select_Lance_Graph_XY()
        If VAR_DisplayGraph_XY(Indice).Visible Then
            NAVIGATION.Flag_Initialization = True
            frmVAR_Graph_XY(Indice).Show()
            NAVIGATION.Flag_Initialization = False
            frmVAR_Graph_XY(Indice).Actualise_Graph(False)
        End If

        '--------------------------------------------------------------------------------------------------------   
        Indice = 8 'PRESSURE VERSUS TIME CORECTED
        ' Repeats the same backup and redraw steps for graph 8 as for graph 1.
        VAR_DisplayGraph_XY(Indice).FrameCurveBackUp_Visible = True
        VAR_DisplayGraph_XY(Indice).FrameCurveBackUp_Caption = "saved simulation"
        Call GEN_BackUp_Curve_SimToBackUp(Indice)
        Call Select_Lance_Graph_XY()
        If VAR_DisplayGraph_XY(Indice).Visible Then
            NAVIGATION.Flag_Initialization = True
            frmVAR_Graph_XY(Indice).Show()
            NAVIGATION.Flag_Initialization = False
            frmVAR_Graph_XY(Indice).Actualise_Graph(False)

        End If
        '--------------------------------------------------------------------------------------------------------  

        Indice = Indice_Save


    End Sub
    ''' <summary>
    ''' If the acquisition form is already open it is only brought to the front, so its state is not
    ''' initialized again.
    ''' </summary>
    Private Sub cmdData_Acquisition_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdData_Acquisition.Click

        'DATA ACQUISITION: PDOS TIME PRESSURE RECORDING--------------------------------------------------
        If NAVIGATION.Feuille_Visible(FORM_DAQ_HOME) = True Then
            frmDAQ_home.Activate()
            Exit Sub
        End If

        ' Handlers that check Flag_Initialization ignore the events raised while the form first
        ' shows. DAQ_Init_Feuille and the frame refresh run only after the flag is cleared.
        NAVIGATION.Flag_Initialization = True
        frmDAQ_home.Show()
        NAVIGATION.Flag_Initialization = False

        frmDAQ_home.Activate()
        Call frmDAQ_home.DAQ_Init_Feuille()
        frmDAQ_home.Actualise_Frames()

    End Sub

    ''' <summary>
    ''' Edit points are rebuilt from the raw data points only when either the corrected or the
    ''' uncorrected set for index 1 is empty, so edits already made are kept when the form is opened
    ''' again.
    ''' </summary>
    Private Sub cmdEdit_RawData_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdEdit_RawData.Click

        'CONVERT DATA POINTS AND SHOW EDITED POINTS-----------------------------------------------------------------------

        Indice = 1

        If VAR_EditPoints_Cor(Indice).NbPoints = 0 Or VAR_EditPoints_NoCor(Indice).NbPoints = 0 Then
            Call GEN_DataPoints_to_EditPoints()
            Call Actualisation_EditPoints()
        End If

        NAVIGATION.Flag_Initialization = True
        frmPDOS_DataPoints.Show()
        NAVIGATION.Flag_Initialization = False
        frmPDOS_DataPoints.Actualise_Frames()
        frmPDOS_DataPoints.Activate()

    End Sub

    ''' <summary>
    ''' Opens the raw-data form under the initialization guard, then activates it and refreshes its
    ''' frames.
    ''' </summary>
    Private Sub cmdExperiment_Data_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdExperiment_Data.Click

        'EXPERIMENTAL DATA AND SIMULATED DATA
        'PRESSURE VERSUS TIME

        NAVIGATION.Flag_Initialization = True
        frmPDOS_RawData.Show()
        NAVIGATION.Flag_Initialization = False
        frmPDOS_RawData.Activate()
        frmPDOS_RawData.Actualise_Frames()

    End Sub

    ''' <summary>
    ''' Opens the information form under the initialization guard, then refreshes it and brings it
    ''' to the front.
    ''' </summary>
    Private Sub cmdInfos_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdInfos.Click

        NAVIGATION.Flag_Initialization = True
        frmGEN_Infos.Show()
        NAVIGATION.Flag_Initialization = False
        frmGEN_Infos.Actualise_Frames()
        frmGEN_Infos.Activate()

    End Sub

    ''' <summary>
    ''' The default permeability values are loaded before the correlation form opens, so it starts
    ''' from the defaults.
    ''' </summary>
    Private Sub cmdKlinkenCorr_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdKlinkenCorr.Click

        'LOAD DEFAULT
        Call PERM_Default_Permeability()

        NAVIGATION.Flag_Initialization = True
        frmPERM_Klinkenberg_correlation.Show()
        NAVIGATION.Flag_Initialization = False

        frmPERM_Klinkenberg_correlation.Actualise_Frames()

        frmPERM_Klinkenberg_correlation.Activate()

    End Sub


    ''' <summary>
    ''' Fluid_Gen is set from Fluid.Clone before the fluid properties form opens.
    ''' </summary>
    Private Sub cmdPDOS_Fluid_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdPDOS_Fluid.Click

        'FLUID PROPERTIES

        Fluid_Gen = Fluid.Clone

        NAVIGATION.Flag_Initialization = True
        frmGEN_Fluid_Properties.Show()
        NAVIGATION.Flag_Initialization = False

        frmGEN_Fluid_Properties.Activate()
        frmGEN_Fluid_Properties.Actualise_Frames()

    End Sub

    ''' <summary>
    ''' Data set 2 must hold points, otherwise an error message is shown and the edit form does not
    ''' open.
    ''' </summary>
    Private Sub cmdpressure_Edit_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdpressure_Edit.Click
        Indice = 2

        If VAR_DataPoints(Indice).NbPoints = 0 Then
            MsgBox("error: no pressure data to edit")
            Exit Sub
        End If

        NAVIGATION.Flag_Initialization = True
        frmPDOS_Pressure_Edit.Show()
        NAVIGATION.Flag_Initialization = False
        frmPDOS_Pressure_Edit.Activate()
        frmPDOS_Pressure_Edit.Actualise_Frames()

        ' Runs after the edit form is shown and refreshed.
        Select_MnuNumerical_PDOS()

    End Sub


    ''' <summary>
    ''' Runs the optimization on the current inputs and then one simulation with its results. Every
    ''' exit path puts the wait cursor back to the default.
    ''' </summary>
    Private Sub cmdrun_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdRun.Click
        Dim OptimLoopFlag As Boolean
        Dim FlagSimCurve_Save As Boolean
        Dim Msg As String = ""

        NAVIGATION.Flag_Optim = True

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Validates this form and the other PDOS forms first, so the checks below see the latest
        ' inputs.
        NAVIGATION.FlagCallMoteur = False
        Validate_Renamed()
        Validate_PDOS_Feuilles()

        ' Optimization is refused in calibration mode.
        If PDOS.Manip_Calibration = True Then
            Call MsgBox("optimization cannot be used in calibration mode")
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' PDOS_Verif and PDOS_Adim report problems by filling Msg, so any non-empty text stops the
        ' run after it is shown. Msg starts as "" so that only a reported problem counts.
        PDOS_Verif(Msg)
        If Msg <> "" Then
            Call MsgBox(Msg)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        PDOS_Calcul.PDOS_Adim(Msg)
        If Msg <> "" Then
            Call MsgBox(Msg)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Sizes the calculation arrays after the inputs have been checked and made dimensionless.
        PDOS_Calcul.PDOS_Array_Dim()

        ' The simulated curve is not drawn during the optimization loop, and the user's display
        ' setting is restored right after it.
        FlagSimCurve_Save = PDOS_Numerical.Flag_ShowSimCurve
        PDOS_Numerical.Flag_ShowSimCurve = False


        PDOS_Optim.PDOS_Optim_Loop_BCNLS(OptimLoopFlag)


        PDOS_Numerical.Flag_ShowSimCurve = FlagSimCurve_Save

        ' Flag_OptimStop is set, for example, when the form closes during the run. In that case
        ' the final simulation and the graph display are skipped.
        If NAVIGATION.Flag_OptimStop Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Return
        End If

        ' Makes the pressure-versus-time graph (index 1) visible before the engine runs.
        VAR_DisplayGraph_XY(1).Visible = True

        Call PDOS_Moteur()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

End Class
