' Shows and recomputes permeability estimates held in the shared Purcell record, which stores each
' value in SI together with a display unit and a format string. Validate_Renamed reads the text
' boxes and unit combos into Purcell, derives the formation factor and two tube-model
' permeabilities, and then calls frmPUR_Home.PUR_Moteur. Actualise_Frames works the other way: it
' divides SI values by Factor_Unit and formats them into the controls. While Actualise_Frames
' writes, Navigation.Flag_ActualiseFrames is True, so the event handlers here return early instead
' of feeding those writes back into Validate_Renamed. Calculate_Swanson and the two fit routines
' sample curve 14 after setting the global Indice; the fits store a derived curve in slot 24,
' whose hyperbolic fit Calculate_Thomeer and Calculate_Fractal turn into Thomeer parameters.
Option Compare Text
Option Strict Off
Option Explicit On

''' <summary>
''' Each button, combo and text-box handler below first returns when Navigation.Flag_ActualiseFrames
''' is set, and the combo and check handlers also return during Navigation.Flag_Initialization, so
''' programmatic changes to the controls do not start a recalculation.
''' </summary>
Friend Class frmPUR_Permeability
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' These label arrays are filled in the Load handler from InitArray, one call per name prefix,
    ''' so their lengths are whatever InitArray returns for that prefix.
    ''' </summary>
    Public lbl() As System.Windows.Forms.Label
    Public lblFractal_2() As System.Windows.Forms.Label
    Public lblFractal_3() As System.Windows.Forms.Label
    Public lblPc_Interval() As System.Windows.Forms.Label
    Public lblSwanson() As System.Windows.Forms.Label
    Public lblThomeer() As System.Windows.Forms.Label
    Public lblTube() As System.Windows.Forms.Label
    Public lbl_D() As System.Windows.Forms.Label

    Private Sub cmdcalculate_Fractal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdcalculate_Fractal.Click
		' A click arriving while Actualise_Frames is rewriting the controls is ignored.
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Calculate_Fractal()
	End Sub
	
	Private Sub cmdCalculateSwanson_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculateSwanson.Click
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Calculate_Swanson()
	End Sub
	
	Private Sub cmdcalculate_Thomeer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdcalculate_Thomeer.Click
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Calculate_Thomeer()
	End Sub
	
    Private Sub cmdFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        ' The fit builds curve 24 and opens the hyperbolic fit form; Calculate_Thomeer reads the
        ' result afterwards.
        Fit_Thomeer()
    End Sub

    Private Sub cmdFit_Fractal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit_Fractal.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Fit_Fractal()
    End Sub

    Private Sub frmPUR_Permeability_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The modifier bits of KeyData sit above the key code, so integer division by &H10000
        ' moves them down. For example, Ctrl+S gives KeyData &H20053, and &H20053 \ &H10000 = 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        ' Masking with 7 keeps only the Shift (1), Ctrl (2) and Alt (4) bits that the division
        ' produced.
        Navigation.Flag_KeyShift = (Shift And 7)
    End Sub

    Private Sub frmPUR_Permeability_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Releasing any key clears both flags, even while another key is still held.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmPUR_Permeability_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Ctl As System.Windows.Forms.Control
        Dim Label_Array() As Object
        'loading label arrays
        Label_Array = InitArray(Me, "_lbl_")
        ' Arrays are zero-based, so ReDim to Length - 1 gives the same size as the source.
        ' Array.Copy then casts each Object element into the typed Label array and throws if one
        ' is not a Label.
        ReDim lbl(Label_Array.Length - 1)
        System.Array.Copy(Label_Array, lbl, lbl.Length)
        Label_Array = InitArray(Me, "_lblFractal_2_")
        ReDim lblFractal_2(Label_Array.Length - 1)
        System.Array.Copy(Label_Array, lblFractal_2, lblFractal_2.Length)
        Label_Array = InitArray(Me, "_lblFractal_3_")
        ReDim lblFractal_3(Label_Array.Length - 1)
        System.Array.Copy(Label_Array, lblFractal_3, lblFractal_3.Length)
        Label_Array = InitArray(Me, "_lblPc_Interval_")
        ReDim lblPc_Interval(Label_Array.Length - 1)
        System.Array.Copy(Label_Array, lblPc_Interval, lblPc_Interval.Length)
        Label_Array = InitArray(Me, "_lblSwanson_")
        ReDim lblSwanson(Label_Array.Length - 1)
        System.Array.Copy(Label_Array, lblSwanson, lblSwanson.Length)
        Label_Array = InitArray(Me, "_lblThomeer_")
        ReDim lblThomeer(Label_Array.Length - 1)
        System.Array.Copy(Label_Array, lblThomeer, lblThomeer.Length)
        Label_Array = InitArray(Me, "_lblTube_")
        ReDim lblTube(Label_Array.Length - 1)
        System.Array.Copy(Label_Array, lblTube, lblTube.Length)
        Label_Array = InitArray(Me, "_lbl_D_")
        ReDim lbl_D(Label_Array.Length - 1)
        System.Array.Copy(Label_Array, lbl_D, lbl_D.Length)

        ' KeyPreview lets the form see KeyDown and KeyUp before the focused control does, so the
        ' Navigation key flags stay current whichever control has focus.
        Me.KeyPreview = True

        'setting location and size
        Me.Left = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "PUR_permeabilityLeft", CStr(0)))
        ' The position saved by FormClosed is read back from the settings under the application
        ' title, defaulting to 0 when nothing was stored; the size is fixed rather than restored.
        Me.Top = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "PUR_permeabilityTop", CStr(0)))
        Me.Width = 495
        Me.Height = 544
        ' A saved position too far down or right for the main window is pulled back. For example,
        ' with Main_Height 700 and a saved Top of 500, 500 + 250 = 750 > 700, so Top becomes 30.
        If (Me.Top + 250) > GEN_Info.Main_Height Then
            Me.Top = 30
        End If
        If (Me.Left + 100) > GEN_Info.Main_Width Then
            Me.Left = 100
        End If

        UpdateFrameFont(Me)

        Me.BackColor = Color_Home

        ' Group boxes and check boxes take the home colours. Labels are recoloured only when their
        ' background is transparent, so labels with their own background keep it.
        For Each Ctl In Me.Controls
            If (TypeOf Ctl Is System.Windows.Forms.GroupBox) Or (TypeOf Ctl Is System.Windows.Forms.CheckBox) Then
                Ctl.BackColor = Color_Home
                Ctl.ForeColor = System.Drawing.Color.White
            ElseIf TypeOf Ctl Is System.Windows.Forms.Label Then
                ' si le label est transparent, on peut changer la couleur
                Dim Ctl_As_Label As System.Windows.Forms.Label
                Ctl_As_Label = Ctl
                If (Ctl_As_Label.BackColor = System.Drawing.Color.Transparent) Then
                    Ctl.ForeColor = System.Drawing.Color.White
                End If
            ElseIf TypeOf Ctl Is System.Windows.Forms.TextBox Then
                ' A text box tagged "write" gets the editable colour; every other text box is
                ' shown as read-only.
                If Ctl.Tag = "write" Then
                    Ctl.BackColor = Color_Write
                Else
                    Ctl.BackColor = Color_Read_Only
                End If
            End If
        Next Ctl

        'buttons
        cmdCalculateSwanson.BackColor = Color_Calculate
        cmdcalculate_Thomeer.BackColor = Color_Calculate
        cmdcalculate_Fractal.BackColor = Color_Calculate

        'check boxes
        CheckSwanson_Graph.BackColor = Color_Home
        Checkthomeer_Graph.BackColor = Color_Home
        CheckPerm_ff_default.BackColor = Color_Home
        cmdFit.BackColor = Color_EditFit

        'Fill the combo lists
        GEN_Combo_Unit(cboPerm_Permeability_U, "permeability")
        ' Each unit combo is filled for one quantity category, and the same category name is later
        ' passed to Factor_Unit for the field that combo controls.
        GEN_Combo_Unit(cboPerm_Porosity_U, "porosity")
        GEN_Combo_Unit(cboPcInterval_U, "pressure")
        GEN_Combo_Unit(CboPerm_Sat_U, "saturation")
        GEN_Combo_Unit(CboPerm_Sb_U, "saturation")
        GEN_Combo_Unit(cboperm_Pc_U, "pressure")
        GEN_Combo_Unit(cboPerm_Radius_U, "length")
        GEN_Combo_Unit(CboThomeer_Vol_U, "saturation")
        GEN_Combo_Unit(CboThomeer_Pd_U, "pressure")

        ' Other code can check this flag to know the form is open; FormClosed clears it again.
        Navigation.Feuille_Visible(FORM_PUR_PERMEABILITY) = True
    End Sub

    Private Sub frmPUR_Permeability_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The position is saved only for a normal window, because Left and Top of a minimized or
        ' maximized window do not describe where the restored window should reopen.
        If (Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PUR_permeabilityLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PUR_permeabilityTop", CStr(Me.Top))
        End If
        Navigation.Feuille_Visible(FORM_PUR_PERMEABILITY) = False
    End Sub

    ''' <summary>
    ''' A unit change makes Validate_Renamed reread every control. For porosity and the Pc interval,
    ''' the number already in the box is read again in the newly chosen unit, so the SI value
    ''' becomes that number times the new unit factor.
    ''' </summary>
    Private Sub cboPcInterval_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPcInterval_U.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboPerm_Pc_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboperm_Pc_U.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboPerm_Permeability_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPerm_Permeability_U.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboPerm_Porosity_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPerm_Porosity_U.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboPerm_Radius_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPerm_Radius_U.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboPerm_Sb_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboPerm_Sb_U.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub CheckPerm_ff_default_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPerm_ff_default.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        With Purcell
            ' CheckState Checked is 1, so -1 converts to True; Unchecked 0 converts to False, and
            ' Indeterminate 2 gives -2, which also converts to True.
            .PUR_Perm_ff_Default = CBool(-CheckPerm_ff_default.CheckState)

            If .PUR_Perm_ff_Default = True Then
                ' The default formation factor is 1 / porosity². For example, porosity 0.2 gives 1
                ' / 0.04 = 25. A porosity at or below 1e-10 gives 0 instead of a huge value.
                If .PUR_Perm_Porosity_SI > 0.0000000001 Then
                    .PUR_Perm_ff_SI = 1 / (.PUR_Perm_Porosity_SI * .PUR_Perm_Porosity_SI)
                Else
                    .PUR_Perm_ff_SI = 0
                End If
            End If
        End With

        ' The redisplay shows the new factor and switches the ff box between the read-only and
        ' editable colours.
        Actualise_Frames()
    End Sub
	
	Private Sub CheckSwanson_Graph_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckSwanson_Graph.CheckStateChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		
		' Focus is cleared before graph 23 is shown or hidden.
		Navigation.Feuille_Focus = 0
		
		' Converting the check state, as in the ff handler, decides whether graph 23 is visible.
		VAR_DisplayGraph_XY(23).Visible = CBool(-CheckSwanson_Graph.CheckState)
		
		' Indice is set to the same graph number just before the graph routine is called, which
		' takes no argument.
		Indice = 23
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
		Navigation.Modif = True
		
		' Navigation.Modif was set first, so the graph change counts as a modification.
		Call frmPUR_Home.PUR_lance_Graph_XY()
	End Sub
	
	Private Sub Checkthomeer_Graph_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkthomeer_Graph.CheckStateChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		
		Navigation.Feuille_Focus = 0
		
		VAR_DisplayGraph_XY(25).Visible = CBool(-Checkthomeer_Graph.CheckState)
		
		Indice = 25
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
		Navigation.Modif = True
		
		Call frmPUR_Home.PUR_lance_Graph_XY()
	End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()
	End Sub

	Private Sub txtPcInterval_Max_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPcInterval_Max.Enter
		' Entering the box selects its whole text, so typing replaces the old value.
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtPcInterval_Max_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcInterval_Max.Validating
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		' Validating never sets Cancel, so focus always leaves the box, even when Validate_Renamed
		' reports bad data.
		Validate_Renamed()
	End Sub
	
	Private Sub txtPcInterval_Min_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPcInterval_Min.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtPcInterval_Min_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPcInterval_Min.Validating
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtperm_ff_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtperm_ff.Enter
        SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtperm_ff_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtperm_ff.Validating
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtPerm_Porosity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPerm_Porosity.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtPerm_Porosity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPerm_Porosity.Validating
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		' Porosity validation is also skipped while Navigation.Moteur is True.
		If Navigation.Moteur = True Then Exit Sub
		Validate_Renamed()
	End Sub
	
	''' <summary>
	''' Copies each text box's AccessibleDescription, which this form uses to hold its number
	''' format, back into the matching Purcell format field. Actualise_Frames writes the same fields
	''' into AccessibleDescription, so the two methods round-trip the formats.
	''' </summary>
	Sub Actualise_Format()
		'purpose: update formats
		
		With Purcell 
			.PUR_Perm_Porosity_F = txtPerm_Porosity.AccessibleDescription
			.PUR_Perm_ff_F = txtperm_ff.AccessibleDescription
			.PUR_Perm_Tube_F = txtPerm_tube.AccessibleDescription
			.PUR_Perm_KT_F = txtPerm_KT.AccessibleDescription
			
			.PUR_Swanson_All_F = txtSwanson_All.AccessibleDescription
			.PUR_Swanson_Carbonate_F = txtSwanson_carbonate.AccessibleDescription
			.PUR_Swanson_Sandstone_F = txtSwanson_Sandstone.AccessibleDescription
			.PUR_Swanson_GasPerm_F = txtSwanson_GasPerm.AccessibleDescription
			
			.PUR_Perm_PcIntervalMin_F = txtPcInterval_Min.AccessibleDescription
			.PUR_Perm_PcIntervalMax_F = txtPcInterval_Max.AccessibleDescription
			
			.PUR_Swanson_Sat_F = txtSwanson_Sat.AccessibleDescription
			.PUR_Swanson_Sb_F = txtSwanson_Sb.AccessibleDescription
			.PUR_Swanson_Pc_F = txtSwanson_Pc.AccessibleDescription
			.PUR_Swanson_Radius_F = txtSwanson_radius.AccessibleDescription
			
			.PUR_Thomeer_Perm_F = txtThomeer_perm.AccessibleDescription
			.PUR_Thomeer_G_F = txtThomeer_G.AccessibleDescription
			.PUR_Thomeer_Pd_F = txtThomeer_Pd.AccessibleDescription
			.PUR_Thomeer_Vol_F = txtThomeer_Vol.AccessibleDescription
			
			.PUR_Fractal_D2_F = TxtFractal_D2.AccessibleDescription
			.PUR_Fractal_D3_F = TxtFractal_D3.AccessibleDescription
			.PUR_Fractal_a2_F = TxtFractal_a2.AccessibleDescription
			.PUR_Fractal_a3_F = TxtFractal_a3.AccessibleDescription
		End With
	End Sub

    ''' <summary>
    ''' Pushes Purcell into the controls and also writes defaults back into Purcell: units,
    ''' porosity, formation factor and the Pc interval. Because of On Error Resume Next, a failing
    ''' Factor_Unit or Format skips only its own statement, and the flag at the end is always
    ''' cleared.
    ''' </summary>
    Sub Actualise_Frames()
        Dim Value_Format As Double
        Dim Value_U As Double
        On Error Resume Next

        Navigation.Flag_ActualiseFrames = True

        With Purcell
            'definitions
            'porosity
            If .PUR_Perm_Permeability_U = "" Then .PUR_Perm_Permeability_U = "mdarcy"
            cboPerm_Permeability_U.Text = .PUR_Perm_Permeability_U
            ' A porosity at or below 1e-30 is taken as unset. It is then seeded from the record's
            ' general porosity, and a default formation factor is recomputed from it.
            If .PUR_Perm_Porosity_SI < 0.000000000000000000000000000001 Then
                .PUR_Perm_Porosity_SI = .Porosity_SI
                If .PUR_Perm_ff_Default = True Then
                    If .PUR_Perm_Porosity_SI > 0.0000000001 Then
                        .PUR_Perm_ff_SI = 1 / (.PUR_Perm_Porosity_SI * .PUR_Perm_Porosity_SI)
                    Else
                        .PUR_Perm_ff_SI = 0
                    End If
                End If
            End If
            ' A porosity unit stored as "0.00" is treated like an empty one and replaced with
            ' "frac.".
            If .PUR_Perm_Porosity_U = "0.00" Then .PUR_Perm_Porosity_U = "frac."
            If .PUR_Perm_Porosity_U = "" Then .PUR_Perm_Porosity_U = "frac."
            cboPerm_Porosity_U.Text = .PUR_Perm_Porosity_U
            Value_U = .PUR_Perm_Porosity_SI / Factor_Unit("porosity", .PUR_Perm_Porosity_U)
            txtPerm_Porosity.Text = Format(Value_U, .PUR_Perm_Porosity_F)
            txtPerm_Porosity.AccessibleDescription = .PUR_Perm_Porosity_F
            'ff
            CheckPerm_ff_default.CheckState = -CShort(.PUR_Perm_ff_Default)
            If (.PUR_Perm_ff_Default = True) Then
                ' With the default factor the box gets the read-only colour, and Validate_Renamed
                ' then ignores its text and recomputes the factor.
                txtperm_ff.BackColor = Color_Read_Only
            Else
                txtperm_ff.BackColor = Color_Write
            End If
            ' The formation factor is shown without any unit conversion.
            Value_U = .PUR_Perm_ff_SI
            txtperm_ff.Text = Format(Value_U, .PUR_Perm_ff_F)
            txtperm_ff.AccessibleDescription = .PUR_Perm_ff_F
            'tube
            Value_U = .PUR_Perm_Tube_SI / Factor_Unit("permeability", .PUR_Perm_Permeability_U)
            txtPerm_tube.Text = Format(Value_U, .PUR_Perm_Tube_F)
            txtPerm_tube.AccessibleDescription = .PUR_Perm_Tube_F
            'KT
            Value_U = .PUR_Perm_KT_SI / Factor_Unit("permeability", .PUR_Perm_Permeability_U)
            txtPerm_KT.Text = Format(Value_U, .PUR_Perm_KT_F)
            txtPerm_KT.AccessibleDescription = .PUR_Perm_KT_F
            'Pc interval
            If .PUR_Perm_PcIntervalMax_SI < 0.0000000001 Then
                Value_Format = VAR_InfoProperties(14).LowerX_Values_SI
                If Value_Format > 0.000000000000000000000000000001 Then
                    .PUR_Perm_PcIntervalMin_SI = 10 ^ Value_Format
                End If
                Value_Format = VAR_InfoProperties(14).LargerX_Values_SI
                If Value_Format > 0.000000000000000000000000000001 Then
                    .PUR_Perm_PcIntervalMax_SI = 10 ^ Value_Format
                End If
                ' The seeded upper end is capped at 1e6 SI, so 10^7 from the curve range becomes
                ' 1000000.
                If .PUR_Perm_PcIntervalMax_SI > 1000000 Then
                    .PUR_Perm_PcIntervalMax_SI = 1000000
                End If
            End If
            If .PUR_Perm_PcInterval_U = "" Then .PUR_Perm_PcInterval_U = "bar."
            cboPcInterval_U.Text = .PUR_Perm_PcInterval_U
            Value_U = .PUR_Perm_PcIntervalMin_SI / Factor_Unit("pressure", .PUR_Perm_PcInterval_U)
            txtPcInterval_Min.Text = Format(Value_U, .PUR_Perm_PcIntervalMin_F)
            txtPcInterval_Min.AccessibleDescription = .PUR_Perm_PcIntervalMin_F
            Value_U = .PUR_Perm_PcIntervalMax_SI / Factor_Unit("pressure", .PUR_Perm_PcInterval_U)
            txtPcInterval_Max.Text = Format(Value_U, .PUR_Perm_PcIntervalMax_F)
            txtPcInterval_Max.AccessibleDescription = .PUR_Perm_PcIntervalMax_F

            'Swanson
            'display graph
            CheckSwanson_Graph.CheckState = -CShort(VAR_DisplayGraph_XY(23).Visible)
            'Sat
            If .PUR_Swanson_Sat_U = "0.00" Then .PUR_Swanson_Sat_U = "frac."
            If .PUR_Swanson_Sat_U = "" Then .PUR_Swanson_Sat_U = "frac."
            CboPerm_Sat_U.Text = .PUR_Swanson_Sat_U
            Value_U = .PUR_Swanson_Sat_SI / Factor_Unit("saturation", .PUR_Swanson_Sat_U)
            txtSwanson_Sat.Text = Format(Value_U, .PUR_Swanson_Sat_F)
            txtSwanson_Sat.AccessibleDescription = .PUR_Swanson_Sat_F
            'Sb
            If .PUR_Swanson_Sb_U = "0.00" Then .PUR_Swanson_Sb_U = "frac."
            If .PUR_Swanson_Sb_U = "" Then .PUR_Swanson_Sb_U = "frac."
            CboPerm_Sb_U.Text = .PUR_Swanson_Sb_U
            Value_U = .PUR_Swanson_Sb_SI / Factor_Unit("saturation", .PUR_Swanson_Sb_U)
            txtSwanson_Sb.Text = Format(Value_U, .PUR_Swanson_Sb_F)
            txtSwanson_Sb.AccessibleDescription = .PUR_Swanson_Sb_F
            'Pc
            If .PUR_Swanson_Pc_U = "" Then .PUR_Swanson_Pc_U = "bar"
            cboperm_Pc_U.Text = .PUR_Swanson_Pc_U
            Value_U = .PUR_Swanson_Pc_SI / Factor_Unit("pressure", .PUR_Swanson_Pc_U)
            txtSwanson_Pc.Text = Format(Value_U, .PUR_Swanson_Pc_F)
            txtSwanson_Pc.AccessibleDescription = .PUR_Swanson_Pc_F
            'radius
            If .PUR_Swanson_Radius_U = "" Then .PUR_Swanson_Radius_U = "micron"
            cboPerm_Radius_U.Text = .PUR_Swanson_Radius_U
            Value_U = .PUR_Swanson_Radius_SI / Factor_Unit("length", .PUR_Swanson_Radius_U)
            txtSwanson_radius.Text = Format(Value_U, .PUR_Swanson_Radius_F)
            txtSwanson_radius.AccessibleDescription = .PUR_Swanson_Radius_F
            'results
            'all
            Value_U = .PUR_Swanson_All_SI / Factor_Unit("permeability", .PUR_Perm_Permeability_U)
            txtSwanson_All.Text = Format(Value_U, .PUR_Swanson_All_F)
            txtSwanson_All.AccessibleDescription = .PUR_Swanson_All_F
            'carbonate
            Value_U = .PUR_Swanson_Carbonate_SI / Factor_Unit("permeability", .PUR_Perm_Permeability_U)
            txtSwanson_carbonate.Text = Format(Value_U, .PUR_Swanson_Carbonate_F)
            txtSwanson_carbonate.AccessibleDescription = .PUR_Swanson_Carbonate_F
            'sandstone
            Value_U = .PUR_Swanson_Sandstone_SI / Factor_Unit("permeability", .PUR_Perm_Permeability_U)
            txtSwanson_Sandstone.Text = Format(Value_U, .PUR_Swanson_Sandstone_F)
            txtSwanson_Sandstone.AccessibleDescription = .PUR_Swanson_Sandstone_F
            'GasPerm
            Value_U = .PUR_Swanson_GasPerm_SI / Factor_Unit("permeability", .PUR_Perm_Permeability_U)
            txtSwanson_GasPerm.Text = Format(Value_U, .PUR_Swanson_GasPerm_F)
            txtSwanson_GasPerm.AccessibleDescription = .PUR_Swanson_GasPerm_F

            'Thomeer
            'display graph
            Checkthomeer_Graph.CheckState = -CShort(VAR_DisplayGraph_XY(25).Visible)
            'Vol
            If .PUR_Thomeer_Vol_U = "0.00" Then .PUR_Thomeer_Vol_U = "frac."
            If .PUR_Thomeer_Vol_U = "" Then .PUR_Thomeer_Vol_U = "frac."
            CboThomeer_Vol_U.Text = .PUR_Thomeer_Vol_U
            Value_U = .PUR_Thomeer_Vol_SI / Factor_Unit("saturation", .PUR_Thomeer_Vol_U)
            txtThomeer_Vol.Text = Format(Value_U, .PUR_Thomeer_Vol_F)
            txtThomeer_Vol.AccessibleDescription = .PUR_Thomeer_Vol_F
            'Pd
            If .PUR_Thomeer_Pd_U = "" Then .PUR_Thomeer_Pd_U = "bar"
            CboThomeer_Pd_U.Text = .PUR_Thomeer_Pd_U
            Value_U = .PUR_Thomeer_Pd_SI / Factor_Unit("pressure", .PUR_Thomeer_Pd_U)
            txtThomeer_Pd.Text = Format(Value_U, .PUR_Thomeer_Pd_F)
            txtThomeer_Pd.AccessibleDescription = .PUR_Thomeer_Pd_F
            'G
            Value_U = .PUR_Thomeer_G
            txtThomeer_G.Text = Format(Value_U, .PUR_Thomeer_G_F)
            txtThomeer_G.AccessibleDescription = .PUR_Thomeer_G_F
            'permeability
            Value_U = .PUR_Thomeer_Perm_SI / Factor_Unit("permeability", .PUR_Perm_Permeability_U)
            txtThomeer_perm.Text = Format(Value_U, .PUR_Thomeer_Perm_F)
            txtThomeer_perm.AccessibleDescription = .PUR_Thomeer_Perm_F

            ' fractal
            'display graph
            CheckFractal_Graph.CheckState = -CShort(VAR_DisplayGraph_XY(29).Visible)
            ' D2
            Value_U = .PUR_Fractal_D2
            TxtFractal_D2.Text = Format(Value_U, .PUR_Fractal_D2_F)
            TxtFractal_D2.AccessibleDescription = .PUR_Fractal_D2_F
            ' a2
            Value_U = .PUR_Fractal_a2
            TxtFractal_a2.Text = Format(Value_U, .PUR_Fractal_a2_F)
            TxtFractal_a2.AccessibleDescription = .PUR_Fractal_a2_F
            ' D3
            Value_U = .PUR_Fractal_D3
            TxtFractal_D3.Text = Format(Value_U, .PUR_Fractal_D3_F)
            TxtFractal_D3.AccessibleDescription = .PUR_Fractal_D3_F
            ' a3
            Value_U = .PUR_Fractal_a3
            TxtFractal_a3.Text = Format(Value_U, .PUR_Fractal_a3_F)
            TxtFractal_a3.AccessibleDescription = .PUR_Fractal_a3_F
        End With

        ' Clearing the flag only here means every control write above left the event handlers
        ' inert.
        Navigation.Flag_ActualiseFrames = False
    End Sub
	
	''' <summary>
	''' Finds the point on curve 14 that maximises saturation divided by Pc, stores it as the
	''' Swanson point, and applies four power-law correlations to it. The sampling uses the user's
	''' Pc interval from Purcell.
	''' </summary>
	Private Sub Calculate_Swanson()
		Dim Pc_Interval_SI_min As Double
		Dim Pc_Interval_SI_max As Double
		Dim X_Nb_Pts As Integer
		
		Dim i As Integer
		Dim Pc_Direct As Double
		Dim Pc_AD As Double
		Dim Ratio_SatPc As Double
		Dim Sat_SI As Double
		Dim LogPc_Max As Double
		Dim Tmp As Double
		Dim Ratio_SatPc_Max As Double
		Dim LogPc_Min As Double
		
		Dim Message As String
		
		Message = ""
		
		On Error Resume Next
		
		' Validation runs first so the porosity and Pc interval used below match what the boxes
		' show.
		Validate_Renamed()
		
		With Purcell
			' A porosity at or below 1e-10 would make Sb zero, so the calculation stops with a
			' message.
			If .PUR_Perm_Porosity_SI < 0.0000000001 Then
				Message = "error: porosity cannot be 0"
				MsgBox(Message)
				Exit Sub
			End If
			
			Pc_Interval_SI_min = .PUR_Perm_PcIntervalMin_SI
			' The lower bound is raised to 1e-10 because its logarithm is taken next, and Log(0)
			' would give negative infinity.
			If Pc_Interval_SI_min < 0.0000000001 Then
				Pc_Interval_SI_min = 0.0000000001
			End If
			
			Pc_Interval_SI_max = .PUR_Perm_PcIntervalMax_SI
			' An upper bound not above the lower one stops the calculation. The message shown
			' differs from the text placed in Message, which is not displayed.
			If (Pc_Interval_SI_max - Pc_Interval_SI_min) < 0.000000000000000000000000000001 Then
				Message = "error in Pc interval"
				MsgBox("error in end points calculation")
				Exit Sub
			End If
			
			X_Nb_Pts = 1000
			
			' Log(x) / Log(10) gives log10(x); for example, 1e4 gives 4.
			LogPc_Min = System.Math.Log(Pc_Interval_SI_min) / System.Math.Log(10)
			LogPc_Max = System.Math.Log(Pc_Interval_SI_max) / System.Math.Log(10)
			
			' The sampling calls below take no curve argument; Indice is set to 14 before them,
			' the same value the fit routines set before the same calls.
			Indice = 14
			' Starting the maximum at 0 means only points with a positive ratio can be selected.
			Ratio_SatPc_Max = 0
			
			'initializing Swanson calculations
			
			Dim Flag_OK As Boolean
			
			For i = 1 To X_Nb_Pts
				' Sample 1000 points evenly in log10(Pc) between the two bounds. LogPc_Min holds
				' the log of the lower bound and LogPc_Max that of the upper. Example: 1e4 to 1e8
				' gives 4 to 8 in steps of 4/999.
				Pc_Direct = LogPc_Min + (LogPc_Max - LogPc_Min) * (i - 1) / (X_Nb_Pts - 1)
				Tmp = GEN_Calcul_XAdim(Pc_Direct)
				' A position outside 0..1 is skipped, and Calcul_Analytical is called only for
				' positions inside that range.
				If Tmp < 0 Or Tmp > 1 Then
				Else
					Call Calcul_Analytical(Tmp, Sat_SI, Flag_OK)
					If Flag_OK = True Then
						' The sample is held as a log, so it is raised back to Pc before dividing;
						' for example, 6 becomes 1e6.
						Pc_AD = 10 ^ Pc_Direct
						Ratio_SatPc = Sat_SI / Pc_AD
						
						' Keep the point with the largest Sat/Pc ratio. Ratio_SatPc holds that ratio,
						' not a logarithm. The strict > keeps the first of equal maxima. If no
						' point gives a positive ratio, the Pc and Sat from the previous run are
						' left in place.
						If Ratio_SatPc > Ratio_SatPc_Max Then
							Ratio_SatPc_Max = Ratio_SatPc
							.PUR_Swanson_Pc_SI = Pc_AD
							.PUR_Swanson_Sat_SI = Sat_SI
						End If
					End If
				End If
			Next 
			' Sb is porosity times saturation; for example, 0.2 × 0.5 = 0.1.
			.PUR_Swanson_Sb_SI = .PUR_Perm_Porosity_SI * .PUR_Swanson_Sat_SI
			' The radius is CoefIFT divided by the chosen Pc, and it is set to 0 when no positive
			' Pc was found.
			If .PUR_Swanson_Pc_SI > 0.000000000000000000000000000001 Then
				PUR_Misc.Purcell.PUR_Swanson_Radius_SI = PUR_Misc.Purcell.CoefIFT / .PUR_Swanson_Pc_SI
			Else
				PUR_Misc.Purcell.PUR_Swanson_Radius_SI = 0
			End If
			
			' The correlations take Pc in psi, so the SI value is divided by the psi factor.
			Tmp = .PUR_Swanson_Pc_SI / Factor_Unit("pressure", "psi")
			
			If Tmp < 0.000000000000000000000000000001 Then
				.PUR_Swanson_All_SI = 0
				.PUR_Swanson_Carbonate_SI = 0
				.PUR_Swanson_Sandstone_SI = 0
				.PUR_Swanson_GasPerm_SI = 0
			Else
				' Each correlation is a × (100·Sb / Pc_psi)^b in millidarcy. For example, Sb 0.1
				' and 100 psi give 100·0.1/100 = 0.1, and 355 × 0.1^2.005 ≈ 3.51 mD for the "all"
				' value.
				.PUR_Swanson_All_SI = 355 * ((100 * .PUR_Swanson_Sb_SI / Tmp) ^ 2.005)
				.PUR_Swanson_Carbonate_SI = 290 * ((100 * .PUR_Swanson_Sb_SI / Tmp) ^ 1.901)
				.PUR_Swanson_Sandstone_SI = 431 * ((100 * .PUR_Swanson_Sb_SI / Tmp) ^ 2.109)
				.PUR_Swanson_GasPerm_SI = 399 * ((100 * .PUR_Swanson_Sb_SI / Tmp) ^ 1.691)
				
				' The millidarcy results are converted to SI so they can be stored like every
				' other value.
				.PUR_Swanson_All_SI = .PUR_Swanson_All_SI * Factor_Unit("permeability", "mdarcy")
				.PUR_Swanson_Carbonate_SI = .PUR_Swanson_Carbonate_SI * Factor_Unit("permeability", "mdarcy")
				.PUR_Swanson_Sandstone_SI = .PUR_Swanson_Sandstone_SI * Factor_Unit("permeability", "mdarcy")
				.PUR_Swanson_GasPerm_SI = .PUR_Swanson_GasPerm_SI * Factor_Unit("permeability", "mdarcy")
				
				' The engine is run only when the results were computed; a zero Pc leaves the four
				' results at 0 without running it.
				Call frmPUR_Home.PUR_Moteur()
			End If
		End With
	End Sub
	
	''' <summary>
	''' Turns the modified-hyperbolic fit of curve 24 into Thomeer parameters (bulk volume,
	''' displacement pressure Pd, shape factor G) and a permeability. It then refreshes the form and
	''' graph 25.
	''' </summary>
	Private Sub Calculate_Thomeer()
		Dim Perm_Hg As Double
		Dim Message As String
		Dim Tmp_Linf As Double
		
		Message = ""
		On Error Resume Next
		With Purcell
			If .PUR_Perm_Porosity_SI < 0.0000000001 Then
				Message = "error: porosity cannot be 0"
				MsgBox(Message)
			Else
				' Fewer than 4 points on curve 24 means no usable fit; the two messages depend on
				' whether a modified-hyperbolic fit has been set up.
				If VAR_DataPoints(24).NbPoints < 4 Then
					If VAR_InfoProperties(24).Analytical_Type <> "modified hyperbolic" Then
						MsgBox("error: fit the data first.")
						' After starting the fit, the method ends without computing anything, so
						' the button has to be clicked again once the fit is accepted.
						Call Fit_Thomeer()
					Else
						MsgBox("error: not enough points to calculate the Thomeer parameters.")
					End If
				Else
					' The fit's a coefficient gives the bulk value as 10^(-a) times porosity. For
					' example, a = -0.1 gives 10^0.1 ≈ 1.259, and with porosity 0.2 the volume is
					' ≈ 0.252.
					Tmp_Linf = 10 ^ (-VAR_HyperbolicFit(24).a_SI)
					.PUR_Thomeer_Vol_SI = Tmp_Linf * .PUR_Perm_Porosity_SI
					
					' Curve 24 stores log10(Pc) - 5, so 10^b is multiplied by 100000 to return to
					' SI; b = 0 gives Pd = 1e5.
					Tmp_Linf = 10 ^ (VAR_HyperbolicFit(24).b_SI)
					.PUR_Thomeer_Pd_SI = Tmp_Linf * 100000
					
					' Multiplying c by ln 10 turns the base-10 coefficient into G; for example, c
					' = 0.1 gives G ≈ 0.230.
					.PUR_Thomeer_G = VAR_HyperbolicFit(24).c_SI * System.Math.Log(10)
					
					' Pd, volume and G must each exceed 1e-10, because Pd divides and G is raised
					' to a negative power below.
					If .PUR_Thomeer_Pd_SI < 0.0000000001 Then
						MsgBox("error in calculating permeability: Pd must be >0")
					Else
						
						If .PUR_Thomeer_Vol_SI < 0.0000000001 Then
							MsgBox("error in calculating permeability: Vol_Hg must be >0")
						Else
							
							If .PUR_Thomeer_G < 0.0000000001 Then
								MsgBox("error in calculating permeability: G must be >0")
							Else
								' Pd × 0.00001 undoes the 100000 factor used above, and the result
								' is then multiplied by 14.5. With the example values, 100 × 0.252
								' / (1 × 14.5) ≈ 1.738.
								Perm_Hg = 100 * .PUR_Thomeer_Vol_SI / (.PUR_Thomeer_Pd_SI * 0.00001 * 14.5)
								' Permeability in millidarcy is 3.8068 × G^-1.334 × Perm_Hg². With
								' G 0.230 and 1.738 this is 3.8068 × 7.09 × 3.02 ≈ 81.5 mD, which
								' is then converted to SI.
								.PUR_Thomeer_Perm_SI = 3.8068 * (.PUR_Thomeer_G ^ (-1.334)) * Perm_Hg * Perm_Hg
								.PUR_Thomeer_Perm_SI = .PUR_Thomeer_Perm_SI * Factor_Unit("permeability", "mdarcy")
								Call Actualise_Frames()
								
								' Graph 25 is drawn with Indice 25, and Indice is then left at 24,
								' the fitted curve.
								Indice = 25
								Call frmPUR_Home.PUR_lance_Graph_XY()

                                Indice = 24
                            End If
                        End If
                    End If
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Runs the same arithmetic on fit 24 as Calculate_Thomeer and writes the same Thomeer fields
    ''' and graph 25. The only difference is that an unfitted curve gets a message with no automatic
    ''' fit.
    ''' </summary>
    Private Sub Calculate_Fractal()
        Dim Perm_Hg As Double
        Dim Message As String
        Dim Tmp_Linf As Double

        Message = ""
        On Error Resume Next
        With Purcell
            If .PUR_Perm_Porosity_SI < 0.0000000001 Then
                Message = "error: porosity cannot be 0"
                MsgBox(Message)
            Else
                If VAR_DataPoints(24).NbPoints < 4 Then
                    If VAR_InfoProperties(24).Analytical_Type <> "modified hyperbolic" Then
                        MsgBox("error: fit the data first.")
                    Else
                        MsgBox("error: not enough points to calculate the Thomeer parameters.")
                    End If
                Else

                    Tmp_Linf = 10 ^ (-VAR_HyperbolicFit(24).a_SI)
                    .PUR_Thomeer_Vol_SI = Tmp_Linf * .PUR_Perm_Porosity_SI

                    Tmp_Linf = 10 ^ (VAR_HyperbolicFit(24).b_SI)
                    .PUR_Thomeer_Pd_SI = Tmp_Linf * 100000

                    .PUR_Thomeer_G = VAR_HyperbolicFit(24).c_SI * System.Math.Log(10)


                    If .PUR_Thomeer_Pd_SI < 0.0000000001 Then
                        MsgBox("error in calculating permeability: Pd must be >0")
                    Else

                        If .PUR_Thomeer_Vol_SI < 0.0000000001 Then
                            MsgBox("error in calculating permeability: Vol_Hg must be >0")
                        Else

                            If .PUR_Thomeer_G < 0.0000000001 Then
                                MsgBox("error in calculating permeability: G must be >0")
                            Else
                                Perm_Hg = 100 * .PUR_Thomeer_Vol_SI / (.PUR_Thomeer_Pd_SI * 0.00001 * 14.5)
                                .PUR_Thomeer_Perm_SI = 3.8068 * (.PUR_Thomeer_G ^ (-1.334)) * Perm_Hg * Perm_Hg
                                .PUR_Thomeer_Perm_SI = .PUR_Thomeer_Perm_SI * Factor_Unit("permeability", "mdarcy")
                                Call Actualise_Frames()

                                Indice = 25
                                Call frmPUR_Home.PUR_lance_Graph_XY()

                                Indice = 24
                            End If
                        End If
                    End If
                End If
            End If
        End With

    End Sub
	
	''' <summary>
	''' Rebuilds curve 24 from 100 samples of curve 14 across the user's Pc interval, in coordinates
	''' suited to a hyperbolic fit. It then opens the fit form with the modified-hyperbolic type and
	''' alpha held at 1.
	''' </summary>
	Private Sub Fit_Thomeer()
		Dim Pc_interval_SI_min As Double
		Dim Pc_interval_SI_max As Double
		
		Dim LastPoint_Index As Integer
		
		Dim i As Integer
		Dim Pc_Direct As Double
		Dim Tmp As Double
		Dim Tmp_X As Double
        Dim Tmp_Sr As Double
		Dim Tmp_Srlog As Double
        Dim Pc_Max_SI As Double
        Dim Pc_min_SI As Double
        Dim Message As String
		
		Message = ""
        On Error Resume Next

		With Purcell

			Pc_interval_SI_min = .PUR_Perm_PcIntervalMin_SI
			' The lower bound is raised to 1e-10 because its log10 is taken below, as in
			' Calculate_Swanson.
			If Pc_interval_SI_min < 0.0000000001 Then
				Pc_interval_SI_min = 0.0000000001
			End If
			
			Pc_interval_SI_max = .PUR_Perm_PcIntervalMax_SI
			If (Pc_interval_SI_max - Pc_interval_SI_min) < 0.000000000000000000000000000001 Then
				Message = "error in Pc interval"
				MsgBox("error in end points calculation")
				Exit Sub
			End If
			
			Pc_min_SI = System.Math.Log(Pc_interval_SI_min) / System.Math.Log(10)
			Pc_Max_SI = System.Math.Log(Pc_interval_SI_max) / System.Math.Log(10)
			
			Dim Flag_OK As Boolean
			'units for data points
			VAR_DataPoints(24).UnitX = ""
			VAR_DataPoints(24).UnitY = ""
			VAR_DataPoints(24).UnitXFactor = 1
			
			'making the points memorizing the fit
			Dim Index_Points As Integer
			Index_Points = 0
			' Resetting the count first discards the earlier points; the array itself is resized
			' as points are added.
			VAR_DataPoints(24).NbPoints = Index_Points
			Indice = 14
			' The loop runs from i = 100 down to 1, so the first stored point is at the top of the
			' interval. For example, with logs 4 and 8, i = 100 gives 8 and i = 1 gives 4.
			For i = 100 To 1 Step -1
				Pc_Direct = Pc_min_SI + (Pc_Max_SI - Pc_min_SI) * (i - 1) / (100 - 1)
				Tmp_X = GEN_Calcul_XAdim(Pc_Direct)
				If Tmp_X < 0 Or Tmp_X > 1 Then
				Else
					Call Calcul_Analytical(Tmp_X, Tmp_Sr, Flag_OK)
					
					If Flag_OK = True Then
						Tmp = Tmp_Sr
						' A saturation at or below 1e-10 has no usable log, so the sample is
						' skipped by jumping to the end of the loop.
						If Tmp > 0.0000000001 Then
							Tmp_Srlog = System.Math.Log(Tmp) / System.Math.Log(10)
						Else
							GoTo Ligne_Suivante
						End If
						
						Index_Points = Index_Points + 1
						VAR_DataPoints(24).NbPoints = Index_Points
						
						' ReDim Preserve may only change the last dimension, so the point index is
						' that dimension. Each kept sample grows it by one, and index 0 is left
						' unused.
						ReDim Preserve VAR_DataPoints(24).Values_SI(3, Index_Points)
						' X is -log10(Sr); for example, Sr 0.5 gives ≈ 0.301.
						VAR_DataPoints(24).Values_SI(1, Index_Points) = -Tmp_Srlog
						' Y is log10(Pc) - 5; for example, Pc 1e6 gives 1. Calculate_Thomeer adds
						' the 5 back through its 100000 factor.
						VAR_DataPoints(24).Values_SI(2, Index_Points) = Pc_Direct - 5
						VAR_DataPoints(24).Values_SI(3, Index_Points) = 1 'par defaut, les points sont valides
					End If
				End If
Ligne_Suivante: 
			Next 
			
			' Indice switches to 24 so the edit-point copy and the range settings below apply to
			' the new curve.
			Indice = 24
			Call GEN_DataPoints_to_EditPoints()
			' The X range is taken from the first and last stored points, which are the highest
			' and lowest sampled Pc.
			VAR_InfoProperties(Indice).LowerX_Values_SI = VAR_DataPoints(24).Values_SI(1, 1)
			LastPoint_Index = VAR_DataPoints(24).NbPoints
			VAR_InfoProperties(Indice).LargerX_Values_SI = VAR_DataPoints(24).Values_SI(1, LastPoint_Index)
			
			' Fit
			
			VAR_InfoProperties(24).Analytical_Type = "modified hyperbolic"
			VAR_HyperbolicFit(24).Alpha_SI = 1
			VAR_HyperbolicFit(24).Alpha_Initial_SI = 1
			' This form's combo and check handlers return early while Flag_Initialization is True,
			' so opening the fit form does not start a validation here.
			Navigation.Flag_Initialization = True
			frmGEN_Fit_Hyperbolic.Show()
			Navigation.Flag_Initialization = False
			
			Call frmGEN_Fit_Hyperbolic.Actualise_Frames()
			Call GEN_Validate_Fit()
			
			' Disabling the alpha controls keeps alpha at the value 1 set above for this fit.
			frmGEN_Fit_Hyperbolic.txtHyper_alpha_Initial.Enabled = False
            frmGEN_Fit_Hyperbolic.txtHyper_alpha_Final.Enabled = False
            frmGEN_Fit_Hyperbolic.CheckHyper_alpha_Fit.Enabled = False

            ' Too few points only produces a message; the fit form has already been shown.
            If VAR_DataPoints(24).NbPoints < 4 Then
                MsgBox("error: not enough points to calculate the Thomeer parameters")
                Exit Sub
            Else
            End If

        End With

    End Sub

    ''' <summary>
    ''' Does exactly what Fit_Thomeer does, with the same curve 24, the same 100 samples and the
    ''' same fit settings, so either button leaves the same state.
    ''' </summary>
    Private Sub Fit_Fractal()
        Dim Pc_interval_SI_min As Double
        Dim Pc_interval_SI_max As Double

        Dim LastPoint_Index As Integer

        Dim i As Integer
        Dim Pc_Direct As Double
        Dim Tmp As Double
        Dim Tmp_X As Double
        Dim Tmp_Sr As Double
        Dim Tmp_Srlog As Double
        Dim Pc_Max_SI As Double
        Dim Pc_min_SI As Double
        Dim Message As String

        Message = ""
        On Error Resume Next

        With Purcell

            Pc_interval_SI_min = .PUR_Perm_PcIntervalMin_SI
            If Pc_interval_SI_min < 0.0000000001 Then
                Pc_interval_SI_min = 0.0000000001
            End If

            Pc_interval_SI_max = .PUR_Perm_PcIntervalMax_SI
            If (Pc_interval_SI_max - Pc_interval_SI_min) < 0.000000000000000000000000000001 Then
                Message = "error in Pc interval"
                MsgBox("error in end points calculation")
                Exit Sub
            End If

            Pc_min_SI = System.Math.Log(Pc_interval_SI_min) / System.Math.Log(10)
            Pc_Max_SI = System.Math.Log(Pc_interval_SI_max) / System.Math.Log(10)

            Dim Flag_OK As Boolean
            'units for data points
            VAR_DataPoints(24).UnitX = ""
            VAR_DataPoints(24).UnitY = ""
            VAR_DataPoints(24).UnitXFactor = 1

            'making the points memorizing the fit
            Dim Index_Points As Integer
            Index_Points = 0
            VAR_DataPoints(24).NbPoints = Index_Points
            Indice = 14
            For i = 100 To 1 Step -1
                Pc_Direct = Pc_min_SI + (Pc_Max_SI - Pc_min_SI) * (i - 1) / (100 - 1)
                Tmp_X = GEN_Calcul_XAdim(Pc_Direct)
                If Tmp_X < 0 Or Tmp_X > 1 Then
                Else
                    Call Calcul_Analytical(Tmp_X, Tmp_Sr, Flag_OK)

                    If Flag_OK = True Then
                        Tmp = Tmp_Sr
                        If Tmp > 0.0000000001 Then
                            Tmp_Srlog = System.Math.Log(Tmp) / System.Math.Log(10)
                        Else
                            GoTo Ligne_Suivante
                        End If

                        Index_Points = Index_Points + 1
                        VAR_DataPoints(24).NbPoints = Index_Points

                        ReDim Preserve VAR_DataPoints(24).Values_SI(3, Index_Points)
                        VAR_DataPoints(24).Values_SI(1, Index_Points) = -Tmp_Srlog
                        VAR_DataPoints(24).Values_SI(2, Index_Points) = Pc_Direct - 5
                        VAR_DataPoints(24).Values_SI(3, Index_Points) = 1 'par defaut, les points sont valides
                    End If
                End If
Ligne_Suivante:
            Next

            Indice = 24
            Call GEN_DataPoints_to_EditPoints()
            VAR_InfoProperties(Indice).LowerX_Values_SI = VAR_DataPoints(24).Values_SI(1, 1)
            LastPoint_Index = VAR_DataPoints(24).NbPoints
            VAR_InfoProperties(Indice).LargerX_Values_SI = VAR_DataPoints(24).Values_SI(1, LastPoint_Index)

            ' Fit

            VAR_InfoProperties(24).Analytical_Type = "modified hyperbolic"
            VAR_HyperbolicFit(24).Alpha_SI = 1
            VAR_HyperbolicFit(24).Alpha_Initial_SI = 1
            Navigation.Flag_Initialization = True
            frmGEN_Fit_Hyperbolic.Show()
            Navigation.Flag_Initialization = False

            Call frmGEN_Fit_Hyperbolic.Actualise_Frames()
            Call GEN_Validate_Fit()

            frmGEN_Fit_Hyperbolic.txtHyper_alpha_Initial.Enabled = False
            frmGEN_Fit_Hyperbolic.txtHyper_alpha_Final.Enabled = False
            frmGEN_Fit_Hyperbolic.CheckHyper_alpha_Fit.Enabled = False

            If VAR_DataPoints(24).NbPoints < 4 Then
                MsgBox("error: not enough points to calculate the Thomeer parameters")
                Exit Sub
            Else
            End If

        End With
    End Sub
		
	''' <summary>
	''' Reads every editable control into Purcell in SI, derives the formation factor and the tube
	''' and KT permeabilities, and refits curve 24 when the Pc interval changed while the fit form
	''' is open. It then runs the engine.
	''' </summary>
	Sub Validate_Renamed()
		Dim TextBox_Value As Double
		Dim Flag_OK As Boolean
		
		Flag_OK = False
		On Error GoTo Label1
		
		' The data is marked as modified before any parsing, so a failed parse still leaves it
		' marked.
		Navigation.Modif = True
		
		With Purcell
			.PUR_Perm_Permeability_U = cboPerm_Permeability_U.Text
			.PUR_Perm_Porosity_U = cboPerm_Porosity_U.Text
			' Double.Parse uses the current culture, and empty or non-numeric text throws, which
			' jumps to Label1.
			TextBox_Value = Double.Parse(txtPerm_Porosity.Text)
			.PUR_Perm_Porosity_SI = TextBox_Value * Factor_Unit("porosity", .PUR_Perm_Porosity_U)
			
			'Perm_ff
			If .PUR_Perm_ff_Default = False Then
				TextBox_Value = Double.Parse(txtperm_ff.Text)
				.PUR_Perm_ff_SI = TextBox_Value
			Else
				If .PUR_Perm_Porosity_SI > 0.0000000001 Then
					.PUR_Perm_ff_SI = 1 / (.PUR_Perm_Porosity_SI * .PUR_Perm_Porosity_SI)
				Else
					.PUR_Perm_ff_SI = 0
				End If
			End If
			
			' The tube permeability is r² / (8·φ·ff²). With φ 0.2 and ff 25 the divisor is 8 × 0.2
			' × 625 = 1000, so r = 1e-6 gives 1e-15. A divisor at or below 1e-10 gives 0.
			TextBox_Value = 8 * .PUR_Perm_Porosity_SI * .PUR_Perm_ff_SI * .PUR_Perm_ff_SI
			If TextBox_Value > 0.0000000001 Then
				.PUR_Perm_Tube_SI = .MeanRadius_Intrusion_SI * .MeanRadius_Intrusion_SI / TextBox_Value
			Else
				.PUR_Perm_Tube_SI = 0
			End If
			
			' The KT permeability is r² / (56.5·ff). With ff 25 the divisor is 1412.5, so r = 1e-6
			' gives ≈ 7.08e-16.
			TextBox_Value = 56.5 * .PUR_Perm_ff_SI
			
			If TextBox_Value > 0.0000000001 Then
				.PUR_Perm_KT_SI = .MeanRadius_Intrusion_SI * .MeanRadius_Intrusion_SI / TextBox_Value
			Else
				.PUR_Perm_KT_SI = 0
			End If
			
			.PUR_Perm_PcInterval_U = cboPcInterval_U.Text
			'flag_fit for Thomeer
			Flag_OK = False
			' The new bounds are compared with the stored ones before they are overwritten, so any
			' change to either end sets Flag_OK. This is done only when the fit form is visible.
			If Navigation.Feuille_Visible(FORM_GEN_FIT_HYPERBOLIC) = True Then
				TextBox_Value = Double.Parse(txtPcInterval_Min.Text)
				TextBox_Value = TextBox_Value * Factor_Unit("pressure", .PUR_Perm_PcInterval_U)
				Flag_OK = (.PUR_Perm_PcIntervalMin_SI <> TextBox_Value)
				
				TextBox_Value = Double.Parse(txtPcInterval_Max.Text)
				TextBox_Value = TextBox_Value * Factor_Unit("pressure", .PUR_Perm_PcInterval_U)
				Flag_OK = Flag_OK Or (.PUR_Perm_PcIntervalMax_SI <> TextBox_Value)
			End If

            ' The bounds are stored whether or not the fit form is open, so a later Fit_Thomeer or
            ' Calculate_Swanson uses them.
            TextBox_Value = Double.Parse(txtPcInterval_Min.Text)
            .PUR_Perm_PcIntervalMin_SI = TextBox_Value * Factor_Unit("pressure", .PUR_Perm_PcInterval_U)

			TextBox_Value = Double.Parse(txtPcInterval_Max.Text)
			.PUR_Perm_PcIntervalMax_SI = TextBox_Value * Factor_Unit("pressure", .PUR_Perm_PcInterval_U)
			
			' The refit runs after the new bounds are stored, so it samples the new interval.
			If Flag_OK = True Then Call Fit_Thomeer()
			
			' The Swanson and Thomeer units are only recorded here; their values are computed, not
			' typed in.
			.PUR_Swanson_Sat_U = CboPerm_Sat_U.Text
            .PUR_Swanson_Sb_U = CboPerm_Sb_U.Text
            .PUR_Swanson_Pc_U = cboperm_Pc_U.Text
            .PUR_Swanson_Radius_U = cboPerm_Radius_U.Text

            .PUR_Thomeer_Vol_U = CboThomeer_Vol_U.Text
            .PUR_Thomeer_Pd_U = CboThomeer_Pd_U.Text
		End With
		
		' Formats are copied back before the engine runs, so it sees the current ones.
		Call Actualise_Format()
		
		' Focus is set to this form before frmPUR_Home.PUR_Moteur is called.
		Navigation.Feuille_Focus = FORM_PUR_PERMEABILITY
		Call frmPUR_Home.PUR_Moteur()
		
		' The normal path leaves here, so the error messages below are reached only through the
		' handler.
		Exit Sub
Label1: 
		' Error number 513 shows the units message; any other error, including a failed parse,
		' shows the data message. Fields assigned before the failing statement keep their new
		' values, and Actualise_Format and PUR_Moteur are not run.
		If Err.Number = 513 Then
			MsgBox("error in units")
		Else
			MsgBox("error: missing or non numeric data")
		End If
	End Sub
End Class
