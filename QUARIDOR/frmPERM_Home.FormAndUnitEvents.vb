' Handles the load, close, keyboard and unit-selection events of the permeability home window,
' which configures itself for either the darcypress category or the generic permeability category.
' Load fills the control arrays, restores the saved position, colours the frames, fills the unit
' combos and sets captions, all while Navigation.Flag_ActualiseFrames is True. Because every combo
' and check handler returns early while that flag or Navigation.Flag_Initialization is set,
' filling controls during Load does not trigger validation. After Load, the handlers route user
' changes to Validate_Renamed, Validate_DarcyPressPanel or Actualise_Frame_DarcyPressPanel. The
' display buttons reconcile the open windows against one of three index lists. Option Compare Text
' makes every string = comparison and InStr in this file case-insensitive, so Tag, Categorie and
' license checks ignore letter case.
Option Compare Text

Partial Friend Class frmPERM_Home
    Inherits System.Windows.Forms.Form

    Private Sub frmPERM_Home_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Holds the pressed key while it is down: KeyDown stores it in the shared Navigation flags
        ' and KeyUp clears them, so other code can poll which key and modifiers are currently
        ' held.
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 drops the key code bits and moves the modifier bits down to
        ' 1 (Shift), 2 (Control) and 4 (Alt). For example, Ctrl+Shift+A gives 3, and the And 7
        ' mask keeps only those three bits.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7
    End Sub

    Private Sub frmPERM_Home_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = Nothing
        Navigation.Flag_KeyShift = 0

        ' Only the Tab release is acted on, so leaving a field with Tab runs the general
        ' validation.
        Select Case KeyCode

            Case System.Windows.Forms.Keys.Tab
                Validate_Renamed()

        End Select
    End Sub

    Private Sub frmPERM_Home_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim ColorFrame As System.Drawing.Color
        Dim Ctrl As System.Windows.Forms.Control
        Dim Indice As Integer
        Dim File_Tab() As String
        Dim Tab_Controls() As Object

        '******************
        ';Keypreview property to True for key press to be detected
        '******************
        KeyPreview = True

        ' Ends the whole application, not just this form, before any control is built when the
        ' license type compares equal to "free" (case-insensitive because of Option Compare Text).
        If Company.LicenseType = "free" Then
            MessageBox.Show("You cannot open this file with your current free license.")
            End
        End If

        ' Each block below rebuilds a typed control array from the controls that InitArray returns
        ' for a name prefix. It sizes the array to the returned count and copies the elements in
        ' order. The index-based code later in Load, such as optionExperiment(4) and
        ' cboUnitPressure(1 to 4), relies on these arrays already being filled.
        Tab_Controls = InitArray(Me, "_OptionSampleGeometry_", Nothing)
        ReDim OptionSampleGeometry(Tab_Controls.Length - 1)
        Array.Copy(Tab_Controls, OptionSampleGeometry, OptionSampleGeometry.Length)

        Tab_Controls = InitArray(Me, "_cboUnitPressure_", Nothing)
        ReDim cboUnitPressure(Tab_Controls.Length - 1)
        Array.Copy(Tab_Controls, cboUnitPressure, cboUnitPressure.Length)

        Tab_Controls = InitArray(Me, "_cboUnitSampleGeometry_", Nothing)
        ReDim cboUnitSampleGeometry(Tab_Controls.Length - 1)
        Array.Copy(Tab_Controls, cboUnitSampleGeometry, cboUnitSampleGeometry.Length)

        Tab_Controls = InitArray(Me, "_cboUnit_Dead_Volume_", Nothing)
        ReDim cboUnit_Dead_Volume(Tab_Controls.Length - 1)
        Array.Copy(Tab_Controls, cboUnit_Dead_Volume, cboUnit_Dead_Volume.Length)

        Tab_Controls = InitArray(Me, "_cboUnit_Vol_USS_", Nothing)
        ReDim cboUnit_Vol_USS(Tab_Controls.Length - 1)
        Array.Copy(Tab_Controls, cboUnit_Vol_USS, cboUnit_Vol_USS.Length)

        Tab_Controls = InitArray(Me, "_cboVolSaved_", Nothing)
        ReDim cboVolSaved(Tab_Controls.Length - 1)
        Array.Copy(Tab_Controls, cboVolSaved, cboVolSaved.Length)

        Tab_Controls = InitArray(Me, "_check_Dead_Volume_Auto_", Nothing)
        ReDim check_Dead_Volume_Auto(Tab_Controls.Length - 1)
        Array.Copy(Tab_Controls, check_Dead_Volume_Auto, check_Dead_Volume_Auto.Length)

        Tab_Controls = InitArray(Me, "_cmdAffichage_Open_", Nothing)
        ReDim cmdAffichage_Open(Tab_Controls.Length - 1)
        Array.Copy(Tab_Controls, cmdAffichage_Open, cmdAffichage_Open.Length)

        Tab_Controls = InitArray(Me, "_lblFramePressure_", Nothing)
        ReDim lblFramePressure(Tab_Controls.Length - 1)
        Array.Copy(Tab_Controls, lblFramePressure, lblFramePressure.Length)

        Tab_Controls = InitArray(Me, "_lblVolumesWarning_", Nothing)
        ReDim lblVolumesWarning(Tab_Controls.Length - 1)
        Array.Copy(Tab_Controls, lblVolumesWarning, lblVolumesWarning.Length)

        Tab_Controls = InitArray(Me, "_optionExperiment_", Nothing)
        ReDim optionExperiment(Tab_Controls.Length - 1)
        Array.Copy(Tab_Controls, optionExperiment, optionExperiment.Length)

        Tab_Controls = InitArray(Me, "_txtDead_Volume_", Nothing)
        ReDim txtDead_Volume(Tab_Controls.Length - 1)
        Array.Copy(Tab_Controls, txtDead_Volume, txtDead_Volume.Length)

        Tab_Controls = InitArray(Me, "_txtPressure_", Nothing)
        ReDim txtPressure(Tab_Controls.Length - 1)
        Array.Copy(Tab_Controls, txtPressure, txtPressure.Length)

        Tab_Controls = InitArray(Me, "_txtSampleGeometry_", Nothing)
        ReDim txtSampleGeometry(Tab_Controls.Length - 1)
        Array.Copy(Tab_Controls, txtSampleGeometry, txtSampleGeometry.Length)

        Tab_Controls = InitArray(Me, "_txtVol_USS_", Nothing)
        ReDim txtVol_USS(Tab_Controls.Length - 1)
        Array.Copy(Tab_Controls, txtVol_USS, txtVol_USS.Length)

        ' Restores the last saved position from the application's settings store, defaulting to 0
        ' when nothing was saved yet; width and height are then fixed regardless of the saved
        ' state.
        Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_HomeLeft", 0))

        Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_HomeTop", 0))
        Width = 165 : Height = 573

        ' Pulls the window back when the saved position would put it too far right or down in the
        ' main area. For example, with Main_Height 800 and a saved Top of 700, 700+170 = 870
        ' exceeds 800, so Top becomes 20.
        If Top + 170 > GEN_Info.Main_Height Then Top = 20
        If Left + 65 > GEN_Info.Main_Width Then Left = 65

        '*****************
        '; Color Frames
        '*****************

        UpdateFrameFont(Me)
        BackColor = Color_Home

        For Each Ctrl In Controls
            ' Controls tagged as part of the side panel get the data colour and all others the
            ' home colour; the type list limits the change to labels, group boxes, radio and check
            ' buttons.
            If Ctrl.Tag = "DarcyPressPanel" Then ColorFrame = Color_Data Else ColorFrame = Color_Home
            modifyFieldForAllControls(Ctrl, "BackColor", ColorFrame, {"Label", "GroupBox", "RadioButton", "CheckBox"})
        Next Ctrl

        lblModelFile_Name.BackColor = Color.LightGray
        FrameDarcyPressPanel.BackColor = Color_Data
        optionGas.BackColor = Color_Home
        optionLiquid.BackColor = Color_Home

        FrameFluid.BackColor = Color_Home

        '*****************
        ';Variable initialization
        '*****************

        Navigation.Flag_ActualiseFrames = True

        ' Experiment options 2 to 4 exist only for the darcypress category; in the other category
        ' only options 0 and 1 remain and get the transient/steady-state captions below.
        For Indice = 2 To 4
            optionExperiment(Indice).Visible = GEN_Info.Categorie = "darcypress"
        Next Indice

        If GEN_Info.Categorie = "darcypress" Then
            If String.Compare(Company.Login, "talrivik", True) = 0 Then
                optionExperiment(3).Visible = True
            Else
                optionExperiment(3).Visible = False
            End If
        End If

        optionExperiment(3).Visible = False
        optionExperiment(4).Visible = False

        ' The gas option is preselected for darcypress, and the fluid choice frame is hidden
        ' there, so that category never offers the gas/liquid choice.
        optionGas.Checked = GEN_Info.Categorie = "darcypress"

        FrameFluid.Visible = GEN_Info.Categorie <> "darcypress"

        cmdData_Acquisition.Visible = GEN_Info.Categorie = "darcypress"
        cmdData_Acquisition.Enabled = GEN_Info.Categorie = "darcypress"

        cmdExperiment.Visible = GEN_Info.Categorie = "darcypress"
        cmdExperiment.Enabled = GEN_Info.Categorie = "darcypress"

        cmdPressure_Offset.Visible = GEN_Info.Categorie = "darcypress"
        cmdPressure_Offset.Enabled = GEN_Info.Categorie = "darcypress"

        FrameDarcyPressPanel.Visible = GEN_Info.Categorie = "darcypress"
        checkShowDarcyPressPanel.Visible = GEN_Info.Categorie = "darcypress"

        Select Case GEN_Info.Categorie

            Case "darcypress"

                ' can be an option of the future
                Permeability.Side_Frame_Visible = True

                optionExperiment(0).Text = "Pup-Vdown"
                optionExperiment(1).Text = "Vup-Pdown"
                optionExperiment(2).Text = "Vup-Vdown"
                optionExperiment(3).Text = "deflating"
                optionExperiment(4).Text = "customized"

                With GEN_Info

                    .File_Model = GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyPress_File_Model", "")

                    ' An empty setting (the GetSetting default) skips the path split. Otherwise
                    ' the last backslash-separated piece becomes the short name and the rest the
                    ' directory, for example "D:\m\run.txt" gives "run.txt" and "D:\m".
                    If .File_Model <> "" Then

                        File_Tab = Split(.File_Model, "\")
                        .File_ModelShort = File_Tab(UBound(File_Tab))
                        .Dir_Model = Replace(.File_Model, "\" & .File_ModelShort, "")

                    End If

                End With

                GEN_Combo_Unit(cboUnitSampleLength, "length")
                GEN_Combo_Unit(cboUnitSamplePorosity, "porosity")

                ' Geometry combos are indexed 0 to 2 while the volume combos below start at 1 and
                ' the pressure combos run 1 to 4, matching the index ranges the arrays are used
                ' with elsewhere in this file.
                GEN_Combo_Unit(cboUnitSampleGeometry(0), ("length"))
                GEN_Combo_Unit(cboUnitSampleGeometry(1), ("section"))
                GEN_Combo_Unit(cboUnitSampleGeometry(2), ("volume"))

                For Indice = 1 To 2
                    GEN_Combo_Unit(cboUnit_Vol_USS(Indice), ("volume"))
                    GEN_Combo_Unit(cboUnit_Dead_Volume(Indice), ("volume"))
                Next Indice

                For Indice = 1 To 4
                    GEN_Combo_Unit(cboUnitPressure(Indice), ("pressure"))
                Next Indice

                GEN_Combo_Unit(cboUnitKg, "permeability")
                GEN_Combo_Unit(cboUnitPabs, "pressure")
                GEN_Combo_Unit(cboUnitKInf, "permeability")
                GEN_Combo_Unit(cboUnitb, "pressure")

                cmdAffichage_Open(0).Text = "display" & vbCrLf & "data acquisition"
                cmdAffichage_Open(1).Text = "display" & vbCrLf & "interpretation"
                cmdAffichage_Open(2).Text = "display" & vbCrLf & "data editing"

                Text = "DarcyPress"

            Case Else

                optionExperiment(0).Text = "transient"
                optionExperiment(1).Text = "steady-state"

                Text = "permeability"

        End Select

        ' CInt(True) is -1 in VB, so negating gives 1 (Checked) for a visible side frame and 0
        ' (Unchecked) otherwise. Flag_ActualiseFrames is still True here, so the CheckStateChanged
        ' handler returns without resizing.
        checkShowDarcyPressPanel.CheckState = -CInt(Permeability.Side_Frame_Visible)

        '****************
        ';For clients running QUARIDOR
        ';Displaying the top-right logo
        '****************
        Flag_Resize = True
        PictureLogo_Licenced_Client.Image = Company.Logo_Licenced.Image
        PictureLogo_Licenced_Client.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage

        '*****************
        ';Window visibility
        '*****************

        Navigation.Feuille_Visible(FORM_PERM_HOME) = True

        '*******************
        'Definition de l'indice de la fenêtre
        'Intialisation des données
        '*******************

        Navigation.FirstPassage = True
        ' Clearing the flag only at the end of Load keeps every control handler inert until
        ' initialization is complete; after this line user edits start triggering validation.
        Navigation.Flag_ActualiseFrames = False

        Me.Refresh()

    End Sub

    Private Sub frmPERM_Home_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub frmPERM_Home_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Marks the window closed in the shared visibility table that the display buttons and
        ' other forms consult before reopening it.
        Navigation.Feuille_Visible(FORM_PERM_HOME) = False

        ' Saves the position only in the normal state, because a minimized or maximized window
        ' reports coordinates that would restore badly on the next Load.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And _
        Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_HomeLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_HomeTop", CStr(Me.Top))
        End If
    End Sub

    Private Sub cboUnit_Dead_Volume_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Dead_Volume_1.SelectedIndexChanged, _cboUnit_Dead_Volume_2.SelectedIndexChanged
        ' Both flags are checked so that programmatic filling of the combos, during Load or during
        ' a frame refresh, does not start a validation pass.
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_DarcyPressPanel()

    End Sub

    Private Sub cboUnit_DisplayTemperature_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_DisplayTemperature.SelectedIndexChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Reacts to text changes rather than selection changes, so typing into these combos also
    ''' revalidates.
    ''' </summary>
    Private Sub cboUnit_Vol_USS_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Vol_USS_1.TextChanged, _cboUnit_Vol_USS_2.TextChanged

        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_Renamed()
    End Sub

    Private Sub cboUnitb_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitb.SelectedIndexChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_DarcyPressPanel()

    End Sub

    Private Sub cboUnitKg_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitKg.SelectedIndexChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_DarcyPressPanel()
    End Sub

    Private Sub cboUnitKInf_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitKInf.SelectedIndexChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_DarcyPressPanel()
    End Sub

    Private Sub cboUnitPressure_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnitPressure_2.SelectedIndexChanged, _cboUnitPressure_1.SelectedIndexChanged, _cboUnitPressure_3.SelectedIndexChanged, _cboUnitPressure_4.SelectedIndexChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_DarcyPressPanel()
    End Sub

    Private Sub cboUnitSampleGeometry_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnitSampleGeometry_2.SelectedIndexChanged, _cboUnitSampleGeometry_1.SelectedIndexChanged, _cboUnitSampleGeometry_0.SelectedIndexChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_DarcyPressPanel()
    End Sub

    Private Sub cboUnitSampleLength_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitSampleLength.SelectedIndexChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_DarcyPressPanel()

    End Sub

    Private Sub cboUnitSamplePorosity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitSamplePorosity.SelectedIndexChanged

        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_DarcyPressPanel()

    End Sub

    Private Sub cboVolSaved_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboVolSaved_2.SelectedIndexChanged

        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_Renamed()
    End Sub

    Private Sub Check_Database_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Database.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        ' Stores the raw CheckState value in the shared database switch before the panel is
        ' revalidated with it.
        GEN_Info.DTB_Activated = Check_Database.CheckState
        Validate_DarcyPressPanel()
    End Sub

    Private Sub check_Dead_Volume_Auto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _check_Dead_Volume_Auto_2.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_DarcyPressPanel()
    End Sub

    Private Sub check_KgP_auto_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles check_KgP_auto.CheckStateChanged

        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        ' Only redraws the side panel instead of validating, since the automatic option changes
        ' what the panel shows.
        Actualise_Frame_DarcyPressPanel()
    End Sub

    Private Sub checkShowDarcyPressPanel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkShowDarcyPressPanel.CheckStateChanged

        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        ' Converting CheckState to Boolean makes Unchecked False and both Checked and
        ' Indeterminate True.
        Permeability.Side_Frame_Visible = checkShowDarcyPressPanel.CheckState

        ' The width starts at the right edge of the data frame and grows by the side panel width
        ' plus a 5-pixel gap when the panel is shown. For example, frameData Left 10 and Width 140
        ' give 150; with a 300-wide panel that becomes 455, and SetBounds applies 473 after its
        ' 18-pixel margin.
        Dim newWidth As Single = (frameData.Left + frameData.Width)

        Select Case GEN_Info.Categorie

            Case "darcypress"

                With FrameDarcyPressPanel

                    .Visible = Permeability.Side_Frame_Visible

                    If Permeability.Side_Frame_Visible Then
                        newWidth = newWidth + .Width + 5
                        ' The panel is refreshed before focus moves to the sample name so the user
                        ' lands on current values.
                        Actualise_Frame_DarcyPressPanel()
                        txtSample_Name.Focus()

                    End If

                End With

        End Select

        SetBounds(Left, Top, CInt(newWidth + 18), Height)

    End Sub

    Private Sub cmdAffichage_Open_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdAffichage_Open_2.MouseClick, _cmdAffichage_Open_1.MouseClick, _cmdAffichage_Open_0.MouseClick
        ' The clicked button's index selects which of three layouts to restore: 0 uses the DAQ_
        ' lists, 1 the INT_ lists and 2 the OFF_ lists from DAQ_Misc.DAQ. Each list is copied into
        ' a local array of the same length.
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        ' Indice is shared outside this method and is overwritten in the graph and LED loops
        ' below, so its value is saved here and restored at the end.
        Dim indice_sauve As Integer = Indice
        Dim iii As Integer, frm As Form
        Dim DAQ_indice_Graph() As Integer
        Dim DAQ_indice_LED() As Integer
        Dim DAQ_indice_Forms() As Integer

        '****************
        '; VOID DAQ_O_AFF ()
        '; Action : DAQ_O_AFF ()
        ';
        '; Inputs : (object) "0" -> DAQ DATA ACQUISITION
        ';         (object) "1" -> DAQ INTERPRETATION
        ';         (object) "2" -> DAQ OFFLINE
        ';
        '; Outputs : Nothing
        ';
        '; Important variables :
        '****************

        Select Case Index

            Case 0

                ReDim DAQ_indice_Graph(UBound(DAQ_Misc.DAQ.DAQ_indice_Graph))
                Array.Copy(DAQ_Misc.DAQ.DAQ_indice_Graph, DAQ_indice_Graph, DAQ_Misc.DAQ.DAQ_indice_Graph.Length)
                ReDim DAQ_indice_LED(UBound(DAQ_Misc.DAQ.DAQ_indice_LED))
                Array.Copy(DAQ_Misc.DAQ.DAQ_indice_LED, DAQ_indice_LED, DAQ_Misc.DAQ.DAQ_indice_LED.Length)
                ReDim DAQ_indice_Forms(UBound(DAQ_Misc.DAQ.DAQ_indice_Forms))
                Array.Copy(DAQ_Misc.DAQ.DAQ_indice_Forms, DAQ_indice_Forms, DAQ_Misc.DAQ.DAQ_indice_Forms.Length)

            Case 1

                ReDim DAQ_indice_Graph(UBound(DAQ_Misc.DAQ.INT_indice_Graph))
                Array.Copy(DAQ_Misc.DAQ.INT_indice_Graph, DAQ_indice_Graph, DAQ_Misc.DAQ.INT_indice_Graph.Length)
                ReDim DAQ_indice_LED(UBound(DAQ_Misc.DAQ.INT_indice_LED))
                Array.Copy(DAQ_Misc.DAQ.INT_indice_LED, DAQ_indice_LED, DAQ_Misc.DAQ.INT_indice_LED.Length)
                ReDim DAQ_indice_Forms(UBound(DAQ_Misc.DAQ.INT_indice_Forms))
                Array.Copy(DAQ_Misc.DAQ.INT_indice_Forms, DAQ_indice_Forms, DAQ_Misc.DAQ.INT_indice_Forms.Length)

            Case 2

                ReDim DAQ_indice_Graph(UBound(DAQ_Misc.DAQ.OFF_indice_Graph))
                Array.Copy(DAQ_Misc.DAQ.OFF_indice_Graph, DAQ_indice_Graph, DAQ_Misc.DAQ.OFF_indice_Graph.Length)
                ReDim DAQ_indice_LED(UBound(DAQ_Misc.DAQ.OFF_indice_LED))
                Array.Copy(DAQ_Misc.DAQ.OFF_indice_LED, DAQ_indice_LED, DAQ_Misc.DAQ.OFF_indice_LED.Length)
                ReDim DAQ_indice_Forms(UBound(DAQ_Misc.DAQ.OFF_indice_Forms))
                Array.Copy(DAQ_Misc.DAQ.OFF_indice_Forms, DAQ_indice_Forms, DAQ_Misc.DAQ.OFF_indice_Forms.Length)

        End Select

        '****************
        ';return feuille visible mais qui n'appartient pas a la liste
        '****************

        Dim window_indice As String = Nothing
        Dim window_type As String

        ' Builds a comma-delimited key list with a type prefix per entry: g for graphs, l for LED
        ' displays, f for forms, and this window's own Tag as a form. For example, graphs {3},
        ' LEDs {0}, forms {12} and Tag 20 give ",g3,l0,f12,f20,".
        For iii = 0 To UBound(DAQ_indice_Graph)
            window_indice = window_indice & ",g" & DAQ_indice_Graph(iii)
        Next iii

        For iii = 0 To UBound(DAQ_indice_LED)
            window_indice = window_indice & ",l" & DAQ_indice_LED(iii)
        Next iii

        For iii = 0 To UBound(DAQ_indice_Forms)
            window_indice = window_indice & ",f" & DAQ_indice_Forms(iii)
        Next iii

        ' The trailing comma lets the lookup below match whole entries only, so ",f1," does not
        ' match inside ",f12,".
        window_indice = window_indice & ",f" & Tag & ","
        Dim formsCount As Integer = Application.OpenForms.Count - 1
        ' The loop walks backwards because Close removes the form from OpenForms and shifts later
        ' indices. It stops at 1, so the form at index 0 is never closed here.
        For i As Integer = formsCount To 1 Step -1

            frm = Application.OpenForms.Item(i)

            With frm
                ' Only forms with a numeric Tag take part; a Tag of 38 is looked up as a graph
                ' entry, 66 as an LED entry and any other number as a form entry.
                If loIsNumeric(.Tag) Then
                    Select Case .Tag

                        Case "38" : window_type = "g"
                        Case "66" : window_type = "l"
                        Case Else : window_type = "f"

                    End Select

                    ' InStr returns 0 when the key is absent, so any numbered window not listed
                    ' for the chosen layout is closed.
                    If InStr(window_indice, "," & window_type & frm.Tag & ",") = 0 Then frm.Close()
                End If

            End With

        Next i

        ' Entries of 0 or less are skipped as empty slots; each listed graph that is hidden is
        ' made visible and launched with Indice set to its number.
        For Each iii In DAQ_indice_Graph
            If iii > 0 Then
                Indice = iii
                If VAR_DisplayGraph_XY(Indice).Visible = False Then
                    VAR_DisplayGraph_XY(Indice).Visible = True
                    PERM_Lance_Graph_XY()
                End If
            End If
        Next iii

        For Each iii In DAQ_indice_LED
            If iii > 0 Then
                Indice = iii
                If VAR_DisplayLED(Indice).Visible = False Then
                    VAR_DisplayLED(Indice).Visible = True
                    DAQ_Lance_LED()
                End If
            End If
        Next iii

        ' Forms already marked visible in the shared table are left as they are, so only missing
        ' ones are opened.
        For Each iii In DAQ_indice_Forms
            If iii > 0 Then
                If Navigation.Feuille_Visible(iii) = False Then GEN_Open_Feuilles(iii)
            End If
        Next iii

        ' For the data acquisition layout, focus moves to the DAQ home window if it is open, after
        ' all other windows have been arranged.
        If Index = 0 And Navigation.Feuille_Visible(FORM_DAQ_HOME) = True Then frmDAQ_home.Focus()

        Indice = indice_sauve

    End Sub

End Class
