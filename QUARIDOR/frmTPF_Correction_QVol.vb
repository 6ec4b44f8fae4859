' Edits the outlet dead-volume settings of the flow-volume correction and runs that correction
' over fourteen data channels held in shared arrays. Edits in any control go through
' Validate_Renamed, which copies the control values into TPF_flow in SI units. It then calls
' Actualise_Format and Actualise_Frames to write the normalized values back to the controls. While
' Actualise_Frames runs, Navigation.Flag_ActualiseFrames is set, so the change and validating
' handlers it triggers return at once instead of re-entering validation. The correction button
' validates, recalculates, copies the corrected edit points back and reruns TPF_Moteur. The form
' position is saved on close and restored on load.
Option Compare Text
Imports System.ComponentModel

Friend Class frmTPF_Correction_QVol

    Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click

        ' Setting Text or SelectedIndex here would fire the combo handlers, so nothing is done
        ' while frames are refreshing or during initialization.
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        ' The reset writes a zero outlet dead volume and selects the first fluid, then runs the
        ' full correction so these values pass through validation and recalculation.
        txtCorOutlet_DeadVolume.Text = "0.0"
        cboInitialFluid_outlet.SelectedIndex = 0

        cmdCorrection_Volume_Click(cmdCorrection_Volume, New System.EventArgs())

    End Sub

    Private Sub frmTPF_Correction_QVol_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier keys sit in the high word of KeyData, so integer division by &H10000 shifts
        ' them down: Shift gives 1, Control 2 and Alt 4, and Shift+Control gives 3. The And 7
        ' below keeps only these three bits.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7

    End Sub

    Private Sub frmTPF_Correction_QVol_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' The shared key state is cleared on any key release, whichever key it was.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0

    End Sub

    Private Sub frmTPF_Correction_QVol_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The form receives key events before the focused control, so the shared key flags are set
        ' whatever control has focus.
        KeyPreview = True

        'Positionnement de la feuille
        Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Cor_QVolLeft", CStr(366))))
        ' Positions are stored as strings, with defaults of 366 for Left and 0 for Top, and are
        ' converted through Single to Integer.
        Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Cor_QVolTop", CStr(0))))
        Width = 260
        Height = 319

        ' A stored position beyond the main window is pulled back to fixed values: with Top 900
        ' and Main_Height 1000, 900 + 166 = 1066 > 1000, so Top becomes 20.
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66

        BackColor = Color_Data
        UpdateFrameFont(Me)
        frameCorVolume.BackColor = Color_Data
        txtCorInlet_LagTime.BackColor = Color_Read_Only
        txtCorOutlet_LagTime.BackColor = Color_Read_Only
        cmdCorrection_Volume.BackColor = Color_Calculate
        cmdReset.BackColor = Color_Calculate
        labelCorrectionDone_Inlet.BackColor = Color_Read_Only
        labelCorrectionDone_Outlet.BackColor = Color_Read_Only

        GEN_Combo_Unit(cboCoroutlet_DeadVolume_Unit, "volume_sans_VP")
        GEN_Combo_Unit(cboCorOutlet_LagTime_Unit, "time")

        ' Marks the form as open in Navigation; FormClosed clears the same entry.
        Navigation.Feuille_Visible(FORM_TPF_CORRECTION_QVOLUME) = True

    End Sub

    Private Sub frmTPF_Correction_QVol_FormClosed(ByVal eventSender As Object, ByVal eventArgs As FormClosedEventArgs) Handles Me.FormClosed

        ' The position is saved only in the normal window state, so minimized or maximized
        ' coordinates are never stored.
        If Not (Me.WindowState = System.Windows.Forms.FormWindowState.Minimized) And Not (Me.WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Cor_QVolLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Cor_QVolTop", CStr(Me.Top))
        End If

        Navigation.Feuille_Visible(FORM_TPF_CORRECTION_QVOLUME) = False

    End Sub

    ''' <summary>
    ''' Every unit and fluid combo revalidates with the same two guards as the reset button.
    ''' </summary>
    Private Sub cboCorInlet_DeadVolume_Unit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCorInlet_DeadVolume_Unit.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub cboCorInlet_LagTime_Unit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCorInlet_LagTime_Unit.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub cboCorOutlet_DeadVolume_Unit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCoroutlet_DeadVolume_Unit.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub cboCorOutlet_LagTime_Unit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCorOutlet_LagTime_Unit.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub cboInitialFluid_outlet_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboInitialFluid_outlet.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub cmdCorrection_Volume_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCorrection_Volume.Click

        ' Indice is shared and the loops below overwrite it with each channel index, so it is
        ' saved here and restored before TPF_Moteur.
        Dim tampon As String = "" : Dim Tamp_indice As Integer

        '**************************************************
        Tamp_indice = Indice
        Cursor.Current = Cursors.WaitCursor
        Navigation.Correction_Actualisation_Asked = True
        Navigation.Modif = True
        ' Validation must run first so TPF_flow holds the current control values before the
        ' correction reads them; the wait cursor is set again because Validate_Renamed resets the
        ' cursor to default.
        Call Validate_Renamed()
        Cursor.Current = Cursors.WaitCursor

        'Init variables
        VAR_DataPoints_Added(Indice).NbPoints = 0
        VAR_DataPoints_Added(Indice).Values_SI = Nothing

        With VAR_DataPoints(Indice)
            For i = 1 To .NbPoints
                ' The third column of every point of the current channel is made non-negative.
                .Values_SI(3, i) = Math.Abs(.Values_SI(3, i)) 'Protection
            Next
        End With

        ' Cor_Indices_Qvol maps positions 1 to 14 to channel indices; offsets are recalculated
        ' only for channels whose three offsets are all zero.
        For t = 1 To 14
            Indice = TPF_flow.Cor_Indices_Qvol(t)
            With VAR_DataPoints(Indice) 'if offsets are equal 0 data are reinitialize
                If Math.Abs(.Offset_SI(0)) + Math.Abs(.Offset_SI(1)) + Math.Abs(.Offset_SI(2)) = 0 Then
                    Call GEN_Data_Offsets_Calculation(Indice)
                End If
            End With
        Next

        ' tampon collects message text from the calculation and is shown only if it is non-empty,
        ' after the screen has been refreshed.
        Call TPF_Calculate_Correction_QVol(tampon)
        Navigation.Correction_Actualisation_Asked = False
        Navigation.Flag_ModifGraph_TeeChart = False

        Cursor.Current = Cursors.Default

        For t = 1 To 14
            Indice = TPF_flow.Cor_Indices_Qvol(t)
            ' Each channel's corrected edit points are cloned into the live edit points, and the
            ' refresh routine is called once per channel.
            VAR_EditPoints(Indice) = VAR_EditPoints_Cor(Indice).Clone
            Call GEN_Actualise_EditPoints_Sans_datapoints()
        Next

        Navigation.Flag_ModifGraph_TeeChart = False
        Cursor.Current = System.Windows.Forms.Cursors.Default

        Indice = Tamp_indice

        Call TPF_Moteur()

        '*************************************************

        If tampon <> "" Then MsgBox(tampon)

    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click
        Call Validate_Renamed()
    End Sub

    Private Sub txtCor_NbPoints_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCor_nbpoints.Validating
        ' Cancel is read and written back unchanged, so validation never keeps focus in the text
        ' box.
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtCorInlet_DeadVolume_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCorInlet_DeadVolume.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtCorOutlet_DeadVolume_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCorOutlet_DeadVolume.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Each text box keeps its number format in AccessibleDescription; this copies the formats into
    ''' TPF_flow so Actualise_Frames formats values with them.
    ''' </summary>
    Public Sub Actualise_Format()
        With TPF_flow
            .Cor_Inlet_DeadVolume_F = txtCorInlet_DeadVolume.AccessibleDescription
            .Cor_Inlet_LagTime_F = txtCorInlet_LagTime.AccessibleDescription
            .Cor_Outlet_DeadVolume_F = txtCorOutlet_DeadVolume.AccessibleDescription
            .Cor_Outlet_LagTime_F = txtCorOutlet_LagTime.AccessibleDescription
        End With
    End Sub

    Public Sub Actualise_Frames()
        ' The flag must stay set until the end so the handlers fired by writing the controls
        ' return early; it is cleared at the last line.
        Navigation.Flag_ActualiseFrames = True
        Indice = Indice

        Dim z As Double

        '***********************************************
        ' volume
        '***********************************************

        With TPF_flow
            'correction done
            If .Cor_Outlet_DeadVolume_Active Then
                labelCorrectionDone_Outlet.Text = "yes"
            Else
                labelCorrectionDone_Outlet.Text = "no"
                ' When the outlet correction is inactive, the lag time is zeroed in TPF_flow and
                ' is therefore displayed as zero.
                .Cor_Outlet_LagTime_SI = 0
            End If

            'dead volume
            If .Cor_Outlet_DeadVolume_U = "" Then .Cor_Outlet_DeadVolume_U = "cm3"
            cboCoroutlet_DeadVolume_Unit.Text = .Cor_Outlet_DeadVolume_U
            ' The SI value is divided by the unit factor for display: with a factor f, an SI value
            ' of 2·f is shown as 2 before formatting.
            z = .Cor_Outlet_DeadVolume_SI / Factor_Unit("volume", .Cor_Outlet_DeadVolume_U)
            txtCorOutlet_DeadVolume.Text = Format(z, .Cor_Outlet_DeadVolume_F)
            txtCorOutlet_DeadVolume.AccessibleDescription = .Cor_Outlet_DeadVolume_F

            'lag time
            If .Cor_Outlet_LagTime_U = "" Then .Cor_Outlet_LagTime_U = "min"
            cboCorOutlet_LagTime_Unit.Text = .Cor_Outlet_LagTime_U
            z = .Cor_Outlet_LagTime_SI / Factor_Unit("time", .Cor_Outlet_LagTime_U)
            txtCorOutlet_LagTime.Text = Format(z, .Cor_Outlet_LagTime_F)
            txtCorOutlet_LagTime.AccessibleDescription = .Cor_Outlet_LagTime_F

            ' Items 0 and 1 are renamed to the two fluid names; their positions match the "ref
            ' fluid" and "nonref fluid" strings used by Validate_Renamed. Any other stored value
            ' leaves the selection unchanged.
            cboInitialFluid_outlet.Items(0) = RefFluid.Name
            cboInitialFluid_outlet.Items(1) = NonRefFluid.Name

            Select Case .Cor_Outlet_InitalFluid
                Case "ref fluid"
                    cboInitialFluid_outlet.SelectedIndex = 0
                Case "nonref fluid"
                    cboInitialFluid_outlet.SelectedIndex = 1
            End Select


            txtCor_nbpoints.Text = Format("0", CStr(.Cor_NbPoints_QVol))
        End With

        Navigation.Flag_ActualiseFrames = False
    End Sub

    'This routine validates the values entered in the form fields
    'so that the values are properly formatted and rounded.
    Public Sub Validate_Renamed()
        Dim tmp As Double

        'ignore all errors
        On Error Resume Next
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        cmdCorrection_Volume.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cursor = System.Windows.Forms.Cursors.Default

        '******************************************************************
        '*************** validate volumes and volume flows ****************
        '******************************************************************

        With TPF_flow


            ' The inlet dead volume is always forced to zero; only the outlet value is taken from
            ' the form.
            .Cor_Inlet_DeadVolume_SI = 0

            'correction_outlet_dead_volume
            .Cor_Outlet_DeadVolume_U = cboCoroutlet_DeadVolume_Unit.Text
            Err.Clear()
            tmp = CDbl(txtCorOutlet_DeadVolume.Text)
            If Err.Number = 0 Then .Cor_Outlet_DeadVolume_SI = tmp * Factor_Unit("volume", .Cor_Outlet_DeadVolume_U)

            ' A selection other than 0 or 1, such as -1 with nothing selected, leaves the stored
            ' initial fluid unchanged.
            Select Case cboInitialFluid_outlet.SelectedIndex
                Case 0
                    .Cor_Outlet_InitalFluid = "ref fluid"
                Case 1
                    .Cor_Outlet_InitalFluid = "nonref fluid"
            End Select
            ' Only the lag time unit is read back; the lag time text box is read-only and its
            ' value is not parsed.
            .Cor_Outlet_LagTime_U = cboCorOutlet_LagTime_Unit.Text

            .Cor_NbPoints_QVol = CInt(txtCor_nbpoints.Text)

        End With

        ' Formats are copied before the redisplay, so Actualise_Frames rewrites the entered values
        ' rounded to the current formats.
        Call Actualise_Format()
        Call Actualise_Frames()

        System.Windows.Forms.Cursor.Current = Cursors.Default
        cmdCorrection_Volume.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

End Class
