' Edits one Klinkenberg correlation record held in Klinken_Correl: gas permeability, porosity and
' pressure inputs with unit combos, plus read-only b and KInf boxes for each of the NbCorr
' correlations. Load gathers the numbered controls into arrays, restores the saved position,
' colours the read-only boxes and fills the unit combos. Validate_Renamed reads the boxes into SI
' values, then Actualise_Format and Actualise_Frames redraw the form from the record. While a
' redraw runs, Navigation.Flag_ActualiseFrames is set, and the change handlers exit early so they
' do not re-enter validation. Calculate validates, runs Klinkenberg_correlation_calcul, then
' redraws.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Friend Class frmPERM_Klinkenberg_correlation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control arrays filled in Load from InitArray. The loops index them 1 To NbCorr, so each
    ''' array needs at least NbCorr + 1 elements.
    ''' </summary>
    Public FrameCorr() As GroupBox
    Public PictureCorr() As PictureBox

    Public lblKinf() As Label
    Public lblUnitKInf() As Label
    Public lblUnitb() As Label
    Public lblbJones() As Label

    Public txtKInf() As TextBox
    Public txtb() As TextBox

    Private Sub frmPERM_Klinkenberg_correlation_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier keys sit in the high word of KeyData, so integer division by &H10000 shifts
        ' them down. Ctrl+S is &H20053, which gives 2; And 7 then keeps the Shift (1), Control (2)
        ' and Alt (4) bits.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' The key state is published globally for Navigation and is reset to zero on KeyUp.
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7
    End Sub

    Private Sub frmPERM_Klinkenberg_correlation_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0

    End Sub

    Private Sub frmPERM_Klinkenberg_correlation_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim Temp_ctl As Control
        Dim Ctl_Array() As Object

        ' With KeyPreview on, the form's KeyDown and KeyUp run before the focused control's
        ' handlers.
        Me.KeyPreview = True

        '+- INITIALISATION OF FORMS LEVEL ARRAYS
        Ctl_Array = InitArray(Me, "_FrameCorr_", Nothing)
        ' Each array is sized to the InitArray result and then copied. An empty result gives
        ' ReDim(-1), which is an empty array.
        ReDim FrameCorr(Ctl_Array.Length - 1)
        Array.Copy(Ctl_Array, FrameCorr, FrameCorr.Length)
        Ctl_Array = InitArray(Me, "_PictureCorr_", Nothing)
        ReDim PictureCorr(Ctl_Array.Length - 1)
        Array.Copy(Ctl_Array, PictureCorr, PictureCorr.Length)
        Ctl_Array = InitArray(Me, "_lblKinf_", Nothing)
        ReDim lblKinf(Ctl_Array.Length - 1)
        Array.Copy(Ctl_Array, lblKinf, lblKinf.Length)
        Ctl_Array = InitArray(Me, "_lblUnitKInf_", Nothing)
        ReDim lblUnitKInf(Ctl_Array.Length - 1)
        Array.Copy(Ctl_Array, lblUnitKInf, lblUnitKInf.Length)
        Ctl_Array = InitArray(Me, "_lblUnitb_", Nothing)
        ReDim lblUnitb(Ctl_Array.Length - 1)
        Array.Copy(Ctl_Array, lblUnitb, lblUnitb.Length)
        Ctl_Array = InitArray(Me, "_lblbJones_", Nothing)
        ReDim lblbJones(Ctl_Array.Length - 1)
        Array.Copy(Ctl_Array, lblbJones, lblbJones.Length)
        Ctl_Array = InitArray(Me, "_txtKInf_", Nothing)
        ReDim txtKInf(Ctl_Array.Length - 1)
        Array.Copy(Ctl_Array, txtKInf, txtKInf.Length)
        Ctl_Array = InitArray(Me, "_txtb_", Nothing)
        ReDim txtb(Ctl_Array.Length - 1)
        Array.Copy(Ctl_Array, txtb, txtb.Length)

        '+- POSITION OF INPUT FRAME - ON MAIN SCREEN
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_Klinkenberg_correlationLeft", CStr(0))))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_Klinkenberg_correlationTop", CStr(0))))

        ' This fixed size replaces the designer size on every load.
        Me.Width = 332
        Me.Height = 480

        ' A saved position too far down or right is pulled back. With Main_Height 800 and a saved
        ' Top of 700, 866 > 800, so Top becomes 20.
        If Me.Top + 166 > GEN_Info.Main_Height Then
            Me.Top = 20
        End If
        If Me.Left + 66 > GEN_Info.Main_Width Then
            Me.Left = 66
        End If

        UpdateFrameFont(Me)
        Me.BackColor = Color_Home

        '+- MODIFY BACKCOLOR OF ALL FRAMES AND CHECK BOXES

        For Each Temp_ctl In Controls
            If TypeOf Temp_ctl Is GroupBox Or TypeOf Temp_ctl Is CheckBox Then
                Temp_ctl.BackColor = GEN_Definitions.Color_Home
            End If
        Next

        '+- READ ONLY TEXT BOX
        With Klinken_Correl
            ' Only the computed b and KInf boxes are shaded read-only; the three inputs keep their
            ' normal colour.
            For i = 1 To .NbCorr
                txtb(i).BackColor = Color_Read_Only
                txtKInf(i).BackColor = Color_Read_Only

            Next

            GEN_Combo_Unit(cboPermGas, "permeability")
            GEN_Combo_Unit(cboPorosity, "porosity")
            GEN_Combo_Unit(cboPressure, "pressure")
            GEN_Combo_Unit(cboPermInfUnit, "permeability")
            GEN_Combo_Unit(cbob, "pressure")

        End With

        ' Marks the form as open for Navigation; FormClosed clears the flag again.
        Navigation.Feuille_Visible(FORM_PERM_KLINKENBERG_CORRELATION) = True

        Exit Sub
    End Sub

    Private Sub frmPERM_Klinkenberg_correlation_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Minimized or maximized coordinates do not describe the normal window placement, so the
        ' position is saved only in the normal state.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            '+- SAVE POSITION OF INPUT FRAME - ON MAIN SCREEN
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_Klinkenberg_correlationLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_Klinkenberg_correlationTop", CStr(Me.Top))
        End If

        Navigation.Feuille_Visible(FORM_PERM_KLINKENBERG_CORRELATION) = False

        Exit Sub
    End Sub

    Private Sub cbob_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbob.SelectedIndexChanged
        ' Skip while a redraw or initialization is setting combo text, otherwise each assignment
        ' would validate and redraw again.
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub cboPermInfUnit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPermInfUnit.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Call Validate_Renamed()

    End Sub

    Private Sub check_KgP_auto_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles check_KgP_auto.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        ' Only a redraw is needed: Actualise_Frames disables the inputs and loads defaults when
        ' the box is checked.
        Call Actualise_Frames()
    End Sub

    Private Sub cmdCalculate_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Dim NoMesg As Boolean

        ' The record must hold the current box values before calculating. NoMesg is passed at its
        ' default, False.
        Validate_Renamed()
        Call Klinkenberg_correlation_calcul(NoMesg)

        Call Actualise_Frames()
    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtPermGas_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPermGas.Enter
        ' On Enter, ActiveControl is the box just entered, so its whole text gets selected.
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtPorosity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPorosity.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtPressure_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPressure.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' Copies the display formats, which are kept in each box's AccessibleDescription, back into
    ''' the record. Actualise_Frames writes them out again, so the formats survive a redraw.
    ''' </summary>
    Sub Actualise_Format()
        Dim i As Integer

        With Klinken_Correl

            .Kg_F = txtPermGas.AccessibleDescription
            .Phi_F = txtPorosity.AccessibleDescription
            .P_F = txtPressure.AccessibleDescription

            For i = 1 To .NbCorr
                .b_F(i) = txtb(i).AccessibleDescription
                .KInf_F(i) = txtKInf(i).AccessibleDescription

            Next
        End With
    End Sub

    Public Sub Actualise_Frames()
        ' A failing statement is skipped and the next one runs, so the flag reset at the end still
        ' happens.
        On Error Resume Next

        ' Setting combo Text below can raise SelectedIndexChanged; this flag makes those handlers
        ' return at once.
        Navigation.Flag_ActualiseFrames = True

        If check_KgP_auto.CheckState = System.Windows.Forms.CheckState.Checked Then
            txtPermGas.Enabled = False
            txtPorosity.Enabled = False
            txtPressure.Enabled = False
            cboPermGas.Enabled = False
            cboPorosity.Enabled = False
            cboPressure.Enabled = False
        Else
            txtPermGas.Enabled = True
            txtPorosity.Enabled = True
            txtPressure.Enabled = True
            cboPermGas.Enabled = True
            cboPorosity.Enabled = True
            cboPressure.Enabled = True
        End If

        Dim i As Integer
        Dim y As Double
        With Klinken_Correl

            ' Defaults are loaded for a blank record (all three SI values summing to 0) or
            ' whenever automatic mode is checked, overwriting the inputs.
            If .Kg_SI + .Phi_SI + .P_SI = 0 Or check_KgP_auto.CheckState = System.Windows.Forms.CheckState.Checked Then
                Call Klinkenberg_Correlation_Defaut()
            End If


            '+- SELECT DEFAUT UNITS


            If .Kg_U = "" Then .Kg_U = "mdarcy"
            ' Empty units fall back to mdarcy, frac. and bar before they are shown.
            cboPermGas.Text = .Kg_U
            ' The display value is the SI value divided by the unit factor; Validate_Renamed
            ' multiplies it back. A Kg_SI equal to twice the mdarcy factor shows as 2.
            y = .Kg_SI / Factor_Unit("permeability", .Kg_U)
            txtPermGas.Text = Format(y, .Kg_F)
            txtPermGas.AccessibleDescription = .Kg_F

            If .Phi_U = "" Then .Phi_U = "frac."
            cboPorosity.Text = .Phi_U
            y = .Phi_SI / Factor_Unit("porosity", .Phi_U)
            txtPorosity.Text = Format(y, .Phi_F)
            txtPorosity.AccessibleDescription = .Phi_F

            If .P_U = "" Then .P_U = "bar"
            cboPressure.Text = .P_U
            y = .P_SI / Factor_Unit("pressure", .P_U)
            txtPressure.Text = Format(y, .P_F)
            txtPressure.AccessibleDescription = .P_F

            ' Index 0 of KInf_U and b_U holds the unit chosen in the combo, and the loop below
            ' copies it to every correlation.
            If .KInf_U(0) = "" Then .KInf_U(0) = "mdarcy"
            cboPermInfUnit.Text = .KInf_U(0)
            If .b_U(0) = "" Then .b_U(0) = "bar"
            cbob.Text = .b_U(0)

            For i = 1 To .NbCorr

                .b_U(i) = .b_U(0)
                y = .b_SI(i) / Factor_Unit("pressure", .b_U(i))
                txtb(i).Text = Format(y, .b_F(i))
                txtb(i).AccessibleDescription = .b_F(i)
                ' The unit labels are rebuilt on each redraw, so a combo change shows up after
                ' validation.
                lblUnitb(i).Text = "(" & .b_U(i) & ")"

                .KInf_U(i) = .KInf_U(0)
                y = .KInf_SI(i) / Factor_Unit("permeability", .KInf_U(i))
                txtKInf(i).Text = Format(y, .KInf_F(i))
                txtKInf(i).AccessibleDescription = .KInf_F(i)
                lblUnitKInf(i).Text = "(" & .KInf_U(i) & ")"
            Next

        End With

        Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' If CDbl raises on empty or non-numeric text, Resume Next skips that assignment, and the SI
    ''' value keeps its previous content.
    ''' </summary>
    Public Sub Validate_Renamed()
        On Error Resume Next

        With Klinken_Correl
            .Kg_U = cboPermGas.Text
            .Kg_SI = CDbl(txtPermGas.Text) * Factor_Unit("permeability", .Kg_U)
            .Phi_U = cboPorosity.Text
            .Phi_SI = CDbl(txtPorosity.Text) * Factor_Unit("porosity", .Phi_U)
            .P_U = cboPressure.Text
            .P_SI = CDbl(txtPressure.Text) * Factor_Unit("pressure", .P_U)

            Dim i As Integer
            .KInf_U(0) = cboPermInfUnit.Text
            .b_U(0) = cbob.Text
            For i = 1 To .NbCorr
                .KInf_U(i) = .KInf_U(0)
                .b_U(i) = .b_U(0)
            Next

            ' Formats are captured before the redraw, because Actualise_Frames reformats every box
            ' with the record's formats.
            Call Actualise_Format()
            Call Actualise_Frames()

        End With
    End Sub
End Class
