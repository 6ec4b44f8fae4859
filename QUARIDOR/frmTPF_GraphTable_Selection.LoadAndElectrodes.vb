' Code-behind for a graph-selection window: checkboxes decide which XY curves are shown, and the
' window records which modifier keys are held. The load handler gathers the designer checkbox
' arrays and restores the saved window position. It then builds extra checkboxes below or beside
' each designer template and gives each a numeric Tag. Every checkbox handler uses that Tag as an
' index into VAR_DisplayGraph_XY, sets that curve's visibility, then redraws through
' Affiche_Graph_XY. Handlers return early while the navigation initialization or frame-refresh
' flags are set, so layout and programmatic check changes do not trigger redraws.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTPF_GraphTable_Selection
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public WithEvents FrameElectrodes As System.Windows.Forms.GroupBox
    Public WithEvents CheckElectrodes_x As System.Windows.Forms.CheckBox
    Public WithEvents _CheckElectrodes_0 As System.Windows.Forms.CheckBox
    Public WithEvents CheckElectrodes_S As System.Windows.Forms.CheckBox
    Public WithEvents FrameEOR As System.Windows.Forms.GroupBox
    Public WithEvents _checkC_EOR_0 As System.Windows.Forms.CheckBox
    Private WithEvents lbl_EOR_times_profiles As System.Windows.Forms.Label
    Public WithEvents lbl_EOR_Chemicals_Names_1 As System.Windows.Forms.Label
    Public WithEvents lbl_EOR_Chemicals_Names_2 As System.Windows.Forms.Label
    Private WithEvents lbl_EOR_C_Outlet As System.Windows.Forms.Label
    Private WithEvents lbl_EOR_C_Inlet As System.Windows.Forms.Label
    Private WithEvents lbl_EOR_C_profiles As System.Windows.Forms.Label
    Private WithEvents lbl_EOR_Name_1 As System.Windows.Forms.Label
    Private WithEvents lbl_EOR_Name_2 As System.Windows.Forms.Label
    Private WithEvents lbl_EOR_Name_6 As System.Windows.Forms.Label
    Private WithEvents lbl_EOR_Name_5 As System.Windows.Forms.Label
    Private WithEvents lbl_EOR_Name_4 As System.Windows.Forms.Label
    Private WithEvents lbl_EOR_Name_3 As System.Windows.Forms.Label
    Public WithEvents _check_Kr_EOR_LS_HS As System.Windows.Forms.CheckBox
    Public WithEvents _check_Pc_EOR_LS_HS As System.Windows.Forms.CheckBox
    Public WithEvents _check_Nc_profiles_EOR As System.Windows.Forms.CheckBox
    Public WithEvents FramePcComposite As System.Windows.Forms.GroupBox
    Public WithEvents _CheckPcMulti_0 As System.Windows.Forms.CheckBox
