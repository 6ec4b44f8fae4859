' Fills this parameters form from the enhanced oil recovery settings in TPF_EOR and sends user
' actions back to shared program state. Actualise_Frames enables controls by their Tag, shows the
' data-point group box for the current EOR type, converts stored SI values into each chosen unit
' for display, and sets the option buttons, fit type and EOR type combo. It raises
' Navigation.Flag_ActualiseFrames while it writes to controls, and the change handlers test that
' flag so a refresh does not set off validation. The button handlers use Search_Indice to pick the
' current data entry, change the VAR_ arrays and Navigation flags, and then pass control to
' TPF_Moteur or the GEN_ routines. Key handlers copy the pressed key and modifier state into
' Navigation. Option Compare Text makes every string comparison here case-insensitive, including
' Tag checks, empty-unit checks and combo text matches.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTPF_Parameters_EOR
    Inherits System.Windows.Forms.Form

    Public Sub Actualise_Frames()
        ' This must be set before any combo Text is written below, because each write can raise
        ' SelectedIndexChanged. With the flag set, those handlers skip Validate_Renamed. It is
        ' cleared again only at the end of the Sub.
        Navigation.Flag_ActualiseFrames = True

        ' Only the form's direct child controls are visited; controls nested inside containers are
        ' not reached by this loop.
        For Each control_Renamed As System.Windows.Forms.Control In Me.Controls
            Dim Acces_Option As Boolean
            ' A control tagged "APS" or "HS_LS" is enabled only when its tag equals the current
            ' EOR type. Any other tag, or none, leaves the control enabled. For example, with
            ' EOR_Type "APS", controls tagged "HS_LS" are disabled.
            Select Case control_Renamed.Tag
                Case "APS", "HS_LS"
                    Acces_Option = (control_Renamed.Tag = TPF_EOR.EOR_Type)
                Case Else
                    Acces_Option = True
            End Select

            ' Group boxes keep their own Enabled state, except the one named FrameLangmuir, which
            ' takes the computed value; every other control is set directly.
            If TypeOf control_Renamed Is System.Windows.Forms.GroupBox Then
                If control_Renamed.Name = "FrameLangmuir" Then
                    For Each cntrl As Control In control_Renamed.Controls
                        control_Renamed.Enabled = Acces_Option
                    Next cntrl

                End If
            Else
                control_Renamed.Enabled = Acces_Option
            End If
        Next control_Renamed

        ' Exactly one data-point group box is shown when EOR_Type is "APS" or "HS_LS"; with any
        ' other value, both are hidden.
        GroupBoxDataPoint_APS.Visible = (TPF_EOR.EOR_Type = "APS")
        GroupBoxDataPoint_HS_LS.Visible = (TPF_EOR.EOR_Type = "HS_LS")

        With TPF_EOR

            ' Indices 0, 1 and 2 hold the alkali, surfactant and polymer values, and index 3 holds
            ' salinity, used only for C_initial. Values are stored in SI, so the display value is
            ' the SI value divided by Factor_Unit for the chosen unit. For example, an SI value of
            ' 0.5 with a factor of 0.001 displays as 500, formatted with the matching _F string.
            ' An empty unit is replaced by a default and written back into TPF_EOR, so a refresh
            ' also fills in missing units.
            I = 0
            If .Cmax_U(I) = "" Then .Cmax_U(I) = "mg/g"
            cboCmax_Alkali_U.Text = .Cmax_U(I)
            txtCmax_Alkali.Text = VB.Format(.Cmax_SI(I) / Factor_Unit("mass_fraction", .Cmax_U(I)), .Cmax_F(I))
            ' The format string is kept on the text box, so each field carries the number format
            ' it was displayed with.
            txtCmax_Alkali.AccessibleDescription = .Cmax_F(I)
            If .b_U(I) = "" Then .b_U(I) = "m3/Kg"
            cbob_Alkali_U.Text = .b_U(I)
            txtb_Alkali.Text = VB.Format(.b_SI(I) / Factor_Unit("inverse_concentration", .b_U(I)), .b_F(I))
            txtb_Alkali.AccessibleDescription = .b_F(I)
            If .C_initial_U(I) = "" Then .C_initial_U(I) = "g/l"
            cboC_initial_Alkali_U.Text = .C_initial_U(I)
            txtC_initial_Alkali.Text = VB.Format(.C_initial_SI(I) / Factor_Unit("concentration", .C_initial_U(I)), .C_initial_F(I))
            txtC_initial_Alkali.AccessibleDescription = .C_initial_F(I)

            I = 1
            If .Cmax_U(I) = "" Then .Cmax_U(I) = "mg/g"
            cboCmax_Surfactant_U.Text = .Cmax_U(I)
            txtCmax_Surfactant.Text = VB.Format(.Cmax_SI(I) / Factor_Unit("mass_fraction", .Cmax_U(I)), .Cmax_F(I))
            txtCmax_Surfactant.AccessibleDescription = .Cmax_F(I)
            If .b_U(I) = "" Then .b_U(I) = "m3/Kg"
            cbob_Surfactant_U.Text = .b_U(I)
            txtb_Surfactant.Text = VB.Format(.b_SI(I) / Factor_Unit("inverse_concentration", .b_U(I)), .b_F(I))
            txtb_Surfactant.AccessibleDescription = .b_F(I)
            If .C_initial_U(I) = "" Then .C_initial_U(I) = "g/l"
            cboC_initial_Surfactant_U.Text = .C_initial_U(I)
            txtC_initial_Surfactant.Text = VB.Format(.C_initial_SI(I) / Factor_Unit("concentration", .C_initial_U(I)), .C_initial_F(I))
            txtC_initial_Surfactant.AccessibleDescription = .C_initial_F(I)

            I = 2
            If .Cmax_U(I) = "" Then .Cmax_U(I) = "mg/g"
            cboCmax_Polymer_U.Text = .Cmax_U(I)
            txtCmax_Polymer.Text = VB.Format(.Cmax_SI(I) / Factor_Unit("mass_fraction", .Cmax_U(I)), .Cmax_F(I))
            txtCmax_Polymer.AccessibleDescription = .Cmax_F(I)
            If .b_U(I) = "" Then .b_U(I) = "m3/Kg"
            cbob_Polymer_U.Text = .b_U(I)
            txtb_Polymer.Text = VB.Format(.b_SI(I) / Factor_Unit("inverse_concentration", .b_U(I)), .b_F(I))
            txtb_Polymer.AccessibleDescription = .b_F(I)
            If .C_initial_U(I) = "" Then .C_initial_U(I) = "g/l"
            cboC_initial_Polymer_U.Text = .C_initial_U(I)
            txtC_initial_Polymer.Text = VB.Format(.C_initial_SI(I) / Factor_Unit("concentration", .C_initial_U(I)), .C_initial_F(I))
            txtC_initial_Polymer.AccessibleDescription = .C_initial_F(I)

            ' Rock density, IFT, low salinity and high salinity are single values rather than
            ' arrays, but they follow the same default-unit, divide and format pattern.
            If .Rho_s_U = "" Then .Rho_s_U = "g/l"
            cboRock_Density_U.Text = .Rho_s_U
            txtRock_Density.Text = VB.Format(.Rho_s_SI / Factor_Unit("density", .Rho_s_U), .Rho_s_F)
            txtRock_Density.AccessibleDescription = .Rho_s_F

            If .Pc_IFT_U = "" Then .Pc_IFT_U = "mN/m"
            cboPc_IFT_U.Text = .Pc_IFT_U
            txtPc_IFT.Text = VB.Format(.Pc_IFT_SI / Factor_Unit("IFT", .Pc_IFT_U), .Pc_IFT_F)
            txtPc_IFT.AccessibleDescription = .Pc_IFT_F

            ' Fex(2) is shown as stored, with no unit conversion. Only element 2 of Fex is read
            ' here.
            txtVolume_exclusion.Text = VB.Format(.Fex(2), .Fex_F(2))
            txtVolume_exclusion.AccessibleDescription = .Fex_F(2)

            I = 3
            If .C_initial_U(I) = "" Then .C_initial_U(I) = "g/l"
            cboC_initial_Salinity_U.Text = .C_initial_U(I)
            txtC_initial_Salinity.Text = VB.Format(.C_initial_SI(I) / Factor_Unit("concentration", .C_initial_U(I)), .C_initial_F(I))
            txtC_initial_Salinity.AccessibleDescription = .C_initial_F(I)

            If .LS_U = "" Then .LS_U = "g/l"
            cboLS_U.Text = .LS_U
            txtLS.Text = VB.Format(.LS_SI / Factor_Unit("concentration", .LS_U), .LS_F)
            txtLS.AccessibleDescription = .LS_F

            If .HS_U = "" Then .HS_U = "g/l"
            cboHS_U.Text = .HS_U
            txtHS.Text = VB.Format(.HS_SI / Factor_Unit("concentration", .HS_U), .HS_F)
            txtHS.AccessibleDescription = .HS_F

        End With

        ' Each call passes a numeric identifier, an option button and a label. Labels are built
        ' from the current reference and non-reference fluid names, and Nothing is passed where no
        ' label is given.
        Actualise_OptionButton(68, optionViscosity_NonRefFluid, NonRefFluid.Name & " viscosity(Cp)")
        Actualise_OptionButton(69, optionViscosity_RefFluid, RefFluid.Name & " viscosity(Cp)")
        Actualise_OptionButton(70, optionIFT, Nothing)
        Actualise_OptionButton(71, optionDesaturationCurve, Nothing)
        Actualise_OptionButton(72, optionKrmax_NonRef, NonRefFluid.Name & " Kr max(Log10(Nc))")
        Actualise_OptionButton(73, optionKrmax_Ref, RefFluid.Name & " Kr max(Log10(Nc))")
        Actualise_OptionButton(74, optionReductionFactor, Nothing)
        Actualise_OptionButton(75, optionKrLSRef, RefFluid.Name & " Kr")
        Actualise_OptionButton(76, optionKrHSRef, Nothing)
        Actualise_OptionButton(77, optionKrLSNonRef, NonRefFluid.Name & " Kr")
        Actualise_OptionButton(78, optionKrHSNonRef, Nothing)
        Actualise_OptionButton(80, optionPcLS, Nothing)
        Actualise_OptionButton(81, optionPcHS, Nothing)
        Actualise_OptionButton(83, optionWeightKrRef, RefFluid.Name & " Kr")
        Actualise_OptionButton(84, optionWeightKrNonRef, NonRefFluid.Name & " Kr")
        Actualise_OptionButton(85, optionWeightPc, Nothing)
        Actualise_OptionButton(87, optionViscosity_vs_Salinity, RefFluid.Name & " viscosity(Salinity)")

        ' The fit type shown belongs to the data entry currently selected by Indice.
        cboFit_Type.Text = VAR_InfoProperties(Indice).Analytical_Type

        With Me
            ' The stored EOR type is mapped to a combo item by position: "HS_LS" selects item 1,
            ' and any other value, including empty, selects item 0. Because the flag is still set,
            ' cboEOR_Type_SelectedIndexChanged returns at once.
            Select Case TPF_EOR.EOR_Type
                Case "HS_LS" : .cboEOR_Type.Text = .cboEOR_Type.Items.Item(1)
                Case Else : .cboEOR_Type.Text = .cboEOR_Type.Items.Item(0)
            End Select
        End With

        Navigation.Flag_ActualiseFrames = False

    End Sub

    Private Sub cbob_Alkali_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbob_Alkali_U.SelectedIndexChanged
        ' Every unit combo handler follows this pattern: a user change revalidates the form, while
        ' a change made by Actualise_Frames is ignored.
        If Not Navigation.Flag_ActualiseFrames Then
            Validate_Renamed()
        End If
    End Sub

    Private Sub cbob_Polymer_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbob_Polymer_U.SelectedIndexChanged
        If Not Navigation.Flag_ActualiseFrames Then
            Validate_Renamed()
        End If
    End Sub

    Private Sub cbob_Surfactant_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbob_Surfactant_U.SelectedIndexChanged
        If Not Navigation.Flag_ActualiseFrames Then
            Validate_Renamed()
        End If
    End Sub

    Private Sub cboC_initial_Alkali_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboC_initial_Alkali_U.SelectedIndexChanged
        If Not Navigation.Flag_ActualiseFrames Then
            Validate_Renamed()
        End If
    End Sub

    Private Sub cboC_initial_Polymer_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboC_initial_Polymer_U.SelectedIndexChanged
        If Not Navigation.Flag_ActualiseFrames Then
            Validate_Renamed()
        End If
    End Sub

    Private Sub cboC_initial_Surfactant_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboC_initial_Surfactant_U.SelectedIndexChanged
        If Not Navigation.Flag_ActualiseFrames Then
            Validate_Renamed()
        End If
    End Sub

    Private Sub cboCmax_Alkali_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCmax_Alkali_U.SelectedIndexChanged
        If Not Navigation.Flag_ActualiseFrames Then
            Validate_Renamed()
        End If
    End Sub

    Private Sub cboCmax_Polymer_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCmax_Polymer_U.SelectedIndexChanged
        If Not Navigation.Flag_ActualiseFrames Then
            Validate_Renamed()
        End If
    End Sub

    Private Sub cboCmax_Surfactant_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCmax_Surfactant_U.SelectedIndexChanged
        If Not Navigation.Flag_ActualiseFrames Then
            Validate_Renamed()
        End If
    End Sub

    Private Sub cboLS_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLS_U.SelectedIndexChanged
        If Not Navigation.Flag_ActualiseFrames Then
            Validate_Renamed()
        End If
    End Sub

    ''' <summary>
    ''' This one handler serves both the initial salinity unit combo and the high salinity unit
    ''' combo.
    ''' </summary>
    Private Sub cboHS_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboC_initial_Salinity_U.SelectedIndexChanged, cboHS_U.SelectedIndexChanged
        If Not Navigation.Flag_ActualiseFrames Then
            Validate_Renamed()
        End If
    End Sub

    Private Sub cboPc_IFT_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPc_IFT_U.SelectedIndexChanged
        If Not Navigation.Flag_ActualiseFrames Then
            Validate_Renamed()
        End If
    End Sub

    Private Sub cboRock_Density_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboRock_Density_U.SelectedIndexChanged
        If Not Navigation.Flag_ActualiseFrames Then
            Validate_Renamed()
        End If
    End Sub

    Private Sub cboEOR_Type_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEOR_Type.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        ' This is the reverse of the mapping in Actualise_Frames, matched on the visible item
        ' text. Any other text leaves EOR_Type unchanged, but Validate_Renamed still runs.
        Select Case cboEOR_Type.Text
            Case "Low and high salinity" : TPF_EOR.EOR_Type = "HS_LS"
            Case "Surfactant-Polymer" : TPF_EOR.EOR_Type = "APS"
        End Select

        Validate_Renamed()

    End Sub

    Private Sub cmdEditPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditPoints.Click

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' Search_Indice reports through success whether a data type is selected, and sets Indice
        ' for the steps that follow. On failure, nothing else in the handler runs.
        Search_Indice(success)
        If Not success Then
            MsgBox("error: a type of data must be chosen")
            Exit Sub
        End If

        ' Editing needs existing points; a count of zero stops here with a message.
        If VAR_DataPoints(Indice).NbPoints = 0 Then
            MsgBox("error: no points to edit, load data points first.")
            Exit Sub
        End If

        ' Any open point editor or XY graph window is closed first, so the editor started below
        ' opens fresh.
        If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = True Then QUARIDOR.frmGEN_EditPoints.Close()
        If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = True Then QUARIDOR.frmGEN_DisplayGraph_XY.Close()

        Navigation.Flag_ModifGraph_TeeChart = False
        TPF_Simul.Modif = True
        VAR_DisplayGraph_EditPoints(Indice).Visible = True

        ' The fit request, visibility and focus for the edit-points window are all set before
        ' TPF_Moteur is called.
        Navigation.Fit_Asked = True
        Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = True
        Navigation.Feuille_Focus = FORM_GEN_EDITPOINTS
        TPF_Moteur()

        ' The cursor is reset both before and after the work, so it ends as the default pointer
        ' whatever TPF_Moteur leaves.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub cmdFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit.Click

        Search_Indice(success)
        If Not success Then
            MsgBox("error: a type of data must be chosen")
            Exit Sub
        End If

        Navigation.Flag_ModifGraph_TeeChart = False
        VAR_DisplayGraph_EditPoints(Indice).Visible = True
        TPF_Simul.Modif = True
        Navigation.Modif = True
        ' The fit type chosen in the combo is stored on the current entry before GEN_Validate_Fit
        ' runs. Unlike the load and modify buttons, this handler does not check
        ' Flag_ActualiseFrames.
        VAR_InfoProperties(Indice).Analytical_Type = cboFit_Type.Text

        Call GEN_Validate_Fit()

    End Sub

    Private Sub cmdLoadData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadData.Click

        If Navigation.Flag_ActualiseFrames Then Exit Sub

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Search_Indice(success)
        If Not success Then
            MsgBox("error: a type of data must be chosen")
            Exit Sub
        End If

        TPF_Simul.Modif = True
        ' Loading and modifying both call GEN_Lance_LoadData. They differ only in Flag_ModifyData,
        ' which is False here and True in cmdModifyPoints_Click, and in this handler also marking
        ' the graph visible.
        Navigation.Flag_ModifyData = False
        VAR_DisplayGraph_EditPoints(Indice).Visible = True
        Call GEN_Lance_LoadData()

    End Sub

    Private Sub cmdModifyPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModifyPoints.Click

        If Navigation.Flag_ActualiseFrames Then Exit Sub

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Search_Indice(success)
        If Not success Then
            MsgBox("error: a type of data must be chosen")
            Exit Sub
        End If

        TPF_Simul.Modif = True
        Navigation.Flag_ModifyData = True
        Call GEN_Lance_LoadData()

    End Sub

    Private Sub cmdremove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdremove.Click

        Dim Reponse
        Dim DataPoints_Free As EditPoints

        ' Any runtime error after this point jumps to Gestion_Error, which ends the Sub without a
        ' message.
        On Error GoTo Gestion_Error

        Search_Indice(success)
        If Not success Then
            MsgBox("error: a type of data must be chosen")
            Exit Sub
        End If

        If VAR_DataPoints(Indice).NbPoints = 0 Then
            MsgBox("Already no data available for this variable")
            Exit Sub
        Else
            ' Style 291 is Yes/No/Cancel with a question icon and the second button as default, so
            ' pressing Enter answers No. Only Yes continues to the removal.
            Reponse = MsgBox("This action will erease the existing points. Continue ?", 291, "remove data points ")
            Select Case Reponse
                Case MsgBoxResult.No, MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        ' The stored points and the added points are both reset to zero.
        VAR_DataPoints_Added(Indice).NbPoints = 0
        VAR_DataPoints(Indice).NbPoints = 0
        ' DataPoints_Free is never assigned, so each of the three edit-point arrays gets that
        ' type's default value at Indice.
        VAR_EditPoints(Indice) = DataPoints_Free
        VAR_EditPoints_Cor(Indice) = DataPoints_Free
        VAR_EditPoints_NoCor(Indice) = DataPoints_Free

        ' Clearing the fit type and setting the X range to zero makes the entry look as if no data
        ' had been loaded.
        VAR_InfoProperties(Indice).Analytical_Type = ""
        VAR_InfoProperties(Indice).LargerX_Values_SI = 0.0#
        VAR_InfoProperties(Indice).LowerX_Values_SI = 0.0#

        Navigation.Retour_DataPoints = True
        Navigation.Modif = True
        TPF_Moteur()

        Exit Sub
Gestion_Error:


    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click

        Validate_Renamed()

    End Sub

    Private Sub frmTPF_Parameters_EOR_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier flags in KeyData start at bit 16, so integer division by &H10000 moves them to
        ' the low bits: Shift becomes 1, Control 2 and Alt 4. For example, Ctrl+Shift+A gives
        ' KeyData &H30041, which becomes 3 after the division.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        ' And 7 keeps only the Shift, Control and Alt bits.
        Navigation.Flag_KeyShift = Shift And 7

    End Sub

    Private Sub frmTPF_Parameters_EOR_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Releasing any key clears both stored values, whichever key was released.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0

    End Sub

End Class
