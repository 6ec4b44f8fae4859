' Event handlers for a form that edits the initial values of the Pc_LET parameters, picks which of
' them a fit may vary, and starts or accepts that fit on the record VAR_Pc_LETFit(Indice). On load
' the form restores its saved position, colours its controls and keeps the record it opened on; on
' close it saves that position and hides the edit-points graph when nothing else shows it. Every
' parameter has a Fit checkbox that is kept in step with CheckAll, and each edited text box calls
' Validate_Renamed when it loses focus. The shared Navigation.Flag_Initialization and
' Navigation.Flag_ActualiseFrames flags make handlers exit while the form is being filled in code,
' which stops changes from cascading. Option Compare Text makes every string comparison in this
' file ignore case, including the LET_Type tests and InStr.
Option Compare Text

Partial Friend Class frmGEN_Fit_PcLET
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each parameter has three controls: a Fit checkbox, an Initial box the user edits, and a
    ''' Final box that the load handler paints in the read-only colour. WithEvents lets the Handles
    ''' clauses below bind to them.
    ''' </summary>
    Public WithEvents CheckPcLET_TSpontaneous_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtPcLET_TSpontaneous_Final As System.Windows.Forms.TextBox
    Public WithEvents txtPcLET_TSpontaneous_Initial As System.Windows.Forms.TextBox
    Public WithEvents CheckPcLET_ESpontaneous_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtPcLET_ESpontaneous_Final As System.Windows.Forms.TextBox
    Public WithEvents txtPcLET_ESpontaneous_Initial As System.Windows.Forms.TextBox
    Public WithEvents CheckPcLET_LSpontaneous_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtPcLET_LSpontaneous_Final As System.Windows.Forms.TextBox
    Public WithEvents txtPcLET_LSpontaneous_Initial As System.Windows.Forms.TextBox
    Public WithEvents CheckPcLET_PMin_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtPcLET_PMin_Final As System.Windows.Forms.TextBox
    Public WithEvents txtPcLET_PMin_Initial As System.Windows.Forms.TextBox
    Public WithEvents CheckPcLET_PThreshold_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtPcLET_PThreshold_Final As System.Windows.Forms.TextBox
    Public WithEvents txtPcLET_PThreshold_Initial As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The load handler gives this panel a plain white background, overriding the edit colour it
    ''' gives other panels in its first pass.
    ''' </summary>
    Friend WithEvents Panel_whitebackground As System.Windows.Forms.Panel
    ''' <summary>
    ''' Treated like a Final box: the load handler paints it read-only even though its name does not
    ''' contain "Final".
    ''' </summary>
    Public WithEvents TextPcLET_Sws As System.Windows.Forms.TextBox

    '*******************************************************************************************
    Private frmIndex As Integer
    Private Flag_Valeurs_Defaut As Boolean 'Variable qui est a true si la form vient d'être chargé

    ''' <summary>
    ''' Set in the load handler from VAR_Pc_LETFit(Indice), so it holds the record as it stood when
    ''' the form opened.
    ''' </summary>
    Private Pc_LETFit_Reset As Pc_LETFit_Def 'ajout pour la mise à 0
    ''' <summary>
    ''' Setup order matters: the position is restored and clamped, controls are coloured, the
    ''' starting record is kept, and the form is marked visible last.
    ''' </summary>
    Private Sub frmGEN_Fit_Pc_LET_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True

        ' Keeps the index the form opened for. cmdAccept_Click writes through frmIndex, while most
        ' other handlers read the global Indice at the moment they run.
        frmIndex = Indice
        ' GetSetting reads the position saved by the FormClosed handler and falls back to 140 and
        ' 20 the first time. CSng converts the stored text back to a number.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "FitPcLETLeft", CStr(140)))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "FitPcLETTop", CStr(20)))
        Me.Width = 429
        Me.Height = 654
        ' Keeps the form reachable. For example, with Main_Height 800 and a saved Top of 700, 700
        ' + 166 = 866 > 800, so Top is reset to 20. Left gets the same test with a margin of 66.
        If (Me.Top + 166) > GEN_Info.Main_Height Then Me.Top = 20
        If (Me.Left + 66) > GEN_Info.Main_Width Then Me.Left = 66

        Me.BackColor = Color_EditFit

        Dim Child As System.Windows.Forms.Control
        ' First pass over direct children. Checkboxes, radio buttons, panels and group boxes get
        ' the edit colour. Text boxes whose name contains "Final" (any case, because of Option
        ' Compare Text) get the read-only colour. Inside containers only checkboxes and radio
        ' buttons are recoloured.
        For Each Child In Me.Controls
            If TypeOf Child Is System.Windows.Forms.RadioButton Or TypeOf Child Is System.Windows.Forms.CheckBox Then
                Child.BackColor = Color_EditFit
            End If

            If TypeOf Child Is System.Windows.Forms.TextBox Then
                If InStr(Child.Name, "Final") <> 0 Then
                    Child.BackColor = Color_Read_Only
                End If
            End If

            If TypeOf Child Is System.Windows.Forms.Panel Or TypeOf Child Is System.Windows.Forms.GroupBox Then
                Child.BackColor = Color_EditFit
                Dim GrandChild As System.Windows.Forms.Control
                For Each GrandChild In Child.Controls
                    If TypeOf GrandChild Is System.Windows.Forms.CheckBox Or TypeOf GrandChild Is System.Windows.Forms.RadioButton Then
                        GrandChild.BackColor = Color_EditFit
                    End If
                Next
            End If
        Next Child

        cmdCalculate.BackColor = Color_Calculate
        cmdAccept.BackColor = Color_Accept

        ' Second pass, needed because the first pass never recolours text boxes inside panels.
        ' String.Contains is case-sensitive, unlike the InStr test above, so here only names with
        ' exactly "Final" match.
        For Each Child In Me.Controls
            If TypeOf Child Is System.Windows.Forms.Panel Then
                Dim GrandChild As System.Windows.Forms.Control
                For Each GrandChild In Child.Controls
                    If TypeOf GrandChild Is System.Windows.Forms.TextBox And GrandChild.Name.Contains("Final") Then
                        GrandChild.BackColor = Color_Read_Only
                    End If
                Next
            End If
        Next Child

        TextPcLET_Sws.BackColor = Color_Read_Only

        Panel_whitebackground.BackColor = Color.White

        Pc_LETFit_Reset = VAR_Pc_LETFit(Indice)

        ' Marks this form as open. The FormClosed handler clears the flag, and other forms can
        ' test it.
        Navigation.Feuille_Visible(FORM_GEN_FIT_PC_LET) = True
    End Sub
    Private Sub frmGEN_Fit_Pc_LET_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The position is saved only from the normal window state, so a minimized or maximized
        ' window does not overwrite the last usable Left/Top.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "FitPcLETLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "FitPcLETTop", CStr(Me.Top))
        End If

        Navigation.Feuille_Visible(FORM_GEN_FIT_PC_LET) = False

        ' The edit-points graph is hidden and erased only if the edit-points form is not open, so
        ' closing this form never removes a graph that form still shows.
        If Not Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
            If VAR_DisplayGraph_EditPoints(Indice).Visible Then
                VAR_DisplayGraph_EditPoints(Indice).Visible = False
                ' The global Indice is set to -1 just for the erase call and then restored, so
                ' code that runs afterwards sees the same index as before.
                Dim Indice_Old As Integer = Indice
                Indice = -1
                GEN_Efface_GraphEditPoints()
                Indice = Indice_Old
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies CheckAll's state to the parameter checkboxes. Flag_ActualiseFrames is raised first,
    ''' so the individual checkbox handlers exit at once instead of calling Actualise_Check_Box,
    ''' which would recompute CheckAll in the middle of the loop.
    ''' </summary>
    Private Sub CheckAll_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAll.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub

        If Not Navigation.Flag_ActualiseFrames Then

            Navigation.Flag_ActualiseFrames = True

            ' For primary_drainage only 7 boxes follow CheckAll (the three Forced, PMax,
            ' PThreshold, Smax, Smin). The three Spontaneous boxes and PMin are forced to
            ' Unchecked. Actualise_Check_Box counts the same 7.
            If VAR_Pc_LETFit(Indice).LET_Type = "primary_drainage" Then

                Me.CheckPcLET_LForced_Fit.CheckState = Me.CheckAll.CheckState
                Me.CheckPcLET_EForced_Fit.CheckState = Me.CheckAll.CheckState
                Me.CheckPcLET_TForced_Fit.CheckState = Me.CheckAll.CheckState

                Me.CheckPcLET_LSpontaneous_Fit.CheckState = System.Windows.Forms.CheckState.Unchecked
                Me.CheckPcLET_ESpontaneous_Fit.CheckState = System.Windows.Forms.CheckState.Unchecked
                Me.CheckPcLET_TSpontaneous_Fit.CheckState = System.Windows.Forms.CheckState.Unchecked

                Me.CheckPcLET_PMax_Fit.CheckState = Me.CheckAll.CheckState
                Me.CheckPcLET_PMin_Fit.CheckState = System.Windows.Forms.CheckState.Unchecked
                Me.CheckPcLET_PThreshold_Fit.CheckState = Me.CheckAll.CheckState

                Me.CheckPcLET_Smax_Fit.CheckState = Me.CheckAll.CheckState
                Me.CheckPcLET_Smin_Fit.CheckState = Me.CheckAll.CheckState

            Else

                ' For any other LET_Type all 11 parameter boxes follow CheckAll, matching the
                ' count of 11 in Actualise_Check_Box.
                Me.CheckPcLET_LForced_Fit.CheckState = Me.CheckAll.CheckState
                Me.CheckPcLET_EForced_Fit.CheckState = Me.CheckAll.CheckState
                Me.CheckPcLET_TForced_Fit.CheckState = Me.CheckAll.CheckState

                Me.CheckPcLET_LSpontaneous_Fit.CheckState = Me.CheckAll.CheckState
                Me.CheckPcLET_ESpontaneous_Fit.CheckState = Me.CheckAll.CheckState
                Me.CheckPcLET_TSpontaneous_Fit.CheckState = Me.CheckAll.CheckState

                Me.CheckPcLET_PMax_Fit.CheckState = Me.CheckAll.CheckState
                Me.CheckPcLET_PMin_Fit.CheckState = Me.CheckAll.CheckState
                Me.CheckPcLET_PThreshold_Fit.CheckState = Me.CheckAll.CheckState

                Me.CheckPcLET_Smax_Fit.CheckState = Me.CheckAll.CheckState
                Me.CheckPcLET_Smin_Fit.CheckState = Me.CheckAll.CheckState

            End If

            ' Lowers the guard so later user clicks on single boxes update CheckAll again.
            Navigation.Flag_ActualiseFrames = False
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for each Fit box below: do nothing while frames are refreshed or initialised,
    ''' otherwise recompute CheckAll from the boxes' states.
    ''' </summary>
    Private Sub CheckPcLET_LForced_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPcLET_LForced_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Actualise_Check_Box()
    End Sub
    Private Sub CheckPcLET_EForced_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPcLET_EForced_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Actualise_Check_Box()
    End Sub
    Private Sub CheckPcLET_TForced_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPcLET_TForced_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Actualise_Check_Box()
    End Sub
    Private Sub CheckPcLET_LSpontaneous_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPcLET_LSpontaneous_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Actualise_Check_Box()
    End Sub
    Private Sub CheckPcLET_ESpontaneous_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPcLET_ESpontaneous_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Actualise_Check_Box()
    End Sub
    Private Sub CheckPcLET_TSpontaneous_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPcLET_TSpontaneous_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Actualise_Check_Box()
    End Sub
    ''' <summary>
    ''' The handler name uses Pmax while the control is CheckPcLET_PMax_Fit. Binding works through
    ''' the Handles clause, not through the name.
    ''' </summary>
    Private Sub CheckPcLET_Pmax_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPcLET_PMax_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Actualise_Check_Box()
    End Sub
    Private Sub CheckPcLET_Pmin_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPcLET_PMin_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Actualise_Check_Box()
    End Sub
    Private Sub CheckPcLET_PThreshold_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPcLET_PThreshold_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Actualise_Check_Box()
    End Sub
    Private Sub CheckPcLET_Smax_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPcLET_Smax_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Actualise_Check_Box()
    End Sub
    Private Sub CheckPcLET_Smin_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPcLET_Smin_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Actualise_Check_Box()
    End Sub

    ''' <summary>
    ''' Makes the current fitted values (_SI) the new initial values, so the next Calculate starts
    ''' from them.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        ' Uses frmIndex, so the record written is the one the form opened on, even if the global
        ' Indice has changed since.
        With VAR_Pc_LETFit(frmIndex)
            .Forced_L_Initial_SI = .Forced_L_SI
            .Forced_E_Initial_SI = .Forced_E_SI
            .Forced_T_Initial_SI = .Forced_T_SI
            .Spontaneous_L_Initial_SI = .Spontaneous_L_SI
            .Spontaneous_E_Initial_SI = .Spontaneous_E_SI
            .Spontaneous_T_Initial_SI = .Spontaneous_T_SI
            .Pmax_Initial_SI = .Pmax_SI
            .Pmin_Initial_SI = .Pmin_SI
            .Pt_Initial_SI = .Pt_SI
            .Satmin_Initial_SI = .Satmin_SI
            .Satmax_Initial_SI = .Satmax_SI

            ' Also copies the saturation bounds into VAR_InfoProperties as its lower and larger X
            ' values for the same index.
            VAR_InfoProperties(frmIndex).LowerX_Values_SI = .Satmin_SI
            VAR_InfoProperties(frmIndex).LargerX_Values_SI = .Satmax_SI
        End With

        ' Refreshes the displayed frames after the Initial values have changed.
        Actualise_Frames()

        Flag_Valeurs_Defaut = False
    End Sub
    ''' <summary>
    ''' Runs a fit. Pending text edits are first committed by Validate_Renamed, then Pre_Fit_Pc_LET
    ''' must report the data usable before the engine is selected.
    ''' </summary>
    Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()

        ' A Boolean starts at False, so the fit is skipped unless Pre_Fit_Pc_LET sets DonneesOK to
        ' True.
        Dim DonneesOK As Boolean
        Pre_Fit_Pc_LET(DonneesOK)
        If Not DonneesOK Then Exit Sub

        ' Fit_Asked is True only while Select_Moteur runs and is cleared straight after, so code
        ' that tests it sees a fit request only during this call.
        Navigation.Fit_Asked = True
        Select_Moteur()
        Navigation.Fit_Asked = False
    End Sub
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both for the radio button that is cleared and for the one that is set.
    ''' The Checked test makes only the newly selected option change LET_Type. eventSender.Checked
    ''' is a late-bound call on the sender.
    ''' </summary>
    Private Sub optionLET_SecondaryDrainage_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLET_SecondaryDrainage.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If eventSender.Checked Then
            ' Changing LET_Type also changes which Fit boxes CheckAll drives and how many
            ' Actualise_Check_Box expects.
            VAR_Pc_LETFit(Indice).LET_Type = "secondary_drainage"
            Validate_Renamed()
        End If
    End Sub
    Private Sub optionLET_PrimaryDrainage_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLET_PrimaryDrainage.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If eventSender.Checked Then
            ' After this, CheckAll and Actualise_Check_Box leave the Spontaneous and PMin boxes
            ' out of their 7-box count.
            VAR_Pc_LETFit(Indice).LET_Type = "primary_drainage"
            Validate_Renamed()
        End If
    End Sub
    Private Sub optionLET_Imbibition_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLET_Imbibition.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If eventSender.Checked Then
            ' Like secondary drainage, imbibition is handled by the 11-box branch of CheckAll and
            ' Actualise_Check_Box.
            VAR_Pc_LETFit(Indice).LET_Type = "imbibition"
            Validate_Renamed()
        End If
    End Sub
    ''' <summary>
    ''' When the box becomes checked, the ESpontaneous Fit box is cleared before validating.
    ''' Clearing the box on uncheck does nothing.
    ''' </summary>
    Private Sub CheckPcLET_Sws_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If sender.Checked Then
            CheckPcLET_ESpontaneous_Fit.Checked = False
            Validate_Renamed()
        End If
    End Sub
    ''' <summary>
    ''' SelectAllText gets the form's active control rather than eventSender. During Enter that is
    ''' the control that just received focus.
    ''' </summary>
    Private Sub CheckPcLET_Sws_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SelectAllText(Me.ActiveControl)
    End Sub
    ''' <summary>
    ''' Each Validating handler below pushes the edited text through Validate_Renamed when focus
    ''' leaves the box. They skip only while frames are being refreshed in code, and unlike the
    ''' click handlers they do not test Flag_Initialization.
    ''' </summary>
    Private Sub txtPcLET_Sws_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextPcLET_Sws.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Final boxes are validated the same way as Initial boxes, even though the load handler paints
    ''' them read-only.
    ''' </summary>
    Private Sub txtPcLET_ESpontaneous_Final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_ESpontaneous_Final.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPcLET_ESpontaneous_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_ESpontaneous_Initial.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPcLET_LSpontaneous_Final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_LSpontaneous_Final.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPcLET_LSpontaneous_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_LSpontaneous_Initial.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPcLET_TSpontaneous_Final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_TSpontaneous_Final.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPcLET_TSpontaneous_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_TSpontaneous_Initial.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' The Forced boxes follow the same Validating pattern as the Spontaneous ones above.
    ''' </summary>
    Private Sub txtPcLET_EForced_Final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_EForced_Final.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPcLET_EForced_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_EForced_Initial.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPcLET_Lforced_Final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_Lforced_Final.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPcLET_Lforced_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_Lforced_Initial.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPcLET_TForced_Final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_TForced_Final.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPcLET_TForced_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_TForced_Initial.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' The pressure boxes (PMax, PMin, PThreshold) use the same Validating pattern for both their
    ''' Initial and Final boxes.
    ''' </summary>
    Private Sub txtPcLET_PMax_Final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_PMax_Final.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPcLET_PMax_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_PMax_Initial.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPcLET_PMin_Final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_PMin_Final.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPcLET_PMin_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_PMin_Initial.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPcLET_PThreshold_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_PThreshold_Initial.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPcLET_PThreshold_Final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcLET_PThreshold_Final.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Each Enter handler below selects the whole content of the Initial box just entered, so
    ''' typing replaces the old value.
    ''' </summary>
    Private Sub txtPcLET_Smin_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPcLET_Smin_Initial.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtPcLET_Smax_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPcLET_Smax_Initial.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtPcLET_LSpontaneous_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPcLET_LSpontaneous_Initial.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtPcLET_ESpontaneous_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPcLET_ESpontaneous_Initial.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtPcLET_TSpontaneous_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPcLET_TSpontaneous_Initial.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtPcLET_Lforced_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPcLET_Lforced_Initial.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtPcLET_EForced_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPcLET_EForced_Initial.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtPcLET_TForced_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPcLET_TForced_Initial.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtPcLET_PMax_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPcLET_PMax_Initial.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtPcLET_PMin_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPcLET_PMin_Initial.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtPcLET_PThreshold_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPcLET_PThreshold_Initial.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    ''' <summary>
    ''' Recomputes CheckAll from the individual boxes. The guard flag makes the CheckAll handler
    ''' skip its body, so setting CheckAll here does not push its state back onto every box.
    ''' </summary>
    Private Sub Actualise_Check_Box()
        If Not Navigation.Flag_ActualiseFrames Then
            Dim Check_All As Integer

            Navigation.Flag_ActualiseFrames = True

            If VAR_Pc_LETFit(Indice).LET_Type = "primary_drainage" Then
                ' Adds up the CheckState values (Unchecked = 0, Checked = 1). CInt on the first
                ' term makes the sum Integer arithmetic. Only the 7 boxes that CheckAll drives for
                ' primary_drainage are counted.
                Check_All = CInt(Me.CheckPcLET_Smin_Fit.CheckState) + Me.CheckPcLET_Smax_Fit.CheckState + _
                            Me.CheckPcLET_LForced_Fit.CheckState + Me.CheckPcLET_EForced_Fit.CheckState + Me.CheckPcLET_TForced_Fit.CheckState + _
                            (Me.CheckPcLET_PMax_Fit.CheckState + Me.CheckPcLET_PThreshold_Fit.CheckState)
                ' In VB a True comparison is -1, so Unchecked - (True) = 0 - (-1) = 1 = Checked,
                ' and a False one gives 0 = Unchecked. For example, all 7 boxes checked gives 7,
                ' so CheckAll is checked; with 6 it is cleared.
                Me.CheckAll.CheckState = System.Windows.Forms.CheckState.Unchecked - (Check_All = 7)
            Else
                Check_All = CInt(Me.CheckPcLET_Smin_Fit.CheckState) + Me.CheckPcLET_Smax_Fit.CheckState + _
                            Me.CheckPcLET_LForced_Fit.CheckState + Me.CheckPcLET_EForced_Fit.CheckState + Me.CheckPcLET_TForced_Fit.CheckState + _
                            Me.CheckPcLET_LSpontaneous_Fit.CheckState + Me.CheckPcLET_ESpontaneous_Fit.CheckState + Me.CheckPcLET_TSpontaneous_Fit.CheckState + _
                            (Me.CheckPcLET_PMax_Fit.CheckState + Me.CheckPcLET_PMin_Fit.CheckState + Me.CheckPcLET_PThreshold_Fit.CheckState)
                ' Same conversion over all 11 boxes. For example, 10 checked and one unchecked
                ' gives 10, which is not 11, so CheckAll becomes Unchecked.
                Me.CheckAll.CheckState = System.Windows.Forms.CheckState.Unchecked - (Check_All = 11)
            End If

            Navigation.Flag_ActualiseFrames = False
        End If
    End Sub
    ''' <summary>
    ''' Copies each parameter box's AccessibleDescription text into the matching _F field of the
    ''' current record, for both the Initial and Final boxes of all 11 parameters (22 assignments).
    ''' It is Public and reads the global Indice, not frmIndex.
    ''' </summary>
    Public Sub Actualise_Format()
        With VAR_Pc_LETFit(Indice)
            .Forced_L_Initial_F = txtPcLET_Lforced_Initial.AccessibleDescription
            .Forced_E_Initial_F = txtPcLET_EForced_Initial.AccessibleDescription
            .Forced_T_Initial_F = txtPcLET_TForced_Initial.AccessibleDescription

            .Forced_L_Final_F = txtPcLET_Lforced_Final.AccessibleDescription
            .Forced_E_Final_F = txtPcLET_EForced_Final.AccessibleDescription
            .Forced_T_Final_F = txtPcLET_TForced_Final.AccessibleDescription

            .Spontaneous_L_Initial_F = txtPcLET_LSpontaneous_Initial.AccessibleDescription
            .Spontaneous_E_Initial_F = txtPcLET_ESpontaneous_Initial.AccessibleDescription
            .Spontaneous_T_Initial_F = txtPcLET_TSpontaneous_Initial.AccessibleDescription

            .Spontaneous_L_Final_F = txtPcLET_LSpontaneous_Final.AccessibleDescription
            .Spontaneous_E_Final_F = txtPcLET_ESpontaneous_Final.AccessibleDescription
            .Spontaneous_T_Final_F = txtPcLET_TSpontaneous_Final.AccessibleDescription

            .Pmax_Initial_F = txtPcLET_PMax_Initial.AccessibleDescription
            .Pmax_Final_F = txtPcLET_PMax_Final.AccessibleDescription
            .Pmin_Initial_F = txtPcLET_PMin_Initial.AccessibleDescription
            .Pmin_Final_F = txtPcLET_PMin_Final.AccessibleDescription
            .Pt_Initial_F = txtPcLET_PThreshold_Initial.AccessibleDescription
            .Pt_Final_F = txtPcLET_PThreshold_Final.AccessibleDescription

            ' The saturation boxes are included here even though they have no Validating handler
            ' in this file.
            .Satmin_Initial_F = txtPcLET_Smin_Initial.AccessibleDescription
            .Satmin_Final_F = txtPcLET_Smin_Final.AccessibleDescription
            .Satmax_Initial_F = txtPcLET_Smax_Initial.AccessibleDescription
            .Satmax_Final_F = txtPcLET_Smax_Final.AccessibleDescription
        End With
    End Sub

End Class
