' Event handlers for a relative-permeability form that lets the user pick how both fluids' curves
' are described (power, modified power, LET, KrSS, JBN or data points), edit the matching
' coefficients and launch calculation or graph 4. The handlers share global state: RelPerm.Type,
' VAR_InfoProperties entries 2 and 3, VAR_DisplayGraph_XY(4), Indice and the Navigation flags.
' Type-switch handlers call Validate_New first, then change the type, then Actualise_Frames, then
' Validate_Renamed. Most handlers return at once while Navigation.Flag_ActualiseFrames is set, and
' Actualise_Controls clears that flag at its end. Option Compare Text makes every string test
' case-insensitive, so "Power" and "power" match.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Windows.Forms


Partial Friend Class frmTPF_Kr_Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clause on checkGraphKr_CheckedChanged can bind to it.
    ''' </summary>
    Public WithEvents checkGraphKr As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Switches both fluids (entries 2 and 3) to the LET model. Validate_New runs before the type
    ''' changes, and Validate_Renamed runs after the frames are refreshed for the new type. The
    ''' guard stops this from firing again while a frame refresh is under way.
    ''' </summary>
    Private Sub cmdLET_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLET.Click

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_New()
        RelPerm.Type = "Kr LET"
        VAR_InfoProperties(2).Analytical_Type = "Kr LET"
        VAR_InfoProperties(3).Analytical_Type = "Kr LET"
        Actualise_Frames()
        Validate_Renamed()

    End Sub

    ''' <summary>
    ''' Seeds the modified-power coefficients of both fluids from the plain power fit, with H reset
    ''' to zero, and then shows them in the text boxes. It has no refresh guard and does not call
    ''' Validate_Renamed itself.
    ''' </summary>
    Private Sub cmdTransferFromCorey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTransferFromCorey.Click

        For R As Integer = 2 To 3
            With VAR_ModPowerFit(R)
                .YMax_SI = VAR_PowerFit(R).YMax_SI
                .Alpha_SI = VAR_PowerFit(R).Alpha_SI
                .V_SI = VAR_PowerFit(R).Alpha_SI
                .H_SI = 0
            End With
        Next R

        'Init
        With VAR_ModPowerFit(2)
            ' Each value is formatted with its own format string, and that string is also kept in
            ' AccessibleDescription next to the text.
            txtEndPoints_RefFluid_KrMax.Text = Format(.YMax_SI, .YMax_F)
            txtEndPoints_RefFluid_KrMax.AccessibleDescription = .YMax_F
            'Coefficients For P in Kr Reference Fluid
            txtModCorey_RefFluid_Alpha.Text = Format(.Alpha_SI, .Alpha_F)
            txtModCorey_RefFluid_Alpha.AccessibleDescription = .Alpha_F
            txtModCorey_RefFluid_H.Text = Format(.H_SI, .H_F)
            txtModCorey_RefFluid_H.AccessibleDescription = .H_F
            txtModCorey_RefFluid_V.Text = Format(.V_SI, .V_F)
            txtModCorey_RefFluid_V.AccessibleDescription = .V_F
        End With

        ' Entry 3 fills the non-reference-fluid boxes in the same way that entry 2 filled the
        ' reference-fluid boxes.
        With VAR_ModPowerFit(3)
            txtEndPoints_NonRefFluid_KrMax.Text = Format(.YMax_SI, .YMax_F)
            txtEndPoints_NonRefFluid_KrMax.AccessibleDescription = .YMax_F
            'Coefficients For P in Kr nonRefFluid
            txtModCorey_NonRefFluid_Alpha.Text = Format(.Alpha_SI, .Alpha_F)
            txtModCorey_NonRefFluid_Alpha.AccessibleDescription = .Alpha_F
            txtModCorey_NonRefFluid_H.Text = Format(.H_SI, .H_F)
            txtModCorey_NonRefFluid_H.AccessibleDescription = .H_F
            txtModCorey_NonRefFluid_V.Text = Format(.V_SI, .V_F)
            txtModCorey_NonRefFluid_V.AccessibleDescription = .V_F


        End With

    End Sub

    ''' <summary>
    ''' Records the pressed key and its modifiers for other code to read through Navigation.
    ''' KeyPreview, set in Load, makes the form see keys before its controls do.
    ''' </summary>
    Private Sub frmTPF_Kr_Home_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier bits sit above bit 16 of KeyData, so integer division by &H10000 moves Shift,
        ' Control and Alt down to 1, 2 and 4, and And 7 keeps only those. For example, Ctrl+S
        ' gives KeyData &H20053, which becomes 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Shift = Shift And 7

        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift

    End Sub

    Private Sub frmTPF_Kr_Home_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Both flags reset on any key release, so a modifier that is still held after another key
        ' is released reads as none.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0

    End Sub

    ''' <summary>
    ''' Builds the label arrays, restores the saved position, applies a fixed size and colours, and
    ''' applies the licence restriction before marking the form visible.
    ''' </summary>
    Private Sub frmTPF_Kr_Home_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ctl As Control
        Dim tmpArray() As Object

        Me.KeyPreview = True
        'Récup les collections
        tmpArray = InitArray(Me, "_lblEndPointsSat_", Nothing)
        ' ReDim to Length - 1 makes an array of the same size, so Array.Copy takes every element.
        ' An empty result gives ReDim(-1), which is a zero-length array.
        ReDim lblEndPointsSat(tmpArray.Length - 1)
        Array.Copy(tmpArray, lblEndPointsSat, lblEndPointsSat.Length)
        tmpArray = InitArray(Me, "_lblLET_", Nothing)
        ReDim lblLET(tmpArray.Length - 1)
        Array.Copy(tmpArray, lblLET, lblLET.Length)
        tmpArray = InitArray(Me, "_lblModCorey_", Nothing)
        ReDim lblModCorey(tmpArray.Length - 1)
        Array.Copy(tmpArray, lblModCorey, lblModCorey.Length)

        'Récupère les coordonnées
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "RelPermLeft", 0))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "RelPermTop", 0))

        ' This height is only a starting value, because Actualise_Controls recomputes Height from
        ' the visible frames.
        Me.Width = 244
        Me.Height = 638

        ' Pulls the form back when it would fall past the main area. For example, with Main_Height
        ' 700 and a saved Top of 600, 600 + 166.7 exceeds 700, so Top becomes 20. Left uses 4000 /
        ' 60 ≈ 66.7 against Main_Width and resets to 67.
        If Me.Top + 10000 / 60 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 4000 / 60 > GEN_Info.Main_Width Then Me.Left = 67

        ' Both frames share the same left edge, and Actualise_Controls gives them the same Top, so
        ' they occupy one slot and only one of them is ever shown.
        frameModCorey.Left = 8
        frameLET.Left = 8

        UpdateFrameFont(Me)

        Me.BackColor = Color_Home

        ' Me.Controls lists direct children only, so controls nested inside a GroupBox are not
        ' recoloured by this loop.
        For Each ctl In Me.Controls
            If TypeOf ctl Is GroupBox Or TypeOf ctl Is CheckBox Then
                ctl.BackColor = Color_Home

            End If
        Next

        ' Coloured explicitly, whatever its place in the control tree.
        checkGraphKr.BackColor = Color_Home
        cmdCalculate.BackColor = Color_Calculate
        'Init Units
        GEN_Combo_Unit(Me.cboEndPoints_SatUnit, "saturation")

        ' Makes LicenseType a string before the comparison on the next line.
        If IsNothing(Company.LicenseType) Then Company.LicenseType = ""
        ' A "free" licence (any letter case) disables the modified-power and LET buttons and
        ' forces both fluids and RelPerm.Type to "power".
        If Company.LicenseType = "free" Then cmdModCorey.Enabled = False : cmdLET.Enabled = False : RelPerm.Type = "power" : VAR_InfoProperties(2).Analytical_Type = "power" : VAR_InfoProperties(3).Analytical_Type = "power"


        ' Marked visible here and cleared in FormClosed, so Navigation tracks whether this form is
        ' open.
        Navigation.Feuille_Visible(FORM_TPF_KR_HOME) = True

    End Sub

    ''' <summary>
    ''' Cancel is written back unchanged, so this handler never blocks closing.
    ''' </summary>
    Private Sub frmTPF_Kr_Home_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        eventArgs.Cancel = Cancel
    End Sub


    Private Sub frmTPF_Kr_Home_FormClosed(ByVal eventSender As Object, ByVal eventArgs As FormClosedEventArgs) Handles Me.FormClosed

        ' The position is saved only in the Normal window state, so minimised or maximised
        ' coordinates are not restored by the next Load.
        If Me.WindowState <> FormWindowState.Minimized And Me.WindowState <> FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "RelPermLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "RelPermTop", CStr(Me.Top))
        End If

        Navigation.Feuille_Visible(FORM_TPF_KR_HOME) = False

    End Sub

    ''' <summary>
    ''' Both flags are checked, so the graph is not launched while frames are being refreshed or
    ''' while a child form is being shown with Flag_Initialization set.
    ''' </summary>
    Private Sub checkGraphKr_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkGraphKr.CheckedChanged

        If Navigation.Flag_ActualiseFrames Then Return
        If Navigation.Flag_Initialization Then Return

        Navigation.Feuille_Focus = 0
        ' CheckState Checked is 1, so negating it gives -1 (VB True). Unchecked gives 0.
        VAR_DisplayGraph_XY(4).Visible = -checkGraphKr.CheckState
        ' Indice is set to 4 before the call, as in the other handlers that launch graph 4.
        Indice = 4
        TPF_Lance_Graph_XY()

    End Sub

    ''' <summary>
    ''' All calculation is delegated to CYD_Calculate, which takes no arguments.
    ''' </summary>
    Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click

        CYD_Calculate()

    End Sub

    ''' <summary>
    ''' The Corey button selects the type stored as "power" and follows the same switch sequence as
    ''' cmdLET_Click.
    ''' </summary>
    Private Sub cmdCorey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCorey.Click

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_New()
        RelPerm.Type = "power"
        VAR_InfoProperties(2).Analytical_Type = "power"
        VAR_InfoProperties(3).Analytical_Type = "power"
        Actualise_Frames()
        Validate_Renamed()

    End Sub

    ''' <summary>
    ''' Unlike the analytical switches, this handler skips Validate_New and leaves
    ''' VAR_InfoProperties untouched. It only sets the type and opens the data-points form for
    ''' Indice 2.
    ''' </summary>
    Private Sub cmdDatapoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDatapoints.Click

        If Navigation.Flag_ActualiseFrames Then Return
        RelPerm.Type = "points"
        Indice = 2

        With VAR_DisplayGraph_XY(4)
            ' A zero code is replaced by 2, and any non-zero choice already made is kept.
            If .DataPoints_CodeLP = 0 Then .DataPoints_CodeLP = 2
        End With

        ' The flag is raised only around Show, so handlers that test it, such as
        ' checkGraphKr_CheckedChanged, return while the child form loads. Activate runs after the
        ' flag is cleared.
        Navigation.Flag_Initialization = True
        frmTPF_DataPoints.Show()
        Navigation.Flag_Initialization = False
        frmTPF_DataPoints.Activate()

        frmTPF_DataPoints.Actualise_Frames()


    End Sub

    ''' <summary>
    ''' Opens the JBN form and redraws graph 4, then refreshes the child's frames before this form's
    ''' own. VAR_InfoProperties is not changed here.
    ''' </summary>
    Private Sub cmdJBN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdJBN.Click


        If Navigation.Flag_ActualiseFrames Then Return
        Validate_New()
        RelPerm.Type = "JBN"

        Navigation.Flag_Initialization = True
        frmRELPERM_KrUSS_JBN.Show()
        Navigation.Flag_Initialization = False
        frmRELPERM_KrUSS_JBN.Activate()

        Indice = 4
        With VAR_DisplayGraph_XY(Indice)
            If .DataPoints_CodeLP = 0 Then .DataPoints_CodeLP = 2
        End With

        Indice = 4
        TPF_Lance_Graph_XY()

        frmRELPERM_KrUSS_JBN.Actualise_Frames()

        Actualise_Frames()


    End Sub

    ''' <summary>
    ''' Has no refresh guard and does not change RelPerm.Type. It only opens the data-points form
    ''' with Indice 2, in the same way as cmdDatapoints_Click.
    ''' </summary>
    Private Sub cmdkrFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdkrFit.Click

        Indice = 2
        Navigation.Flag_Initialization = True
        frmTPF_DataPoints.Show()
        Navigation.Flag_Initialization = False
        frmTPF_DataPoints.Activate()

        frmTPF_DataPoints.Actualise_Frames()
    End Sub


    ''' <summary>
    ''' Follows the same sequence as cmdJBN_Click, but for the KrSS form.
    ''' </summary>
    Private Sub cmdKrSS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKrSS.Click

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_New()
        RelPerm.Type = "KrSS"
        Navigation.Flag_Initialization = True
        frmRELPERM_KrSS_Analytical.Show()
        Navigation.Flag_Initialization = False
        frmRELPERM_KrSS_Analytical.Activate()

        Indice = 4
        With VAR_DisplayGraph_XY(Indice)
            If .DataPoints_CodeLP = 0 Then .DataPoints_CodeLP = 2
        End With

        Indice = 4
        TPF_Lance_Graph_XY()

        frmRELPERM_KrSS_Analytical.Actualise_Frames()

        Actualise_Frames()

    End Sub

    ''' <summary>
    ''' Mirrors cmdLET_Click for the "modified Power" type.
    ''' </summary>
    Private Sub cmdModCorey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModCorey.Click

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_New()
        RelPerm.Type = "modified Power"
        VAR_InfoProperties(2).Analytical_Type = "modified Power"
        VAR_InfoProperties(3).Analytical_Type = "modified Power"
        Actualise_Frames()
        Validate_Renamed()

    End Sub

    ''' <summary>
    ''' Applies the current text box values on demand, outside any type switch.
    ''' </summary>
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click


        Validate_Renamed()

    End Sub

    ''' <summary>
    ''' Selects all text on focus so that typing replaces the value. It relies on ActiveControl
    ''' already being the box that was entered.
    ''' </summary>
    Private Sub txtCoreyNonRefFluid_Alpha_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCoreyNonRefFluid_Alpha.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' Each edited coefficient is applied when the box loses focus. The guard skips this while
    ''' frames are refreshing, when text is being set by code. Cancel is never set, so focus always
    ''' moves on.
    ''' </summary>
    Private Sub txtCoreyNonRefFluid_Alpha_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCoreyNonRefFluid_Alpha.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtCoreyRefFluid_Alpha_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCoreyRefFluid_Alpha.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtCoreyRefFluid_Alpha_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCoreyRefFluid_Alpha.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtEndPoints_NonRefFluid_KrMax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEndPoints_NonRefFluid_KrMax.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtEndPoints_NonRefFluid_KrMax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEndPoints_NonRefFluid_KrMax.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtEndPoints_RefFluid_KrMax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEndPoints_RefFluid_KrMax.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtEndPoints_RefFluid_KrMax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEndPoints_RefFluid_KrMax.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    ''' <summary>
    ''' The saturation bounds use the same select-on-enter pattern as the other boxes.
    ''' </summary>
    Private Sub txtEndPoints_SatMax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEndPoints_SatMax.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' Saturation limits go through the same Validate_Renamed path as the coefficients.
    ''' </summary>
    Private Sub txtEndPoints_Satmax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEndPoints_SatMax.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtEndPoints_SatMin_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEndPoints_SatMin.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtEndPoints_SatMin_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEndPoints_SatMin.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtLET_NonRefFLuid_E_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLET_NonRefFLuid_E.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' The three LET boxes for each fluid (L, E, T) each revalidate independently.
    ''' </summary>
    Private Sub txtLET_NonRefFLuid_E_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLET_NonRefFLuid_E.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtLET_NonRefFLuid_L_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLET_NonRefFLuid_L.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtLET_NonRefFLuid_L_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLET_NonRefFLuid_L.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtLET_NonRefFLuid_T_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLET_NonRefFLuid_T.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtLET_NonRefFLuid_T_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLET_NonRefFLuid_T.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtLET_RefFLuid_E_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLET_RefFLuid_E.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtLET_RefFLuid_E_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLET_RefFLuid_E.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtLET_RefFLuid_L_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLET_RefFLuid_L.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtLET_RefFLuid_L_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLET_RefFLuid_L.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtLET_RefFLuid_T_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLET_RefFLuid_T.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtLET_RefFLuid_T_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLET_RefFLuid_T.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtModCorey_NonRefFluid_Alpha_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtModCorey_NonRefFluid_Alpha.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' The modified-power boxes (Alpha, H, V) for each fluid follow the same pattern.
    ''' </summary>
    Private Sub txtModCorey_NonRefFluid_Alpha_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtModCorey_NonRefFluid_Alpha.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtModCorey_NonRefFluid_H_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtModCorey_NonRefFluid_H.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtModCorey_NonRefFluid_H_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtModCorey_NonRefFluid_H.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtModCorey_NonRefFluid_V_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtModCorey_NonRefFluid_V.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtModCorey_NonRefFluid_V_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtModCorey_NonRefFluid_V.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtModCorey_RefFluid_Alpha_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtModCorey_RefFluid_Alpha.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtModCorey_RefFluid_Alpha_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtModCorey_RefFluid_Alpha.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtModCorey_RefFluid_H_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtModCorey_RefFluid_H.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtModCorey_RefFluid_H_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtModCorey_RefFluid_H.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

    Private Sub txtModCorey_RefFluid_V_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtModCorey_RefFluid_V.Enter

        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtModCorey_RefFluid_V_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtModCorey_RefFluid_V.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub


    ''' <summary>
    ''' Lays out the form for the current RelPerm.Type: it shows one coefficient frame, positions
    ''' cmdCalculate and checkGraphKr under it, sizes the form and finally clears
    ''' Flag_ActualiseFrames.
    ''' </summary>
    Private Sub Actualise_Controls()
        Dim ypos As Single
        Dim ShowLessOption As Boolean

        ' JBN and KrSS are disabled for these subcategories. Nothing in this routine re-enables
        ' them.
        Select Case GEN_Info.SousCategorie
            Case "TPF_Centri", "KrPcCentri"
                cmdJBN.Enabled = False
                cmdKrSS.Enabled = False
        End Select


        'Option de disparation du frame datapoints jusqu'au bout
        ShowLessOption = Convert.ToBoolean(GetSetting(My.Application.Info.Title, "Settings_v8", "ShowingLessOption", "True"))
        frameKrdatapoints.Visible = Not (ShowLessOption)


        If frameKrdatapoints.Visible Then

        Else
            ' With the data-points frame hidden, the other frames move up into its slot, each
            ' placed 7 pixels below the one above.
            frameAnalytical.Top = frameKrdatapoints.Top
            frameEndPoints.Top = frameAnalytical.Top + frameAnalytical.Height + 7
            frameCorey.Top = frameEndPoints.Top + frameEndPoints.Height + 7
            frameModCorey.Top = frameCorey.Top
            frameLET.Top = frameCorey.Top
        End If


        'Choix Du Type de LIssage
        If RelPerm.Type = "" Then

            If (VAR_InfoProperties(2).Analytical_Type = "power") And (VAR_InfoProperties(3).Analytical_Type = "power") Then
                RelPerm.Type = "power"

            ElseIf (VAR_InfoProperties(2).Analytical_Type = "modified Power") And (VAR_InfoProperties(3).Analytical_Type = "modified Power") Then
                RelPerm.Type = "modified Power"

            ElseIf (VAR_InfoProperties(2).Analytical_Type = "Kr LET") And (VAR_InfoProperties(3).Analytical_Type = "Kr LET") Then
                RelPerm.Type = "Kr LET"

            End If

        End If

        ' At most one coefficient frame is visible. The points, JBN and KrSS types show none.
        frameCorey.Visible = (RelPerm.Type = "power")
        frameModCorey.Visible = (RelPerm.Type = "modified Power")
        frameLET.Visible = (RelPerm.Type = "Kr LET")

        Select Case RelPerm.Type
            Case "power"
                frameEndPoints.Visible = True
                cmdCalculate.Visible = True
                cmdCalculate.Top = frameCorey.Top + frameCorey.Height + 7
                ypos = cmdCalculate.Top + cmdCalculate.Height + 7

            Case "modified Power"
                frameEndPoints.Visible = True
                cmdCalculate.Visible = True
                cmdCalculate.Top = frameModCorey.Top + frameModCorey.Height + 7
                ypos = cmdCalculate.Top + cmdCalculate.Height + 7

            ' Each analytical case places cmdCalculate 7 pixels under its frame and sets ypos 7
            ' pixels below the button.
            Case "LET", "Kr LET"
                frameEndPoints.Visible = True
                cmdCalculate.Visible = True
                cmdCalculate.Top = frameLET.Top + frameLET.Height + 7
                ypos = cmdCalculate.Top + cmdCalculate.Height + 7

            ' Covers points, JBN, KrSS and an empty type: the end-point frame and the calculate
            ' button are hidden, and the form ends just below the analytical frame.
            Case Else
                frameEndPoints.Visible = False
                cmdCalculate.Visible = False
                ypos = frameAnalytical.Top + frameAnalytical.Height + 7

        End Select

        checkGraphKr.Visible = True
        ' The checkbox always takes cmdCalculate's Top, even when that button is hidden and its
        ' Top is left from an earlier layout.
        checkGraphKr.Top = cmdCalculate.Top
        checkGraphKr.Left = 8

        ' Adds 35 below ypos. For example, a button at Top 400 with Height 30 gives ypos 437 and a
        ' form height of 472.
        Me.Height = ypos + 35

        ' Cleared last, so the guarded handlers stay inactive until the whole layout is done.
        Navigation.Flag_ActualiseFrames = False

    End Sub

End Class
