' Event handlers for a permeability data-points form edit the shared Permeability settings and
' then refresh or revalidate the form. They cover unit combo boxes, constant and offset text
' boxes, flow-rate and Qmax option buttons, constant and measured checkboxes, and grid column
' number formats. Every handler first returns if GEN_Defaut.Navigation.Flag_ActualiseFrames is
' set, and most also return when Flag_Initialization is set. Changes that alter which inputs apply
' are written to Permeability and then call Actualise_Frames, and usually Validate_Renamed after
' it. Plain value or unit changes call only Validate_Renamed. Option Compare Text makes every
' string comparison here case-insensitive, including the "liquid" test and the grid header names.
Option Compare Text
Option Strict Off
Option Explicit On
Partial Friend Class frmPERM_DataPoints_SS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each unit combo box handler follows the same rule: while either navigation flag is True, a
    ''' selection change does not trigger validation. Otherwise the data are revalidated with the
    ''' new unit, and nothing is stored in Permeability here.
    ''' </summary>
    Private Sub cboPQ_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPQ.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cboUnit_Pin_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Pin.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cboUnit_Pout_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Pout.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cboUnit_DP_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_DP.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cbounit_PQ_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_PQ.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cboUnit_Patm_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Patm.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cboUnit_Qmass_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Qmass.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cboUnit_Qvol_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Qvol.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cboUnit_tin_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Tin.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cboUnit_tout_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Tout.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Each text box Validating handler copies eventArgs.Cancel into a local and writes it back
    ''' unchanged. Because Cancel is never set to True, focus always leaves the box even if
    ''' validation dislikes the value. Unlike the combo handlers, these test only
    ''' Flag_ActualiseFrames, so they still validate while Flag_Initialization is set.
    ''' </summary>
    Private Sub txtPin_Constant_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPin_Constant.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' The GoTo skips only the validation call. The Cancel value is still written back at the
        ' label.
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtPin_Offset_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPin_Offset.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtPout_Constant_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPout_Constant.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtDP_Offset_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDP_Offset.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtPq_Constant_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPQ_Constant.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtPatm_Constant_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPatm_Constant.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtPatm_offset_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPatm_Offset.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtTin_Constant_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTin_Constant.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtTout_Constant_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTout_Constant.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' This handler keeps the same pattern as the handlers above, with differently named
    ''' parameters.
    ''' </summary>
    Private Sub txtPout_Offset_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPout_Offset.Validating
        Dim Cancel As Boolean = e.Cancel
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
        e.Cancel = Cancel
    End Sub
    Private Sub txtPq_Offset_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPq_Offset.Validating
        Dim Cancel As Boolean = e.Cancel
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
        e.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both for the button being checked and for the one being unchecked. The
    ''' eventSender.Checked test keeps only the newly checked one, so a switch refreshes the frames
    ''' once.
    ''' </summary>
    Private Sub optionQmass_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionQmass.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        ' eventSender is typed Object, so .Checked is resolved late-bound, which Option Strict Off
        ' permits.
        If eventSender.Checked Then
            ' The sender is always optionQmass, so this inner test matches the outer one.
            ' Data_FlowRate_Type becomes "mass", and the volume button's handler writes "volume".
            If optionQmass.Checked Then Permeability.Data_FlowRate_Type = "mass"
            Call Actualise_Frames()
        End If
    End Sub
    Private Sub optionQvol_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionQVol.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If optionQVol.Checked Then Permeability.Data_FlowRate_Type = "volume"
            Call Actualise_Frames()
        End If
    End Sub
    ''' <summary>
    ''' The CheckState enum value (Unchecked 0, Checked 1, Indeterminate 2) is stored as the
    ''' constant flag. The frames are redrawn from the new flag before the data are revalidated.
    ''' </summary>
    Private Sub checkPin_Constant_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPin_Constant.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Permeability.Data_Pin_Constant = checkPin_Constant.CheckState
        Call Actualise_Frames()
        Call Validate_Renamed()
    End Sub
    Private Sub checkPout_Constant_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPout_Constant.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Permeability.Data_Pout_Constant = checkPout_Constant.CheckState
        Call Actualise_Frames()
        Call Validate_Renamed()
    End Sub
    Private Sub checkTin_Constant_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkTin_Constant.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Permeability.Data_Tin_Constant = checkTin_Constant.CheckState
        Call Actualise_Frames()
        Call Validate_Renamed()
    End Sub
    Private Sub checkTout_Constant_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkTout_Constant.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Permeability.Data_Tout_Constant = checkTout_Constant.CheckState
        Call Actualise_Frames()
        Call Validate_Renamed()
    End Sub
    Private Sub checkPq_Constant_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPQ_Constant.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Permeability.Data_PQ_Constant = checkPQ_Constant.CheckState
        Call Actualise_Frames()
        Call Validate_Renamed()
    End Sub
    Private Sub checkPatm_Constant_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPatm_Constant.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        ' For a liquid, an attempt to uncheck shows a message and forces the box back to Checked.
        ' That assignment raises CheckStateChanged again, and the nested call sees Checked, shows
        ' no message and runs the store, refresh and validation. The outer call then repeats them.
        If PermFluid.Type_Fluid = "liquid" Then
            If checkPatm_Constant.CheckState = CheckState.Unchecked Then MsgBox("for liquid, atmospheric pressure must be constant")
            checkPatm_Constant.CheckState = CheckState.Checked
        End If
        Permeability.Data_Patm_Constant = checkPatm_Constant.CheckState
        Call Actualise_Frames()
        Call Validate_Renamed()
    End Sub
    ''' <summary>
    ''' At most two of P_in, P_out and DP may be measured at once. For example, if P_out and DP are
    ''' already measured, checking P_in makes all three set. That shows the error, clears the P_in
    ''' flag and unchecks the box.
    ''' </summary>
    Private Sub checkPin_measured_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPin_measured.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        With Permeability
            .Data_Pin_Measured = checkPin_measured.CheckState
            If .Data_Pin_Measured And .Data_Pout_Measured And .Data_DP_Measured Then
                MsgBox("error: you cannot measure P_in, P_out and DP")
                .Data_Pin_Measured = False
                ' Unchecking here raises CheckStateChanged again. The nested call stores
                ' Unchecked, finds the condition false and runs Actualise_Frames and
                ' Validate_Renamed, so a rejected change still refreshes the form.
                checkPin_measured.Checked = 0
            Else
                Call Actualise_Frames()
                Call Validate_Renamed()
            End If
        End With
    End Sub
    Private Sub checkPout_measured_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPout_measured.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        With Permeability
            .Data_Pout_Measured = checkPout_measured.CheckState
            If .Data_Pin_Measured And .Data_Pout_Measured And .Data_DP_Measured Then
                MsgBox("error: you cannot measure P_in, P_out and DP")
                .Data_Pout_Measured = False
                ' As in the P_in handler, unchecking the box re-enters this handler, which stores
                ' Unchecked and refreshes and revalidates through its Else branch.
                checkPout_measured.Checked = 0
            Else
                Call Actualise_Frames()
                Call Validate_Renamed()
            End If
        End With
    End Sub
    Private Sub checkDP_measured_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkDP_measured.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        With Permeability
            .Data_DP_Measured = checkDP_measured.CheckState
            If .Data_Pin_Measured And .Data_Pout_Measured And .Data_DP_Measured Then
                MsgBox("error: you cannot measure P_in, P_out and DP")
                ' This handler unchecks the box before resetting the flag, which is the reverse of
                ' the other two. The nested event has already stored Unchecked by the time the
                ' flag is set to False.
                checkDP_measured.Checked = 0
                .Data_DP_Measured = False
            Else
                Call Actualise_Frames()
                Call Validate_Renamed()
            End If
        End With
    End Sub
    ''' <summary>
    ''' The method is public and lets the user choose a display format for the selected grid
    ''' columns, stored per column in Permeability. On Error Resume Next means a failing step is
    ''' skipped and execution continues with the next statement.
    ''' </summary>
    Public Sub Actualise_Format_Grid()
        On Error Resume Next
        ' The form is marked modified before any check, so it stays marked even when no column is
        ' selected or the prompt is cancelled.
        GEN_Defaut.Navigation.Modif = True
        Dim InputTitle, MsgFormat As String
        With Permeability
            Dim FormatNumbers, OldFormat As String
            If flextable.SelectedColumns.Count = 0 Then
                MsgBox("Select entire column by clicking on header")
                Exit Sub
            End If
            ' The first loop only picks a prefill for the prompt. It stops at the first selected
            ' column whose header is known, and columns with other headers are ignored.
            For Each C As DataGridViewColumn In flextable.SelectedColumns
                ' HeaderCell.Value is an Object, compared late-bound as a string, and under Option
                ' Compare Text "p_in" would also match.
                Select Case C.HeaderCell.Value
                    Case "P_in"
                        OldFormat = .Data_Pin_F
                        Exit For
                    Case "P_out"
                        OldFormat = .Data_Pout_F
                        Exit For
                    Case "DP"
                        OldFormat = .Data_DP_F
                        Exit For
                    Case "Q (mass)"
                        OldFormat = .Data_Qmass_F
                        Exit For
                    Case "Q (volume)"
                        OldFormat = .Data_Qvol_F
                        Exit For
                    Case "Pq"
                        OldFormat = .Data_PQ_F
                        Exit For
                    Case "Patm"
                        OldFormat = .Data_Patm_F
                        Exit For
                    Case "Tin"
                        OldFormat = .Data_Tin_F
                        Exit For
                    Case "Tout"
                        OldFormat = .Data_Tout_F
                        Exit For
                    Case Else
                End Select
            Next
            InputTitle = "format for numbers?"
            MsgFormat = " ex: 0.000 or 0.00E+00"
            ' If no selected header matched, OldFormat is still Nothing and the prompt starts
            ' empty. InputBox returns an empty string on Cancel, and then no format is changed.
            FormatNumbers = InputBox(MsgFormat, InputTitle, OldFormat)
            If FormatNumbers = "" Then Exit Sub
            ' The second loop applies the one entered format to every selected column with a known
            ' header. For example, selecting P_in and Patm and entering 0.00E+00 sets both
            ' Data_Pin_F and Data_Patm_F to that text.
            For Each Col As DataGridViewColumn In flextable.SelectedColumns
                Select Case Col.HeaderCell.Value
                    Case "P_in"
                        .Data_Pin_F = FormatNumbers
                    Case "P_out"
                        .Data_Pout_F = FormatNumbers
                    Case "DP"
                        .Data_DP_F = FormatNumbers
                    Case "Q (mass)"
                        .Data_Qmass_F = FormatNumbers
                    Case "Q (volume)"
                        .Data_Qvol_F = FormatNumbers
                    Case "Pq"
                        .Data_PQ_F = FormatNumbers
                    Case "Patm"
                        .Data_Patm_F = FormatNumbers
                    Case "Tin"
                        .Data_Tin_F = FormatNumbers
                    Case "Tout"
                        .Data_Tout_F = FormatNumbers
                    Case Else
                End Select
            Next
            ' The frames are redrawn so the grid shows the new formats.
            Call Actualise_Frames()
        End With
    End Sub
    ''' <summary>
    ''' The two Qmax option buttons use the same checked-sender filter as the flow-rate buttons.
    ''' This one sets Calcul_Qmax_Default to True, and the Value button sets it to False before the
    ''' frames are redrawn.
    ''' </summary>
    Private Sub OptionQmax_default_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionQmax_default.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If OptionQmax_default.Checked Then Permeability.Calcul_Qmax_Default = True
            Call Actualise_Frames()
        End If
    End Sub
    Private Sub OptionQmax_Value_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionQmax_Value.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If OptionQmax_Value.Checked Then Permeability.Calcul_Qmax_Default = False
            Call Actualise_Frames()
        End If
    End Sub
    ''' <summary>
    ''' This public entry point only revalidates the data after a grid cell edit. It bypasses the
    ''' navigation flag checks that the event handlers apply.
    ''' </summary>
    Public Sub ActionApresModifCell()
        Call Validate_Renamed()
    End Sub
End Class
