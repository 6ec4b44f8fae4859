' Refreshes the permeability home form and its side panel from the shared records (GEN_Defaut,
' Permeability, Permeability_USS, Klinken_Correl), lays the form out again on request, and
' refreshes every other open permeability form. Each displayed quantity is kept in SI and shown as
' SI divided by GEN_Units.Factor_Unit for its unit, formatted with a per-field format string that
' is also stored in the control's AccessibleDescription. Actualise_Frames is the entry point: it
' sets the experiment and fluid options, calls Actualise_Frame_DarcyPressPanel when the side panel
' is visible, and calls Actualise_Size only while Flag_Resize is set.
' GEN_Defaut.Navigation.Flag_ActualiseFrames is held True while controls are written and cleared
' or restored at the end. Option Compare Text makes every string comparison here case-insensitive,
' so unit and mode tests match regardless of letter case.
Option Compare Text

Partial Class frmPERM_Home
    Inherits System.Windows.Forms.Form

    'PRIVATE SUBS----------------------------------------------------------------------------
    Private Sub Actualise_Frame_DarcyPressPanel()
        'ACTUALISE LA FRAME D'INFORMATION SUR L'ECHANTILLON
        On Error Resume Next

        ' On Error Resume Next skips any line that raises, so a failing conversion or control
        ' access leaves that control as it was and the refresh carries on.
        Dim j As Short, Value#, Messg_Error$
        ' The caller's flag state is saved rather than assuming False, because Actualise_Frames
        ' has already raised the flag before calling this method and clears it itself afterwards.
        Dim x_Previous_State As Boolean = GEN_Defaut.Navigation.Flag_ActualiseFrames
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        'VALEURS PAR DEFAUT
        Check_Database.CheckState = -GEN_Defaut.GEN_Info.DTB_Activated

        'SAMPLE
        txtSample_Name.Text = GEN_Defaut.GEN_Info.SampleName

        ' Each quantity follows one pattern: an empty unit is replaced by a default and written
        ' back to the record, then the SI value is divided by the unit factor. For example, if
        ' Factor_Unit("length","cm") returned 0.01, a Length_SI of 0.05 would display as 5.
        With GEN_Defaut.Sample
            'UnitPoreVolume, PoreVolume_SI & PoreVolume_F
            'UnitDiameter, Diameter_SI & Diameter_F
            'UnitSection, Section_SI & Section_F
            'optionSampleGeometry     .Option_Section

            If (.UnitLength = "") Then .UnitLength = "cm"
            cboUnitSampleLength.Text = .UnitLength
            Value = .Length_SI / GEN_Units.Factor_Unit("length", .UnitLength)
            txtSampleLength.Text = Format$(Value, .Length_F)
            ' The format string is stored alongside the text so that other handlers on this form
            ' can read back the same format.
            txtSampleLength.AccessibleDescription = .Length_F

            ' Porosity is overwritten from the USS initial porosity on every refresh, so any
            ' porosity value held separately in the sample record is replaced before it is
            ' displayed.
            .Porosity_SI = Permeability_USS.Phi_Initial_SI
            ' Both "0.00" and an empty string are treated as a missing porosity unit and replaced
            ' by the fraction unit.
            If (.UnitPorosity = "0.00") Then .UnitPorosity = "frac."
            If (.UnitPorosity = "") Then .UnitPorosity = "frac."
            cboUnitSamplePorosity.Text = .UnitPorosity
            Value = .Porosity_SI / GEN_Units.Factor_Unit("porosity", .UnitPorosity)
            txtSamplePorosity.Text = Format$(Value, .Porosity_F)
            txtSamplePorosity.AccessibleDescription = .Porosity_F

            If (.UnitDiameter = "") Then .UnitDiameter = "cm"
            _cboUnitSampleGeometry_0.Text = .UnitDiameter
            Value = .Diameter_SI / GEN_Units.Factor_Unit("length", .UnitDiameter)
            _txtSampleGeometry_0.Text = Format$(Value, .Diameter_F)
            _txtSampleGeometry_0.AccessibleDescription = .Diameter_F

            If (.UnitSection = "") Then .UnitSection = "cm2"
            _cboUnitSampleGeometry_1.Text = .UnitSection
            Value = .Section_SI / GEN_Units.Factor_Unit("section", .UnitSection)
            _txtSampleGeometry_1.Text = Format$(Value, .Section_F)
            _txtSampleGeometry_1.AccessibleDescription = .Section_F

            If (.UnitPoreVolume = "") Then .UnitPoreVolume = "cm3"
            _cboUnitSampleGeometry_2.Text = .UnitPoreVolume
            Value = .PoreVolume_SI / GEN_Units.Factor_Unit("volume", .UnitPoreVolume)
            _txtSampleGeometry_2.Text = Format$(Value, .PoreVolume_F)
            _txtSampleGeometry_2.AccessibleDescription = .PoreVolume_F

            ' A value of Option_Section that matches none of these cases leaves the radio buttons
            ' as they were. The loop below then enables only the text box whose option is checked.
            Select Case .Option_Section
                Case "diameter" : _OptionSampleGeometry_0.Checked = True
                Case "section" : _OptionSampleGeometry_1.Checked = True
                Case "porevolume" : _OptionSampleGeometry_2.Checked = True
            End Select
            For j = 0 To 2
                txtSampleGeometry(j).Enabled = OptionSampleGeometry(j).Checked
            Next j
        End With


        'DEAD VOLUME--injection
        With Permeability_USS
            ' Indices 1 and 2 of the volume arrays are refreshed together. Messg_Error, filled by
            ' the verification call, feeds both the dead-volume tooltip and, in part, the pressure
            ' tooltip further down.
            For j = 1 To 2
                'Calcul du volume mort s'il n'existe pas déjà---------------------------------------
                PERM_USS_DeadVolume_Verif(j, Messg_Error)
                ' The warning label stays hidden, but its tooltip still carries the verification
                ' message, which is empty when the check passed.
                lblVolumesWarning(j).Visible = False
                ToolTip1.SetToolTip(lblVolumesWarning(j), Messg_Error)
                ' A True Boolean is -1 in VB, so negating it gives 1 (Checked) and False gives 0
                ' (Unchecked). Only index 2 has its checkbox synchronised here.
                If (j = 2) Then check_Dead_Volume_Auto(j).CheckState = -.Dead_Volume_Auto(j)
                If (.Dead_Volume_Auto(j)) Then
                    ' An automatic dead volume is recalculated only when verification reported no
                    ' error. Otherwise the stored SI value is shown unchanged, and it is shown
                    ' read-only in either case.
                    If (Messg_Error = vbNullString) Then PERM_USS_DeadVolume(j)
                    txtDead_Volume(j).BackColor = Color_Read_Only
                Else
                    txtDead_Volume(j).BackColor = Color_Write
                End If

                If (.Dead_Volume_U(j) = "") Then .Dead_Volume_U(j) = "cm3"
                cboUnit_Dead_Volume(j).Text = .Dead_Volume_U(j)

                Value = .Dead_Volume_SI(j) / GEN_Units.Factor_Unit("volume", .Dead_Volume_U(j))
                txtDead_Volume(j).Text = Format$(Value, .Dead_Volume_F(j))
                txtDead_Volume(j).AccessibleDescription = .Dead_Volume_F(j)

                ' When the pressure is imposed, index 2 gets its own message, while index 1 keeps
                ' whatever the dead-volume verification left in Messg_Error. When it is not
                ' imposed, the message is cleared.
                If (.P_Impose(j)) Then
                    If (j = 2) Then Messg_Error = "Pup imposed."
                Else
                    Messg_Error = ""
                End If
                ' The pressure warnings use labels 3 and 4, offset by 2 from the dead-volume
                ' warnings.
                lblVolumesWarning(j + 2).Visible = False
                ToolTip1.SetToolTip(lblVolumesWarning(j + 2), Messg_Error)

                'Calcul du volume disponible USS-------------------------------------------------------
                If (.Vol_USS_U(j) = "") Then .Vol_USS_U(j) = "cm3"
                cboUnit_Vol_USS(j).Text = .Vol_USS_U(j)
                Value = .Vol_USS_SI(j) / GEN_Units.Factor_Unit("volume", .Vol_USS_U(j))
                txtVol_USS(j).Text = Format$(Value, .Vol_USS_F(j))
                txtVol_USS(j).AccessibleDescription = .Vol_USS_F(j)
                ' Only index 2 has a saved-volume selector. A non-zero index means a stored volume
                ' was picked, so the text box is shown as read-only.
                If (j = 2) Then
                    cboVolSaved(j).SelectedIndex = .Vol_Index(j)
                    If .Vol_Index(j) <> 0 Then
                        txtVol_USS(j).BackColor = Color_Read_Only
                    Else
                        txtVol_USS(j).BackColor = Color_Write
                    End If
                End If
            Next j
        End With


        '------------------------------------
        'VALEUR DES PRESSIONS RELEVEES
        '------------------------------------
        With Permeability_USS

            'OPTION D'IMPOSITION DES PRESSIONS---------------------------------------------------
            Select Case .P_Init_Sample
                ' A P_Init_Sample value outside these three leaves the frame label unchanged.
                Case "P1" : lblFramePressure(0).Text = "initial pressure from P down"
                Case "P2" : lblFramePressure(0).Text = "initial pressure from P up"
                Case "P1P2" : lblFramePressure(0).Text = "steady-state profile"
            End Select

            'INFO SUR LES PRESSIONS----------------------------------------------------------------
            For j = 1 To 4
                ' Four pressures are displayed with the same default-unit and SI-division pattern,
                ' defaulting to bar.
                If .Pressure_U(j) = "" Then .Pressure_U(j) = "bar"
                cboUnitPressure(j).Text = .Pressure_U(j)
                Value = .Pressure_SI(j) / GEN_Units.Factor_Unit("pressure", .Pressure_U(j))
                txtPressure(j).Text = Format$(Value, .Pressure_F(j))
                txtPressure(j).AccessibleDescription = .Pressure_F(j)
                'DARCY PRESSURE PANEL PART - SAME SCREEN AS PERMEABILITY VIA SLOW DECOMPRESSION
                'NOTE: executed test may be changed depending on each test panel constraints !!!
                If j > 2 Then
                    ' Pressures 3 and 4 can be edited only in steady-state profile mode, while
                    ' pressures 1 and 2 can be edited unless they are read from a file.
                    txtPressure(j).Enabled = (.P_Init_Sample = "P1P2")
                Else
                    txtPressure(j).Enabled = (.Type_Pressure(j) <> "from_file")
                End If
            Next j
        End With

        '-----------------------------------------------------------------------------------------
        'KLINKENBERG CORRELATION
        '-----------------------------------------------------------------------------------------
        With Klinken_Correl

            'CALCUL PAR DEFAUT----------------------------------------------------------------------
            If ((.Kg_SI + .Phi_SI + .P_SI) = 0 Or check_KgP_auto.CheckState = CheckState.Checked) Then
                'Perm_USS_correlation_calcul_defaut OR USER MODE if checkbox checked
                Klinkenberg_Correlation_Defaut()
            End If

            'PERM A LA PRESSION ATMOSPHERIQUE-------------------------------------------------------
            If (.Kg_U = "") Then .Kg_U = "mdarcy"
            ' The default correlation above runs when Kg, Phi and P sum to zero (the unset state)
            ' or when the automatic checkbox is ticked, so these fields show its output in those
            ' cases.
            cboUnitKg.Text = .Kg_U
            Value = .Kg_SI / GEN_Units.Factor_Unit("permeability", .Kg_U)
            txtKg.Text = Format$(Value, .Kg_F)
            txtKg.AccessibleDescription = .Kg_F

            'PRESSION ABSOLUE------------------------------------------------------------------------
            If (.P_U = "") Then .P_U = "bar"
            cboUnitPabs.Text = .P_U
            Value = .P_SI / GEN_Units.Factor_Unit("pressure", .P_U)
            txtPabs.Text = Format$(Value, .P_F)
            txtPabs.AccessibleDescription = .P_F

            'CORRELATION DE KLINKENBERG--------------------------------------------------------------
            Klinkenberg_correlation_calcul(True)

            ' The display unit of index 1 is copied from index 0 on every refresh, so it always
            ' follows index 0 and is defaulted only if that is empty. The value shown is read
            ' after the correlation call above.
            .KInf_U(1) = .KInf_U(0)
            If (.KInf_U(1) = "") Then .KInf_U(1) = "mdarcy"
            cboUnitKInf.Text = .KInf_U(1)
            Value = .KInf_SI(1) / GEN_Units.Factor_Unit("permeability", .KInf_U(1))
            txtKInf.Text = Format$(Value, .KInf_F(1))
            txtKInf.AccessibleDescription = .KInf_F(1)

            ' The slip factor b follows the same index-0-to-index-1 unit copy and is converted as
            ' a pressure.
            .b_U(1) = .b_U(0)
            If (.b_U(1) = "") Then .b_U(1) = "bar"
            cboUnitb.Text = .b_U(1)
            Value = .b_SI(1) / GEN_Units.Factor_Unit("pressure", .b_U(1))
            txtb.Text = Format$(Value, .b_F(1))
            txtb.AccessibleDescription = .b_F(1)

        End With

        ' Restoring the saved state instead of clearing the flag keeps it True when
        ' Actualise_Frames is the caller.
        GEN_Defaut.Navigation.Flag_ActualiseFrames = x_Previous_State

        ' Refresh forces a repaint so the changed texts and colours show immediately.
        Refresh()
    End Sub
    '-----------------------------------------------------------------------------------------------
    Sub Actualise_Frames()
        'ACTUALISE LA FRAME D'INFORMATION
        Dim i As Integer, Sum_Value As Double, Value As Double

        'DEFAULT VALUES
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        ' In the darcypress category, up to five visible options are matched against
        ' Type_Experiment by their caption; every other category sets only the transient and
        ' steady-state options.
        With Permeability

            'Category EXPERIMENT-------------------------------------------------------------------
            If (GEN_Defaut.GEN_Info.Categorie = "darcypress") Then
                'Transient/Condensation/Quasistatic/Rate-Step/Cycles
                For i = 0 To 4
                    If optionExperiment(i).Visible Then
                        ' Option Compare Text makes the caption match case-insensitive.
                        optionExperiment(i).Checked = .Type_Experiment = optionExperiment(i).Text
                        ' Checked is True (-1) when set, so subtracting it adds one, and Sum_Value
                        ' counts the visible options that matched.
                        Sum_Value -= optionExperiment(i).Checked
                    End If
                Next i
                ' If no visible option matched Type_Experiment, option 4 is checked as the
                ' fallback.
                If Sum_Value = 0 Then optionExperiment(4).Checked = True
                lblModelFile_Name.Text = GEN_Defaut.GEN_Info.File_ModelShort
            Else
                ' Setting both options from the type means that an unrecognised type leaves
                ' neither option checked.
                optionExperiment(0).Checked = .Type_Experiment = "transient"
                optionExperiment(1).Checked = .Type_Experiment = "steadystate"
            End If

            '------------------------------------
            'FLUID
            '------------------------------------
            optionLiquid.Checked = (PermFluid.Type_Fluid = "liquid")
            optionGas.Checked = (PermFluid.Type_Fluid = "gas")
            ' The temperature unit combo is filled before its text is set, so the saved unit can
            ' be displayed.
            GEN_Combo_Unit(cboUnit_DisplayTemperature, "temperature")
            If (.Calcul_DisplayTemp_U = "") Then .Calcul_DisplayTemp_U = "Celsius"
            cboUnit_DisplayTemperature.Text = .Calcul_DisplayTemp_U
            ' Temperature needs both a scale and an offset. For example, if Factor_Unit returned 1
            ' and Shift_Unit returned 273.15 for the chosen unit, an SI value of 300 would display
            ' as 26.85.
            Value = .Calcul_DisplayTemp_SI / GEN_Units.Factor_Unit("temperature", .Calcul_DisplayTemp_U) _
                    - GEN_Units.Shift_Unit("temperature", .Calcul_DisplayTemp_U, 0)
            txtDisplayTemperature.Text = Format$(Value, .Calcul_DisplayTemp_F)
            txtDisplayTemperature.AccessibleDescription = .Calcul_DisplayTemp_F

            'Partie Darcy Pressure Panel
            FrameDarcyPressPanel.Visible = .Side_Frame_Visible
            ' The side panel is refreshed only when it is visible; a hidden panel keeps stale
            ' values until it is shown and refreshed again.
            If FrameDarcyPressPanel.Visible Then Call Actualise_Frame_DarcyPressPanel()
        End With

        '-------------------------------------------------------------------------------
        If Flag_Resize Then
            ' Layout runs only when Flag_Resize is set, and the flag is cleared so that later
            ' refreshes skip the re-layout.
            Actualise_Size()
            Flag_Resize = False
        End If

        ' The flag is cleared outright here rather than restored, so this method always ends with
        ' Flag_ActualiseFrames False.
        GEN_Defaut.Navigation.Flag_ActualiseFrames = False
        Refresh()
    End Sub
    '-----------------------------------------------------------------------------------------------
    Private Sub Actualise_Size()
        ' Top and Hauteur act as a running cursor: each visible control is placed 6 units below
        ' the bottom of the previous one, and hidden controls are skipped and keep their old
        ' position.
        Dim Top!, i%, Hauteur!, Longueur!
        With optionExperiment(0)
            ' When option 2 is visible, the options are stacked. For example, with options 1 to 4
            ' all visible they sit at 40, 65, 90 and 115, and the frame height becomes 115 + 19 +
            ' 6 = 140.
            If (optionExperiment(2).Visible) Then
                .Top = 15
                .Height = 19
                Top = .Top
                Hauteur = .Height
                For i = 1 To 4
                    With optionExperiment(i)
                        If .Visible Then
                            .Top = Top + Hauteur + 6
                            .Height = 19
                            Top = .Top
                            Hauteur = .Height
                        End If
                    End With
                Next i
                FrameExperiment.Height = Top + Hauteur + 6
            Else
                ' With only two options, fixed positions and a fixed frame height of 100 are used
                ' instead of stacking.
                .Top = 23
                .Height = 19
                With optionExperiment(1)
                    .Top = 40
                    .Height = 19
                End With
                FrameExperiment.Height = 100
            End If

            'ESPACE UN PEU LES CONTROLES SUIVANTS
            Top = FrameExperiment.Top
            Hauteur = FrameExperiment.Height
            ' frameData is placed 6 units below the experiment frame, using form coordinates.
            frameData.Top = Top + Hauteur + 6

            ' The buttons inside frameData are stacked from 20. The first three are always placed,
            ' and the later ones are placed only if visible.
            cmdInfos.Top = 20
            cmdSample.Top = cmdInfos.Top + cmdInfos.Height + 6
            cmdFluid.Top = cmdSample.Top + cmdSample.Height + 6

            Top = cmdFluid.Top
            Hauteur = cmdFluid.Height

            With cmdExperiment
                If .Visible Then
                    .Top = Top + Hauteur + 6
                    Top = .Top
                    Hauteur = .Height
                End If
            End With
            With cmdDataPoints
                If .Visible Then
                    .Top = Top + Hauteur + 6
                    Top = .Top
                    Hauteur = .Height
                End If
            End With
            With cmdPressure_Offset
                If .Visible Then
                    .Top = Top + Hauteur + 6
                    Top = .Top
                    Hauteur = .Height
                End If
            End With
            With cmdData_Acquisition
                If .Visible Then
                    .Top = Top + Hauteur + 6
                    Top = .Top
                    Hauteur = .Height
                End If
            End With
            With checkShowDarcyPressPanel
                If .Visible Then
                    .Top = Top + Hauteur + 6
                    Top = .Top
                    Hauteur = .Height
                End If
            End With
            ' frameData is resized to enclose its last visible child. The cursor then switches to
            ' frameData's own top and height, so the frames that follow stack below it in form
            ' coordinates.
            With frameData
                If .Visible Then
                    .Height = Top + Hauteur + 6
                    Top = .Top
                    Hauteur = .Height
                End If
            End With
            With FrameCalculation
                If .Visible Then
                    .Top = Top + Hauteur + 6
                    Top = .Top
                    Hauteur = .Height
                End If
            End With
            With FrameReports
                If .Visible Then
                    .Top = Top + Hauteur + 6
                    Top = .Top
                    Hauteur = .Height
                End If
            End With
        End With

        'REDIMENSIONNEMENT DE LA FEUILLE----------------------------------------------------
        'Calcul des marges du cadre à mettre sur la feuille
        Longueur = Me.Height - Me.ClientRectangle.Height
        ' Longueur first holds the window chrome height (outer height minus client height), so the
        ' form height covers the last control, a 6-unit margin and the chrome.
        Hauteur = Top + Hauteur + 6 + Longueur

        ' The width covers frameData plus a 22-unit margin, and widens by the panel width plus 6
        ' when the Darcy pressure panel is visible.
        Longueur = frameData.Left + frameData.Width + 22
        With FrameDarcyPressPanel
            If (.Visible) Then Longueur += .Width + 6
        End With

        ' SetBounds keeps the form's current position and changes only its size.
        Me.SetBounds(Me.Left, Me.Top, Longueur, Hauteur)
    End Sub

    '-----------------------------------------------------------------------------------------------
    Sub PERM_Actualisation_Feuilles()
        ' i holds GEN_Definitions.Indice on entry, and the value is written back after each form
        ' refresh so that no refresh leaves it changed for the next one or for the caller.
        Dim i As Integer

        'On garde en mémoire la dernière feuille ouverte
        i = GEN_Definitions.Indice
        With GEN_Defaut.Navigation
            'ACQUISITION-------------------------------------------------
            If (.Feuille_Visible(FORM_PERM_HOME)) Then
                ' This form refreshes itself through the same Actualise_Frames path, including the
                ' optional re-layout.
                Call Actualise_Frames()
                GEN_Definitions.Indice = i
            End If

            If (.Feuille_Visible(FORM_PERM_SS_DATAPOINTS)) Then
                frmPERM_DataPoints_SS.Actualise_Frames()
                GEN_Definitions.Indice = i
            End If

            If (.Feuille_Visible(FORM_PERM_SAMPLE_HOME)) Then
                frmPERM_Sample.Actualise_Frames()
                GEN_Definitions.Indice = i
            End If

            'PERMEABLILITE STATIONNAIRE----------------------------------
            If (.Feuille_Visible(FORM_PERM_SS_CALCUL)) Then
                frmPERM_Calcul_SS.Actualise_Frames()
                GEN_Definitions.Indice = i
            End If

            ' This restore runs unconditionally, whatever forms were visible above.
            GEN_Definitions.Indice = i

            If (.Feuille_Visible(FORM_PERM_GRAPHTABLE_SELECTION)) Then
                frmPERM_GraphTable_Selection.Actualise_Frames()
                GEN_Definitions.Indice = i
            End If

            'PERMEABLILITE TRANSITOIRE------------------------------------
            If (.Feuille_Visible(FORM_DAQ_HOME)) Then
                ' These forms are shown with Flag_Initialization raised, and the flag is cleared
                ' before Actualise_Frames runs, so the refresh itself runs with the flag False.
                GEN_Defaut.Navigation.Flag_Initialization = True
                frmDAQ_home.Show()
                GEN_Defaut.Navigation.Flag_Initialization = False
                frmDAQ_home.Actualise_Frames()
                GEN_Definitions.Indice = i
            End If

            'PERMEABLILITE TRANSITOIRE (USS)---------------------------------
            'These forms are never closed, they are hidden; so you cannot pick them !
            If (.Feuille_Visible(FORM_PERM_USS_CALCUL)) Then
                ' The same show-then-refresh sequence with Flag_Initialization is applied to each
                ' USS form.
                GEN_Defaut.Navigation.Flag_Initialization = True
                frmPERM_Calcul_USS.Show()
                GEN_Defaut.Navigation.Flag_Initialization = False
                frmPERM_Calcul_USS.Actualise_Frames()
                GEN_Definitions.Indice = i
            End If
            If (.Feuille_Visible(FORM_PERM_USS_DATAPOINTS)) Then
                GEN_Defaut.Navigation.Flag_Initialization = True
                frmPERM_DataPoints_USS.Show()
                GEN_Defaut.Navigation.Flag_Initialization = False
                frmPERM_DataPoints_USS.Actualise_Frames()
                GEN_Definitions.Indice = i
            End If
            If (.Feuille_Visible(FORM_PERM_PARAM_USS)) Then
                GEN_Defaut.Navigation.Flag_Initialization = True
                frmPERM_Parameters_USS.Show()
                GEN_Defaut.Navigation.Flag_Initialization = False
                frmPERM_Parameters_USS.Actualise_Frames()
                GEN_Definitions.Indice = i
            End If
            If (.Feuille_Visible(FORM_PERM_KLINKENBERG_CORRELATION)) Then
                GEN_Defaut.Navigation.Flag_Initialization = True
                frmPERM_Klinkenberg_correlation.Show()
                GEN_Defaut.Navigation.Flag_Initialization = False
                frmPERM_Klinkenberg_correlation.Actualise_Frames()
                GEN_Definitions.Indice = i
            End If

            'PERMEABLILITE -- FEUILLES COMMUNES------------------------------
            If (.Feuille_Visible(FORM_PERM_PRESSURE_EDIT)) Then
                ' The pressure edit form is refreshed directly, without the Show step.
                Call frmPERM_Pressure_Edit.Actualise_Frames()
                GEN_Definitions.Indice = i
            End If

            'DARCY PRESSURE PANEL PART - SAME SCREEN AS PERMEABILITY VIA SLOW DECOMPRESSION, EXCEPT TEST EXECUTED
            'NOTE: Name has been set to frmPERM_"test executed", Labels on Specific screens has been well set
            '*****************************************************************************************************
            If (.Feuille_Visible(FORM_PERM_DARCPRESS_EXPERIMENT)) Then
                ' The Darcy pressure forms are refreshed only if visible, like the other common
                ' forms.
                frmPERM_DarcyPress_Experiment.Actualise_Frames()
                GEN_Definitions.Indice = i
            End If


            If (.Feuille_Visible(FORM_PERM_DARCPRESS_DATAPOINTS)) Then
                frmPERM_DarcyPress_DataPoints.Actualise_Frames()
                GEN_Definitions.Indice = i
            End If
            If (.Feuille_Visible(FORM_PERM_DARCPRESS_COR_POR)) Then
                ' The compressibility/porosity key maps to the volume compressibility form, and
                ' Indice is restored after it as well.
                frmPERM_DarcyPress_Volume_Compr.Actualise_Frames()
                GEN_Definitions.Indice = i
            End If

        End With
    End Sub
End Class
