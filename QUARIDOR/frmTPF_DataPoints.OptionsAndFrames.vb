' Handles the data-point type panel of the form, where each radio button's numeric Tag identifies
' a data type and the shared Indice holds the one in use. Each CheckedChanged handler leaves at
' once while Navigation.Flag_ActualiseFrames or Flag_Initialization is set. Otherwise it copies
' the focused control's Tag into Indice and calls Validate_DataType. Actualise_Frames works the
' other way: it raises the flag, checks the radio matching Indice, relabels and enables frames
' from the sample and experiment settings, then clears the flag, so its own Checked changes do not
' re-enter the handlers. Indices 202 to 271 stand for one multi-Pc radio (Tag 202) plus a
' zero-based position in cboPcMulti, and Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text

Partial Friend Class frmTPF_DataPoints
    Inherits System.Windows.Forms.Form

    ' =========================================================================
    ' Panel d'option d'entr¿e sortie
    ' =========================================================================
    Private Sub optionPhi_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionPhi.CheckedChanged
        ' Setting Checked from code in Actualise_Frames raises this event too, so this early exit
        ' keeps the refresh from looping back into Validate_DataType.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' CheckedChanged fires both for the button losing the check and for the one gaining it,
        ' and only the newly checked one goes on.
        If eventSender.Checked Then
            ' Indice comes from the focused control, not from eventSender, and a non-numeric Tag
            ' leaves Indice as it was.
            If GEN_Fonctions.loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag

            Validate_DataType()
        End If
    End Sub

    Private Sub OptionPcMulti_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionPcMulti.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If GEN_Fonctions.loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag
            ' Adds the chosen composite number to the base index: Tag 202 with combo text "3"
            ' gives 202 + 3 - 1 = 204, while "1" leaves 202.
            If Indice = 202 And GEN_Fonctions.loIsNumeric(cboPcMulti.Text) Then
                Indice = Indice + CInt(cboPcMulti.Text) - 1
            End If
            Validate_DataType()
        End If
    End Sub

    ' Voir Share
    Private Sub optionPressure_inlet_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionPressure_Inlet.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If GEN_Fonctions.loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag

            Validate_DataType()
        End If
    End Sub

    ' Voir Share
    Private Sub optionPressure_outlet_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionPressure_outlet.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If GEN_Fonctions.loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag

            Validate_DataType()
        End If
    End Sub

    Private Sub optionPressureProfile_NonRef_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionPressureProfile_NonRef.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If GEN_Fonctions.loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag

            Validate_DataType()
        End If
    End Sub

    Private Sub optionPressureProfile_Ref_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionPressureProfile_Ref.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If GEN_Fonctions.loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag

            Validate_DataType()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the CheckedChanged handlers, this applies the active control's Tag without testing
    ''' any Checked state.
    ''' </summary>
    Private Sub optionSatInit_NonRef_Click()
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If GEN_Fonctions.loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag
        Validate_DataType()
    End Sub

    Private Sub optionSatInit_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionSatInit.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If GEN_Fonctions.loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag

            Validate_DataType()
        End If
    End Sub


    Private Sub optionsatmoy_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionSatMoy.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If GEN_Fonctions.loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag

            Validate_DataType()
        End If
    End Sub

    Private Sub optionSatProfile_NonRef_Click()
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If GEN_Fonctions.loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag
        Validate_DataType()
    End Sub

    Private Sub optionSatProfile_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionSatProfile.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If GEN_Fonctions.loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag

            Validate_DataType()
        End If
    End Sub

    Private Sub optionTheoriticalPcPorousPlate_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionTheoriticalPcPorousPlate.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If GEN_Fonctions.loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag

            Validate_DataType()
        End If

    End Sub

    ''' <summary>
    ''' One handler serves both buttons of the VolBalance pair, and the active control's Tag tells
    ''' them apart.
    ''' </summary>
    Private Sub optionVolBalance_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionVolBalance_0.CheckedChanged, _OptionVolBalance_1.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If GEN_Fonctions.loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag

            Validate_DataType()
        End If
    End Sub

    Private Sub OptionVolBalanceTubing_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionVolBalanceTubing_1.CheckedChanged, _OptionVolBalanceTubing_0.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If GEN_Fonctions.loIsNumeric(Me.ActiveControl.Tag) Then Indice = Me.ActiveControl.Tag

            Validate_DataType()
        End If

    End Sub

    ' =========================================================================
    '  TPF_Actualise_Frames
    ' =========================================================================
    Public Sub Actualise_Frames()

        ' Any runtime error jumps to Error_routine, which still clears Flag_ActualiseFrames so the
        ' option handlers do not stay blocked.
        On Error GoTo Error_routine

        ' Raised before any Checked state is touched, so handlers fired by
        ' TPF_Data_Actualise_Option return at once.
        Navigation.Flag_ActualiseFrames = True

        ' An index below 1, such as 0 before any choice was made, falls back to data type 11.
        If Indice < 1 Then
            Indice = 11
        End If
        TPF_Data_Filled()
        TPF_Data_Actualise_Option()

        ' =====================================================================
        '  Electrical conductivity
        ' =====================================================================
        If GEN_Defaut.GEN_Info.Control_version >= 2016 Then
            FrameElectrical.Enabled = True
        Else
            FrameElectrical.Enabled = False
            FrameElectrical.ForeColor = Color.Gray
            FrameElectrical.BackColor = Color.LightGray
            For Each c As Control In OptionElectrical
                c.ForeColor = Color.Gray
                c.BackColor = Color.LightGray
            Next c
        End If

        ' Correction pour GEN_Tools et autres bogues
        If VAR_InfoProperties(Indice).Analytical_Type = "log(1-X/X)" Then VAR_InfoProperties(Indice).Analytical_Type = "linear"
        If VAR_InfoProperties(Indice).Analytical_Type = "" Then VAR_InfoProperties(Indice).Analytical_Type = "linear"
        cboFit_Type.Text = VAR_InfoProperties(Indice).Analytical_Type
        ' Affiche le bon type de frame en toute discretion
        CheckBoxShowMoreLess.Checked = False
        If GetSetting(My.Application.Info.Title, "Settings_v8", "DataPointShowLess", "False") Then
            CheckBoxShowMoreLess.Text = "show less options"
        Else
            CheckBoxShowMoreLess.Text = "show more options"
        End If
        AdjustShowMoreOption()

        Navigation.Flag_ActualiseFrames = False
        Exit Sub

