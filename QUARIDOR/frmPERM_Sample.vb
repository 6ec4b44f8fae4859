' Edits a sample's length, porosity and cross-section geometry, converting between the units
' chosen in the combo boxes and the SI values held in GEN_Defaut.Sample. Load builds the indexed
' control arrays and restores position, colours and unit lists. Actualise_Frames writes the stored
' SI values into the controls, and Validate_Renamed reads them back, works out the geometry values
' that were not typed in, and runs frmPERM_Home.PERM_Moteur. The shared Flag_ActualiseFrames and
' Flag_Initialization make the change and Validating handlers skip validation while the controls
' are being filled. Each field's number format is kept in its text box's AccessibleDescription.
Option Compare Text
Option Strict Off
Option Explicit On

Imports QUARIDOR.GEN_Fonctions

Friend Class frmPERM_Sample
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Filled in Load from the controls whose names carry the matching prefix; throughout the form
	''' index 0 is diameter, 1 is section and 2 is pore volume.
	''' </summary>
	Public OptionSampleGeometry() As System.Windows.Forms.RadioButton
	Public cboUnitSampleGeometry() As System.Windows.Forms.ComboBox
	Public lblPorosity() As System.Windows.Forms.Label
	Public txtSampleGeometry() As System.Windows.Forms.TextBox
	
	'*** Window management ***
	Private Sub frmPERM_Sample_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Modifier keys sit in KeyData's high word, so integer division by &H10000 moves them
		' down: Shift gives 1, Control 2, Alt 4, and Ctrl+Shift gives 3. Masking with &H7 keeps
		' only those three bits.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		'Enables the use of the keyboard navigation key and shortcuts
		GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
		GEN_Defaut.Navigation.Flag_KeyShift = Shift And &H7S
	End Sub

    Private Sub frmPERM_Sample_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        'Enables the use of the keyboard navigation key and shortcuts
        GEN_Defaut.Navigation.Flag_KeyCode = 0
        GEN_Defaut.Navigation.Flag_KeyShift = 0
    End Sub
	Private Sub frmPERM_Sample_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'creates the arrays of the indexed controls
        OptionSampleGeometry = InitArray(Me, "_OptionSampleGeometry_", Nothing).Cast(Of System.Windows.Forms.RadioButton).ToArray()
        cboUnitSampleGeometry = InitArray(Me, "_cboUnitSampleGeometry_", Nothing).Cast(Of System.Windows.Forms.ComboBox).ToArray()
        lblPorosity = InitArray(Me, "_lblPorosity_", Nothing).Cast(Of System.Windows.Forms.Label).ToArray()
        txtSampleGeometry = InitArray(Me, "_txtSampleGeometry_", Nothing).Cast(Of System.Windows.Forms.TextBox).ToArray()

        KeyPreview = True

        'retrieve last form position from system registry (if any)
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_SampleLeft", CStr(135))))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_SampleTop", CStr(0))))
        Me.Width = 277
        Me.Height = 265
        UpdateFrameFont(Me)
        'don't let the window wander off somewhere we can't see it
        If Me.Top + 166 > GEN_Defaut.GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Defaut.GEN_Info.Main_Width Then Me.Left = 66

        'setup background colours
        Me.BackColor = GEN_Definitions.Color_Data
        Dim ctl As System.Windows.Forms.Control
        ' Recolours only radio buttons and check boxes placed directly on the form, plus radio
        ' buttons one level down inside a group box; controls nested deeper keep their own colour.
        For	Each ctl In Me.Controls
            If TypeOf ctl Is System.Windows.Forms.RadioButton Then
                ctl.BackColor = GEN_Definitions.Color_Data
            ElseIf TypeOf ctl Is System.Windows.Forms.GroupBox Then
                ctl.BackColor = GEN_Definitions.Color_Data
                Dim ctl2 As System.Windows.Forms.Control
                For Each ctl2 In ctl.Controls
                    If TypeOf ctl2 Is System.Windows.Forms.RadioButton Then
                        ctl2.BackColor = GEN_Definitions.Color_Data
                    End If
                Next
            ElseIf TypeOf ctl Is System.Windows.Forms.CheckBox Then
                ctl.BackColor = GEN_Definitions.Color_Data
            End If
        Next

        'setup unit list
        GEN_Combo_Unit(cboUnitLength, "length")
        GEN_Combo_Unit(cboUnitPorosity, "porosity")
        GEN_Combo_Unit(cboUnitSampleGeometry(0), "length")
        GEN_Combo_Unit(cboUnitSampleGeometry(1), "section")
        GEN_Combo_Unit(cboUnitSampleGeometry(2), "volume")

        ' The SS sub-category marks porosity as optional and hides the second porosity label,
        ' while USS shows it. The visibility of that label later decides the frame and form height
        ' in Actualise_Frames.
        Select Case GEN_Defaut.GEN_Info.SousCategorie
            Case "SS"
                lblPorosity(0).Text = "porosity (opt)"
                lblPorosity(1).Visible = False
            Case "USS"
                lblPorosity(0).Text = "porosity"
                lblPorosity(1).Visible = True
        End Select
		
		GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_SAMPLE_HOME) = True
	End Sub
	
	Private Sub frmPERM_Sample_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		' Left and Top are only meaningful in the normal state, so validating and saving the
		' position are skipped when the form is minimized or maximized. The window is marked
		' closed first, so the engine that validation runs does not bring it back.
		GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_SAMPLE_HOME) = False
		If WindowState <> System.Windows.Forms.FormWindowState.Minimized And WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
			'validation of user inputs
			Validate_Renamed()
			'store window location in registry
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_SampleLeft", CStr(Me.Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_SampleTop", CStr(Me.Top))
		End If
	End Sub
	
	''' <summary>
	''' Both flags are checked because Actualise_Frames sets cboUnitLength.Text. Without them, a
	''' refresh would start Validate_Renamed while the other fields still hold stale values.
	''' </summary>
	Private Sub cboUnitLength_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitLength.SelectedIndexChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub cboUnitPorosity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitPorosity.SelectedIndexChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub cboUnitSampleGeometry_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnitSampleGeometry_0.SelectedIndexChanged, _cboUnitSampleGeometry_1.SelectedIndexChanged, _cboUnitSampleGeometry_2.SelectedIndexChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub checkCorrection_T_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkCorrection_T.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		MsgBox("not working")
	End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Validate_Renamed()
    End Sub
	
	''' <summary>
	''' Unchecking a button also raises this event, so only the newly checked button acts. It
	''' enables the text box and unit list of the chosen geometry mode and disables the other two.
	''' </summary>
	Private Sub OptionSampleGeometry_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionSampleGeometry_0.CheckedChanged, _OptionSampleGeometry_1.CheckedChanged, _OptionSampleGeometry_2.CheckedChanged
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			Dim Index As Short = GetIndex(eventSender)
			Dim i As Short
			For i = 0 To 2
				txtSampleGeometry(i).Enabled = OptionSampleGeometry(i).Checked
                cboUnitSampleGeometry(i).Enabled = OptionSampleGeometry(i).Checked
			Next i
		End If
	End Sub
	
	''' <summary>
	''' Selecting all the text on entry lets typing replace the whole value.
	''' </summary>
	Private Sub txtSampleGeometry_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSampleGeometry_0.Enter, _txtSampleGeometry_1.Enter, _txtSampleGeometry_2.Enter
		Dim Index As Short = GetIndex(eventSender)
        SelectAllText(Me.ActiveControl)
	End Sub
	
	''' <summary>
	''' Runs when focus leaves a geometry box, so every edit recalculates the whole sample and
	''' reruns the engine.
	''' </summary>
	Private Sub txtSampleGeometry_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtSampleGeometry_0.Validating, _txtSampleGeometry_1.Validating, _txtSampleGeometry_2.Validating
		Dim Index As Short = GetIndex(eventSender)
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtSampleLength_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSampleLength.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtSampleLength_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSampleLength.Validating
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtSamplePorosity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSamplePorosity.Enter
        SelectAllText(Me.ActiveControl)	
	End Sub
	
	Private Sub txtSampleporosity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSamplePorosity.Validating
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	''' <summary>
	''' Copies the format strings held in each box's AccessibleDescription back into the sample's _F
	''' fields. Actualise_Frames writes those descriptions from the same fields, so the round trip
	''' leaves them unchanged.
	''' </summary>
	Public	Sub Actualise_Format()
		With GEN_Defaut.Sample
			.Length_F = txtSampleLength.AccessibleDescription
			.Porosity_F = txtSamplePorosity.AccessibleDescription
			.Diameter_F = txtSampleGeometry(0).AccessibleDescription
			.Section_F = txtSampleGeometry(1).AccessibleDescription
			.PoreVolume_F = txtSampleGeometry(2).AccessibleDescription
		End With
	End Sub
	
	''' <summary>
	''' Scratch value shared by the steps of Actualise_Frames: the SI quantity divided by its unit
	''' factor.
	''' </summary>
	Dim Value As Double
	Public Sub Actualise_Frames()
		' A failing statement, such as an unknown unit, is skipped, so the reset of
		' Flag_ActualiseFrames at the end is still reached.
		On Error Resume Next
		Dim i As Integer

        ' Raised before any Text or Checked property is written, so the handlers those writes fire
        ' return without validating.
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True
        If lblPorosity(1).Visible Then
            frameSample.Height = 209
            Me.Height = 254
        Else
            frameSample.Height = 198
            Me.Height = 240
        End If

        With GEN_Defaut.Sample
            lblSampleName.Text = GEN_Defaut.GEN_Info.SampleName

            If .UnitLength = "" Then .UnitLength = "cm"
            cboUnitLength.Text = .UnitLength
            ' The displayed value is the SI value divided by the unit factor. If the factor for a
            ' unit were 0.01, an SI length of 0.05 would show as 5.
            Value = .Length_SI / Factor_Unit("length", .UnitLength)
            txtSampleLength.Text = Format(Value, .Length_F)
            txtSampleLength.AccessibleDescription = .Length_F

            ' For USS the porosity shown always comes from Permeability_USS.Phi_Initial_SI, so the
            ' two stay in step.
            If GEN_Defaut.GEN_Info.SousCategorie = "USS" Then
                .Porosity_SI = Permeability_USS.Phi_Initial_SI
            End If

            ' A porosity unit of "0.00" or an empty unit is replaced by "frac." before it is
            ' shown.
            If .UnitPorosity = "0.00" Then .UnitPorosity = "frac."
            If .UnitPorosity = "" Then .UnitPorosity = "frac."

            cboUnitPorosity.Text = .UnitPorosity
            Value = .Porosity_SI / Factor_Unit("porosity", .UnitPorosity)
            txtSamplePorosity.Text = Format(Value, .Porosity_F)
            txtSamplePorosity.AccessibleDescription = .Porosity_F

            If .UnitDiameter = "" Then .UnitDiameter = "cm"
            cboUnitSampleGeometry(0).Text = .UnitDiameter
            Value = .Diameter_SI / Factor_Unit("length", .UnitDiameter)
            txtSampleGeometry(0).Text = Format(Value, .Diameter_F)
            txtSampleGeometry(0).AccessibleDescription = .Diameter_F

            If .UnitSection = "" Then .UnitSection = "cm2"
            cboUnitSampleGeometry(1).Text = .UnitSection
            Value = .Section_SI / Factor_Unit("section", .UnitSection)
            txtSampleGeometry(1).Text = Format(Value, .Section_F)
            txtSampleGeometry(1).AccessibleDescription = .Section_F

            If .UnitPoreVolume = "" Then .UnitPoreVolume = "cm3"
            cboUnitSampleGeometry(2).Text = .UnitPoreVolume
            Value = .PoreVolume_SI / Factor_Unit("volume", .UnitPoreVolume)
            txtSampleGeometry(2).Text = Format(Value, .PoreVolume_F)
            txtSampleGeometry(2).AccessibleDescription = .PoreVolume_F

            ' An Option_Section value that matches none of the three cases leaves the radio
            ' buttons as they were.
            Select Case .Option_Section
                Case "diameter" : OptionSampleGeometry(0).Checked = True
                Case "section" : OptionSampleGeometry(1).Checked = True
                Case "porevolume" : OptionSampleGeometry(2).Checked = True
            End Select

            ' Done here as well as in the CheckedChanged handler, because that handler returns
            ' during initialization.
            For i = 0 To 2
                txtSampleGeometry(i).Enabled = OptionSampleGeometry(i).Checked
                cboUnitSampleGeometry(i).Enabled = OptionSampleGeometry(i).Checked
            Next i
        End With
		
		GEN_Defaut.Navigation.Flag_ActualiseFrames = False
	End Sub
	
	Public Sub Validate_Renamed()
		Dim Correction As Boolean = False
		' When a text box is not numeric, CDbl raises an error and the whole assignment is
		' skipped, so that SI value keeps its previous contents.
		On Error Resume Next
		
		With GEN_Defaut.Sample
			.UnitLength = cboUnitLength.Text
			.Length_SI = Factor_Unit("length", .UnitLength) * CDbl(txtSampleLength.Text)
			.UnitPorosity = cboUnitPorosity.Text
			If GEN_Defaut.GEN_Info.SousCategorie = "USS" Then .Porosity_SI = Permeability_USS.Phi_Initial_SI
			.Porosity_SI = Factor_Unit("porosity", .UnitPorosity) * CDbl(txtSamplePorosity.Text)
			' Only a warning: a porosity above 1 is kept and used in the pore volume below.
			If .Porosity_SI > 1 Then MsgBox(" WARNING : porosity larger than 1 - calculation will continue")
			If GEN_Defaut.GEN_Info.SousCategorie = "USS" Then Permeability_USS.Phi_Initial_SI = .Porosity_SI
			.UnitDiameter = cboUnitSampleGeometry(0).Text
			.UnitSection = cboUnitSampleGeometry(1).Text
			.UnitPoreVolume = cboUnitSampleGeometry(2).Text
			' Exactly one mode drives the geometry. The entered quantity is primary and the other
			' two are derived from it, so Length_SI and Porosity_SI must already be updated above.
			If OptionSampleGeometry(0).Checked Then
				.Option_Section = "diameter"
				.Diameter_SI = Factor_Unit("length", .UnitDiameter) * CDbl(txtSampleGeometry(0).Text)
				' Section = πd²/4; for example a 0.04 m diameter gives about 0.0012566 m², and the
				' pore volume is section × length × porosity.
				.Section_SI = 3.14159265358979 * .Diameter_SI * .Diameter_SI / 4
				.PoreVolume_SI = .Section_SI * .Length_SI * .Porosity_SI
			ElseIf OptionSampleGeometry(1).Checked Then 
				.Option_Section = "section"
				.Section_SI = Factor_Unit("section", .UnitSection) * CDbl(txtSampleGeometry(1).Text)
				' The inverse of the area formula, d = √(4A/π).
				.Diameter_SI = System.Math.Sqrt(4 * .Section_SI / 3.14159265358979)
				.PoreVolume_SI = .Section_SI * .Length_SI * .Porosity_SI
			Else
				.Option_Section = "porevolume"
				.PoreVolume_SI = Factor_Unit("volume", .UnitPoreVolume) * CDbl(txtSampleGeometry(2).Text)
				' This guard prevents division by a zero length or porosity; the section and the
				' diameter then both become 0. For example, a pore volume of 1e-5 with length 0.05
				' and porosity 0.2 gives a section of 1e-3 and a diameter of about 0.0357.
				If .Length_SI * .Porosity_SI > 1.0E-30 Then
					.Section_SI = .PoreVolume_SI / (.Length_SI * .Porosity_SI)
				Else
					.Section_SI = 0
				End If
				.Diameter_SI = System.Math.Sqrt(4 * .Section_SI / 3.14159265358979)
			End If
		End With
		
		DTB_PermeabilityRange(GEN_Defaut.Sample.Permeability_SI)
		Actualise_Format()
		' Records this form as the focused one and flags the data as modified before the engine
		' runs on the new sample values.
		GEN_Defaut.Navigation.Feuille_Focus = FORM_PERM_SAMPLE_HOME
		GEN_Defaut.Navigation.Modif = True
        frmPERM_Home.PERM_Moteur()
	End Sub
End Class
