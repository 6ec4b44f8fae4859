' Keeps the LET fit record VAR_Pc_LETFit(Indice) and this dialog in step, in both directions.
' Actualise_Frames writes the record into the check boxes and text boxes, turning SI values into
' display units with the graph's X/Y factor and shift. Validate_Renamed reads the boxes back into
' SI, stores each value as both initial and current, then calls Actualise_Frames to redisplay.
' Pre_Fit_Pc_LET checks the initial values against sign and order rules for the selected curve
' type before a fit. Calculate_Sws_SI, run at the end of each refresh, finds Sws by bisection on
' CalculationSws and stores -1 when no value is found.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.GEN_Fonctions
Imports QUARIDOR.GEN_Defaut

Partial Friend Class frmGEN_Fit_PcLET
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Refreshes every control from the stored record; does nothing unless Indice is non-zero and
	''' equal to frmIndex.
	''' </summary>
	Public Sub Actualise_Frames()
		
		Dim factor_unitX As Double
		Dim Shift_UnitX As Double
		Dim Factor_UnitY As Double
		Dim Shift_UnitY As Double
		Dim Message As String
        Dim Factor As Double

        Message = ""

        If Indice = 0 Then
            Exit Sub
        End If
        If Indice <> frmIndex Then
            Exit Sub
        End If
		' Stays True while the controls are written and is reset to False just before
		' Actualise_Check_Box runs.
		Navigation.Flag_ActualiseFrames = True

		Message = "error in unit factor, will continue with 1 check" & " the definition of units"
        With VAR_InfoGraph_EditPoints(Indice)
            ' A factor of zero or below would break the division used for display. It falls back
            ' to 1 with a message, so two bad factors give two message boxes.
            If .UnitXFactor > 1.0E-30 Then
                factor_unitX = .UnitXFactor
            Else
                MsgBox(Message)
                factor_unitX = 1
            End If
            If .UnitYFactor > 1.0E-30 Then
                Factor_UnitY = .UnitYFactor
            Else
                MsgBox(Message)
                Factor_UnitY = 1
            End If
            Shift_UnitX = .UnitXshift
            Shift_UnitY = .UnitYshift
        End With
		
		With VAR_Pc_LETFit(Indice)
			' When both initial saturation bounds are 0, they are seeded from the edit-point X
			' range, widened by 0.1% on each side. For example, a range of 0.2..0.8 gives 0.1998
			' and 0.8008. The seeds are copied to VAR_InfoProperties and Flag_Valeurs_Defaut is
			' set.
			If System.Math.Abs(.Satmax_Initial_SI) + System.Math.Abs(.Satmin_Initial_SI) = 0 Then
				.Satmin_Initial_SI = VAR_EditPoints(Indice).LowerX_Values_SI * (1 - 0.001)
				.Satmax_Initial_SI = VAR_EditPoints(Indice).LargerX_Values_SI * (1 + 0.001)
				VAR_InfoProperties(Indice).LowerX_Values_SI = .Satmin_Initial_SI
				VAR_InfoProperties(Indice).LargerX_Values_SI = .Satmax_Initial_SI
				Flag_Valeurs_Defaut = True
			End If


			' Option Compare Text makes these LET_Type comparisons ignore case, so "Imbibition"
			' also matches.
			optionLET_PrimaryDrainage.Checked = (.LET_Type = "primary_drainage")
			optionLET_Imbibition.Checked = (.LET_Type = "imbibition")
			optionLET_SecondaryDrainage.Checked = (.LET_Type = "secondary_drainage")

			Pict_Equ_PD.Visible = (.LET_Type = "primary_drainage")
			Pict_Equ_SI.Visible = (.LET_Type = "imbibition")
			Pict_Equ_SD.Visible = (.LET_Type = "secondary_drainage")

			Pict_Equ_PD.Left = 12
			Pict_Equ_PD.Top = 203

			Pict_Equ_SI.Left = 12
			Pict_Equ_SI.Top = 203

			Pict_Equ_SD.Left = 12
			Pict_Equ_SD.Top = 203

			' Primary drainage clears the fit flags for spontaneous L/E/T and Pmin, so they cannot
			' stay selected for fitting. It also disables their frames and the Sws frame and
			' blanks Sws. Other types re-enable these frames but leave the flags as stored.
			Select Case .LET_Type
			    Case "primary_drainage"
                    .Spontaneous_L_Fit = False
                    .Spontaneous_E_Fit = False
                    .Spontaneous_T_Fit = False
                    .Pmin_Fit = False
                    FramePcLET_LSpontaneous.Enabled = False
                    FramePcLET_ESpontaneous.Enabled = False
                    FramePcLET_TSpontaneous.Enabled = False
                    FramePcLET_PMin.Enabled = False
                    FramePcLET_Sws.Enabled = False
                    TextPcLET_Sws.Text = ""

                Case Else
                    FramePcLET_LSpontaneous.Enabled = True
                    FramePcLET_ESpontaneous.Enabled = True
                    FramePcLET_TSpontaneous.Enabled = True
                    FramePcLET_PMin.Enabled = True
                    FramePcLET_Sws.Enabled = True
            End Select
            ' A Boolean True converts to -1, so negating it gives 1 (Checked), and False gives 0
            ' (Unchecked).
            CheckPcLET_Smin_Fit.CheckState = -CInt(.Satmin_Fit)
            ' Display value = SI / factor - shift, the inverse of the conversion in
            ' Validate_Renamed. With SI 0.25, factor 0.01 and shift 0, the box shows 25.
            Factor = .Satmin_SI / factor_unitX - Shift_UnitX
            txtPcLET_Smin_Final.Text = VB.Format(Factor, .Satmin_Final_F)
            ' The format string used for the value is also kept in the box's
            ' AccessibleDescription.
            txtPcLET_Smin_Final.AccessibleDescription = .Satmin_Final_F

            Factor = .Satmin_Initial_SI / factor_unitX - Shift_UnitX
            txtPcLET_Smin_Initial.Text = VB.Format(Factor, .Satmin_Initial_F)
            txtPcLET_Smin_Initial.AccessibleDescription = .Satmin_Initial_F

            CheckPcLET_Smax_Fit.CheckState = -CInt(.Satmax_Fit)
            Factor = .Satmax_SI / factor_unitX - Shift_UnitX
            txtPcLET_Smax_Final.Text = VB.Format(Factor, .Satmax_Final_F)
            txtPcLET_Smax_Final.AccessibleDescription = .Satmax_Final_F

            Factor = .Satmax_Initial_SI / factor_unitX - Shift_UnitX
            txtPcLET_Smax_Initial.Text = VB.Format(Factor, .Satmax_Initial_F)
            txtPcLET_Smax_Initial.AccessibleDescription = .Satmax_Initial_F

            CheckPcLET_PMax_Fit.CheckState = -CInt(.Pmax_Fit)
            Factor = .Pmax_Initial_SI / Factor_UnitY - Shift_UnitY
            txtPcLET_PMax_Initial.Text = VB.Format(Factor, .Pmax_Initial_F)
            txtPcLET_PMax_Initial.AccessibleDescription = .Pmax_Initial_F

            Factor = .Pmax_SI / Factor_UnitY - Shift_UnitY
            txtPcLET_PMax_Final.Text = VB.Format(Factor, .Pmax_Final_F)
            txtPcLET_PMax_Final.AccessibleDescription = .Pmax_Final_F

            CheckPcLET_PMin_Fit.CheckState = -CInt(.Pmin_Fit)
            Factor = .Pmin_Initial_SI / Factor_UnitY - Shift_UnitY
            txtPcLET_PMin_Initial.Text = VB.Format(Factor, .Pmin_Initial_F)
            txtPcLET_PMin_Initial.AccessibleDescription = .Pmin_Initial_F

            Factor = .Pmin_SI / Factor_UnitY - Shift_UnitY
            txtPcLET_PMin_Final.Text = VB.Format(Factor, .Pmin_Final_F)
            txtPcLET_PMin_Final.AccessibleDescription = .Pmin_Final_F

            CheckPcLET_PThreshold_Fit.CheckState = -CInt(.Pt_Fit)
            Factor = .Pt_Initial_SI / Factor_UnitY - Shift_UnitY
            txtPcLET_PThreshold_Initial.Text = VB.Format(Factor, .Pt_Initial_F)
            txtPcLET_PThreshold_Initial.AccessibleDescription = .Pt_Initial_F

            Factor = .Pt_SI / Factor_UnitY - Shift_UnitY
            txtPcLET_PThreshold_Final.Text = VB.Format(Factor, .Pt_Final_F)
            txtPcLET_PThreshold_Final.AccessibleDescription = .Pt_Final_F

            Factor_UnitY = 1
            Shift_UnitY = 0

            ' The L, E and T shape parameters are shown as stored, with no unit factor or shift.
            CheckPcLET_LSpontaneous_Fit.CheckState = -CInt(.Spontaneous_L_Fit)
            txtPcLET_LSpontaneous_Initial.Text = VB.Format(.Spontaneous_L_Initial_SI, .Spontaneous_L_Initial_F)
            txtPcLET_LSpontaneous_Initial.AccessibleDescription = .Spontaneous_L_Initial_F
            txtPcLET_LSpontaneous_Final.Text = VB.Format(.Spontaneous_L_SI, .Spontaneous_L_Final_F)
            txtPcLET_LSpontaneous_Final.AccessibleDescription = .Spontaneous_L_Final_F

            CheckPcLET_ESpontaneous_Fit.CheckState = -CInt(.Spontaneous_E_Fit)
            txtPcLET_ESpontaneous_Initial.Text = VB.Format(.Spontaneous_E_Initial_SI, .Spontaneous_E_Initial_F)
            txtPcLET_ESpontaneous_Initial.AccessibleDescription = .Spontaneous_E_Initial_F
            txtPcLET_ESpontaneous_Final.Text = VB.Format(.Spontaneous_E_SI, .Spontaneous_E_Final_F)
            txtPcLET_ESpontaneous_Final.AccessibleDescription = .Spontaneous_E_Final_F

            CheckPcLET_TSpontaneous_Fit.CheckState = -CInt(.Spontaneous_T_Fit)
            txtPcLET_TSpontaneous_Initial.Text = VB.Format(.Spontaneous_T_Initial_SI, .Spontaneous_T_Initial_F)
            txtPcLET_TSpontaneous_Initial.AccessibleDescription = .Spontaneous_T_Initial_F
            txtPcLET_TSpontaneous_Final.Text = VB.Format(.Spontaneous_T_SI, .Spontaneous_T_Final_F)
            txtPcLET_TSpontaneous_Final.AccessibleDescription = .Spontaneous_T_Final_F


            CheckPcLET_LForced_Fit.CheckState = -CInt(.Forced_L_Fit)
            txtPcLET_Lforced_Initial.Text = VB.Format(.Forced_L_Initial_SI, .Forced_L_Initial_F)
            txtPcLET_Lforced_Initial.AccessibleDescription = .Forced_L_Initial_F
            txtPcLET_Lforced_Final.Text = VB.Format(.Forced_L_SI, .Forced_L_Final_F)
            txtPcLET_Lforced_Final.AccessibleDescription = .Forced_L_Final_F

            CheckPcLET_EForced_Fit.CheckState = -CInt(.Forced_E_Fit)
            txtPcLET_EForced_Initial.Text = VB.Format(.Forced_E_Initial_SI, .Forced_E_Initial_F)
            txtPcLET_EForced_Initial.AccessibleDescription = .Forced_E_Initial_F
            txtPcLET_EForced_Final.Text = VB.Format(.Forced_E_SI, .Forced_E_Final_F)
            txtPcLET_EForced_Final.AccessibleDescription = .Forced_E_Final_F

            CheckPcLET_TForced_Fit.CheckState = -CInt(.Forced_T_Fit)
            txtPcLET_TForced_Initial.Text = VB.Format(.Forced_T_Initial_SI, .Forced_T_Initial_F)
            txtPcLET_TForced_Initial.AccessibleDescription = .Forced_T_Initial_F
            txtPcLET_TForced_Final.Text = VB.Format(.Forced_T_SI, .Forced_T_Final_F)
            txtPcLET_TForced_Final.AccessibleDescription = .Forced_T_Final_F

            ' -1 marks "no Sws value" and blanks the box. This box is filled before
            ' Calculate_Sws_SI runs below, so it shows the value stored before this refresh.
            If VAR_Pc_LETFit(Indice).Sws_SI = -1 Then
                TextPcLET_Sws.Text = ""
            Else
                TextPcLET_Sws.Text = VB.Format(.Sws_SI, .Sws_F)
                TextPcLET_Sws.AccessibleDescription = .Sws_F
            End If
        End With
        ' Hides the unit labels of the Forced and Spontaneous rows. Only panels placed directly on
        ' the form are searched, one level deep, and a label must have "Unit" and "Label" in its
        ' name.
        Dim One_Panel As Control
        Dim One_Label As Control
        For Each One_Panel In Controls
            If TypeOf One_Panel Is Panel Then
                For Each One_Label In One_Panel.Controls
                    If TypeOf One_Label Is Label And One_Label.Name.Contains("Unit") And One_Label.Name.Contains("Label") Then
                        If One_Label.Name.Contains("Forced") Or One_Label.Name.Contains("Spontaneous") Then
                            One_Label.Visible = False
                        End If
                    End If
                Next
            End If
        Next
        ' Units are shown in parentheses, and the labels are blank when the graph has no unit
        ' text.
        If VAR_InfoGraph_EditPoints(Indice).UnitY <> "" Then
            LabelPcLET_PMax_Unit.Text = "(" & VAR_InfoGraph_EditPoints(Indice).UnitY & ")"
            LabelPcLET_PMin_Unit.Text = "(" & VAR_InfoGraph_EditPoints(Indice).UnitY & ")"
            LabelPcLET_PThreshold_Unit.Text = "(" & VAR_InfoGraph_EditPoints(Indice).UnitY & ")"
        Else
			LabelPcLET_PMax_Unit.Text = ""
			LabelPcLET_PMin_Unit.Text = ""
			LabelPcLET_PThreshold_Unit.Text = ""
		End If 
		
		If VAR_InfoGraph_EditPoints(Indice).UnitX <> "" Then
			LabelPcLET_Smin_Unit.Text = "(" & VAR_InfoGraph_EditPoints(Indice).UnitX & ")"
			LabelPcLET_Smax_Unit.Text = "(" & VAR_InfoGraph_EditPoints(Indice).UnitX & ")"
			LabelPcLET_Sws_Unit.Text = "(" & VAR_InfoGraph_EditPoints(Indice).UnitX & ")"
        Else
            LabelPcLET_Smin_Unit.Text = ""
            LabelPcLET_Smax_Unit.Text = ""
            LabelPcLET_Sws_Unit.Text = ""
        End If

        ' Recomputes Sws for the current record after the display pass; the box picks up the new
        ' value on the next refresh.
        Calculate_Sws_SI()
		
		Navigation.Flag_ActualiseFrames = False
        Actualise_Check_Box()

    End Sub
    ''' <summary>
    ''' Gatekeeper before fitting. It sets the current saturation bounds and their search limits
    ''' from the edit points, then checks the initial values. success is True only when no rule
    ''' fails; otherwise it shows every failure in one message box.
    ''' </summary>
    Private Sub Pre_Fit_Pc_LET(ByRef success As Boolean)

        Dim Message As String
        Dim Data_Message As String
        Dim Satmax_edit_points As Double
        Dim Satmin_edit_points As Double

        Message = ""
        Data_Message = ""
        success = False
        Satmin_edit_points = VAR_EditPoints(Indice).LowerX_Values_SI
        Satmax_edit_points = VAR_EditPoints(Indice).LargerX_Values_SI

        With VAR_Pc_LETFit(Indice)
            ' Current Smin/Smax take the data X range. Smin may range from -1000 × its initial
            ' value up to just below the lowest data X, and Smax from just above the highest data
            ' X up to 1000 × its initial value. For example, a lowest X of 0.2 gives Satmin_Up =
            ' 0.19999999998.
            .Satmin_SI = VAR_EditPoints(Indice).LowerX_Values_SI
            .Satmax_SI = VAR_EditPoints(Indice).LargerX_Values_SI
            .Satmin_Low = -1000 * .Satmin_Initial_SI
            .Satmin_Up = Satmin_edit_points * (1 - 0.0000000001)
            .Satmax_Low = Satmax_edit_points * (1 + 0.0000000001)
            .Satmax_Up = 1000 * .Satmax_Initial_SI


            ' Select the value of parameters initial and bounds
            Select Case .LET_Type
                ' Each curve type has its own sign and order rule for the initial Pmax, Pmin and
                ' Pt. An unknown LET_Type skips these checks.
                Case "primary_drainage"
                    ' Conditions for physical consistency for primary drainage dataset
                    If .Pmax_Initial_SI > .Pt_Initial_SI And .Pmax_Initial_SI > 0 And .Pt_Initial_SI >= 0 Then
                    Else
                        Data_Message = "For Primary Drainage, Pmax > Pt >= 0 (initial values). Please make corrections."
                    End If


                Case "imbibition"
                    ' Conditions for physical consistency for imbibition dataset
                    If .Pmax_Initial_SI >= 0 And .Pmin_Initial_SI < .Pt_Initial_SI And _
                            .Pmin_Initial_SI < 0 And .Pt_Initial_SI <= 0 Then
                    Else
                        Data_Message = "For Imbibition, Pmax >= 0 ; Pmin < Pt <= 0 (initial values). Please make corrections."
                    End If


                Case "secondary_drainage"
                    ' Conditions for physical consistency for secondary drainage dataset
                    If .Pmax_Initial_SI > .Pt_Initial_SI And .Pmax_Initial_SI > 0 And _
                            .Pt_Initial_SI >= 0 And .Pmin_Initial_SI <= 0 Then
                    Else
                        Data_Message = "For secondary drainage, Pmax > Pt >= 0; Pmin <= 0 (initial values). Please make corrections."
                    End If

            End Select

            ' LET parameters are non negative
            If .Forced_L_Initial_SI < 0 Or _
                    .Forced_E_Initial_SI < 0 Or _
                    .Forced_T_Initial_SI < 0 Then
                ' A negative L, E or T blocks the fit as well, even though the message is worded
                ' as a hint.
                Message = "LET parameters are usually >= 0.01"
            End If

            If .Spontaneous_L_Initial_SI < 0 Or _
                    .Spontaneous_E_Initial_SI < 0 Or _
                    .Spontaneous_T_Initial_SI < 0 Then
                Message = "LET parameters are usually >= 0.01"
            End If

            ' The empty branches leave success False whenever either message is set. Execution
            ' then falls through to MsgBox, which joins both messages with a line break; one of
            ' them may be empty.
            If Data_Message <> "" Then
            ElseIf Message <> "" Then
            Else
                success = True
                Exit Sub
            End If
        End With
        MsgBox(Data_Message + vbCrLf + Message)
        success = False
        Exit Sub
	End Sub
	
    ''' <summary>
    ''' Reads the dialog back into the record and redisplays it. Each initial value is also copied
    ''' into the current value, so earlier fit results are overwritten by the entries.
    ''' </summary>
    Public Sub Validate_Renamed()
        Dim factor_unitX As Double
        Dim Shift_UnitX As Double
        Dim Factor_UnitY As Double
        Dim Shift_UnitY As Double
        Dim Factor As Double
        Dim Control_Fit As Boolean
        Dim Message As String

        Control_Fit = False
        Message = ""
        ' Under Option Strict Off, text is converted to Double implicitly, and any box that cannot
        ' convert jumps to Validate_Erreur. Fields assigned before the failing box, including
        ' LET_Type, keep their new values.
        On Error GoTo Validate_Erreur

        If Indice = 0 Then Exit Sub
        If Indice <> frmIndex Then Exit Sub

        ' Navigation.Modif is raised before any value is read, so it stays set even if a
        ' conversion fails.
        Navigation.Modif = True
        Message = "error in unit factor, will continue with 1 check" _
                  & " the definition of units"

        With VAR_InfoGraph_EditPoints(Indice)
            If .UnitXFactor > 1.0E-30 Then
                factor_unitX = .UnitXFactor
            Else
                MsgBox(Message)
                factor_unitX = 1
            End If
            If .UnitYFactor > 1.0E-30 Then
                Factor_UnitY = .UnitYFactor
            Else
                MsgBox(Message)
                Factor_UnitY = 1
            End If
            Shift_UnitX = .UnitXshift
            Shift_UnitY = .UnitYshift
        End With


        With VAR_Pc_LETFit(Indice)
            ' If no option is checked, LET_Type keeps its previous value.
            If optionLET_PrimaryDrainage.Checked Then
                .LET_Type = "primary_drainage"
            ElseIf optionLET_Imbibition.Checked Then
                .LET_Type = "imbibition"
            ElseIf optionLET_SecondaryDrainage.Checked Then
                .LET_Type = "secondary_drainage"
            End If

            'LET parameters
            Factor = txtPcLET_PMax_Initial.Text
            ' SI value = factor × (entered value + shift).
            .Pmax_Initial_SI = Factor_UnitY * (Factor + Shift_UnitY)
            .Pmax_SI = .Pmax_Initial_SI
            ' CheckState converts to Boolean, so both Checked and Indeterminate give True.
            .Pmax_Fit = CheckPcLET_PMax_Fit.CheckState

            'LET parameters
            Factor = txtPcLET_PMin_Initial.Text
            ' With a Y factor of 1000, a shift of 0 and an entry of 5, the result is 5000 SI.
            ' Actualise_Frames turns this back into 5000 / 1000 - 0 = 5.
            .Pmin_Initial_SI = Factor_UnitY * (Factor + Shift_UnitY)
            .Pmin_SI = .Pmin_Initial_SI
            .Pmin_Fit = CheckPcLET_PMin_Fit.CheckState

            'LET parameters
            Factor = txtPcLET_PThreshold_Initial.Text
            .Pt_Initial_SI = Factor_UnitY * (Factor + Shift_UnitY)
            .Pt_SI = .Pt_Initial_SI
            .Pt_Fit = CheckPcLET_PThreshold_Fit.CheckState

            'LET parameters
            Factor = txtPcLET_Smin_Initial.Text
            .Satmin_Initial_SI = factor_unitX * (Factor + Shift_UnitX)
            .Satmin_SI = .Satmin_Initial_SI
            .Satmin_Fit = CheckPcLET_Smin_Fit.CheckState

            'LET parameters
            Factor = txtPcLET_Smax_Initial.Text
            .Satmax_Initial_SI = factor_unitX * (Factor + Shift_UnitX)
            .Satmax_SI = .Satmax_Initial_SI
            .Satmax_Fit = CheckPcLET_Smax_Fit.CheckState

            ' L, E and T are stored as entered, with no unit conversion, matching how
            ' Actualise_Frames shows them.
            .Spontaneous_L_Initial_SI = txtPcLET_LSpontaneous_Initial.Text
            .Spontaneous_L_SI = .Spontaneous_L_Initial_SI
            .Spontaneous_L_Fit = CheckPcLET_LSpontaneous_Fit.CheckState

            .Spontaneous_E_Initial_SI = txtPcLET_ESpontaneous_Initial.Text
            .Spontaneous_E_SI = .Spontaneous_E_Initial_SI
            .Spontaneous_E_Fit = CheckPcLET_ESpontaneous_Fit.CheckState

            .Spontaneous_T_Initial_SI = txtPcLET_TSpontaneous_Initial.Text
            .Spontaneous_T_SI = .Spontaneous_T_Initial_SI
            .Spontaneous_T_Fit = CheckPcLET_TSpontaneous_Fit.CheckState


            .Forced_L_Initial_SI = txtPcLET_Lforced_Initial.Text
            .Forced_L_SI = .Forced_L_Initial_SI
            .Forced_L_Fit = CheckPcLET_LForced_Fit.CheckState

            .Forced_E_Initial_SI = txtPcLET_EForced_Initial.Text
            .Forced_E_SI = .Forced_E_Initial_SI
            .Forced_E_Fit = CheckPcLET_EForced_Fit.CheckState

            .Forced_T_Initial_SI = txtPcLET_TForced_Initial.Text
            .Forced_T_SI = .Forced_T_Initial_SI
            .Forced_T_Fit = CheckPcLET_TForced_Fit.CheckState

        End With

        ' After storing, Actualise_Format and then Actualise_Frames redraw the form from the
        ' record; Actualise_Frames also reruns Calculate_Sws_SI.
        Navigation.Feuille_Nb = 102
        VAR_InfoProperties(Indice).Analytical_Type = "Pc LET"
        Actualise_Format()
        Actualise_Frames()
        Exit Sub
Validate_Erreur:
        MsgBox("error: missing or nonnumeric data")
    End Sub

    ''' <summary>
    ''' Stores Sws in SI in the record, or -1 for primary drainage, when dataset 1 has no edit
    ''' points, or when the bisection does not succeed.
    ''' </summary>
    Public Sub Calculate_Sws_SI()
        Dim Sws_SI As Double
        Dim Success_Calc As Boolean
        Sws_SI = -1
        Success_Calc = False

        If VAR_Pc_LETFit(Indice).LET_Type = "primary_drainage" Then
            VAR_Pc_LETFit(Indice).Sws_SI = -1
            Exit Sub
        End If
        ' This tests VAR_EditPoints(1) whatever the value of Indice.
        If VAR_EditPoints(1).NbPoints <= 0 Then
            VAR_Pc_LETFit(Indice).Sws_SI = -1
            Exit Sub
        End If

        Sws_SI = CalculationSws(Success_Calc)
        If Not Success_Calc Then
            VAR_Pc_LETFit(Indice).Sws_SI = -1
            Exit Sub
        End If
        VAR_Pc_LETFit(Indice).Sws_SI = Sws_SI
        Exit Sub

    End Sub

    ''' <summary>
    ''' Finds Sws by bisection on a normalised saturation interval from 0.0001 to 1.
    ''' Calcul_Analytical is given a position, and its second and third arguments are read back as
    ''' the curve value and a validity flag. SuccesCalc is True only on convergence; otherwise the
    ''' result is 0.
    ''' </summary>
    Private Function CalculationSws(ByRef SuccesCalc As Boolean) As Double
        'DICHOTOMIE Method
        ''' used to solve the equation of Ss at the intersection with Pc
        '''(http://en.wikipedia.org/wiki/Bisection_method)
        Dim Loopcount As Integer
        Dim y_Sat_Min As Double = 0
        Dim y_Sat_Max As Double = 0
        Dim y_sat_Mid As Double = 0
        Dim Inbracket_SatMin As Boolean = False
        Dim Inbracket_SatMax As Boolean = False
        Dim Inbracket_SatMid As Boolean = False
        Dim SatMin As Double = 0.0001
        Dim SatMax As Double = 1
        Dim Mid As Double = 0.5
        Dim Permission_Loop As Integer = 0
        SuccesCalc = False
        Loopcount = 0
        Dim SsTol As Double = 0.001


        ' Only dataset 1 is handled; any other Indice returns 0 with SuccesCalc False.
        If Indice <> 1 Then Exit Function

        With VAR_GraphData(Indice)
            Calcul_Analytical(SatMin, y_Sat_Min, Inbracket_SatMin)
            Calcul_Analytical(SatMax, y_Sat_Max, Inbracket_SatMax)
            If Not Inbracket_SatMin Or Not Inbracket_SatMax Then Exit Function
            ' Both end values must be valid and must not share a sign. A product of 0, meaning a
            ' root exactly at an end, still passes.
            If y_Sat_Min * y_Sat_Max > 0 Then Exit Function


            ' Each pass re-evaluates both ends and the midpoint, then keeps the half where the
            ' sign changes. For example, the first midpoint is 0.50005; if y(min) and y(mid) have
            ' the same sign, the root lies in [0.50005, 1].
            Do
                Mid = (SatMin + SatMax) / 2
                Calcul_Analytical(SatMin, y_Sat_Min, Inbracket_SatMin)
                Calcul_Analytical(SatMax, y_Sat_Max, Inbracket_SatMax)
                Calcul_Analytical(Mid, y_sat_Mid, Inbracket_SatMid)


                ' Stops without success as soon as any of the three evaluations is flagged
                ' invalid.
                If Not Inbracket_SatMin Or Not Inbracket_SatMax Or Not Inbracket_SatMid Then Exit Do
                If y_Sat_Min * y_sat_Mid > 0 Then
                    SatMin = Mid
                    SatMax = SatMax
                Else
                    SatMin = SatMin
                    SatMax = Mid
                End If
                Loopcount = Loopcount + 1
                ' Convergence is judged on the gap between the curve values at the two ends, not
                ' on the interval width. The normalised midpoint is then mapped onto the data X
                ' range: with mid 0.4 and data X from 0.2 to 0.8, Sws = 0.4 × 0.6 + 0.2 = 0.44.
                If Math.Abs(y_Sat_Min - y_Sat_Max) < SsTol Then
                    SuccesCalc = True
                    Mid = Mid * (VAR_EditPoints(Indice).LargerX_Values_SI - VAR_EditPoints(Indice).LowerX_Values_SI) + VAR_EditPoints(Indice).LowerX_Values_SI
                    CalculationSws = Mid
                    Exit Do
                End If
                ' Gives up after more than 1000 passes, leaving SuccesCalc False.
                If Loopcount > 1000 Then
                    Exit Do
                End If
            Loop
        End With
    End Function


End Class