#End Region

	''' <summary>
	''' Shared by the designer electrode box and, through AddHandler in Load, by every electrode box
	''' created at runtime, so the sender is cast instead of naming a control. With Option Strict
	''' Off, CheckState converts to Boolean: Unchecked (0) gives False, and Checked (1) or
	''' Indeterminate (2) give True.
	''' </summary>
	Private Sub CheckElectrodes_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CheckElectrodes_0.CheckStateChanged

        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub

        Dim Electrode As System.Windows.Forms.CheckBox = CType(eventSender, System.Windows.Forms.CheckBox)
        Indice = Electrode.Tag
		VAR_DisplayGraph_XY(Indice).Visible = (Electrode.CheckState)
        Affiche_Graph_XY()

	End Sub
	''' <summary>
	''' Same Tag-to-curve toggle as the electrode handler, bound to one fixed checkbox.
	''' </summary>
	Private Sub CheckElectrodes_S_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckElectrodes_S.CheckStateChanged

        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub

        Indice = CheckElectrodes_S.Tag

		VAR_DisplayGraph_XY(Indice).Visible = (CheckElectrodes_S.CheckState)
        Affiche_Graph_XY()

	End Sub
	
	''' <summary>
	''' Same Tag-to-curve toggle, bound to one fixed checkbox.
	''' </summary>
	Private Sub CheckElectrodes_x_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckElectrodes_x.CheckStateChanged

        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub

        Indice = CheckElectrodes_x.Tag
		VAR_DisplayGraph_XY(Indice).Visible = (CheckElectrodes_x.CheckState)
        Affiche_Graph_XY()

	End Sub
	
    ''' <summary>
    ''' Integer division by &amp;H10000 moves the Shift, Control and Alt bits of KeyData down to 1,
    ''' 2 and 4. For example, Ctrl+F4 is &amp;H20000 + 115, which divides to 2, and And 7 keeps only
    ''' those three bits. FormClosing later reads this stored value.
    ''' </summary>
    Private Sub frmTPF_GraphTable_Selection_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7

    End Sub

    ''' <summary>
    ''' Releasing any key clears both stored values, so FormClosing sees a modifier only while it is
    ''' still held.
    ''' </summary>
    Private Sub frmTPF_GraphTable_Selection_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0

    End Sub

    ''' <summary>
    ''' Order matters here: the control arrays must be filled before the runtime loops copy
    ''' position, size and Tag from element i - 1.
    ''' </summary>
    Private Sub frmTPF_GraphTable_Selection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i As Integer
        Dim Z As Integer
        Dim k As Integer
        Dim Compteur As Integer
        Dim my_Array() As Object

        ' KeyPreview lets the form's KeyDown and KeyUp run even when a checkbox has focus, so
        ' modifier tracking works anywhere in the window.
        Me.KeyPreview = True

        ' Each InitArray result is copied into a typed array, so CheckPsensor_Ref(0) and the other
        ' first elements are designer controls that the loops below use as templates.
        my_Array = InitArray(Me, "_CheckPsensor_NonRef_", Nothing)
        ReDim CheckPsensor_NonRef(my_Array.Length - 1)
        Array.Copy(my_Array, CheckPsensor_NonRef, CheckPsensor_NonRef.Length)

        my_Array = InitArray(Me, "_CheckPsensor_Ref_", Nothing)
        ReDim CheckPsensor_Ref(my_Array.Length - 1)
        Array.Copy(my_Array, CheckPsensor_Ref, CheckPsensor_Ref.Length)

        my_Array = InitArray(Me, "_CheckVolBal_", Nothing)
        ReDim CheckVolBal(my_Array.Length - 1)
        Array.Copy(my_Array, CheckVolBal, CheckVolBal.Length)

        my_Array = InitArray(Me, "_CheckVolBalTubing_", Nothing)
        ReDim CheckVolBalTubing(my_Array.Length - 1)
        Array.Copy(my_Array, CheckVolBalTubing, CheckVolBalTubing.Length)

        my_Array = InitArray(Me, "_checkPcHysteresis_", Nothing)
        ReDim checkPcHysteresis(my_Array.Length - 1)
        Array.Copy(my_Array, checkPcHysteresis, checkPcHysteresis.Length)

        my_Array = InitArray(Me, "_lblCol_Nb_", Nothing)
        ReDim lblCol_Nb(my_Array.Length - 1)
        Array.Copy(my_Array, lblCol_Nb, lblCol_Nb.Length)

        my_Array = InitArray(Me, "_CheckElectrodes_", Nothing)
        ReDim CheckElectrodes(my_Array.Length - 1)
        Array.Copy(my_Array, CheckElectrodes, CheckElectrodes.Length)

        my_Array = InitArray(Me, "_CheckC_EOR_", Nothing)
        ReDim CheckC_EOR(my_Array.Length - 1)
        Array.Copy(my_Array, CheckC_EOR, CheckC_EOR.Length)

        my_Array = InitArray(Me, "_CheckPcMulti_", Nothing)
        ReDim CheckPcMulti(my_Array.Length - 1)
        Array.Copy(my_Array, CheckPcMulti, CheckPcMulti.Length)


        ' GetSetting reads the saved position, falling back to Left 715 and Top 0. If the top edge
        ' sits within 170 of the main height, for example Top 900 with Main_Height 1000 (1070 >
        ' 1000), it moves to 20; the Left check works the same way with a 70 margin.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Graphtable_SelectLeft", 715))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Graphtable_SelectTop", 0))
        Me.Width = 426
        Me.Height = 606
        If (Me.Top + 170) > GEN_Info.Main_Height Then
            Me.Top = 20
        End If
        If (Me.Left + 70) > GEN_Info.Main_Width Then
            Me.Left = 70
        End If
        Me.BackColor = Color_Graph_XY

        UpdateFrameFont(Me)

        nbOfPsensors = 0


        ' ------------------------------------------------------------------------------------------------------------ '
        ' ON CREE LES CHECKBOX POUR CHAQUE CAPTEUR ' 
        ' ------------------------------------------------------------------------------------------------------------ '
        CheckPsensor_Ref(0).Text = Str(1)  ' Sinon le deuxieme d'ont le Text est change prend le texte du premier
        ' Tags give each box its curve index: reference box i gets 115 + i and non-reference box i
        ' gets 115 + Psensor_Max + i. With Psensor_Max = 10, the ranges are 115..124 and 125..134,
        ' so they never overlap.
        CheckPsensor_Ref(0).Tag = 115 ' Sensor n°1
        CheckPsensor_NonRef(0).Tag = 115 + TPF_flow.Psensor_Max


        ' ReDim Preserve keeps the designer controls at index 0 while growing the arrays for the
        ' boxes the loop creates.
        ReDim Preserve CheckPsensor_Ref(TPF_flow.Psensor_Max)
        ReDim Preserve CheckPsensor_NonRef(TPF_flow.Psensor_Max)
        For i = 1 To TPF_flow.Psensor_Max - 1

            CheckPsensor_Ref(i) = New System.Windows.Forms.CheckBox
            CheckPsensor_Ref(i).Visible = True
            ' Each new box is stacked 2 pixels below the previous one and copies its column,
            ' alignment and size.
            CheckPsensor_Ref(i).Top = CheckPsensor_Ref(i - 1).Top + CheckPsensor_Ref(i - 1).Height + 2
            CheckPsensor_Ref(i).Left = CheckPsensor_Ref(i - 1).Left
            CheckPsensor_Ref(i).Text = Str(i + 1)
            CheckPsensor_Ref(i).Tag = CDbl(CheckPsensor_Ref(0).Tag) + i
            CheckPsensor_Ref(i).CheckAlign = CheckPsensor_Ref(i - 1).CheckAlign
            CheckPsensor_Ref(i).Size = New System.Drawing.Size(CheckPsensor_Ref(i - 1).Size)
            AddHandler CheckPsensor_Ref(i).CheckStateChanged, AddressOf CheckPsensor_Ref_CheckStateChanged
            FramePsensors.Controls.Add(CheckPsensor_Ref(i))

            CheckPsensor_NonRef(i) = New System.Windows.Forms.CheckBox
            CheckPsensor_NonRef(i).Visible = True
            CheckPsensor_NonRef(i).Top = CheckPsensor_NonRef(i - 1).Top + CheckPsensor_NonRef(i - 1).Height + 2
            CheckPsensor_NonRef(i).Left = CheckPsensor_NonRef(i - 1).Left
            CheckPsensor_NonRef(i).Tag = CDbl(CheckPsensor_NonRef(0).Tag) + i
            CheckPsensor_NonRef(i).CheckAlign = CheckPsensor_Ref(i - 1).CheckAlign
            CheckPsensor_NonRef(i).Size = New System.Drawing.Size(CheckPsensor_NonRef(i - 1).Size)
            AddHandler CheckPsensor_NonRef(i).CheckStateChanged, AddressOf CheckPsensor_NonRef_CheckStateChanged
            FramePsensors.Controls.Add(CheckPsensor_NonRef(i))

        Next i


        ' ------------------------------------------------------------------------------------------------------------ '
        ' ON CREE LES CHECKBOX POUR CHAQUE ELECTRODE ' 
        ' ------------------------------------------------------------------------------------------------------------ '


        nbOfElectrodes = 0

        ' Unlike the sensor loop, this loop runs up to RI_Electrodes_Max itself, so all
        ' RI_Electrodes_Max + 1 slots receive a box.
        ReDim Preserve CheckElectrodes(TPF_flow.RI_Electrodes_Max)

        CheckElectrodes(0).Text = Str(1)

        For i = 1 To TPF_flow.RI_Electrodes_Max

            CheckElectrodes(i) = New System.Windows.Forms.CheckBox
            CheckElectrodes(i).Visible = True
            CheckElectrodes(i).Top = CheckElectrodes(i - 1).Top + CheckElectrodes(i - 1).Height + 2
            ' Str puts a leading space before positive numbers, so the labels read " 2", " 3" and
            ' so on.
            CheckElectrodes(i).Text = Str(i + 1)
            CheckElectrodes(i).Tag = CDbl(CheckElectrodes(0).Tag) + i
            CheckElectrodes(i).Left = CheckElectrodes(i - 1).Left
            CheckElectrodes(i).CheckAlign = CheckElectrodes(i - 1).CheckAlign
            CheckElectrodes(i).Size = New System.Drawing.Size(CheckElectrodes(i - 1).Size)
            AddHandler CheckElectrodes(i).CheckStateChanged, AddressOf CheckElectrodes_CheckStateChanged
            FrameElectrodes.Controls.Add(CheckElectrodes(i))

        Next i

        ' Rebuilt as exactly 24 slots (4 groups of 6 channels), replacing what InitArray returned;
        ' slot 0 is reset to the designer box.
        ReDim CheckC_EOR(23)
        Compteur = 0
        CheckC_EOR(0) = _checkC_EOR_0
        Dim y_Voie As Integer = CheckC_EOR(0).Top
        ' The first row starts to the right of the designer box at the same height. Later rows
        ' restart at its Left edge, so rows 2 to 4 hold six new boxes each and row 1 holds five
        ' new boxes.
        Dim x_Voie As Integer = CheckC_EOR(Compteur).Left + CheckC_EOR(Compteur).Width + 2
        For k = 1 To 4 'nb de EOR
            'Voies
            For Z = 0 To 5 'nb de voies Psensor en EOR
                If Compteur > 0 Then
                    CheckC_EOR(Compteur) = New System.Windows.Forms.CheckBox
                    CheckC_EOR(Compteur).Visible = True
                    CheckC_EOR(Compteur).Top = y_Voie
                    CheckC_EOR(Compteur).Left = x_Voie
                    ' Tags run from the base Tag + 0 up to base + 23, one per Compteur value, in
                    ' row-major order.
                    CheckC_EOR(Compteur).Tag = CDbl(CheckC_EOR(0).Tag) + Compteur
                    CheckC_EOR(Compteur).CheckAlign = CheckC_EOR(Compteur - 1).CheckAlign
                    CheckC_EOR(Compteur).Size = New System.Drawing.Size(CheckC_EOR(Compteur - 1).Size)
                    AddHandler CheckC_EOR(Compteur).CheckStateChanged, AddressOf CheckC_EOR_CheckStateChanged
                    FrameEOR.Controls.Add(CheckC_EOR(Compteur))

                    x_Voie = CheckC_EOR(Compteur).Left + CheckC_EOR(Compteur).Width + 2
                End If
                Compteur = Compteur + 1
            Next Z

            ' After rows 1 to 3, a caption label is placed under the row and the next row starts
            ' under that label. Row 4 has no label, so the code after the loop moves below it.
            Select Case k
                Case 1
                    lbl_EOR_C_profiles.Top = y_Voie + CheckC_EOR(Compteur - 1).Height + 2
                    y_Voie = lbl_EOR_C_profiles.Top + lbl_EOR_C_profiles.Height + 2
                Case 2
                    lbl_EOR_C_Inlet.Top = y_Voie + CheckC_EOR(Compteur - 1).Height + 2
                    y_Voie = lbl_EOR_C_Inlet.Top + lbl_EOR_C_Inlet.Height + 2
                Case 3
                    lbl_EOR_C_Outlet.Top = y_Voie + CheckC_EOR(Compteur - 1).Height + 2
                    y_Voie = lbl_EOR_C_Outlet.Top + lbl_EOR_C_Outlet.Height + 2
            End Select
            x_Voie = CheckC_EOR(0).Left
        Next k
        'Fractional flow
        y_Voie = y_Voie + CheckC_EOR(Compteur - 1).Height + 2
        _check_Kr_EOR_LS_HS.Top = y_Voie
        'Pc
        y_Voie = y_Voie + _check_Kr_EOR_LS_HS.Height + 2
        _check_Pc_EOR_LS_HS.Top = y_Voie
        y_Voie = y_Voie + _check_Pc_EOR_LS_HS.Height + 2
        _check_Nc_profiles_EOR.Top = y_Voie
        y_Voie = y_Voie + _check_Nc_profiles_EOR.Height + 2
        ' Grows the group box to fit the last checkbox, plus a 10-pixel margin.
        FrameEOR.Height = y_Voie + 10

        Dim controls_form As System.Windows.Forms.Control
        Dim autre_controls As System.Windows.Forms.Control
        ' Recolors only top-level checkboxes and group boxes, plus the checkboxes and labels
        ' directly inside each group box; deeper children are not reached.
        For Each controls_form In Me.Controls
            If TypeOf controls_form Is System.Windows.Forms.CheckBox Then
                controls_form.BackColor = Color_Graph_XY
            End If
            If TypeOf controls_form Is System.Windows.Forms.GroupBox Then
                controls_form.BackColor = Color_Graph_XY
                For Each autre_controls In controls_form.Controls
                    If TypeOf autre_controls Is System.Windows.Forms.CheckBox Or TypeOf autre_controls Is System.Windows.Forms.Label Then
                        autre_controls.BackColor = Color_Graph_XY
                    End If
                Next
            End If
        Next

        ' PanelPcComposite is a Panel, not a GroupBox, so the loop above skips it and it is
        ' colored here.
        Me.PanelPcComposite.BackColor = Color_Graph_XY

        UpdateToolTips()
        'Mise a jour du menu
        frmGEN_Main.mnuDisplayGraph.Enabled = True
        ' Marks this window as open in the navigation state and re-enables the display-graph menu
        ' entry.
        Navigation.Feuille_Visible(FORM_TPF_GRAPHTABLE_SELECTION) = True

    End Sub
    Private Sub frmTPF_GraphTable_Selection_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' Only a user-initiated close checks the modifier state. A value of 2 means Control alone
        ' was held (see KeyDown), and that combination also runs GEN_Nettoyage_Ecran_Perm. The
        ' stored value is then reset.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            Select Case Navigation.Flag_KeyShift
                Case 2
                    Call GEN_Nettoyage_Ecran_Perm()
            End Select
            Navigation.Flag_KeyShift = 0
        End If

        eventArgs.Cancel = Cancel

    End Sub
End Class
