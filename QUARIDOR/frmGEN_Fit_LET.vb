' Edits the starting values and fit switches of four parameters, E, YMax, L and T, for one entry
' of VAR_LETFit, and starts the fit. Each instance keeps the global Indice it was opened with and
' puts it back whenever it is activated. Every routine that touches the shared arrays first checks
' that Indice still matches. Entries go through Validate_Renamed, which converts them to SI with
' the graph's unit factor and shift and stores them. Actualise_Format and Actualise_Frames then
' show the stored values again in display units. Calculate validates first and prepares the range
' only on success, while Accept copies the final values into the initial ones.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class frmGEN_Fit_LET
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Value of Indice when this form was loaded. Routines exit early when Indice differs from it.
    ''' </summary>
    Private frmIndex As Integer
	''' <summary>
	''' Set to True only at the very end of a validation that did not fail. cmdCalculate_Click reads
	''' it.
	''' </summary>
	Private Validate_OK As Boolean
	''' <summary>
	''' Typed copy of the objects returned by InitArray in the Load handler.
	''' </summary>
	Public Picture2() As PictureBox

	''' <summary>
	''' Putting Indice back on activation lets the Indice &lt;&gt; frmIndex guards pass for this
	''' window again after another window changed the shared index.
	''' </summary>
	Private Sub frmGEN_Fit_LET_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.GotFocus, Me.Activated
		
		Indice = frmIndex
		
	End Sub
	
	
	''' <summary>
	''' Copies the master box state to the four fit check boxes. Flag_ActualiseFrames is raised
	''' during the four assignments so that nested calls skip their work. If the flag is already
	''' raised, or initialization is running, nothing is copied.
	''' </summary>
	Private Sub CheckAll_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAll.CheckStateChanged
		If Navigation.Flag_Initialization = True Then Exit Sub
		If Navigation.Flag_ActualiseFrames = False Then
			Navigation.Flag_ActualiseFrames = True
			checkYMax_Fit.CheckState = CheckAll.CheckState
			checkL_Fit.CheckState = CheckAll.CheckState
			checkE_Fit.CheckState = CheckAll.CheckState
			checkT_Fit.CheckState = CheckAll.CheckState
			Navigation.Flag_ActualiseFrames = False
		End If
	End Sub
	
	Private Sub frmGEN_Fit_LET_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Modifier keys sit above bit 16 of KeyData, so dividing by &H10000 brings them down. And
		' 7 then keeps Shift (1), Control (2) and Alt (4). For example, Ctrl+S gives &H20053,
		' which becomes 2.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = Shift And 7
	End Sub
	
	Private Sub frmGEN_Fit_LET_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Releasing any key clears both shared key flags, so they only describe a key that is
		' currently held down.
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
	
	Private Sub frmGEN_Fit_LET_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Lets the form see key events before the focused control, so the KeyDown and KeyUp
		' handlers always update the navigation flags.
		KeyPreview = True
		
        frmIndex = Indice
		
		Dim PictureObjects() As Object
		PictureObjects = InitArray(Me, "_Picture_", Nothing)
		' ReDim to Length - 1 makes Picture2 exactly as long as the returned array. An empty
		' result gives an empty Picture2.
		ReDim Picture2(PictureObjects.Length - 1)
		System.Array.Copy(PictureObjects, Picture2, Picture2.Length)
		' formatage et position initiale
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "VAR_LETFit(Indice)Left", CStr(135))))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "VAR_LETFit(Indice)Top", CStr(0))))
		Me.Width = 231
		Me.Height = 566
		' Keeps the window reachable. For example, if Main_Height is 600 and the saved Top is 500,
		' then 500 + 166 = 666 is greater than 600, so Top becomes 20.
		If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
		If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66
		'Cadre modifiable
		Me.BackColor = Color_EditFit
		FrameHome.BackColor = Color_EditFit
		FrameConstrains.BackColor = Color_EditFit
		optionDirect.BackColor = Color_EditFit
		optionComplementary.BackColor = Color_EditFit
		checkE_Fit.BackColor = Color_EditFit
		checkYMax_Fit.BackColor = Color_EditFit
		checkYMax_Fit.BackColor = Color_EditFit
		checkT_Fit.BackColor = Color_EditFit
		checkL_Fit.BackColor = Color_EditFit
		checkPositif.BackColor = Color_EditFit
		checkIncreasing.BackColor = Color_EditFit
		CheckAll.BackColor = Color_EditFit
		cmdCalculate.BackColor = Color_Calculate
		cmdAccept.BackColor = Color_Accept
		txtE_final.BackColor = Color_Read_Only
		txtYMax_final.BackColor = Color_Read_Only
		txtL_final.BackColor = Color_Read_Only
		txtT_final.BackColor = Color_Read_Only
		
		UpdateFrameFont(CType(Me, System.Windows.Forms.Form))
		' Titre de la fenêtre
        Me.Text = VAR_InfoProperties(Indice).Name
		' Slot 90 marks this form as open. FormClosed clears it, and CYD_Calculate uses the same
		' number for Feuille_Nb.
		Navigation.Feuille_Visible(90) = True
		
	End Sub
	
	Private Sub frmGEN_Fit_LET_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Left and Top of a minimized or maximized window are not its normal position, so only a
		' normal-state position is saved.
		If (Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized) And (Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "VAR_LETFit(Indice)Left", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "VAR_LETFit(Indice)Top", CStr(Me.Top))
		End If
		
		Navigation.Feuille_Visible(90) = False
		' The edit-points highlight is hidden only when the edit-points form is not also open and
		' still needs it.
		If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = False Then
			If VAR_DisplayGraph_EditPoints(Indice).Visible = True Then
				VAR_DisplayGraph_EditPoints(Indice).Visible = False
				' Décharge le highlight
				Dim HoldIndex As Integer = Indice
				' GEN_Efface_GraphEditPoints runs with Indice set to -1. The old value is restored
				' straight after, so code that reads Indice later still sees this form's index.
				Indice = -1
				Call GEN_Efface_GraphEditPoints()
				Indice = HoldIndex 'restore l'état antérieur
			End If
		End If
		
	End Sub
	
	' réglage et validation
	Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
		
        ' The fitted values become the new starting values, and the redraw shows them in the
        ' initial boxes.
        With VAR_LETFit(Indice)
            .E_Initial_SI = .E_SI
            .YMax_Initial_SI = .YMax_SI
            .L_Initial_SI = .L_SI
            .T_Initial_SI = .T_SI
        End With
		Call Actualise_Frames()
	End Sub
	
	Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
		' CYD_Calculate reads only VAR_LETFit, so it runs only when validation has stored every
		' entered value.
		Call Validate_Renamed()
		If Validate_OK Then Call CYD_Calculate()
	End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		Call Validate_Renamed()
	End Sub
	
	
	
	'======================================================================================
	' Actualise le format
	' Variable impactées: LET_Fit_F,T_F,L_F,E_F
	'======================================================================================
	Sub Actualise_Format()
		' The format strings live in each text box's AccessibleDescription. Actualise_Frames
		' writes them there, and this routine copies them back into the record.
		If Indice <> frmIndex Then Exit Sub
		With VAR_LETFit(Indice)
			.E_Initial_F = txtE_Initial.AccessibleDescription
			.YMax_Initial_F = txtYMax_Initial.AccessibleDescription
			.L_Initial_F = txtL_initial.AccessibleDescription
			.T_Initial_F = txtT_initial.AccessibleDescription
			
			.E_F = txtE_final.AccessibleDescription
			.YMax_F = txtYMax_final.AccessibleDescription
			.L_F = txtL_final.AccessibleDescription
			.T_F = txtT_final.AccessibleDescription
		End With
	End Sub
	
	
	' actualise les cadres; affiche les données français ou international
	Sub Actualise_Frames()
		Dim txt_warning As String
		Dim Unit_X As Double
		Dim Unit_Y As Double
		Dim Unit_XShift As Double
		Dim Unit_YShift As Double
		Dim Value As Double
		
		txt_warning = ""
		' Index 0 is never displayed, and a form whose index is no longer current leaves the boxes
		' unchanged.
		If Indice = 0 Then Exit Sub
		If Indice <> frmIndex Then Exit Sub
		
		txt_warning = "error in unit factor, will continue with 1 check the definition of units"
		With VAR_InfoGraph_EditPoints(Indice)
			' A factor that is zero, negative or below 1e-30 would break the scaling. In that case
			' a warning is shown and 1 is used.
			If .UnitXFactor > 0.000000000000000000000000000001 Then
				Unit_X = .UnitXFactor
			Else 
                MsgBox(txt_warning)
				Unit_X = 1
			End If
			If .UnitYFactor > 0.000000000000000000000000000001 Then
				Unit_Y = .UnitYFactor
			Else 
                MsgBox(txt_warning)
				Unit_Y = 1
			End If
			Unit_XShift = .UnitXshift
			Unit_YShift = .UnitYshift
		End With
		
		With VAR_LETFit(Indice)
			If .Complementary Then
				optionComplementary.Checked = True
			Else 
				optionComplementary.Checked = False
			End If
			' Negating CInt of a Boolean turns True (-1) into 1, which is Checked, and False into
			' 0, which is Unchecked.
			checkE_Fit.CheckState = -CInt(.E_Fit)
			checkYMax_Fit.CheckState = -CInt(.YMax_Fit)
			checkL_Fit.CheckState = -CInt(.L_Fit)
			checkT_Fit.CheckState = -CInt(.T_Fit)
			
			Value = .E_SI
			txtE_final.Text = Format(Value, .E_F)
			' This is the inverse of the storage in Validate_Renamed. For example, 0.8 / 0.01 - 0
			' shows 80.
			Value = .YMax_SI / Unit_Y - Unit_YShift
			txtYMax_final.Text = Format(Value, .YMax_F)
			' L and T are multiplied for display, and Validate_Renamed divides the entry by the
			' same factor.
			Value = .L_SI * Unit_X
			txtL_final.Text = Format(Value, .L_F)
			Value = .T_SI * Unit_X
			' termine par t car t est une fonction
			txtT_final.Text = Format(Value, .T_F)
			
			txtE_final.AccessibleDescription = .E_F
			txtYMax_final.AccessibleDescription = .YMax_F
			txtL_final.AccessibleDescription = .L_F
			txtT_final.AccessibleDescription = .T_F
			
			Value = .E_Initial_SI
			txtE_Initial.Text = Format(Value, .E_Initial_F)
			
			' A zero or negative starting YMax is replaced by 1 in the record itself, not only in
			' the text box.
			If .YMax_Initial_SI < 0.000000000000000000000000000001 Then .YMax_Initial_SI = 1
			Value = .YMax_Initial_SI / Unit_Y - Unit_YShift
			txtYMax_Initial.Text = Format(Value, .YMax_Initial_F)
			Value = .L_Initial_SI * Unit_X
			txtL_initial.Text = Format(Value, .L_Initial_F)
			Value = .T_Initial_SI * Unit_X
			txtT_initial.Text = Format(Value, .T_Initial_F)
			
			txtE_Initial.AccessibleDescription = .E_Initial_F
			txtYMax_Initial.AccessibleDescription = .YMax_Initial_F
			txtL_initial.AccessibleDescription = .L_Initial_F
			txtT_initial.AccessibleDescription = .T_Initial_F
			
			checkPositif.CheckState = -CInt(.CT_Positif)
			checkIncreasing.CheckState = -CInt(.CT_Increasing)
		End With
		
	End Sub
	
	' charge les cadres U.S. et calcule la puissance
	Private Sub CYD_Calculate()
		Dim Flag_Valide As Boolean
		
		Flag_Valide = False
		If Indice = 0 Then Exit Sub
		If Indice <> frmIndex Then Exit Sub
		
		With VAR_LETFit(Indice)
			'  vérification de la validité de données LET_Fit
			If System.Math.Abs (.YMax_Initial_SI) < 0.000000000000000000000000000001 Then
				MsgBox("error : Ymax value cannot be zero")
				Exit Sub
			End If
		End With
		
		Navigation.Feuille_Nb = 90
		' Marks the properties entry with the fit type and copies the X range of the edit points
		' into it.
		VAR_InfoProperties(Indice).Analytical_Type = "Kr LET"
		With VAR_EditPoints(Indice)
            VAR_InfoProperties(Indice).LowerX_Values_SI = .LowerX_Values_SI
            VAR_InfoProperties(Indice).LargerX_Values_SI = .LargerX_Values_SI
		End With
		
		' Entries 2 and 3 of VAR_LETFit always receive the range, whatever the current Indice.
		With VAR_LETFit(2)
            .SatMin_SI = VAR_EditPoints(Indice).LowerX_Values_SI
            .SatMax_SI = VAR_EditPoints(Indice).LargerX_Values_SI
		End With
		With VAR_LETFit(3)
			.SatMin_SI = VAR_EditPoints(Indice).LowerX_Values_SI
            .SatMax_SI = VAR_EditPoints(Indice).LargerX_Values_SI
		End With
		
		' Fit_Asked is True only while Select_Moteur runs.
		Navigation.Fit_Asked = True
		Select_Moteur()
		Navigation.Fit_Asked = False
	End Sub
	
	
	' valide les données saisies
	Sub Validate_Renamed()
        Dim Value_HOLD As New Double
        Dim Unit_Y_Factor As New Double
        Dim Unit_X_Factor As New Double
        Dim Unit_X_shift As New Double
        Dim Unit_Y_shift As New Double
        Dim txt_warning As String
        Dim Flag_Valide As Boolean = False
        txt_warning = ""
		' Cleared first, so every early exit or error leaves Calculate blocked.
		Validate_OK = False
		
		' CDbl raises an error on empty or non-numeric text, and the error jumps to ErrorHandler.
		' Fields assigned before the failing box keep their new values. For example, a bad L entry
		' leaves Complementary, E and YMax already updated.
		On Error GoTo ErrorHandler
		If Indice = 0 Then Exit Sub
		If Indice <> frmIndex Then Exit Sub
		' Set before any parsing, so a validation that later fails still marks the data as
		' modified.
		Navigation.Modif = True
		
		txt_warning = "error in unit factor, will continue with 1 check the definition of units"
		
		With VAR_InfoGraph_EditPoints(Indice)
			If .UnitXFactor > 0.000000000000000000000000000001 Then
				Unit_X_Factor = .UnitXFactor
			Else 
				MsgBox(txt_warning)
				Unit_X_Factor = 1
			End If
			If .UnitYFactor > 0.000000000000000000000000000001 Then
				Unit_Y_Factor = .UnitYFactor
			Else 
				MsgBox(txt_warning)
				Unit_Y_Factor = 1
			End If
			Unit_X_shift = .UnitXshift
			Unit_Y_shift = .UnitYshift
		End With
		
		' mise en place des données
		With VAR_LETFit(Indice)
			' initialisation des données LET_Fit
			If optionComplementary.Checked = True Then
				.Complementary = True
			Else 
				.Complementary = False
			End If
			
			' CBool of a CheckState is False only for Unchecked. Checked and Indeterminate both
			' give True.
			.E_Fit = CBool(checkE_Fit.CheckState)
			Value_HOLD = CDbl(txtE_Initial.Text)
			.E_Initial_SI = Value_HOLD
			.YMax_Fit = CBool(checkYMax_Fit.CheckState)
			Value_HOLD = CDbl(txtYMax_Initial.Text)
			' The stored value is UnitYFactor * (entry + UnitYShift), e.g. entry 80, factor 0.01,
			' shift 0 gives 0.8.
			.YMax_Initial_SI = Unit_Y_Factor * (Value_HOLD + Unit_Y_shift)
			' passage en valeur intrinsèque
			.L_Fit = CBool(checkL_Fit.CheckState)
			Value_HOLD = CDbl(txtL_initial.Text)
			' A display length is divided by the X factor. For example, an entry of 50 with factor
			' 1000 stores 0.05, which Actualise_Frames shows again as 50.
			.L_Initial_SI = Value_HOLD / Unit_X_Factor
			' passage en valeur intrinsèque
			.T_Fit = CBool(checkT_Fit.CheckState)
			Value_HOLD = CDbl(txtT_initial.Text)
			.T_Initial_SI = Value_HOLD / Unit_X_Factor
			
			.CT_Positif = CBool(checkPositif.CheckState)
			.CT_Increasing = CBool(checkIncreasing.CheckState)
			.CT_Constraints = False
			' CT_Constraints is True when at least one of the two constraints is ticked.
			If .CT_Positif Or .CT_Increasing Then .CT_Constraints = True
			
		End With
		' mise à jour des cadres
		Call Actualise_Format()
		Call Actualise_Frames()
		Validate_OK = True
		Exit Sub
		
ErrorHandler:  
		' Reached only through the error jump. Validate_OK stays False and the boxes are not
		' redrawn.
		MsgBox("error: missing or nonnumeric data")
		
	End Sub
	
	' prise en compte du focus pour sélectionner tout le texte saisi
	Private Sub txtE_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtE_Initial.Enter
		' ActiveControl is passed rather than eventSender.
		SelectAllText(ActiveControl)
	End Sub
	
	' prise en compte du focus pour sélectionner tout le texte saisi
	Private Sub txtL_initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtL_initial.Enter
		SelectAllText(ActiveControl)
	End Sub
	
	' prise en compte du focus pour sélectionner tout le texte saisi
	Private Sub txtT_initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtT_initial.Enter
		SelectAllText(ActiveControl)
	End Sub

	' prise en compte du focus pour sélectionner tout le texte saisi
	Private Sub txtYMax_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYMax_Initial.Enter
		SelectAllText(ActiveControl)
	End Sub
End Class
