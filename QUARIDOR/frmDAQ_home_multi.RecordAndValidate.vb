' Handles the multi-channel acquisition home form: choosing the record file, laying out one
' checkbox per active channel, and turning the form's period fields into acquisition settings.
' DAQ_Record_File takes the file name from the shared save dialog and keeps the chosen folder for
' later sessions. Load_Controls calls CalculateDAQNumberChannelAndCo first, so that
' DAQ.NumberChannels and DAQ.iDisplay_Array are current before it rebuilds and places the
' checkboxes and resizes the frames and the form. Validate_Renamed runs when txtTimeWindow is
' validated. It copies the fields into DAQ and then refreshes this form and any open
' frmDAQ_Config_Multi.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO

Partial Friend Class frmDAQ_home_multi
	Inherits System.Windows.Forms.Form
	
    Private Sub DAQ_Record_File()
        ' Errors do not stop this method; each risky step is followed by a manual check of
        ' Err.Number.
        On Error Resume Next

        Dim Err_number As Integer
        Dim Response As Object
        Dim Style As Object
        Dim Title As Object
        Dim Dir As String
        ' The previous names are kept so that declining the overwrite leaves DAQ pointing at the
        ' old file.
        Dim oldFilename As String = DAQ.Filename
        Dim oldFileNameShort As String = DAQ.FileNameShort
        With GEN_Info

            ChDrive(.Dir_DAQ)
            ChDir(.Dir_DAQ)
        End With
        ' An error from changing to a missing folder is recorded and cleared, so it is not taken
        ' for a dialog error below.
        Err_number = Err.Number
        If Err.Number <> 0 Then Err.Clear()


        With frmGEN_Main.dlgCommonDialogSave
            .FileName = "" 'default file name
            .InitialDirectory = GEN_Defaut.GEN_Info.Dir_DAQ
            .Title = "record as" 'dialog box title
            .Filter = "All files (*.*)|*.*|data files   (*.dat)|*.dat|text files   (*.txt)|*.txt|excel files  (*.xls)|*.xls|backup files  (*.xls)|*.xls"
            .FilterIndex = 5 'specifies default filter
            If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            'cancel button

            'if no file selected exit
            If Len(.FileName) = 0 Then Exit Sub

            Err_number = Err.Number
            ' Error 32755 is treated like Cancel and leaves without a message.
            If Err.Number = 32755 Then Exit Sub

            If Err.Number <> 0 Then GoTo ShowError

        End With


Continue_DAQ_Charargest:
        DAQ.Filename = frmGEN_Main.dlgCommonDialogSave.FileName
        ' DirectoryInfo.Name gives the last path segment, e.g. "C:\data\run1.dat" gives
        ' "run1.dat".
        DAQ.FileNameShort = New DirectoryInfo(frmGEN_Main.dlgCommonDialogSave.FileName).Name

        ' Stores the parent folder with a trailing separator, e.g. "C:\data\", and saves it under
        ' the application title in section "Settings_v8".
        GEN_Defaut.GEN_Info.Dir_DAQ = System.IO.Directory.GetParent(DAQ.Filename).ToString + System.IO.Path.DirectorySeparatorChar
        SaveSetting(My.Application.Info.Title, "Settings_v8", "Dir_DAQ", GEN_Defaut.GEN_Info.Dir_DAQ)


        ' VB.Dir returns the file name when the file exists and an empty string otherwise.
        Dir = VB.Dir(DAQ.Filename)
        If Dir <> "" Then
            ' 291 = 3 (Yes/No/Cancel) + 32 (question icon) + 256 (second button default), so No is
            ' preselected.
            Response = MsgBox("the file already exist, do you want to replace it?", 291, "open a new file ")
            Select Case Response
                ' Yes keeps the new name and goes on to update the label.
                Case MsgBoxResult.Yes
                Case MsgBoxResult.No
                    DAQ.Filename = oldFilename
                    DAQ.FileNameShort = oldFileNameShort
                    Exit Sub
                Case MsgBoxResult.Cancel
                    DAQ.Filename = oldFilename
                    DAQ.FileNameShort = oldFileNameShort
                    Exit Sub
            End Select

        End If

        lblRecordFile_Name.Text = DAQ.FileNameShort
        Actualise_Frames()

        Exit Sub
