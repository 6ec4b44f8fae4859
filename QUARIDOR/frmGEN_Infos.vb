' Edits the general information record GEN_Info, keeping every value in SI units and showing it in
' the unit picked in each combo. Actualise_Frames copies GEN_Info into the controls.
' Validate_Renamed works the other way: it reads the controls back, checks the numeric boxes,
' converts them to SI, stores them, redraws through Actualise_Frames and then calls Select_Moteur.
' Shared Navigation flags keep the two from setting each other off. Flag_ActualiseFrames mutes the
' event handlers while the boxes are being filled, and Retour_Gen_Info blocks a second validation
' while Select_Moteur runs. Load must run first, because it builds the control arrays that both
' methods index.
Option Compare Text
Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.GEN_Units
Imports QUARIDOR.GEN_Combos
Friend Class frmGEN_Infos
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Filled in Load from the controls whose names start with the matching prefix. Index 0 is the
	''' only depth box in metric-style units and the feet box for "foot-inch"; index 1 holds inches
	''' and is shown only for "foot-inch".
	''' </summary>
	Public lblDepth() As System.Windows.Forms.Label
	Public txtDepth_To() As System.Windows.Forms.TextBox
	Public txtDepth_from() As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Each failed check in Validate_Renamed sets this to True and then exits, so it stays True.
    ''' Each check that passes resets it to False. FormClosing reads it right after validating to
    ''' decide whether to cancel the close.
    ''' </summary>
    Private cancelClose As Boolean = False
    ''' <summary>
    ''' True while an error box from Validate_Renamed is open, so Deactivate does not validate again.
    ''' </summary>
    Private showingError As Boolean = False
	''' <summary>
	''' Validates when focus leaves the form. It is skipped while the boxes are being filled, during
	''' initialization, and while an error box is open, since the modal box itself deactivates the
	''' form.
	''' </summary>
	Private Sub frmGEN_Infos_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If showingError Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub frmGEN_Infos_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyData keeps the modifier flags above the key code (Shift &H10000, Control &H20000, Alt
		' &H40000), so integer division by &H10000 moves them into bits 0 to 2. For example,
		' Ctrl+Shift+A gives 3, and And 7 keeps only those bits.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = (Shift And 7)
	End Sub
	''' <summary>
	''' Clears both values on the release of any key, whichever key was pressed.
	''' </summary>
	Private Sub frmGEN_Infos_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
    Private Sub frmGEN_Infos_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form's KeyDown and KeyUp see keys typed inside its child controls.
        Me.KeyPreview = True
        Dim c() As Object

        ' Array.Copy casts each collected Object into the typed array, so every control found
        ' under a prefix must be of that array's control type.
        c = InitArray(Me, "_lblDepth_", Nothing)
        ReDim lblDepth(c.Length - 1)
        Array.Copy(c, lblDepth, lblDepth.Length)

        c = InitArray(Me, "_txtDepth_To_", Nothing)
        ReDim txtDepth_To(c.Length - 1)
        Array.Copy(c, txtDepth_To, txtDepth_To.Length)

        c = InitArray(Me, "_txtDepth_from_", Nothing)
        ReDim txtDepth_from(c.Length - 1)
        Array.Copy(c, txtDepth_from, txtDepth_from.Length)

        ' Position sur l'écran
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "InfosLeft", CStr(140)))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "InfosTop", CStr(20)))

        ' Taille
        Me.Width = 328
        Me.Height = 685

        ' Vérification que la fenêtre est visible dans la fenêtre principale
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66

        ' Définition des couleurs
        Me.BackColor = Color_Data
        checkUnconsolidated.BackColor = Color_Data
        checkDoublePorosity.BackColor = Color_Data

        ' Initialisation des combos
        GEN_Combo_Unit(cboUnit_Depth, "depth")
        GEN_Combo_Unit(cboApplied_Stress, "pressure")
        GEN_Combo_Unit(cboExp_Temp, "temperature")

        ' Feuille visible
        Navigation.Feuille_Visible(FORM_GEN_EDITINFO) = True

    End Sub
    ''' <summary>
    ''' Closing runs a full validation first. If any check fails, cancelClose is left True and the
    ''' form stays open showing the error.
    ''' </summary>
    Private Sub frmGEN_Infos_FormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.FormClosing
        CYD_Calculate()
        If cancelClose Then
            e.Cancel = True
        End If
    End Sub
	Private Sub frmGEN_Infos_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Enregistrement de la position de la fenêtre
		If Not (Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Or Me.WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
			SaveSetting(My.Application.Info.Title, "Settings_v8", "InfosLeft", CStr(Me.Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "InfosTop", CStr(Me.Top))
		End If

		' Feuille visible
		Navigation.Feuille_Visible(FORM_GEN_EDITINFO) = False

	End Sub
	''' <summary>
	''' Only the unit is stored; the SI depths are unchanged. Actualise_Frames then reloads every
	''' box from GEN_Info, so the depth shows in the new unit and any text typed since the last
	''' validation is replaced.
	''' </summary>
	Private Sub cboUnit_Depth_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Depth.SelectedIndexChanged
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		GEN_Info.Depth_U = cboUnit_Depth.Text
		Actualise_Frames()

	End Sub
	''' <summary>
	''' A checkbox change commits the whole form at once.
	''' </summary>
	Private Sub checkDoublePorosity_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkDoublePorosity.CheckStateChanged
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()

	End Sub
	Private Sub checkUnconsolidated_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkUnconsolidated.CheckStateChanged
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()

	End Sub
	Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
		CYD_Calculate()
	End Sub
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		Validate_Renamed()
	End Sub
    ''' <summary>
    ''' Unlike the handlers below, this one also exits during initialization.
    ''' </summary>
    Private Sub txtClient_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtClient.Validating
        ' Ne pas actualiser si initialisaiton
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Each Validating handler commits the whole form through Validate_Renamed, not just its own
    ''' field. None of them sets eventArgs.Cancel, so focus still moves on after a failed check.
    ''' </summary>
    Private Sub txtComments_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtComments.Validating
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub txtDate_Experiment_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDate_Experiment.Validating
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	''' <summary>
	''' One handler serves both the feet and inches boxes, and likewise for the "to" boxes below.
	''' </summary>
	Private Sub txtDepth_from_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtDepth_from_0.Validating, _txtDepth_from_1.Validating
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub txtDepth_To_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtDepth_To_0.Validating, _txtDepth_To_1.Validating
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub txtdrilling_fluid_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDrilling_Fluid.Validating
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub txtExperimentator_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtExperimentator.Validating
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub txtformation_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFormation.Validating
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub txtlocation_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtlocation.Validating
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub txtRockType_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRockType.Validating
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub txtSampleName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSampleName.Validating
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub txtSampleNb_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSampleNb.Validating
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub txtseries_reference_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSeries_Reference.Validating
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub txtTypeOfRock_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTypeOfRock.Validating
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub txtWell_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtWell.Validating
		' Ne pas actualiser si initialisaiton
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	''' <summary>
	''' Option Compare Text makes "foot-inch" match whatever its letter case. That mode shows the
	''' inches boxes and narrows the first boxes from 115 to 55.
	''' </summary>
	Private Sub Actualise_Controls()
		'Met à jour les controls
		Select Case GEN_Info.Depth_U
			Case "foot-inch"
				txtDepth_from(1).Visible = True
				txtDepth_To(1).Visible = True
				txtDepth_from(0).Width = 55
				txtDepth_To(0).Width = 55
				lblDepth(0).Text = "depth (ft, in)"
			Case Else
				txtDepth_from(1).Visible = False
				txtDepth_To(1).Visible = False
				txtDepth_from(0).Width = 115
				txtDepth_To(0).Width = 115
				lblDepth(0).Text = "depth"
		End Select
	End Sub
    ''' <summary>
    ''' Actualise_Frames stores each value's format pattern in the box's AccessibleDescription, and
    ''' this method reads it back into GEN_Info. It must run before Actualise_Frames, which formats
    ''' from GEN_Info.
    ''' </summary>
    Sub Actualise_Format()
        GEN_Info.Depth_from_F = Me.txtDepth_from(0).AccessibleDescription
        GEN_Info.Depth_to_F = Me.txtDepth_To(0).AccessibleDescription
        GEN_Info.AppliedStress_F = txtApplied_Stress.AccessibleDescription
        GEN_Info.ExperimentalTemp_F = txtExp_Temp.AccessibleDescription

    End Sub
    Sub Actualise_Frames()
        ' Actualise l'ensemble des frames

        On Error Resume Next
        Dim Depth_foot, Depth_inch, Saux As Double

        ' Le flag pour empêcher désactivation fenêtre ->  validate
        Navigation.Flag_ActualiseFrames = True

        ' Controls
        Actualise_Controls()

        With GEN_Info
            Dim lu As System.Globalization.CultureInfo

            lu = System.Globalization.CultureInfo.CurrentCulture

            txtClient.Text = .Client
            txtSeries_Reference.Text = CStr(.Series_Reference)
            txtWell.Text = .Well
            txtlocation.Text = .Location
            txtFormation.Text = .Formation
            txtDrilling_Fluid.Text = .Drilling_Fluid
            txtSampleName.Text = .SampleName
            txtSampleNb.Text = .SampleNb
            txtRockType.Text = .RockType
            txtExperimentator.Text = .Experimentator
            ' The stored date is shown as a short date in the current culture.
            txtDate_Experiment.Text = DateTime.Parse(CStr(.Date_Experiment), lu, System.Globalization.DateTimeStyles.AssumeLocal).ToShortDateString.ToString
            txtDate_Interpretation.Text = DateTime.Parse(CStr(.Date_Interpretation), lu, System.Globalization.DateTimeStyles.AdjustToUniversal).ToShortDateString.ToString
            ' The label shows the culture's pattern, for example "date (dd/MM/yyyy)" under a
            ' French culture.
            lblDate_Experiment.Text = "date (" & lu.DateTimeFormat.ShortDatePattern.ToString & ")"
            txtTypeOfRock.Text = .TypeOfRock
            ' Comments are stored on one line with a "*vbNewLine*" marker for each line break;
            ' Validate_Renamed encodes them and this line restores the breaks.
            txtComments.Text = Replace(.comments, "*vbNewLine*", vbNewLine)

            ' An empty format or unit falls back to a default, so Format never gets an empty
            ' pattern. For example, 2.345 formatted with "0.0" shows "2.3".
            If .AppliedStress_F = "" Then .AppliedStress_F = "0.0"
            If .AppliedStress_U = "" Then .AppliedStress_U = "bar"
            ' The displayed value is the SI value divided by the chosen unit's factor.
            txtApplied_Stress.Text = Format(.AppliedStress_SI / Factor_Unit("pressure", .AppliedStress_U), .AppliedStress_F)
            cboApplied_Stress.Text = .AppliedStress_U

            If .ExperimentalTemp_F = "" Then .ExperimentalTemp_F = "0.0"
            If .ExperimentalTemp_U = "" Then .ExperimentalTemp_U = "Celsius"
            ' The displayed temperature is SI / factor − shift. Validate_Renamed stores factor ×
            ' (display + shift), which is the exact inverse.
            txtExp_Temp.Text = Format(.ExperimentalTemp_SI / Factor_Unit("temperature", .ExperimentalTemp_U) - Shift_Unit("temperature", .ExperimentalTemp_U, 0), .ExperimentalTemp_F)
            cboExp_Temp.Text = .ExperimentalTemp_U

            If .Depth_from_F = "" Then .Depth_from_F = "0.0"
            If .Depth_to_F = "" Then .Depth_to_F = "0.0"
            If .Depth_U = "" Then .Depth_U = "m"
            cboUnit_Depth.Text = .Depth_U

            Select Case .Depth_U

                Case "foot-inch"
                    ' Saux is the depth in feet.
                    Saux = .Depth_from_SI / Factor_Unit("length", "foot")
                    ' The foot part is the whole number of feet and the remainder goes to
                    ' inches. For example, 10.5 ft with "0.0" gives 10 ft and the remainder
                    ' gives 6 in.
                    Depth_foot = Int(Saux)
                    Depth_inch = (Saux - Depth_foot) * 12
                    txtDepth_from(0).Text = Format(Depth_foot, .Depth_from_F)
                    ' The pattern is kept on the box so Actualise_Format can copy it back before
                    ' the next redraw.
                    txtDepth_from(0).AccessibleDescription = .Depth_from_F
                    txtDepth_from(1).Text = Format(Depth_inch, .Depth_from_F)
                    txtDepth_from(1).AccessibleDescription = .Depth_from_F

                    Saux = .Depth_to_SI / Factor_Unit("length", "foot")
                    ' Int floors rather than truncates, so a negative depth such as -1.25 ft
                    ' splits into -2 ft and 0.75 × 12 = 9 in.
                    Depth_foot = Int(Saux)
                    Depth_inch = (Saux - Depth_foot) * 12
                    txtDepth_To(0).Text = Format(Depth_foot, .Depth_to_F)
                    txtDepth_To(0).AccessibleDescription = .Depth_to_F
                    txtDepth_To(1).Text = Format(Depth_inch, .Depth_to_F)
                    txtDepth_To(1).AccessibleDescription = .Depth_to_F
                Case Else

                    ' Outside foot-inch, a bare "0" pattern is widened to "0.0", which shows 12.6
                    ' as "12.6" instead of "13". Foot-inch keeps "0" for whole feet and inches.
                    If .Depth_from_F = "0" Then .Depth_from_F = "0.0"
                    If .Depth_to_F = "0" Then .Depth_to_F = "0.0"
                    txtDepth_from(0).Text = Format(.Depth_from_SI / Factor_Unit("length", .Depth_U), .Depth_from_F)
                    txtDepth_from(0).AccessibleDescription = .Depth_from_F
                    txtDepth_To(0).Text = Format(.Depth_to_SI / Factor_Unit("length", .Depth_U), .Depth_to_F)
                    txtDepth_To(0).AccessibleDescription = .Depth_to_F
            End Select
            txtDepth_Type.Text = .Depth_Type

            ' For "Cuttings" (matched in any letter case) the two checkboxes are hidden and their
            ' stored flags are left as they are.
            Select Case GEN_Defaut.GEN_Info.Categorie
                Case "Cuttings"
                    checkUnconsolidated.Visible = False
                    checkDoublePorosity.Visible = False
                Case Else
                    checkUnconsolidated.Visible = True
                    checkDoublePorosity.Visible = True
                    ' If the flag is a Boolean, True converts to -1 and negating it gives 1, which
                    ' is Checked, while False gives 0, which is Unchecked. Validate_Renamed does
                    ' the reverse.
                    checkUnconsolidated.CheckState = -CInt(.Unconsolidated)
                    checkDoublePorosity.CheckState = -CInt(.DoublePorosity)
            End Select

        End With

        ' Le flag réinitialisé
        Navigation.Flag_ActualiseFrames = False

    End Sub
    ''' <summary>
    ''' Only validates; both the Calculate button and FormClosing rely on its side effect on
    ''' cancelClose.
    ''' </summary>
    Private Sub CYD_Calculate()

        Validate_Renamed()

    End Sub
    ''' <summary>
    ''' showingError stays True for the whole time the modal box is open, so the Deactivate it
    ''' causes does not validate and show a second box.
    ''' </summary>
    Private Sub Show_Error(ByVal msg As String)
        showingError = True
        MsgBox(msg)
        showingError = False
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order: series reference, depth, applied stress, then temperature. The
    ''' first failure turns its box red, shows a message, sets cancelClose and exits. Fields already
    ''' written stay in GEN_Info, while later fields, dates, checkboxes and the redraw are skipped.
    ''' </summary>
    Sub Validate_Renamed()
        Dim Ind As Short
        Dim Aux As Double

        Dim Anormal As Boolean = False
        ' Under Mono, activating this MDI child (by the engine's refresh or below) raises the text
        ' boxes' Validating again; a validation already under way is not started a second time.
        If Navigation.Retour_Gen_Info Then Exit Sub

        ' From here on, a statement that throws is skipped and execution continues with the next
        ' line.
        On Error Resume Next
        ' The record is marked as modified on every call, even when nothing changed or a check
        ' then fails.
        Navigation.Modif = True

        With GEN_Defaut.GEN_Info
            .Client = txtClient.Text

            ' Text fields are copied before this first check, so they are saved even when the
            ' reference is rejected.
            If Not loIsNumeric(txtSeries_Reference.Text) Then
                txtSeries_Reference.ForeColor = System.Drawing.Color.Red
                Show_Error("error: reference number must be an integer")
                cancelClose = True
                Exit Sub
            Else
                ' CInt rounds half to even, so "12.5" stores 12 and "13.5" stores 14.
                .Series_Reference = CInt(txtSeries_Reference.Text)
                cancelClose = False
                txtSeries_Reference.ForeColor = System.Drawing.Color.Black
            End If
            .Well = txtWell.Text
            .Location = txtlocation.Text
            .Formation = txtFormation.Text
            .Drilling_Fluid = txtDrilling_Fluid.Text
            .SampleName = txtSampleName.Text
            ' The sample object's name is kept equal to the sample name just stored.
            Sample.Name = .SampleName
            .SampleNb = txtSampleNb.Text
            .RockType = txtRockType.Text
            .Experimentator = txtExperimentator.Text
            .comments = txtComments.Text
            ' Line breaks are encoded here; Actualise_Frames decodes them.
            .comments = Replace(.comments, vbNewLine, "*vbNewLine*")

            .TypeOfRock = txtTypeOfRock.Text
            .Depth_Type = txtDepth_Type.Text

            .Depth_U = cboUnit_Depth.Text

            Select Case .Depth_U

                Case "foot-inch"

                    ' Both the feet and the inches boxes must pass; a failure on either index
                    ' stops the whole validation.
                    For Ind = 0 To 1
                        If Not loIsNumeric(txtDepth_from(Ind).Text) Or Not loIsNumeric(txtDepth_To(Ind).Text) Then
                            txtDepth_from(Ind).ForeColor = System.Drawing.Color.Red
                            txtDepth_To(Ind).ForeColor = System.Drawing.Color.Red
                            Show_Error("error: depth must be an integer")
                            cancelClose = True
                            Exit Sub
                        Else
                            cancelClose = False
                            txtDepth_from(Ind).ForeColor = System.Drawing.Color.Black
                            txtDepth_To(Ind).ForeColor = System.Drawing.Color.Black
                        End If
                    Next Ind
                    ' The SI depth is feet × foot factor + inches × inch factor. For example, 10
                    ' ft 6 in is stored as 10.5 ft in SI, and Actualise_Frames splits it back into
                    ' 10 and 6.
                    Aux = Double.Parse(txtDepth_from(0).Text) * Factor_Unit("length", "foot")
                    .Depth_from_SI = Aux
                    Aux = Double.Parse(txtDepth_from(1).Text) * Factor_Unit("length", "inch")
                    .Depth_from_SI = .Depth_from_SI + Aux
                    Aux = Double.Parse(txtDepth_To(0).Text) * Factor_Unit("length", "foot")
                    .Depth_to_SI = Aux
                    Aux = Double.Parse(txtDepth_To(1).Text) * Factor_Unit("length", "inch")
                    .Depth_to_SI = .Depth_to_SI + Aux
                Case Else
                    If Not loIsNumeric(txtDepth_from(0).Text) Or Not loIsNumeric(txtDepth_To(0).Text) Then
                        txtDepth_from(0).ForeColor = System.Drawing.Color.Red
                        txtDepth_To(0).ForeColor = System.Drawing.Color.Red
                        Show_Error("error: depth must be an integer")
                        cancelClose = True
                        Exit Sub
                    Else
                        cancelClose = False
                        txtDepth_from(0).ForeColor = System.Drawing.Color.Black
                        txtDepth_To(0).ForeColor = System.Drawing.Color.Black
                    End If
                    ' Double.Parse uses the current culture, so the decimal separator must match
                    ' it; "12,5" is read as 12.5 under a French culture.
                    Aux = Double.Parse(txtDepth_from(0).Text)
                    .Depth_from_SI = Aux * Factor_Unit("length", .Depth_U)
                    Aux = Double.Parse(txtDepth_To(0).Text)
                    .Depth_to_SI = Aux * Factor_Unit("length", .Depth_U)
            End Select

            .AppliedStress_U = cboApplied_Stress.Text

            If Not loIsNumeric(txtApplied_Stress.Text) Then
                txtApplied_Stress.ForeColor = System.Drawing.Color.Red
                Show_Error("error: applied stress must be a number")
                cancelClose = True
                Exit Sub
            Else
                .AppliedStress_SI = Double.Parse(txtApplied_Stress.Text) * Factor_Unit("pressure", .AppliedStress_U)
                cancelClose = False
                txtApplied_Stress.ForeColor = System.Drawing.Color.Black
            End If

            .ExperimentalTemp_U = cboExp_Temp.Text

            If Not loIsNumeric(txtExp_Temp.Text) Then
                txtExp_Temp.ForeColor = System.Drawing.Color.Red
                Show_Error("error: experimental temperature must be a number")
                cancelClose = True
                Exit Sub
            Else
                ' Inverse of the display formula in Actualise_Frames: SI = factor × (display +
                ' shift).
                .ExperimentalTemp_SI = Factor_Unit("temperature", .ExperimentalTemp_U) * (Double.Parse(txtExp_Temp.Text) + Shift_Unit("temperature", .ExperimentalTemp_U, 0))
                cancelClose = False
                txtExp_Temp.ForeColor = System.Drawing.Color.Black
            End If

            Dim lu As System.Globalization.CultureInfo

            lu = System.Globalization.CultureInfo.CurrentCulture

            ' An entry that IsDate rejects keeps the previously stored date. The redraw below then
            ' puts that stored date back in the box.
            If IsDate(txtDate_Experiment.Text) Then
                GEN_Defaut.GEN_Info.Date_Experiment = DateTime.Parse(txtDate_Experiment.Text, lu, System.Globalization.DateTimeStyles.AdjustToUniversal)
                GEN_Defaut.GEN_Info.Year_Renamed = Year(GEN_Defaut.GEN_Info.Date_Experiment)
            End If

            If IsDate(txtDate_Interpretation.Text) Then
                GEN_Defaut.GEN_Info.Date_Interpretation = DateTime.Parse(txtDate_Interpretation.Text, lu, System.Globalization.DateTimeStyles.AdjustToUniversal)
            End If


            ' Checked (1) becomes -1 and Unchecked becomes 0, the reverse of Actualise_Frames.
            .Unconsolidated = -checkUnconsolidated.CheckState
            .DoublePorosity = -checkDoublePorosity.CheckState

            ' Formats are saved from the boxes before the redraw, so the values are shown again
            ' with the same patterns.
            Navigation.Feuille_Focus = FORM_GEN_EDITINFO
            Actualise_Format()
            ' The redraw normalizes the boxes. For example, "12.34" with pattern "0.0" then reads
            ' "12.3", while the stored SI value keeps the full 12.34 × factor.
            Actualise_Frames()

            ' This flag is True only for the duration of the Select_Moteur call made from here
            ' and of the activation after it.
            Navigation.Retour_Gen_Info = True
            ' While the flag is True, any validation triggered during this call exits at the check
            ' at the top of this method.
            Select_Moteur()

            ' Focus returns to this form, and the flag is cleared only afterwards, so the
            ' Validating events raised by this activation are ignored.
            Me.Activate()
            Navigation.Retour_Gen_Info = False
            Exit Sub
        End With

    End Sub
End Class
