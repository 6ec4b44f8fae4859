' Decides how the data window looks and what it allows, based on how many points each slot of
' VAR_DataPoints holds and on the selected slot number Indice. Radio buttons whose Tag is numeric
' are coloured by whether their slot holds points. Loading is refused when Indice is zero, and so
' is any slot that the experiment type or the pressure check rejects. Validating a data type hides
' and clears the edit-point graphs, closes fit and edit windows, then refreshes the frames. Option
' Compare Text makes string tests here, such as ExperimentType = "PorousPlate" and the "_Fit_"
' name search, ignore case.
Option Compare Text

Partial Friend Class frmTPF_DataPoints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Visits the form's controls, their group boxes and group boxes nested one level further. A
    ''' radio button inside any other kind of container, or nested deeper, keeps its colour.
    ''' </summary>
    Private Sub TPF_Data_Filled()
        'Met les boutons en vert s'il y a des donnees dans le tableau
        Dim ctrl As Control
        Dim ctrl_grp As Control
        Dim ctrl_grp2 As Control
        For Each ctrl In Me.Controls
            If TypeOf ctrl Is RadioButton Then
                If GEN_Fonctions.loIsNumeric(ctrl.Tag) Then
                    ' The Tag is converted to an Integer and used directly as the slot number, so
                    ' Tag "12" tests VAR_DataPoints(12).
                    Dim index As Integer = ctrl.Tag
                    If VAR_DataPoints(index).NbPoints > 0 Then
                        ctrl.BackColor = Color_Data_Button
                    Else
                        ctrl.BackColor = Color_Data
                    End If
                End If
            End If
            If TypeOf ctrl Is GroupBox Then
                For Each ctrl_grp In ctrl.Controls
                    If TypeOf ctrl_grp Is RadioButton Then
                        If GEN_Fonctions.loIsNumeric(ctrl_grp.Tag) Then
                            Dim index As Integer = ctrl_grp.Tag
                            If VAR_DataPoints(index).NbPoints > 0 Then
                                ctrl_grp.BackColor = Color_Data_Button
                            Else
                                ctrl_grp.BackColor = Color_Data
                            End If
                        End If
                    End If
                    If TypeOf ctrl_grp Is GroupBox Then
                        For Each ctrl_grp2 In ctrl_grp.Controls
                            If TypeOf ctrl_grp2 Is RadioButton Then
                                If GEN_Fonctions.loIsNumeric(ctrl_grp2.Tag) Then
                                    Dim index As Integer = ctrl_grp2.Tag
                                    If VAR_DataPoints(index).NbPoints > 0 Then
                                        ctrl_grp2.BackColor = Color_Data_Button
                                    Else
                                        ctrl_grp2.BackColor = Color_Data
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Next

        ' Reset first so that OptionPcMulti returns to Color_Data when slots 202 to 271 are all
        ' empty. This runs after the loop, so it overrides any colour the loop gave this button.
        ' Exit For stops at the first slot with points.
        OptionPcMulti.BackColor = Color_Data
        For index = 202 To 271
            If VAR_DataPoints(index).NbPoints > 0 Then
                OptionPcMulti.BackColor = Color_Data_Button
                Exit For
            End If
        Next


    End Sub


    '**************************************************************************
    Private Sub TPFDataPoints_loadData()
        '**************************************************************************
        '**************************************************************************

        Dim succes As Boolean

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        '*** recherche de l'indice en cours ***
        Recherche_Indice()
        ' Indice is read once Recherche_Indice has run; zero means nothing is selected, so the
        ' load stops before any check.
        If Indice = 0 Then
            MsgBox("error: please select a data type")
            Exit Sub
        End If
        '*** controle des donnees ***
        Select Case Indice
            ' Slots 96 and 97 are refused in porous plate experiments. Verif_Edition applies the
            ' same rule for editing.
            Case 96, 97
                If TPF_flow.ExperimentType = "PorousPlate" Then
                    Message = "Cannot be loaded/viewed/removed in Porous Plate experiment."
                    MsgBox(Message)
                    Exit Sub
                End If
        End Select

        'Verifications des pressions
        Call TPF_LoadData_Pressure_Verif(succes)
        ' succes starts False, so the load only goes on when the pressure check sets it to
        ' True.
        If succes = False Then Exit Sub

        'Signale que les parametres d'entree ont ete modifies
        TPF_Simul.Modif = True

        ' The flag is cleared before either loader starts.
        GEN_Defaut.Navigation.Flag_ModifyData = False

        ' Slots 33, 34, 36, 37 and 161 use the profile loader. Slot 35 is not listed, so it goes
        ' through GEN_Lance_LoadData.
        Select Case Indice
            Case 33, 34, 36, 37, 161
                Call GEN_Lance_LoadData_Profils()

            Case Else
                Call GEN_Lance_LoadData()
        End Select

    End Sub

    '******************************************************************************
    Public Sub Validate_DataType()
        '******************************************************************************
        '  ACCESS NOTE: Global

        Dim ctrl As Object
        Dim x As Integer

        ' Any later error is skipped, so a failing close or refresh does not stop Actualise_Frames
        ' from running.
        On Error Resume Next

        '*** Garde fou ***
        If Indice = 0 Then
            MsgBox("error: an option must be selected")
            Exit Sub
        End If

        ' Edit-point graphs 1 to GEN_IndexMax are hidden before the shared clear call.
        For x = 1 To GEN_IndexMax
            VAR_DisplayGraph_EditPoints(x).Visible = False
        Next

        Call GEN_Efface_GraphEditPoints()

        '*** fermeture des fenetres filles ***
        If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = True Then frmGEN_EditPoints.Close()

