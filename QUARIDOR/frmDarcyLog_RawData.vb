' Lets the user choose how a raw pressure log was acquired (Campbell, Pc_1 or LabJack), edit the
' column and frequency settings held in Cuttings, and load a raw file into data slot 2 for
' plotting. Actualise_Frames copies Cuttings into the controls while
' Navigation.Flag_ActualiseFrames is set, so the change handlers, which write back to Cuttings,
' ignore those programmatic edits. Validate_Renamed parses the text boxes back into Cuttings and
' then refreshes the controls. cmdLoad_RawFile_Click picks a loader from Manip_Type, and each
' loader fills VAR_DataPoints(2) with time, pressure and a third value of 1. The click handler
' then clears slots 1, 3 and 4 and launches the graph, while the form's bounds persist in the
' registry and key state is shared through Navigation.
Option Compare Text

Imports System.IO

Partial Friend Class frmDarcyLog_RawData

    Private Sub frmCUT_RawData_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier keys sit above bit 16 in KeyData (Shift &H10000, Control &H20000, Alt &H40000),
        ' so the integer division brings them down to 1, 2 and 4.
        Dim KeyShift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        ' Masking with 7 keeps only those three bits: Ctrl alone yields 2, which FormClosing
        ' tests, and Ctrl+Shift yields 3.
        Navigation.Flag_KeyShift = KeyShift And 7
    End Sub

    Private Sub frmCUT_RawData_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim KeyShift As Short = eventArgs.KeyData \ &H10000
        ' Any key release clears both flags, so they only describe keys still held since the last
        ' KeyDown.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmCUT_RawData_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' KeyPreview routes key events to the form before the focused control, so the KeyDown and
        ' KeyUp handlers above see keys pressed anywhere on this form.
        KeyPreview = True
        With Me
            ' Bounds come back from the settings FormClosed writes, with the defaults used on a
            ' first run; each string goes through CSng and is then rounded into the integer Left,
            ' Top, Width and Height properties.
            .Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CUT_DataAcquisitionLeft", CStr(714.0)))
            .Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CUT_DataAcquisitionTop", CStr(0)))
            .Width = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CUT_DataAcquisitionWidth", CStr(240)))
            .Height = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CUT_DataAcquisitionHeight", CStr(535)))
            ' A window placed too far down or right is pulled back: with Main_Height 600, a saved
            ' Top of 500 gives 500 + 166.7 > 600, so Top becomes 20; Left is reset to 200/3,
            ' stored as 67.
            If .Top + 500 / 3 > GEN_Info.Main_Height Then .Top = 20
            If .Left + 200 / 3 > GEN_Info.Main_Width Then .Left = 200 / 3
        End With
        UpdateFrameFont(Me)
        ' framePc_1 is moved to a fixed spot at run time, whatever its designer position.
        With framePc_1
            .Left = 0
            .Top = 56
        End With
        ' Marks the form as open in the shared Navigation table; FormClosed clears the same entry.
        Navigation.Feuille_Visible(FORM_DARCY_LOG_RAWDATA) = True
    End Sub

    Private Sub frmCUT_RawData_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Bounds are saved only in the normal state, so a minimized or maximized window never
        ' overwrites the last usable position and size.
        If Not (WindowState = FormWindowState.Minimized) And Not (WindowState = FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_DataAcquisitionLeft", CStr(Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_DataAcquisitionTop", CStr(Top))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_DataAcquisitionWidth", CStr(Width))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_DataAcquisitionHeight", CStr(Height))
        End If
        Navigation.Feuille_Visible(FORM_DARCY_LOG_RAWDATA) = False
    End Sub

    Private Sub frmCUT_RawData_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged, so closing is never blocked here, even when
        ' validation shows an error message.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        Select Case UnloadMode
            Case CloseReason.UserClosing

                ' A user close first pushes the text box values into Cuttings, as the Validate
                ' button does.
                Validate_Renamed()
                ' A value of 2 means Ctrl alone was held at the moment of closing, per the KeyDown
                ' mask; the flag is reset afterwards so the next close starts clean.
                Select Case Navigation.Flag_KeyShift
                    Case 2 'ctrl
                        GEN_Nettoyage_Ecran_Perm()
                    Case Else
                End Select
                Navigation.Flag_KeyShift = 0

            Case Else
        End Select

        eventArgs.Cancel = Cancel
    End Sub

    'routine pour actualisation des valeurs
    Public Sub Actualise_Frames()

        ' While this flag is set, every CheckedChanged and CheckStateChanged handler returns
        ' early; without it, checking optionCampbell below would rewrite Manip_Type and call
        ' Actualise_Frames again from inside itself.
        Navigation.Flag_ActualiseFrames = True
        With Cuttings

            lblFileName_Pressure.Text = .Manip_FileName


            ' The options and frames are cleared first. An unknown type leaves them all unchecked
            ' and hidden.
            optionCampbell.Checked = False
            optionPc_1.Checked = False
            optionLabjack.Checked = False

            frameCampbell.Visible = False
            framePc_1.Visible = False

            ' Matching is case-insensitive under Option Compare Text. LabJack has an option but no
            ' frame of its own, so choosing it leaves both frames hidden.
            Select Case .Manip_Type
                Case "Campbell"
                    optionCampbell.Checked = True
                    frameCampbell.Visible = True
                Case "Pc_1"
                    optionPc_1.Checked = True
                    framePc_1.Visible = True
                Case "LabJack"
                    optionLabjack.Checked = True
            End Select

            'campbell
            If .Manip_Camp_Option_Frequency = True Then
                optionCamp_Time_frequency.Checked = True
                optionCamp_Time_Col.Checked = False
            Else
                optionCamp_Time_frequency.Checked = False
                optionCamp_Time_Col.Checked = True
            End If
            ' Column numbers display as whole numbers and frequencies with three decimals, e.g.
            ' 2.5 shows as 2.500.
            txtCamp_Col_Total.Text = Format(.Manip_Camp_Col_Total, "0")
            txtCamp_Col_P.Text = Format(.Manip_Camp_Col_P, "0")
            txtCamp_Col_Min.Text = Format(.Manip_Camp_Col_Min, "0")
            txtCamp_Col_s.Text = Format(.Manip_Camp_Col_S, "0")
            txtCamp_Frequency.Text = Format(.Manip_Camp_Frequency, "0.000")

            'pc_1
            txtPc_1_Frequency.Text = Format(.Manip_Pc_1_Frequency, "0.000")
            txtPc_1_Col_Total.Text = CStr(.Manip_Pc_1_Col_Total)
            txtPc_1_Col_P.Text = CStr(.Manip_Pc_1_Col_P)

            'average
            checkAverage.CheckState = -.Manip_Average
            txtAverage_01.Text = Format(.Manip_Average_01, "0")
            txtAverage_0.Text = Format(.Manip_Average_0, "0")
            txtAverage_1.Text = Format(.Manip_Average_1, "0")
            txtAverage_10.Text = Format(.Manip_Average_10, "0")
            txtAverage_100.Text = Format(.Manip_Average_100, "0")

        End With

        Navigation.Flag_ActualiseFrames = False

    End Sub

    'routine pour validation des valeurs saisies
    Public Sub Validate_Renamed()

        Dim Cancel As Boolean

        ' Any parse failure below (empty or non-numeric text, a value out of Integer range) jumps
        ' to Error_Renamed; fields assigned before the failing one are already in Cuttings and
        ' stay there.
        On Error GoTo Error_Renamed

        ' Modif is raised before any parsing, so the loaders ask for confirmation afterwards even
        ' if validation fails.
        Navigation.Modif = True
        With Cuttings

            'campbell
            .Manip_Camp_Col_Total = Integer.Parse(txtCamp_Col_Total.Text)
            .Manip_Camp_Col_P = Integer.Parse(txtCamp_Col_P.Text)
            .Manip_Camp_Col_Min = Integer.Parse(txtCamp_Col_Min.Text)
            .Manip_Camp_Col_S = Integer.Parse(txtCamp_Col_s.Text)
            ' Double.Parse follows the current culture, so the decimal separator typed must match
            ' the system settings.
            .Manip_Camp_Frequency = Double.Parse(txtCamp_Frequency.Text)

            ' A data column beyond the total is refused: with Total 4 and P 5 the message shows
            ' and the sub returns, leaving the Campbell values stored but the Pc_1 and average
            ' fields unparsed and the refresh skipped.
            If .Manip_Camp_Col_P > .Manip_Camp_Col_Total Then
                MsgBox("error: data column cannot be larger than total number of columns")
                Exit Sub
            End If

            'pc_1
            .Manip_Pc_1_Frequency = Double.Parse(txtPc_1_Frequency.Text)
            .Manip_Pc_1_Col_P = Integer.Parse(txtPc_1_Col_P.Text)
            .Manip_Pc_1_Col_Total = Integer.Parse(txtPc_1_Col_Total.Text)

            If .Manip_Pc_1_Col_P > .Manip_Pc_1_Col_Total Then
                MsgBox("error: data column cannot be larger than total number of columns")
                Exit Sub
            End If

            'labjack
            If .Manip_Labjack_Col_P > .Manip_Labjack_Col_Total Then
                MsgBox("error: data column cannot be larger than total number of columns")
                Exit Sub
            End If

            'average
            .Manip_Average_01 = Integer.Parse(txtAverage_01.Text)
            .Manip_Average_0 = Integer.Parse(txtAverage_0.Text)
            .Manip_Average_1 = Integer.Parse(txtAverage_1.Text)
            .Manip_Average_10 = Integer.Parse(txtAverage_10.Text)
            .Manip_Average_100 = Integer.Parse(txtAverage_100.Text)

        End With

        ' Refreshing after a successful parse rewrites the boxes in their display format, e.g. a
        ' typed frequency of 2.5 reappears as 2.500.
        Actualise_Format()
        Actualise_Frames()

        Exit Sub

