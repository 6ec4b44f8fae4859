' Keeps the acquisition settings, the channel table and the on-screen data displays in step for
' this form; the shared DAQ record, the Channel array and the shared Indice tie its methods
' together. DAQ_Init checks the requested channels and averaging count, probes each board unless
' in demo mode, and builds the list of active channels. DAQ_Init_Feuille resets the record flags,
' and DarcyCapDAQ_Moteur rebuilds graphs and LEDs, then reshows the linked forms. Validate_Renamed
' copies the text boxes into DAQ as SI periods, while Load_Controls rebuilds and lays out one
' checkbox per active channel. Option Compare Text makes string comparisons such as the empty-unit
' checks case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Friend Class frmDarcyCap_DAQhome
    Inherits System.Windows.Forms.Form

    ' permet de calculer la période mini des donnees d'affichage par la carte carte daq.

    ' chargement des controles par effacement et rechargement

    ''' <summary>
    ''' initialize the DAQ type / Num board / num channel et create the buffer on the board
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DAQ_Init(ByRef loSucces As Boolean)
        ' variable locales
        On Error Resume Next
        ' Every early exit below leaves loSucces False; only reaching the end sets it True. On
        ' Error Resume Next means runtime errors skip the faulting statement instead of aborting.
        loSucces = False

        Dim iChannel As Short
        Dim iAdchan As Short
        Dim iBoardNb As Integer
        Dim lError As Long

        ' With zero requested channels the routine stops before any board is touched.
        If DAQ.NumberChannels = 0 Then
            MsgBox("no channel to display")
            Exit Sub
        End If
        ' define the number of acquisition points for the average
        If Not GEN_Fonctions.loIsNumeric(DAQ.DAQ_AverageNb) Then
            ' A non-numeric averaging count aborts. A count of zero becomes 1, so each displayed
            ' value then comes from a single acquisition.
            MsgBox("the number of points for average is not defined")
            Exit Sub
        ElseIf DAQ.DAQ_AverageNb = 0 Then
            DAQ.DAQ_AverageNb = 1
        End If

        ' Any Demo value other than 1 takes the hardware path, which probes the boards.
        If DAQ.Demo <> 1 Then
            ' 1000 serves as a sentinel board number, so the first active channel always differs
            ' from it and triggers a probe.
            iBoardNb = 1000
            For iChannel = 1 To DAQ.Total_NumberChannels
                If Channel(iChannel).Actif Then
                    ' "initialisation" board channels
                    lError = 0
                    ' On the first display pass, a channel with ConfigIndex 8 makes a cbCLoad32
                    ' call on its board. That return code is overwritten when the same channel
                    ' also starts a new board, because cbAIn then runs.
                    If Channel(iChannel).ConfigIndex = 8 And DAQ.Display_PremierPassage Then lError = cbCLoad32(Channel(iChannel).BoardNb, 1, 0)
                    ' The probe runs only when the board number changes from the previous active
                    ' channel. Consecutive channels on one board share one probe, but boards that
                    ' alternate are probed again.
                    If Channel(iChannel).BoardNb <> iBoardNb Then
                        iBoardNb = Channel(iChannel).BoardNb
                        ' on se positionne sur le premier channel defini dans la carte
                        lError = cbAIn(Channel(iChannel).BoardNb, 0, 0, iAdchan)
                    End If
                    ' A nonzero return code shows the message, turns the warning label red with
                    ' the no-board text and clears FirstPassage. The routine then exits with
                    ' loSucces still False.
                    If lError Then
                        MsgBox("error: no PMD acquisition board detected." &
                               "error code" & CStr(lError) & vbNewLine &
                               "Demo mode available with Instacal")
                        DAQ.Demo = 0
                        lblDisplay_Warning.Visible = True
                        lblDisplay_Warning.BackColor = System.Drawing.Color.Red
                        lblDisplay_Warning.Height = 26
                        lblDisplay_Warning.Text = labelInfo_NoPMD
                        GEN_Defaut.Navigation.FirstPassage = False

                        Exit Sub
                    End If
                End If
            Next iChannel
        End If
        'verification des Packetsize
        For iChannel = 1 To DAQ.Total_NumberChannels
            ' ConfigIndex is clamped for every channel, active or not; for example, 12 becomes 0.
            If Channel(iChannel).ConfigIndex > 9 Then Channel(iChannel).ConfigIndex = 0
        Next iChannel

        'definir nombre total de channels a affichier en temps reel
        iAdchan = 0
        ' The array always has at least slot 0, so it is never empty. With no active channel, that
        ' slot keeps 0.
        ReDim DAQ.iDisplay_Array(iAdchan)

        For iChannel = 1 To DAQ.Total_NumberChannels
            If Channel(iChannel).Actif Then
                ' Preserve grows the zero-based list one slot per active channel. With channels 1,
                ' 3 and 4 active, it becomes (1, 3, 4).
                ReDim Preserve DAQ.iDisplay_Array(iAdchan)
                DAQ.iDisplay_Array(iAdchan) = iChannel
                iAdchan = iAdchan + 1
            End If
        Next iChannel
        loSucces = True
    End Sub
    ''' <summary>
    ''' initialize the DAQ display frame after the first display of the frame.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DAQ_Init_Feuille()
        GEN_Defaut.Navigation.Flag_exit = False
        ' The warning label shows only in demo mode. The record flags are cleared, and
        ' Record_PremierPassage is set so the next recording starts as a first pass.
        lblDisplay_Warning.Visible = (DAQ.Demo = 1)
        If DAQ.Demo = 1 Then
            lblDisplay_Warning.Height = 20
            lblDisplay_Warning.Text = labelInfo_Demo
        End If
        lblRecord_Warning.Visible = False
        With DAQ
            .Record_Record = False
            .Record_Pause = False
            .Record_End = False
            cmdRecord_Record.Enabled = True
            .Record_PremierPassage = True
        End With

        ' Existing data are checked unless navigation arrived through a Save As.
        Flag_Check_ExistingData = Not GEN_Defaut.Navigation.Flag_SaveAs
    End Sub
    ''' <summary>
    ''' moteur with the complete display process. definitions of the display variables and paremeters
    ''' empty the buffers and start the display
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DarcyCapDAQ_Moteur()
        Dim case_DAQ As Integer
        ' Indice acts as the implicit argument for DAQ_Lance_Graph_XY, DAQ_Lance_LED and the other
        ' shared helpers. Its caller's value is saved here and restored afterwards.
        Dim Indice_Sauv As Integer = Indice
        Actualise_Frames()
        '' destruction des Grpahs temps réel
        For case_DAQ = 1 To DAQ.Total_NumberChannels
            ' GraphDefault is cleared only for each active channel's display data slot.
            If Channel(case_DAQ).Actif Then
                Indice = Channel(case_DAQ).I_Data_Display
                VAR_InfoGraph_XY(Indice).GraphDefault = False
            End If
        Next case_DAQ
        ' Graph slots 68 to 67+2N+2 are relaunched, two per channel plus two. With 4 channels that
        ' is slots 68 to 77.
        For case_DAQ = 1 To 2 * DAQ.Total_NumberChannels + 2
            Indice = 67 + case_DAQ
            DAQ_Lance_Graph_XY()
        Next
        Indice = Indice_Sauv
        For case_DAQ = 1 To DAQ.Total_NumberChannels
            ' LEDs are indexed by channel number, not by the channel's display data slot.
            Indice = case_DAQ
            DAQ_Lance_LED()
        Next case_DAQ
        If GEN_Defaut.Navigation.Feuille_Visible(105) Then My.Forms.frmDarcyCap_GraphTable_Selection.Actualise_Frames()

        Indice = Indice_Sauv
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then
            My.Forms.frmGEN_DisplayGraph_XY.Visible = True
            ' Flag_Initialization stays True only while the form is shown and set up, and is reset
            ' before Activate.
            GEN_Defaut.Navigation.Flag_Initialization = True
            My.Forms.frmGEN_DisplayGraph_XY.Show()
            My.Forms.frmGEN_DisplayGraph_XY.notFirstTime()
            GEN_Defaut.Navigation.Flag_Initialization = False
            My.Forms.frmGEN_DisplayGraph_XY.Activate()
            My.Forms.frmGEN_DisplayGraph_XY.Actualise_Frames()
        End If
        With GEN_Defaut.Navigation
            ' The form whose id is stored in Feuille_Focus is shown and activated last, if it is
            ' visible, so it ends up in front.
            Select Case .Feuille_Focus
                Case 107
                    If .Feuille_Visible(107) Then
                        GEN_Defaut.Navigation.Flag_Initialization = True
                        Me.Show()
                        GEN_Defaut.Navigation.Flag_Initialization = False
                        Me.Activate()
                    End If


                Case FORM_DAQ_CONFIG
                    If .Feuille_Visible(FORM_DAQ_CONFIG) Then
                        GEN_Defaut.Navigation.Flag_Initialization = True
                        My.Forms.frmDAQ_Config_8.Show()
                        GEN_Defaut.Navigation.Flag_Initialization = False
                        My.Forms.frmDAQ_Config_8.Activate()
                    End If
                Case 105
                    If .Feuille_Visible(105) Then
                        GEN_Defaut.Navigation.Flag_Initialization = True
                        My.Forms.frmDarcyCap_GraphTable_Selection.Show()
                        GEN_Defaut.Navigation.Flag_Initialization = False
                        My.Forms.frmDarcyCap_GraphTable_Selection.Activate()
                    End If
            End Select
        End With
    End Sub
    ''' <summary>
    ''' calculate the minimum datas acquisition period
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DAQ_Period_Min()
        With DAQ
            ' When both display and recording run, the shorter of their two periods is used.
            If .Record_Record And .Display_Run Then
                If .Period_Display_SI < .Period_Record_SI Then
                    PeriodMin = .Period_Display_SI
                Else
                    PeriodMin = .Period_Record_SI
                End If
            Else
                ' CInt(True) is -1, so each negated term adds its period only when its flag is
                ' set. Display only with a 2 s period gives 2; neither flag set gives 0.
                PeriodMin = -CInt(.Display_Run) * .Period_Display_SI - CInt(.Record_Record) * .Period_Record_SI
            End If

            If .Period_Average_On Then
                ' An active averaging period caps the result. For example, 2 s with a 1 s
                ' averaging period gives 1 s.
                If PeriodMin > .Period_Average_SI Then PeriodMin = .Period_Average_SI
            End If
            ' The result is split over the averaged points: 1 s with 4 points gives 0.25 s between
            ' acquisitions.
            If .DAQ_AverageNb > 0 Then PeriodMin = PeriodMin / .DAQ_AverageNb
        End With

    End Sub
    Public Sub DAQ_RAZTemps()
        Dim Indice_Sauv As Integer = Indice
        Dim case_DAQ As Short
        ' The time origin and point count are saved so that DAQ_RAZTemps_cancel can restore them.
        DAQ.Display_Temps_Zero_Save = DAQ.Display_Temps_Zero
        DAQ.Display_Nb_Save = DAQ.Display_Nb
        'memorisation de DAQ.Display_Nb
        DAQ.Display_Nb = 0
        ' Every channel's display series is emptied, active or not. GEN_Efface_GraphData works on
        ' the slot held in Indice.
        For case_DAQ = 1 To DAQ.Total_NumberChannels
            Indice = Channel(case_DAQ).I_Data_Display
            VAR_DataPoints(Indice).NbPoints = 0
            GEN_Efface_GraphData()
        Next case_DAQ
        ' mise a zero du CP
        Indice = DAQ.iDisplay_CP
        ' The CP series in DAQ.iDisplay_CP is emptied the same way.
        VAR_DataPoints(Indice).NbPoints = 0
        GEN_Efface_GraphData()
        Indice = Indice_Sauv
        GEN_Selection_FULL.Select_Moteur()
        ' Display_PremierPassage set to True makes the next display pass restart. It also lets
        ' DAQ_Init reload ConfigIndex 8 channels.
        DAQ.Display_PremierPassage = True
    End Sub
    Private Sub DAQ_RAZTemps_cancel()
        Dim case_DAQ As Short
        DAQ.Display_Temps_Zero = DAQ.Display_Temps_Zero_Save
        DAQ.Display_Nb = DAQ.Display_Nb_Save
        For case_DAQ = 1 To DAQ.Total_NumberChannels
            ' Each channel's point count is set to the single saved Display_Nb value. The CP
            ' series count is left as it is.
            VAR_DataPoints(Channel(case_DAQ).I_Data_Display).NbPoints = DAQ.Display_Nb_Save
        Next case_DAQ
        ' Clearing Display_PremierPassage makes the display continue from the restored data rather
        ' than restart.
        DAQ.Display_PremierPassage = False
        GEN_Selection_FULL.Select_Moteur()
    End Sub
    ''' <summary>
    ''' confirm and check the file to save.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DAQ_Record_File()
        ' Errors from ChDrive or ChDir are captured in lError and then cleared, so they do not
        ' trip the dialog error checks below.
        On Error Resume Next
        With GEN_Info
            ChDrive(.Dir_DAQ)
            ChDir(.Dir_DAQ)
        End With
        Dim sTemp As String
        Dim oldFilename As String = DAQ.Filename
        Dim oldFileNameShort As String = DAQ.FileNameShort
        Dim lError As Integer = Err.Number
        If Err.Number Then
            Err.Clear()
        End If
        With My.Forms.frmGEN_Main.dlgCommonDialogSave
            .InitialDirectory = GEN_Info.Dir_DAQ
            .FileName = Nothing
            .Title = "record as"

            .Filter = "All files (*.*)|*.*|" &
                             "data files   (*.dat)|*.dat|" &
                             "text files   (*.txt)|*.txt|" &
                             "excel files  (*.xls)|*.xls|" &
                             "backup files  (*.xls)|*.xls"


            ' Index 5 preselects the last filter entry, the backup files.
            .FilterIndex = 5
            ' Cancel or an empty name returns with DAQ.Filename unchanged.
            If .ShowDialog = DialogResult.Cancel Then Exit Sub
            If Len(.FileName) = 0 Then Exit Sub
            lError = Err.Number
            If Err.Number = 32755 Then ' cancel clicked
            ElseIf Err.Number Then

                ' Error 53 and error 13 get their own messages; any other error gets a generic
                ' one. All three exit without changing the record file.
                Select Case Err.Number
                    Case 53
                        MsgBox("error nb: " & CStr(lError) & " :Impossible d'ouvrir le fichier: " & My.Forms.frmGEN_Main.dlgCommonDialogSave.FileName)
                    Case 13
                        MsgBox("error nb: " & CStr(lError) & " :format de fichier non compatible ")
                    Case Else
                        MsgBox("error nb: " & CStr(lError) & " :problème d'ouverture ou de lecture du fichier " & My.Forms.frmGEN_Main.dlgCommonDialogSave.FileName)
                End Select
                Exit Sub
            End If

            DAQ.Filename = .FileName
            ' DirectoryInfo.Name returns the last path component, so a path ending in run1.dat
            ' yields "run1.dat".
            DAQ.FileNameShort = New System.IO.DirectoryInfo(.FileName).Name
        End With
        ' The chosen folder, with a trailing separator, becomes the default directory and is
        ' persisted through SaveSetting under the application title.
        GEN_Info.Dir_DAQ = System.IO.Directory.GetParent(DAQ.Filename).ToString() & System.IO.Path.DirectorySeparatorChar
        SaveSetting(My.Application.Info.Title, "Settings_v8", "Dir_DAQ", GEN_Info.Dir_DAQ)
        'Vérification de la présence du même fichier dans le répertoire de Save
        sTemp = Dir(DAQ.Filename)
        ' Dir returns an empty string when no file matches, so only an existing file reaches the
        ' prompt.
        Select Case sTemp
            Case ""
            Case Else
                ' DefaultButton2 makes No the default answer. Dir_DAQ is already updated at this
                ' point; No and Cancel put the previous record file back.
                Select Case MsgBox("the file already exist, do you want to replace it?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "open a new file ")
                    ' Yes keeps the new file name, which is then overwritten when recording.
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
        End Select
        ' The label and frames are refreshed only when a new or confirmed file name was accepted.
        lblRecordFile_Name.Text = DAQ.FileNameShort
        Actualise_Frames()
    End Sub
    ''' <summary>
    ''' load the controls (check boxes) for each checked channels.
    ''' allows to select the displayed/record columns values in the grid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Load_Controls()
        Dim case_Board As Short
        Dim iChannel As Short
        Dim X As Single
        Dim Y As Single
        Dim Y2 As Single
        Dim nb_demi_channel As Short

        ' NbChannel holds the channel count of the last build. The checkboxes are recreated only
        ' when that count changes; otherwise the existing ones are just relabelled.
        If Not NbChannel = DAQ.NumberChannels Then
            If CheckChannel IsNot Nothing Then
                For case_Board = 2 To UBound(CheckChannel)
                    ' The designer checkbox _CheckChannel_1 is kept, while the others are unhooked
                    ' from the event handler before being disposed.
                    If CheckChannel(case_Board) IsNot Nothing AndAlso CheckChannel(case_Board) IsNot _CheckChannel_1 Then
                        RemoveHandler CheckChannel(case_Board).CheckStateChanged, AddressOf CheckChannel_CheckStateChanged
                        CheckChannel(case_Board).Dispose()
                    End If
                Next case_Board
            End If
            ' The array is indexed 1 to NumberChannels, and slot 0 is unused.
            ReDim CheckChannel(DAQ.NumberChannels)

            ' Clearing FrameData removes every child control, so the first checkbox must be added
            ' back.
            FrameData.Controls.Clear()
            CheckChannel(1) = _CheckChannel_1
            FrameData.Controls.Add(CheckChannel(1))
        End If

        Y = FrameAverage.Top

        ' The averaging frame ends below the counter checkbox when counter channels exist (iCTR
        ' upper bound above 0), and below the averaging text box otherwise.
        If UBound(DAQ.iCTR) > 0 Then
            Y2 = CheckPeriod_Avgerage_CTR.Top + CheckPeriod_Avgerage_CTR.Height + 5
        Else
            Y2 = txtPeriod_Average.Top + txtPeriod_Average.Height + 5
        End If
        With FrameAverage
            ' SetBounds takes a height as its fourth argument, so Y2 acts as the frame height
            ' measured from its inner top. Frames are then stacked 5 pixels apart.
            .SetBounds(.Left, Y, .Width, Y2)
            Y = .Top + .Height + 5
        End With

        With FrameDisplay
            .SetBounds(.Left, Y, .Width, .Height)
            Y = .Top + .Height + 5
        End With

        FrameRecord.Top = Y

        'chargement des options
        Y = CheckChannel(1).Top
        X = CheckChannel(1).Left
        iChannel = 0

        ' This rounds half the channel count up: 5 channels give 3 boxes in the first column, and
        ' 4 give 2.
        If Int(DAQ.NumberChannels / 2) < DAQ.NumberChannels / 2 Then
            nb_demi_channel = Int(DAQ.NumberChannels / 2) + 1
        Else
            nb_demi_channel = Int(DAQ.NumberChannels / 2)
        End If

        For case_Board = 1 To DAQ.Total_NumberChannels
            If Channel(case_Board).Actif Then
                iChannel = iChannel + 1
                ' New checkboxes are created only on a rebuild, each placed its own height plus 5
                ' pixels below the previous one.
                If iChannel > 1 And Not NbChannel = DAQ.NumberChannels Then
                    ' on cree un nouveau controle
                    CheckChannel(iChannel) = New System.Windows.Forms.CheckBox
                    CheckChannel(iChannel).Name = "_CheckChannel_" & iChannel.ToString
                    CheckChannel(iChannel).Font = _CheckChannel_1.Font
                    CheckChannel(iChannel).ForeColor = _CheckChannel_1.ForeColor
                    AddHandler CheckChannel(iChannel).CheckStateChanged, AddressOf CheckChannel_CheckStateChanged
                    FrameData.Controls.Add(CheckChannel(iChannel))
                    With CheckChannel(iChannel)
                        Y = .Height + Y + 5
                        .Top = Y
                        .Left = X
                    End With
                End If
                With CheckChannel(iChannel)
                    .Tag = case_Board
                    .Visible = True
                    ' After the last box of the first column, X moves one box width plus 3 pixels
                    ' to the right. Y is reset so the next box lands 3 pixels below the first
                    ' box's top.
                    If iChannel = nb_demi_channel Then
                        X = X + .Width + 3
                        Y = CheckChannel(1).Top - .Height - 2
                    End If
                    If iChannel > 1 Then .TabIndex = CheckChannel(iChannel - 1).TabIndex + 1
                    .Checked = Channel(case_Board).Record
                    ' Tag keeps the physical channel number, and the label prefixes its letter:
                    ' channel 1 gives "A" and channel 3 gives "C".
                    .Text = CStr(Chr(64 + case_Board)) & " - " & Channel(Integer.Parse(CStr(.Tag))).Name
                End With
            End If
        Next
        NbChannel = DAQ.NumberChannels
        ' redefinir le panel data
        'redefinir la positin des elements inferieurs
        Select Case NbChannel
            Case Is > nb_demi_channel
                Y = CheckChannel(nb_demi_channel).Top
                Y2 = CheckChannel(nb_demi_channel).Height
            Case Is > 0
                Y = CheckChannel(NbChannel).Top
                Y2 = CheckChannel(NbChannel).Height
        End Select
        With FrameData
            .SetBounds(.Left, .Top, .Width, Y + Y2 + 5)
            Y = .Top + .Height + 5
        End With
        With cmdRecord_Record
            Y2 = .Top + .Height + 5
        End With
        With txtAnot
            ' The annotation box and its button are placed under the record button only when the
            ' box is visible.
            If .Visible Then
                .Top = Y2
                cmdAnot.Top = .Top
                Y2 = .Top + .Height + 5
            End If
        End With
        With FrameRecordControls
            .SetBounds(.Left, Y, .Width, Y2)
            Y2 = .Top + .Height + 5
        End With
        With FrameRecord
            .SetBounds(.Left, .Top, .Width, Y2)
            Y = .Top + .Height + 5
        End With
        ' The form is resized to end 40 pixels below the record frame.
        Me.SetBounds(Me.Left, Me.Top, Me.Width, Y + 40)

    End Sub

    Public Sub Validate_Renamed()
        Dim case_Display As Short
        Dim x_ As Double
        Dim FlagActif As Boolean
        Dim Flag_Have_Data As Boolean = False

        ' With On Error Resume Next, a non-numeric averaging count makes CInt fail and the
        ' assignment is skipped, so the old value stays.
        On Error Resume Next

        'gestion du modifie
        Navigation.Modif = True

        ' The display is paused while DAQ is updated, and its previous pause state is restored
        ' afterwards.
        FlagActif = DAQ.Display_Pause
        DAQ.Display_Pause = True

        'Gestion Fichier Enregistrement
        With DAQ
            ' mise a jour des données d'acquisition
            .DAQ_AverageNb = CInt(txtDAQAverage.Text)

            .Period_Average_On = CBool(CheckPeriod_Average.CheckState)
            .Period_Average_U = cboUnit_Period_Average.Text
            .Period_CTR_DAQ = CBool(CheckPeriod_Avgerage_CTR.CheckState)
            ' An empty unit defaults to seconds. Each period is stored in SI as the typed value
            ' times Factor_Unit for its unit, and an unparsable value keeps the old one after a
            ' message.
            If .Period_Average_U = "" Then .Period_Average_U = "s"
            If Double.TryParse(txtPeriod_Average.Text, x_) Then
                .Period_Average_SI = x_ * Factor_Unit("time", .Period_Average_U)
            Else
                MsgBox("invalid value: " & txtPeriod_Average.Text)
            End If
            .Period_Display_U = cboUnit_Period.Text
            If .Period_Display_U = "" Then .Period_Display_U = "s"
            If Double.TryParse(txtPeriod_asked.Text, x_) Then
                .Period_Display_SI = x_ * Factor_Unit("time", .Period_Display_U)
            Else
                MsgBox("invalid value: " & txtPeriod_asked.Text)
            End If

            .Period_Record_U = cboUnit_Period_Record.Text
            If .Period_Record_U = "" Then .Period_Record_U = "s"
            If Double.TryParse(txtPeriod_Record.Text, x_) Then
                .Period_Record_SI = x_ * Factor_Unit("time", .Period_Record_U)
            Else
                MsgBox("invalid value: " & txtPeriod_Record.Text)
            End If

            .TimeWindow = CBool(checkTimeWindow.CheckState)
            If Double.TryParse(txtTimeWindow.Text, x_) Then
                ' The time window is converted with the display period's unit.
                .TimeWindow_SI = x_ * Factor_Unit("time", .Period_Display_U)
            Else
                MsgBox("invalid value: " & txtTimeWindow.Text)
            End If

            .Record_Period_Auto = CBool(CheckPeriodAuto.CheckState)
            .Record_Period_Loop = .Record_Period_Auto

            If .Record_Record Then
                ' While recording with a nonzero Record_Period_I, the first of the three
                ' thresholds above the record period selects the new index. If none exceeds it,
                ' the index is kept.
                If DAQ.Record_Period_I <> 0 Then
                    For case_Display = 0 To 2
                        If .Period_Record_SI < .Record_Period_SI(case_Display) Then
                            .Record_Period_I = case_Display
                            Flag_Entering_Rec_Period = False
                            Exit For
                        End If
                    Next
                End If
            Else
                Flag_Entering_Rec_Period = False
            End If

            'Gestion de l'enregistrement
            .Save_Ascii = CheckSave_Ascii.CheckState
            Flag_Entering_Rec_Period = False
        End With

        DAQ.Display_Pause = FlagActif
        Actualise_Format()
        ' FlagCallMoteur requests one full engine run and is then cleared; otherwise only the
        ' frames are refreshed.
        If GEN_Defaut.Navigation.FlagCallMoteur Then
            GEN_Selection_FULL.Select_Moteur()
            GEN_Defaut.Navigation.FlagCallMoteur = False
        Else
            Actualise_Frames()
        End If

    End Sub

    Private Sub txtTimeWindow_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTimeWindow.Validating
        ' Validation is skipped while Actualise_Frames is refilling the controls, so half-loaded
        ' values are not copied into DAQ.
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        Validate_Renamed()
    End Sub
End Class
