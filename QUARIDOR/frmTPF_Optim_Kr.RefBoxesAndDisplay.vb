' Moves the optimisation settings in TPF_Defaut.TPF_Optim to and from the text boxes of this form:
' Actualise_Frames writes each stored value into its box, formatted with a stored format string,
' and Actualise_Format copies those format strings back from the boxes. Each box's
' AccessibleDescription holds its format string, so the two methods only agree if Actualise_Frames
' has filled those properties first. Which group of boxes is handled depends on
' VAR_InfoProperties(2).Analytical_Type. While Actualise_Frames runs,
' GEN_Defaut.Navigation.Flag_ActualiseFrames is True, and every Validating handler here returns at
' once while it is set. Option Compare Text makes all the string tests below ignore case.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports QUARIDOR.GEN_Declaration

Partial Friend Class frmTPF_Optim_Kr
	Inherits System.Windows.Forms.Form
#Region "Evenements Graphiques -> Actions sur variables"
	
#Region "TextBox"


	

	''' <summary>
	''' Validating handler for the reference KrMax initial box; it follows the same
	''' guard-then-validate pattern as the other Validating handlers below.
	''' </summary>
	Private Sub txtRef_KrMax_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRef_KrMax_Initial.Validating
		' Flag_ActualiseFrames is True only between the start and end of Actualise_Frames, so a
		' Validating event raised while the form is being filled does not run Validate_Renamed on
		' half-written boxes.
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		' Validation is delegated to Validate_Renamed, which takes no arguments; every box's
		' handler makes the identical call, so the edited box is not passed in.
		Validate_Renamed()
		
	End Sub

	''' <summary>
	''' On entering the box all its text is selected, so typing replaces the whole value;
	''' SelectAllText is given Me.ActiveControl rather than eventSender.
	''' </summary>
	Private Sub txtRef_LET_E_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRef_LET_E_Initial.Enter
		SelectAllText(Me.ActiveControl)

	End Sub

	''' <summary>
	''' Each Initial box in the LET, modified Power and Power groups has an Enter handler that
	''' selects its text and a Validating handler with the same flag guard and Validate_Renamed
	''' call.
	''' </summary>
	Private Sub txtRef_LET_E_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRef_LET_E_Initial.Validating
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()

	End Sub

	Private Sub txtRef_LET_L_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRef_LET_L_Initial.Enter
		SelectAllText(Me.ActiveControl)

	End Sub

	''' <summary>
	''' Same guarded validation as above, here for the LET L initial box.
	''' </summary>
	Private Sub txtRef_LET_L_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRef_LET_L_Initial.Validating
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()

	End Sub

	Private Sub txtRef_LET_T_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRef_LET_T_Initial.Enter
		SelectAllText(Me.ActiveControl)

	End Sub

	Private Sub txtRef_LET_T_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRef_LET_T_Initial.Validating
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()

	End Sub

	''' <summary>
	''' Modified Power alpha initial box; the H and V boxes that follow use the same Enter and
	''' Validating pair.
	''' </summary>
	Private Sub txtRef_ModPower_Alpha_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRef_ModPower_Alpha_Initial.Enter
		SelectAllText(Me.ActiveControl)

	End Sub

	Private Sub txtRef_ModPower_Alpha_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRef_ModPower_Alpha_Initial.Validating
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()

	End Sub

	Private Sub txtRef_ModPower_H_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRef_ModPower_H_Initial.Enter
		SelectAllText(Me.ActiveControl)

	End Sub

	Private Sub txtRef_ModPower_H_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRef_ModPower_H_Initial.Validating
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()

	End Sub

	Private Sub txtRef_ModPower_V_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRef_ModPower_V_Initial.Enter
		SelectAllText(Me.ActiveControl)

	End Sub

	Private Sub txtRef_ModPower_V_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRef_ModPower_V_Initial.Validating
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()

	End Sub

	''' <summary>
	''' Power alpha initial box; like the others, its validation is skipped while the frames are
	''' being refreshed.
	''' </summary>
	Private Sub txtRef_Power_Alpha_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRef_Power_Alpha_Initial.Enter
		SelectAllText(Me.ActiveControl)

	End Sub

	Private Sub txtRef_Power_Alpha_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRef_Power_Alpha_Initial.Validating
		If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()

	End Sub

