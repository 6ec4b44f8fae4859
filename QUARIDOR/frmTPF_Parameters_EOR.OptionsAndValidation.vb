' Backs the window for the EOR parameters of a TPF experiment: it restores the window's position,
' fills the unit lists and copies the entered values into TPF_EOR. Leaving a text box runs
' Validate_Renamed, which reads every field into TPF_EOR in SI units. Checking a data-type option
' sets the shared Indice and runs Validate_DataType, which clears edit points and fit windows.
' Both paths end in Actualise_Frames. While Navigation.Flag_ActualiseFrames is set, every handler
' here does nothing, so values written back during a refresh do not start a new validation.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTPF_Parameters_EOR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the last saved position, fixes the size, applies the experiment colour and fills
    ''' the unit combo boxes before the window is shown.
    ''' </summary>
    Private Sub frmTPF_Parameters_EOR_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim X As Single 'X user coordinate
        Dim Y As Single 'Y user coordinate

        'Attache des touches clavier
        KeyPreview = True

        'Lecture du Registre
        X = GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_parameters_EOR_Left", CStr(0))
        ' A missing registry key returns the default "0", so a first opening places the window at
        ' 0,0.
        Y = GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_parameters_EOR_Top", CStr(0))

        ' Pulls back a saved position that would lie too far right or down on the main window. For
        ' example, with Main_Height 800 and a saved Y of 700, 700 + 167 = 867 > 800, so Y becomes
        ' 20.
        If Y + 167 > GEN_Info.Main_Height Then Y = 20
        If X + 67 > GEN_Info.Main_Width Then X = 67

        'Attribution des propriétés
        Height = 510
        Width = 458
        Left = CInt(X)
        Top = CInt(Y)

        'Couleur des feuilles
        Me.BackColor = Color_Experiment
        FrameLangmuir.BackColor = Color_Experiment
        FrameFit_Edit.BackColor = Color_Experiment
        optionIFT.BackColor = Color_Experiment
        optionViscosity_NonRefFluid.BackColor = Color_Experiment
        optionViscosity_RefFluid.BackColor = Color_Experiment
        optionDesaturationCurve.BackColor = Color_Experiment
        optionKrmax_NonRef.BackColor = Color_Experiment
        optionKrmax_Ref.BackColor = Color_Experiment
        optionReductionFactor.BackColor = Color_Experiment
        optionKrHSNonRef.BackColor = Color_Experiment
        optionKrLSNonRef.BackColor = Color_Experiment
        optionKrHSRef.BackColor = Color_Experiment
        optionKrLSRef.BackColor = Color_Experiment
        optionPcHS.BackColor = Color_Experiment
        optionPcLS.BackColor = Color_Experiment
        optionWeightKrRef.BackColor = Color_Experiment
        optionWeightKrNonRef.BackColor = Color_Experiment
        optionWeightPc.BackColor = Color_Experiment
        optionViscosity_vs_Salinity.BackColor = Color_Experiment


        ' Each category string here must match the one Validate_Renamed passes to Factor_Unit for
        ' the same combo box. Otherwise the unit chosen in the list would be looked up in the
        ' wrong table.
        GEN_Combo_Unit(cboCmax_Alkali_U, "mass_fraction")
        GEN_Combo_Unit(cbob_Alkali_U, "inverse_concentration")
        GEN_Combo_Unit(cboCmax_Surfactant_U, "mass_fraction")
        GEN_Combo_Unit(cbob_Surfactant_U, "inverse_concentration")
        GEN_Combo_Unit(cboCmax_Polymer_U, "mass_fraction")
        GEN_Combo_Unit(cbob_Polymer_U, "inverse_concentration")
        GEN_Combo_Unit(cboC_initial_Alkali_U, "concentration")
        GEN_Combo_Unit(cboC_initial_Surfactant_U, "concentration")
        GEN_Combo_Unit(cboC_initial_Polymer_U, "concentration")
        GEN_Combo_Unit(cboC_initial_Salinity_U, "concentration")
        GEN_Combo_Unit(cboLS_U, "concentration")
        GEN_Combo_Unit(cboHS_U, "concentration")
        GEN_Combo_Unit(cboRock_Density_U, "density")
        GEN_Combo_Unit(cboPc_IFT_U, "IFT") 'cas CE et Pc

        Combo_Analytical_Type(cboFit_Type)

        ' Index 63 is this window's entry in Navigation. Closing the form resets it, and
        ' Validate_Renamed sets it as Feuille_Focus.
        Navigation.Feuille_Visible(63) = True

    End Sub

    ''' <summary>
    ''' Stores the window position for the next Load and clears the window's visible flag in
    ''' Navigation.
    ''' </summary>
    Private Sub frmTPF_Parameters_EOR_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Saves only in the normal state. A minimized window reports off-screen coordinates, and a
        ' maximized one its maximized bounds, and neither should be restored as a normal position.
        If Me.WindowState <> FormWindowState.Minimized And Me.WindowState <> FormWindowState.Maximized Then
            'Ecriture du Registre
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_parameters_EOR_Left", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_parameters_EOR_Top", CStr(Me.Top))
        End If

        'feuille invisible 
        Navigation.Feuille_Visible(63) = False

    End Sub

    'Non redéfinition de TPF surfactant saturation curve
    Private Sub optionDesaturationCurve_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionDesaturationCurve.CheckedChanged
        ' A radio button switch raises CheckedChanged on both the button being cleared and the one
        ' being set, so only the newly checked button continues.
        If eventSender.Checked Then
            ' While frames are being refreshed, a Checked value set in code must not start a new
            ' validation.
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            ' Indice is taken from the focused control's Tag, which is the clicked option when the
            ' user clicks it. A Tag that is not numeric leaves Indice as it was.
            If loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag
            ' Validate_DataType stops with a message if Indice is still 0.
            Validate_DataType()
        End If
    End Sub
    Private Sub optionIFT_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionIFT.CheckedChanged
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            If loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag
            Validate_DataType()
        End If
    End Sub
    Private Sub optionKrmax_NonRef_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionKrmax_NonRef.CheckedChanged
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            If loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag
            Validate_DataType()
        End If
    End Sub
    Private Sub optionKrmax_Ref_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionKrmax_Ref.CheckedChanged
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            If loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag
            Validate_DataType()
        End If
    End Sub
    ''' <summary>
    ''' One handler is shared by ten options. Each reaches Validate_DataType in the same way as the
    ''' single-option handlers above.
    ''' </summary>
    Private Sub handling_option_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionKrHSNonRef.CheckedChanged, optionKrHSRef.CheckedChanged, optionKrLSNonRef.CheckedChanged, optionKrLSRef.CheckedChanged, optionPcHS.CheckedChanged, optionPcLS.CheckedChanged, optionWeightPc.CheckedChanged, optionWeightKrRef.CheckedChanged, optionWeightKrNonRef.CheckedChanged, optionViscosity_vs_Salinity.CheckedChanged
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            If loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag
            Validate_DataType()
        End If
    End Sub
    Private Sub optionReductionFactor_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionReductionFactor.CheckedChanged
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            If loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag
            Validate_DataType()
        End If
    End Sub
    Private Sub optionViscosity_NonRefFluid_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionViscosity_NonRefFluid.CheckedChanged
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            If loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag
            Validate_DataType()
        End If
    End Sub
    Private Sub optionViscosity_RefFluid_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionViscosity_RefFluid.CheckedChanged
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            If loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag
            Validate_DataType()
        End If
    End Sub

    ''' <summary>
    ''' Sets Indice from the checked option that has a numeric Tag in the data-point group box
    ''' currently shown. It reports through success whether one was found.
    ''' </summary>
    Private Sub Search_Indice(ByRef success As Boolean)
        Dim MyCtrl As Control

        success = False
        Dim lo_GroupBox As GroupBox
        ' The APS box has priority. When it is hidden, the HS/LS box is tested, and if that is
        ' hidden too, success stays False and Indice is unchanged.
        If GroupBoxDataPoint_APS.Visible = True Then lo_GroupBox = GroupBoxDataPoint_APS Else lo_GroupBox = GroupBoxDataPoint_HS_LS
        If lo_GroupBox.Visible = True Then
            For Each MyCtrl In lo_GroupBox.Controls
                If TypeOf MyCtrl Is RadioButton Then
                    Dim btn As RadioButton = CType(MyCtrl, RadioButton)
                    Dim test As Boolean = btn.Checked
                    ' The first checked button with a numeric Tag wins. If no such button exists,
                    ' the loop ends with success still False.
                    If test And loIsNumeric(MyCtrl.Tag) Then
                        Indice = MyCtrl.Tag
                        success = True : Exit For
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Every Validating handler below follows this pattern. Outside a refresh it rereads the whole
    ''' window through Validate_Renamed. The Cancel flag is only copied and written back, so leaving
    ''' the box is never blocked.
    ''' </summary>
    Private Sub txtb_Alkali_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtb_Alkali.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then
            'Pas d'update automatique des frames
        Else
            Validate_Renamed()
        End If
        ' Cancel is returned unchanged, so focus moves on even if a conversion failed inside
        ' Validate_Renamed.
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtb_Polymer_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtb_Polymer.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then
            'Pas d'update automatique des frames
        Else
            Validate_Renamed()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtb_Surfactant_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtb_Surfactant.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then
            'Pas d'update automatique des frames
        Else
            Validate_Renamed()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtC_initial_Alkali_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtC_initial_Alkali.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then
            'Pas d'update automatique des frames
        Else
            Validate_Renamed()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtC_initial_Polymer_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtC_initial_Polymer.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then
            'Pas d'update automatique des frames
        Else
            Validate_Renamed()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtC_initial_Surfactant_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtC_initial_Surfactant.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then
            'Pas d'update automatique des frames
        Else
            Validate_Renamed()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtCmax_Alkali_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCmax_Alkali.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then
            'Pas d'update automatique des frames
        Else
            Validate_Renamed()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtCmax_Polymer_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCmax_Polymer.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then
            'Pas d'update automatique des frames
        Else
            Validate_Renamed()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtCmax_Surfactant_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCmax_Surfactant.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then
            'Pas d'update automatique des frames
        Else
            Validate_Renamed()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Serves both the HS box and the initial salinity box, since both feed the same full reread.
    ''' </summary>
    Private Sub txtHS_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHS.Validating, txtC_initial_Salinity.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then
            'Pas d'update automatique des frames
        Else
            Validate_Renamed()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtLS_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLS.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then
            'Pas d'update automatique des frames
        Else
            Validate_Renamed()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtPc_IFT_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPc_IFT.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then
            'Pas d'update automatique des frames
        Else
            Validate_Renamed()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtRock_Density_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRock_Density.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then
            'Pas d'update automatique des frames
        Else
            Validate_Renamed()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtVolume_exclusion_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtVolume_exclusion.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then
            'Pas d'update automatique des frames
        Else
            Validate_Renamed()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Reads every field of the window, not just the one that lost focus, into TPF_EOR. Each unit
    ''' text is stored first, then SI value = entered text * Factor_Unit(category, unit). For
    ''' example, text "5" with a factor of 0.01 gives 0.05. The text is converted to Double with the
    ''' current culture's decimal separator. A box holding empty or non-numeric text makes its line
    ''' fail; On Error Resume Next skips that line, so the field keeps its stored value, which the
    ''' refresh at the end shows again.
    ''' </summary>
    Public Sub Validate_Renamed()

        ' Any failing line, such as a non-numeric box, is skipped, and the remaining fields are
        ' still read.
        On Error Resume Next
        With TPF_EOR

            Dim ValConvert As Double
            I = 0 'Alkali
            ' The unit must be stored before Factor_Unit is called, because the factor is looked
            ' up from the value just written to Cmax_U.
            .Cmax_U(I) = cboCmax_Alkali_U.Text : ValConvert = Factor_Unit("mass_fraction", .Cmax_U(I)) : .Cmax_SI(I) = txtCmax_Alkali.Text * ValConvert
            .b_U(I) = cbob_Alkali_U.Text : ValConvert = Factor_Unit("inverse_concentration", .b_U(I)) : .b_SI(I) = txtb_Alkali.Text * ValConvert

            .C_initial_U(I) = cboC_initial_Alkali_U.Text
            ValConvert = Factor_Unit("concentration", .C_initial_U(I))
            ' The string-times-Double product converts the text to a number before multiplying,
            ' and that conversion uses the current culture. For example, "0,5" parses under a
            ' comma-decimal culture but fails under a dot-decimal one.
            .C_initial_SI(I) = (txtC_initial_Alkali.Text) * ValConvert


            I = 1 'Surfactant
            .Cmax_U(I) = cboCmax_Surfactant_U.Text : ValConvert = Factor_Unit("mass_fraction", .Cmax_U(I)) : .Cmax_SI(I) = txtCmax_Surfactant.Text * ValConvert
            .b_U(I) = cbob_Surfactant_U.Text : ValConvert = Factor_Unit("inverse_concentration", .b_U(I)) : .b_SI(I) = txtb_Surfactant.Text * ValConvert

            .C_initial_U(I) = cboC_initial_Surfactant_U.Text
            ValConvert = Factor_Unit("concentration", .C_initial_U(I))
            .C_initial_SI(I) = (txtC_initial_Surfactant.Text) * ValConvert

            I = 2 'Polymer
            .Cmax_U(I) = cboCmax_Polymer_U.Text : ValConvert = Factor_Unit("mass_fraction", .Cmax_U(I)) : .Cmax_SI(I) = txtCmax_Polymer.Text * ValConvert
            .b_U(I) = cbob_Polymer_U.Text : ValConvert = Factor_Unit("inverse_concentration", .b_U(I)) : .b_SI(I) = txtb_Polymer.Text * ValConvert

            .C_initial_U(I) = cboC_initial_Polymer_U.Text
            ValConvert = Factor_Unit("concentration", .C_initial_U(I))
            .C_initial_SI(I) = (txtC_initial_Polymer.Text) * ValConvert

            'Masse volumique roche /fluide
            .Rho_s_U = cboRock_Density_U.Text
            ValConvert = Factor_Unit("density", .Rho_s_U)
            .Rho_s_SI = (txtRock_Density.Text) * ValConvert
            'PC_IFT = PC_IFT_ref en surfactante
            .Pc_IFT_U = cboPc_IFT_U.Text
            ValConvert = Factor_Unit("IFT", .Pc_IFT_U)
            .Pc_IFT_SI = (txtPc_IFT.Text) * ValConvert
            'Volume exclus : surfactante
            .Fex(2) = txtVolume_exclusion.Text

            'Salinity
            I = 3 'Initial Salinity
            .C_initial_U(I) = cboC_initial_Salinity_U.Text
            ValConvert = Factor_Unit("concentration", .C_initial_U(I))
            ' Index 3 of the C_initial arrays holds salinity, after the three chemicals at indices
            ' 0 to 2.
            .C_initial_SI(I) = (txtC_initial_Salinity.Text) * ValConvert
            'LS-HS
            .LS_U = cboLS_U.Text
            ValConvert = Factor_Unit("concentration", .LS_U)
            ' The low- and high-salinity values use the same concentration units as the initial
            ' concentrations.
            .LS_SI = (txtLS.Text) * ValConvert
            .HS_U = cboHS_U.Text
            ValConvert = Factor_Unit("concentration", .HS_U)
            .HS_SI = (txtHS.Text) * ValConvert


        End With
        ' Redisplays the stored values. A field whose text failed to convert shows its previous
        ' stored value again.
        Actualise_Frames()
        ' Hands navigation focus back to this window's index after the refresh.
        Navigation.Feuille_Focus = 63

    End Sub

    ''' <summary>
    ''' Applies a change of selected data type. It hides and clears all edit points, closes the
    ''' point editor and every fit window, and then refreshes the frames.
    ''' </summary>
    Private Sub Validate_DataType()

        'Supprime tous les points, toutes les courbes, ...
        On Error Resume Next
        Dim I As Short, Frm As Object
        ' Indice 0 means no option is selected, so nothing is cleared.
        If Indice = 0 Then
            MsgBox("error: an option must be selected")
            Exit Sub
        End If

        'Supprime tous les Points de mesure
        For I = 1 To GEN_IndexMax
            ' Every slot from 1 to GEN_IndexMax is hidden, whichever experiment it belongs to.
            VAR_DisplayGraph_EditPoints(I).Visible = False
        Next
        GEN_Efface_GraphEditPoints()

        ' The point editor is closed only when Navigation records it as visible.
        If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = True Then frmGEN_EditPoints.Close()
        'Supprime TOUTES les courbes de ajustement (même celles des autres expériences)
        Dim lesForms(Application.OpenForms.Count - 1) As System.Windows.Forms.Form
        ' The open forms are copied into an array first, because closing a form removes it from
        ' Application.OpenForms, and that would break a loop running directly over the live
        ' collection.
        CType(Application.OpenForms, System.Collections.ICollection).CopyTo(lesForms, 0)
        For Each Frm In lesForms
            ' Under Option Compare Text, InStr ignores case here, so any form name containing
            ' "_fit_" in any casing is closed.
            If InStr(Frm.Name, "_Fit_") > 0 Then Frm.Close()
        Next Frm

        ' Rebuilds the frames for the new Indice after everything tied to the old one has been
        ' removed.
        Actualise_Frames()

    End Sub

    ''' <summary>
    ''' Synchronises one option button with the shared state. The button is checked if its Tag
    ''' equals Indice, coloured if data set loI has points, and relabelled if a caption is given.
    ''' </summary>
    Private Sub Actualise_OptionButton(ByRef loI As Short, ByRef loOption As RadioButton, ByRef loCaption As String)
        With loOption
            ' The Tag must convert to an integer. No error handler exists here, so a non-numeric
            ' Tag raises an error. Setting Checked to True also clears the other buttons in the
            ' same container and raises CheckedChanged.
            .Checked = (CInt(.Tag) = Indice)
            ' For example, with NbPoints 12 the button takes Color_Data_Button, and with 0 it
            ' takes Color_Experiment.
            If VAR_DataPoints(loI).NbPoints > 0 Then .BackColor = Color_Data_Button Else .BackColor = Color_Experiment
            ' An empty caption keeps the current text, because vbNullString compares equal to "".
            If loCaption <> vbNullString Then .Text = loCaption
        End With
    End Sub

End Class