' The messages show Err_number, captured before the jump.
ShowError:
        Select Case Err.Number
            Case 53
                MsgBox("error nb: " & Err_number & " :Impossible d'ouvrir le fichier: " & frmGEN_Main.dlgCommonDialogSave.FileName)
            Case 13
                MsgBox("error nb: " & Err_number & " :format de fichier non compatible ")
            Case Else
                MsgBox("error nb: " & Err_number & " :problème d'ouverture ou de lecture du fichier " & frmGEN_Main.dlgCommonDialogSave.FileName)
        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the channel checkboxes in FrameData, fills them from Channel(), places them in two
    ''' columns and sizes FrameData, FrameRecord and the form to fit.
    ''' </summary>
    Private Sub Load_Controls()
        Dim i As Short
        Dim L As Single
        Dim NbChannelMinus1 As Short
        Dim NbChannel_max_first_column As Short
        Dim Panel_Top, Panel_Height As Single


        CalculateDAQNumberChannelAndCo()

        ' NbChannel holds the count from the last layout. When it differs, every created checkbox
        ' except the designer's _CheckChannel_1 is disposed and the array restarts with that
        ' single box at index 1.
        If NbChannel <> DAQ.NumberChannels Then

            If CheckChannel IsNot Nothing Then
                For i = 1 To UBound(CheckChannel)
                    If CheckChannel(i) IsNot Nothing AndAlso CheckChannel(i) IsNot _CheckChannel_1 Then CheckChannel(i).Dispose()
                Next
            End If

            ReDim CheckChannel(1)


            FrameData.Controls.Clear()

            CheckChannel(1) = _CheckChannel_1

            FrameData.Controls.Add(CheckChannel(1))

        End If


        'CUT

        Panel_Top = FrameAverage.Top


        ' When FrameCUT is shown, cmdConfig is placed to its right under cmdStop, and cmdStop is
        ' centred over cmdConfig.
        With FrameCUT
            If .Visible Then
                .Left = FrameData.Left
                L = .Left + .Width + 2
                Panel_Top = cmdStop.Top + cmdStop.Height + 2

                cmdConfig.SetBounds(L, Panel_Top, cmdConfig.Width, cmdConfig.Height)

                cmdStop.Left = L + cmdConfig.Width / 2 - cmdStop.Width / 2
                Panel_Top = .Top + .Height + 25
            End If
        End With

        ' These heights only remain in effect when no channel is active, since the Select Case
        ' further down does not change them then.
        If UBound(DAQ.iCTR) > 0 Then
            With CheckPeriod_Avgerage_CTR
                Panel_Height = .Top + .Height + 5
            End With
        Else
            With txtPeriod_Average
                Panel_Height = .Top + .Height + 5
            End With
        End If

        With FrameAverage

            Panel_Top = .Top + .Height + 5

        End With


        With FrameDisplay

            Panel_Top = .Top + .Height + 5

        End With

        With CheckShowSetUpPanel
            If .Visible Then
                Panel_Top = .Top + .Height + 15
            End If
        End With

        'DATA
        Panel_Top = CheckChannel(1).Top
        L = CheckChannel(1).Left

        NbChannelMinus1 = 0
        ' The first column takes half the active channels, rounded up. For 5 channels Int(2.5)=2 <
        ' 2.5 gives 3; for 4 channels it gives 2.
        If Int(DAQ.NumberChannels / 2) < DAQ.NumberChannels / 2 Then
            NbChannel_max_first_column = Int(DAQ.NumberChannels / 2) + 1
        Else
            NbChannel_max_first_column = Int(DAQ.NumberChannels / 2)
        End If


        ' NbChannelMinus1 counts active channels and is their 1-based checkbox index. Tag keeps
        ' the matching Channel index.
        For i = 1 To DAQ.Total_NumberChannels

            If Channel(i).Actif Then
                NbChannelMinus1 = NbChannelMinus1 + 1
                ' A new checkbox is created only when the array is too short; boxes that already
                ' exist are reused where they stand.
                If NbChannelMinus1 > CheckChannel.Length - 1 Then

                    ReDim Preserve CheckChannel(NbChannelMinus1)


                    CheckChannel(NbChannelMinus1) = New CheckBox()

                    With CheckChannel(NbChannelMinus1)

                        .Name = "_CheckChannel_" & NbChannelMinus1.ToString
                        .Font = _CheckChannel_1.Font
                        .ForeColor = _CheckChannel_1.ForeColor

                        .AutoSize = True

                        AddHandler .CheckStateChanged, AddressOf CheckChannel_CheckStateChanged

                        FrameData.Controls.Add(CheckChannel(NbChannelMinus1))


                    End With

                    With CheckChannel(NbChannelMinus1)

                        ' Each new box goes 5 pixels below the previous position plus its own
                        ' height.
                        Panel_Top = .Height + Panel_Top + 5
                        .Top = Panel_Top
                        .Left = L
                    End With

                End If

                With CheckChannel(NbChannelMinus1)

                    .Tag = i
                    .Visible = True

                    If NbChannelMinus1 > 1 Then

                        .TabIndex = CheckChannel(NbChannelMinus1 - 1).TabIndex + 1

                    End If

                    .Checked = Channel(i).Record


                    .Text = Channel(i).Name

                    ' After the last box of the first column, the next box moves 136 to the right.
                    ' For a box 17 high, its top becomes CheckChannel(1).Top - 19 + 17 + 5, i.e. 3
                    ' below the first box.
                    If NbChannelMinus1 = NbChannel_max_first_column Then
                        L = L + 120 + 16
                        Panel_Top = CheckChannel(1).Top - 17 - 2

                    End If


                End With


            End If

        Next

        NbChannel = DAQ.NumberChannels
        ' FrameData's height is taken from the lowest box: the last box of the first column when
        ' there are two columns, otherwise the last box.
        Select Case NbChannel

            Case Is > NbChannel_max_first_column
                Panel_Top = CheckChannel(NbChannel_max_first_column).Top
                Panel_Height = CheckChannel(NbChannel_max_first_column).Height

            Case Is > 0
                Panel_Top = CheckChannel(NbChannel).Top
                Panel_Height = CheckChannel(NbChannel).Height
        End Select

        With FrameData
            .SetBounds(.Left, .Top, .Width, Panel_Top + Panel_Height + 5)
            Panel_Top = .Top + .Height + 5

        End With


        With FrameRecord

            ' FrameRecord is stretched to Panel_Top only when its controls still fit; otherwise it
            ' keeps its height.
            If (FrameRecordControls.Height + 5 < Panel_Top) Then
                .SetBounds(.Left, .Top, .Width, Panel_Top)
                Panel_Top = .Top + .Height + 5
            Else
                .SetBounds(.Left, .Top, .Width, .Height)
                Panel_Top = .Top + .Height + 5
            End If

        End With

        Me.SetBounds(Me.Left, Me.Top, Me.Width, Panel_Top + 40)

    End Sub

    ''' <summary>
    ''' Counts active channels and lists their Channel indexes in a 0-based array. With channels 2
    ''' and 5 active, NumberChannels = 2 and iDisplay_Array = {2, 5}.
    ''' </summary>
    Public Sub CalculateDAQNumberChannelAndCo()
        Dim i As Integer = 0

        DAQ.NumberChannels = 0

        With DAQ
            For i = 1 To .Total_NumberChannels
                If Channel(i).Actif Then
                    .NumberChannels = .NumberChannels + 1
                    ReDim Preserve DAQ.iDisplay_Array(.NumberChannels - 1)
                    DAQ.iDisplay_Array(.NumberChannels - 1) = i

                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Copies the form's averaging, display, record, time-window and ASCII settings into DAQ,
    ''' converting each period to SI. A period that fails to parse keeps its previous SI value, and
    ''' one message is shown for all such failures.
    ''' </summary>
    Public Sub Validate_Renamed()
        Dim i As Short
        Dim X As Double
        Dim Flag_Save_DAQ_Display_Pause As Boolean
        Dim Err_Found As Boolean


        '-----------------------------------------------------------------------------------------
        'effacement de l'erreur d'automation provoque par le programme lui meme
        Err_Found = False
        ' With Resume Next, a failed CDbl sets Err.Number instead of throwing. Clearing Err before
        ' each conversion makes the check that follows refer to that conversion only.
        On Error Resume Next

        Navigation.Modif = True

        ' Display is paused while the settings are partly updated, then restored to its earlier
        ' state.
        Flag_Save_DAQ_Display_Pause = DAQ.Display_Pause
        DAQ.Display_Pause = True


        With DAQ

            'AVERAGE
            .DAQ_AverageNb = CInt(txtDAQAverage.Text)

            .Period_Average_On = CBool(CheckPeriod_Average.CheckState)
            .Period_Average_U = cboUnit_Period_Average.Text
            .Period_CTR_DAQ = CBool(CheckPeriod_Avgerage_CTR.CheckState)


            If .Period_Average_U = "" Then .Period_Average_U = "s"
            Err.Clear()
            X = CDbl(txtPeriod_Average.Text)
            ' The SI value is the entered number times Factor_Unit("time", unit); an empty unit
            ' has already been replaced by "s".
            If Err.Number = 0 Then .Period_Average_SI = X * Factor_Unit("time", .Period_Average_U) Else Err_Found = True

            'DISPLAY
            .Period_Display_U = cboUnit_Period.Text
            If .Period_Display_U = "" Then .Period_Display_U = "s"

            Err.Clear()
            X = CDbl(txtPeriod_asked.Text)
            If Err.Number = 0 Then .Period_Display_SI = X * Factor_Unit("time", .Period_Display_U) Else Err_Found = True


            '   RECORD
            .Period_Record_U = cboUnit_Period_Record.Text
            If .Period_Record_U = "" Then .Period_Record_U = "s"

            Err.Clear()
            X = CDbl(txtPeriod_Record.Text)
            If Err.Number = 0 Then .Period_Record_SI = X * Factor_Unit("time", .Period_Record_U) Else Err_Found = True


            'TIME WINDOW
            .TimeWindow = CBool(checkTimeWindow.CheckState)


            Err.Clear()
            X = CDbl(txtTimeWindow.Text)
            ' The time window uses the display period's unit; it has no unit box of its own.
            If Err.Number = 0 Then .TimeWindow_SI = X * Factor_Unit("time", .Period_Display_U) Else Err_Found = True
            Err.Clear()

            .Record_Period_Auto = CBool(CheckPeriodAuto.CheckState)
            .Record_Period_Loop = .Record_Period_Auto
            If .Record_Record Then
                ' A nonzero Record_Period_I is moved to the first of entries 0–2 of
                ' Record_Period_SI that exceeds the new record period. If none does, it stays
                ' unchanged.
                If .Record_Period_I Then
                    i = 0
                    Do
                        If .Period_Record_SI < .Record_Period_SI(i) Then
                            .Record_Period_I = i
                            Flag_Entering_Rec_Period = False
                            Exit Do
                        End If
                        i = i + 1
                    Loop While i <= 2

                End If
            Else
                Flag_Entering_Rec_Period = False
            End If

            'save ascii
            .Save_Ascii = CBool(CheckSave_Ascii.CheckState)

            Flag_Entering_Rec_Period = False
        End With


        DAQ.Display_Pause = Flag_Save_DAQ_Display_Pause

        If Err_Found Then MsgBox("invalid period value, the previous value is kept")

        Actualise_Format()

        'Refresh frmDAQ_config
        For Each MyForm As Form In Application.OpenForms
            If MyForm.Name = "frmDAQ_Config_Multi" Then
                Dim Frm_DAQ_config_multi As frmDAQ_Config_Multi = CType(MyForm, frmDAQ_Config_Multi)
                Frm_DAQ_config_multi.Actualise_Frames()

            End If
        Next

        ' FlagCallMoteur is a one-shot request. It runs Select_Moteur instead of Actualise_Frames,
        ' then is reset.
        If Navigation.FlagCallMoteur Then
            Select_Moteur()
            Navigation.FlagCallMoteur = False
        Else
            Actualise_Frames()
        End If

    End Sub

    Private Sub txtTimeWindow_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTimeWindow.Validating

        ' Validation is skipped while the frames are being refreshed, so changes made in code do
        ' not re-enter Validate_Renamed.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()

    End Sub


End Class
