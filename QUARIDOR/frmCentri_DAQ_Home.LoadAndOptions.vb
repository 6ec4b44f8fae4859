' Sets up and tears down the centrifuge DAQ home window, and handles its option controls. Load
' builds the indexed control arrays, restores the saved position, applies colours and unit lists,
' and arranges frames for the "CentriVinci" or "CentriDAQ" sub-category. Unit combos and some
' check boxes call Validate_Renamed. The graph check boxes set one entry of
' GEN_Defaut.VAR_DisplayGraph_XY at a fixed offset and call Affiche_Graph_XY. Every handler first
' exits while Flag_Initialization or Flag_ActualiseFrames is set, so changes made by code do not
' trigger them. Option Compare Text makes the string tests below, such as the "ms"/"date" and
' sub-category checks, case-insensitive.
Option Compare Text

Partial Friend Class frmCentri_DAQ_Home
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Builds the control arrays before anything reads them, because the indexed check-box handlers
    ''' below look up CheckDAQ_GraphPc(Index) and similar arrays. It then restores position, colours
    ''' and unit lists, and adapts the layout to GEN_Info.SousCategorie.
    ''' </summary>
    Private Sub frmCentri_DAQ_Home_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ctl As System.Windows.Forms.Control
        Dim V_Unit_name As String = ""
        ' Each array is built from the controls found for a name prefix. Cast(Of T) throws
        ' InvalidCastException if a matching control is not of type T, so names and control types
        ' must stay consistent.
        CheckDAQ_GraphPc = GEN_Fonctions.InitArray(Me, "_CheckDAQ_GraphPc_").Cast(Of CheckBox)().ToArray()
        CheckDAQ_GraphSat = GEN_Fonctions.InitArray(Me, "_CheckDAQ_GraphSat_").Cast(Of CheckBox)().ToArray()
        CheckDAQ_GraphV = GEN_Fonctions.InitArray(Me, "_CheckDAQ_GraphV_").Cast(Of CheckBox)().ToArray()
        CheckDAQ_Graphx = GEN_Fonctions.InitArray(Me, "_CheckDAQ_Graphx_").Cast(Of CheckBox)().ToArray()
        CheckDAQ_xInit_auto = GEN_Fonctions.InitArray(Me, "_CheckDAQ_xInit_auto_").Cast(Of CheckBox)().ToArray()
        CheckDAQ_GraphxCor = GEN_Fonctions.InitArray(Me, "_CheckDAQ_GraphxCor_").Cast(Of CheckBox)().ToArray()
        CheckSample_Active = GEN_Fonctions.InitArray(Me, "_CheckSample_Active_").Cast(Of CheckBox)().ToArray()
        FrameSample = GEN_Fonctions.InitArray(Me, "_FrameSample_").Cast(Of GroupBox)().ToArray()
        OptionSpeed = GEN_Fonctions.InitArray(Me, "_OptionSpeed_").Cast(Of RadioButton)().ToArray()
        lbl_FrameAcquisition_Period = GEN_Fonctions.InitArray(Me, "_lbl_FrameAcquisition_Period_").Cast(Of Label)().ToArray()
        lbl_FrameNbPoints = GEN_Fonctions.InitArray(Me, "_lbl_FrameNbPoints_").Cast(Of Label)().ToArray()
        lbl_FrameStabilisation = GEN_Fonctions.InitArray(Me, "_lbl_FrameStabilisation_").Cast(Of Label)().ToArray()
        lbl_Frame_DAQ_Acquisition = GEN_Fonctions.InitArray(Me, "_lbl_Frame_DAQ_Acquisition_").Cast(Of Label)().ToArray()
        txtDAQ_Pc = GEN_Fonctions.InitArray(Me, "_txtDAQ_Pc_").Cast(Of TextBox)().ToArray()
        txtDAQ_Sat = GEN_Fonctions.InitArray(Me, "_txtDAQ_Sat_").Cast(Of TextBox)().ToArray()
        txtDAQ_Vol = GEN_Fonctions.InitArray(Me, "_txtDAQ_Vol_").Cast(Of TextBox)().ToArray()
        txtDAQ_x = GEN_Fonctions.InitArray(Me, "_txtDAQ_x_").Cast(Of TextBox)().ToArray()
        txtDAQ_xCor = GEN_Fonctions.InitArray(Me, "_txtDAQ_xCor_").Cast(Of TextBox)().ToArray()
        txtDAQ_xInit = GEN_Fonctions.InitArray(Me, "_txtDAQ_xInit_").Cast(Of TextBox)().ToArray()

        ' ReDim (5) gives six slots, 0 to 5, matching the six sample slots used by the other
        ' arrays; the shapes are assigned one by one rather than through InitArray.
        ReDim shpDAQ_stab(5)
        shpDAQ_stab(0) = _shpDAQ_stab_0
        shpDAQ_stab(1) = _shpDAQ_stab_1
        shpDAQ_stab(2) = _shpDAQ_stab_2
        shpDAQ_stab(3) = _shpDAQ_stab_3
        shpDAQ_stab(4) = _shpDAQ_stab_4
        shpDAQ_stab(5) = _shpDAQ_stab_5

        ' Position comes from the registry section "Settings_v8" under the application title and
        ' defaults to 0. FormClosed writes the same two keys, so the key names must match there.
        Left = CType(GetSetting(My.Application.Info.Title, "Settings_v8", "centri_DAQ_HomeLeft", CStr(CInt(0))), Single)
        Top = CType(GetSetting(My.Application.Info.Title, "Settings_v8", "centri_DAQ_HomeTop", CStr(CInt(0))), Single)
        ' The fixed size overrides whatever size the designer set, so the layout positions used
        ' later assume 795 x 635.
        Width = 795
        Height = 635
        ' Pulls the window back on screen if it would start too low or too far right. For example,
        ' with Main_Height 800 and a saved Top of 700, 700 + 166.7 > 800, so Top becomes 20; the
        ' Left test uses a 66.7 margin and resets Left to 67.
        If Me.Top + 2500 / 15 > GEN_Defaut.GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 1000 / 15 > GEN_Defaut.GEN_Info.Main_Width Then Me.Left = 67

        Call GEN_Fonctions.UpdateFrameFont(Me)
        PictureLogo_Licenced_Client.Image = GEN_Definitions.Company.Logo_Licenced.Image
        PictureLogo_Licenced_Client.SizeMode = PictureBoxSizeMode.StretchImage

        ' AppearanceMode defaults to "True"; when it is False the form is painted light grey
        ' instead of the configured data colour.
        Dim Appearance_Mode As Boolean = CType(GetSetting(My.Application.Info.Title, "Settings_v8", "AppearanceMode", "True"), Boolean)
        '+ Color Mode Initialization -----------------------------------------------
        Dim Color_Data_cache As Color
        Color_Data_cache = GEN_Definitions.Color_Data
        If Appearance_Mode Then
        Else
            GEN_Definitions.Color_Data = Color.LightGray
        End If

        Me.BackColor = GEN_Definitions.Color_Data
        FrameSpeed.BackColor = GEN_Definitions.Color_Data

        ' Passes the property name, the colour and the control type names, so group boxes, check
        ' boxes and radio buttons take the same background as the form. The specific controls
        ' below are then given their own colours.
        GEN_Fonctions.modifyFieldForAllControls(Me, "BackColor", GEN_Definitions.Color_Data, New String() {"GroupBox", "CheckBox", "RadioButton"})
        cmdConfig.BackColor = GEN_Definitions.Color_Parameter
        txtPoints_Display.BackColor = GEN_Definitions.Color_Read_Only
        txtspeed.BackColor = GEN_Definitions.Color_Read_Only
        txtDuration.BackColor = GEN_Definitions.Color_Read_Only
        lbl_FrameSpeed.BackColor = GEN_Definitions.Color_Data
        lbl_FrameSpeed.Font = New Font(lbl_FrameSpeed.Font.FontFamily, lbl_FrameSpeed.Font.Size, FontStyle.Regular)

        Flag_Speed_DAQ = True
        GEN_Definitions.Color_Data = Color_Data_cache
        ' Period_Display_SI is in seconds and the timer wants milliseconds, capped at one minute.
        ' For example, 2.5 gives 2500 ms and 120 gives 60000 ms.
        If DAQ_Misc.DAQ.Period_Display_SI < 60 Then
            tmrScan.Interval = CInt(1000 * DAQ_Misc.DAQ.Period_Display_SI)
        Else
            tmrScan.Interval = 60000
        End If
        GEN_Combos.GEN_Combo_Unit(cboUnit_Period_Average, "time")
        GEN_Combos.GEN_Combo_Unit(cboUnit_Period, "time")
        GEN_Combos.GEN_Combo_Unit(cboUnit_Autorecord, "time")
        GEN_Combos.GEN_Combo_Unit(cboUnit_Duration, "time")
        GEN_Combos.GEN_Combo_Unit(cboVol_U, "volume")
        GEN_Combos.GEN_Combo_Unit(cboSat_U, "saturation")
        GEN_Combos.GEN_Combo_Unit(cboPc_U, "pressure")
        ' Removes a leading "ms" and a trailing "date" from every combo box on the form and one
        ' level inside group boxes. Combos nested deeper are not reached. cboX_U is filled only
        ' after this loop, so its list keeps its full range.
        For Each ctl In Controls
            If (TypeOf ctl Is ComboBox) Then
                With CType(ctl, ComboBox)
                    If .Items(0) = "ms" Then .Items.RemoveAt(0)
                    If .Items(.Items.Count - 1) = "date" Then .Items.RemoveAt(.Items.Count - 1)
                End With
            End If
            If (TypeOf ctl Is GroupBox) Then
                For Each ctlgrp As System.Windows.Forms.Control In ctl.Controls
                    If (TypeOf ctlgrp Is ComboBox) Then
                        With CType(ctlgrp, ComboBox)
                            If .Items(0) = "ms" Then .Items.RemoveAt(0)
                            If .Items(.Items.Count - 1) = "date" Then .Items.RemoveAt(.Items.Count - 1)
                        End With
                    End If
                Next
            End If
        Next
        ' The sub-category picks the x unit type, the one-letter label and the frame positions.
        ' Any other value leaves X_Unit_Type unchanged and V_Unit_name empty, so the labels below
        ' become " cor." and similar.
        Select Case GEN_Defaut.GEN_Info.SousCategorie
            Case "CentriVinci"
                X_Unit_Type = "length"
                V_Unit_name = "x"
                Me.FrameStabilisation.Left = 528
                Me.FrameAcquisition_Period.Left = 268
                Me.FrameAveraging.Visible = False
            Case "CentriDAQ"
                X_Unit_Type = "volume"
                V_Unit_name = "v"
                Me.FrameStabilisation.Left = 268
                Me.FrameAcquisition_Period.Left = 528
        End Select
        ' These controls, and the averaging frame, are shown only for "CentriDAQ"; the comparison
        ' is case-insensitive under Option Compare Text.
        Me.cmdConfig.Visible = (GEN_Defaut.GEN_Info.SousCategorie = "CentriDAQ")
        Me.CheckDAQ_ControlPanel.Visible = (GEN_Defaut.GEN_Info.SousCategorie = "CentriDAQ")
        Me.FrameDAQ_ControlPanel.Visible = (GEN_Defaut.GEN_Info.SousCategorie = "CentriDAQ")
        Me.FrameAveraging.Visible = (GEN_Defaut.GEN_Info.SousCategorie = "CentriDAQ")
        Me.lbl_FrameAcquisition_Period(1).Visible = (GEN_Defaut.GEN_Info.SousCategorie = "CentriDAQ")
        ' For "CentriDAQ" the headers read "v", "v cor." and "auto v(t=0)"; for "CentriVinci" the
        ' letter is "x".
        lbl_Frame_DAQ_Acquisition(3).Text = V_Unit_name
        lbl_Frame_DAQ_Acquisition(4).Text = V_Unit_name & " cor."
        lbl_Frame_DAQ_Acquisition(5).Text = "auto " & V_Unit_name & "(t=0)"
        lbl_Frame_DAQ_Acquisition(1).Text = V_Unit_name & "(t)      x_Cor     V(t)      S(t)    Pc(S)"
        ' Filled after the sub-category switch because the unit family ("length" or "volume") is
        ' only known there.
        GEN_Combos.GEN_Combo_Unit(cboX_U, X_Unit_Type)
        ' Retour_Gen_Info is raised only for the duration of Select_Moteur and cleared right
        ' after, so it does not leak into later navigation.
        GEN_Defaut.Navigation.Retour_Gen_Info = True
        Call GEN_Selection_FULL.Select_Moteur()
        GEN_Defaut.Navigation.Retour_Gen_Info = False
        ' Marks the form as open in the navigation table; FormClosed clears the same entry, and
        ' other forms test such entries before closing a form.
        GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_CENTRI_DAQ) = True
        GEN_Defaut.Navigation.Feuille_Focus = (83)
        GEN_Defaut.Navigation.FirstPassage = True
        ' Places lblInfo above whichever frame sits further right. With "CentriVinci" the
        ' stabilisation frame is at 528, right of 268, so the label goes 5 px above it. With
        ' "CentriDAQ" it goes 15 px above the acquisition frame and 7 px left of it.
        If FrameStabilisation.Left > Me.FrameAcquisition_Period.Left Then
            lblInfo.Top = FrameStabilisation.Top - lblInfo.Height - 5
            lblInfo.Left = FrameStabilisation.Left
        Else
            lblInfo.Top = FrameAcquisition_Period.Top - lblInfo.Height - 15
            lblInfo.Left = FrameAcquisition_Period.Left - 7
        End If
        lbl_Time.Text = Now.ToString

    End Sub
    ''' <summary>
    ''' Restores the same focus code (83) that Load sets whenever the form loses focus.
    ''' </summary>
    Private Sub frmCentri_DAQ_Home_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus
        GEN_Defaut.Navigation.Feuille_Focus = (83)
    End Sub
    ''' <summary>
    ''' Validates the entries on close unless a global unload of all forms is in progress. Cancel is
    ''' read and written back unchanged, so closing is never blocked here.
    ''' </summary>
    Private Sub frmCentri_DAQ_Home_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If Not GEN_Defaut.Navigation.Flag_Unload_Feuilles Then Call Validate_Renamed()
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub frmCentri_DAQ_Home_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Saves the position only in the normal window state, so a minimized or maximized position
        ' is never restored at the next load.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "centri_DAQ_HomeLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "centri_DAQ_HomeTop", CStr(Me.Top))
        End If

        ' Stops the scan timer and resets the time origin (in days), so a later open starts from
        ' zero.
        tmrScan.Enabled = False
        Temps_Zero_Jour = 0 'Time in days
        GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_CENTRI_DAQ) = False
    End Sub
    ''' <summary>
    ''' Unit combos revalidate the entries when the user changes them. The two flag checks skip
    ''' changes made while the form is being filled or refreshed, which would otherwise revalidate
    ''' half-loaded values.
    ''' </summary>
    Private Sub cboPc_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPc_U.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cboSat_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSat_U.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cboUnit_Autorecord_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Autorecord.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cboUnit_Duration_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Duration.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cboUnit_Period_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Period.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cboVol_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboVol_U.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cboX_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboX_U.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Negating CheckState turns Checked (1) into -1, VB's True value, and Unchecked (0) into 0.
    ''' Entry 103 of the display table holds the control panel; the index is also stored in the
    ''' shared GEN_Definitions.Indice before the graph is redrawn.
    ''' </summary>
    Private Sub CheckDAQ_ControlPanel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckDAQ_ControlPanel.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        GEN_Definitions.Indice = 103
        GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).Visible = -CheckDAQ_ControlPanel.CheckState
        Call Affiche_Graph_XY()
    End Sub
    ''' <summary>
    ''' Temperature uses display entry 102.
    ''' </summary>
    Private Sub CheckDAQ_Graph_Temperature_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckDAQ_Graph_Temperature.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        GEN_Definitions.Indice = 102
        GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).Visible = -CheckDAQ_Graph_Temperature.CheckState
        Call Affiche_Graph_XY()
    End Sub
    ''' <summary>
    ''' Each family of six check boxes maps to a block of six display entries: x 68-73, V 74-79, Sat
    ''' 80-85, Pc 86-91, x cor. 32-37. For example, _CheckDAQ_GraphPc_2 gives Index 2 and entry 88.
    ''' </summary>
    Private Sub CheckDAQ_GraphPc_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
     Handles _CheckDAQ_GraphPc_5.CheckStateChanged, _CheckDAQ_GraphPc_4.CheckStateChanged, _CheckDAQ_GraphPc_3.CheckStateChanged, _CheckDAQ_GraphPc_2.CheckStateChanged, _CheckDAQ_GraphPc_1.CheckStateChanged, _CheckDAQ_GraphPc_0.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        GEN_Definitions.Indice = (86 + Index)
        GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).Visible = -CheckDAQ_GraphPc(Index).CheckState
        Call Affiche_Graph_XY()
    End Sub
    Private Sub CheckDAQ_Graphsat_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
     Handles _CheckDAQ_GraphSat_5.CheckStateChanged, _CheckDAQ_GraphSat_4.CheckStateChanged, _CheckDAQ_GraphSat_3.CheckStateChanged, _CheckDAQ_GraphSat_2.CheckStateChanged, _CheckDAQ_GraphSat_1.CheckStateChanged, _CheckDAQ_GraphSat_0.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        GEN_Definitions.Indice = (80 + Index)
        GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).Visible = -CheckDAQ_GraphSat(Index).CheckState
        Call Affiche_Graph_XY()
    End Sub
    Private Sub CheckDAQ_Graphv_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
     Handles _CheckDAQ_GraphV_5.CheckStateChanged, _CheckDAQ_GraphV_4.CheckStateChanged, _CheckDAQ_GraphV_3.CheckStateChanged, _CheckDAQ_GraphV_2.CheckStateChanged, _CheckDAQ_GraphV_1.CheckStateChanged, _CheckDAQ_GraphV_0.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        GEN_Definitions.Indice = (74 + Index)
        GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).Visible = -CheckDAQ_GraphV(Index).CheckState
        Call Affiche_Graph_XY()
    End Sub
    Private Sub CheckDAQ_Graphx_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
     Handles _CheckDAQ_Graphx_5.CheckStateChanged, _CheckDAQ_Graphx_4.CheckStateChanged, _CheckDAQ_Graphx_3.CheckStateChanged, _CheckDAQ_Graphx_2.CheckStateChanged, _CheckDAQ_Graphx_1.CheckStateChanged, _CheckDAQ_Graphx_0.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        GEN_Definitions.Indice = (68 + Index)
        GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).Visible = -CheckDAQ_Graphx(Index).CheckState
        Call Affiche_Graph_XY()
    End Sub
    Private Sub CheckDAQ_GraphxCor_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
     Handles _CheckDAQ_GraphxCor_5.CheckStateChanged, _CheckDAQ_GraphxCor_4.CheckStateChanged, _CheckDAQ_GraphxCor_3.CheckStateChanged, _CheckDAQ_GraphxCor_2.CheckStateChanged, _CheckDAQ_GraphxCor_1.CheckStateChanged, _CheckDAQ_GraphxCor_0.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        GEN_Definitions.Indice = (32 + Index)
        GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).Visible = -CheckDAQ_GraphxCor(Index).CheckState
        Call Affiche_Graph_XY()
    End Sub
    ''' <summary>
    ''' The speed graph uses entry 67, just below the x block. The flags are tested in the opposite
    ''' order, which has the same effect.
    ''' </summary>
    Private Sub CheckDAQ_SpeedGraph_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckDAQ_SpeedGraph.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        GEN_Definitions.Indice = 67
        GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).Visible = -CheckDAQ_SpeedGraph.CheckState
        Call Affiche_Graph_XY()
    End Sub
    ''' <summary>
    ''' Unlike the graph boxes, the auto x(t=0) and active-sample boxes change acquisition settings,
    ''' so they revalidate instead of redrawing.
    ''' </summary>
    Private Sub CheckDAQ_xInit_auto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
     Handles _CheckDAQ_xInit_auto_5.CheckStateChanged, _CheckDAQ_xInit_auto_4.CheckStateChanged, _CheckDAQ_xInit_auto_3.CheckStateChanged, _CheckDAQ_xInit_auto_2.CheckStateChanged, _CheckDAQ_xInit_auto_1.CheckStateChanged, _CheckDAQ_xInit_auto_0.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub CheckSample_Active_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
     Handles _CheckSample_Active_5.CheckStateChanged, _CheckSample_Active_4.CheckStateChanged, _CheckSample_Active_3.CheckStateChanged, _CheckSample_Active_2.CheckStateChanged, _CheckSample_Active_1.CheckStateChanged, _CheckSample_Active_0.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub Checktimewindow_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkTimeWindow.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Appends one annotation. Nb is incremented first, so the new text lands at index Nb, and
    ''' ReDim Preserve keeps the earlier entries. The new X_SI and Ipt slots stay at their default
    ''' until filled elsewhere, and Insert flags that an annotation is pending. Empty text is added
    ''' too.
    ''' </summary>
    Private Sub cmdAnot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnot.Click
        With DAQ_Misc.Anot
            .Nb = .Nb + 1
            ReDim Preserve .Text(.Nb)
            ReDim Preserve .X_SI(.Nb)
            ReDim Preserve .Ipt(.Nb)
            .Text(.Nb) = txtAnot.Text
            txtAnot.Text = ""
            .Insert = True
        End With
    End Sub

    ''' <summary>
    ''' Channel configuration is refused while recording. Otherwise SousCategorie is set to "PMD"
    ''' only while the configuration form is shown and refreshed, then put back.
    ''' </summary>
    Private Sub cmdConfig_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConfig.Click
        If DAQ_Misc.DAQ.Record_Record Then
            MsgBox("error: you cannot change the channels configuration when recording.")
            Exit Sub
        End If
        Dim varcachesousCategorie As String = GEN_Defaut.GEN_Info.SousCategorie

        GEN_Defaut.GEN_Info.SousCategorie = "PMD"
        ' Flag_Initialization is raised during Show so that handlers guarded by it, like the ones
        ' in this file, ignore control changes made while the form loads. It is lowered before
        ' Actualise_Frames fills the form.
        GEN_Defaut.Navigation.Flag_Initialization = True
        frmDAQ_Config_8.Show()
        GEN_Defaut.Navigation.Flag_Initialization = False
        Call frmDAQ_Config_8.Actualise_Frames()
        frmDAQ_Config_8.Activate()
        GEN_Defaut.GEN_Info.SousCategorie = varcachesousCategorie
        ' Modif marks the session as changed after the configuration form has been opened.
        GEN_Defaut.Navigation.Modif = True
    End Sub

    ''' <summary>
    ''' Closes the information and sample-fluid forms if they are open, then makes the chosen sample
    ''' slot current and opens the experiment-type form.
    ''' </summary>
    Private Sub cmdDAQ_Experiment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDaq_experiment.Click
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_EDITINFO) Then frmGEN_Infos.Close()
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_TPF_SAMPLE_PROPERTIES) Then frmTPF_SampleFluids.Close()

        ' The sample number shown is 1-based and is clamped to slots 0 to 5. For example, 7 gives
        ' 6, then 5, and 0 gives -1, then 0.
        Dim iGodetNb As Integer = CInt(txtDAQ_SampleNb.Value - 1)
        If iGodetNb > 5 Then iGodetNb = 5
        If iGodetNb < 0 Then iGodetNb = 0
        TPF_Centri_DAQ_Misc.CentriDAQ_Data.Godet_Nb = iGodetNb

        ' Godet_Nb has already been updated when an inactive slot stops the action here.
        If Not TPF_Centri_DAQ_Misc.CentriDAQ_Data.Godet_Active(iGodetNb) Then
            MsgBox(" coreholder not selected")
            Exit Sub
        End If

        ' The slot's information, sample, fluids and flow records are assigned to the shared
        ' current records, which the experiment form works from.
        GEN_Defaut.GEN_Info = TPF_Defaut.GEN_Info_CentriDAQ(iGodetNb)
        GEN_Defaut.Sample = TPF_Defaut.Sample_CentriDAQ(iGodetNb)
        GEN_Defaut.RefFluid = TPF_Defaut.RefFluid_CentriDAQ(iGodetNb)
        GEN_Defaut.NonRefFluid = TPF_Defaut.NonRefFluid_CentriDAQ(iGodetNb)
        TPF_Defaut.TPF_flow = TPF_Defaut.TPF_Flow_CentriDAQ(iGodetNb)

        ' Uses the same Show, Actualise_Frames, Activate order as the configuration form, with
        ' Flag_Initialization raised only during Show.
        With My.Forms.frmTPF_Exper_Type
            GEN_Defaut.Navigation.Flag_Initialization = True
            .Show()
            GEN_Defaut.Navigation.Flag_Initialization = False
            Call .Actualise_Frames()
            .Activate()
        End With
    End Sub
End Class
