' Routes the program's generic actions (graph display, start-up, menus, open, save, print, end of
' a DAQ record, default values) to the PDOS forms and routines. The routines share the global
' Indice, which picks the slot in VAR_DataPoints, VAR_EditPoints, VAR_EditPoints_Cor,
' VAR_InfoProperties and VAR_DisplayGraph_XY, so Indice is set before each call that works on a
' slot. Forms are shown with Navigation.Flag_Initialization True, and the flag is cleared before
' the form is refreshed or activated.
Option Compare Text
Option Strict Off
Option Explicit On

Module PDOS_Selection

    Public Sub Select_DisplayGraph_PDOS()

        ' Slot 0 is never configured; labels and frames are set only for a real slot.
        If Indice = 0 Then Exit Sub

        With VAR_DisplayGraph_XY(Indice)

            .LabelCurve_1 = "1"
            .LabelCurve_2 = "2"
            .LabelCurve_3 = "3"

            Select Case Indice

                ' Only slots 2 to 16 get the edit-points layout; for example Indice 14 also gets
                ' Gradient, while Indice 1 or 17 only gets the curve labels.
                Case 2 To 16
                    If Not (Indice < 13) Then
                        ' Gradient is only ever switched on here, never reset to False for lower
                        ' slots.
                        .Gradient = True
                    End If

                    .CheckReticule_Visible = False
                    .CheckKnots_Visible = False
                    .CheckBlocTimes_Visible = False

                    .FrameEditPoints_Visible = True
                    .FrameAnalytical_Visible = False
                    .FrameSimulation_Visible = False
                    .CheckMemory_Visible = False
            End Select

            ' Kept after the Select so the analytical-curves frame follows FrameAnalytical_Visible
            ' for every slot, including those outside 2 to 16.
            .FrameAnalyticalCurves_Visible = .FrameAnalytical_Visible
        End With

    End Sub

    '=================================================================================================
    Public Sub Select_Initialisation_PDOS()

        On Error GoTo ErrHandler

        Dim NbPoints, i, k As Integer

        ' Slot 1 is handled on its own before the loop over slots 2 to GEN_IndexMax.
        Indice = 1

        If VAR_DataPoints(Indice).NbPoints > 0 Then
            Open_Actualisation_EditPoints()
        End If

        For i = 2 To GEN_IndexMax
            Indice = i
            If VAR_DataPoints(Indice).NbPoints > 0 Then
                ' Existing edit points are kept; they are seeded from the data points only when
                ' still empty.
                If VAR_EditPoints(Indice).NbPoints = 0 Then
                    With VAR_DataPoints(Indice)
                        NbPoints = .NbPoints
                        ' The array gets indices 0 to 3 and 0 to NbPoints, but only rows 1 and 2
                        ' from point 1 upward are filled; row 3 stays zero.
                        ReDim VAR_EditPoints(Indice).Values_SI(3, NbPoints)

                        For k = 1 To .NbPoints
                            VAR_EditPoints(Indice).Values_SI(1, k) = .Values_SI(1, k)
                            VAR_EditPoints(Indice).Values_SI(2, k) = .Values_SI(2, k)
                        Next

                        With VAR_EditPoints(Indice)
                            .NbPoints = NbPoints
                            .FirstPoint_Nb = 1
                            .LastPoint_Nb = NbPoints
                            ' Bounds come from the first and last points rather than a scan, so
                            ' they follow the order of the data.
                            .LowerX_Values_SI = .Values_SI(1, 1)
                            .LargerX_Values_SI = .Values_SI(1, NbPoints)
                            .LowerY_Values_SI = .Values_SI(2, 1)
                            .LargerY_Values_SI = .Values_SI(2, NbPoints)
                        End With

                        VAR_InfoProperties(Indice).LowerX_Values_SI = VAR_EditPoints(Indice).LowerX_Values_SI
                        VAR_InfoProperties(Indice).LargerX_Values_SI = VAR_EditPoints(Indice).LargerX_Values_SI
                    End With
                End If

                ' The corrected set is seeded separately and also copies row 3; it grows one point
                ' per pass, so three points give ReDim to (3,1), (3,2) and (3,3), with Preserve
                ' keeping the earlier points.
                If VAR_EditPoints_Cor(Indice).NbPoints = 0 Then
                    With VAR_DataPoints(Indice)
                        NbPoints = 0

                        For k = 1 To .NbPoints
                            NbPoints = NbPoints + 1
                            ReDim Preserve VAR_EditPoints_Cor(Indice).Values_SI(3, NbPoints)
                            VAR_EditPoints_Cor(Indice).NbPoints = NbPoints

                            VAR_EditPoints_Cor(Indice).Values_SI(1, NbPoints) = .Values_SI(1, k)
                            VAR_EditPoints_Cor(Indice).Values_SI(2, NbPoints) = .Values_SI(2, k)
                            VAR_EditPoints_Cor(Indice).Values_SI(3, NbPoints) = .Values_SI(3, k)
                        Next
                    End With
                End If
            End If
        Next


        ' The database menu is re-enabled only when its Tag marks it as available.
        If frmGEN_Main.mnuDataBase.Tag = "On" Then
            frmGEN_Main.mnuDataBase.Enabled = True
        End If
        frmGEN_Main.mnuNumerical.Enabled = True
        frmGEN_Main.mnuDisplayGraph.Enabled = True
        frmGEN_Main.Text = "PDOS - " + GEN_Info.NomProjet

        ' The flag is True only while the form is shown and cleared before it is activated and
        ' refreshed.
        Navigation.Flag_Initialization = True : frmPDOS_Home.Show()
        Navigation.Flag_Initialization = False : frmPDOS_Home.Activate()
        frmPDOS_Home.Actualise_Frames()
        Cursor.Current = Cursors.Default
        frmPDOS_Home.PDOS_Moteur()
        Cursor.Current = Cursors.Default

' Reached on normal completion too, since there is no Exit Sub; Err.Number is then 0 and no
' message appears. Only error 53 (file not found) gives a message; other errors end the sub
' silently.
ErrHandler:

        If Err.Number = 53 Then
            MsgBox("Program cannot run: board driver is not installed or cuttings_dll.dll is not present in the folder dll")
        End If

    End Sub

    '=================================================================================================
    Public Sub Select_MnuDisplayGraph_PDOS()

        Navigation.Flag_Initialization = True : frmPDOS_GraphTable_Selection.Show()
        Navigation.Flag_Initialization = False : frmPDOS_GraphTable_Selection.Actualise_Frames()
        frmPDOS_GraphTable_Selection.Activate()

    End Sub

    '=================================================================================================
    Public Sub Select_MnuNumerical_PDOS()

        Navigation.Flag_Initialization = True : frmPDOS_Parameters.Show()
        ' Refreshed before it is activated (Mono validates the activated child's first box).
        Navigation.Flag_Initialization = False : frmPDOS_Parameters.Actualise_Frames()
        frmPDOS_Parameters.Activate()
        ' Validation runs after activation and the frames are refreshed again to show its result.
        frmPDOS_Parameters.Validate_Renamed()
        frmPDOS_Parameters.Actualise_Frames()

    End Sub

    '=================================================================================================
    'Select_Moteur_PDOS

    Public Sub Select_Moteur_PDOS()

        frmPDOS_Home.PDOS_Moteur()

    End Sub

    '=================================================================================================
    Public Sub Select_Open_PDOS()

        ' An ASCII backup is read through the DAQ loader and then converted to PDOS raw channels;
        ' otherwise the normal PDOS open runs.
        If Navigation.Flag_ASCII_BackUp_File = True Then
            DAQopen_ASCII_BackUp()
            PDOSOpen_DarcyPress_RawChannel()
        Else
            PDOSOpen_Open()
        End If

    End Sub

    '=================================================================================================
    Public Sub Select_Print_PDOS()

        frmPDOS_Home.PDOS_Impression()

    End Sub

    '=================================================================================================
    'Select_Retour_DAQ_EndRecord_PDOS()

    Public Sub Select_Retour_DAQ_EndRecord_PDOS()

        ' A failing statement in one channel is skipped, and the remaining steps and channels
        ' still run.
        On Error Resume Next

        Dim NbPoints, Channel As Integer

        For Channel = 1 To 4

            Select Case Channel

                ' Channel 1 goes to slot 2, channel 2 to slot 5, channels 3 and 4 to slots 3 and
                ' 4; the recorded data is read from slot Channel + 12, so channel 2 copies slot 14
                ' into slot 5.
                Case 1 : Indice = Channel + 1
                Case 2 : Indice = Channel + 3
                Case 3 To 4 : Indice = Channel
            End Select

            If DAQ_Misc.Channel(Channel).Record = True Then
                NbPoints = VAR_DataPoints(Channel + 12).NbPoints
                ' A recorded channel with an empty source leaves the target slot's earlier data in
                ' place.
                If NbPoints > 0 Then
                    ReDim VAR_DataPoints(Indice).Values_SI(3, NbPoints)
                    VAR_DataPoints(Indice).NbPoints = NbPoints
                    ' The clone replaces the array just sized by ReDim, so the target takes the
                    ' source's shape.
                    VAR_DataPoints(Indice).Values_SI = VAR_DataPoints(Channel + 12).Values_SI.Clone
                End If
            Else
                ' A channel not recorded empties its target slot.
                VAR_DataPoints(Indice).NbPoints = 0
            End If

            ' These steps run once per channel with Indice on that channel's slot, and the fit
            ' type is forced to linear before the fit.
            GEN_DataPoints_to_EditPoints()
            Actualisation_EditPoints()

            VAR_InfoProperties(Indice).Analytical_Type = "linear"

            GEN_CalculFit_Fit()

        Next

        ' The engine runs once, after all four channels are updated.
        frmPDOS_Home.PDOS_Moteur()

    End Sub

    '=================================================================================================
    Public Sub Select_Retour_DataPoints_PDOS()

        frmPDOS_Home.PDOS_retour_Datapoints()

    End Sub

    '=================================================================================================
    Public Sub Select_Retour_Fluid_PDOS()

        ' The working fluid is replaced by a copy of Fluid_Gen.
        Fluid = Fluid_Gen.Clone()

    End Sub

    '=================================================================================================
    Public Sub Select_Retour_GraphUnload_PDOS()

        frmPDOS_Home.Actualise_Frames()
        ' The graph-table selection form is refreshed only when it is visible.
        If Navigation.Feuille_Visible(FORM_PERM_PDOS_GRAPHTABLE_SELECTION) = True Then frmPDOS_GraphTable_Selection.Actualise_Frames()

    End Sub

    '=================================================================================================
    Public Sub Select_Retour_LEDUnload_PDOS()

        If Navigation.Feuille_Visible(FORM_PERM_PDOS_GRAPHTABLE_SELECTION) = True Then frmPDOS_GraphTable_Selection.Actualise_Frames()

    End Sub

    '=================================================================================================
    Public Sub Select_Save_PDOS()

        ' A recording still in progress is first folded into the data slots so the save includes
        ' it.
        If DAQ.Record_Record = True Then Select_Retour_DAQ_EndRecord_PDOS()

        PDOSSave_Save()

        ' The DAQ home form is rebuilt only when it is visible and the save was a Save As.
        If Navigation.Feuille_Visible(FORM_DAQ_HOME) = True And Navigation.Flag_SaveAs = True Then
            frmDAQ_home.DAQ_Init_Feuille()
            frmDAQ_home.Actualise_Frames()
        End If

    End Sub

    '=================================================================================================
    Public Sub Select_ValeursParDefault_PDOS()

        ' GEN_IndexMax is set before the generic defaults run, then the PDOS defaults are applied
        ' on top.
        GEN_IndexMax = 18
        GEN_ValeursParDefault()
        PDOS_ValeursParDefault()

    End Sub

End Module
