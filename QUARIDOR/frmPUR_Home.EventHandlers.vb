' Connects the controls of a porosity and permeability home window to shared state in the Purcell
' and Navigation modules, and launches the child windows and computations behind it. Load builds
' the label arrays, restores the saved window position, colours the controls and fills the unit
' combos. FormClosed saves the position again. Most edit handlers return early while
' Navigation.Flag_ActualiseFrames or Navigation.Flag_Initialization is set, so filling the
' controls from code does not trigger validation again; user edits go to Validate_Renamed.
' Commands that open another window raise Flag_Initialization around Show. The selected curve type
' chooses slot 14, 15 or 16 in the shared VAR_ arrays. Option Compare Text makes every string test
' here case-insensitive, so "Free" or "Extrusion" match as well.
Option Compare Text

Partial Friend Class frmPUR_Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These four controls are declared WithEvents so the Handles clauses further down can bind to
    ''' them; putting a new control in a field moves its handlers to that control.
    ''' </summary>
    Public WithEvents cboUnit_BulkDensity As ComboBox
    Public WithEvents txtBulkDensity As TextBox
    Public WithEvents _lblParameters_4 As Label
    Public WithEvents cboUnit_SampleMass As ComboBox
    Public WithEvents txtSampleMass As TextBox
    Public WithEvents _lblParameters_3 As Label

    Private Sub frmPUR_Home_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The modifier flags in Keys sit above bit 16 (Shift &H10000, Control &H20000, Alt
        ' &H40000), so integer division leaves Shift=1, Ctrl=2, Alt=4. For Ctrl+Shift+A, KeyData
        ' is &H30041, which gives 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        ' And 7 keeps only the Shift, Ctrl and Alt bits; KeyPreview (set in Load) makes the form
        ' see keys typed in any child control.
        Navigation.Flag_KeyShift = Shift And 7
    End Sub

    Private Sub frmPUR_Home_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        'v8.3.1.14
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmPUR_Home_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Control As System.Windows.Forms.Control
        Dim LabelArray() As Object

        ' End stops the whole application at once, before any of the setup below runs.
        If Company.LicenseType = "free" Then
            MessageBox.Show("You cannot open this file with your current free license.")
            End
        End If

        ' For each prefix, the returned array is copied into an array resized to the same length,
        ' so every element is copied. An empty result gives ReDim (-1), which is an empty array
        ' and copies nothing.
        LabelArray = GEN_Fonctions.InitArray(Me, "_lblAscii_", Nothing)
        ReDim lblAscii(LabelArray.Length - 1)
        Array.Copy(LabelArray, lblAscii, lblAscii.Length)
        LabelArray = GEN_Fonctions.InitArray(Me, "_lblParameters_", Nothing)
        ReDim lblParameters(LabelArray.Length - 1)
        Array.Copy(LabelArray, lblParameters, lblParameters.Length)
        LabelArray = GEN_Fonctions.InitArray(Me, "_lblResults_", Nothing)
        ReDim lblResults(LabelArray.Length - 1)
        Array.Copy(LabelArray, lblResults, lblResults.Length)
        Me.KeyPreview = True
        ' Position is read from the per-user VB settings store under the application title; on
        ' first run the default "0" puts the window at the origin.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PUR_HomeLeft", CStr(0)))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PUR_HomeTop", CStr(0)))
        'v7.2.8
        Me.Width = 264
        Me.Height = 700
        ' Clamping negative saved coordinates keeps the window from opening partly off the left or
        ' top edge.
        If Me.Top < 0 Then Me.Top = 0
        If Me.Left < 0 Then Me.Left = 0

        Me.BackColor = Color_Home
        GEN_Fonctions.UpdateFrameFont(Me)

        Dim OneCheckBox As System.Windows.Forms.CheckBox = Nothing
        Dim OneGroupBox As GroupBox = Nothing


        ' Colouring reaches only top-level RadioButtons and GroupBoxes plus the CheckBoxes
        ' directly inside a GroupBox; deeper controls keep their own colours.
        For Each Control In Me.Controls
            If TypeOf Control Is RadioButton Or TypeOf Control Is GroupBox Then
                Control.BackColor = Color_Home
            End If
            If TypeOf Control Is GroupBox Then
                OneGroupBox = CType(Control, GroupBox)
                For Each f In OneGroupBox.Controls
                    If TypeOf f Is CheckBox Then
                        OneCheckBox = CType(f, CheckBox)
                        OneCheckBox.BackColor = Color_Home
                    End If
                Next
            End If
        Next
        Me.cmdEditPoints.BackColor = Color_EditFit
        Me.cmdFit.BackColor = Color_EditFit
        Me.txtMeanRadius.BackColor = Color_Read_Only
        Me.txtPorosity.BackColor = Color_Read_Only
        ' Each unit combo is filled for the quantity category named by its second argument.
        GEN_Combos.GEN_Combo_Unit(Me.cboUnit_IFT, "IFT")
        GEN_Combos.GEN_Combo_Unit(Me.cboUnit_Theta, "angle")
        GEN_Combos.GEN_Combo_Unit(Me.cboUnit_TotalVolume, "volume_sans_VP")
        GEN_Combos.GEN_Combo_Unit(Me.cboUnit_Porosity, "porosity")
        GEN_Combos.GEN_Combo_Unit(Me.cboUnit_MeanRadius, "length")
        GEN_Combos.GEN_Combo_Unit(Me.cboUnit_BulkDensity, "density")
        GEN_Combos.GEN_Combo_Unit(Me.cboUnit_SampleMass, "mass")
        GEN_Combos.Combo_Analytical_Type(Me.cboFit_Type)
        Navigation.PUR_Data_Validated = True
        Me.PictureLogo_Licenced_Client.Image = Company.Logo_Licenced.Image
        Me.PictureLogo_Licenced_Client.SizeMode = PictureBoxSizeMode.StretchImage
        ' Marks this window as open in the shared visibility table; FormClosed clears the same
        ' entry.
        Navigation.Feuille_Visible(FORM_PUR_HOME) = True
    End Sub
    Private Sub frmPUR_Home_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub frmPUR_Home_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Position is saved only in the normal state, because in the minimized or maximized state
        ' Left and Top do not give the normal placement that Load will restore.
        If (Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized) And (Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PUR_HomeLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PUR_HomeTop", CStr(Me.Top))
        End If
        Navigation.Feuille_Visible(FORM_PUR_HOME) = False
    End Sub


    Private Sub cboFit_Type_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFit_Type.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' Curve text maps to a slot: "intrusion" or empty goes to 14, "extrusion" to 15, "2nd
        ' intrusion" to 16. Any other text stores nothing.
        Select Case Purcell.Display_CurveType
            Case "intrusion", ""
                VAR_InfoProperties(14).Analytical_Type = cboFit_Type.Text
            Case "extrusion"
                VAR_InfoProperties(15).Analytical_Type = cboFit_Type.Text
            Case "2nd intrusion"
                VAR_InfoProperties(16).Analytical_Type = cboFit_Type.Text
        End Select
    End Sub

    Private Sub cboPUR_CurveType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPUR_curveType.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        ' Flag_Modif_Combo is True only for the length of this Validate_Renamed call, so that
        ' routine can tell a curve-type change apart from an ordinary validation.
        Purcell.Display_CurveType = cboPUR_curveType.Text
        Purcell.Flag_Modif_Combo = True
        Validate_Renamed()
        Purcell.Flag_Modif_Combo = False

    End Sub

    Private Sub cboType_RawData_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboType_RawData.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub


    ''' <summary>
    ''' Changing a unit only revalidates; the same guard pattern repeats for each unit combo below.
    ''' </summary>
    Private Sub cboUnit_IFT_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_IFT.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnit_MeanRadius_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_MeanRadius.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnit_porosity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Porosity.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnit_theta_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Theta.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnit_TotalVolume_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_TotalVolume.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub


    Private Sub CheckReport_Extrusion_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckReport_Extrusion.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' The CheckState value is stored as is: 0 unchecked, 1 checked, 2 indeterminate.
        Purcell.Report_Extrusion = CheckReport_Extrusion.CheckState

    End Sub

    Private Sub checkReport_Intrusion_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckReport_Intrusion.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Purcell.Report_Intrusion = CheckReport_Intrusion.CheckState

    End Sub

    Private Sub checkReport_Pc_Res_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckReport_Pc_Res.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Purcell.Report_Pc_Res = CheckReport_Pc_Res.CheckState

    End Sub

    Private Sub checkReport_Perm_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckReport_Perm.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Purcell.Report_Perm = CheckReport_Perm.CheckState


    End Sub

    Private Sub cmdCurve_Type_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCurve_Type.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        ' Flag_Initialization is raised while the child window is shown and filled, so its own
        ' change handlers ignore those edits. It is lowered before Activate so that user edits
        ' count afterwards.
        Navigation.Flag_Initialization = True
        frmPUR_Type_Of_Curve.Show()
        frmPUR_Type_Of_Curve.Actualise_Frames()
        Navigation.Flag_Initialization = False
        frmPUR_Type_Of_Curve.Activate()
    End Sub

    Private Sub cmdEditPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditPoints.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Navigation.Flag_ModifGraph_TeeChart = False
        ' Same curve-to-slot mapping as cboFit_Type. If the text matches none of the cases, the
        ' shared Indice keeps whatever value it last had, for example 2 after a data load.
        Select Case Purcell.Display_CurveType
            Case "intrusion", ""
                Indice = 14
            Case "extrusion"
                Indice = 15
            Case "2nd intrusion"
                Indice = 16
        End Select

        ' An empty slot stops here, before any editing window is opened or closed.
        If VAR_DataPoints(Indice).NbPoints = 0 Then
            MsgBox(" error : no point to edit, load data points first")
            Exit Sub
        End If

        ' An edit window that is already open is closed along with its graph window, so both are
        ' rebuilt for the current slot. The loop stops at the first match, so no indexes shift
        ' after a Close.
        If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
            frmGEN_EditPoints.Close()
            Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = False
            For i As Integer = 0 To Application.OpenForms.Count - 1 Step 1
                If Application.OpenForms.Item(i).Name = "frmGEN_Graph_EditPoints" Then
                    Dim frm As frmGEN_Graph_EditPoints = Application.OpenForms.Item(i)
                    frm.Close()
                    Exit For
                End If
            Next
        End If

        ' Here Activate runs before Actualise_Frames, the reverse of the order used for the info
        ' window.
        Navigation.Flag_Initialization = True
        frmGEN_EditPoints.Show()
        Navigation.Flag_Initialization = False
        frmGEN_EditPoints.Activate()
        frmGEN_EditPoints.Actualise_Frames()

        ' The graph's visibility for this slot is set before the graph routine is launched.
        VAR_DisplayGraph_EditPoints(Indice).Visible = True
        GEN_Gestion_Graphs.GEN_Lance_Graph_EditPoints()
    End Sub

    Private Sub cmdFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit.Click
        Navigation.Flag_ModifGraph_TeeChart = False
        ' GEN_Validate_Fit takes no argument; the slot chosen here is left in the shared Indice.
        Select Case Purcell.Display_CurveType
            Case "intrusion", ""
                Indice = 14
            Case "extrusion"
                Indice = 15
            Case "2nd intrusion"
                Indice = 16
        End Select
        GEN_Gestion_Fit.GEN_Validate_Fit()
    End Sub

    Private Sub cmdInfos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInfos.Click
        Navigation.Flag_Initialization = True
        frmGEN_Infos.Show()
        Navigation.Flag_Initialization = False
        ' Refreshed before it is activated (Mono validates the activated child's first box).
        frmGEN_Infos.Actualise_Frames()
        frmGEN_Infos.Activate()

        ' Refreshes this home window after the info window has been shown.
        Me.Actualise_Frames()
    End Sub

    Private Sub cmdLoadData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadData.Click

        ' Any runtime error raised in this routine jumps to L0, including errors from the routines
        ' it calls that don't handle their own, and shows one generic message.
        On Error GoTo L0
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Validation runs first, before Type_RawData and SampleMass_SI are read below.
        Validate_Renamed()
        ' Raw data loads into slot 2; the autopore branch checks VAR_DataPoints(2) for the same
        ' reason.
        Indice = 2
        Purcell.APIV = False
        Select Case Purcell.Type_RawData
            Case "cumulative volume"
                Navigation.Flag_ModifyData = False
                GEN_Gestion_Graphs.GEN_Lance_LoadData()
            Case "cumulative volume/gram"
                Navigation.Flag_ModifyData = False
                ' Any mass below 1e-30, including zero and negative values, counts as not entered,
                ' because the per-gram values cannot be turned into volumes without it.
                If Purcell.SampleMass_SI < 1.0E-30 Then
                    MessageBox.Show("The cumulative volume per gram will be transformed to volume using the sample mass." & vbCrLf & "Please enter the sample mass before loading data.")
                    Exit Sub
                Else
                    GEN_Gestion_Graphs.GEN_Lance_LoadData()
                End If
            Case "autopore .rpt"
                PUR_autopore_rpt()
                ' PUR_autopore_rpt reports its outcome through Navigation.Flag_Succes; the
                ' calculation runs only when that flag is set and at least one point was read.
                If Not Navigation.Flag_Succes Then Exit Sub
                If VAR_DataPoints(2).NbPoints = 0 Then MsgBox(" error: no data in autopore file") : Exit Sub
                Navigation.Retour_DataPoints = True
                PUR_Moteur()
            Case Else
                MsgBox("error: check the type of data")
        End Select
        ' Exit Sub keeps the normal path from falling through into the error label.
        Exit Sub
L0:
        MsgBox("error during data acquisition")
        Exit Sub
    End Sub

    Private Sub cmdPc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPc.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Navigation.Flag_Initialization = True
        frmPUR_Pc.Show()
        Navigation.Flag_Initialization = False
        frmPUR_Pc.Activate()
        frmPUR_Pc.Actualise_Frames()
    End Sub

    Private Sub cmdPERM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPerm.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        ' Marks the permeability window as visible before it is shown, then runs PUR_Moteur once
        ' its frames are refreshed.
        Navigation.Feuille_Visible(FORM_PUR_PERMEABILITY) = True
        Navigation.Flag_Initialization = True
        frmPUR_Permeability.Show()
        Navigation.Flag_Initialization = False
        frmPUR_Permeability.Actualise_Frames()
        PUR_Moteur()
    End Sub

    Private Sub cmdReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReport.Click
        ' Opens the text export dialog in "Save" mode.
        GEN_OpenSave.DialogAscii("Save")
    End Sub
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' This handler and the one for single porosity apply the same rule. Only the button that
    ''' becomes checked acts, and DoublePorosity is set to the opposite of
    ''' optionSingleporosity.Checked, so each toggle is written once. Late-bound eventSender.Checked
    ''' needs Option Strict Off. Only Flag_Initialization is tested here, not Flag_ActualiseFrames.
    ''' </summary>
    Private Sub optionDoubleporosity_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionDoublePorosity.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If optionSingleporosity.Checked Then
                Purcell.DoublePorosity = False
            Else
                Purcell.DoublePorosity = True
            End If
        End If
    End Sub
    Private Sub optionSingleporosity_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionSingleporosity.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If optionSingleporosity.Checked Then
                Purcell.DoublePorosity = False
            Else
                Purcell.DoublePorosity = True
            End If
        End If
    End Sub

    Private Sub txtIFT_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIFT.Enter
        ' When Enter fires, the box receiving focus is the ActiveControl passed in, so its text is
        ' selected.
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtIFT_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtIFT.Validating
        ' Cancel is never set, so focus always leaves the box, even when validation rejects the
        ' value.
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtTheta_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTheta.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtTheta_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTheta.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txttotalVolume_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txttotalVolume.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' This handles Enter, not TextChanged, so the text is selected only when the
    ''' box gets focus.
    ''' </summary>
    Private Sub txtSampleMass_Enter(sender As System.Object, e As System.EventArgs) Handles txtSampleMass.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' This handles Enter, so the whole value is selected and typing replaces it.
    ''' </summary>
    Private Sub txtBulkDensity_Enter(sender As System.Object, e As System.EventArgs) Handles txtBulkDensity.Enter
        SelectAllText(Me.ActiveControl)
    End Sub


    Private Sub txttotalvolume_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txttotalVolume.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        ' Total volume, bulk density and sample mass each set Flag_modif_Porosity before
        ' validating. This tells Validate_Renamed that a porosity input changed. The flag is not
        ' cleared in this file.
        Flag_modif_Porosity = True
        Validate_Renamed()

    End Sub

    Private Sub txtBulkDensity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBulkDensity.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Flag_modif_Porosity = True
        Validate_Renamed()
    End Sub

    Private Sub txtSampleMass_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSampleMass.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Flag_modif_Porosity = True
        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Copies each box's AccessibleDescription into the matching Purcell _F field. The property
    ''' serves only as storage here, so call this after those descriptions change, or Purcell keeps
    ''' the old values.
    ''' </summary>
    Public Sub Actualise_Format()

        With Purcell
            .MeanRadius_F = txtMeanRadius.AccessibleDescription
            .IFT_F = txtIFT.AccessibleDescription
            .Theta_F = txtTheta.AccessibleDescription
            .TotalVolume_F = txttotalVolume.AccessibleDescription
            .Porosity_F = txtPorosity.AccessibleDescription
            .BulkDensity_F = txtBulkDensity.AccessibleDescription
            .SampleMass_F = txtSampleMass.AccessibleDescription
        End With

    End Sub

End Class
