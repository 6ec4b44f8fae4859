' Edits the starting values, fit flags and constraints of a modified-power fit (parameters Alpha,
' YMax, H, V) for one data set, stored in the shared VAR_ModPowerFit array. The form captures the
' global Indice at load into frmIndex and puts it back on focus or activation; most routines exit
' unless Indice equals frmIndex, so several instances can share the one global index.
' Validate_Renamed converts typed display values to SI, then Actualise_Format and Actualise_Frames
' store formats and redraw from the SI values. Calculate validates, then runs the fit engine
' through Select_Moteur, and Accept copies fitted results back into the starting values.
Option Strict Off
Option Explicit On
Friend Class frmGEN_Fit_ModPower
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Slot of the data set this form instance edits, copied once from Indice at load.
    ''' </summary>
    Dim frmIndex As Integer

    Private Sub frmGEN_Fit_ModPower_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' The flag is raised around the programmatic check so handlers that test
        ' Flag_ActualiseFrames, such as CheckAll, ignore the change.
        Navigation.Flag_ActualiseFrames = True
        optionComplementary.Checked = VAR_ModPowerFit(frmIndex).Complementary
        Navigation.Flag_ActualiseFrames = False
    End Sub

    ''' <summary>
    ''' Runs on both GotFocus and Activated, pointing the shared Indice back at this form's slot so
    ''' the index guards in the other routines pass.
    ''' </summary>
    Private Sub frmGEN_Fit_ModPower_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.GotFocus, Me.Activated
        Indice = frmIndex
    End Sub

    Private Sub frmGEN_Fit_ModPower_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier keys sit above the low 16 bits of KeyData; integer division by &H10000 shifts
        ' them down and And 7 keeps Shift, Ctrl and Alt, e.g. Ctrl+A gives &H20041 \ &H10000 = 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7
    End Sub

    Private Sub frmGEN_Fit_ModPower_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Shared key state is cleared on release, so it only reflects a key while it is held.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmGEN_Fit_ModPower_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Lets the form's own KeyDown/KeyUp handlers see keys before the focused control does.
        Me.KeyPreview = True
        ' Must come first: Indice at load time names the data set the form was opened for, and
        ' later routines compare against it.
        frmIndex = Indice

        ' The setting key is the literal text "VAR_ModPowerFit(Indice)Left", not built from the
        ' index, so every data set reads and writes the same saved position.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "VAR_ModPowerFit(Indice)Left", 135))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "VAR_ModPowerFit(Indice)Top", 0))
        Me.Width = 231
        Me.Height = 567
        ' A saved position too close to the main window's edge is reset, e.g. Top 900 with
        ' Main_Height 1000 gives 1066 > 1000, so Top becomes 20.
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66

        Me.BackColor = Color_EditFit
        FrameHome.BackColor = Color_EditFit
        FrameConstrains.BackColor = Color_EditFit
        optionDirect.BackColor = Color_EditFit
        optionComplementary.BackColor = Color_EditFit
        checkAlpha_Fit.BackColor = Color_EditFit
        checkYMax_Fit.BackColor = Color_EditFit
        checkYMax_Fit.BackColor = Color_EditFit
        checkV_Fit.BackColor = Color_EditFit
        checkH_Fit.BackColor = Color_EditFit
        checkPositif.BackColor = Color_EditFit
        checkIncreasing.BackColor = Color_EditFit
        CheckAll.BackColor = Color_EditFit

        cmdCalculate.BackColor = Color_Calculate
        cmdAccept.BackColor = Color_Accept

        txtAlpha_final.BackColor = Color_Read_Only
        txtYMax_final.BackColor = Color_Read_Only
        txtH_final.BackColor = Color_Read_Only
        txtV_final.BackColor = Color_Read_Only

        UpdateFrameFont(Me)
        Me.Text = VAR_InfoProperties(Indice).Name
        ' Marks this form as shown in the navigation table; FormClosed clears the same entry.
        Navigation.Feuille_Visible(FORM_GEN_FIT_MODIFIED_POWER) = True
    End Sub

    Private Sub CheckAll_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAll.CheckStateChanged
        ' Ignored during initialization and during programmatic updates; the handler raises the
        ' flag itself so the four assignments below don't trigger further handlers.
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Navigation.Flag_ActualiseFrames = True
        checkAlpha_Fit.CheckState = CheckAll.CheckState
        checkYMax_Fit.CheckState = CheckAll.CheckState
        checkH_Fit.CheckState = CheckAll.CheckState
        checkV_Fit.CheckState = CheckAll.CheckState
        Navigation.Flag_ActualiseFrames = False
    End Sub

    Private Sub frmGEN_Fit_ModPower_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only a normal-state window's position is saved, so minimized or maximized coordinates
        ' are not restored at the next load.
        If Me.WindowState <> FormWindowState.Minimized And Me.WindowState <> FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "VAR_ModPowerFit(Indice)Left", Me.Left)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "VAR_ModPowerFit(Indice)Top", Me.Top)
        End If

        Navigation.Feuille_Visible(FORM_GEN_FIT_MODIFIED_POWER) = False

        ' The edit-points graph is hidden only when the edit-points form is itself closed; Indice
        ' is set to -1 for the erase call and then restored so the shared index is left unchanged.
        If Not Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
            If VAR_DisplayGraph_EditPoints(Indice).Visible = True Then
                VAR_DisplayGraph_EditPoints(Indice).Visible = False
                Dim Indice_Save As Integer
                Indice_Save = Indice
                Indice = -1
                GEN_Efface_GraphEditPoints()
                Indice = Indice_Save
            End If
        End If
    End Sub

    Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
        ' Makes the latest fitted values the starting point of the next fit, then redraws both
        ' frames.
        With VAR_ModPowerFit(Indice)
            .Alpha_Initial_SI = .Alpha_SI
            .YMax_Initial_SI = .YMax_SI
            .H_Initial_SI = .H_SI
            .V_Initial_SI = .V_SI
        End With
        Actualise_Frames()
    End Sub

    Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
        ' Typed values are saved first so the fit runs on what is currently in the text boxes.
        Validate_Renamed()
        CYD_Calculate()
    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Validate_Renamed()
    End Sub

    Sub Actualise_Format()
        ' Copies the format strings kept in each text box's AccessibleDescription back into the
        ' fit record.
        If Not Indice = frmIndex Then Exit Sub
        With VAR_ModPowerFit(Indice)
            .Alpha_Initial_F = txtAlpha_Initial.AccessibleDescription
            .YMax_Initial_F = txtYMax_Initial.AccessibleDescription
            .H_Initial_F = txtH_initial.AccessibleDescription
            .V_Initial_F = txtV_initial.AccessibleDescription

            .Alpha_F = txtAlpha_final.AccessibleDescription
            .YMax_F = txtYMax_final.AccessibleDescription
            .H_F = txtH_final.AccessibleDescription
            .V_F = txtV_final.AccessibleDescription
        End With
    End Sub

    Sub Actualise_Frames()
        Dim UnitX As Double, UnitY As Double, Unit0X As Double, Unit0Y As Double, Valeur As Double
        Dim Message As String = ""

        ' Slot 0 is never shown or edited here.
        If Indice = 0 Then Exit Sub
        If Not Indice = frmIndex Then Exit Sub

        Message = "error in unit factor, will continue with 1 check the definition of units"
        With VAR_InfoGraph_EditPoints(Indice)
            ' A zero, negative or tiny unit factor is replaced by 1 after a warning, so the
            ' conversions below never divide by zero.
            If .UnitXFactor > 0.000000000000000000000000000001 Then UnitX = .UnitXFactor Else Call MsgBox(Message) : UnitX = 1
            If .UnitYFactor > 0.000000000000000000000000000001 Then UnitY = .UnitYFactor Else Call MsgBox(Message) : UnitY = 1
            Unit0X = .UnitXshift
            Unit0Y = .UnitYshift
        End With

        With VAR_ModPowerFit(Indice)

            If .Complementary Then optionComplementary.Checked = True Else optionComplementary.Checked = False
            ' VB's True is -1, so -CInt(True) = 1 (Checked) and False gives 0 (Unchecked).
            checkAlpha_Fit.CheckState = -CInt(.Alpha_Fit)
            checkYMax_Fit.CheckState = -CInt(.YMax_Fit)
            checkH_Fit.CheckState = -CInt(.H_Fit)
            checkV_Fit.CheckState = -CInt(.V_Fit)

            'result on result frame
            Valeur = .Alpha_SI
            txtAlpha_final.Text = Format(Valeur, .Alpha_F)
            ' SI to display: divide by the Y factor, then subtract the shift, the inverse of
            ' Validate_Renamed; e.g. YMax_SI 2500 with factor 1000 and shift 0 shows 2.5. H and V
            ' are multiplied by the X factor; Alpha is shown unconverted.
            Valeur = .YMax_SI / UnitY - Unit0Y
            txtYMax_final.Text = Format(Valeur, .YMax_F)
            Valeur = .H_SI * UnitX
            txtH_final.Text = Format(Valeur, .H_F)
            Valeur = .V_SI * UnitX
            txtV_final.Text = Format(Valeur, .V_F)
            ' Format strings are parked on the text boxes so Actualise_Format can read them back.
            txtAlpha_final.AccessibleDescription = .Alpha_F
            txtYMax_final.AccessibleDescription = .YMax_F
            txtH_final.AccessibleDescription = .H_F
            txtV_final.AccessibleDescription = .V_F

            'initial value on initial frame
            Valeur = .Alpha_Initial_SI
            txtAlpha_Initial.Text = Format(Valeur, .Alpha_Initial_F)
            ' A negative or near-zero starting YMax is overwritten with 1 in the stored record
            ' before display.
            If .YMax_Initial_SI < 0.000000000000000000000000000001 Then .YMax_Initial_SI = 1
            Valeur = .YMax_Initial_SI / UnitY - Unit0Y
            txtYMax_Initial.Text = Format(Valeur, .YMax_Initial_F)
            Valeur = .H_Initial_SI * UnitX
            txtH_initial.Text = Format(Valeur, .H_Initial_F)
            Valeur = .V_Initial_SI * UnitX
            txtV_initial.Text = Format(Valeur, .V_Initial_F)
            txtAlpha_Initial.AccessibleDescription = .Alpha_Initial_F
            txtYMax_Initial.AccessibleDescription = .YMax_Initial_F
            txtH_initial.AccessibleDescription = .H_Initial_F
            txtV_initial.AccessibleDescription = .V_Initial_F

            'CONSTRAINTS
            checkPositif.CheckState = -CInt(.CT_Positif)
            checkIncreasing.CheckState = -CInt(.CT_Increasing)
        End With
    End Sub

    ''' <summary>
    ''' Rejects near-zero starting YMax or Alpha, records the fit type and x range, then runs the
    ''' fit engine.
    ''' </summary>
    Private Sub CYD_Calculate()
        Dim Flag_OK As Boolean
        Flag_OK = False
        If Indice = 0 Then Exit Sub
        If Not Indice = frmIndex Then Exit Sub

        With VAR_ModPowerFit(Indice)
            If System.Math.Abs(.YMax_Initial_SI) < 0.000000000000000000000000000001 Then

                Call MsgBox("error : Ymax value cannot be zero") : GoTo erreur_calcul
            End If
            If System.Math.Abs(.Alpha_Initial_SI) < 0.000000000000000000000000000001 Then

                Call MsgBox("error : alpha value cannot be zero") : GoTo erreur_calcul
            End If
        End With

        ' Feuille_Nb is set to 20 and the data set is labelled "modified Power" before the engine
        ' runs.
        Navigation.Feuille_Nb = 20
        VAR_InfoProperties(Indice).Analytical_Type = "modified Power"

        With VAR_EditPoints(Indice)
            VAR_InfoProperties(Indice).LowerX_Values_SI = .LowerX_Values_SI
            VAR_InfoProperties(Indice).LargerX_Values_SI = .LargerX_Values_SI
        End With

        ' Slots 2 and 3 receive the current data set's x range whatever Indice is.
        With VAR_ModPowerFit(2)
            .SatMin_SI = VAR_EditPoints(Indice).LowerX_Values_SI
            .SatMax_SI = VAR_EditPoints(Indice).LargerX_Values_SI
        End With

        With VAR_ModPowerFit(3)
            .SatMin_SI = VAR_EditPoints(Indice).LowerX_Values_SI
            .SatMax_SI = VAR_EditPoints(Indice).LargerX_Values_SI
        End With

        ' Fit_Asked is true only while Select_Moteur runs.
        Navigation.Fit_Asked = True
        Select_Moteur()
        Navigation.Fit_Asked = False

' Target of both zero-value errors; the engine is skipped.
erreur_calcul:
    End Sub

    Sub Validate_Renamed()
        Dim UnitX As Double, UnitY As Double, Unit0X As Double, Unit0Y As Double, Flag_OK As Boolean, Valeur As Double, Message As String
        Flag_OK = False
        Message = ""
        ' A failed conversion, such as CDbl on empty or non-numeric text, jumps to L0; fields
        ' assigned before the failure keep their new values.
        On Error GoTo L0
        If Indice = 0 Then Exit Sub
        If Not Indice = frmIndex Then Exit Sub

        Navigation.Modif = True

        Message = "error in unit factor, will continue with 1 check the definition of units"
        With VAR_InfoGraph_EditPoints(Indice)
            If .UnitXFactor > 0.000000000000000000000000000001 Then UnitX = .UnitXFactor Else Call MsgBox(Message) : UnitX = 1
            If .UnitYFactor > 0.000000000000000000000000000001 Then UnitY = .UnitYFactor Else Call MsgBox(Message) : UnitY = 1
            Unit0X = .UnitXshift
            Unit0Y = .UnitYshift
        End With

        With VAR_ModPowerFit(Indice)
            'fit
            If optionComplementary.Checked Then .Complementary = True Else .Complementary = False
            ' With Option Strict Off, CheckState converts to Boolean: Unchecked (0) is False,
            ' Checked (1) and Indeterminate (2) are True.
            .Alpha_Fit = checkAlpha_Fit.CheckState
            Valeur = CDbl(txtAlpha_Initial.Text) : .Alpha_Initial_SI = Valeur

            .YMax_Fit = checkYMax_Fit.CheckState
            ' Display to SI: add the shift, then multiply by the Y factor, e.g. 2.5 typed with
            ' factor 1000 and shift 0 stores 2500.
            Valeur = CDbl(txtYMax_Initial.Text) : .YMax_Initial_SI = UnitY * (Valeur + Unit0Y)

            .H_Fit = checkH_Fit.CheckState
            ' H and V are divided by the X factor, the inverse of the multiply in
            ' Actualise_Frames.
            Valeur = CDbl(txtH_initial.Text) : .H_Initial_SI = Valeur / UnitX

            .V_Fit = checkV_Fit.CheckState
            Valeur = CDbl(txtV_initial.Text) : .V_Initial_SI = Valeur / UnitX

            .CT_Positif = checkPositif.CheckState
            .CT_Increasing = checkIncreasing.CheckState

            .CT_Constraints = False

            ' CT_Constraints is true when at least one constraint is set.
            If .CT_Positif Or .CT_Increasing Then .CT_Constraints = True
        End With

        ' Formats are stored before the redraw so Actualise_Frames reformats the text boxes with
        ' them.
        Actualise_Format()
        Actualise_Frames()
        Exit Sub
L0:
        Call MsgBox("error: missing or nonnumeric data")
    End Sub

    Private Sub txtAlpha_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAlpha_Initial.Enter
        ' Selects the whole value on entry so typing replaces it.
        Call SelectAllText(ActiveControl)
    End Sub

    Private Sub txtH_initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtH_initial.Enter
        Call SelectAllText(ActiveControl)
    End Sub

    Private Sub txtV_initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtV_initial.Enter
        Call SelectAllText(ActiveControl)
    End Sub

    Private Sub txtYMax_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYMax_Initial.Enter
        Call SelectAllText(ActiveControl)
    End Sub

End Class
