' Event handlers for the experiment-type form's combo boxes, option buttons and buttons. Most of
' them return early while Navigation.Flag_ActualiseFrames or Navigation.Flag_Initialization is
' set, and otherwise call Validate_Renamed. The main path loads a two-column calibration file for
' the current Godet_Nb row into CentriDAQ_Data.Speed_Cor_SI and dX_Cor_SI, scales the values with
' Factor_Unit, maps them onto curve 32 + Godet_Nb of VAR_DataPoints through curves 67 and 68 +
' Godet_Nb, copies that curve into VAR_EditPoints and redraws four curves. The unit combos and the
' directory button feed back into this loader, so a unit change re-reads the file. Option Compare
' Text makes every string comparison in these handlers case-insensitive.
Option Compare Text

Partial Friend Class frmTPF_Exper_Type
    Inherits System.Windows.Forms.Form

    '
    ' Centrifuge setup = Data acquisition file for calibration
    '
    Private Sub cboCentri_DAQ_Cor_Files_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCentri_DAQ_Cor_Files.SelectedIndexChanged
        ' Both flags are raised while controls are being filled by code (see the option handler
        ' that sets Flag_ActualiseFrames around Actualise_Frames_Centri), so programmatic
        ' selection changes do not re-run the loader.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Dim File_Num As Short
        Dim nb_def, nb_cor As Integer
        Dim i, Iteration As Integer
        Dim Max_Current_Speed As Double
        Dim File_Name As String
        Dim File_Text As Object
        Dim Tableau() As String
        Dim Separateur As String
        Dim Temp() As String

        Dim Err_Message As String
        ' UF(0) scales the first column and UF(1) the second column of the file before they are
        ' stored in the *_SI arrays.
        Dim UF(1) As Double  'Unit_Factor, 0= speed, 1= d_x

        '----------------------------------------------------------------------------------
        On Error Resume Next
        '----------------------------------------------------------------------------------

        If cboCentri_DAQ_Cor_Files.SelectedIndex = 0 Then          ' no calibration
            With CentriDAQ_Data
                .File_CorShort(.Godet_Nb) = ""
                .Flag_Cor(.Godet_Nb) = False
                ' Scans all six rows; i reaches 6 only if no row still has a calibration loaded.
                For i = 0 To 5
                    If .Flag_Cor(i) Then Exit For
                Next i
                ' With no row calibrated, both arrays shrink back to one column per row. Otherwise
                ' only the current row is zeroed, because the second dimension is shared with the
                ' rows that still hold data.
                If i = 6 Then
                    ReDim .Speed_Cor_SI(5, 0)
                    ReDim .dX_Cor_SI(5, 0)
                Else
                    For i = 0 To UBound(.Speed_Cor_SI, 2)
                        .Speed_Cor_SI(.Godet_Nb, i) = 0
                        .dX_Cor_SI(.Godet_Nb, i) = 0
                    Next i
                End If
            End With
        Else

            ' Without a directory there is nothing to read, so nothing is changed.
            If CentriDAQ_Data.Dir_Cor = Nothing Or CentriDAQ_Data.Dir_Cor = "" Then Exit Sub

            If Not Dir(CentriDAQ_Data.Dir_Cor & cboCentri_DAQ_Cor_Files.Text) = cboCentri_DAQ_Cor_Files.Text Then
            End If

            nb_def = CentriDAQ_Data.Godet_Nb
            CentriDAQ_Data.File_CorShort(nb_def) = cboCentri_DAQ_Cor_Files.Text
            ' Dir_Cor is stored with its trailing separator (see the directory button), so plain
            ' concatenation gives the full path.
            File_Name = CentriDAQ_Data.Dir_Cor & CentriDAQ_Data.File_CorShort(nb_def)

            File_Num = FreeFile()
            ' Closing the fresh handle first makes sure the number is not still attached to an
            ' open file before FileOpen reuses it.
            FileClose(File_Num)
            FileOpen(File_Num, File_Name, OpenMode.Input)
            ' LOF gives the length of the file, so InputString reads the whole file as one string.
            File_Text = InputString(File_Num, LOF(File_Num))
            FileClose(File_Num)

            ' convert carriage return type character to single vbCr
            ' so that can handle text file with either vbCr, vbLf or vbCrLf
            ' with the split command
            File_Text = Replace(File_Text, vbCrLf, vbCr)
            File_Text = Replace(File_Text, vbLf, vbCr)

            ' An empty file leaves no text to parse, so the user gets a message and the selection
            ' is reset.
            If File_Text = Nothing Then
                Err_Message = "File is empty or does not exist."
                GoTo DisplayErrorMessage
            End If

            ' Trim removes only spaces, so trailing line breaks survive as empty entries. For
            ' example, "1,2" CR "3,4" CR CR splits into four entries, and the loop below cuts them
            ' back to two (nb_cor = 1).
            Temp = Split(Trim(File_Text), vbCr)
            nb_cor = UBound(Temp)
            While nb_cor > 0 AndAlso Temp(nb_cor) = vbNullString
                nb_cor = nb_cor - 1
                ReDim Preserve Temp(nb_cor)
            End While

            ' The separator is taken from the first line only, tried in the order comma, tab,
            ' space. The first one that splits that line into two numeric fields is used for every
            ' line.
            ReDim Tableau(0)

            If InStr(Temp(0), ",") > 0 Then
                Tableau = Split(Temp(0), ",", 2)
                If UBound(Tableau) = 1 Then
                    If loIsNumeric(Tableau(0)) And loIsNumeric(Tableau(1)) Then
                        Separateur = ","
                        GoTo Read_Values
                    End If
                End If
            End If

            If InStr(Temp(0), vbTab) > 0 Then
                Tableau = Split(Temp(0), vbTab, 2)
                If UBound(Tableau) = 1 Then
                    If loIsNumeric(Tableau(0)) And loIsNumeric(Tableau(1)) Then
                        Separateur = vbTab
                        GoTo Read_Values
                    End If
                End If
            End If

            ' For the space case the line is trimmed first, so leading spaces do not produce an
            ' empty first field. For example, "  100 0.5" gives "100" and "0.5".
            If InStr(Temp(0), Chr(32)) > 0 Then
                Tableau(0) = Trim(Temp(0))
                Tableau = Split(Tableau(0), Chr(32), 2)
                If UBound(Tableau) = 1 Then
                    If loIsNumeric(Tableau(0)) And loIsNumeric(Tableau(1)) Then
                        Separateur = Chr(32)
                        GoTo Read_Values
                    End If
                End If
            End If

            Err_Message = "Wrong file format: must be 2 columns" & vbCrLf _
                & " separated by either tab, coma or space."
            GoTo DisplayErrorMessage

