' Turns each checkbox on this selection form into a show/hide switch for one entry of the shared
' VAR_DisplayGraph_XY array, then calls Affiche_Graph_XY with Indice pointing at that entry. Every
' handler first returns when Navigation.Flag_ActualiseFrames or Navigation.Flag_Initialization is
' set, so box changes made while either flag is up leave the array untouched and cause no redraw.
' Most handlers hard-code their array index. The pressure-sensor and gas-rate boxes read it from a
' control's Tag, and the hysteresis pair adds a control-array position to 92. The reticule box
' instead copies one setting into fixed entries of VAR_DisplayGraph_XY and
' VAR_DisplayGraph_EditPoints, then calls TPF_Moteur. On closing, the form saves its position and
' clears its visible flag in Navigation.
Partial Friend Class frmTPF_GraphTable_Selection
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs whenever the form closes, whatever the reason, so the saved position and the visibility
    ''' flag stay in step with the form.
    ''' </summary>
    Private Sub frmTPF_GraphTable_Selection_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Not applies to the whole comparison here, so the position is saved only in the normal
        ' window state. Left and Top of a minimized or maximized window are not the restorable
        ' position and would place the form wrongly next time.
        If Not Me.WindowState = FormWindowState.Minimized And Me.WindowState <> FormWindowState.Maximized Then
            ' SaveSetting stores strings under the application title and the "Settings_v8"
            ' section. Any code that restores the position must read the same keys and convert
            ' them back to numbers.
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Graphtable_SelectLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Graphtable_SelectTop", CStr(Me.Top))
        End If
        ' Clearing this entry lets the rest of the program treat the form as closed. It runs even
        ' when the position was not saved.
        Navigation.Feuille_Visible(FORM_TPF_GRAPHTABLE_SELECTION) = False
    End Sub

    ''' <summary>
    ''' Same pattern as every plain handler below: the two guards, one Visible assignment, Indice
    ''' set to that same entry, then a redraw. The CheckState enum value (Unchecked 0, Checked 1) is
    ''' assigned without an explicit conversion.
    ''' </summary>
    Private Sub check_SatNonRefInit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_SatNonRefInit.CheckStateChanged
        ' While frames are being refreshed, boxes may be set from code to match stored state.
        ' Leaving here keeps those changes from writing back into the array or redrawing once per
        ' box.
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        ' The same holds during initialization. Either flag alone is enough to skip the handler.
        If Navigation.Flag_Initialization = True Then Exit Sub

        ' Entry 40 belongs to this box alone, and the box next below uses 39. A new box needs an
        ' index that no other handler writes.
        VAR_DisplayGraph_XY(40).Visible = check_SatNonRefInit.CheckState

        Indice = 40
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Uses entry 39, the neighbour of check_SatNonRefInit's 40.
    ''' </summary>
    Private Sub check_SatRefInit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_SatRefInit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        ' Indice must hold the same number as the array subscript. If the two drift apart, the
        ' redraw targets a different graph from the one toggled.
        VAR_DisplayGraph_XY(39).Visible = check_SatRefInit.CheckState

        Indice = 39
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Besides visibility, this handler resets two data-point settings on entry 6 every time the
    ''' box changes, whether it is being checked or cleared.
    ''' </summary>
    Private Sub checkfracflow_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkFracFlow.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        With VAR_DisplayGraph_XY(6)
            ' Set before the two data-point fields so that all three are in place before
            ' Affiche_Graph_XY reads entry 6.
            .Visible = checkFracFlow.CheckState
            .Datapoints_Renamed = True
            ' The code 3 is written unconditionally. Any other code value stored in entry 6 is
            ' overwritten on each toggle.
            .DataPoints_CodeLP = 3
        End With
        Indice = 6
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Gas counterpart of the fractional-flow box: entry 56 instead of 6, with the same two
    ''' data-point settings forced.
    ''' </summary>
    Private Sub checkfracflow_gaz_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkFracFlow_Gaz.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        ' With binds only entry 56, so entry 6 keeps its own settings.
        With VAR_DisplayGraph_XY(56)
            .Visible = checkFracFlow_Gaz.CheckState
            .Datapoints_Renamed = True
            .DataPoints_CodeLP = 3
        End With
        Indice = 56
        Affiche_Graph_XY()
    End Sub


    ''' <summary>
    ''' Entry 48. The gas version of this box uses 58, ten higher.
    ''' </summary>
    Private Sub checkKnonref_Kref_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkKnonref_Kref.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(48).Visible = checkKnonref_Kref.CheckState

        Indice = 48
        Affiche_Graph_XY()

    End Sub


    ''' <summary>
    ''' Entry 58, the gas partner of entry 48. The reticule handler also writes to entry 58.
    ''' </summary>
    Private Sub checkKnonref_Kref_gaz_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkKnonref_Kref_Gaz.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(58).Visible = checkKnonref_Kref_Gaz.CheckState

        Indice = 58
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 44 lies inside the 42 to 46 range that the reticule handler loops over, so this
    ''' graph's reticule setting follows checkReticule.
    ''' </summary>
    Private Sub checkKnonref_t_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkKnonref_t.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(44).Visible = checkKnonref_t.CheckState

        Indice = 44
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 4. The gas version is 54 and the liquid version 110. The reticule handler sets entry 4
    ''' but neither of the other two.
    ''' </summary>
    Private Sub checkKr_S_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkKr_S.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(4).Visible = checkKr_S.CheckState

        Indice = 4
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 54, gas partner of entry 4.
    ''' </summary>
    Private Sub checkKr_S_Gaz_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkKr_S_Gaz.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(54).Visible = checkKr_S_Gaz.CheckState

        Indice = 54
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 110, the liquid partner of entries 4 and 54. It is the highest index these handlers
    ''' hard-code.
    ''' </summary>
    Private Sub checkKr_S_Liquid_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkKr_S_Liquid.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(110).Visible = checkKr_S_Liquid.CheckState

        Indice = 110
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 47, paired with gas entry 57. The reticule handler covers 57 but not 47.
    ''' </summary>
    Private Sub checkKref_Knonref_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkKref_Knonref.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(47).Visible = checkKref_Knonref.CheckState

        Indice = 47
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 57. Its reticule flag is also written by checkReticule.
    ''' </summary>
    Private Sub checkKref_Knonref_Gaz_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkKref_Knonref_Gaz.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(57).Visible = checkKref_Knonref_Gaz.CheckState

        Indice = 57
        Affiche_Graph_XY()

    End Sub


    ''' <summary>
    ''' Entry 43, inside the reticule loop range 42 to 46.
    ''' </summary>
    Private Sub checkKref_t_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkKref_t.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(43).Visible = checkKref_t.CheckState

        Indice = 43
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' The handler name differs in case from the control it handles. Visual Basic identifiers are
    ''' case-insensitive, so Handles still binds it to CheckLagTime_Out.
    ''' </summary>
    Private Sub ChecklagTime_out_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLagTime_Out.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        ' Entry 61 is used by no other handler here.
        VAR_DisplayGraph_XY(61).Visible = CheckLagTime_Out.CheckState

        Indice = 61
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 50, next to the reference pressure-profile box at 49.
    ''' </summary>
    Private Sub checknonrefPressureProfiles_Times_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checknonrefPressureProfiles_Times.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(50).Visible = checknonrefPressureProfiles_Times.CheckState

        Indice = 50
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 38. The reference saturation-profile box uses 32, so these two are not adjacent.
    ''' </summary>
    Private Sub checknonrefSatProfiles_Times_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checknonRefSatProfiles_Times.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(38).Visible = checknonRefSatProfiles_Times.CheckState

        Indice = 38
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 55, between gas entries 54 and 56 but driven by its own box.
    ''' </summary>
    Private Sub CheckOptim_Times_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckOptim_Times.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(55).Visible = CheckOptim_Times.CheckState

        Indice = 55
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 5.
    ''' </summary>
    Private Sub CheckOptimization_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkOptimization.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(5).Visible = checkOptimization.CheckState

        Indice = 5
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 1. Gas and liquid versions use 51 and 109.
    ''' </summary>
    Private Sub checkPc_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPc.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(1).Visible = checkPc.CheckState

        Indice = 1
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 51, gas partner of entry 1.
    ''' </summary>
    Private Sub checkPc_gaz_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPc_Gaz.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(51).Visible = checkPc_Gaz.CheckState

        Indice = 51
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 109, liquid partner of entries 1 and 51.
    ''' </summary>
    Private Sub checkPc_Liquid_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPc_Liquid.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(109).Visible = checkPc_Liquid.CheckState

        Indice = 109
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 29. The gas version is 59.
    ''' </summary>
    Private Sub checkPcCentri_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPcCentri.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(29).Visible = checkPcCentri.CheckState

        Indice = 29
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 59, gas partner of entry 29.
    ''' </summary>
    Private Sub checkPcCentri_gaz_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPcCentri_Gaz.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(59).Visible = checkPcCentri_Gaz.CheckState

        Indice = 59
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' One handler serves both members of the checkPcHysteresis control array. The array position
    ''' chooses the entry: position 0 gives 92 and position 1 gives 93. A third member would give
    ''' 94, which checkPcPorousPlate already uses.
    ''' </summary>
    Private Sub checkPcHysteresis_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkPcHysteresis_1.CheckStateChanged, _checkPcHysteresis_0.CheckStateChanged

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        ' The position from getIndex is used twice: to pick the array entry and to read the
        ' matching checkbox. Both must refer to the box that raised the event.
        Dim Index As Short = getIndex(eventSender)
        ' Reads checkPcHysteresis(Index) instead of eventSender. The two agree only while getIndex
        ' returns the sender's position in that array.
        VAR_DisplayGraph_XY(92 + Index).Visible = checkPcHysteresis(Index).CheckState

        ' Indice is set to the toggled entry, so Affiche_Graph_XY redraws that graph.
        Indice = 92 + Index
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 94 sits directly after the two hysteresis entries, 92 and 93.
    ''' </summary>
    Private Sub checkPcPorousPlate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPcPorousPlate.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(94).Visible = checkPcPorousPlate.CheckState

        Indice = 94
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 97. The porosity box below uses 96.
    ''' </summary>
    Private Sub CheckPermeability_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPermeability.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(97).Visible = CheckPermeability.CheckState

        Indice = 97
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 96.
    ''' </summary>
    Private Sub ChecKPhi_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChecKPhi.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(96).Visible = ChecKPhi.CheckState

        Indice = 96
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 9, which the reticule handler also sets.
    ''' </summary>
    Private Sub CheckPin_Pout_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPin_Pout.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(9).Visible = CheckPin_Pout.CheckState

        Indice = 9
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 34. The reference and Pc pressure-profile boxes use 33 and 35.
    ''' </summary>
    Private Sub checkPressProf_nonRef_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPressProf_NonRef.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(34).Visible = checkPressProf_NonRef.CheckState

        Indice = 34
        Affiche_Graph_XY()
    End Sub

    ''' <summary>
    ''' Entry 35, the last of the three pressure-profile entries 33 to 35.
    ''' </summary>
    Private Sub checkPressProf_Pc_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPressProf_Pc.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(35).Visible = checkPressProf_Pc.CheckState

        Indice = 35
        Affiche_Graph_XY()
    End Sub

    ''' <summary>
    ''' Entry 33, the first of the three.
    ''' </summary>
    Private Sub checkPressProf_Ref_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPressProf_Ref.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(33).Visible = checkPressProf_Ref.CheckState

        Indice = 33
        Affiche_Graph_XY()

    End Sub


    ''' <summary>
    ''' Entry 65. The matching outlet box uses 66.
    ''' </summary>
    Private Sub checkPressureExt_In_Ref_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPressureExt_In_Ref.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(65).Visible = checkPressureExt_In_Ref.CheckState

        Indice = 65
        Affiche_Graph_XY()
    End Sub

    ''' <summary>
    ''' Entry 66.
    ''' </summary>
    Private Sub checkPressureExt_Out_Ref_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPressureExt_Out_Ref.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(66).Visible = checkPressureExt_Out_Ref.CheckState

        Indice = 66
        Affiche_Graph_XY()
    End Sub

    ''' <summary>
    ''' Inlet pressures use entries 22 to 24 (Ref, NonRef, Pc). This NonRef box takes 23.
    ''' </summary>
    Private Sub checkPressures_In_nonRef_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPressures_In_NonRef.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(23).Visible = checkPressures_In_NonRef.CheckState

        Indice = 23
        Affiche_Graph_XY()
    End Sub

    ''' <summary>
    ''' Entry 24, the Pc member of the inlet trio.
    ''' </summary>
    Private Sub checkPressures_In_Pc_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPressures_In_Pc.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(24).Visible = checkPressures_In_Pc.CheckState

        Indice = 24
        Affiche_Graph_XY()
    End Sub

    ''' <summary>
    ''' Entry 22, the Ref member of the inlet trio.
    ''' </summary>
    Private Sub checkPressures_in_Ref_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPressures_In_Ref.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(22).Visible = checkPressures_In_Ref.CheckState

        Indice = 22
        Affiche_Graph_XY()
    End Sub

    ''' <summary>
    ''' Outlet pressures use entries 19 to 21 (Ref, NonRef, Pc). This NonRef box takes 20.
    ''' </summary>
    Private Sub checkPressures_Out_nonRef_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPressures_Out_NonRef.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(20).Visible = checkPressures_Out_NonRef.CheckState

        Indice = 20
        Affiche_Graph_XY()
    End Sub

    ''' <summary>
    ''' Entry 21, the Pc member of the outlet trio.
    ''' </summary>
    Private Sub checkPressures_Out_Pc_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPressures_Out_Pc.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(21).Visible = checkPressures_Out_Pc.CheckState

        Indice = 21
        Affiche_Graph_XY()
    End Sub

    ''' <summary>
    ''' Entry 19, the Ref member of the outlet trio.
    ''' </summary>
    Private Sub checkPressures_Out_Ref_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPressures_Out_Ref.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(19).Visible = checkPressures_Out_Ref.CheckState

        Indice = 19
        Affiche_Graph_XY()
    End Sub

    ''' <summary>
    ''' Only _CheckPsensor_NonRef_0 is wired to this handler. Its index comes from the box's Tag, so
    ''' the Tag must hold a valid VAR_DisplayGraph_XY subscript.
    ''' </summary>
    Private Sub CheckPsensor_NonRef_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CheckPsensor_NonRef_0.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        ' eventSender is converted to CheckBox implicitly, so the handler relies on being attached
        ' only to checkboxes.
        Dim cb As CheckBox = eventSender
        ' Tag is an Object and is converted implicitly to Indice's type. Indice is assigned before
        ' the array access because it doubles as the subscript.
        Indice = cb.Tag
        ' Unlike the fixed-index handlers, this one sets Indice before the Visible assignment. The
        ' order matters only because Indice is the subscript here.
        VAR_DisplayGraph_XY(Indice).Visible = cb.CheckState
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Handles CheckedChanged rather than CheckStateChanged. For a two-state box both events fire
    ''' on each click, so the result matches the other handlers.
    ''' </summary>
    Private Sub CheckPsensor_Ref_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CheckPsensor_Ref_0.CheckedChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Dim cb As CheckBox = eventSender
        Indice = cb.Tag
        VAR_DisplayGraph_XY(Indice).Visible = cb.CheckState
        Affiche_Graph_XY()
    End Sub

    ''' <summary>
    ''' CheckPsensor_x also takes its index from its own Tag, read straight from the named control
    ''' rather than from eventSender.
    ''' </summary>
    Private Sub CheckPsensor_x_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPsensor_x.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Indice = CheckPsensor_x.Tag
        VAR_DisplayGraph_XY(Indice).Visible = CheckPsensor_x.CheckState
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Reads the focused control rather than eventSender. It acts only when that control's Tag is
    ''' numeric, so an event raised while another control has focus with a non-numeric Tag changes
    ''' nothing.
    ''' </summary>
    Private Sub CheckRate_Out_Gaz_Pmoy_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckRate_Out_Gaz_Pmoy.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        ' The numeric check comes before CInt so that a missing or textual Tag causes no
        ' conversion. When the check fails, neither Indice nor the array changes.
        If loIsNumeric(ActiveControl.Tag) Then
            With CType(ActiveControl, CheckBox)
                Indice = CInt(.Tag)
                ' Uses Checked (a Boolean) rather than CheckState, unlike the other handlers.
                VAR_DisplayGraph_XY(Indice).Visible = .Checked
                Affiche_Graph_XY()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Inlet rates use entries 16 to 18 (Ref, NonRef, Total). This NonRef box takes 17.
    ''' </summary>
    Private Sub checkRates_In_NonRef_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRates_In_NonRef.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(17).Visible = checkRates_In_NonRef.CheckState

        Indice = 17
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 16, the Ref member of the inlet-rate trio.
    ''' </summary>
    Private Sub checkRates_In_Ref_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRates_In_Ref.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(16).Visible = checkRates_In_Ref.CheckState

        Indice = 16
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 18, the Total member of the inlet-rate trio.
    ''' </summary>
    Private Sub checkRates_In_total_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRates_In_Total.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(18).Visible = checkRates_In_Total.CheckState

        Indice = 18
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Outlet rates use entries 25 to 27 (Ref, NonRef, Total). This NonRef box takes 26.
    ''' </summary>
    Private Sub checkRates_Out_NonRef_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRates_Out_NonRef.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(26).Visible = checkRates_Out_NonRef.CheckState

        Indice = 26
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 25, the Ref member of the outlet-rate trio.
    ''' </summary>
    Private Sub checkRates_Out_Ref_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRates_Out_Ref.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(25).Visible = checkRates_Out_Ref.CheckState

        Indice = 25
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 27, the Total member of the outlet-rate trio.
    ''' </summary>
    Private Sub checkRates_Out_Total_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRates_Out_Total.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(27).Visible = checkRates_Out_Total.CheckState

        Indice = 27
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 49. The non-reference version uses 50.
    ''' </summary>
    Private Sub checkrefPressureProfiles_Times_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkrefPressureProfiles_Times.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(49).Visible = checkrefPressureProfiles_Times.CheckState

        Indice = 49
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 32.
    ''' </summary>
    Private Sub checkrefSatProfiles_Times_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRefSatProfiles_Times.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(32).Visible = checkRefSatProfiles_Times.CheckState

        Indice = 32
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Does not touch any Visible flag. It copies one reticule setting into a fixed list of graph
    ''' entries, so a graph that should follow the box must be added to this list.
    ''' </summary>
    Private Sub checkReticule_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkReticule.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        ' JBN_CalculKr.Reticule holds the setting, and every assignment below copies from it. The
        ' value is set once and reused, so all listed entries get the same value.
        JBN_CalculKr.Reticule = checkReticule.CheckState

        ' The EditPoints list (2, 3, 9, 10, 11) does not match the XY list (2, 3, 4, 6, 9, 10,
        ' 11). Entries 4 and 6 get the flag only in VAR_DisplayGraph_XY.
        VAR_DisplayGraph_EditPoints(2).Reticule = JBN_CalculKr.Reticule
        VAR_DisplayGraph_EditPoints(3).Reticule = JBN_CalculKr.Reticule
        VAR_DisplayGraph_EditPoints(9).Reticule = JBN_CalculKr.Reticule
        VAR_DisplayGraph_EditPoints(10).Reticule = JBN_CalculKr.Reticule
        VAR_DisplayGraph_EditPoints(11).Reticule = JBN_CalculKr.Reticule

        ' Fixed XY entries that follow the reticule setting. Of the ones toggled in this form, 4,
        ' 6 and 9 are among them.
        VAR_DisplayGraph_XY(2).Reticule = JBN_CalculKr.Reticule
        VAR_DisplayGraph_XY(3).Reticule = JBN_CalculKr.Reticule
        VAR_DisplayGraph_XY(4).Reticule = JBN_CalculKr.Reticule
        VAR_DisplayGraph_XY(6).Reticule = JBN_CalculKr.Reticule
        VAR_DisplayGraph_XY(9).Reticule = JBN_CalculKr.Reticule


        VAR_DisplayGraph_XY(10).Reticule = JBN_CalculKr.Reticule
        VAR_DisplayGraph_XY(11).Reticule = JBN_CalculKr.Reticule

        Dim i As Integer
        ' Covers 42 to 46 inclusive, five entries, in both arrays. Entries 42, 43 and 44 are also
        ' the time-graph boxes handled in this form.
        For i = 42 To 46
            VAR_DisplayGraph_EditPoints(i).Reticule = JBN_CalculKr.Reticule
            VAR_DisplayGraph_XY(i).Reticule = JBN_CalculKr.Reticule
        Next i

        'Graph Gaz
        VAR_DisplayGraph_EditPoints(52).Reticule = JBN_CalculKr.Reticule
        ' EditPoints 52 and 53 are set, but the gas XY entries 57 and 58 below have no EditPoints
        ' counterparts here.
        VAR_DisplayGraph_EditPoints(53).Reticule = JBN_CalculKr.Reticule

        VAR_DisplayGraph_XY(52).Reticule = JBN_CalculKr.Reticule
        VAR_DisplayGraph_XY(53).Reticule = JBN_CalculKr.Reticule

        ' Entries 57 and 58 come from the gas Kref/Knonref boxes. The other gas entries (51, 54,
        ' 56, 59) are not in this list.
        VAR_DisplayGraph_XY(57).Reticule = JBN_CalculKr.Reticule
        VAR_DisplayGraph_XY(58).Reticule = JBN_CalculKr.Reticule

        ' Calls TPF_Moteur without setting Indice, unlike the visibility handlers, which call
        ' Affiche_Graph_XY for one entry.
        Call TPF_Moteur()


    End Sub


    ''' <summary>
    ''' Entry 67.
    ''' </summary>
    Private Sub checkRotationSpeed_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRotationSpeed.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        VAR_DisplayGraph_XY(67).Visible = checkRotationSpeed.CheckState

        Indice = 67
        Affiche_Graph_XY()

    End Sub

    ''' <summary>
    ''' Entry 42, the first index of the reticule loop range 42 to 46.
    ''' </summary>
    Private Sub checkSat_t_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkSat_t.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        ' The last handler follows the same pattern. Indice is set after the Visible flag and
        ' before the redraw.
        VAR_DisplayGraph_XY(42).Visible = checkSat_t.CheckState

        Indice = 42
        Affiche_Graph_XY()

    End Sub

End Class