Error_Renamed:
        MsgBox("error: non numeric data")
        Exit Sub
    End Sub

    Public Sub Actualise_Format()
    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Call Validate_Renamed()
    End Sub

    Private Sub optionCamp_Time_Col_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionCamp_Time_Col.CheckedChanged
        ' Only the newly checked button acts; its partner's uncheck event is ignored. Both
        ' handlers store the state of the frequency button, so either one leaves the flag
        ' consistent.
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            If Navigation.Flag_Initialization Then Exit Sub
            Cuttings.Manip_Camp_Option_Frequency = optionCamp_Time_frequency.Checked
        End If
    End Sub

    Private Sub optionCamp_Time_frequency_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionCamp_Time_frequency.CheckedChanged
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            If Navigation.Flag_Initialization Then Exit Sub
            Cuttings.Manip_Camp_Option_Frequency = optionCamp_Time_frequency.Checked
        End If
    End Sub

    Private Sub checkAverage_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkAverage.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' Negating CheckState turns Checked (1) into -1, VB's True, and Unchecked into 0.
        Cuttings.Manip_Average = -checkAverage.CheckState
    End Sub

    Private Sub optionCampbell_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionCampbell.CheckedChanged
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            If Navigation.Flag_Initialization Then Exit Sub
            With Cuttings
                ' Manip_Type is rebuilt from the checked option and Actualise_Frames then shows
                ' only the matching frame; the refresh sets Flag_ActualiseFrames, so it does not
                ' re-enter these handlers.
                .Manip_Type = ""
                If optionCampbell.Checked = True Then .Manip_Type = "Campbell"
                Actualise_Frames()
            End With
        End If
    End Sub

    Private Sub optionPc_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionPc_1.CheckedChanged
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            If Navigation.Flag_Initialization Then Exit Sub
            With Cuttings
                .Manip_Type = ""
                ' Same pattern as optionCampbell with the string Pc_1, which the loader dispatch
                ' in cmdLoad_RawFile_Click matches.
                If optionPc_1.Checked = True Then .Manip_Type = "Pc_1"
                Actualise_Frames()
            End With
        End If
    End Sub

    Private Sub optionLabjack_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLabjack.CheckedChanged
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            If Navigation.Flag_Initialization Then Exit Sub
            With Cuttings
                .Manip_Type = ""
                ' The stored spelling LabJack is the one Actualise_Frames and the load dispatch
                ' compare against.
                If optionLabjack.Checked = True Then .Manip_Type = "LabJack"
                Actualise_Frames()
            End With
        End If
    End Sub

    Private Sub cmdLoad_RawFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoad_RawFile.Click

        ' The loaders return no status. They leave the dialog's file name empty when the user
        ' answers No, cancels the dialog or no acquisition type is set, and the steps below are then
        ' skipped so the existing data are kept.
        VAR_DisplayGraph_XY(2).Reticule = True
        frmGEN_Main.dlgCommonDialogOpen.FileName = ""

        Select Case Cuttings.Manip_Type
            Case "Campbell"
                Call Load_Campbell()
            Case "Pc_1"
                Call Load_Pc_1()
            Case "LabJack"
                Call Load_LabJack()
            Case Else : MsgBox("error: type of acquisition not defined, check the acquisition menu")
        End Select
        If Len(frmGEN_Main.dlgCommonDialogOpen.FileName) = 0 Then Exit Sub

        ' Indice is a shared index; it is set to 2 so DataPoints_MinMax works on the slot the
        ' loaders just filled.
        Indice = 2
        Call DataPoints_MinMax()

        ' Slots 1, 3 and 4 are emptied (points, edited points and analytical type), so nothing
        ' derived from the previous file remains beside the new data in slot 2.
        Indice = 1
        With VAR_DataPoints(Indice)
            .NbPoints = 0
        End With
        With VAR_EditPoints(Indice)
            .NbPoints = 0
        End With
        With VAR_InfoProperties(Indice)
            .Analytical_Type = ""
        End With

        Indice = 3
        With VAR_DataPoints(Indice)
            .NbPoints = 0
        End With
        With VAR_EditPoints(Indice)
            .NbPoints = 0
        End With
        With VAR_InfoProperties(Indice)
            .Analytical_Type = ""
        End With
        Indice = 4
        With VAR_DataPoints(Indice)
            .NbPoints = 0
        End With
        With VAR_EditPoints(Indice)
            .NbPoints = 0
        End With
        With VAR_InfoProperties(Indice)
            .Analytical_Type = ""
        End With
        ' Indice is set back to 2 before the graph flags are raised and the graph is launched.
        Indice = 2

        With VAR_DisplayGraph_XY(Indice)
            .Datapoints_Renamed = True
            .Visible = True
        End With

        Call frmDarcyLog_Home.CUT_Lance_Graph_XY()

    End Sub

    ''' <summary>
    ''' Reads a comma-delimited Campbell file with the VB Input statement, Manip_Camp_Col_Total
    ''' fields per record, into VAR_DataPoints(2), converting pressure from bar to Pa.
    ''' </summary>
    Private Sub Load_Campbell()

        Dim NbCol, J, N As Integer
        Dim Resultat_Execution As String
        Dim Pc As Double
        Dim LineInputStr() As String
        Dim TM As Double
        Dim iRet
        Resultat_Execution = ""

        On Error GoTo ErrorHandler
        If Navigation.Modif Then
            ' Style 35 is Yes/No/Cancel with a question icon; No and Cancel return before anything
            ' changes, leaving the dialog file name empty so the caller skips its update.
            iRet = MsgBox("this action will erease the existing data. Continue ?", 35, "new data points")
            Select Case iRet
                Case MsgBoxResult.No
                    Cursor.Current = Cursors.Default
                    Exit Sub
                Case MsgBoxResult.Cancel
                    Cursor.Current = Cursors.Default
                    Exit Sub
                Case Else
            End Select
        End If

        ' Modif is set before the dialog opens, so cancelling the dialog still counts as a change.
        Navigation.Modif = True

        With frmGEN_Main.dlgCommonDialogOpen
            .InitialDirectory = GEN_Info.Dir_Ascii
            .FileName = ""
            .Title = "Open Campbell File"
            .Filter = "all the files (*.*)|*.*|data files (*.dat)|*.dat"
            ' FilterIndex is 1-based, so 2 preselects the *.dat filter.
            .FilterIndex = 2
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            If Len(.FileName) = 0 Then
                Exit Sub
            End If

            GEN_Info.FileAscii = .FileName
            ' DirectoryInfo.Name yields the last path segment, here the bare file name; Dir_Ascii
            ' keeps the folder with a trailing separator as the start folder for the next open
            ' dialog.
            GEN_Info.FileAsciiShort = New DirectoryInfo(.FileName).Name
            GEN_Info.Dir_Ascii = Directory.GetParent(GEN_Info.FileAscii).ToString & Path.DirectorySeparatorChar

            Cuttings.Manip_FileName = New DirectoryInfo(.FileName).Name
            lblFileName_Pressure.Text = Cuttings.Manip_FileName
        End With

        Cursor.Current = Cursors.WaitCursor

        ' File number 1 is closed first in case an earlier read left it open, then reopened for
        ' sequential input.
        FileClose(1)
        FileOpen(1, GEN_Info.FileAscii, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
        'On définit les points courbes
        With VAR_DataPoints(2)
            NbCol = Cuttings.Manip_Camp_Col_Total
            If NbCol = 0 Then
                MsgBox("error: total number of columns cannot be 0, check campbell parameters")
            End If
            ' The array has NbCol + 1 entries and is used from index 1, so the column numbers in
            ' the settings are 1-based.
            ReDim LineInputStr(NbCol)
            N = 0
            Do While Not EOF(1)
                For J = 1 To NbCol
                    ' Input reads one delimited field at a time, so a record is simply the next
                    ' NbCol fields; a row with a different field count shifts every later record.
                    Input(1, LineInputStr(J))
                Next J

                ' A record whose first field is empty is skipped without counting, so N stays
                ' equal to the number of stored points.
                If LineInputStr(1) = "" Then GoTo Suite

                N = N + 1
                If N = 1 Then
                    ' In column mode the first record's time in seconds is kept as the origin, so
                    ' the first point falls at 0.
                    If Not Cuttings.Manip_Camp_Option_Frequency Then
                        TM = 60 * Double.Parse(LineInputStr(Cuttings.Manip_Camp_Col_Min)) + Double.Parse(LineInputStr(Cuttings.Manip_Camp_Col_S))
                    End If
                End If

                .NbPoints = N
                ' ReDim Preserve can only grow the last dimension, which is why the point number
                ' is the second subscript; the array grows by one point per record.
                ReDim Preserve .Values_SI(3, N)
                If Cuttings.Manip_Camp_Option_Frequency = False Then
                    ' Example: a first record at 10 min 30 s gives TM = 630; a later record at 11
                    ' min 0 s gives 660 - 630 = 30 s.
                    .Values_SI(1, N) = 60 * Double.Parse(LineInputStr(Cuttings.Manip_Camp_Col_Min)) + Double.Parse(LineInputStr(Cuttings.Manip_Camp_Col_S)) - TM
                Else
                    ' In frequency mode time comes from the point number: at 2 Hz the points fall
                    ' at 0, 0.5 and 1.0 s.
                    .Values_SI(1, N) = (N - 1) / Cuttings.Manip_Camp_Frequency
                End If
                Pc = Double.Parse(LineInputStr(Cuttings.Manip_Camp_Col_P))
                ' The file holds pressure in bar; 1 bar = 100000 Pa.
                .Values_SI(2, N) = 100000.0 * Pc
                .Values_SI(3, N) = 1

Suite:
            Loop
            FileClose(1)

        End With

        FileClose(1)

        Cursor.Current = Cursors.Default
        Exit Sub
ErrorHandler:
        Cursor.Current = Cursors.Default
        FileClose(1)
        ' Error 53 is reported as an unopenable file and 13 as an incompatible format; 32755
        ' produces no message.
        If Err.Number <> 32755 Then
            Select Case Err.Number
                Case 53
                    MsgBox("cannot open: " & GEN_Info.FileAsciiShort)
                Case 13
                    MsgBox("non compatible format ")
                Case Else
                    MsgBox("problem with file format " & GEN_Info.FileAsciiShort)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Reads a tab-separated Pc_1 file whose first line must be //V1 V2 V3 into VAR_DataPoints(2),
    ''' one line per point, with times taken from the configured frequency.
    ''' </summary>
    Private Sub Load_Pc_1()

        Dim NbCol, J, NbLu As Integer
        Dim Resultat_Execution As String
        Dim LineInputStr() As String
        Dim ind As Integer
        Dim iRet
        Dim LastChar As String
        Dim LenLastChar As Integer

        Resultat_Execution = ""

        On Error GoTo ErrorHandler
        If Navigation.Modif Then
            iRet = MsgBox("this action will erease the existing data. Continue ?", 35, "new data points")
            Select Case iRet
                Case Is = MsgBoxResult.No
                    Exit Sub
                Case Is = MsgBoxResult.Cancel
                    Exit Sub
                Case Else
            End Select
        End If
        Navigation.Modif = True

        With frmGEN_Main.dlgCommonDialogOpen

            .InitialDirectory = GEN_Info.Dir_Ascii
            .FileName = ""
            .Title = "Open Pc_1 File"
            .Filter = "all the files (*.*)|*.*|text files (*.txt)|*.txt|data files (*.dat)|*.dat"
            .FilterIndex = 1
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            If Len(.FileName) = 0 Then
                Exit Sub
            End If

            GEN_Info.FileAscii = .FileName
            GEN_Info.FileAsciiShort = New DirectoryInfo(.FileName).Name
            GEN_Info.Dir_Ascii = Directory.GetParent(GEN_Info.FileAscii).ToString & Path.DirectorySeparatorChar

            Cuttings.Manip_FileName = New DirectoryInfo(.FileName).Name
            lblFileName_Pressure.Text = Cuttings.Manip_FileName
        End With

        ' The current drive and folder are set to the program folder both before and after
        ' reading.
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)

        Cursor.Current = Cursors.WaitCursor

        NbCol = Cuttings.Manip_Pc_1_Col_Total
        If NbCol = 0 Then
            MsgBox("error: total number of columns cannot be 0, check Pc_1 parameters")
        End If
        ReDim LineInputStr(NbCol)

        FileClose(1)
        FileOpen(1, GEN_Info.FileAscii, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)

        'On définit les points courbes
        Indice = 2
        With VAR_DataPoints(Indice)
            Resultat_Execution = LineInput(1)
            ' A wrong header only triggers a message; reading then goes on with the same file.
            If Not Resultat_Execution = "//V1 V2 V3" Then
                MsgBox("error: this is not a Pc_1 data file")
            End If
            .NbPoints = 0
            Do While Not EOF(1)
                Resultat_Execution = LineInput(1)
                NbLu = Len(Resultat_Execution)
                If NbLu = 0 Then
                    GoTo Suite
                ElseIf Resultat_Execution = "//V1 V2 V3" Then
                    Exit Do
                End If

                ' Splits the line on tabs by taking characters off the front one at a time: J
                ' counts fields and each tab starts a new empty field. With NbCol 3,
                ' '1.2<tab>3.4<tab>5.6' ends with J = 3 and fields 1.2, 3.4 and 5.6.
                J = 1
                LineInputStr(J) = ""
                For ind = 1 To NbLu
                    LenLastChar = Len(Resultat_Execution)
                    LastChar = Strings.Left(Resultat_Execution, 1)
                    Resultat_Execution = Strings.Right(Resultat_Execution, LenLastChar - 1)

                    If LastChar = vbTab Then
                        J = J + 1
                        ' More than NbCol - 1 tabs stops the whole read at Fin, keeping the points
                        ' already stored.
                        If J > NbCol Then
                            MsgBox("error : nb of columns in file do not correspond to parameters")
                            GoTo Fin
                        End If
                        LineInputStr(J) = ""
                    Else
                        LineInputStr(J) = LineInputStr(J) & LastChar
                    End If
                Next

                ' Fewer fields than NbCol stops the read the same way.
                If J <> NbCol Then
                    MsgBox("error : nb of columns in file do not correspond to parameters")
                    GoTo Fin
                End If

                .NbPoints = .NbPoints + 1
                ReDim Preserve .Values_SI(3, .NbPoints)

                ' Time starts at one period rather than zero: at 10 Hz the first points fall at
                ' 0.1, 0.2 and 0.3 s.
                .Values_SI(1, .NbPoints) = .NbPoints / Cuttings.Manip_Pc_1_Frequency
                ' Pressure is scaled by the factor GEN_Units.Factor_Unit returns for bar, the same
                ' conversion Load_LabJack uses.
                .Values_SI(2, .NbPoints) = GEN_Units.Factor_Unit("pressure", "bar") * Double.Parse(LineInputStr(Cuttings.Manip_Pc_1_Col_P))
                .Values_SI(3, .NbPoints) = 1
