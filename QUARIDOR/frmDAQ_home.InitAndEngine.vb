' Prepares and drives acquisition for the home form: it checks the channel setup and probes the
' boards, rebuilds the list of displayed channels, redraws the graphs, LEDs and companion panels,
' and reads the form's period fields back into DAQ. The methods share module-level state (DAQ, the
' Channel array, VAR_DataPoints and VAR_InfoGraph_XY). The routines they call take their target
' through the global Indice rather than through an argument. So each method that changes Indice
' saves it first and restores it before moving to another section. Option Compare Text makes every
' string comparison here, such as the empty-unit checks, case-insensitive.
Option Compare Text

Imports System.IO

Partial Friend Class frmDAQ_home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reports through loSucces, which is cleared first so that every early exit reports failure.
    ''' With On Error Resume Next, a runtime error skips its line instead of stopping the routine.
    ''' </summary>
    Private Sub DAQ_Init(ByRef loSucces As Boolean)

        'j'initie les channels

        'Entry: Call DAQ_Init

        On Error Resume Next

        loSucces = False

        Dim i As Short
        Dim k As Integer
        Dim j As Short
        Dim code As Long

        If DAQ.NumberChannels = 0 Then
            MsgBox("no channel to display")
            Exit Sub
        End If

        If Not GEN_Fonctions.loIsNumeric(DAQ.DAQ_AverageNb) Then
            MsgBox("the number of points for average is not defined")
            Exit Sub
        Else
            ' An average count of 0 becomes 1, so DAQ_Period_Min can still divide by it.
            If DAQ.DAQ_AverageNb = 0 Then DAQ.DAQ_AverageNb = 1
        End If

        'DAQ Board
        If DAQ.Demo <> 1 Then

            ' Any BoardNb other than 1000 triggers a probe, so the first active channel is always
            ' probed. After that, a board is probed again only when BoardNb changes from one
            ' active channel to the next.
            k = 1000
            For j = 1 To DAQ.Total_NumberChannels
                With Channel(j)
                    If .Actif Then

                        code = 0

                        ' The cbCLoad32 result is kept only if no probe follows for this channel.
                        ' If the board number changes, cbAIn overwrites code.
                        If .ConfigIndex = 8 And DAQ.Display_PremierPassage Then
                            code = cbCLoad32(.BoardNb, 1, 0)
                        End If

                        If .BoardNb <> k Then
                            k = .BoardNb
                            code = cbAIn(.BoardNb, 0, 0, i)
                        End If

                        ' Any non-zero code from either call counts as a missing board: the
                        ' warning label turns red, FirstPassage is cleared and loSucces stays
                        ' False.
                        If code <> 0 Then

                            MsgBox("error: no PMD acquisition board detected." & "error code" & code & vbCrLf & "Demo mode available with Instacal")

                            DAQ.Demo = 0

                            lblDisplay_Warning.Visible = True

                            lblDisplay_Warning.BackColor = System.Drawing.Color.Red
                            lblDisplay_Warning.Height = 26
                            lblDisplay_Warning.Text = labelInfo_NoPMD

                            Navigation.FirstPassage = False

                            Exit Sub

                        End If

                    End If
                End With
            Next

        End If

        For j = 1 To DAQ.Total_NumberChannels

            ' Config indexes above 8 are set back to 0, which keeps every channel within 0 to 8.
            If Channel(j).ConfigIndex > 8 Then
                Channel(j).ConfigIndex = 0
            End If

        Next

        i = 0 'Creating array of displayed channels

        ' Sizing to index 0 first means the array exists even when no channel is active. In that
        ' case it holds one element left at 0.
        ReDim DAQ.iDisplay_Array(i)

        ' The array collects the numbers of active channels from index 0 upward. For example, if
        ' only channels 2 and 5 are active, the result is {2, 5}.
        For j = 1 To DAQ.Total_NumberChannels
            If Channel(j).Actif Then
                ReDim Preserve DAQ.iDisplay_Array(i)
                DAQ.iDisplay_Array(i) = j
                i = i + 1
            End If
        Next j

        loSucces = True

    End Sub

    ''' <summary>
    ''' Resets the form for a new session: it shows the demo warning only when Demo is 1, clears the
    ''' record/pause/end flags and re-enables the record button. Flag_Check_ExistingData is True
    ''' unless the session came from Save As.
    ''' </summary>
    Public Sub DAQ_Init_Feuille()

        Navigation.Flag_exit = False

        If DAQ.Demo = 1 Then
            lblDisplay_Warning.Visible = True
            lblDisplay_Warning.Height = 20
            lblDisplay_Warning.Text = labelInfo_Demo
        Else
            lblDisplay_Warning.Visible = False
        End If


        lblRecord_Warning.Visible = False

        With DAQ
            .Record_Record = False
            .Record_Pause = False
            .Record_End = False
        End With

        cmdRecord_Record.Enabled = True
        DAQ.Record_PremierPassage = True

        Flag_Check_ExistingData = Not Navigation.Flag_SaveAs

    End Sub

    ''' <summary>
    ''' The caller's Indice is saved in i because each drawing routine below reads its target from
    ''' Indice.
    ''' </summary>
    Public Sub DAQ_Moteur()

        Dim j As Integer, i As Integer
        i = Indice
        Actualise_Frames()

        For j = 1 To DAQ.Total_NumberChannels
            If Channel(j).Actif Then VAR_InfoGraph_XY(j).GraphDefault = False
        Next j

        ' Two graph indexes per channel plus two more are redrawn, so 4 channels give 10 calls.
        For j = 1 To 2 * DAQ.Total_NumberChannels + 2
            Indice = j
            DAQ_Lance_Graph_XY()
        Next

        Indice = i

        For j = 1 To DAQ.Total_NumberChannels
            Indice = j
            DAQ_Lance_LED()
        Next j

        If Navigation.Feuille_Visible(FORM_DAQ_GRAPHTABLE) Then frmDAQ_GraphTable_Selection.Actualise_Frames()

        '-----------graphs quality : D and CV
        Indice = i
        ' If the panel is already visible it is refreshed; otherwise it is shown.
        ' Flag_Initialization is raised only for the length of the Show call.
        If Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) Then

            If frmLabCon_Panel.Visible Then
                frmLabCon_Panel.Actualise_Frames()
            Else
                Navigation.Flag_Initialization = True
                frmLabCon_Panel.Show()
                Navigation.Flag_Initialization = False
            End If

        End If


        '------------- ATAP 
        Indice = i
        If Navigation.Feuille_Visible(FORM_PERM_ATAP) Then
            ' Testing the backing field in My.Forms avoids the default instance that reading
            ' frmATAP_Panel would otherwise create. Show is therefore used only when the panel
            ' does not exist yet.
            If My.Forms.m_frmATAP_Panel Is Nothing Then
                Navigation.Flag_Initialization = True
                frmATAP_Panel.Show()
                Navigation.Flag_Initialization = False
            End If
            frmATAP_Panel.Visible = True
            frmATAP_Panel.Actualise_Frames()

        End If

        '-------------------------table
        Indice = i
        If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then
            frmGEN_DisplayGraph_XY.Visible = True
            Navigation.Flag_Initialization = True
            frmGEN_DisplayGraph_XY.Show()
            frmGEN_DisplayGraph_XY.notFirstTime()
            Navigation.Flag_Initialization = False
            frmGEN_DisplayGraph_XY.Activate()
            frmGEN_DisplayGraph_XY.Actualise_Frames()
        End If

        ' Only the form recorded in Feuille_Focus gets shown and activated again, and only if it
        ' is marked visible.
        Select Case Navigation.Feuille_Focus

            Case FORM_DAQ_HOME
                If Navigation.Feuille_Visible(FORM_DAQ_HOME) Then
                    Navigation.Flag_Initialization = True
                    Me.Show()
                    Navigation.Flag_Initialization = False
                    Me.Activate()
                End If
            Case FORM_DAQ_CONFIG
                If Navigation.Feuille_Visible(FORM_DAQ_CONFIG) Then
                    Navigation.Flag_Initialization = True
                    frmDAQ_Config_8.Show()
                    Navigation.Flag_Initialization = False
                    ' Activating an MDI child validates its active box again (Mono): the flag keeps that
                    ' validation from coming back here.
                    Navigation.Flag_ActualiseFrames = True
                    frmDAQ_Config_8.Activate()
                    Navigation.Flag_ActualiseFrames = False
                End If
            Case FORM_DAQ_GRAPHTABLE
                If Navigation.Feuille_Visible(FORM_DAQ_GRAPHTABLE) Then
                    Navigation.Flag_Initialization = True
                    frmDAQ_GraphTable_Selection.Show()
                    Navigation.Flag_Initialization = False
                    frmDAQ_GraphTable_Selection.Activate()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Sets PeriodMin to the shortest active period. If both display and record run, the smaller of
    ''' the two periods is taken.
    ''' </summary>
    Private Sub DAQ_Period_Min()
        With DAQ
            If .Record_Record And .Display_Run Then
                If .Period_Display_SI < .Period_Record_SI Then
                    PeriodMin = .Period_Display_SI
                Else
                    PeriodMin = .Period_Record_SI
                End If
            Else
                ' CInt(True) is -1, so each running mode adds its own period and a stopped one
                ' adds 0. With only display running at 2 s, PeriodMin is 2; with neither running,
                ' it is 0.
                PeriodMin = -CInt(.Display_Run) * .Period_Display_SI - CInt(.Record_Record) * .Period_Record_SI
            End If
            ' The average period replaces the result when it is shorter. The result is then split
            ' by the average count: 2 s with DAQ_AverageNb = 4 gives 0.5.
            If .Period_Average_On Then
                If PeriodMin > .Period_Average_SI Then PeriodMin = .Period_Average_SI
            End If
            If .DAQ_AverageNb > 0 Then PeriodMin = PeriodMin / .DAQ_AverageNb
        End With

    End Sub

    ''' <summary>
    ''' Restarts the time base: the time zero and point count are saved for DAQ_RAZTemps_cancel,
    ''' then every channel's display series and the iDisplay_CP series are emptied.
    ''' </summary>
    Public Sub DAQ_RAZTemps()
        '
        'Entry : CALL DAQ_RAZTemps

        Dim j As Short
        Dim i As Integer

        'ON ENREGISTRE LE TEMPS INITIAL DANS DAQ.Display_Temps_Zero_Save
        'AU CAS OU ON ANNULERAIT L'OPERATION

        i = Indice
        DAQ.Display_Temps_Zero_Save = DAQ.Display_Temps_Zero
        DAQ.Display_Nb_Save = DAQ.Display_Nb
        DAQ.Display_Nb = 0

        For j = 1 To DAQ.Total_NumberChannels
            ' GEN_Efface_GraphData reads its target series from Indice, so Indice is set to each
            ' channel's display data index before the call.
            Indice = Channel(j).I_Data_Display
            VAR_DataPoints(Indice).NbPoints = 0
            GEN_Efface_GraphData()
        Next j

        Indice = DAQ.iDisplay_CP
        VAR_DataPoints(Indice).NbPoints = 0
        GEN_Efface_GraphData()

        Indice = i
        Select_Moteur()

        ' Display_PremierPassage is set only after Select_Moteur has run on the emptied series.
        DAQ.Display_PremierPassage = True

    End Sub

    ''' <summary>
    ''' Puts back the time zero and count saved by DAQ_RAZTemps. Every channel's series gets the
    ''' same saved point count.
    ''' </summary>
    Private Sub DAQ_RAZTemps_cancel()
        '
        Dim j As Short

        DAQ.Display_Temps_Zero = DAQ.Display_Temps_Zero_Save
        DAQ.Display_Nb = DAQ.Display_Nb_Save

        For j = 1 To DAQ.Total_NumberChannels
            VAR_DataPoints(Channel(j).I_Data_Display).NbPoints = DAQ.Display_Nb_Save
        Next j

        DAQ.Display_PremierPassage = False
        Select_Moteur()

    End Sub

    ''' <summary>
    ''' Asks for a record file name with the save dialog. The chosen directory is kept in
    ''' GEN_Info.Dir_DAQ and saved in the application settings. The old name is restored if the user
    ''' declines to replace an existing file.
    ''' </summary>
    Private Sub DAQ_Record_File()
        '
        'Entree : Call DAQ_Record_Filename
        '
        On Error Resume Next

        Dim msg As String

        Dim code As Integer
        Dim MyDirInfo As DirectoryInfo
        Dim oldFilename As String = DAQ.Filename
        Dim oldFileNameShort As String = DAQ.FileNameShort

        With GEN_Info
            ChDrive(.Dir_DAQ)
            ChDir(.Dir_DAQ)
        End With

        ' Errors from changing to a missing drive or folder are cleared here, so they cannot be
        ' mistaken for dialog errors below.
        code = Err.Number
        If Err.Number <> 0 Then Err.Clear()

        With frmGEN_Main.dlgCommonDialogSave
            .InitialDirectory = GEN_Info.Dir_DAQ
            .FileName = Nothing
            .Title = "record as"
            .Filter = "All files (*.*)|*.*|data files   (*.dat)|*.dat|text files   (*.txt)|*.txt|excel files  (*.xls)|*.xls|backup files  (*.xls)|*.xls"
            ' FilterIndex 5 preselects the fifth filter pair, the backup entry.
            .FilterIndex = 5

            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub


            If Len(.FileName) = 0 Then Exit Sub


            code = Err.Number

            If Err.Number = 32755 Then Exit Sub

            If Err.Number <> 0 Then

                Select Case Err.Number
                    Case 53
                        MsgBox("error nb: " & code & " :Impossible d'ouvrir le fichier: " & frmGEN_Main.dlgCommonDialogSave.FileName)
                        Exit Sub
                    Case 13
                        MsgBox("error nb: " & code & " :format de fichier non compatible ")
                        Exit Sub
                    Case Else
                        MsgBox("error nb: " & code & " :problème d'ouverture ou de lecture du fichier " & frmGEN_Main.dlgCommonDialogSave.FileName)
                        Exit Sub
                End Select

            End If

            DAQ.Filename = .FileName


            ' DirectoryInfo.Name returns the last path segment, which here is the file name with
            ' its extension.
            MyDirInfo = New DirectoryInfo(.FileName)
            DAQ.FileNameShort = MyDirInfo.Name


        End With

        ' The parent folder plus a separator becomes the next default folder and is written to the
        ' Settings_v8 section.
        GEN_Info.Dir_DAQ = Directory.GetParent(DAQ.Filename).ToString() & Path.DirectorySeparatorChar
        SaveSetting(My.Application.Info.Title, "Settings_v8", "Dir_DAQ", GEN_Info.Dir_DAQ)


        ' Dir returns an empty string when the file does not exist, so the replace prompt appears
        ' only for existing files.
        msg = Dir(DAQ.Filename)

        If msg <> "" Then
            ' No and Cancel both put back the previous names and exit; only Yes keeps the new
            ' name.
            Select Case MsgBox("the file already exist, do you want to replace it?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "open a new file ")
                Case MsgBoxResult.No
                    DAQ.Filename = oldFilename
                    DAQ.FileNameShort = oldFileNameShort
                    Exit Sub
                Case MsgBoxResult.Yes
                Case MsgBoxResult.Cancel
                    DAQ.Filename = oldFilename
                    DAQ.FileNameShort = oldFileNameShort
                    Exit Sub
            End Select
        End If

        lblRecordFile_Name.Text = DAQ.FileNameShort

        Call Actualise_Frames()

    End Sub

    ''' <summary>
    ''' Lays the frames out top to bottom, carrying the running position in nTop. The channel
    ''' checkboxes are rebuilt only when the channel count has changed since the last call.
    ''' </summary>
    Private Sub Load_Controls()
        'Initialize the controls and their sizes and positions

        Dim i As Short
        Dim j As Short
        Dim iChannel As Short

        Dim x As Single
        Dim y As Single
        Dim nTop As Single
        Dim Height As Single

        If Me.NbChannel <> DAQ.NumberChannels Then
            ReDim CheckChannel(DAQ.NumberChannels)
            FrameData.Controls.Clear()
            ' The designer checkbox _CheckChannel_1 is kept as entry 1. The others are created
            ' below and copy its font and colour.
            CheckChannel(1) = _CheckChannel_1
            FrameData.Controls.Add(CheckChannel(1))
        End If


        With FrameAverage
            nTop = .Top
        End With

        With FrameCUT
            If .Visible Then

                .Left = FrameData.Left
                x = .Left + .Width + 2
                y = cmdStop.Top + cmdStop.Height + 2
                cmdConfig.SetBounds(x, y, cmdConfig.Width, cmdConfig.Height)
                cmdStop.Left = x + cmdConfig.Width * 0.5 - cmdStop.Width * 0.5
                nTop = .Top + .Height + 25
            End If
        End With

        ' When the iCTR array has elements beyond index 0, the average frame is sized to include
        ' the CTR checkbox; otherwise it ends below the average period box.
        If UBound(DAQ.iCTR) > 0 Then
            With CheckPeriod_Avgerage_CTR
                Height = .Top + .Height + 5
            End With
        Else
            With txtPeriod_Average
                Height = .Top + .Height + 5
            End With
        End If

        With FrameAverage
            .SetBounds(.Left, nTop, .Width, Height)
            nTop = .Top + .Height + 5
        End With

        With FrameDisplay
            .SetBounds(.Left, nTop, .Width, .Height)
            nTop = .Top + .Height + 5

        End With

        With CheckShowSetUpPanel
            If .Visible Then
                .SetBounds(.Left, nTop, .Width, .Height)
                nTop = .Top + .Height + 25
            End If
        End With

        FrameRecord.Top = nTop

        y = CheckChannel(1).Top
        x = CheckChannel(1).Left

        j = 0
        ' i is the number of checkboxes in the first column, rounded up: 5 channels give Int(2.5)
        ' = 2, which is below 2.5, so i = 3.
        If Int(DAQ.NumberChannels / 2) < DAQ.NumberChannels / 2 Then
            i = Int(DAQ.NumberChannels / 2) + 1
        Else
            i = Int(DAQ.NumberChannels / 2)
        End If

        For iChannel = 1 To DAQ.Total_NumberChannels
            With Channel(iChannel)
                If .Actif Then

                    j = j + 1
                    If j > 1 And Me.NbChannel <> DAQ.NumberChannels Then

                        CheckChannel(j) = New CheckBox
                        CheckChannel(j).Name = "_CheckChannel_" & j.ToString
                        CheckChannel(j).Font = _CheckChannel_1.Font
                        CheckChannel(j).ForeColor = _CheckChannel_1.ForeColor
                        AddHandler CheckChannel(j).CheckStateChanged, AddressOf Me.CheckChannel_CheckStateChanged
                        FrameData.Controls.Add(CheckChannel(j))

                        With CheckChannel(j)
                            y = .Height + y + 5
                            .Top = y
                            .Left = x
                        End With

                    End If
                    With CheckChannel(j)
                        .Tag = iChannel
                        .Visible = True
                        ' After the i-th box, x moves one column to the right and y goes back
                        ' above the first box. The next box, placed at y + Height + 5, therefore
                        ' lands 3 units below the first row.
                        If j = i Then
                            x = x + .Width + 3
                            y = CheckChannel(1).Top - .Height - 2
                        End If
                        If j > 1 Then .TabIndex = CheckChannel(j - 1).TabIndex + 1

                        .Checked = Channel(iChannel).Record

                        ' The label starts with a letter from the channel number: channel 1 gives
                        ' "A" and channel 3 gives "C".
                        .Text = Chr(64 + iChannel) & " - " & Channel(Integer.Parse(CStr(.Tag))).Name

                    End With

                End If
            End With
        Next

        Me.NbChannel = DAQ.NumberChannels

        ' The data frame must reach the lowest box. That is box i at the bottom of the first
        ' column when there are more than i channels, otherwise the last box.
        Select Case NbChannel

            Case Is > i
                y = CheckChannel(i).Top
                Height = CheckChannel(i).Height
            Case Is > 0
                y = CheckChannel(NbChannel).Top
                Height = CheckChannel(NbChannel).Height
        End Select

        With FrameData
            .SetBounds(.Left, .Top, .Width, y + Height + 5)
            nTop = .Top + .Height + 5
        End With
        'end of data

        With cmdRecord_Record
            Height = .Top + .Height + 5
        End With

        With txtAnot
            If .Visible Then
                .Top = Height
                cmdAnot.Top = .Top
                Height = .Top + .Height + 5
            End If
        End With

        With FrameRecordControls
            .SetBounds(.Left, nTop, .Width, Height)
            Height = .Top + .Height + 5
        End With

        With FrameRecord

            .SetBounds(.Left, .Top, .Width, Height)
            nTop = .Top + .Height + 5

        End With

        ' The form's height follows the bottom of the record frame plus 40.
        Me.SetBounds(Me.Left, Me.Top, Me.Width, nTop + 40)

    End Sub


    ''' <summary>
    ''' Copies the form's average, display, record and time-window fields into DAQ. Display is
    ''' paused during the update and its previous pause state is restored afterwards.
    ''' </summary>
    Public Sub Validate_Renamed()
        Dim Bloc As Short
        Dim unit_factor As Double
        Dim success As Boolean = False
        Dim Scroll_Display_temp As Boolean

        On Error Resume Next

        Navigation.Modif = True

        Scroll_Display_temp = DAQ.Display_Pause
        DAQ.Display_Pause = True

        With DAQ

            .DAQ_AverageNb = txtDAQAverage.Text
            .Period_Average_On = CheckPeriod_Average.CheckState
            .Period_Average_U = Me.cboUnit_Period_Average.Text
            .Period_CTR_DAQ = CheckPeriod_Avgerage_CTR.CheckState

            If .Period_Average_U = "" Then .Period_Average_U = "s"

            ' Each period is converted to SI with Factor_Unit and its unit, which defaults to "s".
            ' If the text does not parse, the previous SI value is kept.
            If Double.TryParse(txtPeriod_Average.Text, unit_factor) Then
                .Period_Average_SI = unit_factor * Factor_Unit("time", .Period_Average_U)
            End If


            .Period_Display_U = Me.cboUnit_Period.Text
            If .Period_Display_U = "" Then .Period_Display_U = "s"

            If Double.TryParse(txtPeriod_asked.Text, unit_factor) Then
                .Period_Display_SI = unit_factor * Factor_Unit("time", .Period_Display_U)
            End If


            'Modif INDEPENDENT RECORD PERIOD

            .Period_Record_U = Me.cboUnit_Period_Record.Text
            If .Period_Record_U = "" Then .Period_Record_U = "s"

            If Double.TryParse(txtPeriod_Record.Text, unit_factor) Then
                .Period_Record_SI = unit_factor * Factor_Unit("time", .Period_Record_U)
            End If


            'Modif INDEPENDENT RECORD PERIOD


            .TimeWindow = checkTimeWindow.CheckState

            If Double.TryParse(txtTimeWindow.Text, unit_factor) Then
                ' The time window is converted with the display period's unit.
                .TimeWindow_SI = unit_factor * Factor_Unit("time", .Period_Display_U)
            End If


            .Record_Period_Auto = CheckPeriodAuto.CheckState

            .Record_Period_Loop = .Record_Period_Auto

            If .Record_Record Then

                ' While recording, and only when Record_Period_I is non-zero, the index moves to
                ' the first of blocks 0 to 2 whose Record_Period_SI is above the asked record
                ' period. If no block qualifies, the index and the flag stay unchanged at this
                ' point.
                If .Record_Period_I <> 0 Then

                    For Bloc = 0 To 2

                        If .Period_Record_SI < .Record_Period_SI(Bloc) Then
                            .Record_Period_I = Bloc
                            Flag_Entering_Rec_Period = False
                            Exit For
                        End If

                    Next

                End If

            Else
                Flag_Entering_Rec_Period = False
            End If

            .Save_Ascii = CheckSave_Ascii.CheckState

        End With

        If Navigation.Feuille_Visible(FORM_DAQ_CONFIG) Then frmDAQ_Config_8.Actualise_Frames()

        Flag_Entering_Rec_Period = False

        DAQ.Display_Pause = Scroll_Display_temp

        Actualise_Format()

        ' A pending FlagCallMoteur request triggers a full Select_Moteur pass and is then cleared;
        ' otherwise only the frames are refreshed.
        If Navigation.FlagCallMoteur Then
            Select_Moteur()
            Navigation.FlagCallMoteur = False
        Else
            Actualise_Frames()
        End If


    End Sub

    Private Sub txtTimeWindow_Validating(eventSender As System.Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTimeWindow.Validating
        'If the data were just loaded, no need to revalidate them
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        ' Any focus change out of the time-window box revalidates every field on the form, not
        ' just the time window.
        Validate_Renamed()

    End Sub

End Class
