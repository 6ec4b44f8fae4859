' Edits the two dead volumes, two compressibilities, the cell compressibility and five saved
' volumes of Permeability_USS, each paired with a unit combo. Load gathers the numbered controls
' into arrays, restores the saved window position and fills the unit lists. Actualise_Frames
' copies the record into the boxes, dividing each SI value by its unit factor, and
' Validate_Renamed multiplies them back into the record. The change, click and validating handlers
' all call Validate_Renamed, which ends by saving display formats through Actualise_Format and
' calling frmPERM_Home.PERM_Actualisation_Feuilles. Flag_ActualiseFrames stays raised while
' Actualise_Frames runs, so the events that its own writes fire do not re-enter Validate_Renamed.
Option Explicit On
Friend Class frmPERM_DarcyPress_Volume_Compr
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control arrays filled in Load from the designer controls whose names carry the matching
    ''' prefix. The code reads indices 1 to 2 of the dead volume and ComprV arrays and 1 to 5 of the
    ''' volume arrays, so those bounds must exist.
    ''' </summary>
    Public LabelComprV() As System.Windows.Forms.Label
    Public LabelVd() As System.Windows.Forms.Label
    Public LabelVol() As System.Windows.Forms.Label
    Public Label_Vd_indice() As System.Windows.Forms.Label
    Public cboUnit_ComprV() As System.Windows.Forms.ComboBox
    Public cboUnit_Dead_Volume() As System.Windows.Forms.ComboBox
    Public cboUnit_Vol() As System.Windows.Forms.ComboBox
    Public check_Dead_Volume_Auto() As System.Windows.Forms.CheckBox
    Public txtComprV() As System.Windows.Forms.TextBox
    Public txtDead_Volume() As System.Windows.Forms.TextBox
    Public txtVol() As System.Windows.Forms.TextBox


    ''' <summary>
    ''' Publishes the pressed key and its modifiers in the shared navigation state. Dividing KeyData
    ''' by &amp;H10000 moves the Shift, Control and Alt bits down to 1, 2 and 4, and And 7 keeps
    ''' only those. For example, Ctrl+Shift gives &amp;H30000 \ &amp;H10000 = 3.
    ''' </summary>
    Private Sub frmPERM_DarcyPress_Volume_Compr_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
        GEN_Defaut.Navigation.Flag_KeyShift = Shift And 7
    End Sub

    ''' <summary>
    ''' Clears the shared key state on release, so other code does not see a key still held.
    ''' </summary>
    Private Sub frmPERM_DarcyPress_Volume_Compr_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        GEN_Defaut.Navigation.Flag_KeyCode = 0
        GEN_Defaut.Navigation.Flag_KeyShift = 0
    End Sub


    Private Sub frmPERM_DarcyPress_Volume_Compr_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Lets the form receive key events before the focused control; without this, KeyDown would
        ' not fire while a text box has focus.
        Me.KeyPreview = True
        Dim i As Short
        Dim ctlArray() As Object

        ' Each block builds one typed array the same length as the found controls, so index
        ' positions match those InitArray returns.
        ctlArray = InitArray(Me, "_LabelComprV_")
        ReDim LabelComprV(UBound(ctlArray))
        Array.Copy(ctlArray, LabelComprV, LabelComprV.Length)
        ctlArray = InitArray(Me, "_LabelVd_")
        ReDim LabelVd(UBound(ctlArray))
        Array.Copy(ctlArray, LabelVd, LabelVd.Length)
        ctlArray = InitArray(Me, "_LabelVol_")
        ReDim LabelVol(UBound(ctlArray))
        Array.Copy(ctlArray, LabelVol, LabelVol.Length)
        ctlArray = InitArray(Me, "_Label_Vd_indice_")
        ReDim Label_Vd_indice(UBound(ctlArray))
        Array.Copy(ctlArray, Label_Vd_indice, Label_Vd_indice.Length)
        ctlArray = InitArray(Me, "_cboUnit_ComprV_")
        ReDim cboUnit_ComprV(UBound(ctlArray))
        Array.Copy(ctlArray, cboUnit_ComprV, cboUnit_ComprV.Length)
        ctlArray = InitArray(Me, "_cboUnit_Dead_Volume_")
        ReDim cboUnit_Dead_Volume(UBound(ctlArray))
        Array.Copy(ctlArray, cboUnit_Dead_Volume, cboUnit_Dead_Volume.Length)
        ctlArray = InitArray(Me, "_cboUnit_Vol_")
        ReDim cboUnit_Vol(UBound(ctlArray))
        Array.Copy(ctlArray, cboUnit_Vol, cboUnit_Vol.Length)
        ctlArray = InitArray(Me, "_check_Dead_Volume_Auto_")
        ReDim check_Dead_Volume_Auto(UBound(ctlArray))
        Array.Copy(ctlArray, check_Dead_Volume_Auto, check_Dead_Volume_Auto.Length)
        ctlArray = InitArray(Me, "_txtComprV_")
        ReDim txtComprV(UBound(ctlArray))
        Array.Copy(ctlArray, txtComprV, txtComprV.Length)
        ctlArray = InitArray(Me, "_txtDead_Volume_")
        ReDim txtDead_Volume(UBound(ctlArray))
        Array.Copy(ctlArray, txtDead_Volume, txtDead_Volume.Length)
        ctlArray = InitArray(Me, "_txtVol_")
        ReDim txtVol(UBound(ctlArray))
        Array.Copy(ctlArray, txtVol, txtVol.Length)

        ' Restores the last position saved on close, with 0 as the default when nothing is stored.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyPress_Volume_ComprLeft", CStr(0)))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyPress_Volume_ComprTop", CStr(0)))
        Me.Width = 278
        Me.Height = 585
        ' Pulls the window back into the main area when the saved spot lies outside it. For
        ' example, with Main_Height 800 and a saved Top of 700, 700 + 166 = 866 > 800, so Top
        ' becomes 20.
        If Me.Top + 166 > GEN_Defaut.GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Defaut.GEN_Info.Main_Width Then Me.Left = 66

        Call UpdateFrameFont(Me)

        ' Fills the unit lists before any values are shown, so Actualise_Frames can set the combo
        ' text to a stored unit.
        For i = 1 To 2
            Call GEN_Combo_Unit(cboUnit_Dead_Volume(i), "volume")
            Call GEN_Combo_Unit(cboUnit_ComprV(i), "inverse_pressure")
        Next i
        For i = 1 To 5
            Call GEN_Combo_Unit(cboUnit_Vol(i), "volume")
        Next i
        ' The cell compressibility has a single combo, not an array.
        Call GEN_Combo_Unit(Me.cboUnit_ComprCell, "inverse_pressure")
        ' Marks this sheet as open in the shared navigation state; FormClosed clears the same
        ' flag.
        GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_DARCPRESS_COR_POR) = True

    End Sub

    Private Sub frmPERM_DarcyPress_Volume_Compr_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Commits the boxes and saves the position only when the window is in its normal state, so
        ' a minimized or maximized placement is never stored. The visible flag is cleared in every
        ' case.
        Select Case Me.WindowState
            Case System.Windows.Forms.FormWindowState.Minimized, System.Windows.Forms.FormWindowState.Maximized
            Case Else
                Call Validate_Renamed()
                SaveSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyPress_Volume_ComprLeft", CType(Me.Left, String))
                SaveSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyPress_Volume_ComprTop", CType(Me.Top, String))
        End Select
        GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_DARCPRESS_COR_POR) = False

    End Sub

    Private Sub cboUnit_ComprCell_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_ComprCell.SelectedIndexChanged
        ' Skips the commit while Actualise_Frames is writing the boxes or while initialization
        ' runs. Otherwise a half-refreshed form would be read back into the record.
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub cboUnit_ComprV_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_ComprV_2.SelectedIndexChanged, _cboUnit_ComprV_1.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Dim Index As Short = GetIndex(eventSender)

        Call Validate_Renamed()
    End Sub

    Private Sub cboUnit_Dead_Volume_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Dead_Volume_1.SelectedIndexChanged, _cboUnit_Dead_Volume_2.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Dim Index As Short = GetIndex(eventSender)

        Call Validate_Renamed()
    End Sub

    Private Sub cboUnit_Vol_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Vol_5.SelectedIndexChanged, _cboUnit_Vol_4.SelectedIndexChanged, _cboUnit_Vol_3.SelectedIndexChanged, _cboUnit_Vol_2.SelectedIndexChanged, _cboUnit_Vol_1.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Dim Index As Short = GetIndex(eventSender)

        Call Validate_Renamed()
    End Sub

    Private Sub check_Dead_Volume_Auto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _check_Dead_Volume_Auto_2.CheckStateChanged, _check_Dead_Volume_Auto_1.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Dim Index As Short = GetIndex(eventSender)

        Call Validate_Renamed()
    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click
        ' Unlike the other handlers, this click commits even while Flag_Initialization is set.
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub

        Call Validate_Renamed()
    End Sub

    Private Sub txtComprCell_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComprCell.Enter
        Call SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtComprCell_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtComprCell.Validating
        ' Cancel is written back unchanged, so leaving this box is never blocked, whatever the
        ' value.
        Dim Cancel As Boolean = eventArgs.Cancel
        If GEN_Defaut.Navigation.Flag_Initialization Or GEN_Defaut.Navigation.Flag_ActualiseFrames Then
        Else
            Call Validate_Renamed()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtComprV_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtComprV_2.Enter, _txtComprV_1.Enter
        Dim Index As Short = GetIndex(eventSender)
        Call SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtComprV_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtComprV_2.Validating, _txtComprV_1.Validating
        Dim Index As Short = GetIndex(eventSender)

        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub txtDead_Volume_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtDead_Volume_1.Enter, _txtDead_Volume_2.Enter
        Dim Index As Short = GetIndex(eventSender)

        Call SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtDead_Volume_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtDead_Volume_1.Validating, _txtDead_Volume_2.Validating
        Dim Index As Short = GetIndex(eventSender)

        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()

    End Sub

    Private Sub txtVol_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtVol_5.Enter, _txtVol_4.Enter, _txtVol_3.Enter, _txtVol_2.Enter, _txtVol_1.Enter
        Dim Index As Short = GetIndex(eventSender)

        Call SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtVol_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtVol_5.Validating, _txtVol_4.Validating, _txtVol_3.Validating, _txtVol_2.Validating, _txtVol_1.Validating
        Dim Index As Short = GetIndex(eventSender)

        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Shows the dead volumes, compressibilities and saved volumes of Permeability_USS, as
    ''' frmPERM_DataPoints_USS does for the same fields. txtVol(1 to 3) and txtVol(5) (V cell) show
    ''' Vol_Saved(2, 1 to 4); txtVol(4) (V down) shows Vol_Saved(1, 1).
    ''' </summary>
    Public Sub Actualise_Frames()
        Dim i, j, r, k As Short
        Dim Value As Double
        Dim Mesg As String = ""

        ' Raised for the whole refresh, so the changed and validating events fired by the writes
        ' below return at once.
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True
        With Permeability_USS
            ' Cleared first so that only current warnings show. If both dead volumes fail the
            ' check, the second message replaces the first.
            lblWarningDead_Volume.Text = ""
            For j = 1 To 2
                ' As on frmPERM_Home, an automatic dead volume is computed from the edited
                ' pressures and shown read-only.
                check_Dead_Volume_Auto(j).Checked = .Dead_Volume_Auto(j)
                ' In automatic mode, the value is recomputed only when PERM_USS_DeadVolume_Verif
                ' returns an empty message. Otherwise the stored value stays and the message is
                ' shown.
                If .Dead_Volume_Auto(j) Then
                    PERM_USS_DeadVolume_Verif(j, Mesg)
                    If Mesg = "" Then PERM_USS_DeadVolume(j) Else lblWarningDead_Volume.Text = Mesg
                    txtDead_Volume(j).BackColor = Color_Read_Only
                Else
                    txtDead_Volume(j).BackColor = Color_Write
                End If
                ' An empty unit is given a default and written back into the record, so
                ' Validate_Renamed later reads a real unit from the combo.
                If .Dead_Volume_U(j) = "" Then .Dead_Volume_U(j) = "cm3"
                cboUnit_Dead_Volume(j).Text = .Dead_Volume_U(j)
                ' Converts from SI into the chosen unit. For example, with a factor of 1E-6 for
                ' the unit, an SI value of 2.5E-6 is shown as 2.5.
                Value = .Dead_Volume_SI(j) / Factor_Unit("volume", .Dead_Volume_U(j))
                txtDead_Volume(j).Text = Format(Value, .Dead_Volume_F(j))
                ' The format string is kept in AccessibleDescription; Actualise_Format reads it
                ' back into the record.
                txtDead_Volume(j).AccessibleDescription = .Dead_Volume_F(j)

                If .ComprV_U(j) = "" Then .ComprV_U(j) = "1/bar"
                cboUnit_ComprV(j).Text = .ComprV_U(j)
                Value = .ComprV_SI(j) / Factor_Unit("inverse_pressure", .ComprV_U(j))
                txtComprV(j).Text = Format(Value, .ComprV_F(j))
                txtComprV(j).AccessibleDescription = .ComprV_F(j)
            Next j

            If .ComprCell_U = "" Then .ComprCell_U = "1/bar"
            cboUnit_ComprCell.Text = .ComprCell_U
            Value = .ComprCell_SI / Factor_Unit("inverse_pressure", .ComprCell_U)
            txtComprCell.Text = Format(Value, .ComprCell_F)
            txtComprCell.AccessibleDescription = .ComprCell_F

            For i = 1 To 5
                ' txtVol(4) is V down, slot (1, 1); txtVol(5) is V cell, slot (2, 4).
                r = If(i = 4, 1, 2) : k = If(i = 4, 1, If(i = 5, 4, i))
                If .Vol_Saved_U(r, k) = "" Then .Vol_Saved_U(r, k) = "cm3"
                cboUnit_Vol(i).Text = .Vol_Saved_U(r, k)
                Value = .Vol_Saved_SI(r, k) / Factor_Unit("volume", .Vol_Saved_U(r, k))
                txtVol(i).Text = Format(Value, .Vol_Saved_F(r, k))
                txtVol(i).AccessibleDescription = .Vol_Saved_F(r, k)
            Next i
        End With
        ' Lowered only at the end. If an error escaped before this line, the flag would stay set
        ' and every guarded handler would keep skipping.
        GEN_Defaut.Navigation.Flag_ActualiseFrames = False
    End Sub

    ''' <summary>
    ''' Stores the boxes into Permeability_USS, as frmPERM_DataPoints_USS does. Value first takes the
    ''' stored value in the chosen unit, so a box that fails to parse keeps it. A dead volume in
    ''' automatic mode is not read from its box.
    ''' </summary>
    Public Sub Validate_Renamed()
        ' Any error resumes at the next statement; only a type mismatch, number 13, shows a
        ' message.
        On Error GoTo ErrorHandler
        Dim i, j, r, k As Short
        Dim Value As Double

        ' Set before any parsing, so the data is flagged as modified even when a box fails to
        ' parse.
        GEN_Defaut.Navigation.Modif = True
        With Permeability_USS
            For j = 1 To 2
                ' The checkbox is read before the mode test below, so a newly checked box skips
                ' reading its dead volume box in the same pass.
                .Dead_Volume_Auto(j) = check_Dead_Volume_Auto(j).Checked
                .Dead_Volume_U(j) = cboUnit_Dead_Volume(j).Text
                If Not .Dead_Volume_Auto(j) Then
                    Value = .Dead_Volume_SI(j) / Factor_Unit("volume", .Dead_Volume_U(j))
                    Value = CDbl(txtDead_Volume(j).Text)
                    .Dead_Volume_SI(j) = Value * Factor_Unit("volume", .Dead_Volume_U(j))
                End If

                .ComprV_U(j) = cboUnit_ComprV(j).Text
                Value = .ComprV_SI(j) / Factor_Unit("inverse_pressure", .ComprV_U(j))
                Value = CDbl(txtComprV(j).Text)
                .ComprV_SI(j) = Value * Factor_Unit("inverse_pressure", .ComprV_U(j))
            Next j

            .ComprCell_U = cboUnit_ComprCell.Text
            Value = .ComprCell_SI / Factor_Unit("inverse_pressure", .ComprCell_U)
            Value = CDbl(txtComprCell.Text)
            .ComprCell_SI = Value * Factor_Unit("inverse_pressure", .ComprCell_U)

            For i = 1 To 5
                ' Uses the same slot mapping as Actualise_Frames (1 to 3 go to row 2, 4 goes to
                ' (1, 1), 5 goes to (2, 4)), so each box is written to the slot it was filled
                ' from.
                r = If(i = 4, 1, 2) : k = If(i = 4, 1, If(i = 5, 4, i))
                .Vol_Saved_U(r, k) = cboUnit_Vol(i).Text
                Value = .Vol_Saved_SI(r, k) / Factor_Unit("volume", .Vol_Saved_U(r, k))
                Value = CDbl(txtVol(i).Text)
                .Vol_Saved_SI(r, k) = Value * Factor_Unit("volume", .Vol_Saved_U(r, k))
            Next i
        End With

        ' Runs after all values are stored, so the saved formats match the boxes just read; the
        ' sheets are refreshed last.
        Actualise_Format()
        frmPERM_Home.PERM_Actualisation_Feuilles()
        Exit Sub

ErrorHandler:
        ' When CDbl fails, Resume Next goes on to the SI assignment with Value still holding the
        ' earlier result. A message appears for each box that fails.
        If Err.Number = 13 Then
            MsgBox("error: missing or non numeric data", MsgBoxStyle.OkOnly)
        End If
        Resume Next
    End Sub

    Sub Actualise_Format()
        ' Errors are ignored, so a control missing from an array leaves that format unchanged and
        ' the rest are still saved.
        On Error Resume Next

        Dim i As Short
        With Permeability_USS
            For i = 1 To 2
                .Dead_Volume_F(i) = txtDead_Volume(i).AccessibleDescription
                .ComprV_F(i) = txtComprV(i).AccessibleDescription
            Next i
            For i = 1 To 3
                .Vol_Saved_F(2, i) = txtVol(i).AccessibleDescription
            Next i
            ' Uses the same slot mapping as Actualise_Frames: box 5 is (2, 4) and box 4 is (1, 1).
            i = 5
            .Vol_Saved_F(2, 4) = txtVol(i).AccessibleDescription
            i = 4
            .Vol_Saved_F(1, 1) = txtVol(i).AccessibleDescription

            .ComprCell_F = txtComprCell.AccessibleDescription
        End With
    End Sub

End Class
