' Sets up the data-points window for a two-phase flow study and handles its buttons. On load it
' gathers the numbered option controls into arrays, restores the saved window position, colours
' the controls, fills the fit-type combo and lays out the frames from a saved show-more/show-less
' setting and the experiment type. The buttons check the current selection through
' Recherche_Indice and Verif_Edition, then open the offset, dead-volume, edit-points or fit
' workflow for the data set in Indice. State is shared through Navigation: each button handler
' returns early while Flag_ActualiseFrames or Flag_Initialization is set, and Feuille_Visible(6)
' tracks whether this window is open. Option Compare Text makes every string comparison here
' case-insensitive, so "FREE", "krss" and the checkbox captions match regardless of case.
Option Compare Text
Imports QUARIDOR_Business
Imports System.Windows.Forms
Partial Friend Class frmTPF_DataPoints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The underscore-numbered radio buttons have names that match the prefixes passed to
    ''' GEN_Fonctions.InitArray in Load, which gathers them into the OptionElectrical and
    ''' OptionVolBalance arrays.
    ''' </summary>
    Public WithEvents FrameElectrical As System.Windows.Forms.GroupBox
    Public WithEvents _OptionElectrical_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionElectrical_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionElectrical_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionElectrical_3 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionElectrical_4 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionElectrical_5 As System.Windows.Forms.RadioButton
    Public WithEvents OptionPcMulti As System.Windows.Forms.RadioButton
    Public WithEvents _OptionVolBalance_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionVolBalance_1 As System.Windows.Forms.RadioButton
    Public WithEvents OptionIn_Face As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' KeyData holds the modifier bits above the key code (Shift &amp;H10000, Control &amp;H20000,
    ''' Alt &amp;H40000), so integer division by &amp;H10000 moves them down to 1, 2 and 4, and And
    ''' 7 keeps only those three. For example, Ctrl+Shift+A gives &amp;H30041 \ &amp;H10000 = 3.
    ''' </summary>
    Private Sub frmTPF_DataPoints_KeyDown(eventSender As Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7

    End Sub

    ''' <summary>
    ''' Clears both navigation key flags on any key release, whichever key it was, so a held
    ''' modifier is never left recorded after the user lets go.
    ''' </summary>
    Private Sub frmTPF_DataPoints_KeyUp(eventSender As Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0

    End Sub

    Private Sub frmTPF_DataPoints_Load(eventSender As Object, eventArgs As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form's KeyDown and KeyUp run before the focused child control, so
        ' the navigation flags follow every key pressed in this window.
        Me.KeyPreview = True

        Dim Ctrl, Frame As System.Windows.Forms.Control
        Dim ArrayControls() As Object

        '-------Options Outlet-------------
        '---------------------------------
        ArrayControls = GEN_Fonctions.InitArray(Me, "_OptionPcHysteresis_")
        ' ReDim to Length - 1 gives an array with the same count as the collected controls, and
        ' Array.Copy then casts each Object element into the typed array. An empty result gives a
        ' zero-length array.
        ReDim OptionPcHysteresis(ArrayControls.Length - 1)
        Array.Copy(ArrayControls, OptionPcHysteresis, OptionPcHysteresis.Length)

        ArrayControls = GEN_Fonctions.InitArray(Me, "_OptionVolBalance_")
        ReDim OptionVolBalance(ArrayControls.Length - 1)
        Array.Copy(ArrayControls, OptionVolBalance, OptionVolBalance.Length)

        ArrayControls = GEN_Fonctions.InitArray(Me, "_OptionVolBalanceTubing_")
        ReDim OptionVolBalanceTubing(ArrayControls.Length - 1)
        Array.Copy(ArrayControls, OptionVolBalanceTubing, OptionVolBalanceTubing.Length)

        '---------------electrical option --------------
        ArrayControls = GEN_Fonctions.InitArray(Me, "_OptionElectrical_")
        ReDim OptionElectrical(ArrayControls.Length - 1)
        Array.Copy(ArrayControls, OptionElectrical, OptionElectrical.Length)
        '---------------------------------------------------
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DataPointsLeft", 366)))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DataPointsTop", 0)))
        Me.Width = 275
        ' A saved position too close to the main window's edges is reset. For example, with
        ' Main_Height 700 and a saved Top of 600, 600 + 166 = 766 > 700, so Top becomes 20.
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66

        UpdateFrameFont(Me)
        lblHysteresis.Font = New Drawing.Font(Me.lblHysteresis.Font, System.Drawing.FontStyle.Bold)

        Me.BackColor = Color_Data
        ' Colours top-level radio buttons and group boxes, then check boxes, labels and radio
        ' buttons one level inside each group box, and radio buttons two levels deep. The inner
        ' members are set through late binding on Object.
        For Each Ctrl In Me.Controls

            If TypeOf Ctrl Is RadioButton Then
                Ctrl.BackColor = Color_Data

            End If

            If TypeOf Ctrl Is GroupBox Then
                Ctrl.BackColor = Color_Data
                Frame = Ctrl
                For Each objCtl As Object In Frame.Controls
                    If TypeOf objCtl Is CheckBox Or TypeOf objCtl Is Label Or TypeOf objCtl Is RadioButton Then objCtl.BackColor = Color_Data
                    If TypeOf objCtl Is GroupBox Then
                        objCtl.backColor = Color_Data
                        For Each objCtl_r As Object In objCtl.Controls
                            If TypeOf objCtl_r Is RadioButton Then objCtl_r.BackColor = Color_Data
                        Next objCtl_r

                    End If
                Next objCtl


            End If
        Next Ctrl

        ' These two buttons are coloured directly, so they get the data colour wherever they sit
        ' in the control tree.
        _OptionVolBalance_0.BackColor = Color_Data
        _OptionVolBalance_1.BackColor = Color_Data

        cmdLoadData.BackColor = Color_Data_Button
        cmdFit.BackColor = Color_EditFit_Button
        cmdEditPoints.BackColor = Color_EditFit_Button

        ' Fills the fit-type combo; its Text is later stored as the analytical type of the
        ' selected data set in cmdFit_Click.
        Combo_Analytical_Type(Me.cboFit_Type)


        UpdateToolTips()


        ' Layout runs after fonts are updated, because several frame positions below are computed
        ' from other controls' Top and Height.
        AdjustShowMoreOption()

        ' Slot 6 marks this window as open; FormClosed clears it.
        Navigation.Feuille_Visible(6) = True

    End Sub
    ''' <summary>
    ''' Switches between an expanded layout with fixed positions and a compact layout that stacks
    ''' the frames from their measured heights, then sizes the form to fit the last frame.
    ''' </summary>
    Private Sub AdjustShowMoreOption()
        ' A missing license type becomes an empty string, so the "free" test compares two strings.
        If IsNothing(Company.LicenseType) = True Then Company.LicenseType = ""
        ' On a free license the toggle is disabled and the setting is forced to "False", so the
        ' compact layout is always used.
        If Company.LicenseType = "free" Then
            CheckBoxShowMoreLess.Enabled = False
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DataPointShowLess", "False")
        End If
        'ShowLess = 1 then more option is visible
        'ShowLess = 0 then more option is hidden
        Dim ShowLess As Boolean = (GetSetting(My.Application.Info.Title, "Settings_v8", "DataPointShowLess", "False"))


        ' The saved text "True" or "False" is converted to Boolean; True selects the expanded
        ' layout.
        If ShowLess = True Then
            optionOutlet_flowrate_NonRef.Visible = True
            optionoutlet_flowrate_Ref.Visible = True
            optionOutlet_Vol_NonRef.Visible = True
            optionOutlet_Vol_Ref.Visible = True
            optionOutlet_GasRate_Pmoy.Visible = True
            GroupBoxVolumeBalancesteadyState.Visible = True

            ' The volume-balance box sits 3 px below the gas-rate option, and its radio buttons
            ' sit 13 px below the box's top and are brought in front of it. The effluents frame
            ' then ends 3 px below the box.
            GroupBoxVolumeBalancesteadyState.Top = optionOutlet_GasRate_Pmoy.Top + optionOutlet_GasRate_Pmoy.Height + 3
            _OptionVolBalance_1.Top = GroupBoxVolumeBalancesteadyState.Top + 13
            _OptionVolBalance_0.Top = GroupBoxVolumeBalancesteadyState.Top + 13
            _OptionVolBalance_0.BringToFront()
            _OptionVolBalance_1.BringToFront()
            frameEffluents.Height = GroupBoxVolumeBalancesteadyState.Top + GroupBoxVolumeBalancesteadyState.Height + 3

            frameCorrections.Visible = True
            frameEffluents_tubing.Visible = True
            frameKPhi.Visible = True

            FramePcPorousPlate.Visible = False ' not used with PPTF
            FrameElectrical.Visible = True

            ' The expanded layout uses fixed tops for every frame instead of stacking them.
            frameEffluents.Top = 76
            FrameSaturation.Top = 182

            framePressures.Top = 224
            frameKrpc.Top = 268

            frameKPhi.Top = 328

            frameProfiles.Top = 401

            FramePcCentri.Top = 462
            framerawdata.Height = 565
            CheckBoxShowMoreLess.Top = 620
            FrameFit_Edit.Top = 638


        Else

            ' A missing experiment type becomes an empty string before it is compared with "KrSS".
            If IsNothing(TPF_flow.ExperimentType) = True Then TPF_flow.ExperimentType = ""

            ' For KrSS the outlet rate and volume options are hidden and the volume-balance box
            ' moves up to where optionOutlet_Vol_Ref sits. Any other type shows those options and
            ' hides the box.
            If TPF_flow.ExperimentType = "KrSS" Then

                optionOutlet_flowrate_NonRef.Visible = False
                optionoutlet_flowrate_Ref.Visible = False
                optionOutlet_Vol_NonRef.Visible = False
                optionOutlet_Vol_Ref.Visible = False
                optionOutlet_GasRate_Pmoy.Visible = False
                GroupBoxVolumeBalancesteadyState.Visible = True

                GroupBoxVolumeBalancesteadyState.Top = optionOutlet_Vol_Ref.Top
                _OptionVolBalance_1.Top = GroupBoxVolumeBalancesteadyState.Top + 13
                _OptionVolBalance_0.Top = GroupBoxVolumeBalancesteadyState.Top + 13
                _OptionVolBalance_0.BringToFront()
                _OptionVolBalance_1.BringToFront()
                frameEffluents.Height = GroupBoxVolumeBalancesteadyState.Top + GroupBoxVolumeBalancesteadyState.Height + 5


            Else
                optionOutlet_flowrate_NonRef.Visible = True
                optionoutlet_flowrate_Ref.Visible = True
                optionOutlet_Vol_NonRef.Visible = True
                optionOutlet_Vol_Ref.Visible = True
                optionOutlet_GasRate_Pmoy.Visible = True
                GroupBoxVolumeBalancesteadyState.Visible = False
                frameEffluents.Height = optionOutlet_GasRate_Pmoy.Top + optionOutlet_GasRate_Pmoy.Height + 5
            End If

            frameCorrections.Visible = False
            frameEffluents_tubing.Visible = False
            frameKPhi.Visible = False

            FramePcPorousPlate.Visible = False ' not used with PPTF
            FrameElectrical.Visible = False

            ' Each frame is stacked 5 px below the one above. For example, effluents at Top 17
            ' with Height 100 puts saturation at 122.
            frameEffluents.Top = 17
            FrameSaturation.Top = frameEffluents.Top + frameEffluents.Height + 5

            framePressures.Top = FrameSaturation.Top + FrameSaturation.Height + 5
            frameKrpc.Top = framePressures.Top + framePressures.Height + 5

            frameProfiles.Top = frameKrpc.Top + frameKrpc.Height + 5

            FramePcCentri.Top = frameProfiles.Top + frameProfiles.Height + 5
            framerawdata.Height = FramePcCentri.Top + FramePcCentri.Height + 5
            CheckBoxShowMoreLess.Top = framerawdata.Top + framerawdata.Height + 3
            FrameFit_Edit.Top = CheckBoxShowMoreLess.Top + 12

        End If
        ' The form height covers the fit frame plus 42 px for the title bar and border.
        Me.Height = FrameFit_Edit.Top + FrameFit_Edit.Height + 42
    End Sub

    ''' <summary>
    ''' The checkbox works as a toggle button. Its caption, not its Checked state, decides the mode,
    ''' and Checked is reset to False after each click.
    ''' </summary>
    Private Sub CheckBoxShowMoreLess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxShowMoreLess.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        'ShowLess = 1 then more option is visible
        'ShowLess = 0 then more option is hidden
        Dim ShowLess As Boolean
        ' The caption "show more options" saves True and selects the expanded layout, and the
        ' caption flips. AdjustShowMoreOption then reads the setting back.
        If CheckBoxShowMoreLess.Text = "show more options" Then
            ShowLess = True
            CheckBoxShowMoreLess.Text = "show less options"
        Else
            ShowLess = False
            CheckBoxShowMoreLess.Text = "show more options"
        End If
        SaveSetting(My.Application.Info.Title, "Settings_v8", "DataPointShowLess", ShowLess)
        CheckBoxShowMoreLess.Checked = False
        AdjustShowMoreOption()
    End Sub

    Private Sub frmTPF_DataPoints_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The position is saved only in the normal state, so that minimized or maximized
        ' coordinates are not restored on the next load.
        If WindowState <> FormWindowState.Minimized And WindowState <> FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DataPointsLeft", Me.Left)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DataPointsTop", Me.Top)
        End If

        Navigation.Feuille_Visible(6) = False

    End Sub

    ''' <summary>
    ''' Any text that Verif_Edition puts into msg is shown, and nothing opens. Otherwise the offset
    ''' form opens with Flag_Initialization raised during Show, so handlers that check the flag
    ''' return early while it loads.
    ''' </summary>
    Private Sub cmdCor_Offsets_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdCor_Offsets.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Dim msg As String

        msg = ""
        Recherche_Indice()
        Verif_Edition(msg)

        If msg <> "" Then
            MsgBox(msg)

        Else
            Navigation.Flag_Initialization = True
            frmGEN_DataOffset.Show()
            Navigation.Flag_Initialization = False
            ' Frames are refreshed only after the flag is cleared. The edit-points graph for
            ' Indice is then launched, and Activate brings the offset form back in front of the
            ' graph.
            frmGEN_DataOffset.Actualise_Frames()

            VAR_DisplayGraph_EditPoints(Indice).Visible = True
            GEN_Lance_Graph_EditPoints()

            frmGEN_DataOffset.Activate()

        End If

    End Sub

    Private Sub cmdCor_Qvol_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdCor_QVol.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Dim msg As String

        msg = ""
        ' Only outlet rate, volume or volume-balance data sets (10–18, 25–27, 100–101) reach the
        ' correction form. Indices 104–108 are tubing effluent data and get their own message; for
        ' example, Indice 105 is refused.
        Select Case Indice
            Case 10 To 18, 25 To 27, 100 To 101

            Case 104 To 108
                msg = "Dead volume corrections are for sample effluents data" & vbNewLine & "For tubing effluent data, enter dead volume on Experiment window"
                MsgBox(msg, vbOKOnly, "invalid choice")
                Exit Sub
            Case Else
                MsgBox("please select an outlet rate, volume or volume balance", vbOKOnly, "invalid choice")
                Exit Sub
        End Select

        ' The same Flag_Initialization bracketing as for offsets keeps event handlers quiet while
        ' the dead-volume form is shown, before its frames are refreshed.
        Navigation.Flag_Initialization = True
        frmTPF_Correction_QVol.Show()
        Navigation.Flag_Initialization = False
        frmTPF_Correction_QVol.Actualise_Frames()
        frmTPF_Correction_QVol.Activate()

    End Sub

    Private Sub cmdEditPoints_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdEditPoints.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        'Generates several lines if error messages
        Dim msg As String
        Dim Nb_Comp_Pc, Nb_Pc_Non_nul, i As Integer

        msg = ""
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Recherche_Indice()

        Verif_Edition(msg)
        If msg <> "" Then
            Navigation.Feuille_Focus = FORM_GEN_EDITPOINTS
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox(msg)

            'Attention, ajout de la feuille frmGEN_EditPoints pour compenser avec la commande Unload
            'qui est executee si le formulaire est affiche
        Else

            ' Any open edit-points or XY graph window is closed, so the new edit session starts
            ' fresh for the current Indice.
            If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then frmGEN_EditPoints.Close()
            If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then frmGEN_DisplayGraph_XY.Close()

            Navigation.Flag_ModifGraph_TeeChart = False
            TPF_Simul.Modif = True

            ' Data set 1 is treated as a non-null capillary pressure as soon as it is edited.
            If (Indice = 1) Then CapPressure.Nul = False


            '----------------------------------------------------------------------------
            'INITIALISATIONS SPECIFIQUES AU MULTI PRESSIONS CAPILLAIRES
            '----------------------------------------------------------------------------
            Nb_Comp_Pc = GetNumberComposite()
            ' For Indice 1 or 202–271, with heterogeneous Pc and composites present, Pc counts as
            ' non-null only when every composite set 202..202+n-1 has points. For example, with 3
            ' composites holding 10, 0 and 5 points, the count is 2, so Nul is left unchanged
            ' here. Without heterogeneity or composites, Pc is non-null directly.
            Select Case Indice
                Case 1, 202 To 271
                    If Sample.Heterogeneity_Pc And Nb_Comp_Pc > 0 Then
                        'Si le nombre de courbes multiples de pression est egal au nombre
                        ' de composites, par convention, Pc n'est pas nulle
                        'Teste le nombre de pressions capillaires non nulles
                        '------------------------------------------------------

                        Nb_Pc_Non_nul = 0
                        For i = 0 To Nb_Comp_Pc - 1
                            If VAR_DataPoints(202 + (i)).NbPoints > 0 Then
                                Nb_Pc_Non_nul = Nb_Pc_Non_nul + 1
                            End If
                        Next i

                        If Nb_Pc_Non_nul = Nb_Comp_Pc Then
                            CapPressure.Nul = False
                        End If

                    Else
                        CapPressure.Nul = False
                    End If
            End Select


            ' The graph, fit request and focus are marked before Select_Moteur runs.
            VAR_DisplayGraph_EditPoints(Indice).Visible = True
            Navigation.Fit_Asked = True

            Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = True
            Navigation.Feuille_Focus = FORM_GEN_EDITPOINTS

            ' For data set 67 the experiment data is refreshed before the edit engine is selected.
            Select Case Indice
                Case 67
                    'Mise à jour des données experience (apres delete point)
                    Open_Actualisation_EditPoints()
            End Select
            Select_Moteur()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        End If


    End Sub

    Private Sub cmdFit_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdFit.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Dim msg As String
        Dim Nb_Comp_Pc, Nb_Pc_Non_nul, i As Integer

        msg = ""

        Recherche_Indice()

        Verif_Edition(msg)
        If msg <> "" Then
            If msg <> "" Then MsgBox(msg)
        Else

            '---------------Fit Pbp for Pc------------
            Select Case Indice
                ' For data set 67, when the centrifuge speed comes from the data, the edit-points
                ' return handler runs before fitting.
                Case 67
                    If TPF_flow.Centri_Speed_From_Data Then Select_Retour_EditPoints_TPF(Indice, "")
            End Select
            ' Only the XY graph is closed here; unlike edit, an open edit-points window stays
            ' open.
            If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then frmGEN_DisplayGraph_XY.Close()

            Navigation.Flag_ModifGraph_TeeChart = False

            VAR_DisplayGraph_EditPoints(Indice).Visible = True

            If (Indice = 1) Then CapPressure.Nul = False
            '----------------------------------------------------------------------------
            'INITIALISATIONS SPECIFIQUES AU MULTI PRESSIONS CAPILLAIRES
            '----------------------------------------------------------------------------
            Nb_Comp_Pc = GetNumberComposite()
            ' The composite Pc rule is the same as in cmdEditPoints_Click: all composite sets 202
            ' onward need points before Pc is marked non-null.
            Select Case Indice
                Case 1, 202 To 271
                    If Sample.Heterogeneity_Pc And Nb_Comp_Pc > 0 Then
                        'Si le nombre de courbes multiples de pression est egal au nombre
                        ' de composites, par convention, Pc n'est pas nulle
                        'Teste le nombre de pressions capillaires non nulles
                        '------------------------------------------------------

                        Nb_Pc_Non_nul = 0
                        For i = 0 To Nb_Comp_Pc - 1
                            If VAR_DataPoints(202 + (i)).NbPoints > 0 Then
                                Nb_Pc_Non_nul = Nb_Pc_Non_nul + 1
                            End If
                        Next i

                        If Nb_Pc_Non_nul = Nb_Comp_Pc Then
                            CapPressure.Nul = False
                        End If

                    Else
                        CapPressure.Nul = False
                    End If
            End Select
            ' Marks the simulation and navigation as modified and stores the chosen fit type on
            ' this data set before GEN_Validate_Fit runs.
            TPF_Simul.Modif = True
            Navigation.Modif = True
            VAR_InfoProperties(Indice).Analytical_Type = cboFit_Type.Text
            GEN_Validate_Fit()
        End If

    End Sub

    ''' <summary>
    ''' Loading is delegated entirely to TPFDataPoints_loadData, behind the same two early-exit
    ''' flags as the other buttons.
    ''' </summary>
    Private Sub cmdLoadData_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadData.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        TPFDataPoints_loadData()


    End Sub
End Class
