' Lets the user pick which XY graphs to show through checkboxes on a selection form. Each checkbox
' stands for one entry of VAR_DisplayGraph_XY, given by a hard-coded number or by the checkbox
' Tag. A handler copies the check state into that entry's Visible, stores the number in the shared
' Indice, and calls Affiche_Graph_XY, which marks the session modified, closes any open XY display
' form and runs TPF_Moteur. Actualise_Frames rebuilds the form from the current data and syncs
' every checkbox with VAR_DisplayGraph_XY. While it sets Checked it raises
' Navigation.Flag_ActualiseFrames, which the handlers test so they do not redraw once per
' checkbox. Option Compare Text makes the string tests here, such as "voltage" and the
' porous-plate cases, case-insensitive.
Option Compare Text

Partial Friend Class frmTPF_GraphTable_Selection
    Inherits System.Windows.Forms.Form

#Region "Controls"

    ''' <summary>
    ''' Single-checkbox handlers follow one pattern: skip during frame refresh or initialization,
    ''' copy the check state into a fixed VAR_DisplayGraph_XY entry, record that entry in Indice,
    ''' then redraw.
    ''' </summary>
    Private Sub CheckSatMoy_Liquid_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckSatMoy_Liquid.CheckStateChanged

        ' Actualise_Frames sets Checked on many boxes while this flag is up; without this exit
        ' each of those changes would close and rebuild the graph display.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        ' CheckState is an enum (Unchecked 0, Checked 1, Indeterminate 2) and is assigned here
        ' through implicit conversion, so a checked box gives a nonzero value.
        VAR_DisplayGraph_XY(112).Visible = CheckSatMoy_Liquid.CheckState
        ' Indice is shared form state rather than an argument, so it must be set before
        ' Affiche_Graph_XY runs.
        Indice = 112
        Affiche_Graph_XY()

    End Sub
    Private Sub CheckSatMoy_NonRef_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckSatMoy_NonRef.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        VAR_DisplayGraph_XY(113).Visible = CheckSatMoy_NonRef.CheckState
        Indice = 113
        Affiche_Graph_XY()

    End Sub
    Private Sub checksatmoy_Ref_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckSatMoy_Ref.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        VAR_DisplayGraph_XY(60).Visible = CheckSatMoy_Ref.CheckState
        Indice = 60
        Affiche_Graph_XY()

    End Sub
    Private Sub checkSatProf_Liq_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkSatProf_Liq.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        VAR_DisplayGraph_XY(111).Visible = checkSatProf_Liq.CheckState
        Indice = 111
        Affiche_Graph_XY()

    End Sub
    Private Sub checkSatProf_nonRef_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkSatProf_NonRef.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        VAR_DisplayGraph_XY(37).Visible = checkSatProf_NonRef.CheckState
        Indice = 37
        Affiche_Graph_XY()

    End Sub
    Private Sub checkSatProf_Ref_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkSatProf_Ref.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        VAR_DisplayGraph_XY(36).Visible = checkSatProf_Ref.CheckState
        Indice = 36
        Affiche_Graph_XY()

    End Sub
    Private Sub checkVol_In_nonRef_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkVol_In_NonRef.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        VAR_DisplayGraph_XY(14).Visible = checkVol_In_NonRef.CheckState
        Indice = 14
        Affiche_Graph_XY()

    End Sub
    Private Sub checkVol_in_Ref_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkVol_In_Ref.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        VAR_DisplayGraph_XY(13).Visible = checkVol_In_Ref.CheckState
        Indice = 13
        Affiche_Graph_XY()

    End Sub
    Private Sub checkVol_In_total_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkVol_In_Total.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        VAR_DisplayGraph_XY(15).Visible = checkVol_In_Total.CheckState
        Indice = 15
        Affiche_Graph_XY()

    End Sub
    Private Sub checkVol_Out_nonRef_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkVol_Out_NonRef.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        VAR_DisplayGraph_XY(11).Visible = checkVol_Out_NonRef.CheckState
        Indice = 11
        Affiche_Graph_XY()

    End Sub
    Private Sub checkVol_Out_NonRef_Tubing_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkVol_Out_NonRef_Tubing.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        VAR_DisplayGraph_XY(105).Visible = checkVol_Out_NonRef_Tubing.CheckState
        Indice = 105
        Affiche_Graph_XY()

    End Sub
    Private Sub checkVol_Out_Ref_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkVol_Out_Ref.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        VAR_DisplayGraph_XY(10).Visible = checkVol_Out_Ref.CheckState
        Indice = 10
        Affiche_Graph_XY()

    End Sub
    Private Sub checkVol_Out_Ref_Tubing_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkVol_Out_Ref_Tubing.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        VAR_DisplayGraph_XY(104).Visible = checkVol_Out_Ref_Tubing.CheckState
        Indice = 104
        Affiche_Graph_XY()

    End Sub
    Private Sub checkVol_Out_total_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkVol_Out_Total.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        VAR_DisplayGraph_XY(12).Visible = checkVol_Out_Total.CheckState
        Indice = 12
        Affiche_Graph_XY()

    End Sub
    Private Sub checkVol_Out_Total_Tubing_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkVol_Out_Total_Tubing.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        VAR_DisplayGraph_XY(106).Visible = checkVol_Out_Total_Tubing.CheckState
        Indice = 106
        Affiche_Graph_XY()

    End Sub
    ''' <summary>
    ''' Reads the entry number from the Tag of the focused control (ActiveControl), not from
    ''' eventSender, and acts only when that Tag is 100 or 101.
    ''' </summary>
    Private Sub CheckVolBal_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CheckVolBal_0.CheckStateChanged, _CheckVolBal_1.CheckStateChanged
        Dim VolBal As System.Windows.Forms.CheckBox
        If Navigation.Flag_Initialization Then Exit Sub
        Dim Index As Short = GetIndex(eventSender)

        ' The Tag is tested as numeric before it is assigned to the Short Indice, so a focused
        ' control with a text Tag does not raise a conversion error.
        If loIsNumeric(ActiveControl.Tag) Then

            VolBal = ActiveControl
            Indice = VolBal.Tag

            ' The range filter means a change raised while an unrelated control has focus, for
            ' example one carrying Tag 12, changes nothing.
            If Indice = 100 Or Indice = 101 Then
                VAR_DisplayGraph_XY(Indice).Visible = CShort(VolBal.CheckState)
                Affiche_Graph_XY()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Same focused-control logic as the volume-balance handler, but it accepts only entries 107
    ''' and 108.
    ''' </summary>
    Private Sub CheckVolBalTubing_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CheckVolBalTubing_1.CheckStateChanged, _CheckVolBalTubing_0.CheckStateChanged
        Dim VolBal As System.Windows.Forms.CheckBox
        If Navigation.Flag_Initialization Then Exit Sub
        Dim Index As Short = GetIndex(eventSender)

        If loIsNumeric(ActiveControl.Tag) Then

            VolBal = ActiveControl
            Indice = VolBal.Tag

            If Indice = 107 Or Indice = 108 Then
                VAR_DisplayGraph_XY(Indice).Visible = CShort(VolBal.CheckState)
                Affiche_Graph_XY()
            End If

        End If

    End Sub
    Private Sub checkWelgeProd_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkWelgeProd.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        With VAR_DisplayGraph_XY(98)
            .Visible = checkWelgeProd.CheckState
        End With
        Indice = 98
        Affiche_Graph_XY()

    End Sub
    ''' <summary>
    ''' Shared by the electrode, concentration, Kr, Pc and Nc profile checkboxes; each box's Tag
    ''' holds its VAR_DisplayGraph_XY index, so one body serves all of them.
    ''' </summary>
    Private Sub CheckC_EOR_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _CheckElectrodes_0.CheckStateChanged, _checkC_EOR_0.CheckStateChanged, _check_Kr_EOR_LS_HS.CheckStateChanged, _check_Pc_EOR_LS_HS.CheckStateChanged, _check_Nc_profiles_EOR.CheckStateChanged

        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim cb As System.Windows.Forms.CheckBox = eventSender

        ' Tag is converted implicitly, so each of these checkboxes needs a numeric Tag within the
        ' bounds of VAR_DisplayGraph_XY.
        Indice = cb.Tag
        VAR_DisplayGraph_XY(Indice).Visible = cb.CheckState
        Affiche_Graph_XY()

    End Sub
    ''' <summary>
    ''' Also receives events from the Pc composite checkboxes created in Actualise_Frames, whose
    ''' Tags continue upward from _CheckPcMulti_0's Tag.
    ''' </summary>
    Private Sub CheckPcMulti_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _CheckPcMulti_0.CheckStateChanged

        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim cb As System.Windows.Forms.CheckBox = eventSender

        Indice = cb.Tag
        VAR_DisplayGraph_XY(Indice).Visible = cb.CheckState
        Affiche_Graph_XY()
    End Sub

    Public Overloads Sub Actualise_Frames()

        Dim x As Control
        Dim compt As Integer

        Dim Nb_Of_Psensor As Integer
        Dim Nb_Of_Electrodes As Integer
        Dim NewNbOfElectrodes As Integer

        Dim Nb_Col As Integer
        Dim BuildChkMultiVal As System.Windows.Forms.CheckBox
        Dim NumberOfComposite As Integer

        ' Raised first so that every Checked assignment below is ignored by the handlers; it is
        ' cleared only at the end of the method.
        Navigation.Flag_ActualiseFrames = True

        ' Prefix 1 marks the reference fluid and prefix 2 the non-reference fluid in every label
        ' and checkbox caption.
        lblRefFluid.Text = "1 - " & RefFluid.Name
        lblNonRefFluid.Text = "2 - " & NonRefFluid.Name

        lblRefFluid_Sat.Text = "1 - " & RefFluid.Name & " saturation"
        lblNonRefFluid_Sat.Text = "2 - " & NonRefFluid.Name & " saturation"

        checkKref_t.Text = "JBN Kr(" & RefFluid.Name & ")"
        checkKnonref_t.Text = "JBN Kr(" & NonRefFluid.Name & ")"

        checkKref_Knonref.Text = "Kr(" & RefFluid.Name & ")" & "/" & "Kr(" & NonRefFluid.Name & ")"
        checkKnonref_Kref.Text = "Kr(" & NonRefFluid.Name & ")" & "/" & "Kr(" & RefFluid.Name & ")"

        lblRefFluid_Psensor.Text = "1 - " & RefFluid.Name
        lblNonRefFluid_Psensor.Text = "2 - " & NonRefFluid.Name

        'tst si on a acquis des Psensors
        If nbOfPsensors <> VAR_EditPoints(numDatapoints.PressSensors).NbPoints Then
            ' nbOfPsensors persists between calls, so the checkboxes are re-shown and the frame
            ' resized only when the sensor point count changes.
            nbOfPsensors = VAR_EditPoints(numDatapoints.PressSensors).NbPoints

            ' A zero or negative count becomes 0, and the checkbox visibility and frame height are
            ' left as they were; the frame is hidden just below.
            If nbOfPsensors <= 0 Then
                nbOfPsensors = 0
            ElseIf nbOfPsensors >= 1 Then
                Nb_Of_Psensor = TPF_flow.Psensor_Max
                ' Every slot up to Psensor_Max is visited so slots from an earlier, larger count
                ' get hidden. Example: 3 sensors with a maximum of 8 shows slots 0 to 2 and hides
                ' slots 3 to 7.
                For compt = 0 To Nb_Of_Psensor - 1
                    CheckPsensor_Ref(compt).Visible = compt <= nbOfPsensors - 1
                    CheckPsensor_NonRef(compt).Visible = compt <= nbOfPsensors - 1
                Next compt

                ' Sizes the frame to end 10 pixels below the last visible checkbox; the count must
                ' not exceed Psensor_Max or this index is out of range.
                FramePsensors.Height = CheckPsensor_Ref(nbOfPsensors - 1).Top + CheckPsensor_Ref(nbOfPsensors - 1).Height + 10
            End If
        End If
        ' Evaluated on every call, even when the count did not change, so the frame always matches
        ' the cached count.
        FramePsensors.Visible = nbOfPsensors > 0

        lblRefFluid_Psensor.Visible = FramePsensors.Visible
        lblNonRefFluid_Psensor.Visible = FramePsensors.Visible

        lblCol_Nb(3).Visible = FramePsensors.Visible


        'tst si on a acquis des Electrodes
        If VAR_DataPoints(161).UnitY_type = "voltage" Then
            ' When data set 161 has Y unit "voltage", one extra electrode checkbox is shown. For
            ' example, 4 edit points give 5 checkboxes.
            NewNbOfElectrodes = VAR_EditPoints(155).NbPoints + 1
        Else
            NewNbOfElectrodes = VAR_EditPoints(155).NbPoints
        End If

        ' Same caching as for pressure sensors: the checkboxes are rebuilt only when the computed
        ' electrode count differs from the stored one.
        If nbOfElectrodes <> NewNbOfElectrodes Then
            nbOfElectrodes = NewNbOfElectrodes

            If nbOfElectrodes <= 0 Then
                nbOfElectrodes = 0
            ElseIf nbOfElectrodes >= 1 Then
                Nb_Of_Electrodes = TPF_flow.RI_Electrodes_Max

                For compt = 0 To Nb_Of_Electrodes - 1
                    CheckElectrodes(compt).Visible = compt <= nbOfElectrodes - 1
                Next compt

                ' Like the sensor frame, this needs nbOfElectrodes to be at most RI_Electrodes_Max
                ' for the index to be valid.
                FrameElectrodes.Height = CheckElectrodes(nbOfElectrodes - 1).Top + CheckElectrodes(nbOfElectrodes - 1).Height + 10
            End If
        End If

        FrameElectrodes.Visible = nbOfElectrodes > 0

        'rajoute une frame pour EOR
        FrameEOR.Visible = TPF_flow.EOR_enabled

        'rajoute controles pour multi-echantillons
        PanelPcComposite.Visible = Sample.Heterogeneity_Pc
        FramePcComposite.Visible = Sample.Heterogeneity_Pc

        If Sample.Heterogeneity_Pc Then

            ' A zero composite count is raised to 1 so the designer checkbox _CheckPcMulti_0 is
            ' always kept.
            NumberOfComposite = GetNumberComposite
            If NumberOfComposite = 0 Then NumberOfComposite = 1

            ' Disposes the checkboxes created by a previous call but keeps the designer-made first
            ' box, which is reused below.
            If CheckPcMulti IsNot Nothing Then
                For compt = 0 To CheckPcMulti.Length - 1
                    If CheckPcMulti(compt) IsNot Nothing AndAlso CheckPcMulti(compt) IsNot _CheckPcMulti_0 Then
                        CheckPcMulti(compt).Dispose()
                    End If
                Next compt
            End If
            ' Clear only detaches the controls from the frame, so the earlier Dispose calls are
            ' what release the old dynamic checkboxes.
            FramePcComposite.Controls.Clear()
            ReDim CheckPcMulti(NumberOfComposite - 1)
            CheckPcMulti(0) = _CheckPcMulti_0
            FramePcComposite.Controls.Add(CheckPcMulti(0))

            ' Removing before adding keeps a single subscription across repeated calls, including
            ' the one from the Handles clause, rather than adding one per refresh.
            RemoveHandler CheckPcMulti(0).CheckStateChanged, AddressOf CheckPcMulti_CheckStateChanged
            AddHandler CheckPcMulti(0).CheckStateChanged, AddressOf CheckPcMulti_CheckStateChanged
            FramePcComposite.Controls.Add(CheckPcMulti(0))
            For compt = 1 To NumberOfComposite - 1
                BuildChkMultiVal = New CheckBox
                CheckPcMulti(compt) = BuildChkMultiVal
                CheckPcMulti(compt).Visible = True
                ' Each new checkbox is placed 2 pixels below the previous one, with the same left
                ' edge, size, font and check alignment.
                CheckPcMulti(compt).Top = CheckPcMulti(compt - 1).Top + CheckPcMulti(compt - 1).Height + 2
                CheckPcMulti(compt).Left = CheckPcMulti(compt - 1).Left
                CheckPcMulti(compt).Text = "Pc composite " & Str(compt + 1)
                ' Tags are consecutive. If _CheckPcMulti_0 has Tag T, the third box gets T+2,
                ' which the handler and TPF_Data_Filled use as the index into the graph and data
                ' arrays.
                CheckPcMulti(compt).Tag = CDbl(CheckPcMulti(0).Tag) + compt
                CheckPcMulti(compt).Font = CheckPcMulti(0).Font
                CheckPcMulti(compt).CheckAlign = CheckPcMulti(compt - 1).CheckAlign
                CheckPcMulti(compt).Size = CheckPcMulti(compt - 1).Size

                AddHandler CheckPcMulti(compt).CheckStateChanged, AddressOf CheckPcMulti_CheckStateChanged
                FramePcComposite.Controls.Add(CheckPcMulti(compt))
            Next compt

            ' The frame height follows the last composite checkbox plus a 10-pixel margin, as for
            ' the sensor and electrode frames.
            FramePcComposite.Height = CheckPcMulti(NumberOfComposite - 1).Top + CheckPcMulti(NumberOfComposite - 1).Height + 10

            ' Relabels the composite boxes for porous-plate runs. "one plate" needs at least 2
            ' composites and "two plates" needs at least 3, or these indexes fall outside
            ' CheckPcMulti.
            If TPF_flow.ExperimentType = "PorousPlate" Then
                Select Case TPF_flow.PorousPlate_Type
                    Case "one plate"
                        CheckPcMulti(0).Text = "Pc sample "
                        CheckPcMulti(1).Text = "Pc porous plate outlet"

                    Case "two plates"
                        CheckPcMulti(0).Text = "Pc porous plate inlet"
                        CheckPcMulti(1).Text = "Pc sample"
                        CheckPcMulti(2).Text = "Pc porous plate outlet"

                    Case Else
                        CheckPcMulti(0).Text = "Pc sample"
                End Select
            End If

        End If


        'positionnement relatif
        Nb_Col = FrameInlet.Left + FrameInlet.Width + 10
        ' Optional frames are laid out left to right after FrameInlet with 10-pixel gaps, and
        ' hidden ones are skipped. Example: FrameInlet Left 10, Width 200 puts the next frame at
        ' 220; if EOR is visible and 150 wide, the sensors frame goes to 380.
        If FrameEOR.Visible Then
            FrameEOR.Left = Nb_Col
            lbl_EOR_Chemicals_Names_1.Left = FrameEOR.Left
            ' The second chemical-name label sits 2 pixels to the right of the first, which is
            ' aligned with the EOR frame.
            lbl_EOR_Chemicals_Names_2.Left = lbl_EOR_Chemicals_Names_1.Left + lbl_EOR_Chemicals_Names_1.Width + 2
            Nb_Col = FrameEOR.Left + FrameEOR.Width + 10
            lbl_EOR_Chemicals_Names_1.Visible = True
            lbl_EOR_Chemicals_Names_2.Visible = True
        Else
            lbl_EOR_Chemicals_Names_1.Visible = False
            lbl_EOR_Chemicals_Names_2.Visible = False
        End If
        If FramePsensors.Visible Then
            FramePsensors.Left = Nb_Col
            Nb_Col = FramePsensors.Left + FramePsensors.Width + 10
        End If
        If FrameElectrodes.Visible Then
            FrameElectrodes.Left = Nb_Col
            Nb_Col = FrameElectrodes.Left + FrameElectrodes.Width + 10
        End If
        If PanelPcComposite.Visible Then
            PanelPcComposite.Left = Nb_Col
            Nb_Col = PanelPcComposite.Left + PanelPcComposite.Width + 10
        End If

        ' The form is widened to the last column's right edge plus 15 pixels, so it grows or
        ' shrinks with the optional frames.
        Me.Width = Nb_Col + 15


        'remise a zeros de toutes les coches
        For Each x In Me.Controls
            ' Only checkboxes sitting directly inside a top-level GroupBox, with a numeric Tag and
            ' currently visible, are synced; hidden sensor or electrode slots keep their old
            ' state.
            If TypeOf x Is GroupBox Then
                For Each dd As Control In x.Controls
                    If TypeOf dd Is CheckBox Then
                        ' And evaluates both operands, but the Tag conversion happens only inside
                        ' the block after the numeric test has passed.
                        If loIsNumeric(dd.Tag) And dd.Visible Then
                            Dim cc As CheckBox
                            cc = dd
                            Dim zz As Integer
                            zz = dd.Tag
                            ' CInt of a Boolean True gives -1, and Math.Abs turns it into 1, which
                            ' converts back to Checked = True; False stays 0.
                            cc.Checked = Math.Abs(CInt(VAR_DisplayGraph_XY(zz).Visible))
                        End If
                    End If
                Next
            End If
        Next

        'rajoute tt les composite pour EOR
        For Each x In Me.Controls
            ' Repeats the sync for checkboxes placed directly inside top-level Panels, such as
            ' those outside any GroupBox.
            If TypeOf x Is Panel Then
                For Each dd As Control In x.Controls
                    If TypeOf dd Is CheckBox Then
                        If loIsNumeric(dd.Tag) And dd.Visible Then
                            Dim cc As CheckBox
                            cc = dd
                            Dim zz As Integer
                            zz = dd.Tag
                            cc.Checked = Math.Abs(CInt(VAR_DisplayGraph_XY(zz).Visible))
                        End If
                    End If
                Next
            End If
        Next

        ' Colored after the layout is rebuilt so that the new composite checkboxes exist before
        ' TPF_Data_Filled reads CheckPcMulti.
        TPF_Data_Filled()

        ' If Reticule holds a Boolean, the negation maps True (-1) to 1, which is
        ' CheckState.Checked.
        checkReticule.CheckState = -JBN_CalculKr.Reticule
        Navigation.Flag_ActualiseFrames = False

    End Sub

#End Region
#Region "Affiche Courbe"

    ''' <summary>
    ''' Shared redraw step: flags the session as modified, resets the focused sheet to 0, and closes
    ''' an open XY display form before TPF_Moteur runs.
    ''' </summary>
    Private Sub Affiche_Graph_XY()
        Navigation.Modif = True
        Navigation.Feuille_Focus = 0
        ' The display form is closed only when Navigation reports it visible, so TPF_Moteur always
        ' starts with no XY display form open.
        If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then
            frmGEN_DisplayGraph_XY.Close()
        End If
        TPF_Moteur()
    End Sub

#End Region
    ''' <summary>
    ''' Attaches a tooltip to each frame describing the group of graphs it offers.
    ''' </summary>
    Private Sub UpdateToolTips()
        ToolTip1.SetToolTip(FrameInlet, "display data from the inlet face of the sample")
        ToolTip1.SetToolTip(FrameOutlet, "display data from the outlet face of the sample")
        ToolTip1.SetToolTip(FrameVolBalance, "display volumes for experiments with separator")
        ToolTip1.SetToolTip(FrameOutlet_Tubing, "display volumes at the outlet. Enter dead volume in experiment window.")
        ToolTip1.SetToolTip(FrameProfiles, "profiles within the sample")
        ToolTip1.SetToolTip(FramePressures, "pressure graphs")
        ToolTip1.SetToolTip(FramePc, "Pc curves")
        ToolTip1.SetToolTip(FrameKr, "Kr curves")
        ToolTip1.SetToolTip(FrameMisc, "miscellaneous graphs")
        ToolTip1.SetToolTip(FrameElectrodes, "saturation from electrodes")
        ToolTip1.SetToolTip(FramePsensors, "pressures from sensors")
        ToolTip1.SetToolTip(FrameEOR, "EOR: inlet, outlet and profiles of concentrations")
    End Sub

    ''' <summary>
    ''' Colors each numeric-tagged checkbox by whether VAR_DataPoints at its Tag index has any
    ''' points: Color_Data_Button if it does, Color_Graph_XY if it is empty.
    ''' </summary>
    Private Sub TPF_Data_Filled()

        Dim o As Control, u As Control
        Dim i As Integer

        For Each o In Me.Controls
            If TypeOf o Is GroupBox Then
                For Each u In o.Controls
                    If TypeOf u Is CheckBox Then
                        If loIsNumeric(u.Tag) Then
                            ' Unlike the sync loop in Actualise_Frames, hidden checkboxes are
                            ' colored too, so each numeric Tag here must be a valid VAR_DataPoints
                            ' index.
                            i = u.Tag

                            If VAR_DataPoints(i).NbPoints > 0 Then
                                u.BackColor = Color_Data_Button
                            Else
                                u.BackColor = Color_Graph_XY
                            End If
                        End If
                    End If
                Next
            End If
        Next

        If Sample.Heterogeneity_Pc Then
            ' The count is recomputed rather than read from CheckPcMulti, so it must match the
            ' count used in the last Actualise_Frames call or the loop runs past the array.
            Dim NumberOfComposite As Integer = GetNumberComposite()
            If NumberOfComposite = 0 Then NumberOfComposite = 1
            Dim compt As Integer

            For compt = 0 To NumberOfComposite - 1
                ' Uses the consecutive Tags set when the composite boxes were built. For example,
                ' box 2 reads VAR_DataPoints at the first box's Tag plus 2.
                i = CheckPcMulti(compt).Tag
                If VAR_DataPoints(i).NbPoints > 0 Then
                    CheckPcMulti(compt).BackColor = Color_Data_Button
                Else
                    CheckPcMulti(compt).BackColor = Color_Graph_XY
                End If
            Next

        End If

    End Sub


End Class
