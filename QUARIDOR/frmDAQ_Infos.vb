''' <summary>
''' A form for editing four descriptive fields of the shared GEN_Info record: client,
''' experimentator, experiment date and comments. On load it restores its saved position and marks
''' itself visible in Navigation; on close it commits the edits, saves its position and calls
''' frmDAQ_home.DAQ_Moteur. Each text box's Validating handler commits through Validate_Renamed,
''' which then refills the boxes with Actualise_Frames. While that refill runs,
''' Navigation.Flag_ActualiseFrames is raised so the handlers skip it. Held keys are mirrored into
''' Navigation flags.
''' </summary>
Friend Class frmDAQ_Infos

    Private Sub frmDAQ_Infos_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData keeps the modifier bits above the low 16 bits, so dividing by &H10000 shifts
        ' them down, and And 7 keeps Shift, Control and Alt (1, 2, 4); Ctrl+A gives &H20041 \
        ' &H10000 = 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = (Shift And 7)
    End Sub
    Private Sub frmDAQ_Infos_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Releasing any key clears both flags, so they describe only a key that is still held.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmDAQ_Infos_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        KeyPreview = True
        Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DAQInfosLeft", 140))
        Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DAQInfosTop", 20))
        Width = 320
        Height = 416

        ' If the saved position would put the form too far down or right of the main area, it
        ' falls back to a fixed position.
        If Top + 166 > GEN_Info.Main_Height Then Top = 20
        If Left + 66 > GEN_Info.Main_Width Then Left = 66
        BackColor = Color_Data

        Navigation.Feuille_Visible(FORM_DAQ_INFOS) = True 'ok win mod

    End Sub
    Private Sub frmDAQ_Infos_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Call Validate_Renamed()

        ' The position is saved only in the normal state, because minimized or maximized
        ' coordinates would not restore the normal placement.
        If Not WindowState = FormWindowState.Minimized Then
            If Not WindowState = FormWindowState.Maximized Then
                SaveSetting(My.Application.Info.Title, "Settings_v8", "DAQInfosLeft", Left)
                SaveSetting(My.Application.Info.Title, "Settings_v8", "DAQInfosTop", Top)
            End If
        End If
        Navigation.Feuille_Visible(FORM_DAQ_INFOS) = False 'ok win mod

        frmDAQ_home.DAQ_Moteur()

    End Sub


    Public Sub Actualise_Frames()
        On Error Resume Next
        ' The label shows the current culture's short date pattern as a hint for the date input.
        Label3.Text = "date (" + (System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern) + ")"

        ' Raised during the refill so the Validating handlers ignore focus changes that this
        ' refill causes.
        Navigation.Flag_ActualiseFrames = True
        With GEN_Info
            txtClient.Text = .Client
            txtExperimentator.Text = .Experimentator
            txtDate_Experiment.Text = .Date_Experiment
            txtComments.Text = .comments

        End With
        Navigation.Flag_ActualiseFrames = False

    End Sub
    Public Sub Actualise_Format() ' ok win mod
    End Sub
    Public Sub Validate_Renamed()

        Dim Premier_Essai As Boolean = False
        On Error Resume Next
        ' The shared Modif flag is set on every commit, even when no field changed.
        Navigation.Modif = True

        With GEN_Info
            .Client = txtClient.Text
            .Experimentator = txtExperimentator.Text
            .comments = txtComments.Text
        End With
        ' The date and the year derived from it are stored only when the text parses as a date;
        ' otherwise the earlier date stays in place, while the other three fields are still saved.
        If IsDate(txtDate_Experiment.Text) Then
            With GEN_Info
                .Date_Experiment = txtDate_Experiment.Text
                .Year_Renamed = Year(.Date_Experiment)
            End With
        Else
            'se produit si 'date hors limites ou incompl
        End If
        Navigation.Feuille_Focus = FORM_DAQ_INFOS
        Call Actualise_Format()
        Call Actualise_Frames()
        Activate()
        Exit Sub
 error_msgbox:
        MsgBox("error: missing or non numeric data")
    End Sub

    Private Sub txtClient_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtClient.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub txtComments_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtComments.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub txtDate_Experiment_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDate_Experiment.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub txtExperimentator_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtExperimentator.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub
End Class