#End Region
	
#End Region
	
#Region "Evenements Principaux -> Formats & Initialisations"
	''' <summary>
	''' Reads each relevant box's AccessibleDescription back into the matching *_F format field of
	''' TPF_Defaut.TPF_Optim, which is the reverse of what Actualise_Frames does. The KrMax formats
	''' are copied only for the power, modified Power and LET types, while all sixteen custom bound
	''' formats are copied for every type.
	''' </summary>
	Public Sub Actualise_Format()
		
		' Loop index over the 16 custom bound rows, TextLowValue(0..15) and TextUpValue(0..15).
		Dim K As Integer
		
		With TPF_Defaut.TPF_Optim
			
			' Normalises the type name so that a stored "LET" is rewritten as "Kr LET" before the
			' Select Case. Because Option Compare Text is on, "let" or "Let" are rewritten too.
			If VAR_InfoProperties(2).Analytical_Type = "LET" Then VAR_InfoProperties(2).Analytical_Type = "Kr LET"
			
            ' With Option Compare Text this Select Case ignores case, so for example "Power" or
            ' "POWER" still reaches the "power" branch.
            Select Case VAR_InfoProperties(2).Analytical_Type
                ' For splines and linear there are no parameter boxes here, so no format is read
                ' and the stored *_F fields keep their previous values.
                Case "splines", "linear"
                ' Power type: copies the KrMax and Power alpha formats, four boxes each (Ref and
                ' NonRef, Initial and Final).
                Case "power"
                    .Ref_KrMax_Initial_F = txtRef_KrMax_Initial.AccessibleDescription
                    .Ref_KrMax_Final_F = txtRef_KrMax_Final.AccessibleDescription
                    .NonRef_KrMax_Initial_F = txtNonRef_KrMax_Initial.AccessibleDescription
                    .NonRef_KrMax_Final_F = txtNonRef_KrMax_Final.AccessibleDescription
			
                    .Ref_Power_Alpha_Initial_F = txtRef_Power_Alpha_Initial.AccessibleDescription
                    .Ref_Power_Alpha_Final_F = txtRef_Power_Alpha_Final.AccessibleDescription
                    .NonRef_Power_Alpha_Initial_F = txtNonRef_Power_Alpha_Initial.AccessibleDescription
                    .NonRef_Power_Alpha_Final_F = txtNonRef_Power_Alpha_Final.AccessibleDescription
                ' Modified Power type: copies the KrMax formats plus the alpha, H and V formats,
                ' each as the Ref/NonRef and Initial/Final quartet.
                Case "modified Power"
                    .Ref_KrMax_Initial_F = txtRef_KrMax_Initial.AccessibleDescription
                    .Ref_KrMax_Final_F = txtRef_KrMax_Final.AccessibleDescription
                    .NonRef_KrMax_Initial_F = txtNonRef_KrMax_Initial.AccessibleDescription
                    .NonRef_KrMax_Final_F = txtNonRef_KrMax_Final.AccessibleDescription
			
                    .Ref_ModPower_Alpha_Initial_F = txtRef_ModPower_Alpha_Initial.AccessibleDescription
                    .Ref_ModPower_Alpha_Final_F = txtRef_ModPower_Alpha_Final.AccessibleDescription
                    .NonRef_ModPower_Alpha_Initial_F = txtNonRef_ModPower_Alpha_Initial.AccessibleDescription
                    .NonRef_ModPower_Alpha_Final_F = txtNonRef_ModPower_Alpha_Final.AccessibleDescription
			
                    .Ref_ModPower_H_Initial_F = txtRef_ModPower_H_Initial.AccessibleDescription
                    .Ref_ModPower_H_Final_F = txtRef_ModPower_H_Final.AccessibleDescription
                    .NonRef_ModPower_H_Initial_F = txtNonRef_ModPower_H_Initial.AccessibleDescription
                    .NonRef_ModPower_H_Final_F = txtNonRef_ModPower_H_Final.AccessibleDescription
			
                    .Ref_ModPower_V_Initial_F = txtRef_ModPower_V_Initial.AccessibleDescription
                    .Ref_ModPower_V_Final_F = txtRef_ModPower_V_Final.AccessibleDescription
                    .NonRef_ModPower_V_Initial_F = txtNonRef_ModPower_V_Initial.AccessibleDescription
                    .NonRef_ModPower_V_Final_F = txtNonRef_ModPower_V_Final.AccessibleDescription
                ' LET type: copies the KrMax formats plus the L, E and T formats, in the same
                ' quartet layout as the modified Power branch.
                Case "LET", "Kr LET"
                    .Ref_KrMax_Initial_F = txtRef_KrMax_Initial.AccessibleDescription
                    .Ref_KrMax_Final_F = txtRef_KrMax_Final.AccessibleDescription
                    .NonRef_KrMax_Initial_F = txtNonRef_KrMax_Initial.AccessibleDescription
                    .NonRef_KrMax_Final_F = txtNonRef_KrMax_Final.AccessibleDescription
			
                    .Ref_LET_L_Initial_F = txtRef_LET_L_Initial.AccessibleDescription
                    .Ref_LET_L_Final_F = txtRef_LET_L_Final.AccessibleDescription
                    .NonRef_LET_L_Initial_F = txtNonRef_LET_L_Initial.AccessibleDescription
                    .NonRef_LET_L_Final_F = txtNonRef_LET_L_Final.AccessibleDescription
			
                    .Ref_LET_E_Initial_F = txtRef_LET_E_Initial.AccessibleDescription
                    .Ref_LET_E_Final_F = txtRef_LET_E_Final.AccessibleDescription
                    .NonRef_LET_E_Initial_F = txtNonRef_LET_E_Initial.AccessibleDescription
                    .NonRef_LET_E_Final_F = txtNonRef_LET_E_Final.AccessibleDescription
			
                    .Ref_LET_T_Initial_F = txtRef_LET_T_Initial.AccessibleDescription
                    .Ref_LET_T_Final_F = txtRef_LET_T_Final.AccessibleDescription
                    .NonRef_LET_T_Initial_F = txtNonRef_LET_T_Initial.AccessibleDescription
                    .NonRef_LET_T_Final_F = txtNonRef_LET_T_Final.AccessibleDescription
            End Select
			
			' Row K of the custom bounds maps to index K + 3 of Low_Customized_F and
			' Up_Customized_F, so rows 0 to 15 fill indexes 3 to 18. All 16 rows are copied here
			' even for rows that Actualise_Frames did not refresh for the current type.
			For K = 0 To 15
				.Low_Customized_F(K + 3) = TextLowValue(K).AccessibleDescription
				.Up_Customized_F(K + 3) = TextUpValue(K).AccessibleDescription
			Next 
		End With
		
	End Sub
	
	''' <summary>
	''' Fills the form from TPF_Defaut.TPF_Optim by writing each value through VB Format with its
	''' stored format string, then storing that format string in the box's AccessibleDescription so
	''' that Actualise_Format can read it back. For example, a value of 0.5 with a format of "0.00"
	''' shows as "0.50".
	''' </summary>
	Public Sub Actualise_Frames()
		
        ' Raised first and lowered only as the last statement, so every Validating handler above
        ' is suppressed for the whole refresh.
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True
        Dim K As Integer
		
        ' VB's CInt(True) is -1, so Abs turns a visible graph into 1 (Checked) and a hidden one
        ' into 0 (Unchecked).
        checkGraphKr.CheckState = Abs(CInt(GEN_Defaut.VAR_DisplayGraph_XY(4).Visible))
		
		
		With TPF_Defaut.TPF_Optim
			
			' Placement runs before any value is written, so the boxes are laid out before their
			' text and TabStop are set.
			Call Actualise_Placement_Control()
			
			
			For K = 0 To 15
				' With Option Strict Off the CheckState converts to Boolean: Unchecked (0) gives
				' False, while Checked (1) and Indeterminate (2) give True. The bound boxes can be
				' tabbed to only when the display-bounds box is not unchecked.
				TextLowValue(K).TabStop = checkDisplayBounds.CheckState
				TextUpValue(K).TabStop = checkDisplayBounds.CheckState
			Next 
			
			'''''''''''''''''''''''''''''''''''''
			'Ref KrMax : Valeur et Format
            checkRef_KrMax_Fit.CheckState = -CInt(.Ref_KrMax_Fit)
			' The frame captions take the current fluid names, so they change whenever RefFluid or
			' NonRefFluid change.
			frameKrMaxRef.Text = RefFluid.Name & " Kr Max"
			
			'Limite Inferieure
			txtRef_KrMax_Initial.Text = VB.Strings.Format(.Ref_KrMax_Initial_SI, .Ref_KrMax_Initial_F)
			' The format string is kept on the box itself; Actualise_Format later copies this
			' property back into Ref_KrMax_Initial_F.
			txtRef_KrMax_Initial.AccessibleDescription = .Ref_KrMax_Initial_F
			'Limite Superieure
			txtRef_KrMax_Final.Text = VB.Strings.Format(.Ref_KrMax_Final_SI, .Ref_KrMax_Final_F)
			txtRef_KrMax_Final.AccessibleDescription = .Ref_KrMax_Final_F
			
			'''''''''''''''''''''''''''''''''''''
			'NonRef KrMax : Valeur et Format
            checkNonRef_KrMax_Fit.CheckState = -CInt(.NonRef_KrMax_Fit)
			' KrMax boxes for both fluids are filled for every analytical type, including splines
			' and linear.
			frameKrMaxNonRef.Text = NonRefFluid.Name & " Kr Max"
			
			'Limite Inferieure
			txtNonRef_KrMax_Initial.Text = VB.Strings.Format(.NonRef_KrMax_Initial_SI, .NonRef_KrMax_Initial_F)
			txtNonRef_KrMax_Initial.AccessibleDescription = .NonRef_KrMax_Initial_F
			'Limite Supeieure
			txtNonRef_KrMax_Final.Text = VB.Strings.Format(.NonRef_KrMax_Final_SI, .NonRef_KrMax_Final_F)
			txtNonRef_KrMax_Final.AccessibleDescription = .NonRef_KrMax_Final_F
			
			' Same LET to Kr LET normalisation as in Actualise_Format, so both methods branch on
			' the same name.
			If VAR_InfoProperties(2).Analytical_Type = "LET" Then VAR_InfoProperties(2).Analytical_Type = "Kr LET"
			
            Select Case VAR_InfoProperties(2).Analytical_Type
                ' Nothing is written for splines or linear, so the type-specific boxes and custom
                ' bound rows keep whatever text they already showed.
                Case "splines", "linear"
                Case "power"
                    '''''''''''''''''''''''''''''''''''''
                    'Ref Power Alpha : Valeur et Format
                    'Nom du fluide
                    lblRef_Power.Text = RefFluid.Name
                    ' For a Boolean flag, CInt(True) is -1, so negating it gives 1 (Checked);
                    ' False gives 0 (Unchecked). The same conversion is used for every Fit
                    ' checkbox below.
                    checkRef_Power_Alpha_Fit.CheckState = -CInt(.Ref_Power_Alpha_Fit)
			
                    'Limite Inferieure
                    txtRef_Power_Alpha_Initial.Text = VB.Strings.Format(.Ref_Power_Alpha_Initial_SI, .Ref_Power_Alpha_Initial_F)
                    ' The AccessibleDescription is written right after the Text, so the value
                    ' shown and the format it was shown with stay in step.
                    txtRef_Power_Alpha_Initial.AccessibleDescription = .Ref_Power_Alpha_Initial_F
                    'Limite Superieure
                    txtRef_Power_Alpha_Final.Text = VB.Strings.Format(.Ref_Power_Alpha_Final_SI, .Ref_Power_Alpha_Final_F)
                    txtRef_Power_Alpha_Final.AccessibleDescription = .Ref_Power_Alpha_Final_F
			
			
                    '''''''''''''''''''''''''''''''''''''
                    'NonRef Power : Valeur et Format
                    'Nom du fluide
                    lblNonRef_Power.Text = NonRefFluid.Name
                    checkNonRef_Power_Alpha_Fit.CheckState = -CInt(.NonRef_Power_Alpha_Fit)
			
                    'Limite Inferieure
                    txtNonRef_Power_Alpha_Initial.Text = VB.Strings.Format(.NonRef_Power_Alpha_Initial_SI, .NonRef_Power_Alpha_Initial_F)
                    txtNonRef_Power_Alpha_Initial.AccessibleDescription = .NonRef_Power_Alpha_Initial_F
                    'Limite Supeieure
                    txtNonRef_Power_Alpha_Final.Text = VB.Strings.Format(.NonRef_Power_Alpha_Final_SI, .NonRef_Power_Alpha_Final_F)
                    txtNonRef_Power_Alpha_Final.AccessibleDescription = .NonRef_Power_Alpha_Final_F
			
                    'Valeurs limites pour les variables Customisees
                    For K = 0 To 3
                        'Position de la borne Inferieure
                        TextLowValue(K).Text = VB.Strings.Format(.Low_Customized(K + 3), .Low_Customized_F(K + 3))
                        ' Power refreshes custom bound rows 0 to 3 only, which are array indexes 3
                        ' to 6, since row K maps to index K + 3.
                        TextLowValue(K).AccessibleDescription = .Low_Customized_F(K + 3)
                        'Position de la borne Supeieure
                        TextUpValue(K).Text = VB.Strings.Format(.Up_Customized(K + 3), .Up_Customized_F(K + 3))
                        TextUpValue(K).AccessibleDescription = .Up_Customized_F(K + 3)
                    Next 
                ' Modified Power refreshes the alpha, H and V quartets for both fluids, then two
                ' separate ranges of custom bound rows.
                Case "modified Power"
                    '''''''''''''''''''''''''''''''''''''
                    'Ref Modified Power : Valeur et Format
                    'Nom du fluide
                    lblRef_ModPower.Text = RefFluid.Name
                    ' The Ref_ModPower alpha, H and V blocks each set lblRef_ModPower to the same
                    ' fluid name, so the label ends up as RefFluid.Name whichever block runs last.
                    checkRef_ModPower_Alpha_Fit.CheckState = -CInt(.Ref_ModPower_Alpha_Fit)

                    'Limite Inferieure
                    txtRef_ModPower_Alpha_Initial.Text = VB.Strings.Format(.Ref_ModPower_Alpha_Initial_SI, .Ref_ModPower_Alpha_Initial_F)
                    txtRef_ModPower_Alpha_Initial.AccessibleDescription = .Ref_ModPower_Alpha_Initial_F
                    'Limite Superieure
                    txtRef_ModPower_Alpha_Final.Text = VB.Strings.Format(.Ref_ModPower_Alpha_Final_SI, .Ref_ModPower_Alpha_Final_F)
                    txtRef_ModPower_Alpha_Final.AccessibleDescription = .Ref_ModPower_Alpha_Final_F


                    '''''''''''''''''''''''''''''''''''''
                    'NonRef Modified Power : Valeur et Format
                    'Nom du fluide
                    lblNonRef_ModPower.Text = NonRefFluid.Name
                    checkNonRef_ModPower_Alpha_Fit.CheckState = -CInt(.NonRef_ModPower_Alpha_Fit)

                    'Limite Inferieure
                    txtNonRef_ModPower_Alpha_Initial.Text = VB.Strings.Format(.NonRef_ModPower_Alpha_Initial_SI, .NonRef_ModPower_Alpha_Initial_F)
                    txtNonRef_ModPower_Alpha_Initial.AccessibleDescription = .NonRef_ModPower_Alpha_Initial_F
                    'Limite Supeieure
                    txtNonRef_ModPower_Alpha_Final.Text = VB.Strings.Format(.NonRef_ModPower_Alpha_Final_SI, .NonRef_ModPower_Alpha_Final_F)
                    txtNonRef_ModPower_Alpha_Final.AccessibleDescription = .NonRef_ModPower_Alpha_Final_F


                    '''''''''''''''''''''''''''''''''''''
                    'Ref H : Valeur et Format
                    'Nom du fluide
                    lblRef_ModPower.Text = RefFluid.Name
                    ' H fit checkbox, converted the same way as the alpha one: True gives Checked
                    ' and False gives Unchecked.
                    checkRef_ModPower_H_Fit.CheckState = -CInt(.Ref_ModPower_H_Fit)

                    'Limite Inferieure
                    txtRef_ModPower_H_Initial.Text = VB.Strings.Format(.Ref_ModPower_H_Initial_SI, .Ref_ModPower_H_Initial_F)
                    txtRef_ModPower_H_Initial.AccessibleDescription = .Ref_ModPower_H_Initial_F
                    'Limite Superieure
                    txtRef_ModPower_H_Final.Text = VB.Strings.Format(.Ref_ModPower_H_Final_SI, .Ref_ModPower_H_Final_F)
                    txtRef_ModPower_H_Final.AccessibleDescription = .Ref_ModPower_H_Final_F


                    '''''''''''''''''''''''''''''''''''''
                    'NonRef H : Valeur et Format
                    'Nom du fluide
                    lblNonRef_ModPower.Text = NonRefFluid.Name
                    checkNonRef_ModPower_H_Fit.CheckState = -CInt(.NonRef_ModPower_H_Fit)

                    'Limite Inferieure
                    txtNonRef_ModPower_H_Initial.Text = VB.Strings.Format(.NonRef_ModPower_H_Initial_SI, .NonRef_ModPower_H_Initial_F)
                    txtNonRef_ModPower_H_Initial.AccessibleDescription = .NonRef_ModPower_H_Initial_F
                    'Limite Supeieure
                    txtNonRef_ModPower_H_Final.Text = VB.Strings.Format(.NonRef_ModPower_H_Final_SI, .NonRef_ModPower_H_Final_F)
                    txtNonRef_ModPower_H_Final.AccessibleDescription = .NonRef_ModPower_H_Final_F

                    '''''''''''''''''''''''''''''''''''''
                    'Ref V : Valeur et Format
                    'Nom du fluide
                    lblRef_ModPower.Text = RefFluid.Name
                    checkRef_ModPower_V_Fit.CheckState = -CInt(.Ref_ModPower_V_Fit)

                    'Limite Inferieure
                    txtRef_ModPower_V_Initial.Text = VB.Strings.Format(.Ref_ModPower_V_Initial_SI, .Ref_ModPower_V_Initial_F)
                    txtRef_ModPower_V_Initial.AccessibleDescription = .Ref_ModPower_V_Initial_F
                    'Limite Superieure
                    txtRef_ModPower_V_Final.Text = VB.Strings.Format(.Ref_ModPower_V_Final_SI, .Ref_ModPower_V_Final_F)
                    txtRef_ModPower_V_Final.AccessibleDescription = .Ref_ModPower_V_Final_F


                    '''''''''''''''''''''''''''''''''''''
                    'NonRef V : Valeur et Format
                    'Nom du fluide
                    lblNonRef_ModPower.Text = NonRefFluid.Name
                    checkNonRef_ModPower_V_Fit.CheckState = -CInt(.NonRef_ModPower_V_Fit)

                    'Limite Inferieure
                    txtNonRef_ModPower_V_Initial.Text = VB.Strings.Format(.NonRef_ModPower_V_Initial_SI, .NonRef_ModPower_V_Initial_F)
                    txtNonRef_ModPower_V_Initial.AccessibleDescription = .NonRef_ModPower_V_Initial_F
                    'Limite Supeieure
                    txtNonRef_ModPower_V_Final.Text = VB.Strings.Format(.NonRef_ModPower_V_Final_SI, .NonRef_ModPower_V_Final_F)
                    txtNonRef_ModPower_V_Final.AccessibleDescription = .NonRef_ModPower_V_Final_F

                    'Valeurs limites pour les variables Customisees
                    For K = 0 To 1
                        'Position de la borne Inferieure
                        TextLowValue(K).Text = VB.Strings.Format(.Low_Customized(K + 3), .Low_Customized_F(K + 3))
                        ' Rows 0 and 1 are shared with the LET branch; with the K + 3 mapping they
                        ' are indexes 3 and 4.
                        TextLowValue(K).AccessibleDescription = .Low_Customized_F(K + 3)
                        'Position de la borne Supeieure
                        TextUpValue(K).Text = VB.Strings.Format(.Up_Customized(K + 3), .Up_Customized_F(K + 3))
                        TextUpValue(K).AccessibleDescription = .Up_Customized_F(K + 3)
                    Next 

                    'Valeurs limites pour les variables Customisees
                    For K = 4 To 9
                        'Position de la borne Inferieure
                        TextLowValue(K).Text = VB.Strings.Format(.Low_Customized(K + 3), .Low_Customized_F(K + 3))
                        ' Rows 4 to 9 map to indexes 7 to 12; rows 2 and 3, which the power branch
                        ' uses, are left as they are.
                        TextLowValue(K).AccessibleDescription = .Low_Customized_F(K + 3)
                        'Position de la borne Supeieure
                        TextUpValue(K).Text = VB.Strings.Format(.Up_Customized(K + 3), .Up_Customized_F(K + 3))
                        TextUpValue(K).AccessibleDescription = .Up_Customized_F(K + 3)
                    Next 
                ' LET (normalised to Kr LET above) refreshes the L, E and T quartets for both
                ' fluids and then its own custom bound rows.
                Case "LET", "Kr LET"
                    '''''''''''''''''''''''''''''''''''''
                    'Ref L : Valeur et Format
                    'Nom du fluide
                    lblRef_LET.Text = RefFluid.Name
                    checkRef_LET_L_Fit.CheckState = -CInt(.Ref_LET_L_Fit)

                    'Limite Inferieure
                    txtRef_LET_L_Initial.Text = VB.Strings.Format(.Ref_LET_L_Initial_SI, .Ref_LET_L_Initial_F)
                    txtRef_LET_L_Initial.AccessibleDescription = .Ref_LET_L_Initial_F
                    'Limite Superieure
                    txtRef_LET_L_Final.Text = VB.Strings.Format(.Ref_LET_L_Final_SI, .Ref_LET_L_Final_F)
                    txtRef_LET_L_Final.AccessibleDescription = .Ref_LET_L_Final_F


                    '''''''''''''''''''''''''''''''''''''
                    'NonRef L : Valeur et Format
                    'Nom du fluide
                    lblNonRef_LET.Text = NonRefFluid.Name
                    checkNonRef_LET_L_Fit.CheckState = -CInt(.NonRef_LET_L_Fit)

                    'Limite Inferieure
                    txtNonRef_LET_L_Initial.Text = VB.Strings.Format(.NonRef_LET_L_Initial_SI, .NonRef_LET_L_Initial_F)
                    txtNonRef_LET_L_Initial.AccessibleDescription = .NonRef_LET_L_Initial_F
                    'Limite Supeieure
                    txtNonRef_LET_L_Final.Text = VB.Strings.Format(.NonRef_LET_L_Final_SI, .NonRef_LET_L_Final_F)
                    txtNonRef_LET_L_Final.AccessibleDescription = .NonRef_LET_L_Final_F

                    '''''''''''''''''''''''''''''''''''''
                    'Ref LET_E : Valeur et Format
                    'Nom du fluide
                    lblRef_LET.Text = RefFluid.Name
                    checkRef_LET_E_Fit.CheckState = -CInt(.Ref_LET_E_Fit)

                    'Limite Inferieure
                    txtRef_LET_E_Initial.Text = VB.Strings.Format(.Ref_LET_E_Initial_SI, .Ref_LET_E_Initial_F)
                    txtRef_LET_E_Initial.AccessibleDescription = .Ref_LET_E_Initial_F
                    'Limite Superieure
                    txtRef_LET_E_Final.Text = VB.Strings.Format(.Ref_LET_E_Final_SI, .Ref_LET_E_Final_F)
                    txtRef_LET_E_Final.AccessibleDescription = .Ref_LET_E_Final_F


                    '''''''''''''''''''''''''''''''''''''
                    'NonRef LET_E : Valeur et Format
                    'Nom du fluide
                    lblNonRef_LET.Text = NonRefFluid.Name
                    checkNonRef_LET_E_Fit.CheckState = -CInt(.NonRef_LET_E_Fit)

                    'Limite Inferieure
                    txtNonRef_LET_E_Initial.Text = VB.Strings.Format(.NonRef_LET_E_Initial_SI, .NonRef_LET_E_Initial_F)
                    txtNonRef_LET_E_Initial.AccessibleDescription = .NonRef_LET_E_Initial_F
                    'Limite Supeieure
                    txtNonRef_LET_E_Final.Text = VB.Strings.Format(.NonRef_LET_E_Final_SI, .NonRef_LET_E_Final_F)
                    txtNonRef_LET_E_Final.AccessibleDescription = .NonRef_LET_E_Final_F


                    '''''''''''''''''''''''''''''''''''''
                    'Ref LET_T : Valeur et Format
                    'Nom du fluide
                    lblRef_LET.Text = RefFluid.Name
                    checkRef_LET_T_Fit.CheckState = -CInt(.Ref_LET_T_Fit)

                    'Limite Inferieure
                    txtRef_LET_T_Initial.Text = VB.Strings.Format(.Ref_LET_T_Initial_SI, .Ref_LET_T_Initial_F)
                    txtRef_LET_T_Initial.AccessibleDescription = .Ref_LET_T_Initial_F
                    'Limite Superieure
                    txtRef_LET_T_Final.Text = VB.Strings.Format(.Ref_LET_T_Final_SI, .Ref_LET_T_Final_F)
                    txtRef_LET_T_Final.AccessibleDescription = .Ref_LET_T_Final_F


                    '''''''''''''''''''''''''''''''''''''
                    'NonRef LET_T : Valeur et Format
                    'Nom du fluide
                    lblNonRef_LET.Text = NonRefFluid.Name
                    checkNonRef_LET_T_Fit.CheckState = -CInt(.NonRef_LET_T_Fit)

                    'Limite Inferieure
                    txtNonRef_LET_T_Initial.Text = VB.Strings.Format(.NonRef_LET_T_Initial_SI, .NonRef_LET_T_Initial_F)
                    txtNonRef_LET_T_Initial.AccessibleDescription = .NonRef_LET_T_Initial_F
                    'Limite Supeieure
                    txtNonRef_LET_T_Final.Text = VB.Strings.Format(.NonRef_LET_T_Final_SI, .NonRef_LET_T_Final_F)
                    txtNonRef_LET_T_Final.AccessibleDescription = .NonRef_LET_T_Final_F


                    'Valeurs limites pour les variables Customisees
                    For K = 0 To 1
                        'Position de la borne Inferieure
                        TextLowValue(K).Text = VB.Strings.Format(.Low_Customized(K + 3), .Low_Customized_F(K + 3))
                        ' Rows 0 and 1 again map to indexes 3 and 4, the same two rows filled by
                        ' the modified Power branch.
                        TextLowValue(K).AccessibleDescription = .Low_Customized_F(K + 3)
                        'Position de la borne Supeieure
                        TextUpValue(K).Text = VB.Strings.Format(.Up_Customized(K + 3), .Up_Customized_F(K + 3))
                        TextUpValue(K).AccessibleDescription = .Up_Customized_F(K + 3)
                    Next 

                    'Valeurs limites pour les variables Customisees
                    For K = 10 To 15
                        'Position de la borne Inferieure
                        TextLowValue(K).Text = VB.Strings.Format(.Low_Customized(K + 3), .Low_Customized_F(K + 3))
                        ' Rows 10 to 15 map to indexes 13 to 18, the highest slots that
                        ' Actualise_Format copies back.
                        TextLowValue(K).AccessibleDescription = .Low_Customized_F(K + 3)
                        'Position de la borne Supeieure
                        TextUpValue(K).Text = VB.Strings.Format(.Up_Customized(K + 3), .Up_Customized_F(K + 3))
                        TextUpValue(K).AccessibleDescription = .Up_Customized_F(K + 3)
                    Next 
            End Select
			
			
			'Fonction d'optimisation choisie
			checkKrPositif.CheckState = -CInt(.Kr_Positif)
			' These two checkboxes are set for every analytical type, after the type-specific
			' branch, using the same -CInt conversion.
			checkKrMonotonous.CheckState = -CInt(.Kr_Monotonous)
		End With
		
		' Lowered only after every box is written, so validation runs again on later user edits.
		' This flag is shared through GEN_Defaut.Navigation, so it must end up False for the
		' handlers above to work.
		GEN_Defaut.Navigation.Flag_ActualiseFrames = False
		
	End Sub
#End Region
End Class
