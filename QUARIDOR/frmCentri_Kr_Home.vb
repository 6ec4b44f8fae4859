' Form that edits the settings held in KrCentri, runs the calculations on them and shows the
' results back in its controls. Edits to the controls end in Validate_Renamed, which copies
' control values into KrCentri, runs KrCentri_Cor_Moteur, refreshes every control through
' Actualise_Frames and then runs TPF_Moteur. Actualise_Frames sets Navigation.Flag_ActualiseFrames
' while it writes to the controls, and the change handlers exit while that flag or
' Flag_Initialization is set, so a refresh does not start another validation. The window position
' is kept in the application settings between sessions, and key state is mirrored into Navigation.
Option Compare Text

Friend Class frmCentri_Kr_Home
		
    Private Sub frmCentri_Kr_Home_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        ' KeyData carries the modifier keys above the low 16 bits, so integer division by &H10000
        ' moves them down and "And 7" keeps Shift as 1, Control as 2 and Alt as 4; Ctrl+Shift+A,
        ' for example, gives 3.
        Navigation.Flag_KeyShift = Shift And 7
    End Sub

    Private Sub frmCentri_Kr_Home_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Releasing any key clears both flags, even if another key is still held.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub



    Private Sub frmCentri_Kr_Home_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The settings section "Settings_v8" must match the one used in FormClosed, and the
        ' defaults 110 and 0 apply on first run.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "KrCentriLeft", CStr(110.0)))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "KrCentriTop", CStr(0)))
        Me.Width = 200
        Me.Height = 295
        ' Pulls the form back on screen if the stored position lies too far down or right; with
        ' Main_Height 1000 and Top 900, 900 + 166.7 exceeds 1000, so Top becomes 20.
        If Me.Top + 2500 / 15 > GEN_Info.Main_Height Then
            Me.Top = 20
        End If
        If Me.Left + 1000 / 15 > GEN_Info.Main_Width Then
            Me.Left = 67
        End If
        Me.BackColor = Color_Home
        Me.FrameHagoort.BackColor = Color_Home
        Me.FrameSpeedCorrection.BackColor = Color_Home
        Me.check_Speed_Cor.BackColor = Color_Home
        Me.txtEndPoints_SatMin.BackColor = Color_Read_Only
        Me.txtEndPoints_SatMax.BackColor = Color_Read_Only
        UpdateFrameFont(Me)
        ' The exact text "user defined" is compared in Actualise_Frames and Validate_Renamed, so
        ' these entries must keep their spelling.
        With Me.cboFirstPoint
            .Items.Clear()
            .Items.Add("none")
            .Items.Add("user defined")
            .Items.Add("auto")
        End With
        ' Marks the form as open for Navigation; FormClosed resets the same entry.
        Navigation.Feuille_Visible(FORM_PERM_CENTRI_KR) = True
    End Sub

    Private Sub frmCentri_Kr_Home_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Position is saved only in the normal window state, so minimized or maximized coordinates
        ' are never stored.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            Call SaveSetting(My.Application.Info.Title, "Settings_v8", "KrCentriLeft", CStr(Me.Left))
            Call SaveSetting(My.Application.Info.Title, "Settings_v8", "KrCentriTop", CStr(Me.Top))
        End If
        Navigation.Feuille_Visible(FORM_PERM_CENTRI_KR) = False
    End Sub

    Private Sub cboFirstPoint_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFirstPoint.SelectedIndexChanged
        ' Skips changes made by code during start-up or while Actualise_Frames is writing the
        ' controls.
        If Navigation.Flag_Initialization OrElse Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboSpeed_Cor_Type_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSpeed_Cor_Type.SelectedIndexChanged
        If Navigation.Flag_Initialization OrElse Navigation.Flag_ActualiseFrames Then Exit Sub
        With Me
            ' Only stores the chosen type; no recalculation runs until another control triggers
            ' Validate_Renamed.
            KrCentri.Speed_Cor_Type = cboSpeed_Cor_Type.Text
        End With
    End Sub
    Private Sub check_Speed_Cor_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_Speed_Cor.CheckStateChanged
        If Navigation.Flag_Initialization OrElse Navigation.Flag_ActualiseFrames Then Exit Sub
        With Me
            ' Speed correction needs VAR_SplinesFit(31).Coef; without it the box is unchecked and
            ' KrCentri.Speed_Correction is forced off.
            If IsNothing(VAR_SplinesFit(31).Coef) Then
                MsgBox("Missing information for calculation." & vbCrLf & "Open ""analytical Pc Forbes"" window and run ""Forbes + Splines"".")
                KrCentri.Speed_Correction = False
                ' The flag makes the CheckStateChanged raised by the uncheck below exit at the
                ' guard instead of re-entering this handler.
                Navigation.Flag_ActualiseFrames = True
                .check_Speed_Cor.Checked = False
                Navigation.Flag_ActualiseFrames = False
                Exit Sub
            End If
        End With
        Validate_Renamed()
    End Sub

    Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
        With Me
            Dim Msg, Style, Title, Response
            Msg = "this action will erease the existing edit points. Continue ?"
            Style = vbYesNoCancel + vbQuestion
            Title = "new edit points"
            ' The prompt appears only when VAR_DataPoints(2) already holds points; No, Cancel or
            ' closing the box all leave them unchanged, and Yes continues.
            If VAR_DataPoints(2).NbPoints > 0 Then
                Response = MsgBox(Msg, Style, Title)
                Select Case Response
                    Case vbNo
                        Exit Sub
                    Case vbCancel
                        Exit Sub
                End Select
            End If

            ' Copies the computed curve into the data points before TPF_Moteur recalculates with
            ' them.
            Kr_Hagoort_To_DataPoints()
            TPF_Moteur()
        End With
    End Sub

    Private Sub cmdAcceptCoeff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAcceptCoeff.Click
        Kr_Hagoort_Coef_To_PowerFit()
    End Sub
    Private Sub cmdAnalytical_Kr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnalytical_Kr.Click
        ' Validates first so Kr_Hagoort_Moteur works on the current control values rather than
        ' those stored earlier.
        Validate_Renamed()
        Kr_Hagoort_Moteur()
    End Sub
    Private Sub txtNbPoints_Kr_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNbPoints_Kr.Validating
        ' Unlike the other handlers, this one runs during initialization too; only a refresh in
        ' progress stops it.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Each text box carries its number format in AccessibleDescription; this copies those formats
    ''' back into KrCentri, the reverse of what Actualise_Frames writes.
    ''' </summary>
    Public Sub Actualise_Format()
        With KrCentri
            .Corey_Coeff_F = Me.txtHagoortN.AccessibleDescription
            .Kr_0_F = Me.txtHagoortKro.AccessibleDescription
            .Hagoort_Kr_FirstPoint_F = Me.txtFirstPoint.AccessibleDescription
            .Hagoort_Kr_Smin_F = Me.txtEndPoints_SatMin.AccessibleDescription
            .Hagoort_Kr_Smax_F = Me.txtEndPoints_SatMax.AccessibleDescription
        End With
    End Sub
    Public Sub Actualise_Frames()
        ' A failing step is skipped and the next one runs, so the flag is still reset at the end.
        On Error Resume Next
        Dim index As Integer
        Navigation.Flag_ActualiseFrames = True
        index = 0
        With PcCentri
            Me.cboSpeed_Cor_Type.Items.Clear()
            ' Both branches leave at least one entry, a placeholder if no source applies, so
            ' Items(0) below always exists.
            If ((VAR_EditPoints(29).NbPoints = 0) Or (VAR_EditPoints(28).NbPoints = 0)) Then
                cboSpeed_Cor_Type.Items.Add("No available Sat(P) data")
            Else
                If VAR_EditPoints(31).NbPoints > 0 Then cboSpeed_Cor_Type.Items.Add("Forbes + Splines")
                If .Forbes_Average_Nb > 0 Then cboSpeed_Cor_Type.Items.Add("Forbes")
                If .HB_Average_Nb > 0 Then cboSpeed_Cor_Type.Items.Add("HB")
                If cboSpeed_Cor_Type.Items.Count = 0 Then cboSpeed_Cor_Type.Items.Add("No available P(<S>)")
            End If
            ' An empty type takes the first entry, which may be placeholder text.
            If KrCentri.Speed_Cor_Type = "" Then
                KrCentri.Speed_Cor_Type = cboSpeed_Cor_Type.Items(0).ToString
            End If
            cboSpeed_Cor_Type.Text = KrCentri.Speed_Cor_Type
            ' CInt(True) is -1, so negating gives 1 (Checked) and False gives 0; Validate_Renamed
            ' reverses this with -CheckState.
            check_Speed_Cor.CheckState = -CInt(KrCentri.Speed_Correction)
            txtNbPoints_Kr.Text = Format(KrCentri.Calcul_NbPoints, "0")
            ' Other displacement types leave the label text as it was.
            Select Case TPF_flow.DisplacementType
                Case "drainage"
                    lblFirstPoint.Text = "K(Smax)"
                Case "imbibition"
                    Me.lblFirstPoint.Text = "K(Smin)"
            End Select
            Me.cboFirstPoint.Text = KrCentri.Hagoort_Kr_FirstPoint
            txtFirstPoint.Text = Format(KrCentri.Hagoort_Kr_FirstPoint_SI, KrCentri.Hagoort_Kr_FirstPoint_F)
            Me.txtFirstPoint.AccessibleDescription = KrCentri.Hagoort_Kr_FirstPoint_F
            ' The first-point value can be typed in only when "user defined" is chosen; otherwise
            ' it is display-only.
            If cboFirstPoint.Text = "user defined" Then
                txtFirstPoint.Enabled = True
                txtFirstPoint.BackColor = System.Drawing.SystemColors.Window
                txtFirstPoint.ReadOnly = False
            Else
                txtFirstPoint.Enabled = False
                txtFirstPoint.BackColor = System.Drawing.SystemColors.ControlDark
                txtFirstPoint.ReadOnly = True
            End If
            ' End-point saturations are shown only when more than one point exists; otherwise both
            ' boxes are emptied.
            If KrCentri.Hagoort_Kr_Nb_Points > 1 Then
                txtEndPoints_SatMin.Text = Format(KrCentri.Hagoort_Kr_Smin_SI, KrCentri.Hagoort_Kr_Smin_F)
                Me.txtEndPoints_SatMin.AccessibleDescription = KrCentri.Hagoort_Kr_Smin_F
                txtEndPoints_SatMax.Text = Format(KrCentri.Hagoort_Kr_Smax_SI, KrCentri.Hagoort_Kr_Smax_F)
                Me.txtEndPoints_SatMax.AccessibleDescription = KrCentri.Hagoort_Kr_Smax_F
            Else
                Me.txtEndPoints_SatMin.Text = ""
                Me.txtEndPoints_SatMax.Text = ""
            End If
            Me.txtHagoortN.Text = Format(KrCentri.Corey_Coeff, KrCentri.Corey_Coeff_F)
            Me.txtHagoortN.AccessibleDescription = KrCentri.Corey_Coeff_F
            Me.txtHagoortKro.Text = Format(KrCentri.Kr_0, KrCentri.Kr_0_F)
            Me.txtHagoortKro.AccessibleDescription = KrCentri.Kr_0_F
        End With
        Navigation.Flag_ActualiseFrames = False
    End Sub
    Private Sub Kr_Hagoort_Coef_To_PowerFit()
        Dim flag_sw As Boolean
        flag_sw = False
        ' If a box does not parse, the user is told and nothing is changed.
        Dim kro, n As Double
        ' Both boxes are parsed before anything is written, so a bad entry leaves VAR_PowerFit
        ' untouched.
        If Not Double.TryParse(Me.txtHagoortKro.Text, kro) OrElse Not Double.TryParse(Me.txtHagoortN.Text, n) Then
            MsgBox("Invalid coefficient value.")
            Exit Sub
        End If
        On Error Resume Next
        With Me
            ' Writes the coefficients into power-fit slot 2, sets its analytical type to "power"
            ' and shows graph 4 before TPF_Moteur recalculates.
            VAR_PowerFit(2).YMax_SI = kro
            VAR_PowerFit(2).Alpha_SI = n
            VAR_PowerFit(2).Complementary = False
            VAR_InfoProperties(2).Analytical_Type = "power"
            VAR_DisplayGraph_XY(4).Visible = True
            TPF_Moteur()
        End With
    End Sub
    Public Sub Validate_Renamed()
        With Me
            With KrCentri
                ' A non-numeric count leaves the stored value as it was.
                If IsNumeric(Me.txtNbPoints_Kr.Text) Then .Calcul_NbPoints = CDbl(Me.txtNbPoints_Kr.Text)
                .Hagoort_Kr_FirstPoint = Me.cboFirstPoint.Text
                ' The typed first point is read only in "user defined" mode; in the other modes
                ' the stored value is kept.
                If .Hagoort_Kr_FirstPoint = "user defined" Then .Hagoort_Kr_FirstPoint_SI = Double.Parse(Me.txtFirstPoint.Text)
                ' Checked (1) gives -1, which converts to True; Unchecked (0) gives False.
                .Speed_Correction = -Me.check_Speed_Cor.CheckState
                .Speed_Cor_Type = cboSpeed_Cor_Type.Text
            End With
            ' Correction runs on the new settings before the controls are refreshed and the main
            ' calculation runs.
            KrCentri_Cor_Moteur()
            Me.Actualise_Frames()
            TPF_Moteur()
        End With
    End Sub
End Class
