' Lets the user pick which curves of data set 2 (intrusion, extrusion, second intrusion) to use,
' the first and last point of each, and the pore-volume range, and turns each picked range into a
' normalised curve that is fitted and graphed. Validate_Renamed copies the controls into Purcell,
' converting volumes to SI with the chosen unit, then Actualise_Format and Actualise_Frames write
' Purcell back to the controls. Actualise_Frames holds GEN_Defaut.Navigation.Flag_ActualiseFrames
' True while it writes, and each change handler exits early while that flag or Flag_Initialization
' is set, so a refresh does not re-trigger validation. The calculate button validates first, then
' Lance_Calcul fills data sets 14 to 16 and calls the fit and graph routines.
Option Compare Text
Option Strict Off
Option Explicit On
Friend Class frmPUR_Type_Of_Curve
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes the form a child of frmGEN_Main and shows that main form, so opening this form also
    ''' brings up its MDI parent.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.MdiParent = frmGEN_Main
        frmGEN_Main.Show()
    End Sub
	
	Private Sub frmPUR_Type_Of_Curve_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Modifier bits sit above bit 16 of KeyData, so dividing by &H10000 gives Shift as 1,
		' Control as 2 and Alt as 4; e.g. Ctrl+Shift gives 3.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		'Save last keycode, keyshift for later use with textbox change event
		GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
		' And 7 keeps only those three modifier bits.
		GEN_Defaut.Navigation.Flag_KeyShift = Shift And 7
	End Sub
	
	Private Sub frmPUR_Type_Of_Curve_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		' Clearing both flags on key release means a later change event sees no key as held.
		GEN_Defaut.Navigation.Flag_KeyCode = 0
        GEN_Defaut.Navigation.Flag_KeyShift = 0
    End Sub
	
	Private Sub frmPUR_Type_Of_Curve_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form's KeyDown and KeyUp handlers see keys typed into any child
        ' control.
        KeyPreview = True

        ' Position comes from the saved settings under Settings_v8, with 300 and 0 as defaults;
        ' the size is fixed rather than restored.
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PUR_Type_Of_CurveLeft", CStr(300))))
		Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PUR_Type_Of_CurveTop", CStr(0))))
		Me.Width = 526
		Me.Height = 386
		
		' A saved position that would push the form past the main window's size snaps back to the
		' edge; e.g. Top 200 plus Height 386 against a Main_Height of 500 resets Top to 0.
		If Me.Top + Me.Height > GEN_Defaut.GEN_Info.Main_Height Then Me.Top = 0
		If Me.Left + Me.Width > GEN_Defaut.GEN_Info.Main_Width Then Me.Left = 0
		
		BackColor = GEN_Definitions.Color_Data
        Framedata.BackColor = GEN_Definitions.Color_Data
        frameIntrusion.BackColor = GEN_Definitions.Color_Data
        frameExtrusion.BackColor = GEN_Definitions.Color_Data
        Frame2ndIntrusion.BackColor = GEN_Definitions.Color_Data
        FrameSaturation.BackColor = GEN_Definitions.Color_Data

        checkCurveType_Intrusion.BackColor = GEN_Definitions.Color_Data
        checkCurveType_Extrusion.BackColor = GEN_Definitions.Color_Data
		checkCurveType_2ndIntrusion.BackColor = GEN_Definitions.Color_Data
        Check_14.BackColor = GEN_Definitions.Color_Data
        Check_15.BackColor = GEN_Definitions.Color_Data
		Check_16.BackColor = GEN_Definitions.Color_Data

        cmdLance_Calcul.BackColor = GEN_Definitions.Color_Calculate

        ' Read-only colour marks the boxes that only show the point count or the volume at a
        ' chosen point.
        TextTotalNumber.BackColor = GEN_Definitions.Color_Read_Only
		txtFirstPoint_Intrusion_V.BackColor = GEN_Definitions.Color_Read_Only
		txtLastPoint_Intrusion_V.BackColor = GEN_Definitions.Color_Read_Only
        txtFirstPoint_Extrusion_V.BackColor = GEN_Definitions.Color_Read_Only
		txtLastPoint_Extrusion_V.BackColor = GEN_Definitions.Color_Read_Only
        txtFirstPoint_2ndIntrusion_V.BackColor = GEN_Definitions.Color_Read_Only
        txtLastPoint_2ndIntrusion_V.BackColor = GEN_Definitions.Color_Read_Only
		UpdateFrameFont(Me)
		
		' Marks the form as open in the shared visibility table; the close handler clears it
		' again.
		GEN_Defaut.Navigation.Feuille_Visible(FORM_PUR_TYPE_OF_CURVE) = True
	End Sub
	
	Private Sub frmPUR_Type_Of_Curve_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Position is saved only from the normal window state, so the stored position is that of a
		' normal window.
		If Not Me.WindowState = System.Windows.Forms.FormWindowState.Minimized And Not Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PUR_Type_Of_CurveLeft", CStr(Me.Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PUR_Type_Of_CurveTop", CStr(Me.Top))
		End If
		' Validating on close commits whatever is still in the controls to Purcell.
		Call Validate_Renamed()
		GEN_Defaut.Navigation.Feuille_Visible(FORM_PUR_TYPE_OF_CURVE) = False
	End Sub
	
	Private Sub cboUnit_Volume_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Volume.SelectedIndexChanged
		' These two guards make the handler do nothing while Actualise_Frames is rewriting the
		' controls or while the program initialises, which stops a refresh from re-entering
		' Validate_Renamed.
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		
		Call Validate_Renamed()
		
	End Sub
	
	Private Sub cmdlance_calcul_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLance_Calcul.Click
		' The data-validated flag is set and the controls are committed before the calculation, so
		' Lance_Calcul works from what is on screen.
		GEN_Defaut.Navigation.PUR_Data_Validated = True
		Call Validate_Renamed()
		
		Call Lance_Calcul()
		
	End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click
		Call Validate_Renamed()
	End Sub
	
	Private Sub check_14_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_14.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        ' CBool of a CheckState gives True for Checked or Indeterminate and False for Unchecked;
        ' Indice is set to this graph number before the redraw.
        GEN_Defaut.VAR_DisplayGraph_XY(14).Visible = CBool(Check_14.CheckState)
		Indice = 14
		Call Affiche_Graph_XY()
    End Sub

    Private Sub check_15_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_15.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        GEN_Defaut.VAR_DisplayGraph_XY(15).Visible = CBool(Check_15.CheckState)
        Indice = 15
        Call Affiche_Graph_XY()
    End Sub

    Private Sub check_16_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_16.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		GEN_Defaut.VAR_DisplayGraph_XY(16).Visible = CBool(Check_16.CheckState)
		Indice = 16
		Call Affiche_Graph_XY()
	End Sub
	
	Private Sub checkCurveType_Intrusion_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkCurveType_Intrusion.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		
		' Only the flag in Purcell changes here; Actualise_Frames then shows or hides the matching
		' frame.
		Purcell.CurveType_Intrusion = CBool(checkCurveType_Intrusion.CheckState)
		Call Actualise_Frames()
	End Sub
	
	Private Sub checkCurveType_extrusion_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkCurveType_Extrusion.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		
		Purcell.CurveType_Extrusion = CBool(checkCurveType_Extrusion.CheckState)
		Call Actualise_Frames()
	End Sub
	
	Private Sub checkCurveType_2ndIntrusion_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkCurveType_2ndIntrusion.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		
		Purcell.CurveType_2ndIntrusion = CBool(checkCurveType_2ndIntrusion.CheckState)
		Call Actualise_Frames()
	End Sub
	
	Private Sub txtmaxVolume_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtmaxVolume.Validating
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		
		Call Validate_Renamed()
	End Sub
	
	Private Sub txtFirstPoint_Intrusion_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFirstPoint_Intrusion.Validating
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		
		Call Validate_Renamed()
	End Sub
	
    Private Sub txtFirstPoint_Intrusion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstPoint_Intrusion.ValueChanged
		Dim V, factor As Double
		
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		
		' The guard looks at the index last stored in Purcell, not the new control value, so on
		' the first change from 0 nothing is shown here until Validate_Renamed below stores the
		' index and Actualise_Frames fills the box.
		If Purcell.FirstPoint_Intrusion > 0 Then
			
			factor = Factor_Unit("volume", Purcell.PoreVolume_U)
			
			' Column 2 of data set 2 holds the SI volume at each point; dividing by the unit
			' factor gives the displayed value, e.g. 2.5e-6 with a factor of 1e-6 shows 2.5 in the
			' point's format string.
			V = VAR_DataPoints(2).Values_SI(2, CType(txtFirstPoint_Intrusion.Value, Integer)) / factor
			
			txtFirstPoint_Intrusion_V.Text = Format(V, Purcell.FirstPoint_Intrusion_F)
			
			' When min and max are tied to the intrusion points, the first intrusion point also
			' sets the minimum volume shown.
			If CheckBoxFromIntrusionFirstAndLastPoints.Checked = True Then
				txtminVolume.Text = Format(V, Purcell.MinPoreVolume_F)
			End If
		End If
		
		' Validating here stores the new index in Purcell and refreshes the whole form.
		Call Validate_Renamed()
	End Sub
	
    Private Sub txtLastPoint_Intrusion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastPoint_Intrusion.ValueChanged
		Dim V, factor As Double

        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        ' This handler ends without Validate_Renamed, so Purcell.LastPoint_Intrusion and the SI
        ' maximum change only at the next validation.
        If Purcell.LastPoint_Intrusion > 0 Then
			
			factor = Factor_Unit("volume", Purcell.PoreVolume_U)
			
			V = VAR_DataPoints(2).Values_SI(2, CType(txtLastPoint_Intrusion.Value, Integer)) / factor
			
			txtLastPoint_Intrusion_V.Text = Format(V, Purcell.LastPoint_Intrusion_F)
			
			If CheckBoxFromIntrusionFirstAndLastPoints.Checked = True Then
				txtmaxVolume.Text = Format(V, Purcell.MaxPoreVolume_F)
			End If
		End If
	End Sub
	
    Private Sub txtFirstPoint_Extrusion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstPoint_Extrusion.ValueChanged
		Dim V, factor As Double

        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        ' Only the read-only volume box is updated; the index reaches Purcell at the next
        ' Validate_Renamed.
        If Purcell.FirstPoint_Extrusion > 0 Then

            factor = Factor_Unit("volume", Purcell.PoreVolume_U)

            V = VAR_DataPoints(2).Values_SI(2, CType(txtFirstPoint_Extrusion.Value, Integer)) / factor

            txtFirstPoint_Extrusion_V.Text = Format(V, Purcell.FirstPoint_Extrusion_F)
        End If
	End Sub
	
    Private Sub txtLastPoint_Extrusion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastPoint_Extrusion.ValueChanged
        Dim V, factor As Double

        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        If Purcell.LastPoint_Extrusion > 0 Then

            factor = Factor_Unit("volume", Purcell.PoreVolume_U)

            V = VAR_DataPoints(2).Values_SI(2, CType(txtLastPoint_Extrusion.Value, Integer)) / factor

            txtLastPoint_Extrusion_V.Text = Format(V, Purcell.LastPoint_Extrusion_F)
        End If
    End Sub
	
    Private Sub txtFirstPoint_2ndIntrusion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstPoint_2ndIntrusion.ValueChanged
		Dim V, factor As Double
		
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		
		' As for extrusion, only the display changes here; the index is stored at the next
		' validation.
		If Purcell.FirstPoint_2ndIntrusion > 0 Then

            factor = Factor_Unit("volume", Purcell.PoreVolume_U)

            V = VAR_DataPoints(2).Values_SI(2, CType(txtFirstPoint_2ndIntrusion.Value, Integer)) / factor

            txtFirstPoint_2ndIntrusion_V.Text = Format(V, Purcell.FirstPoint_2ndIntrusion_F)
        End If
	End Sub
	
    Private Sub txtLastPoint_2ndIntrusion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastPoint_2ndIntrusion.ValueChanged
		Dim V, factor As Double

        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        If Purcell.LastPoint_2ndIntrusion > 0 Then
			
			factor = Factor_Unit("volume", Purcell.PoreVolume_U)
			
			V = VAR_DataPoints(2).Values_SI(2, CType(txtLastPoint_2ndIntrusion.Value, Integer)) / factor
			
			txtLastPoint_2ndIntrusion_V.Text = Format(V, Purcell.LastPoint_2ndIntrusion_F)
		End If
	End Sub
	
	''' <summary>
	''' Writes Purcell and data set 2 back into every control. Flag_ActualiseFrames stays True
	''' throughout so the change events fired by these writes return at once; the jump taken when
	''' there are no points still passes the label that clears it. Errors here have no local handler
	''' and go to the caller's, which is why Validate_Renamed clears the flag in its error path.
	''' </summary>
	Sub Actualise_Frames()
		Dim V, factor As Double
		
		GEN_Defaut.Navigation.Flag_ActualiseFrames = True
		
		With Purcell
			
			' A VB True converts to -1, so Abs gives 1, which is CheckState.Checked; False gives
			' 0, Unchecked.
			checkCurveType_Intrusion.CheckState = System.Math.Abs(CInt(.CurveType_Intrusion))
            checkCurveType_Extrusion.CheckState = System.Math.Abs(CInt(.CurveType_Extrusion))
			checkCurveType_2ndIntrusion.CheckState = System.Math.Abs(CInt(.CurveType_2ndIntrusion))
            CheckBoxFromIntrusionFirstAndLastPoints.Checked = .FirstLastFromIntrusion
            TextTotalNumber.Text = Format(VAR_DataPoints(2).NbPoints, "0")

            ' Each point spinner is limited to the number of points in data set 2, so an index
            ' cannot go past the last point.
            txtFirstPoint_Intrusion.Maximum = Integer.Parse(VAR_DataPoints(2).NbPoints)
			txtLastPoint_Intrusion.Maximum = Integer.Parse(VAR_DataPoints(2).NbPoints)
			txtFirstPoint_Extrusion.Maximum = Integer.Parse(VAR_DataPoints(2).NbPoints)
			txtLastPoint_Extrusion.Maximum = Integer.Parse(VAR_DataPoints(2).NbPoints)
			txtFirstPoint_2ndIntrusion.Maximum = Integer.Parse(VAR_DataPoints(2).NbPoints)
			txtLastPoint_2ndIntrusion.Maximum = Integer.Parse(VAR_DataPoints(2).NbPoints)
			
			frameIntrusion.Visible = .CurveType_Intrusion
			frameExtrusion.Visible = .CurveType_Extrusion
			Frame2ndIntrusion.Visible = .CurveType_2ndIntrusion
			
			' An index of 0 means not yet chosen and is shown as point 1; the raised flag keeps
			' this write from reaching Validate_Renamed straight away.
			If .FirstPoint_Intrusion = 0 Then
				txtFirstPoint_Intrusion.Text = "1"
			Else
				txtFirstPoint_Intrusion.Text = Format(.FirstPoint_Intrusion, "0")
			End If
			If .LastPoint_Intrusion = 0 Then
				txtLastPoint_Intrusion.Text = "1"
			Else
				txtLastPoint_Intrusion.Text = Format(.LastPoint_Intrusion, "0")
			End If
			
			If .FirstPoint_Extrusion = 0 Then
				txtFirstPoint_Extrusion.Text = "1"
			Else
				txtFirstPoint_Extrusion.Text = Format(.FirstPoint_Extrusion, "0")
			End If
			If .LastPoint_Extrusion = 0 Then
				txtLastPoint_Extrusion.Text = "1"
			Else
				txtLastPoint_Extrusion.Text = Format(.LastPoint_Extrusion, "0")
			End If
			
			If .FirstPoint_2ndIntrusion = 0 Then
				txtFirstPoint_2ndIntrusion.Text = "1"
			Else
				txtFirstPoint_2ndIntrusion.Text = Format(.FirstPoint_2ndIntrusion, "0")
			End If
			If .LastPoint_2ndIntrusion = 0 Then
				txtLastPoint_2ndIntrusion.Text = "1"
			Else
				txtLastPoint_2ndIntrusion.Text = Format(.LastPoint_2ndIntrusion, "0")
			End If
			
			' When volumes are tied to the intrusion points, the min and max boxes become
			' read-only and disabled because their text is filled in below.
			txtminVolume.ReadOnly = CheckBoxFromIntrusionFirstAndLastPoints.Checked
            txtminVolume.Enabled = Not CheckBoxFromIntrusionFirstAndLastPoints.Checked
            txtmaxVolume.ReadOnly = CheckBoxFromIntrusionFirstAndLastPoints.Checked
            txtmaxVolume.Enabled = Not CheckBoxFromIntrusionFirstAndLastPoints.Checked

            ' Fills the unit list, then falls back to cm3 when no unit is stored; the factor
            ' converts SI values to that unit for display.
            GEN_Combo_Unit(cboUnit_Volume, "volume_sans_VP")
			If .PoreVolume_U = "" Then .PoreVolume_U = "cm3"
			cboUnit_Volume.Text = .PoreVolume_U
			factor = Factor_Unit("volume", .PoreVolume_U)
			
			' With no points there is nothing to index, so the volume boxes keep their text and
			' only the graph check boxes are refreshed.
			If VAR_DataPoints(2).NbPoints = 0 Then GoTo Active_Frames_Exit
			
			If VAR_DataPoints(2).NbPoints = 0 Then GoTo Active_Frames_Exit
			
			
			V = .MaxPoreVolume_SI / factor
			txtmaxVolume.Text = Format(V, .MaxPoreVolume_F)
			' The format string is parked in AccessibleDescription so Actualise_Format can copy it
			' back into Purcell later.
			txtmaxVolume.AccessibleDescription = .MaxPoreVolume_F
			V = .MinPoreVolume_SI / factor
			txtminVolume.Text = Format(V, .MinPoreVolume_F)
			txtminVolume.AccessibleDescription = .MinPoreVolume_F
			
			' Each volume box is filled only for an index above 0; an index of 0 leaves the
			' previous text.
			If .FirstPoint_Intrusion > 0 Then
				V = VAR_DataPoints(2).Values_SI(2, .FirstPoint_Intrusion) / factor
				txtFirstPoint_Intrusion_V.Text = Format(V, .FirstPoint_Intrusion_F)
			End If
			
			If .LastPoint_Intrusion > 0 Then
				V = VAR_DataPoints(2).Values_SI(2, .LastPoint_Intrusion) / factor
				txtLastPoint_Intrusion_V.Text = Format(V, .LastPoint_Intrusion_F)
			End If
			
			If .FirstPoint_Extrusion > 0 Then
				V = VAR_DataPoints(2).Values_SI(2, .FirstPoint_Extrusion) / factor
				txtFirstPoint_Extrusion_V.Text = Format(V, .FirstPoint_Extrusion_F)
			End If
			
			If .LastPoint_Extrusion > 0 Then
				V = VAR_DataPoints(2).Values_SI(2, .LastPoint_Extrusion) / factor
				txtLastPoint_Extrusion_V.Text = Format(V, .LastPoint_Extrusion_F)
			End If
			
            If .FirstPoint_2ndIntrusion > 0 Then
                V = VAR_DataPoints(2).Values_SI(2, .FirstPoint_2ndIntrusion) / factor
                txtFirstPoint_2ndIntrusion_V.Text = Format(V, .FirstPoint_2ndIntrusion_F)
            End If

            If .LastPoint_2ndIntrusion > 0 Then
				V = VAR_DataPoints(2).Values_SI(2, .LastPoint_2ndIntrusion) / factor
				txtLastPoint_2ndIntrusion_V.Text = Format(V, .LastPoint_2ndIntrusion_F)
			End If
			
			txtFirstPoint_Intrusion_V.AccessibleDescription = .FirstPoint_Intrusion_F
			txtLastPoint_Intrusion_V.AccessibleDescription = .LastPoint_Intrusion_F
			txtFirstPoint_Extrusion_V.AccessibleDescription = .FirstPoint_Extrusion_F
			txtLastPoint_Extrusion_V.AccessibleDescription = .LastPoint_Extrusion_F
			txtFirstPoint_2ndIntrusion_V.AccessibleDescription = .FirstPoint_2ndIntrusion_F
			txtLastPoint_2ndIntrusion_V.AccessibleDescription = .LastPoint_2ndIntrusion_F
			
            ' Tied mode overrides the min and max just written with the volumes at the first and
            ' last intrusion points.
            If CheckBoxFromIntrusionFirstAndLastPoints.Checked Then
                V = VAR_DataPoints(2).Values_SI(2, .FirstPoint_Intrusion) / factor
                txtminVolume.Text = Format(V, .MinPoreVolume_F)

                V = VAR_DataPoints(2).Values_SI(2, .LastPoint_Intrusion) / factor
                txtmaxVolume.Text = Format(V, .MaxPoreVolume_F)
            End If

        End With
Active_Frames_Exit: 
        ' Reached on both paths, so the graph check boxes match VAR_DisplayGraph_XY and the flag
        ' is cleared.
        Check_14.CheckState = System.Math.Abs(CInt(VAR_DisplayGraph_XY(14).Visible))
        Check_15.CheckState = System.Math.Abs(CInt(VAR_DisplayGraph_XY(15).Visible))
        Check_16.CheckState = System.Math.Abs(CInt(VAR_DisplayGraph_XY(16).Visible))

        GEN_Defaut.Navigation.Flag_ActualiseFrames = False
	End Sub
	
	''' <summary>
	''' Copies the format strings held in AccessibleDescription back into Purcell; Validate_Renamed
	''' runs this before Actualise_Frames, which overwrites those descriptions from Purcell, so the
	''' reverse order would discard them.
	''' </summary>
	Sub Actualise_Format()
		With Purcell
			.MaxPoreVolume_F = txtmaxVolume.AccessibleDescription
			.MinPoreVolume_F = txtminVolume.AccessibleDescription
			.FirstPoint_Intrusion_F = txtFirstPoint_Intrusion_V.AccessibleDescription
			.LastPoint_Intrusion_F = txtLastPoint_Intrusion_V.AccessibleDescription
			.FirstPoint_Extrusion_F = txtFirstPoint_Extrusion_V.AccessibleDescription
			.LastPoint_Extrusion_F = txtLastPoint_Extrusion_V.AccessibleDescription
			.FirstPoint_2ndIntrusion_F = txtFirstPoint_2ndIntrusion_V.AccessibleDescription
			.LastPoint_2ndIntrusion_F = txtLastPoint_2ndIntrusion_V.AccessibleDescription
		End With
	End Sub
	
	''' <summary>
	''' Marks the data modified and asks the home form to redraw the XY graphs.
	''' </summary>
	Private Sub Affiche_Graph_XY()
		System.Windows.Forms.Cursor.Current = Cursors.Default
		GEN_Defaut.Navigation.Modif = True
		frmPUR_Home.PUR_lance_Graph_XY()
	End Sub
	
    ''' <summary>
    ''' Builds data sets 14, 15 and 16 from the chosen ranges of data set 2 for intrusion, extrusion
    ''' and second intrusion, fits each and makes its graph visible, then runs
    ''' frmPUR_Home.PUR_Moteur. A curve is skipped when unticked, when its first index is below 1,
    ''' or when its range keeps no usable point.
    ''' </summary>
    Sub Lance_Calcul()
		Dim NbPoints, n As Double
		Dim k As Integer
		Dim I, J, K0 As Short
		
		GEN_Defaut.Navigation.Modif = True
		
		' From here on, any runtime error stops the calculation and shows a message.
		On Error GoTo Lance_Calcul_Error
		System.Windows.Forms.Cursor.Current = Cursors.Default
		With Purcell
			' NbPoints holds the volume span max minus min in SI, not a count; a span below
			' 1e-100, including a maximum at or below the minimum, stops before any data set is
			' changed.
			NbPoints = .MaxPoreVolume_SI - .MinPoreVolume_SI
			If NbPoints < 1.0E-100 Then
				MsgBox("error: minimum and maximum volumes are not properly defined")
				Exit Sub
			End If
			n = .MinPoreVolume_SI
			
			' Indice is not declared here; it is the same variable the check-box handlers set
			' before a redraw, and it picks the data set filled in each pass.
			For Indice = 14 To 16
				k = 0
				Select Case Indice
					Case 14
						If .CurveType_Intrusion = False Then GoTo Lance_Calcul_Next
						' CShort raises an overflow for an index above 32767, which lands in the
						' error message.
						I = CShort(.FirstPoint_Intrusion)
						K0 = CShort(.LastPoint_Intrusion)
						If I < 1 Then GoTo Lance_Calcul_Next
					Case 15
						If .CurveType_Extrusion = False Then GoTo Lance_Calcul_Next
						I = CShort(.FirstPoint_Extrusion)
						K0 = CShort(.LastPoint_Extrusion)
						If I < 1 Then GoTo Lance_Calcul_Next
                    Case 16
                        If .CurveType_2ndIntrusion = False Then GoTo Lance_Calcul_Next
						I = CShort(.FirstPoint_2ndIntrusion)
						K0 = CShort(.LastPoint_2ndIntrusion)
                        If I < 1 Then GoTo Lance_Calcul_Next
                    Case Else
                        GoTo Lance_Calcul_Next
                End Select

                With VAR_DataPoints(Indice)
					.NbPoints = 0
					' The target set is emptied first so no points from an earlier run remain;
					' ReDim Preserve can then grow only the last dimension, one point at a time.
					ReDim .Values_SI(3, 1)
					
					' A first index greater than the last makes this loop run zero times, so k
					' stays 0 and the curve is skipped below.
					For J = I To K0
						' Points whose X is not above 1e-30 are dropped because the logarithm
						' below cannot be taken for them.
						If VAR_DataPoints(2).Values_SI(1, J) > 1.0E-30 Then
							k = k + 1
							ReDim Preserve .Values_SI(3, k)
							' X becomes log10 of the source X and Y the fraction of the volume
							' span; e.g. X 1000 gives 3, and with min 0.1 and max 0.5 a volume of
							' 0.3 gives (0.3 - 0.1) / 0.4 = 0.5. Column 3 is set to 1.
							.Values_SI(1, k) = Math.Log(VAR_DataPoints(2).Values_SI(1, J)) / Math.Log(10.0#)
							.Values_SI(2, k) = (VAR_DataPoints(2).Values_SI(2, J) - n) / NbPoints
							.Values_SI(3, k) = 1
							.NbPoints = k
						End If
					Next J
				End With
				
				' With no kept point the fit is not run and the graph's visibility is left as it
				' was.
				If k < 1 Then GoTo Lance_Calcul_Next
				Call GEN_DataPoints_to_EditPoints()
				
				Call Actualisation_EditPoints()

				' A spline needing more coefficients than there are points gets its visible knot
				' count cut to points minus order plus 2; e.g. 3 points with order 4 gives 1,
				' below 2, so the fit falls back to linear.
				If VAR_InfoProperties(Indice).Analytical_Type = "splines" Then
					With VAR_splinesfit(Indice)
						If .NbCoef > VAR_EditPoints(Indice).NbPoints Then
							.NbNoeudsVisibles = VAR_EditPoints(Indice).NbPoints - .Korder + 2
							If .NbNoeudsVisibles < 2 Then
								MsgBox("warning: not enough points, fit set to linear")
								VAR_InfoProperties(Indice).Analytical_Type = "linear"
							End If
						End If
					End With
				End If
				
				Call GEN_CalculFit_Fit()
				VAR_DisplayGraph_XY(Indice).Visible = True
Lance_Calcul_Next: 
            Next Indice
            ' Runs once after all three curves, even when every curve was skipped.
            Call frmPUR_Home.PUR_Moteur()
        End With
        Exit Sub

' Any runtime error after the handler is set, such as a bad index into data set 2, ends the whole
' calculation here, so later curves are not built.
Lance_Calcul_Error:
        MsgBox("error: calculation stopped")
    End Sub
	
    ''' <summary>
    ''' Copies the point indices, unit and volume range from the controls into Purcell, then
    ''' refreshes the formats and the form. Volumes are read from their displayed, formatted text
    ''' and multiplied by the unit factor, so the SI value keeps only the precision the format
    ''' string shows.
    ''' </summary>
    Sub Validate_Renamed()
        Dim PoreVolume_Factor As Double
        Dim Flag As Boolean = False

        GEN_Defaut.Navigation.Modif = True
        On Error GoTo Cancel_Validate
        System.Windows.Forms.Cursor.Current = Cursors.Default
		With Purcell
			
			' Each index is copied only when the spinner holds a number, so a bad entry leaves the
			' stored index unchanged.
			If loIsNumeric(txtFirstPoint_Intrusion.Value) Then
				.FirstPoint_Intrusion = CInt(txtFirstPoint_Intrusion.Value)
			End If
			
			If loIsNumeric(txtLastPoint_Intrusion.Value) Then
				.LastPoint_Intrusion = CInt(txtLastPoint_Intrusion.Value)
			End If
			
			If loIsNumeric(txtFirstPoint_Extrusion.Value) Then
				.FirstPoint_Extrusion = CInt(txtFirstPoint_Extrusion.Value)
			End If
			
			If loIsNumeric(txtLastPoint_Extrusion.Value) Then
				.LastPoint_Extrusion = CInt(txtLastPoint_Extrusion.Value)
			End If
			
            If loIsNumeric(txtFirstPoint_2ndIntrusion.Value) Then
                .FirstPoint_2ndIntrusion = CInt(txtFirstPoint_2ndIntrusion.Value)
            End If

			If loIsNumeric(txtLastPoint_2ndIntrusion.Value) Then
				.LastPoint_2ndIntrusion = CInt(txtLastPoint_2ndIntrusion.Value)
			End If
			
			.PoreVolume_U = cboUnit_Volume.Text
			If .PoreVolume_U = "" Then .PoreVolume_U = "cm3"
			PoreVolume_Factor = Factor_Unit("volume", .PoreVolume_U)
			
			' In tied mode the range comes from the volume boxes of the first and last intrusion
			' points, otherwise from the min and max boxes; an empty box keeps the previous SI
			' value.
			If CheckBoxFromIntrusionFirstAndLastPoints.Checked Then
				If txtFirstPoint_Intrusion_V.Text <> "" Then
					' Double.Parse uses the current culture and raises an error on text it cannot
					' read, which jumps to Cancel_Validate; e.g. 2.5 with a factor of 1e-6 stores
					' 2.5e-6.
					.MinPoreVolume_SI = System.Double.Parse(txtFirstPoint_Intrusion_V.Text) * PoreVolume_Factor
				End If
                If txtLastPoint_Intrusion_V.Text <> "" Then
                    .MaxPoreVolume_SI = System.Double.Parse(txtLastPoint_Intrusion_V.Text) * PoreVolume_Factor
                End If
            Else

                If txtminVolume.Text <> "" Then
                    .MinPoreVolume_SI = System.Double.Parse(txtminVolume.Text) * PoreVolume_Factor
                End If
                If txtmaxVolume.Text <> "" Then
                    .MaxPoreVolume_SI = System.Double.Parse(txtmaxVolume.Text) * PoreVolume_Factor
                End If


            End If

        End With
		
		' Formats are read back from the controls before Actualise_Frames rewrites them from
		' Purcell.
		Actualise_Format()
		Actualise_Frames()
		Exit Sub
		
Cancel_Validate: 
		' Errors from Actualise_Frames also arrive here while its flag is still True, so it is
		' cleared or each change handler would stay disabled.
		GEN_Defaut.Navigation.Flag_ActualiseFrames = False
		MsgBox("error: missing or non numeric data")
	End Sub

  
    Private Sub CheckBoxFromIntrusionFirstAndLastPoints_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxFromIntrusionFirstAndLastPoints.CheckedChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		
		' Actualise_Frames first refreshes the boxes and their read-only state for the new mode,
		' then Validate_Renamed stores the SI range that mode selects.
		Purcell.FirstLastFromIntrusion = CheckBoxFromIntrusionFirstAndLastPoints.Checked
		
		Call Actualise_Frames()
		Call Validate_Renamed()
	End Sub
End Class