' Closing a form changes Application.OpenForms while it is being enumerated. After each close the
' scan therefore restarts from this label. It ends once a full pass finds no form name containing
' "_Fit_".
Suivant:
        For Each ctrl In Application.OpenForms
            If InStr(ctrl.Name, "_Fit_", CompareMethod.Text) > 0 Then
                ctrl.Close()
                GoTo Suivant
            End If
        Next

        If Navigation.Feuille_Visible(FORM_GEN_DATAOFFSET) = True Then
            frmGEN_DataOffset.Refresh()
        End If

        Call Actualise_Frames()


    End Sub

    '***********************************************************************************
    Private Sub Verif_Edition(ByRef Message As String)
        '***********************************************************************************
        '***********************************************************************************
        'Event accessnote: Input data:  VAR_DataPoints
        '***********************************************************************************

        '*** Initialisation variables ***
        Message = ""

        '*** recherche de l'indice en cours ***
        If Indice = 0 Then
            Message = "error: a type of data must be chosen."
            Exit Sub
        End If

        '*** controle des donnees ***
        If VAR_DataPoints(Indice).NbPoints = 0 Then
            Message = "error: no point to edit, load data points first."
            Exit Sub
        End If

        ' The result is returned only through Message; an empty Message means the selected slot
        ' may be edited. Zero Indice and empty slots were already rejected above.
        Select Case Indice

            Case 1, 2, 3
                ' Slots 1 to 3 are blocked only while the optimization window is visible;
                ' otherwise Message stays empty.
                If Navigation.Feuille_Visible(FORM_TPF_OPTIM_HOME) = True Then Message = "Kr and Pc curve cannot be edited during an optimization session." & vbNewLine & "Please close your optimization session first."
                Exit Sub
            Case 33 To 37
                Message = "Saturation or pressure profiles cannot be edited."
                Exit Sub
            Case 96, 97
                ' The composite message does not exit, so the porous plate test below can replace
                ' it. If the experiment is not porous plate, the composite message stands when the
                ' Sub ends.
                With Sample
                    Select Case .Heterogeneity
                        Case "composite"
                            Message = "Cannot be edited when sample heterogeneity is: " & vbNewLine & "''composite'' or ''porous plate''."
                    End Select
                End With
                If TPF_flow.ExperimentType = "PorousPlate" Then
                    Message = "Cannot be loaded/viewed/removed in Porous Plate experiment."
                    Exit Sub
                End If
            Case 161
                Message = "electrical measurement profiles cannot be edited."
                Exit Sub
        End Select


    End Sub

    Private Sub UpdateToolTips()

        ToolTip1.SetToolTip(frameEffluents_tubing, "to enter data at end tubing. needs dead volume in experiment window")
        ToolTip1.SetToolTip(frameEffluents, "to enter data at outlet face of sample")
        ToolTip1.SetToolTip(GroupBoxVolumeBalancesteadyState, "to enter data with separator")
        ' An empty string gives FrameSaturation no tooltip.
        ToolTip1.SetToolTip(FrameSaturation, "")
        ToolTip1.SetToolTip(framePressures, "to enter pressure data")
        ToolTip1.SetToolTip(frameKrpc, "to enter Kr and Pc curves. Kr and Pc can be generated in Kr input and Pc input")
        ToolTip1.SetToolTip(frameKPhi, "for composite sample with several K and Phi")
        ToolTip1.SetToolTip(frameProfiles, "to enter profile data within the sample")
        ToolTip1.SetToolTip(FramePcPorousPlate, "for porous place experiments")
        ToolTip1.SetToolTip(FramePcCentri, "to enter data from centrifugation experiments")
        ToolTip1.SetToolTip(frameCorrections, "to correct for dead volumes and offsets. Offset must be performed first")
        ToolTip1.SetToolTip(FrameFit_Edit, "action on the selected data")

    End Sub



End Class
