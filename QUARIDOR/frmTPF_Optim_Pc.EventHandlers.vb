' Event handlers for a parameter-fitting form that works in one of two layouts, chosen by
' VAR_InfoProperties(1).Analytical_Type: "log(X^beta)" or "Pc LET". Load builds arrays of bound
' text boxes, restores the saved window position, colors the controls and places the frames for
' the active layout. Check box handlers copy fit flags into TPF_Optim and set Navigation.Modif.
' Text box and option handlers send edits through Validate_Renamed. Every handler that changes
' data returns early while Navigation.Flag_Initialization is set, and most also return while
' Navigation.Flag_ActualiseFrames is set, so programmatic refreshes do not start validation again.
' Actualise_Format copies each text box's AccessibleDescription into the matching format field of
' TPF_Optim.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTPF_Optim_Pc
    Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Runs once per form instance and does nothing while the application is initializing.
    ''' Otherwise it fills the bound arrays, restores the position, recolors the controls, sizes and
    ''' lays out the frames for the analytical type, then marks the form visible in Navigation.
    ''' </summary>
    Private Sub frmTPF_Optim_Pc_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        '-----------------------------------------------------------------------------------------------------
        ' INIT
        '-----------------------------------------------------------------------------------------------------

        If Navigation.Flag_Initialization Then Exit Sub

        ' With KeyPreview set, key events reach the form before the control that has focus.
        Me.KeyPreview = True '  La fenêtre reçoit les event key avant le controle qui a le focus

        '---------------------------------------
        ' Init Boundary for customization
        '---------------------------------------
        Dim Ctrl As System.Windows.Forms.Control
        ' Reused as a temporary for each of the four control groups, so every group gets its own
        ' correctly sized copy.
        Dim Array_Ctrl() As Object

        ' InitArray collects the controls matching the name pattern. The target is then resized to
        ' that count and filled by copying. Actualise_Format later reads indexes 0 to 3 of
        ' TextLowValue and TextUpValue, and 0 to 8 of the LET arrays, so those controls must be
        ' found here.
        Array_Ctrl = InitArray(Me, "_TextLowValue_", Nothing)
        ReDim TextLowValue(Array_Ctrl.Length - 1)
        Array.Copy(Array_Ctrl, TextLowValue, TextLowValue.Length)

        Array_Ctrl = InitArray(Me, "_TextUpValue_", Nothing)
        ReDim TextUpValue(Array_Ctrl.Length - 1)
        Array.Copy(Array_Ctrl, TextUpValue, TextUpValue.Length)

        Array_Ctrl = InitArray(Me, "_TextLETLowValue_", Nothing)
        ReDim TextPcLETLowValue(Array_Ctrl.Length - 1)
        Array.Copy(Array_Ctrl, TextPcLETLowValue, TextPcLETLowValue.Length)

        Array_Ctrl = InitArray(Me, "_TextLETUpValue_", Nothing)
        ReDim TextPcLETUpValue(Array_Ctrl.Length - 1)
        Array.Copy(Array_Ctrl, TextPcLETUpValue, TextPcLETUpValue.Length)

        '---------------------------------
        ' Init Left - Top
        '--------------------------------

        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_PcLeft", 135)))
        ' Settings are stored as strings and read back through CSng then CInt. On first run the
        ' defaults are Left 135 and Top 0.
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_PcTop", 0)))

        ' Pulls the form back on screen when the saved position lies too far down or right of the
        ' main window. For example, with Main_Height 800 and a saved Top of 700, 700 + 165 = 865 >
        ' 800, so Top becomes 20. With Main_Width 1000 and Left 960, 960 + 65 > 1000, so Left
        ' becomes 65.
        If Me.Top + 165 > GEN_Info.Main_Height Then
            Me.Top = 20
        End If

        If Me.Left + 65 > GEN_Info.Main_Width Then
            Me.Left = 65
        End If

        '--------------------------------------------------------------------
        '  GENERAL
        '--------------------------------------------------------------------

        Call UpdateFrameFont(Me)

        ' Form background color
        Me.BackColor = Color_Optim

        ' Init select color of the Controls with the appropriate background color
        With Me
            ' Walks three levels only: top-level controls, the children of group boxes, and the
            ' children of panels inside group boxes. Controls nested deeper keep their designer
            ' colors, and top-level controls that are neither check boxes nor group boxes are left
            ' alone.
            For Each Ctrl In .Controls
                Select Case True
                    Case TypeOf Ctrl Is System.Windows.Forms.CheckBox
                        Ctrl.BackColor = Color_Optim
                    Case TypeOf Ctrl Is System.Windows.Forms.GroupBox
                        Ctrl.BackColor = Color_Optim
                        ' Inside a group box, check boxes, radio buttons and labels take the form
                        ' color. A text box changes color only when it is a "_final" box.
                        For Each Ctrl2 As System.Windows.Forms.Control In Ctrl.Controls
                            Select Case True
                                Case TypeOf Ctrl2 Is System.Windows.Forms.CheckBox, TypeOf Ctrl2 Is System.Windows.Forms.RadioButton, TypeOf Ctrl2 Is System.Windows.Forms.Label
                                    Ctrl2.BackColor = Color_Optim
                                Case TypeOf Ctrl2 Is System.Windows.Forms.TextBox
                                    ' Option Compare Text and CompareMethod.Text make this match
                                    ' case-insensitive, so "_Final" and "_final" both get the
                                    ' read-only color. Other text boxes keep their color.
                                    If InStr(Ctrl2.Name, "_final", CompareMethod.Text) > 0 Then Ctrl2.BackColor = Color_Read_Only
                                Case TypeOf Ctrl2 Is System.Windows.Forms.Panel
                                    Ctrl2.BackColor = Color_Optim
                                    For Each Ctrl3 As System.Windows.Forms.Control In Ctrl2.Controls
                                        Select Case True
                                            Case TypeOf Ctrl3 Is System.Windows.Forms.CheckBox
                                                Ctrl3.BackColor = Color_Optim
                                            Case TypeOf Ctrl3 Is System.Windows.Forms.TextBox
                                                If InStr(Ctrl3.Name, "_final", CompareMethod.Text) > 0 Then Ctrl3.BackColor = Color_Read_Only
                                        End Select
                                    Next
                            End Select
                        Next
                End Select
            Next Ctrl
        End With


        '--------------------------------------------------------------------
        '  LOG Beta
        '--------------------------------------------------------------------
        Call GEN_Combo_Unit(cboLogbeta_Pressure_U, "pressure")
        ' Both unit combos are filled from the same "pressure" unit list.
        Call GEN_Combo_Unit(cboPcLET_Pressure_U, "pressure")

        ' Only the two known analytical types resize the form. Any other value keeps the designer
        ' size and skips the frame layout below.
        Select Case VAR_InfoProperties(1).Analytical_Type

            Case "log(X^beta)"

                Me.Width = 390
                Me.Height = 260

            Case "Pc LET"

                Me.Width = 390
                ' The height follows the LET frame. The frame bottom plus 54 pixels leaves room
                ' for the two check boxes placed 6 pixels under the frame.
                Me.Height = FramePcLET.Top + FramePcLET.Height + 54

        End Select

        ' LogBeta Pc Parameters Frame -------------------------------------
        Select Case VAR_InfoProperties(1).Analytical_Type

            Case "log(X^beta)"

                FrameLogBeta.Top = 6
                FrameLogBeta.Left = 8

                ' Order matters. So takes Beta's old position before Beta moves into Pt's slot. If
                ' Beta moved first, So would copy Pt's position and the two frames would overlap.
                FrameLogBeta_So.Top = FrameLogBeta_Beta.Top
                FrameLogBeta_So.Left = FrameLogBeta_Beta.Left

                FrameLogBeta_Beta.Top = FrameLogBeta_Pt.Top
                FrameLogBeta_Beta.Left = FrameLogBeta_Pt.Left
                FrameLogBeta.Height = 193

                checkDisplayBounds.Left = 136
                checkGraphPc.Left = 24

                ' The two check boxes sit 60 pixels above the form's bottom edge. With Height 260,
                ' their Top is 200.
                checkDisplayBounds.Top = Me.Height - 60
                checkGraphPc.Top = Me.Height - 60

                ' LET Pc Parameters Frame -------------------------------------
            Case "Pc LET"

                FramePcLET.Top = 6
                FramePcLET.Left = 8

                checkDisplayBounds.Left = 136
                checkGraphPc.Left = 24

                ' Both check boxes sit 6 pixels below the LET frame. Because the form height is
                ' frame bottom + 54, this leaves 48 pixels under their top edge.
                checkDisplayBounds.Top = FramePcLET.Top + FramePcLET.Height + 6
                checkGraphPc.Top = FramePcLET.Top + FramePcLET.Height + 6

                ' Appends " - " and the LET_Type of the first LET fit to the designer caption of
                ' the frame.
                FramePcLET.Text = FramePcLET.Text & " - " & VAR_Pc_LETFit(1).LET_Type.ToString

        End Select

        '--------------------------------------------------------------------
        ' Visibility Form Windows Management
        '--------------------------------------------------------------------
        Navigation.Feuille_Visible(FORM_TPF_OPTIM_PC) = True

    End Sub

    ''' <summary>
    ''' Validates the entries only when the user closes the window. Closing because the application
    ''' exits or Windows shuts down skips Validate_Renamed.
    ''' </summary>
    Private Sub frmTPF_Optim_Pc_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Navigation.Flag_Initialization Then Exit Sub

        ' Cancel is read and written back unchanged, so nothing in this handler stops the form
        ' from closing.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            Call Validate_Renamed()
        End If

        eventArgs.Cancel = Cancel

    End Sub

    ''' <summary>
    ''' Saves Left and Top only when the window is in Normal state. This way the next Load never
    ''' restores coordinates taken while the form was minimized or maximized.
    ''' </summary>
    Private Sub frmTPF_Optim_Pc_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If Navigation.Flag_Initialization Then Exit Sub

        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Or Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
        Else
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_PcLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_PcTop", CStr(Me.Top))
        End If

        Navigation.Feuille_Visible(FORM_TPF_OPTIM_PC) = False
        ' Closing this form also closes the first interpolation window when Navigation reports it
        ' open.
        If Navigation.Table_OptimInterpol_Visible(1) Then frmVAR_Interpol_Optim(1).Close()

    End Sub

    ''' <summary>
    ''' Stores the chosen pressure unit in TPF_Optim.Pc_U. If Factor_Unit returns a factor below
    ''' 1e-30, the unit falls back to "Pa". Both pressure combos write this same field, so the unit
    ''' is shared by the two layouts.
    ''' </summary>
    Private Sub cboLogbeta_Pressure_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLogbeta_Pressure_U.SelectedIndexChanged

        Dim factor As Double
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        TPF_Optim.Pc_U = cboLogbeta_Pressure_U.Text

        ' Test validité de l'unité
        factor = Factor_Unit("pressure", TPF_Optim.Pc_U)
        If factor < 1.0E-30 Then
            TPF_Optim.Pc_U = "Pa"
            factor = 1
        End If

        ' Redraws the frames with the unit that was finally kept. The Flag_ActualiseFrames guard
        ' above stops this handler from running again when a refresh resets the combo.
        Call Actualise_Frames()

    End Sub

    ''' <summary>
    ''' Same logic as the log-beta unit combo, for the LET frame. Its result lands in the same
    ''' TPF_Optim.Pc_U.
    ''' </summary>
    Private Sub cboPcLET_Pressure_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPcLET_Pressure_U.SelectedIndexChanged

        Dim factor As Double
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        TPF_Optim.Pc_U = cboPcLET_Pressure_U.Text

        ' Test validité de l'unité
        factor = Factor_Unit("pressure", TPF_Optim.Pc_U)
        If factor < 1.0E-30 Then
            TPF_Optim.Pc_U = "Pa"
            factor = 1
        End If

        Call Actualise_Frames()

    End Sub

    ''' <summary>
    ''' Only Flag_Initialization is checked here, so this handler still refreshes the frames when
    ''' its state changes during an Actualise_Frames run.
    ''' </summary>
    Private Sub checkDisplayBounds_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkDisplayBounds.CheckStateChanged

        If Navigation.Flag_Initialization Then Exit Sub

        Call Actualise_Frames()

    End Sub
    ''' <summary>
    ''' Shows or hides the first XY graph and relaunches it. Navigation.Feuille_Focus is reset to 0
    ''' first.
    ''' </summary>
    Private Sub checkGraphPc_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkGraphPc.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Navigation.Feuille_Focus = 0

        ' Negating CheckState turns Checked (1) into -1, the Visual Basic True value, and
        ' Unchecked into 0.
        VAR_DisplayGraph_XY(1).Visible = -checkGraphPc.CheckState

        ' Avait été jadis nécessaire pour synchro indice avec feuille focus ?
        Indice = 1

        ' Runs after Indice is set to 1, so the graph launch works on the first entry.
        Call TPF_Lance_Graph_XY()

    End Sub
    ''' <summary>
    ''' Each fit check box stores -CheckState (-1 when checked, 0 when not) in its TPF_Optim flag
    ''' and sets Navigation.Modif. These handlers neither validate nor refresh the frames.
    ''' </summary>
    Private Sub CheckLogBeta_Beta_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkLogBeta_Beta_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        TPF_Optim.Pc_LogBeta_Beta_Fit = -checkLogBeta_Beta_Fit.CheckState

        Navigation.Modif = True
    End Sub

    Private Sub CheckLogBeta_Po_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkLogBeta_Po_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        TPF_Optim.Pc_LogBeta_Po_Fit = -checkLogBeta_Po_Fit.CheckState

        Navigation.Modif = True
    End Sub
    Private Sub CheckLogBeta_Pt_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkLogBeta_Pt_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        TPF_Optim.Pc_LogBeta_Pt_Fit = -checkLogBeta_Pt_Fit.CheckState

        Navigation.Modif = True
    End Sub

    Private Sub CheckLogBeta_So_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkLogBeta_So_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        TPF_Optim.Pc_LogBeta_So_Fit = -checkLogBeta_So_Fit.CheckState

        Navigation.Modif = True
    End Sub

    ''' <summary>
    ''' The nine LET fit flags use the same pattern: Pmax, Pt, Pmin, and L, E and T for the forced
    ''' and spontaneous curves.
    ''' </summary>
    Private Sub CheckPcLET_Pmax_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPcLET_Pmax.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        TPF_Optim.PcLET_Pmax_Fit = -checkPcLET_Pmax.CheckState
        Navigation.Modif = True
    End Sub

    Private Sub CheckPcLET_Pt_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPcLET_Pt.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        TPF_Optim.PcLET_Pt_Fit = -checkPcLET_Pt.CheckState
        Navigation.Modif = True
    End Sub

    Private Sub CheckPcLET_Pmin_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPcLET_Pmin.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        TPF_Optim.PcLET_Pmin_Fit = -checkPcLET_Pmin.CheckState

        Navigation.Modif = True
    End Sub

    Private Sub checkPcLET_Lforced_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPcLET_Lforced.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        TPF_Optim.PcLET_Forced_L_Fit = -checkPcLET_Lforced.CheckState

        Navigation.Modif = True
    End Sub

    Private Sub checkPcLET_Eforced_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPcLET_Eforced.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        TPF_Optim.PcLET_Forced_E_Fit = -checkPcLET_Eforced.CheckState

        Navigation.Modif = True
    End Sub

    Private Sub checkPcLET_Tforced_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPcLET_Tforced.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        TPF_Optim.PcLET_Forced_T_Fit = -checkPcLET_Tforced.CheckState

        Navigation.Modif = True
    End Sub

    Private Sub checkPcLET_Lspontaneous_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPcLET_Lspon.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        TPF_Optim.PcLET_Spontaneous_L_Fit = -checkPcLET_Lspon.CheckState

        Navigation.Modif = True
    End Sub

    Private Sub checkPcLET_Espontaneous_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPcLET_Espon.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        TPF_Optim.PcLET_Spontaneous_E_Fit = -checkPcLET_Espon.CheckState

        Navigation.Modif = True
    End Sub

    Private Sub checkPcLET_Tspontaneous_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPcLET_Tspon.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        TPF_Optim.PcLET_Spontaneous_T_Fit = -checkPcLET_Tspon.CheckState

        Navigation.Modif = True
    End Sub

    ''' <summary>
    ''' Clicking the button runs the same validation that focus changes and user-initiated closing
    ''' run.
    ''' </summary>
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Call Validate_Renamed()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the option being cleared and the one being set. Testing
    ''' Checked makes Validate_Renamed run once per switch. eventSender is late-bound under Option
    ''' Strict Off.
    ''' </summary>
    Private Sub optionLogBeta_noThreshold_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLogBeta_NoThreshold.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            Validate_Renamed()
        End If
    End Sub
    Private Sub optionLogBeta_Threshold_smax_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLogBeta_Threshold_SMax.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            Validate_Renamed()
        End If
    End Sub

    Private Sub optionLogBeta_Threshold_smin_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLogBeta_Threshold_SMin.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            Validate_Renamed()
        End If
    End Sub

    ''' <summary>
    ''' Selects all the text of the box that gained focus, so typing replaces the value. The box is
    ''' found through ActiveControl rather than eventSender, then set as ActiveControl again.
    ''' </summary>
    Private Sub TextLowValue_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _TextLowValue_3.Enter, _TextLowValue_2.Enter, _TextLowValue_1.Enter, _TextLowValue_0.Enter
        Dim textbox As System.Windows.Forms.Control
        textbox = Me.ActiveControl
        Call SelectAllText(textbox)
        Me.ActiveControl = textbox
    End Sub

    ''' <summary>
    ''' Runs when focus leaves a low-bound box. eventArgs.Cancel is never set, so focus always moves
    ''' on after Validate_Renamed.
    ''' </summary>
    Private Sub TextLowValue_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _TextLowValue_3.Validating, _TextLowValue_2.Validating, _TextLowValue_1.Validating, _TextLowValue_0.Validating
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub TextUpValue_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _TextUpValue_3.Enter, _TextUpValue_2.Enter, _TextUpValue_1.Enter, _TextUpValue_0.Enter
        Dim textbox As System.Windows.Forms.Control
        textbox = Me.ActiveControl
        Call SelectAllText(textbox)
        Me.ActiveControl = textbox
    End Sub
    ''' <summary>
    ''' Unlike the low-bound handler, this one tests only Flag_ActualiseFrames, not
    ''' Flag_Initialization.
    ''' </summary>
    Private Sub TextUpValue_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _TextUpValue_3.Validating, _TextUpValue_2.Validating, _TextUpValue_1.Validating, _TextUpValue_0.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtLogBeta_beta_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogBeta_beta_initial.Enter
        Dim textbox As System.Windows.Forms.Control
        textbox = Me.ActiveControl
        Call SelectAllText(textbox)
        Me.ActiveControl = textbox
    End Sub
    ''' <summary>
    ''' The initial-value boxes validate on leaving focus with the same single Flag_ActualiseFrames
    ''' guard.
    ''' </summary>
    Private Sub txtLogBeta_Beta_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_beta_initial.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtLogBeta_Po_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogBeta_Po_Initial.Enter
        Dim textbox As System.Windows.Forms.Control
        textbox = Me.ActiveControl
        Call SelectAllText(textbox)
        Me.ActiveControl = textbox
    End Sub
    Private Sub txtLogBeta_Po_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_Po_Initial.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub
    Private Sub txtLogBeta_Pt_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogBeta_Pt_initial.Enter
        Dim textbox As System.Windows.Forms.Control
        textbox = Me.ActiveControl
        Call SelectAllText(textbox)
        Me.ActiveControl = textbox
    End Sub
    Private Sub txtLogBeta_Pt_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_Pt_initial.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtLogBeta_So_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogBeta_So_initial.Enter
        Dim textbox As System.Windows.Forms.Control
        textbox = Me.ActiveControl
        Call SelectAllText(textbox)
        Me.ActiveControl = textbox
    End Sub
    Private Sub txtLogBeta_So_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_So_initial.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Each entry text box carries its display format in AccessibleDescription, and this routine
    ''' copies those strings into the TPF_Optim format fields. The bound formats go into shared
    ''' Low_Customized_F and Up_Customized_F slots: log-beta uses 33 to 36 (i = 0 gives 33, i = 3
    ''' gives 36), and LET uses 61 to 69 (i = 8 gives 69).
    ''' </summary>
    Sub Actualise_Format()

        '--------------------------------------------------------------------------------
        ' Pour chaque Textbox de saisie du format ecran - réaffectation du format
        '--------------------------------------------------------------------------------

        Dim i As Integer
        With TPF_Optim

            ' Only the active layout's formats are copied. Any other analytical type leaves every
            ' format unchanged.
            Select Case VAR_InfoProperties(1).Analytical_Type

                Case "log(X^beta)"

                    .Pc_LogBeta_Po_Initial_F = txtLogBeta_Po_Initial.AccessibleDescription
                    .Pc_LogBeta_Pt_Initial_F = txtLogBeta_Pt_initial.AccessibleDescription
                    .Pc_LogBeta_Beta_Initial_F = txtLogBeta_beta_initial.AccessibleDescription
                    .Pc_LogBeta_So_Initial_F = txtLogBeta_So_initial.AccessibleDescription

                    .Pc_LogBeta_Po_Final_F = txtLogBeta_Po_final.AccessibleDescription
                    .Pc_LogBeta_Pt_Final_F = txtLogBeta_Pt_final.AccessibleDescription
                    .Pc_LogBeta_Beta_Final_F = txtLogBeta_beta_final.AccessibleDescription
                    .Pc_LogBeta_So_Final_F = txtLogBeta_So_final.AccessibleDescription

                    For i = 0 To 3
                        .Low_Customized_F(i + 33) = TextLowValue(i).AccessibleDescription
                        .Up_Customized_F(i + 33) = TextUpValue(i).AccessibleDescription
                    Next i

                Case "Pc LET"

                    .PcLET_Pmax_Initial_F = txtPcLET_Pmax_Initial.AccessibleDescription
                    .PcLET_Pt_Initial_F = txtPcLET_Pt_Initial.AccessibleDescription
                    .PcLET_Pmin_Initial_F = txtPcLET_Pmin_Initial.AccessibleDescription
                    .PcLET_Forced_L_Initial_F = txtPcLET_LForced_Initial.AccessibleDescription
                    .PcLET_Forced_E_Initial_F = txtPcLET_EForced_Initial.AccessibleDescription
                    .PcLET_Forced_T_Initial_F = txtPcLET_TForced_Initial.AccessibleDescription
                    .PcLET_Spontaneous_L_Initial_F = txtPcLET_LSpon_Initial.AccessibleDescription
                    .PcLET_Spontaneous_E_Initial_F = txtPcLET_ESpon_Initial.AccessibleDescription
                    .PcLET_Spontaneous_T_Initial_F = txtPcLET_TSpon_Initial.AccessibleDescription

                    .PcLET_Pmax_Final_F = txtPcLET_Pmax_Final.AccessibleDescription
                    .PcLET_Pt_Final_F = txtPcLET_Pt_Final.AccessibleDescription
                    .PcLET_Pmin_Final_F = txtPcLET_Pmin_Final.AccessibleDescription
                    .PcLET_Forced_L_Final_F = txtPcLET_LForced_Final.AccessibleDescription
                    .PcLET_Forced_E_Final_F = txtPcLET_EForced_Final.AccessibleDescription
                    .PcLET_Forced_T_Final_F = txtPcLET_TForced_Final.AccessibleDescription
                    .PcLET_Spontaneous_L_Final_F = txtPcLET_LSpon_Final.AccessibleDescription
                    .PcLET_Spontaneous_E_Final_F = txtPcLET_ESpon_Final.AccessibleDescription
                    .PcLET_Spontaneous_T_Final_F = txtPcLET_TSpon_Final.AccessibleDescription

                    For i = 0 To 8
                        .Low_Customized_F(i + 61) = TextPcLETLowValue(i).AccessibleDescription
                        .Up_Customized_F(i + 61) = TextPcLETUpValue(i).AccessibleDescription
                    Next i

            End Select
        End With

    End Sub
End Class
