' Refreshes the experiment-type form from the shared flow settings in TPF_defaut.TPF_flow. Each
' Actualise_Frames_* routine fills in defaults for empty units or choices, turns stored SI values
' into the display unit by dividing by GEN_Units.Factor_Unit, and formats them with the stored
' format string, which is also put in the box's AccessibleDescription. Actualise_Placement_Control
' then stacks the visible group boxes in columns through Calcul_Frame_Position and sizes the
' window, while Affichage_Images swaps in the diagram for the experiment type. Validate_Renamed
' chains validation with these refreshes and flags the navigation and simulation state as
' modified. With Option Compare Text, the string tests on units, types and sub-categories ignore
' case.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTPF_Exper_Type
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the centrifuge frame. Defaults are written back into TPF_flow, so later readers see
    ''' them too; with On Error Resume Next, a failing conversion or selection skips only that
    ''' statement.
    ''' </summary>
    Private Sub Actualise_Frames_Centri()

        Dim I As Integer
        Dim P As Integer
        Dim Trouve As Boolean
        On Error Resume Next

        With TPF_defaut.TPF_flow
            ' A zero free level counts as unset: "top" takes the minimum radius, "bottom" the
            ' maximum radius, and any other type leaves it at zero.
            If .Centri_FreeLevel_SI = 0 Then
                Select Case TPF_defaut.TPF_flow.CentriType
                    Case "top"
                        .Centri_FreeLevel_SI = .Centri_RadiusMin_SI
                    Case "bottom"
                        .Centri_FreeLevel_SI = .Centri_RadiusMax_SI
                End Select
            End If

            ' An empty choice becomes "Rmin". A value other than the three names checks none of
            ' the buttons here, so they keep their previous state.
            If .Centri_InputRadius = vbNullString Then
                .Centri_InputRadius = "Rmin"
            End If
            Select Case .Centri_InputRadius
                Case "Rmin"
                    optionR_InputRadius(0).Checked = True
                Case "Rmax"
                    optionR_InputRadius(1).Checked = True
                Case "Ravg"
                    optionR_InputRadius(2).Checked = True
            End Select

            ' Only the radius box whose option is checked gets the writable colour; the other two
            ' get the read-only colour.
            For I = 0 To 2
                If optionR_InputRadius(I).Checked Then
                    txtCentri_InputRadius(I).BackColor = GEN_definitions.Color_Write
                Else
                    txtCentri_InputRadius(I).BackColor = GEN_definitions.Color_Read_Only
                End If
            Next I

            If .Centri_L_Unit = vbNullString Then
                .Centri_L_Unit = "cm"
            End If
            cboLength_Unit.Text = .Centri_L_Unit

            ' Display value = SI value / unit factor; if the factor for "cm" is 0.01, a stored
            ' 0.05 shows as 5 in the stored format.
            Value = .Centri_RadiusMin_SI / GEN_Units.Factor_Unit("length", .Centri_L_Unit)
            txtCentri_InputRadius(0).Text = VB.Format(Value, .Centri_RadiusMin_F)
            txtCentri_InputRadius(0).AccessibleDescription = .Centri_RadiusMin_F

            Value = .Centri_RadiusMax_SI / GEN_Units.Factor_Unit("length", .Centri_L_Unit)
            txtCentri_InputRadius(1).Text = VB.Format(Value, .Centri_RadiusMax_F)
            txtCentri_InputRadius(1).AccessibleDescription = .Centri_RadiusMax_F

            Value = .Centri_Radius_SI / GEN_Units.Factor_Unit("length", .Centri_L_Unit)
            txtCentri_InputRadius(2).Text = VB.Format(Value, .Centri_Radius_F)
            txtCentri_InputRadius(2).AccessibleDescription = .Centri_Radius_F

            Value = .Centri_FreeLevel_SI / GEN_Units.Factor_Unit("length", .Centri_L_Unit)
            txtCentri_FreeLevel.Text = VB.Format(Value, .Centri_FreeLevel_F)
            txtCentri_FreeLevel.AccessibleDescription = .Centri_FreeLevel_F

            Value = .Centri_Plaque_SI / GEN_Units.Factor_Unit("length", .Centri_L_Unit)
            txtCentri_Plaque.Text = VB.Format(Value, .Centri_Plaque_F)
            txtCentri_Plaque.AccessibleDescription = .Centri_Plaque_F

            If .Centri_ExternalPressure_U = vbNullString Then
                .Centri_ExternalPressure_U = "bar"
            End If
            cbocentriExternalPressure_U.Text = .Centri_ExternalPressure_U

            Value = .Centri_ExternalPressure_SI / GEN_Units.Factor_Unit("pressure", .Centri_ExternalPressure_U)
            txtCentriExternalPressure.Text = VB.Format(Value, .Centri_ExternalPressure_F)
            txtCentriExternalPressure.AccessibleDescription = .Centri_ExternalPressure_F

            ' b has no unit and is formatted directly, with no conversion.
            txtCentri_b.Text = VB.Format(.Centri_b, .Centri_b_F)
            txtCentri_b.AccessibleDescription = .Centri_b_F

            ' The tube diameter row is shown only for the CentriVinci sub-category; label 0's
            ' visibility then drives the text box and unit combo.
            lblCentri_DAQ(0).Visible = GEN_Defaut.GEN_Info.SousCategorie = "CentriVinci"

            txtCentri_DAQ_TubeDiameter.Visible = lblCentri_DAQ(0).Visible
            cbocentri_DAQ_TubeDiameter_U.Visible = lblCentri_DAQ(0).Visible

            If .Centri_TubeDiameter_U = vbNullString Then
                .Centri_TubeDiameter_U = "mm"
            End If
            cbocentri_DAQ_TubeDiameter_U.Text = .Centri_TubeDiameter_U
            Value = .Centri_TubeDiameter_SI / GEN_Units.Factor_Unit("length", .Centri_TubeDiameter_U)
            txtCentri_DAQ_TubeDiameter.Text = VB.Format(Value, .Centri_TubeDiameter_F)
            txtCentri_DAQ_TubeDiameter.AccessibleDescription = .Centri_TubeDiameter_F

            ' With the diameter row hidden, the rows below move up: label 1 takes label 0's place,
            ' each further row sits 20/3 below the previous one (rounded on assignment to Top),
            ' and the frame ends just under the directory button.
            If lblCentri_DAQ(0).Visible = False Then
                With lblCentri_DAQ(0)
                    lblCentri_DAQ(1).Top = .Top
                    lblCentri_DAQ(3).Top = .Top + .Height + 20 / 3
                End With
                lblCentri_DAQ(4).Top = lblCentri_DAQ(3).Top
                With cboCentri_DAQ_Speed_Cor_U
                    .Top = lblCentri_DAQ(3).Top - 4
                    cboCentri_DAQ_dX_Cor_U.Top = .Top
                    cmdCentri_DAQ_Directory.Top = .Top + .Height + 20 / 3
                End With
                With cmdCentri_DAQ_Directory
                    cboCentri_DAQ_Cor_Files.Top = .Top
                    lblCentri_DAQ(2).Top = .Top + 4
                    FrameCentri_DAQ.Height = .Top + .Height + 20 / 3
                End With
            End If

            Select Case GEN_Defaut.GEN_Info.SousCategorie

                Case "CentriDAQ", "CentriVinci"

                    ' Godet_Nb picks which entry of File_CorShort should be selected.
                    P = TPF_Centri_DAQ_Misc.CentriDAQ_Data.Godet_Nb

                    ' Lists the .dat files found in Dir_Cor into the combo before the stored name
                    ' is searched for.
                    GEN_combos.GEN_Combo_File_List(cboCentri_DAQ_Cor_Files, TPF_Centri_DAQ_Misc.CentriDAQ_Data.Dir_Cor, "*.dat")

                    With cboCentri_DAQ_Cor_Files
                        For I = 0 To .Items.Count - 1
                            If cboCentri_DAQ_Cor_Files.Items.Item(I) = TPF_Centri_DAQ_Misc.CentriDAQ_Data.File_CorShort(P) Then
                                .SelectedIndex = I
                                Trouve = True
                                Exit For
                            End If
                        Next I
                        ' With no match, a non-empty stored name is added as a "file not
                        ' available" entry and selected, so it stays visible. An empty name
                        ' selects the first item; on an empty list that statement fails and is
                        ' skipped.
                        If Trouve = False Then
                            If TPF_Centri_DAQ_Misc.CentriDAQ_Data.File_CorShort(P) <> vbNullString Then
                                .Items.Insert(.Items.Count, "file not available: " & TPF_Centri_DAQ_Misc.CentriDAQ_Data.File_CorShort(P))
                                .SelectedIndex = .Items.Count - 1
                            Else
                                .SelectedIndex = 0
                            End If

                        End If
                    End With

                    cboCentri_DAQ_Speed_Cor_U.Text = TPF_Centri_DAQ_Misc.CentriDAQ_Data.Speed_Cor_U
                    cboCentri_DAQ_dX_Cor_U.Text = TPF_Centri_DAQ_Misc.CentriDAQ_Data.dX_Cor_U

            End Select

        End With

    End Sub
    ''' <summary>
    ''' Labels the outlet options with the current reference and non-reference fluid names, then
    ''' checks each option whose stored value matches. An unknown outlet subtype leaves every outlet
    ''' option unchecked.
    ''' </summary>
    Private Sub Actualise_Frames_Custom_Out()

        On Error Resume Next

        optionExit_RefFluid.Text = GEN_Defaut.RefFluid.Name
        optionExit_NonRefFluid.Text = GEN_Defaut.NonRefFluid.Name

        optionOutlet_QnPr.Text = "imposed pressure: " & GEN_Defaut.RefFluid.Name
        lblOutlet_QnPr.Text = "no flow: " & GEN_Defaut.NonRefFluid.Name

        optionOutlet_PnQr.Text = "imposed pressure: " & GEN_Defaut.NonRefFluid.Name
        lblOutlet_PnQr.Text = "no flow: " & GEN_Defaut.RefFluid.Name

        With TPF_defaut.TPF_flow
            optionExit_RefFluid.Checked = (.ExitFluid = GEN_Defaut.RefFluid.Name)
            optionExit_NonRefFluid.Checked = (.ExitFluid = GEN_Defaut.NonRefFluid.Name)

            optionOutlet_Free.Checked = (.ExperimentSousType_Out = "FreeSurface")
            ' The exit-fluid choice is enabled only when the free-surface outlet is checked.
            optionExit_RefFluid.Enabled = optionOutlet_Free.Checked
            optionExit_NonRefFluid.Enabled = optionOutlet_Free.Checked
            optionOutlet_QnPr.Checked = (.ExperimentSousType_Out = "QnPr")
            optionOutlet_PnQr.Checked = (.ExperimentSousType_Out = "PnQr")
            OptionOutlet_Hybrid.Checked = (.ExperimentSousType_Out = "hybrid")

            ' The hybrid outlet option is shown for one login value only and hidden for every
            ' other login.
            Select Case GEN_Definitions.Company.Login
                Case "TALRIVIK"
                    OptionOutlet_Hybrid.Visible = True
                Case Else
                    OptionOutlet_Hybrid.Visible = False
            End Select

        End With


    End Sub

    ''' <summary>
    ''' Always shows the porous plate frame. Indices 0 and 1 of the length and permeability arrays
    ''' share one unit combo per quantity, defaulting to "cm" and "mdarcy".
    ''' </summary>
    Private Sub Actualise_Frames_PorousPlate()

        Dim I As Int16
        On Error Resume Next

        FramePorousPlate.Visible = True
        ' The checkbox mirrors the sample's Heterogeneity_Pc flag.
        CheckBoxEnterPcCurvesForEachPorousPlates.Checked = GEN_Defaut.Sample.Heterogeneity_Pc

        With TPF_defaut.TPF_flow

            cboPorousPlate_Type.Text = .PorousPlate_Type

            If .PorousPlate_Length_U = vbNullString Then
                .PorousPlate_Length_U = "cm"
            End If
            cboPorousPlate_Unit(0).Text = .PorousPlate_Length_U
            For I = 0 To 1
                Value = .PorousPlate_Length_SI(I) / GEN_Units.Factor_Unit("length", .PorousPlate_Length_U)
                txtPorousPlate_L(I).Text = VB.Format(Value, .PorousPlate_Length_F(I))
                txtPorousPlate_L(I).AccessibleDescription = .PorousPlate_Length_F(I)
            Next I

            If .PorousPlate_Perm_U = vbNullString Then
                .PorousPlate_Perm_U = "mdarcy"
            End If
            cboPorousPlate_Unit(1).Text = .PorousPlate_Perm_U
            For I = 0 To 1
                Value = .PorousPlate_Perm_SI(I) / GEN_Units.Factor_Unit("permeability", .PorousPlate_Perm_U)
                txtPorousPlate_Perm(I).Text = VB.Format(Value, .PorousPlate_Perm_F(I))
                txtPorousPlate_Perm(I).AccessibleDescription = .PorousPlate_Perm_F(I)
            Next I

        End With

    End Sub

    ''' <summary>
    ''' Lays out the visible frames in columns below the fixed header frames and sizes the window to
    ''' the deepest column. Window redraw is locked for the whole layout and unlocked with 0 at the
    ''' end.
    ''' </summary>
    Private Sub Actualise_Placement_Control()

        Dim FrmTop As Integer
        Dim FrmLeft As Integer
        Dim FrmMaxBottom As Integer
        Const FrmTopOrigin As Integer = 23

        LockWindowUpdate(Me.Handle.ToInt32)

        ' For Centri, only the displacement frame goes first, directly under the picture. Other
        ' types build a left column under frameExperimentType, then record its bottom plus 6 in
        ' FrmMaxBottom and restart a second column under the picture.
        Select Case Feuille_Type
            Case "Centri"
                pictAffichage.Left = 8
                FrmTop = pictAffichage.Top + pictAffichage.Height + 3
                FrmLeft = pictAffichage.Left
                Calcul_Frame_Position(frameDisplacementType, FrmTop, FrmLeft)
            Case Else
                'Type Porous Plate and Drainage
                FrmTop = frameExperimentType.Top + frameExperimentType.Height + 3
                FrmLeft = frameExperimentType.Left
                Calcul_Frame_Position(frameDisplacementType, FrmTop, FrmLeft)
                Calcul_Frame_Position(frameInjection_Ref, FrmTop, FrmLeft)
                Calcul_Frame_Position(frameInjection_NonRef, FrmTop, FrmLeft)
                Calcul_Frame_Position(frameCustom_Out, FrmTop, FrmLeft)
                Calcul_Frame_Position(FramePressureSensor, FrmTop, FrmLeft)
                If TPF_defaut.TPF_flow.ExperimentType = "PorousPlate" Then
                    Calcul_Frame_Position(FrameElectrical, FrmTop, FrmLeft)
                End If
                FrmMaxBottom = FrmTop + 6
                FrmTop = pictAffichage.Top + pictAffichage.Height + 3
                FrmLeft = pictAffichage.Left
        End Select

        ' In the Centri case these frames continue the column under the displacement frame;
        ' otherwise they open the second column.
        Calcul_Frame_Position(FramePatm, FrmTop, FrmLeft)
        Calcul_Frame_Position(frameSaturation, FrmTop, FrmLeft)

        With TPF_defaut.TPF_flow
            ' For porous plate, the electrical frame sits in the left column and the immobile
            ' saturation frame in the third; for other types both go here.
            If .ExperimentType <> "PorousPlate" Then
                Calcul_Frame_Position(FrameSatImmobile, FrmTop, FrmLeft)
                Calcul_Frame_Position(FrameElectrical, FrmTop, FrmLeft)
            End If
            Calcul_Frame_Position(frameEOR, FrmTop, FrmLeft)

            Calcul_Frame_Position(frameResistances, FrmTop, FrmLeft)
            Calcul_Frame_Position(FramePorousPlate, FrmTop, FrmLeft)
            Calcul_Frame_Position(FrameCentri_DAQ, FrmTop, FrmLeft)

            ' FrmMaxBottom keeps the deepest column bottom so far, plus a 6 margin.
            If FrmMaxBottom < FrmTop + 6 Then FrmMaxBottom = FrmTop + 6

            FrmTop = pictAffichage.Top + pictAffichage.Height + 3
            ' The third column starts under the picture, to the right of wherever FramePatm was
            ' placed.
            FrmLeft = FramePatm.Left + FramePatm.Width + 3

            Calcul_Frame_Position(frameGravity, FrmTop, FrmLeft)
            Calcul_Frame_Position(frameExternalPressure, FrmTop, FrmLeft)
            Calcul_Frame_Position(FrameExternalPressure_Hybrid, FrmTop, FrmLeft)
            If .ExperimentType = "PorousPlate" Then
                Calcul_Frame_Position(FrameSatImmobile, FrmTop, FrmLeft)
            End If

            Calcul_Frame_Position(frameCentri, FrmTop, FrmLeft)
            Calcul_Frame_Position(frameDeadVolumeOutlet, FrmTop, FrmLeft)
            If FrmMaxBottom < FrmTop + 20 / 3 Then FrmMaxBottom = FrmTop + 6
        End With

        ' Width reaches 30 past the picture's right edge; height is 23 + deepest bottom + 15, so a
        ' bottom of 400 gives 438 before CalculateWindowHeight runs.
        Me.SetBounds(Me.Left, Me.Top, pictAffichage.Left + pictAffichage.Width + 30, FrmTopOrigin + FrmMaxBottom + 15)

        CalculateWindowHeight()
        LockWindowUpdate(0)

    End Sub

    ''' <summary>
    ''' An empty type leaves the picture untouched. Otherwise it is first reset to the blank image,
    ''' so "customized" and any unlisted type show blank. Each listed type has a helper form draw
    ''' its diagram, and that form's image is copied.
    ''' </summary>
    Private Sub Affichage_Images()
        'IMAGES

        If TPF_defaut.TPF_flow.ExperimentType = vbNullString Then Exit Sub

        With pictAffichage
            .Image = Nothing
            .Image = Me.pictBlanc.Image
            Select Case TPF_defaut.TPF_flow.ExperimentType
                Case "customized"
                    Exit Sub
                Case "KrUSS"
                    frmTPF_Exper_images_Kr.Affiche_KrUSS()
                    .Image = frmTPF_Exper_images_Kr.PictBoxKr.Image
                Case "KrSS"
                    frmTPF_Exper_images_Kr.Affiche_KrSS()
                    .Image = frmTPF_Exper_images_Kr.PictBoxKr.Image
                Case "SDM_Pos"
                    frmTPF_Exper_Images_SDM.Affiche_SDM_Pos()
                    .Image = frmTPF_Exper_Images_SDM.PictBoxSDM.Image
                Case "SDM_Neg"
                    frmTPF_Exper_Images_SDM.Affiche_SDM_Neg()
                    .Image = frmTPF_Exper_Images_SDM.PictBoxSDM.Image
                Case "spontaneous"
                    frmTPF_Exper_Images_Spont.Affiche_Spontaneous()
                    .Image = frmTPF_Exper_Images_Spont.PictSpontaneous.Image
                Case "gravity"
                    frmTPF_Exper_Images_Gravity.Affiche_Gravity()
                    .Image = frmTPF_Exper_Images_Gravity.PictGravity.Image
                Case "centri"
                    frmTPF_Exper_Images_Centri.Affiche_Centri()
                    .Image = frmTPF_Exper_Images_Centri.PictCentri.Image
                Case "PorousPlate"
                    frmTPF_Exper_Images_PorousPlate.Affiche_PorousPlate()
                    .Image = frmTPF_Exper_Images_PorousPlate.PictPorousPlate.Image

            End Select

        End With

    End Sub

    ''' <summary>
    ''' Hidden frames are skipped and take no space. A visible frame is moved to (FrmLeft, FrmTop)
    ''' at its own size, and FrmTop advances by its height plus 3, so top 100 and height 50 put the
    ''' next frame at 153. FrmLeft is never changed here.
    ''' </summary>
    Private Sub Calcul_Frame_Position(ByRef frm As GroupBox, ByRef FrmTop As Single, ByRef FrmLeft As Single)

        'CALCUL DES COORDONNEES D'AFFICHAGE DES FRAMES

        If frm.Visible Then
            frm.SetBounds(FrmLeft, FrmTop, frm.Width, frm.Height)
            FrmTop = FrmTop + frm.Height + 3
        End If
    End Sub

    ''' <summary>
    ''' Runs parameter and type validation before the format and frame refresh, then raises the
    ''' modified flags so navigation and simulation pick up the change.
    ''' </summary>
    Public Sub Validate_Renamed()

        Dim Control As Boolean = False

        Validate_parameters()
        Validate_type()
        Actualise_Format()
        Actualise_Frames()

        GEN_Defaut.Navigation.Modif_ExperimentType = True
        GEN_Defaut.Navigation.Feuille_Focus = FORM_TPF_Exper_Type
        GEN_Defaut.Navigation.Modif = True
        TPF_Defaut.TPF_Simul.Modif = True

        ' Retour_centriExperiment is true only for the duration of the Select_Moteur call and is
        ' cleared right after it.
        GEN_Defaut.Navigation.Retour_centriExperiment = True
        GEN_Selection_FULL.Select_Moteur()
        GEN_Defaut.Navigation.Retour_centriExperiment = False

    End Sub

End Class
