''' <summary>
''' Edits the starting parameters of a bi-exponential fit for one data entry and shows the fitted
''' results beside them. The global Indice selects the entry in VAR_BiExpFit and the related arrays.
''' The form captures Indice at load and restores it whenever it is activated, so its handlers act
''' on its own entry. Actualise_Frames converts stored SI values into display units and fills the
''' boxes, while Validate_Renamed parses the boxes back into SI, copies them into the working values
''' and switches on the analytical curve. Calculate validates and then starts the fit, Accept turns
''' the fitted working values into starting values, and Reset restores the values captured at load.
''' </summary>
Friend Class frmGEN_Fit_BiExp
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The Indice value this form was opened for; Actualise_Frames refreshes only while the global
	''' Indice equals it.
	''' </summary>
	Dim frmIndex As Integer
	
    ''' <summary>
    ''' Snapshot of the five starting values taken in Load and restored by Reset; Accept and
    ''' Validate_Renamed never update it.
    ''' </summary>
    Dim Yo_Reset_SI As Double,  Yinf_Reset_SI As Double,  Alpha_Reset_SI As Double
    Dim tau1_Reset_SI As Double, Tau2_Reset_SI As Double

    Dim Flag_Reset_Initialized As Boolean
    Dim Flag_Modif_To_Be_Saved As Boolean
    ''' <summary>
    ''' Cleared at the start of Validate_Renamed and set on a parse failure, a zero time range or
    ''' equal Yo and Yinf; cmdCalculate reads it to skip the fit.
    ''' </summary>
    Dim Flag_Validation_Error As Boolean
	
	Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
        ' Restores the starting values captured at load, then redraws; the fitted working values
        ' are left untouched.
        With VAR_BiExpFit(Indice)
            .Yo_Initial_SI = Yo_Reset_SI
            .Yinf_Initial_SI = Yinf_Reset_SI
            .Alpha_Initial_SI = Alpha_Reset_SI
            .Tau1_Initial_SI = tau1_Reset_SI
            .Tau2_Initial_SI = Tau2_Reset_SI
        End With
		Actualise_Frames()
	End Sub
    
    Private Sub cmddefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmddefault.Click
		' Ignored while the boxes are being refilled.
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
        ' All-zero values are never displayed as zeros: Actualise_Frames sees a zero sum and
        ' replaces them with defaults taken from the data.
        With VAR_BiExpFit(Indice)
            .Yo_Initial_SI = 0.0#
            .Yinf_Initial_SI = 0.0#
            .Alpha_Initial_SI = 0.0#
            .Tau1_Initial_SI = 0.0#
            .Tau2_Initial_SI = 0.0#
        End With
		Actualise_Frames()
	End Sub

    Private Sub CheckAll_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAll.CheckStateChanged
        ' Skipped during initialization and during a refill; the flag is then raised here so that
        ' handlers testing it treat the five box changes as programmatic rather than as user
        ' edits.
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Navigation.Flag_ActualiseFrames = True
        Me.checkYo_Fit.CheckState = Me.CheckAll.CheckState
        Me.checkTau1_Fit.CheckState = Me.CheckAll.CheckState
        Me.checkAlpha_Fit.CheckState = Me.CheckAll.CheckState
        Me.checkTau2_Fit.CheckState = Me.CheckAll.CheckState
        Me.checkYinf_Fit.CheckState = Me.CheckAll.CheckState
        Navigation.Flag_ActualiseFrames = False

    End Sub

	Private Sub frmGEN_Fit_BiExp_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyData carries the modifier keys in its high word (Keys.Shift &H10000, Control &H20000,
		' Alt &H40000). Integer division by &H10000 gives 1, 2 or 4, and And 7 keeps those three
		' bits, so Ctrl+Shift yields 3.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = Shift And 7
	End Sub
	Private Sub frmGEN_Fit_BiExp_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Releasing any key clears both shared values, whichever key it was.
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub

	Private Sub frmGEN_Fit_BiExp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim Ctrl As System.Windows.Forms.Control
		
		' KeyPreview lets the form receive key events before the focused control does.
		Me.KeyPreview = True
        frmIndex = Indice

		' The settings key is a fixed literal, so every instance of this form reads and writes one
		' shared position; the defaults are 135 for left and 0 for top.
		Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "var_biExpFit(indice)Left", CStr(135))))
		Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "var_biExpFit(indice)Top", CStr(0))))
        Me.Width = 288
        Me.Height = 520

		' Keeps the window within the main area. For example, with Main_Height 600 and a saved Top
		' of 500, 500 + 166 exceeds 600, so Top becomes 20.
		If Me.Top + 166 > GEN_Info.Main_Height Then
			Me.Top = 20
		End If
		If Me.Left + 66 > GEN_Info.Main_Width Then
			Me.Left = 66
		End If
		
		Me.BackColor = Color_EditFit
		' Me.Controls lists only the form's direct children, so controls nested inside containers
		' keep their own colour.
		For	Each Ctrl In Me.Controls
			If TypeOf Ctrl Is PictureBox Or TypeOf Ctrl Is CheckBox Then
				Ctrl.BackColor = Color_EditFit
			End If
		Next Ctrl

        Me.CheckAll.BackColor = Color_EditFit

		Me.cmdCalculate.BackColor = Color_Calculate
		Me.cmdAccept.BackColor = Color_Accept
		' The Final boxes display fit results and get the read-only colour.
		Me.txtYo_Final.BackColor = Color_Read_Only
		Me.txtYinf_Final.BackColor = Color_Read_Only
		Me.txtAlpha_Final.BackColor = Color_Read_Only
		Me.txtTau1_Final.BackColor = Color_Read_Only
		Me.txtTau2_Final.BackColor = Color_Read_Only

        Me.Text = VAR_InfoProperties(Indice).Name

        ' Captures the Reset snapshot from the starting values as they stand when the form opens.
        With VAR_BiExpFit(Indice)
            Yo_Reset_SI = .Yo_Initial_SI
            Yinf_Reset_SI = .Yinf_Initial_SI
            Alpha_Reset_SI = .Alpha_Initial_SI
            tau1_Reset_SI = .Tau1_Initial_SI
            Tau2_Reset_SI = .Tau2_Initial_SI
        End With

		Navigation.Feuille_Visible(FORM_GEN_FIT_BIEXP) = True
    End Sub

    Private Sub frmGEN_Fit_BiExp_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.GotFocus, MyBase.Activated
        ' Runs on both GotFocus and Activated and puts the global Indice back to this form's
        ' entry, so the shared routines called from here work on it when several such forms are
        ' open.
        Indice = frmIndex
    End Sub

    Private Sub frmGEN_Fit_BiExp_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim Indice1 As Integer

		' The position is saved only in the Normal window state, so the coordinates of a minimized
		' or maximized window are never stored.
		If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
			SaveSetting(My.Application.Info.Title, "Settings_v8", "var_biExpFit(indice)Left", CStr(Me.Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "var_biExpFit(indice)Top", CStr(Me.Top))
		End If
        Navigation.Feuille_Visible(FORM_GEN_FIT_BIEXP) = False
        ' On close, the working values fall back to the starting values, so fitted results that
        ' were not Accepted are dropped.
        With VAR_BiExpFit(Indice)
            .Yo_SI = .Yo_Initial_SI
            .Yinf_SI = .Yinf_Initial_SI
            .Alpha_SI = .Alpha_Initial_SI
            .Tau1_SI = .Tau1_Initial_SI
            .Tau2_SI = .Tau2_Initial_SI
        End With

		' When the edit-points form is closed, this entry's edit-points graph is hidden and
		' erased, with Indice set to -1 for the duration of the erase call.
		If Not Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
			If VAR_DisplayGraph_EditPoints(Indice).Visible = True Then
                VAR_DisplayGraph_EditPoints(Indice).Visible = False
                Indice1 = Indice
                Indice = -1
                GEN_Efface_GraphEditPoints()
                Indice = Indice1
            End If
		End If

    End Sub
    ''' <summary>
    ''' Writes each box's format string into its AccessibleDescription, which is where
    ''' Actualise_Format reads it back. Returns without action when Indice is 0 or belongs to
    ''' another form.
    ''' </summary>
    Public Sub Actualise_Frames()
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' Actualisation des frames dans lesquelles apparaissent
        '' les parametres d'un fit bi exponential
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Indice = 0 Then Exit Sub
        If Not (Indice = frmIndex) Then Exit Sub
        ' Raised for the whole refill so that setting Text does not lead the Validating handlers
        ' into Validate_Renamed; it must be lowered on every exit path, as at the TimeRange exit
        ' and at the end.
        Navigation.Flag_ActualiseFrames = True
        Dim TimeRange As Double
        Dim UnitYFactor As Double,  UnitXFactor As Double
        Dim UnitYshift As Double,  UnitXshift As Double
        Dim ds As Double
        Dim ErrorMessage As String
        ErrorMessage = ""
        ErrorMessage = "error in unit factor," & " will continue with 1" & " check the definition of units"

        With VAR_InfoGraph_EditPoints(Indice)
            ' A factor at or below 1e-30 (zero or negative) is replaced by 1 with a message; each
            ' bad factor shows its own message, so two bad factors give two.
            If .UnitXFactor > 1.0E-30 Then
                UnitXFactor = .UnitXFactor
            Else
                MsgBox(ErrorMessage)
                UnitXFactor = 1.0#
            End If
            If .UnitYFactor > 1.0E-30 Then
                UnitYFactor = .UnitYFactor
            Else
                MsgBox(ErrorMessage)
                UnitYFactor = 1.0#
            End If
            UnitXshift = .UnitXshift
            UnitYshift = .UnitYshift
        End With

        With VAR_BiExpFit(Indice)

            ' When all five values sum to zero, Yo and Yinf take the lowest and largest Y of the
            ' edited points, Alpha takes 1 and each tau a third of the x range. For example, with
            ' Y from 0.2 to 1.5, Yo is 0.2 and Yinf is 1.5.
            If (.Yo_Initial_SI + .Yinf_Initial_SI + .Alpha_Initial_SI + .Tau1_Initial_SI + .Tau2_Initial_SI) = 0 Then
                .Yo_Initial_SI = VAR_EditPoints(Indice).LowerY_Values_SI
                .Yinf_Initial_SI = VAR_EditPoints(Indice).LargerY_Values_SI
                .Alpha_Initial_SI = 1.0#
                .Tau1_Initial_SI = 1.0# / 3.0#
                .Tau2_Initial_SI = 1.0# / 3.0#
            End If

            ' Negation maps a Visual Basic True (-1) to 1, which is Checked, and False to 0, which
            ' is Unchecked.
            Me.checkYo_Fit.CheckState = -CInt(.Yo_Fit)
            ' The display value is SI / factor - shift, the inverse of the parsing in
            ' Validate_Renamed. For example, SI 2 with factor 0.5 and shift 1 shows 3.
            ds = .Yo_Initial_SI / UnitYFactor - UnitYshift
            Me.txtYo_Initial.Text = Format(ds, .Yo_Initial_F)
            Me.txtYo_Initial.AccessibleDescription = .Yo_Initial_F
            ds = .Yo_SI / UnitYFactor - UnitYshift
            Me.txtYo_Final.Text = Format(ds, .Yo_Final_F)
            Me.txtYo_Final.AccessibleDescription = .Yo_Final_F

            Me.checkYinf_Fit.CheckState = -CInt(.Yinf_Fit)
            ds = .Yinf_Initial_SI / UnitYFactor - UnitYshift
            Me.txtYinf_Initial.Text = Format(ds, .Yinf_Initial_F)
            Me.txtYinf_Initial.AccessibleDescription = .Yinf_Initial_F
            ds = .Yinf_SI / UnitYFactor - UnitYshift
            Me.txtYinf_Final.Text = Format(ds, .Yinf_Final_F)
            Me.txtYinf_Final.AccessibleDescription = .Yinf_Final_F

            Me.checkAlpha_Fit.CheckState = -CInt(.Alpha_Fit)
            ' Alpha has no unit and is shown exactly as stored.
            ds = .Alpha_Initial_SI
            Me.txtAlpha_Initial.Text = Format(ds, .Alpha_Initial_F)
            Me.txtAlpha_Initial.AccessibleDescription = .Alpha_Initial_F
            ds = .Alpha_SI
            Me.txtAlpha_Final.Text = Format(ds, .Alpha_Final_F)
            Me.txtAlpha_Final.AccessibleDescription = .Alpha_Final_F

            ' The taus are stored as fractions of the x range of the data, so this range scales
            ' them back to x units.
            TimeRange = VAR_InfoProperties(Indice).LargerX_Values_SI - VAR_InfoProperties(Indice).LowerX_Values_SI
            ' A zero or negative range returns after the Y and Alpha boxes are filled, and the tau
            ' boxes keep their previous text.
            If TimeRange < 1.0E-30 Then
                Navigation.Flag_ActualiseFrames = False
                Exit Sub
            End If

            Me.checkTau1_Fit.CheckState = -CInt(.Tau1_Fit)
            ' For example, a tau of 1/3 with a range of 9, factor 1 and shift 0 shows 3.
            ds = .Tau1_Initial_SI * TimeRange / UnitXFactor - UnitXshift
            Me.txtTau1_Initial.Text = Format(ds, .Tau1_Initial_F)
            Me.txtTau1_Initial.AccessibleDescription = .Tau1_Initial_F
            ds = .Tau1_SI * TimeRange / UnitXFactor - UnitXshift
            Me.txtTau1_Final.Text = Format(ds, .Tau1_Final_F)
            Me.txtTau1_Final.AccessibleDescription = .Tau1_Final_F

            Me.checkTau2_Fit.CheckState = -CInt(.Tau2_Fit)
            ds = .Tau2_Initial_SI * TimeRange / UnitXFactor - UnitXshift
            Me.txtTau2_Initial.Text = Format(ds, .Tau2_Initial_F)
            Me.txtTau2_Initial.AccessibleDescription = .Tau2_Initial_F
            ds = .Tau2_SI * TimeRange / UnitXFactor - UnitXshift
            Me.txtTau2_Final.Text = Format(ds, .Tau2_Final_F)
            Me.txtTau2_Final.AccessibleDescription = .Tau2_Final_F
        End With
        Navigation.Flag_ActualiseFrames = False
    End Sub
	''' <summary>
	''' Copies the ten format strings held in AccessibleDescription back into the fit record so that
	''' they are kept with it.
	''' </summary>
	Public Sub Actualise_Format()
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'''' sauvegarde de text box en format final
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		With VAR_BiExpFit(Indice)
            .Yo_Initial_F = Me.txtYo_Initial.AccessibleDescription
            .Yo_Final_F = Me.txtYo_Final.AccessibleDescription
            .Yinf_Initial_F = Me.txtYinf_Initial.AccessibleDescription
            .Yinf_Final_F = Me.txtYinf_Final.AccessibleDescription
            .Alpha_Initial_F = Me.txtAlpha_Initial.AccessibleDescription
            .Alpha_Final_F = Me.txtAlpha_Final.AccessibleDescription
            .Tau1_Initial_F = Me.txtTau1_Initial.AccessibleDescription
            .Tau1_Final_F = Me.txtTau1_Final.AccessibleDescription
            .Tau2_Initial_F = Me.txtTau2_Initial.AccessibleDescription
            .Tau2_Final_F = Me.txtTau2_Final.AccessibleDescription

        End With
    End Sub
	''' <summary>
	''' Any CDbl failure on empty or non-numeric text jumps to Error1. Values parsed before the
	''' failing box stay stored in the record.
	''' </summary>
	Public Sub Validate_Renamed()
		Dim TimeRange As Double 
		Dim UnitYFactor As Double,  UnitXFactor As Double
		Dim UnitYshift As Double,  UnitXshift As Double
		Dim ds As Double
		Dim ErrorMessage As String 
		Dim Flag_Erreur As Boolean
		
		On Error GoTo Error1
		Flag_Erreur = False
		Flag_Validation_Error = False
		' Modif is set before any check, so it stays set even when validation later fails or
		' returns early.
		Navigation.Modif = True
        ' With no entry selected, only the cursor is reset.
        If Indice = 0 Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ErrorMessage = ""
        ErrorMessage = "error in unit factor," & " will continue with 1" & " check the definition of units"

        With VAR_InfoGraph_EditPoints(Indice)
            If .UnitXFactor > 1.0E-30 Then
                UnitXFactor = .UnitXFactor
            Else
                MsgBox(ErrorMessage)
                UnitXFactor = 1.0#
            End If
            If .UnitYFactor > 1.0E-30 Then
                UnitYFactor = .UnitYFactor
            Else
                MsgBox(ErrorMessage)
                UnitYFactor = 1.0#
            End If
            UnitXshift = .UnitXshift
            UnitYshift = .UnitYshift
        End With

        With VAR_BiExpFit(Indice)
            '--- decoding of the frames values
            .Yo_Fit = Me.checkYo_Fit.CheckState
            ' Stored SI value is factor * (text + shift). For example, text 3 with factor 0.5 and
            ' shift 1 stores 2.
            .Yo_Initial_SI = UnitYFactor * (CDbl(Me.txtYo_Initial.Text) + UnitYshift)
            .Yinf_Fit = Me.checkYinf_Fit.CheckState
            .Yinf_Initial_SI = UnitYFactor * (CDbl(Me.txtYinf_Initial.Text) + UnitYshift)
            .Alpha_Fit = Me.checkAlpha_Fit.CheckState
            ' Alpha is taken as typed, with no unit factor or shift applied.
            .Alpha_Initial_SI = CDbl(Me.txtAlpha_Initial.Text)

            TimeRange = VAR_InfoProperties(Indice).LargerX_Values_SI - VAR_InfoProperties(Indice).LowerX_Values_SI
            ' A zero or negative x range sets the error flags without a message. Yo, Yinf and
            ' Alpha are already updated at this point, while the taus keep their old values.
            If TimeRange < 1.0E-30 Then
                Flag_Erreur = True
                Flag_Validation_Error = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            .Tau1_Fit = Me.checkTau1_Fit.CheckState
            ' The tau is divided by the x range. For example, text 2 with shift 0, factor 1 and
            ' range 10 stores 0.2; Actualise_Frames multiplies it back to show 2.
            .Tau1_Initial_SI = (CDbl(Me.txtTau1_Initial.Text) + UnitXshift) * UnitXFactor / TimeRange
            .Tau2_Fit = Me.checkTau2_Fit.CheckState
            .Tau2_Initial_SI = (CDbl(Me.txtTau2_Initial.Text) + UnitXshift) * UnitXFactor / TimeRange
            ' Yo and Yinf must differ by at least 1e-30 in SI. Otherwise the code returns before
            ' the working values, the analytical settings or the display change.
            If Math.Abs(.Yinf_Initial_SI - .Yo_Initial_SI) < 0.000000000000000000000000000001 Then
                MsgBox(" Yo and Yinf must be different")
                Flag_Validation_Error = True
                Exit Sub
            End If

            '--- copy in working array for first display
            .Yo_SI = .Yo_Initial_SI
            .Yinf_SI = .Yinf_Initial_SI
            .Alpha_SI = .Alpha_Initial_SI
            .Tau1_SI = .Tau1_Initial_SI
            .Tau2_SI = .Tau2_Initial_SI


        End With
		
		Navigation.Feuille_Nb = 26
		
		VAR_InfoProperties(Indice).Analytical_Type = "bi-exponential"
		
        ' When none of the three analytical display flags is set, the plain analytical curve is
        ' switched on with CodeLP 2; otherwise the flags are kept and only a CodeLP of 0 is
        ' replaced by 2.
        If VAR_DisplayGraph_EditPoints(Indice).Analytical = False And VAR_DisplayGraph_EditPoints(Indice).Analytical_Ref = False And VAR_DisplayGraph_EditPoints(Indice).Analytical_NonRef = False Then

            VAR_DisplayGraph_EditPoints(Indice).Analytical = True
            VAR_DisplayGraph_EditPoints(Indice).Analytical_CodeLP = 2
        Else

            If VAR_DisplayGraph_EditPoints(Indice).Analytical_CodeLP = 0 Then
                VAR_DisplayGraph_EditPoints(Indice).Analytical_CodeLP = 2
            End If
        End If

		' The formats are saved before the refill so that Actualise_Frames formats with the
		' strings currently held by the boxes.
		Actualise_Format()
		Actualise_Frames()
		
        Exit Sub
' Reached through On Error from any failing conversion in the parsing block above.
Error1:
		
		MsgBox("error: missing or nonnumeric data")
		Flag_Validation_Error = True

	End Sub
	
	''' <summary>
	''' Makes the fitted working values the new starting values, so the next Calculate starts from
	''' them; the Reset snapshot is unchanged.
	''' </summary>
	Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
		With VAR_BiExpFit(Indice)
            .Yo_Initial_SI = .Yo_SI
            .Yinf_Initial_SI = .Yinf_SI
            .Alpha_Initial_SI = .Alpha_SI
            .Tau1_Initial_SI = .Tau1_SI
            .Tau2_Initial_SI = .Tau2_SI
		End With
		Actualise_Frames()
		
	End Sub
	
	Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
		' The fit runs only if validation succeeded; Fit_Asked is raised only for the duration of
		' the Select_Moteur call.
		Validate_Renamed()
		If Flag_Validation_Error Then Exit Sub
		Navigation.Fit_Asked = True
		Select_Moteur()
		Navigation.Fit_Asked = False
		
	End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		' Same refill guard as the Validating handlers.
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()
	End Sub

    ''' <summary>
    ''' Selects the whole text on entry so that typing replaces the value, and reassigns
    ''' ActiveControl so that focus stays on the box.
    ''' </summary>
    Private Sub txtAlpha_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAlpha_Initial.Enter
        Dim control_text_box As System.Windows.Forms.Control
        control_text_box = Me.ActiveControl
        SelectAllText(control_text_box)
        Me.ActiveControl = control_text_box
    End Sub
    Private Sub txtTau1_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTau1_Initial.Enter
        Dim control_text_box As System.Windows.Forms.Control
        control_text_box = Me.ActiveControl
        SelectAllText(control_text_box)
        Me.ActiveControl = control_text_box
    End Sub
    Private Sub txtTau2_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTau2_Initial.Enter
        Dim control_text_box As System.Windows.Forms.Control
        control_text_box = Me.ActiveControl
        SelectAllText(control_text_box)
        Me.ActiveControl = control_text_box
    End Sub
    Private Sub txtYinf_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYinf_Initial.Enter
        Dim control_text_box As System.Windows.Forms.Control
        control_text_box = Me.ActiveControl
        SelectAllText(control_text_box)
        Me.ActiveControl = control_text_box
    End Sub
    Private Sub txtYo_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYo_Initial.Enter
        Dim control_text_box As System.Windows.Forms.Control
        control_text_box = Me.ActiveControl
        SelectAllText(control_text_box)
        Me.ActiveControl = control_text_box
    End Sub

    ''' <summary>
    ''' Each Validating handler runs the full Validate_Renamed, which parses all five starting boxes
    ''' and not just this one; Cancel is never set, so focus leaves the box even after an error.
    ''' </summary>
    Private Sub txtYo_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtYo_Initial.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtYinf_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtYinf_Initial.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtAlpha_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAlpha_Initial.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtTau1_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTau1_Initial.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtTau2_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTau2_Initial.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Validating a Final box also reparses the five starting boxes; the Final box's own text is
    ''' never read back.
    ''' </summary>
    Private Sub txtYo_final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtYo_Final.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtYinf_final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtYinf_Final.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtAlpha_final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAlpha_Final.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtTau1_final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTau1_Final.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtTau2_final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTau2_Final.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
End Class
