' Lets the user set starting coefficients for a parabola y = b0 + b1·x + b2·x² over one data
' curve, run a fit, and read back the fitted coefficients. Validate_Renamed turns coefficients
' typed in display units into SI. cmdCalculate_Click or cmdAccept_Click then re-expresses them as
' a0, a1, a2 of the same parabola in u = (x − x_min)/x_Amp, with x_min and x_Amp taken from the
' curve's x range, and stores them in VAR_ParaboleFit. Actualise_Frames maps the stored a values
' back to b and shows both sets in display units. Each action first resets the shared global
' Indice to this form's captured frmIndex, because every table is looked up through it.
Option Strict Off
Option Explicit On

Imports System.Math


Friend Class frmGEN_Fit_Parabole
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Curve index captured at load; handlers copy it back into the global Indice so the shared
	''' tables address this form's curve even after another form has changed Indice.
	''' </summary>
	Private frmIndex As Integer
	''' <summary>
	''' SI coefficients of the fitted parabola, recomputed from the stored a values by
	''' Actualise_Frames and shown in the final boxes.
	''' </summary>
	Private b1 As Double
	Private b0 As Double
	Private b2 As Double
	''' <summary>
	''' SI starting coefficients, read from the initial boxes by Validate_Renamed or copied from the
	''' fitted ones by cmdAccept_Click.
	''' </summary>
	Private b1_Initial As Double
	Private b0_Initial As Double
	Private b2_Initial As Double
	
	
	''' <summary>
	''' Reads the typed starting values, stores them in normalized form, runs the engine with
	''' Fit_Asked raised only for that call, then redisplays.
	''' </summary>
	Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
		
		Indice = frmIndex
		Validate_Renamed()
		
		Dim x_min_SI, x_Amp_SI As Double
		With VAR_ParaboleFit(Indice)
			
			x_min_SI = VAR_InfoProperties(Indice).LowerX_Values_SI
			x_Amp_SI = VAR_InfoProperties(Indice).LargerX_Values_SI - VAR_InfoProperties(Indice).LowerX_Values_SI
			
			' A zero or reversed x range leaves the normalized variable undefined, so nothing is
			' stored.
			If x_Amp_SI < 0.000000000000000000000000000001 Then Exit Sub
			
			' Substituting x = x_min + x_Amp·u and expanding: for b0=1, b1=0, b2=1, x_min=2,
			' x_Amp=3 this gives a0=5, a1=12, a2=9.
			.a0_Initial_SI = b0_Initial + b1_Initial * x_min_SI + b2_Initial * x_min_SI * x_min_SI
			.a1_Initial_SI = b1_Initial * x_Amp_SI + 2 * b2_Initial * x_min_SI * x_Amp_SI
			.a2_Initial_SI = b2_Initial * x_Amp_SI * x_Amp_SI
			' The current a values are reset to the initial guess before the engine runs.
			.a0_SI = .a0_Initial_SI
			.a1_SI = .a1_Initial_SI
			.a2_SI = .a2_Initial_SI
			
		End With
		
		
		Navigation.Fit_Asked = True
		Select_Moteur()
		Navigation.Fit_Asked = False
		
		Call Actualise_Frames()
		
	End Sub
	Private Sub frmGEN_Fit_Parabole_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyData carries the modifier flags above the key code; dividing by &H10000 and keeping
		' the low three bits leaves a mask with Shift=1, Control=2, Alt=4.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = Shift And &H7s
	End Sub
	Private Sub frmGEN_Fit_Parabole_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Releasing any key clears both flags, whichever key it was.
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
	Private Sub frmGEN_Fit_Parabole_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		KeyPreview = True
		
		' Indice must already name the curve when the form is created; it is frozen here.
		frmIndex = Indice
		
		Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "var_paraboleFit(indice)Left", CStr(135)))
		Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "var_paraboleFit(indice)Top", CStr(0)))
		' Size is fixed, while the position comes from saved settings.
		Me.Width = 224
		Me.Height = 505
		
		' Pulls the form back when the saved position lies beyond the main window's height or
		' width.
		If (Me.Top + 166) > GEN_Info.Main_Height Then Me.Top = 20
		If (Me.Left + 66) > GEN_Info.Main_Width Then Me.Left = 66
		
		BackColor = Color_EditFit
		PictureEquation.BackColor = Color_EditFit
		PictureGraph.BackColor = Color_EditFit
		FrameHome.BackColor = Color_EditFit
		checkb0_Fit.BackColor = Color_EditFit
		checkb1_Fit.BackColor = Color_EditFit
		checkb2_Fit.BackColor = Color_EditFit
		cmdCalculate.BackColor = Color_Calculate
		cmdAccept.BackColor = Color_Accept
		txtb0_Final.BackColor = Color_Read_Only
		txtb1_Final.BackColor = Color_Read_Only
		txtb2_Final.BackColor = Color_Read_Only
		
		Text = VAR_InfoProperties(Indice).Name
		
		Navigation.Feuille_Visible(FORM_GEN_FIT_PARABOLE) = True
		
	End Sub
	Private Sub frmGEN_Fit_Parabole_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
		' Geometry is saved only in the normal window state, so a minimized or maximized position
		' is never stored.
		If (Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized) And (Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized) Then
			SaveSetting(My.Application.Info.Title, "Settings_v8", "var_paraboleFit(indice)Left", CStr(Me.Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "var_paraboleFit(indice)Top", CStr(Me.Top))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "var_paraboleFit(indice)Width", CStr(Me.Width))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "var_paraboleFit(indice)Height", CStr(Me.Height))
		End If
		
		Navigation.Feuille_Visible(FORM_GEN_FIT_PARABOLE) = False
		
		' When the edit-points form is not open, this curve's edit-points graph is hidden and
		' erased; Indice is set to -1 for the erase call and then restored, so the global still
		' points at the same curve.
		If Not Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
			If VAR_DisplayGraph_EditPoints(Indice).Visible = True Then
				VAR_DisplayGraph_EditPoints(Indice).Visible = False
				Dim Indice_old As Integer = Indice
				Indice = -1
				Call GEN_Efface_GraphEditPoints()
				Indice = Indice_old
			End If
		End If
		
	End Sub
	''' <summary>
	''' Converts the stored normalized a values back to SI b values and writes initial and final
	''' coefficients to the boxes in display units, using the format strings kept in
	''' VAR_ParaboleFit.
	''' </summary>
	Sub Actualise_Frames()
		
		' Skipped for curve 0 and whenever the global index belongs to another form, so this form
		' only ever shows its own curve.
		If Indice = 0 Then Exit Sub
		
		If Indice <> frmIndex Then Exit Sub
		
		Dim x_min As Double
		Dim x_Amp As Double
		Dim Message As String = ""
		Message = "error in unit factor, will continue with 1 can be corrected by redifining units on graph"
		
		Dim y As Double
		Dim x_Unit_factor As Double
		Dim y_Unit_factor As Double
		Dim x_shift As Double
		Dim y_shift As Double
		
		With VAR_InfoGraph_EditPoints(Indice)
			
			' A unit factor of zero or below is replaced by 1 after a warning, which keeps the
			' divisions below finite.
			If .UnitXFactor > 0.000000000000000000000000000001 Then
				x_Unit_factor = .UnitXFactor
			Else
				MsgBox(Message)
				x_Unit_factor = 1
			End If
			
			If .UnitYFactor > 0.000000000000000000000000000001 Then
				y_Unit_factor = .UnitYFactor
			Else
				MsgBox(Message)
				y_Unit_factor = 1
			End If
			
			x_shift = .UnitXshift
			y_shift = .UnitYshift
			
		End With
		
		With VAR_ParaboleFit(Indice)
			
			x_min = VAR_InfoProperties(Indice).LowerX_Values_SI
			x_Amp = VAR_InfoProperties(Indice).LargerX_Values_SI - VAR_InfoProperties(Indice).LowerX_Values_SI
			
			If x_Amp < 0.000000000000000000000000000001 Then Exit Sub
			
			' The results are those of the fit that is drawn, inverse of the conversion in
			' cmdCalculate_Click: a0=4, a1=6, a2=4 with x_min=1, x_Amp=2 gives back b0=2, b1=1, b2=1.
			b0 = .a0_SI - .a1_SI * x_min / x_Amp + .a2_SI * x_min * x_min / (x_Amp * x_Amp)
			b1 = .a1_SI / x_Amp - 2 * .a2_SI * x_min / (x_Amp * x_Amp)
			b2 = .a2_SI / (x_Amp * x_Amp)
			
			' -CShort of a Boolean gives 1 for True and 0 for False, the Checked and Unchecked
			' states.
			checkb0_Fit.CheckState = -CShort(.a0_Fit)
			checkb1_Fit.CheckState = -CShort(.a1_Fit)
			checkb2_Fit.CheckState = -CShort(.a2_Fit)
			
			' Display values undo the SI scaling, with b1 carrying one power of the x factor and
			' b2 two: with x factor 0.01 and y factor 1000, an SI b1 of 500000 shows as 5.
			y = b0_Initial / y_Unit_factor
			txtb0_Initial.Text = Format(y, .a0_Initial_F)
			' The format string is kept in AccessibleDescription so Actualise_Format can copy it
			' back into VAR_ParaboleFit.
			txtb0_Initial.AccessibleDescription = .a0_Initial_F
			
			y = b1_Initial * x_Unit_factor / y_Unit_factor
			txtb1_Initial.Text = Format(y, .a1_Initial_F)
			txtb1_Initial.AccessibleDescription = .a1_Initial_F
			
			y = b2_Initial * x_Unit_factor * x_Unit_factor / y_Unit_factor
			txtb2_Initial.Text = Format(y, .a2_Initial_F)
			txtb2_Initial.AccessibleDescription = .a2_Initial_F
			
			y = b0 / y_Unit_factor
			txtb0_Final.Text = Format(y, .a0_Final_F)
			txtb0_Final.AccessibleDescription = .a0_Final_F
			
			y = b1 * x_Unit_factor / y_Unit_factor
			txtb1_Final.Text = Format(y, .a1_Final_F)
			txtb1_Final.AccessibleDescription = .a1_Final_F
			
			y = b2 * x_Unit_factor * x_Unit_factor / y_Unit_factor
			txtb2_Final.Text = Format(y, .a2_Final_F)
			txtb2_Final.AccessibleDescription = .a2_Final_F
			
		End With
		
	End Sub
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		
		Validate_Renamed()
		
	End Sub
	''' <summary>
	''' Copies the six format strings held by the text boxes back into the curve's fit record.
	''' </summary>
	Sub Actualise_Format()
		
		With VAR_ParaboleFit(Indice)
			.a0_Initial_F = txtb0_Initial.AccessibleDescription
			.a0_Final_F = txtb0_Final.AccessibleDescription
			.a1_Initial_F = txtb1_Initial.AccessibleDescription
			.a1_Final_F = txtb1_Final.AccessibleDescription
			.a2_Initial_F = txtb2_Initial.AccessibleDescription
			.a2_Final_F = txtb2_Final.AccessibleDescription
		End With
		
	End Sub
	''' <summary>
	''' Reads the fit flags and starting values from the form, converts the values to SI and
	''' refreshes the display; a missing or non-numeric entry makes CDbl raise and ends at the
	''' message under Validate_Error.
	''' </summary>
	Sub Validate_Renamed()
		
		Dim x_Amp, x_min, x_Unit_factor, y_Unit_factor, x_shift, y_shift, valeur_lue As Double
		Dim OK As Boolean
		Dim Message As String
		
		Indice = frmIndex
		OK = False
		On Error GoTo Validate_Error
		' The cache is switched off and the modification flag raised before the curve-0 check, so
		' both change even when nothing is read.
		ListViewCache.Active = False
		
		Navigation.Modif = True
		
		If Indice = 0 Then Exit Sub
		
		Message = ""
		Message = "error in unit factor, will continue with 1 can be corrected by redifining units on graph"
		
		With VAR_InfoGraph_EditPoints(Indice)
			
			If .UnitXFactor > 0.000000000000000000000000000001 Then
				x_Unit_factor = .UnitXFactor
			Else
				MsgBox(Message)
				x_Unit_factor = 1
			End If
			
			If .UnitYFactor > 0.000000000000000000000000000001 Then
				y_Unit_factor = .UnitYFactor
			Else
				MsgBox(Message)
				y_Unit_factor = 1
			End If
			
			x_shift = .UnitXshift
			y_shift = .UnitYshift
			
		End With
		
		With VAR_ParaboleFit(Indice)
			
			x_min = VAR_InfoProperties(Indice).LowerX_Values_SI
			x_Amp = VAR_InfoProperties(Indice).LargerX_Values_SI - VAR_InfoProperties(Indice).LowerX_Values_SI
			
			If x_Amp < 0.000000000000000000000000000001 Then Exit Sub
			
			' Any state other than Unchecked, Indeterminate included, marks the coefficient as
			' fitted.
			.a0_Fit = CBool(checkb0_Fit.CheckState)
			.a1_Fit = CBool(checkb1_Fit.CheckState)
			.a2_Fit = CBool(checkb2_Fit.CheckState)
			
			valeur_lue = CDbl(txtb0_Initial.Text)
			' SI = factor × display, the inverse of Actualise_Frames: b1 is divided by one x
			' factor and b2 by its square.
			b0_Initial = y_Unit_factor * valeur_lue
			
			valeur_lue = CDbl(txtb1_Initial.Text)
			b1_Initial = y_Unit_factor * valeur_lue / x_Unit_factor
			
			valeur_lue = CDbl(txtb2_Initial.Text)
			b2_Initial = y_Unit_factor * valeur_lue / (x_Unit_factor * x_Unit_factor)
			
			b0 = b0_Initial
			b1 = b1_Initial
			b2 = b2_Initial
			
			Navigation.Feuille_Nb = 34
			
			VAR_InfoProperties(Indice).Analytical_Type = "parabolic"
			
			' Refreshes the boxes first, then stores their format strings back into the record.
			Call Actualise_Frames()
			Call Actualise_Format()
			
		End With
		
		Exit Sub
Validate_Error: 
		MsgBox("error: missing or nonnumeric data")
	End Sub
	''' <summary>
	''' Adopts the fitted coefficients as the new starting point: b becomes b_Initial and is stored
	''' in normalized form as both the initial and the current a values, so the initial boxes then
	''' show the fitted values.
	''' </summary>
	Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
		
		Indice = frmIndex
		b0_Initial = b0
		b1_Initial = b1
		b2_Initial = b2
		
		Dim x_min, x_Amp As Double
		With VAR_ParaboleFit(Indice)
			
			x_min = VAR_InfoProperties(Indice).LowerX_Values_SI
			x_Amp = VAR_InfoProperties(Indice).LargerX_Values_SI - VAR_InfoProperties(Indice).LowerX_Values_SI
			
			If x_Amp < 0.000000000000000000000000000001 Then Exit Sub
			
			.a0_Initial_SI = b0_Initial + b1_Initial * x_min + b2_Initial * x_min * x_min
			.a1_Initial_SI = b1_Initial * x_Amp + 2 * b2_Initial * x_min * x_Amp
			.a2_Initial_SI = b2_Initial * x_Amp * x_Amp
			.a0_SI = .a0_Initial_SI
			.a1_SI = .a1_Initial_SI
			.a2_SI = .a2_Initial_SI
			
		End With
		
		Call Actualise_Frames()
		
	End Sub
	
	Private Sub txtb0_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtb0_Initial.Validating
		
		' Skipped while Navigation.Flag_ActualiseFrames is True; otherwise leaving the box
		' re-reads every input through Validate_Renamed.
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		Validate_Renamed()
		
	End Sub
	Private Sub txtb1_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtb1_Initial.Validating
		
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		Validate_Renamed()
		
	End Sub
	Private Sub txtb2_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtb2_Initial.Validating
		
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		Validate_Renamed()
		
	End Sub
	''' <summary>
	''' Selects the whole text on entry, so typing replaces the value.
	''' </summary>
	Private Sub txtb0_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtb0_Initial.Enter
		With Me
			SelectAllText(.ActiveControl)
		End With
	End Sub
	Private Sub txtb1_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtb1_Initial.Enter
		With Me
			SelectAllText(.ActiveControl)
		End With
	End Sub
	Private Sub txtb2_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtb2_Initial.Enter
		With Me
			SelectAllText(.ActiveControl)
		End With
	End Sub
	''' <summary>
	''' Each new instance makes frmGEN_Main its MDI parent and shows that main form.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = frmGEN_Main
		frmGEN_Main.Show()
	End Sub
End Class