Error_routine:

        ' The error is swallowed here: the flag is cleared and the method returns without any
        ' message.
        Navigation.Flag_ActualiseFrames = False
    End Sub


    ''' <summary>
    ''' Finds the first top-level GroupBox captioned "Raw Data", in any letter case, and searches up
    ''' to two levels of nested group boxes for a checked radio with a numeric Tag. If no such frame
    ''' exists, Indice is left unchanged.
    ''' </summary>
    Private Sub Recherche_Indice()

        Dim RawDataFrame As GroupBox = Nothing


        For Each c As Control In Me.Controls
            If TypeOf c Is GroupBox Then
                If c.Text = "Raw Data" Then
                    RawDataFrame = c
                    Exit For
                End If
            End If
        Next c

        If (IsNothing(RawDataFrame)) Then Exit Sub
        For Each iCtl As System.Windows.Forms.Control In RawDataFrame.Controls
            If TypeOf iCtl Is RadioButton Then
                With DirectCast(iCtl, RadioButton)
                    If .Checked And loIsNumeric(iCtl.Tag) Then
                        Indice = iCtl.Tag
                        ' The jump leaves every nested loop at once, so the first matching radio
                        ' wins.
                        GoTo 1000
                    End If
                End With
            End If
            If TypeOf iCtl Is GroupBox Then
                For Each iCtl2 As System.Windows.Forms.Control In iCtl.Controls

                    If TypeOf iCtl2 Is RadioButton Then
                        With DirectCast(iCtl2, RadioButton)
                            If .Checked And loIsNumeric(iCtl2.Tag) Then
                                Indice = iCtl2.Tag
                                GoTo 1000
                            End If
                        End With
                    ElseIf TypeOf iCtl2 Is GroupBox Then
                        For Each iCtl3 As System.Windows.Forms.Control In iCtl2.Controls

                            If TypeOf iCtl3 Is RadioButton Then
                                With DirectCast(iCtl3, RadioButton)
                                    If .Checked And loIsNumeric(iCtl3.Tag) Then
                                        Indice = iCtl3.Tag
                                        GoTo 1000
                                    End If
                                End With
                            End If

                        Next iCtl3
                    End If

                Next iCtl2
            End If

        Next iCtl


1000:

        ' This step also runs when no checked radio was found. It only changes Indice when the
        ' index is exactly 202, so an index already past 202 keeps its value.
        If Indice = 202 And GEN_Fonctions.loIsNumeric(cboPcMulti.Text) Then
            Indice = Indice + CInt(cboPcMulti.Text) - 1
        End If

    End Sub

    ''' <summary>
    ''' Walks the form's controls to four levels of GroupBox nesting and sets each numeric-tagged
    ''' radio's Checked to whether its Tag equals Indice. It then relabels options with the fluid
    ''' names and enables frames from the sample heterogeneity and experiment type.
    ''' </summary>
    Private Sub TPF_Data_Actualise_Option()
        Dim c1 As Control, c2 As Control, c3 As Control, c4 As Control

        For Each c1 In Me.Controls
            If TypeOf (c1) Is RadioButton Then

                If loIsNumeric(c1.Tag) Then
                    ' At the first two levels only an exact Tag match is checked; the multi-Pc
                    ' range is handled only at the deeper levels.
                    CType(c1, RadioButton).Checked = (CInt(c1.Tag) = Indice)
                End If
            End If
            If TypeOf (c1) Is GroupBox Then
                For Each c2 In c1.Controls
                    If TypeOf (c2) Is RadioButton Then

                        If loIsNumeric(c2.Tag) Then
                            CType(c2, RadioButton).Checked = (CInt(c2.Tag) = Indice)
                        End If
                    End If
                    If TypeOf (c2) Is GroupBox Then
                        For Each c3 In c2.Controls
                            If TypeOf (c3) Is RadioButton Then

                                If loIsNumeric(c3.Tag) Then
                                    ' Any index from 202 to 271 checks the radio tagged 202 and
                                    ' moves the combo to Indice - 202. For example, 205 selects
                                    ' position 3, shown as "4". The count test stops the combo
                                    ' from being set past its last item.
                                    If Indice > 201 And Indice < 272 Then
                                        CType(c3, RadioButton).Checked = (CInt(c3.Tag) = 202)
                                        If Indice - 202 < cboPcMulti.Items.Count Then cboPcMulti.SelectedIndex = Indice - 202
                                    Else
                                        CType(c3, RadioButton).Checked = (CInt(c3.Tag) = Indice)
                                    End If
                                End If
                            ElseIf TypeOf (c3) Is GroupBox Then
                                For Each c4 In c3.Controls
                                    If TypeOf (c4) Is RadioButton Then

                                        If loIsNumeric(c4.Tag) Then
                                            If Indice > 201 And Indice < 272 Then
                                                CType(c4, RadioButton).Checked = (CInt(c4.Tag) = 202)
                                                If Indice - 202 < cboPcMulti.Items.Count Then cboPcMulti.SelectedIndex = Indice - 202
                                            Else
                                                CType(c4, RadioButton).Checked = (CInt(c4.Tag) = Indice)
                                            End If
                                        End If
                                    End If
                                Next c4
                            End If
                        Next c3
                    End If
                Next c2
            End If
        Next c1

        ' Mise à jour des noms des fluides
        optionOutlet_Vol_Ref_tubing.Text = RefFluid.Name & " volume"
        optionOutlet_Vol_NonRef_tubing.Text = NonRefFluid.Name & " volume"
        OptionVolBalanceTubing(0).Text = RefFluid.Name & " balance vol"
        OptionVolBalanceTubing(1).Text = NonRefFluid.Name & " balance vol"
        optionOutlet_Vol_Ref.Text = RefFluid.Name & " volume"
        optionOutlet_Vol_NonRef.Text = NonRefFluid.Name & " volume"
        optionOutlet_flowrate_NonRef.Text = NonRefFluid.Name & " flow rate"
        optionoutlet_flowrate_Ref.Text = RefFluid.Name & " flow rate"
        optionKrRef.Text = "Kr " & RefFluid.Name
        optionKrNonRef.Text = "Kr " & NonRefFluid.Name
        OptionVolBalance(0).Text = RefFluid.Name
        OptionVolBalance(1).Text = NonRefFluid.Name
        OptionPressureProfile_Ref.Text = RefFluid.Name & " pressure"
        OptionPressureProfile_NonRef.Text = NonRefFluid.Name & " pressure"


        ' Composite and profile samples enable frameKPhi, and the multi-Pc controls follow
        ' Heterogeneity_Pc. Any other heterogeneity disables frameKPhi unless the experiment is a
        ' porous plate.
        Select Case Sample.Heterogeneity
            Case "composite"
                frameKPhi.Text = "K, Phi and Pc for composite"
                frameKPhi.Enabled = True
                OptionPcMulti.Enabled = Sample.Heterogeneity_Pc
                cboPcMulti.Enabled = Sample.Heterogeneity_Pc
            Case "profiles"
                frameKPhi.Text = "K and Phi for profiles"
                frameKPhi.Enabled = True
                OptionPcMulti.Enabled = Sample.Heterogeneity_Pc
                cboPcMulti.Enabled = Sample.Heterogeneity_Pc
            Case Else
                If TPF_Defaut.TPF_flow.ExperimentType <> "PorousPlate" Then
                    frameKPhi.Enabled = False
                End If
        End Select

        ' Runs after the heterogeneity step, so a porous plate experiment always overrides
        ' frameKPhi's caption and enabled state and disables the centrifuge Pc frame.
        Select Case TPF_Defaut.TPF_flow.ExperimentType
            Case "Centri"
                FramePcCentri.Enabled = True
            Case "PorousPlate"
                frameKPhi.Text = "K, Phi and Pc for porous plate"
                frameKPhi.Enabled = True
                OptionPcMulti.Enabled = Sample.Heterogeneity_Pc
                cboPcMulti.Enabled = Sample.Heterogeneity_Pc
                FramePcCentri.Enabled = False
            Case Else
                FramePcCentri.Enabled = False
        End Select

        ' These two subcategories enable the centrifuge Pc frame whatever the experiment type
        ' chosen above.
        If GEN_Defaut.GEN_Info.SousCategorie = "TPF_Centri" Or GEN_Defaut.GEN_Info.SousCategorie = "KrPcCentri" Then
            FramePcCentri.Enabled = True
        End If

        ' The composite combo is rebuilt only for samples with heterogeneous Pc.
        If Sample.Heterogeneity_Pc Then
            Actualise_MultiPc()
        End If

    End Sub

    ''' <summary>
    ''' Fills cboPcMulti with the strings "1" to N, where N is the composite count, and selects the
    ''' entry that matches Indice.
    ''' </summary>
    Private Sub Actualise_MultiPc()
        Dim NumberComposite As Integer
        Dim counter As Integer

        ' Any failure, such as an out-of-range SelectedIndex, is skipped silently and the next
        ' statement runs.
        On Error Resume Next

        NumberComposite = GetNumberComposite()

        ' A count of zero falls back to 70, which is exactly the 70 indices from 202 to 271.
        If NumberComposite = 0 Then NumberComposite = 70
        ' When the item count already matches, the list is left alone, which keeps the current
        ' selection.
        If cboPcMulti.Items.Count = NumberComposite Then
            Exit Sub
        End If

        cboPcMulti.DropDownStyle = ComboBoxStyle.DropDown

        cboPcMulti.Items.Clear()
        For counter = 1 To NumberComposite
            cboPcMulti.Items.Insert(counter - 1, CStr(counter))
        Next counter
        ' An index of 210, for example, selects position 8, shown as "9"; an index outside the
        ' multi-Pc range selects the first item.
        If Indice >= 202 And Indice <= 271 Then
            cboPcMulti.SelectedIndex = Indice - 202
        Else
            cboPcMulti.SelectedIndex = 0
        End If

    End Sub


End Class