Suite:
            Loop
        End With

        FileClose(1)
' Both the normal path and the column-count errors end here, restoring the folder and the cursor.
Fin:
        FileClose(1)

        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)

        Cursor.Current = Cursors.Default
        Exit Sub
ErrorHandler:
        Cursor.Current = Cursors.Default
        FileClose(1)
        If Err.Number <> 32755 Then
            Select Case Err.Number
                Case 53
                    MsgBox("cannot open: " & GEN_Info.FileAsciiShort)
                Case 13
                    MsgBox("non compatible format ")
                Case Else
                    MsgBox("problem with file " & GEN_Info.FileAsciiShort)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' LabJack logger file: header lines, then one row per reading, fields separated by tabs,
    ''' commas or spaces, time in seconds in column 1 and the pressure in bar in column
    ''' Manip_Labjack_Col_P of Manip_Labjack_Col_Total. Rows that are not numbers are skipped.
    ''' Fills slot 2 like Load_Campbell and Load_Pc_1, time counted from the first reading.
    ''' </summary>
    Private Sub Load_LabJack()

        Dim LineInputStr() As String
        Dim TM As Double
        Dim iRet

        On Error GoTo ErrorHandler
        If Navigation.Modif Then
            iRet = MsgBox("this action will erease the existing data. Continue ?", 35, "new data points")
            ' No or Cancel returns with the dialog file name still empty, which tells
            ' cmdLoad_RawFile_Click to stop.
            If iRet = MsgBoxResult.No Or iRet = MsgBoxResult.Cancel Then Exit Sub
        End If
        Navigation.Modif = True

        With frmGEN_Main.dlgCommonDialogOpen
            .InitialDirectory = GEN_Info.Dir_Ascii
            .FileName = ""
            .Title = "Open LabJack File"
            .Filter = "all the files (*.*)|*.*|data files (*.dat)|*.dat"
            .FilterIndex = 2
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            If Len(.FileName) = 0 Then Exit Sub

            GEN_Info.FileAscii = .FileName
            GEN_Info.FileAsciiShort = New DirectoryInfo(.FileName).Name
            GEN_Info.Dir_Ascii = Directory.GetParent(GEN_Info.FileAscii).ToString & Path.DirectorySeparatorChar

            Cuttings.Manip_FileName = New DirectoryInfo(.FileName).Name
            lblFileName_Pressure.Text = Cuttings.Manip_FileName
        End With

        Cursor.Current = Cursors.WaitCursor

        FileClose(1)
        FileOpen(1, GEN_Info.FileAscii, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)

        With VAR_DataPoints(2)
            .NbPoints = 0
            Do While Not EOF(1)
                ' Tabs and commas become spaces and the row is split on spaces, so '0.5,
                ' 1.013<tab>2' yields 0.5, 1.013 and 2 once the empty tokens are dropped on the
                ' next line.
                LineInputStr = Split(Trim(Replace(Replace(LineInput(1), vbTab, " "), ",", " ")), " ")
                ' Removing the empty strings makes a run of separators count as a single one.
                LineInputStr = Array.FindAll(LineInputStr, Function(t As String) t <> "")
                ' Rows that are too short, or that start with a non-number such as header text,
                ' are passed over without counting.
                If LineInputStr.Length < Cuttings.Manip_Labjack_Col_Total Then Continue Do
                If Not IsNumeric(LineInputStr(0)) Then Continue Do

                ' The first accepted row sets the time origin, so readings at 12.5 and 13.0 s
                ' become 0 and 0.5 s.
                If .NbPoints = 0 Then TM = Double.Parse(LineInputStr(0))
                .NbPoints = .NbPoints + 1
                ReDim Preserve .Values_SI(3, .NbPoints)
                .Values_SI(1, .NbPoints) = Double.Parse(LineInputStr(0)) - TM
                ' Col_P is 1-based while the split array starts at 0, hence the - 1.
                .Values_SI(2, .NbPoints) = GEN_Units.Factor_Unit("pressure", "bar") * Double.Parse(LineInputStr(Cuttings.Manip_Labjack_Col_P - 1))
                .Values_SI(3, .NbPoints) = 1
            Loop
        End With

        FileClose(1)
        Cursor.Current = Cursors.Default
        Exit Sub
ErrorHandler:
        Cursor.Current = Cursors.Default
        FileClose(1)
        If Err.Number <> 32755 Then
            Select Case Err.Number
                Case 53
                    MsgBox("cannot open: " & GEN_Info.FileAsciiShort)
                Case 13
                    MsgBox("non compatible format ")
                Case Else
                    MsgBox("problem with file " & GEN_Info.FileAsciiShort)
            End Select
        End If
    End Sub

End Class