Read_Values:
            With CentriDAQ_Data
                ' The second dimension is shared by all six rows and only ever grows here. A long
                ' file for one row therefore widens every row, and ReDim Preserve may change only
                ' this last dimension.
                If nb_cor > UBound(.Speed_Cor_SI, 2) Then
                    ReDim Preserve .Speed_Cor_SI(5, nb_cor)
                    ReDim Preserve .dX_Cor_SI(5, nb_cor)
                End If

                UF(0) = Factor_Unit("speed", .Speed_Cor_U)
                UF(1) = Factor_Unit(DAQ_Misc.Channel(1).TypeMeasure, .dX_Cor_U)

                ' Every line is re-checked with the chosen separator, and one bad line rejects the
                ' whole file through the error path.
                For i = 0 To nb_cor

                    Tableau = Split(Trim(Temp(i)), Separateur, 2)
                    If UBound(Tableau) <> 1 OrElse Not (IsNumeric(Tableau(0)) AndAlso IsNumeric(Tableau(1))) Then
                        Err_Message = "Wrong file format: must be 2 columns" & vbCrLf _
                            & " separated by either tab, coma or space."
                        GoTo DisplayErrorMessage
                    End If

                    ' The stored values are the file's numbers times the unit factors. For
                    ' example, a speed of 100 with UF(0) = 2 is stored as 200.
                    .Speed_Cor_SI(.Godet_Nb, i) = CDbl(Tableau(0)) * UF(0)
                    .dX_Cor_SI(.Godet_Nb, i) = CDbl(Tableau(1)) * UF(1)
                Next i

                ' Slots past the end of a shorter file repeat the last entry.
                For i = nb_cor + 1 To UBound(.Speed_Cor_SI, 2)
                    ' For example, if another row widened the arrays to index 10 and this file has
                    ' 4 lines (nb_cor = 3), then indices 4 to 10 all copy index 3.
                    .Speed_Cor_SI(.Godet_Nb, i) = .Speed_Cor_SI(.Godet_Nb, nb_cor)
                    .dX_Cor_SI(.Godet_Nb, i) = .dX_Cor_SI(.Godet_Nb, nb_cor)
                Next i

                .Flag_Cor(.Godet_Nb) = True
            End With
        End If

        With CentriDAQ_Data
            ' Curve 67 supplies the reference pairs (column 1 to column 2), and curve 68 +
            ' Godet_Nb supplies the points to convert. The mapping runs only when both have
            ' points.
            nb_def = VAR_DataPoints(67).NbPoints
            nb_cor = VAR_DataPoints(68 + .Godet_Nb).NbPoints

            If nb_def > 0 And nb_cor > 0 Then
                'Save speed vs time from data aquisition file to speed vs delta X
                VAR_DataPoints(.Godet_Nb + 32).NbPoints = _
                VAR_DataPoints(68 + .Godet_Nb).NbPoints
                VAR_DataPoints(.Godet_Nb + 32) = VAR_DataPoints(68 + .Godet_Nb).Clone
                Indice = 67

                ' For each point, the code finds the first reference entry whose column 1 is at
                ' least the point's column 1 value, and stores that entry's column 2 into column
                ' 3. For example, reference col1 {0,10,20} with col2 {0,500,1000} and a point
                ' value of 15 stops at i = 3 and gives 1000. If nothing qualifies, column 3 keeps
                ' its cloned value.
                For Iteration = 1 To nb_cor
                    Max_Current_Speed = VAR_DataPoints(.Godet_Nb + 32).Values_SI(1, Iteration)

                    For i = 1 To nb_def
                        If VAR_DataPoints(67).Values_SI(1, i) >= Max_Current_Speed Then
                            VAR_DataPoints(.Godet_Nb + 32).Values_SI(3, Iteration) = VAR_DataPoints(67).Values_SI(2, i)
                            Exit For
                        End If
                    Next i
                Next Iteration

                ' Transform d_x_cor vs speed to d_x_cor vs time
                .Index_Cor(.Godet_Nb) = 0
                ' Index_Cor restarts at 0 for every point. It advances while the point's column 3
                ' value exceeds the calibration speed at that index, stopping at the last index.
                ' For example, speeds {0,100,200} and a value of 150 stop at index 2 and take
                ' dX(2), while 250 also ends at 2 because the array runs out. No interpolation is
                ' done.
                For Iteration = 1 To nb_cor
                    .Index_Cor(.Godet_Nb) = 0
                    While VAR_DataPoints(.Godet_Nb + 32).Values_SI(3, Iteration) _
                    > .Speed_Cor_SI(.Godet_Nb, .Index_Cor(.Godet_Nb))
                        If UBound(.Speed_Cor_SI, 2) >= .Index_Cor(.Godet_Nb) + 1 Then
                            .Index_Cor(.Godet_Nb) = .Index_Cor(.Godet_Nb) + 1
                        Else
                            Exit While
                        End If
                    End While
                    VAR_DataPoints(.Godet_Nb + 32).Values_SI(2, Iteration) = .dX_Cor_SI(.Godet_Nb, .Index_Cor(.Godet_Nb))
                Next Iteration

                ' Update edit points
                With VAR_EditPoints(.Godet_Nb + 32)
                    ' The edit copy gets its own clone of the value array, with its X range taken
                    ' from the first and last column 1 entries. These curves are 1-based, unlike
                    ' the 0-based calibration arrays.
                    .NbPoints = VAR_DataPoints(CentriDAQ_Data.Godet_Nb + 32).NbPoints
                    .Values_SI = VAR_DataPoints(CentriDAQ_Data.Godet_Nb + 32).Values_SI.Clone
                    .LowerX_Values_SI = .Values_SI(1, 1)
                    .LargerX_Values_SI = .Values_SI(1, .NbPoints)
                End With
            End If

        End With

        With CentriDAQ_Data
            ' Indice is set before each parameterless TPF_Lance_Graph_XY call, to 74, 80, 86 and
            ' 32 offset by Godet_Nb.
            Indice = 74 + .Godet_Nb
            TPF_Lance_Graph_XY()

            Indice = 80 + .Godet_Nb
            TPF_Lance_Graph_XY()

            Indice = 86 + .Godet_Nb
            TPF_Lance_Graph_XY()

            Indice = 32 + .Godet_Nb
            TPF_Lance_Graph_XY()
        End With

        Exit Sub

