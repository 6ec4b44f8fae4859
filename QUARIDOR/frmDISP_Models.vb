' Edits one fitted parameter of an analytical dispersion model, either the classic dispersivity or
' Koval's H, and picks the model from the window caption in Load. The form works on a local clone
' of the parameter plus two fit flags: Update_local_from_global_Parameters pulls them from DISP
' and VAR_InfoProperties, and Update_Global_from_local_Parameters pushes them back.
' Validate_Renamed reads the controls into that copy, pushes it, and then redraws the controls
' through Actualise_Format and Actualise_Frames. One shared handler serves the calculate, draw and
' accept buttons: it checks the sample data, validates, may run the fit, and then runs
' DISP_Moteur. Handlers return early while Flag_ActualiseFrames or Flag_Initialization is set, so
' updates made by code are not written back.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Public Class frmDISP_Models
    ''' <summary>
    ''' Working copy of the model parameter, always filled from a Clone, so edits reach DISP only
    ''' when Update_Global_from_local_Parameters runs.
    ''' </summary>
    Private loParam As DISP_Definitions.Parameter_To_Optimzed
    ''' <summary>
    ''' Holds ModelType followed by the effluent type when that fit is requested, otherwise "none".
    ''' </summary>
    Private loFlag_Effluent As String
    Private loFlag_Profiles As String
    ''' <summary>
    ''' Either "classic " or "Koval ", with a trailing space; the Select Case branches and the
    ''' stored flags must match it exactly.
    ''' </summary>
    Private ModelType As String

    Private Sub frmDISP_Models_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim KeyCode As Short = e.KeyCode
        ' Integer division by &H10000 shifts the modifier bits down, so Shift becomes 1, Control 2
        ' and Alt 4; "And 7" keeps only those bits, so Ctrl+Shift gives 3.
        Dim Shift As Short = e.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7

    End Sub

    Private Sub frmDISP_Models_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000

        ' Both values are cleared on any key release, whichever key it was.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0

    End Sub

    Private Sub frmDISP_Models_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Restores the saved position, defaulting to 135 and 0 the first time.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_ModelsLeft", 135))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_ModelsTop", 0))

        Me.Width = 360
        Me.Height = 540
        ' Pulls the form back when the saved position is too far out; with Main_Height 700 and Top
        ' 600, 766 > 700, so Top becomes 20.
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66

        txtParam_Final.BackColor = Color_Read_Only
        cmdCalculate.BackColor = Color_Calculate
        cmdAccept.BackColor = Color_Accept
        UpdateFrameFont(Me)

        With ListView_Profiles
            Dim Index As Integer

            ' --- Profiles
            .Items.Clear()
            ' One row per data point, numbered from 1; a row is ticked when column 3 of that point
            ' is positive, and ListView_Profiles_ItemCheck writes 1 or -1 there.
            For Index = 1 To VAR_DataPoints(3).NbPoints
                .Items.Add(CStr(Index))
                .Items(.Items.Count - 1).Checked = VAR_DataPoints(3).Values_SI(3, Index) > 0
            Next
        End With

        Pict_V.Visible = True
        ' The caption selects the model; any other caption leaves ModelType empty, and then
        ' neither update routine copies anything.
        Select Case Me.Text
            Case "Hydrodynamic dispersion"
                ModelType = "classic "
                Pict_C_Classic.Visible = True
                Pict_F_vs_C_Classic.Visible = True
                Pict_Flux_Classic.Visible = True
                Pict_z2.Visible = True
                Pict_z1.Visible = True
                ' Tags are indices into VAR_DisplayGraph_XY, read by check_graph_CheckedChanged
                ' and Actualise_Frames; the classic model uses 5 and 6 and Koval uses 7 and 8, the
                ' same indices its flags use in VAR_InfoProperties.
                check_Graph_effluent.Tag = "5"
                check_Graph__Profiles.Tag = "6"
                lblParam_Name.Text = "dispersivity"
            Case "Koval' s model"
                ModelType = "Koval "
                ' The Koval pictures are moved into frame_Model_Equations and stacked at heights
                ' 19, 77 and 124.
                Pict_F_vs_C_Koval.Location = New System.Drawing.Point(8, 19)
                Pict_F_vs_C_Koval.Visible = True
                Pict_Flux_Koval.Parent = frame_Model_Equations
                Pict_Flux_Koval.Location = New System.Drawing.Point(8, 77)
                Pict_Flux_Koval.Visible = True
                Pict_C_Koval.Parent = frame_Model_Equations
                Pict_C_Koval.Location = New System.Drawing.Point(8, 124)
                Pict_C_Koval.Visible = True
                check_Graph_effluent.Tag = "7"
                check_Graph__Profiles.Tag = "8"
                lblParam_Name.Text = "H"
        End Select

        ' Must run after ModelType is set, because it branches on it.
        Call Update_local_from_global_Parameters()


        GEN_Combo_Unit(Me.cboUnitParam, loParam.U_Type)
        ' Slot 77 is shared by both model forms, so FormClosed clears it only if the other form is
        ' not open.
        Navigation.Feuille_Visible(77) = True

    End Sub

    Private Sub frmDISP_Models_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim Index As Integer
        Dim Analytiqe_Inverse As String

        ' Saves the position only in the normal state, so minimized or maximized coordinates are
        ' not stored.
        If (Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized) And (Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_ModelsLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_ModelsTop", CStr(Me.Top))
        End If

        ' Finds the caption of the other model form.
        Select Case Me.Text
            Case "Hydrodynamic dispersion"
                Analytiqe_Inverse = "Koval' s model"
            Case "Koval' s model"
                Analytiqe_Inverse = "Hydrodynamic dispersion"
        End Select

        Navigation.Feuille_Visible(77) = False
        For Index = Application.OpenForms.Count - 1 To 0 Step -1
            With Application.OpenForms
                If .Item(Index).Text = Analytiqe_Inverse Then
                    Navigation.Feuille_Visible(77) = True
                    Exit For
                End If
            End With
        Next Index
    End Sub

    Private Sub cboUnitParam_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUnitParam.SelectedIndexChanged
        Dim obj As System.Windows.Forms.ComboBox

        ' Stores only the unit name; the text boxes keep their numbers, so the next
        ' Validate_Renamed reads them in the new unit.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        obj = CType(sender, System.Windows.Forms.ComboBox)
        loParam.U = obj.Text
        Call Update_Global_from_local_Parameters()
    End Sub

    Private Sub check_graph_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles check_Graph_effluent.CheckedChanged, check_Graph__Profiles.CheckedChanged, check_Graph_Models_Comparison.CheckedChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If TypeOf sender Is System.Windows.Forms.CheckBox Then

            ' Tag holds the graph index, and controls with a non-numeric tag are ignored.
            If loIsNumeric(sender.Tag) Then

                Indice = sender.Tag
                VAR_DisplayGraph_XY(Indice).Visible = sender.Checked
                Navigation.Modif = True
                DISP_Lance_Graph_XY()

                ' --- Redonne le focus sur la feuille active
                Activate()
            End If
        End If
    End Sub


    Private Sub cmdCalculate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCalculate.Click, cmdAccept.Click, cmdDraw.Click
        Dim Erreur As String

        Erreur = ""
        ' Both the input checks below and runtime errors end at LocalError.
        On Error GoTo LocalError

        With DISP

            ' --- Calculate reference time for the sample
            .L_ref = Sample.Length_SI
            If .L_ref <= 0 Then
                Erreur = "Please enter the sample length"
                GoTo LocalError
            End If
            ' Reference time is pore volume over flow rate: L=0.1 m, A=0.001 m², porosity 0.3 and
            ' Q=1e-6 m³/s give 3e-5/1e-6 = 30 s. When Q is not positive, t_ref keeps its earlier
            ' value.
            If .Q_SI > 0 Then
                .t_ref = Sample.Length_SI * Sample.Section_SI * Sample.Porosity_SI / .Q_SI
            End If
            If .t_ref <= 0 Then
                Erreur = "Please enter the sample section, the porosity and the flow rate"
                GoTo LocalError
            End If

            ' Runs first so that loParam and the fit flags hold what is currently typed and
            ' ticked.
            Call Validate_Renamed()

            Select Case DirectCast(sender, System.Windows.Forms.Button).Name
                Case "cmdCalculate"
                    ' The fit runs only when either fit box is ticked; its result is read back
                    ' from the DISP field that matches the model and becomes the current value.
                    If loParam.Fit Then
                        Call DISP_CalculFit_ANALYTICALMODELS(ModelType)

                        Select Case ModelType
                            Case "classic "
                                loParam.Final_SI = DISP.Dispersivity.Final_SI
                            Case "Koval "
                                loParam.Final_SI = DISP.H_Koval.Final_SI
                        End Select
                        loParam.SI = loParam.Final_SI
                    End If
                Case "cmdDraw"
                    ' Draw plots with the initial guess.
                    loParam.SI = loParam.Initial_SI
                Case "cmdAccept"
                    ' Accept promotes the fitted value to both the initial guess and the current
                    ' value.
                    loParam.Initial_SI = loParam.Final_SI
                    loParam.SI = loParam.Final_SI
            End Select
        End With

        ' Pushes loParam before DISP_Moteur so the engine uses these values.
        Call Update_Global_from_local_Parameters()
        Call DISP_Moteur()
        ' Keeps the normal path from falling into LocalError.
        Exit Sub

LocalError:
        ' Runtime errors also land here with Erreur empty, so their description is shown
        ' instead.
        If Erreur = "" Then Erreur = Err.Description
        If Erreur <> "" Then MsgBox(Erreur)

    End Sub


    Private Sub cmdValidate_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles cmdValidate.Click
        Call Validate_Renamed()
    End Sub

    Private Sub ListView_Profiles_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListView_Profiles.ItemCheck
        Dim Index As Integer

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        ' ListView rows count from 0 and data points from 1, so the first row is point 1.
        Index = e.Index + 1

        With VAR_DataPoints(3)

            ' NewValue is used because Checked still holds the old state during ItemCheck.
            If e.NewValue = System.Windows.Forms.CheckState.Checked Then
                .Values_SI(3, Index) = 1
            Else
                .Values_SI(3, Index) = -1
            End If

        End With
    End Sub

    Private Sub txtParam_Initial_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtParam_Initial.Enter
        Dim tmpControl As Control

        ' Selects all of the text, then restores the focus that SelectAllText may have moved.
        tmpControl = Me.ActiveControl
        SelectAllText(tmpControl)
        Me.ActiveControl = tmpControl
    End Sub

    Private Sub txtParam_Initial_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtParam_Initial.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Call Validate_Renamed()

    End Sub

    Public Sub Actualise_Format()

        With DISP
            ' The display formats live in the text boxes' AccessibleDescription, which
            ' Actualise_Frames writes.
            loParam.Initial_F = txtParam_Initial.AccessibleDescription
            loParam.Final_F = txtParam_Final.AccessibleDescription
        End With

        Call Update_Global_from_local_Parameters()

    End Sub

    Public Sub Actualise_Frames()
        Dim FloatTemp As Double
        Dim loIndice As Integer

        ' An error in one step skips only that statement, so Flag_ActualiseFrames is still cleared
        ' at the end.
        On Error Resume Next

        ' Stops the Checked and Text changes below from firing handlers that would write back.
        Navigation.Flag_ActualiseFrames = True

        With loParam
            check_Fit_effluent.Text = "Fit effluent " & DISP.Effluent_Type
            ' The box is ticked only when the stored flag matches the current model and effluent
            ' type, so changing DISP.Effluent_Type unticks it.
            check_Fit_effluent.Checked = (loFlag_Effluent = ModelType & DISP.Effluent_Type)
            check_Fit_profiles.Text = "Fit " & DISP.Profiles_Type & " profiles"
            check_Fit_profiles.Checked = (loFlag_Profiles = ModelType & DISP.Profiles_Type)
            If .U = "" Then .U = "m"
            cboUnitParam.Text = .U
            ' Displayed value is the SI value divided by the unit factor; with a factor of 0.01,
            ' 0.005 shows as 0.5.
            FloatTemp = .Initial_SI / Factor_Unit(.U_Type, .U)
            txtParam_Initial.Text = Format(FloatTemp, .Initial_F)
            txtParam_Initial.AccessibleDescription = .Initial_F
            FloatTemp = .Final_SI / Factor_Unit(.U_Type, .U)
            txtParam_Final.Text = Format(FloatTemp, .Final_F)
            txtParam_Final.AccessibleDescription = .Final_F
        End With

        With ListView_Profiles
            ' --- Profiles
            If .Items.Count <> VAR_DataPoints(3).NbPoints Then
                .Items.Clear()
                For loIndice = 1 To VAR_DataPoints(3).NbPoints
                    .Items.Add(CStr(loIndice))
                    .Items(.Items.Count - 1).Checked = VAR_DataPoints(3).Values_SI(3, loIndice) > 0
                Next loIndice
            End If
        End With

        ' Each graph check box is set to the visibility of the graph its tag indexes.
        For Each loControl As System.Windows.Forms.CheckBox In frameViewGraphs.Controls
            If loIsNumeric(loControl.Tag) Then
                loIndice = loControl.Tag

                loControl.Checked = VAR_DisplayGraph_XY(loIndice).Visible
            End If
        Next

        Navigation.Flag_ActualiseFrames = False

    End Sub


    Private Sub Update_Global_from_local_Parameters()

        Select Case ModelType

            Case "classic "

                With DISP
                    ' Stores a clone, so DISP and the form never share one object.
                    .Dispersivity = CType(loParam.Clone, DISP_Definitions.Parameter_To_Optimzed)
                    ' Flags go to entries 5 and 6, or 7 and 8, matching the graph tags.
                    VAR_InfoProperties(5).Analytical_Type = loFlag_Effluent
                    VAR_InfoProperties(6).Analytical_Type = loFlag_Profiles
                End With

            Case "Koval "

                With DISP
                    .H_Koval = CType(loParam.Clone, DISP_Definitions.Parameter_To_Optimzed)
                    VAR_InfoProperties(7).Analytical_Type = loFlag_Effluent
                    VAR_InfoProperties(8).Analytical_Type = loFlag_Profiles
                End With

        End Select
    End Sub

    Private Sub Update_local_from_global_Parameters()

        Select Case ModelType

            Case "classic "

                ' --- That's not the same syntax to copy "Parameter_To_Optimzed" structure
                loParam = CType(DISP.Dispersivity.Clone, DISP_Definitions.Parameter_To_Optimzed)
                loFlag_Effluent = VAR_InfoProperties(5).Analytical_Type
                loFlag_Profiles = VAR_InfoProperties(6).Analytical_Type

            Case "Koval "

                ' --- That's not the same syntax to copy "Parameter_To_Optimzed" structure
                loParam = CType(DISP.H_Koval.Clone, DISP_Definitions.Parameter_To_Optimzed)
                loFlag_Effluent = VAR_InfoProperties(7).Analytical_Type
                loFlag_Profiles = VAR_InfoProperties(8).Analytical_Type

        End Select

    End Sub

    Public Sub Validate_Renamed()

        ' When a text box does not parse, that assignment is skipped and the previous SI value
        ' stays.
        On Error Resume Next

        With loParam

            .U = cboUnitParam.Text
            ' SI value is the unit factor times the typed number; typing 50 with a factor of 0.01
            ' stores 0.5.
            .Initial_SI = Factor_Unit(.U_Type, .U) * Single.Parse(Me.txtParam_Initial.Text)
            .Final_SI = Factor_Unit(.U_Type, .U) * Single.Parse(Me.txtParam_Final.Text)

        End With

        With DISP
            If check_Fit_effluent.Checked Then
                loFlag_Effluent = ModelType & .Effluent_Type
            Else
                loFlag_Effluent = "none"
            End If

            If check_Fit_profiles.Checked Then
                loFlag_Profiles = ModelType & .Profiles_Type
            Else
                loFlag_Profiles = "none"
            End If


            ' The fit runs when either the effluent or the profile fit is ticked.
            loParam.Fit = check_Fit_effluent.Checked Or check_Fit_profiles.Checked
        End With

        ' Pushes first, then stores the formats, then redraws the controls from loParam so the
        ' values show in their formats.
        Call Update_Global_from_local_Parameters()
        Call Actualise_Format()
        Call Actualise_Frames()

    End Sub


End Class