DisplayErrorMessage:
        If Err_Message <> vbNullString Then MsgBox(Err_Message)
        ' Setting index 0 raises SelectedIndexChanged again when the selection actually changes,
        ' which runs the no-calibration branch for this row before the flag is cleared here.
        cboCentri_DAQ_Cor_Files.SelectedIndex = 0
        ' Only the current row's flag is cleared; the other rows keep their calibration.
        CentriDAQ_Data.Flag_Cor(CentriDAQ_Data.Godet_Nb) = False
        Actualise_Frames()

    End Sub
    Private Sub LoadCorrectionFile()

    End Sub
    Private Sub cboCentri_DAQ_dX_Cor_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCentri_DAQ_dX_Cor_U.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        ' Storing the new unit and re-running the file handler re-reads the selected file, so the
        ' stored SI values reflect the new factor. With no file selected, that handler only clears
        ' the current row.
        CentriDAQ_Data.dX_Cor_U = cboCentri_DAQ_dX_Cor_U.Text
        cboCentri_DAQ_Cor_Files_SelectedIndexChanged(cboCentri_DAQ_Cor_Files, New System.EventArgs())

    End Sub

    Private Sub cboCentri_DAQ_Speed_Cor_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCentri_DAQ_Speed_Cor_U.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        ' Same re-read as the displacement unit handler, this time for the speed column's factor.
        CentriDAQ_Data.Speed_Cor_U = cboCentri_DAQ_Speed_Cor_U.Text
        cboCentri_DAQ_Cor_Files_SelectedIndexChanged(cboCentri_DAQ_Cor_Files, New System.EventArgs())

    End Sub

    Private Sub cbocentri_DAQ_TubeDiameter_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbocentri_DAQ_TubeDiameter_U.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        ' Every one of these unit and option handlers does no work of its own; it guards against
        ' code-driven changes and hands everything to Validate_Renamed.
        Validate_Renamed()

    End Sub

    Private Sub cbocentriExternalPressure_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbocentriExternalPressure_U.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()

    End Sub

    '
    '  MAIN FRAME ELEMENTS
    '
    Private Sub cboExternalPressure_Unit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboExternalPressure_Unit.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub cboExternalPressure_hybrid_Unit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboExternalPressure_Hybrid_Unit.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub cboInitialFluid_DeadVolumeOutlet_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboInitialFluid_DeadVolumeOutlet.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub cboLength_Unit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLength_Unit.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub cboOutlet_DeadVolume_Unit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOutlet_DeadVolume_Unit.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub cboPatm_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPatm_U.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub cboPorousPlate_Type_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPorousPlate_Type.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub cboPorousPlate_Unit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboPorousPlate_Unit_1.SelectedIndexChanged, _cboPorousPlate_Unit_0.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Dim index As Short = getIndex(eventSender)

        Validate_Renamed()

    End Sub

    Private Sub cboSatImmobile_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSatImmobile_U.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub CheckExternalPressure_Constant_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkExternalPressure_Constant.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub cmdCalculate_b_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate_b.Click
        ' This button has no flag guard, so it always validates and recalculates.
        Dim Err_Message As String

        Err_Message = ""

        Validate_Renamed()

        Call PcCentri_Calcul_Parameters(Err_Message)

        ' On failure Centri_b is forced to 0 and the message is shown. Otherwise it takes
        ' PcCentri.b from the calculation.
        If Err_Message <> "" Then
            TPF_flow.Centri_b = 0
            MsgBox(Err_Message)
        Else
            TPF_flow.Centri_b = PcCentri.b
        End If

        Actualise_Frames()

    End Sub

    Private Sub cmdCentri_DAQ_Directory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCentri_DAQ_Directory.Click
        Dim Temp As String

        '----------------------------------------------------------------------------------
        On Error Resume Next
        '----------------------------------------------------------------------------------

        With cDiaologOpen
            .Title = "Choose a correction file"
            .CheckPathExists = True
            If CentriDAQ_Data.Dir_Cor <> vbNullString Then
                .InitialDirectory = CentriDAQ_Data.Dir_Cor
            End If
            .FileName = "*.*"
            If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        End With

        If Err.Number = 0 Then
            With cDiaologOpen
                ' The dialog returns a file path. Removing its last component leaves the folder
                ' with its trailing separator; for example, "data\run1.dat" becomes "data\".
                If New System.IO.DirectoryInfo(.FileName).Name <> vbNullString Then
                    Temp = New System.IO.DirectoryInfo(.FileName).Name
                Else
                    Temp = "*.*"
                End If
                CentriDAQ_Data.Dir_Cor = Replace(.FileName, Temp, vbNullString)
            End With
        Else
            Exit Sub
        End If

        ' The directory is saved in the user settings under the application title, so it can be
        ' restored in a later session.
        SaveSetting(My.Application.Info.Title, "Settings_v8", "Centri_DAQ_Cor_Directory", CentriDAQ_Data.Dir_Cor)  'Save cor dir.

        ' The list is refilled with the directory's *.dat files, and selecting index 0 runs the
        ' loader's no-calibration branch when the selection changes.
        GEN_Combo_File_List(cboCentri_DAQ_Cor_Files, CentriDAQ_Data.Dir_Cor, "*.dat")
        cboCentri_DAQ_Cor_Files.SelectedIndex = 0

    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click

        Validate_Renamed()

    End Sub

    Private Sub lblPsensors_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _lblPsensors_1.MouseMove, _lblPsensors_0.MouseMove

        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        Dim Index As Short = getIndex(eventSender)

        ' The tooltip shows only when this product is positive. Index 0 always gives 0 and hides
        ' it. For Index 1, X = 100 and Y = 100 give 1 × 50 × 50 × 50 × 150 > 0, so it shows. The
        ' product is also positive whenever an even number of factors is negative.
        If Index * (X - 50) * (150 - X) * (Y - 50) * (250 - Y) <= 0 Then
            With txtToolTip
                .Visible = False
            End With
        Else
            With txtToolTip
                .Text = lblPsensors(Index).Tag
                .Visible = Len(.Text) > 0
                .Left = lblPsensors(Index).Left + X
                ' The tooltip is placed at the mouse's X offset and lifted above the label by its
                ' own height plus 100.
                .Top = (FramePressureSensor.Top + lblPsensors(Index).Top) - .Height - 100
            End With
        End If

    End Sub

    Private Sub optionBottom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionBottom.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        ' Click and CheckedChanged also fire for the button being unchecked in a group, so only
        ' the newly checked one continues.
        If Not eventSender.Checked Then Exit Sub
        If optionBottom.Checked Then TPF_flow.GravityType = "bottom"
        Validate_Renamed()

    End Sub

    Private Sub optiondrainage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionDrainage.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If Not eventSender.Checked Then Exit Sub
        If optionDrainage.Checked Then TPF_flow.DisplacementType = "drainage"
        Validate_Renamed()

    End Sub

    Private Sub optionExit_nonRefFluid_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionExit_NonRefFluid.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If Not eventSender.Checked Then Exit Sub
        Validate_Renamed()

    End Sub

    Private Sub optionExit_RefFluid_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionExit_RefFluid.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If Not eventSender.Checked Then Exit Sub
        Validate_Renamed()

    End Sub
    '
    ' EXPERIMENTAL TYPE
    '

    Private Sub optionExperimentType_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optionExperimentType_7.Click, _optionExperimentType_6.Click, _optionExperimentType_8.Click, _optionExperimentType_0.Click, _optionExperimentType_1.Click, _optionExperimentType_3.Click, _optionExperimentType_5.Click, _optionExperimentType_2.Click, _optionExperimentType_4.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If Not eventSender.Checked Then Exit Sub
        Dim Index As Short = getIndex(eventSender)

        ' Leaving the PorousPlate type clears Sample.Heterogeneity_Pc. Staying on PorousPlate, or
        ' switching to it, leaves it alone.
        If TPF_flow.ExperimentType = "PorousPlate" And _
            optionExperimentType(Index).Tag <> "PorousPlate" Then
            Sample.Heterogeneity_Pc = False
        End If

        ' The experiment type is taken from the clicked button's Tag, so the Tag text is what the
        ' rest of the program compares against.
        TPF_flow.ExperimentType = optionExperimentType(Index).Tag

        Select Case Index
            Case 7
                ' Indices 7 and 8 only make their frame visible, never hide it. The flag is raised
                ' while the frame is filled so that its controls' handlers return early.
                If frameCentri.Visible = False Then
                    frameCentri.Visible = True
                    Navigation.Flag_ActualiseFrames = True
                    Actualise_Frames_Centri()
                    Navigation.Flag_ActualiseFrames = False
                End If
            Case 8
                If FramePorousPlate.Visible = False Then
                    FramePorousPlate.Visible = True
                    Navigation.Flag_ActualiseFrames = True
                    Actualise_Frames_PorousPlate()
                    Navigation.Flag_ActualiseFrames = False
                End If
        End Select

        Validate_Renamed()

        Dim frm As Object

        ' Any open frmTPF_Home form is refreshed through a late-bound call, so it reflects the new
        ' experiment type. The name match is case-insensitive under Option Compare Text.
        For Each frm In System.Windows.Forms.Application.OpenForms
            If frm.Name = "frmTPF_Home" Then
                frm.Actualise_Frames()
            End If
        Next frm

    End Sub

    Private Sub optionHorizontal_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionHorizontal.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If Not eventSender.Checked Then Exit Sub
        If optionHorizontal.Checked Then TPF_flow.GravityType = "horizontal"
        Validate_Renamed()

    End Sub

    Private Sub optionimbibition_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionImbibition.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If Not eventSender.Checked Then Exit Sub
        If optionImbibition.Checked Then TPF_flow.DisplacementType = "imbibition"
        Validate_Renamed()

    End Sub

    Private Sub optionInjection_nonref_P_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionInjection_NonRef_P.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If Not eventSender.Checked Then Exit Sub
        Validate_Renamed()

    End Sub

    Private Sub optionInjection_nonref_Q_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionInjection_NonRef_Q.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If Not eventSender.Checked Then Exit Sub
        Validate_Renamed()

    End Sub

    Private Sub optionInjection_ref_P_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionInjection_Ref_P.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If Not eventSender.Checked Then Exit Sub
        Validate_Renamed()

    End Sub

End Class
