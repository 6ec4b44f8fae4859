' Shows the USS permeability data-point settings on this form and writes them back to the shared
' Permeability_USS record. The six optionPressures buttons map to data indices: button 0 is 14,
' buttons 1–2 are 7–8, and buttons 3–5 are 17–19. Recherche_Indice sets Indice from the checked
' button, Actualise_Frames checks the button that matches Indice, and the load, raw-channel and
' edit checks all work on that Indice. Values are stored in SI with a unit and a format string:
' Actualise_Frames divides by Factor_Unit for display and Validate_Renamed multiplies back. Option
' Compare Text makes string tests case-insensitive, so "Initial" written on validation matches
' "initial" tested on refresh.
Option Compare Text
Option Strict Off
Option Explicit On
Partial Friend Class frmPERM_DataPoints_USS
	Inherits System.Windows.Forms.Form




    Public Sub Actualise_Frames()
        Dim i, j As Integer
        Dim Value As Double

        ' Set for the whole refresh and cleared again only at the last line of this method.
        Navigation.Flag_ActualiseFrames = True
        ' Any index below 7, including an unset 0, is raised to 7, the default "option 1" data
        ' set.
        If Indice < 7 Then Indice = 7
        LabelSampleName.Text = GEN_Info.SampleName

        For i = 0 To 2
            ' VB's True is -1, so this picks 14 for i=0: 0+6-(-1)*8 = 14. For i=1 and i=2, (i=0)
            ' is 0, giving 7 and 8, the same mapping Recherche_Indice uses.
            j = i + 6 - (i = 0) * 8
            ' A button gets the data colour when its data set already holds points.
            If VAR_DataPoints(j).NbPoints > 0 Then
                optionPressures(i).BackColor = Color_Data_Button
            Else
                optionPressures(i).BackColor = Color_Data
            End If
        Next i
        ' Buttons 3–5 map to raw-data indices 17–19.
        For i = 3 To 5
            j = i + 14
            If VAR_DataPoints(j).NbPoints > 0 Then
                optionPressures(i).BackColor = Color_Data_Button
            Else
                optionPressures(i).BackColor = Color_Data
            End If
        Next i

        ' Lists one entry per acquisition channel that holds points. Channel i is stored at index
        ' 21+i and labelled by letter, so index 21 is "channel A" and 22 is "channel B".
        If cboRawData_Channel.Visible Then
            j = 0
            cboRawData_Channel.Items.Clear()
            For i = 0 To DAQ.NumberChannels - 1
                If VAR_DataPoints(i + 21).NbPoints > 0 Then
                    cboRawData_Channel.Items.Add("channel " & UCase(Chr(97 + i)))
                    j = j + 1
                End If
            Next i
        End If

        Select Case Indice
            Case 17 To 19
                optionPressures(Indice - 14).Checked = True
                ' Values_SI(3,1) of a raw set holds the channel index it was copied from;
                ' RawData_Channel writes it. Decoding the last letter of each entry ("B": 66-65+21
                ' = 22) finds that channel in the list so it can be reselected.
                If cboRawData_Channel.Visible And VAR_DataPoints(Indice).NbPoints > 0 Then
                    For i = 0 To cboRawData_Channel.Items.Count - 1
                        If VAR_DataPoints(Indice).Values_SI(3, 1) = Asc(Microsoft.VisualBasic.Right(CStr(cboRawData_Channel.Items(i)), 1)) - 65 + 21 Then
                            cboRawData_Channel.SelectedIndex = i
                            Exit For
                        End If
                    Next i
                End If
            Case 14
                optionPressures(0).Checked = True
            Case 8
                optionPressures(2).Checked = True
            ' Any other index falls back to 7 and button 1.
            Case Else
                Indice = 7
                optionPressures(1).Checked = True
        End Select

        Combo_Analytical_Type(cboFit_Type)
        ' A blank fit type defaults to "linear". "log(X^beta)" is not written into the combo's
        ' text.
        If VAR_InfoProperties(Indice).Analytical_Type = "" Then VAR_InfoProperties(Indice).Analytical_Type = "linear"
        If VAR_InfoProperties(Indice).Analytical_Type <> "log(X^beta)" Then cboFit_Type.Text = VAR_InfoProperties(Indice).Analytical_Type

        With Permeability_USS
            PictureV1V2_P1.Visible = False
            PictureV1V2_P2.Visible = False
            PictureV1V2_P1P2.Visible = False
            PictureV1P2_P1.Visible = False
            PictureV1P2_P2.Visible = False
            PictureV1P2_P1P2.Visible = False

            OptionInitSampleP(0).Checked = (.P_Init_Sample = "P1")
            OptionInitSampleP(1).Checked = (.P_Init_Sample = "P2")
            OptionInitSampleP(2).Checked = (.P_Init_Sample = "P1P2")

            ' Side 1 never offers a constant pressure, so a stored "constant" is turned into
            ' "initial".
            LabelVol(1).Enabled = True
            txtVol_USS(1).Enabled = True
            cboUnit_Vol_USS(1).Enabled = True
            OptionP_Constant(1).Visible = False
            OptionP_Initial(1).Enabled = True
            OptionP_From_File(1).Enabled = True
            If .Type_Pressure(1) = "constant" Then .Type_Pressure(1) = "initial"

            ' P_input switches side 2 between a closed volume, with volume and initial pressure,
            ' and a set-up with an imposed pressure. The volume controls are disabled and the
            ' constant-pressure option is shown only in the imposed case.
            LabelVol(2).Enabled = Not .P_input
            txtVol_USS(2).Enabled = LabelVol(2).Enabled
            cboUnit_Vol_USS(2).Enabled = LabelVol(2).Enabled
            OptionP_Constant(2).Visible = .P_input
            OptionP_From_File(2).Enabled = True
            OptionP_Initial(2).Visible = Not .P_input

            ' Keeps Type_Pressure(2) in line with the options that are visible: "constant" becomes
            ' "initial" without P_input, and the reverse with it.
            If Not .P_input Then
                OptionSetUp(0).Checked = True
                PictureV1V2_P1.Visible = OptionInitSampleP(0).Checked
                PictureV1V2_P2.Visible = OptionInitSampleP(1).Checked
                PictureV1V2_P1P2.Visible = OptionInitSampleP(2).Checked
                If .Type_Pressure(2) = "constant" Then .Type_Pressure(2) = "initial"
                OptionP_From_File(2).Text = "initial pressure from data file"
            Else
                OptionSetUp(1).Checked = True
                PictureV1P2_P1.Visible = OptionInitSampleP(0).Checked
                PictureV1P2_P2.Visible = OptionInitSampleP(1).Checked
                PictureV1P2_P1P2.Visible = OptionInitSampleP(2).Checked
                If .Type_Pressure(2) = "initial" Then .Type_Pressure(2) = "constant"
                OptionP_From_File(2).Text = "from data file"
            End If

            ' Index 0 is a stand-alone pressure; 1–2 are the two sides; 3–4 are the initial sample
            ' pressures. Each is shown as SI divided by its unit factor, formatted with its stored
            ' format string. The format string is also kept in AccessibleDescription.
            j = 0
            If .Pressure_U(j) = "" Then .Pressure_U(j) = "bar"
            cboUnit_Pressure(j).Text = .Pressure_U(j)
            Value = .Pressure_SI(j) / Factor_Unit("pressure", .Pressure_U(j))
            txt_Pressure(j).Text = Format(Value, .Pressure_F(j))
            txt_Pressure(j).AccessibleDescription = .Pressure_F(j)

            For j = 1 To 2
                If .Vol_USS_U(j) = "" Then .Vol_USS_U(j) = "cm3"
                cboUnit_Vol_USS(j).Text = .Vol_USS_U(j)
                Value = .Vol_USS_SI(j) / Factor_Unit("volume", .Vol_USS_U(j))
                txtVol_USS(j).Text = Format(Value, .Vol_USS_F(j))
                txtVol_USS(j).AccessibleDescription = .Vol_USS_F(j)

                If .Dead_Volume_U(j) = "" Then .Dead_Volume_U(j) = "cm3"
                cboUnit_Dead_Volume(j).Text = .Dead_Volume_U(j)
                Value = .Dead_Volume_SI(j) / Factor_Unit("volume", .Dead_Volume_U(j))
                TxtDead_Volume(j).Text = Format(Value, .Dead_Volume_F(j))
                TxtDead_Volume(j).AccessibleDescription = .Dead_Volume_F(j)

                If .Pressure_U(j) = "" Then .Pressure_U(j) = "bar"
                cboUnit_Pressure(j).Text = .Pressure_U(j)
                Value = .Pressure_SI(j) / Factor_Unit("pressure", .Pressure_U(j))
                txt_Pressure(j).Text = Format(Value, .Pressure_F(j))
                txt_Pressure(j).AccessibleDescription = .Pressure_F(j)

                OptionP_Constant(j).Checked = (.Type_Pressure(j) = "constant")
                OptionP_Initial(j).Checked = (.Type_Pressure(j) = "initial")
                OptionP_From_File(j).Checked = (.Type_Pressure(j) = "from_file")
                ' A pressure can be typed only when it is constant or initial; with "from_file" it
                ' comes from the data.
                txt_Pressure(j).Enabled = OptionP_Constant(j).Checked Or OptionP_Initial(j).Checked
                cboUnit_Pressure(j).Enabled = txt_Pressure(j).Enabled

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

            ' Pressures 3 and 4 are shown only when the initial sample pressure is "P1P2".
            For j = 3 To 4
                txt_Pressure(j).Visible = (.P_Init_Sample = "P1P2")
                cboUnit_Pressure(j).Visible = txt_Pressure(j).Visible
                LabelInitSampleP(j - 3).Visible = txt_Pressure(j).Visible
                If .Pressure_U(j) = "" Then .Pressure_U(j) = "bar"
                cboUnit_Pressure(j).Text = .Pressure_U(j)
                Value = .Pressure_SI(j) / Factor_Unit("pressure", .Pressure_U(j))
                txt_Pressure(j).Text = Format(Value, .Pressure_F(j))
                txt_Pressure(j).AccessibleDescription = .Pressure_F(j)
            Next j
        End With

        ' Outside the "permeability" category, pressures can be edited only if raw sets 17 or 18
        ' hold points.
        If GEN_Info.Categorie = "permeability" Then
            cmdpressure_Edit.Enabled = True
            lblWarningPressure.Visible = False
        Else
            lblWarningPressure.Visible = True
            If VAR_DataPoints(17).NbPoints + VAR_DataPoints(18).NbPoints = 0 Then
                cmdpressure_Edit.Enabled = False
                lblWarningPressure.Text = "No raw data. Start acquisition first."
            Else
                cmdpressure_Edit.Enabled = True
                lblWarningPressure.Text = "Raw data exist."
            End If
        End If

        Navigation.Flag_ActualiseFrames = False
    End Sub

    ''' <summary>
    ''' Accepts only the six mapped indices. It clears the modify flag and shows the edit-points
    ''' graph for Indice before starting the load.
    ''' </summary>
    Private Sub PermDataPoints_loadData()
        Call Recherche_Indice()
        Select Case Indice
            Case 7, 8, 14, 17 To 19
            Case Else
                MsgBox("error: an option must be selected", MsgBoxStyle.OkOnly)
                Exit Sub
        End Select
        Navigation.Flag_ModifyData = False
        VAR_DisplayGraph_EditPoints(Indice).Visible = True
        GEN_Lance_LoadData()
    End Sub

    ''' <summary>
    ''' Needs a selected channel entry. Its last letter gives the source index, for example "channel
    ''' C" is 67-65+21 = 23.
    ''' </summary>
    Private Sub RawData_Channel()
        Dim Channel, NbPoints As Integer

        Channel = Asc(Microsoft.VisualBasic.Right(CStr(cboRawData_Channel.Items(cboRawData_Channel.SelectedIndex)), 1)) - 65 + 21
        NbPoints = VAR_DataPoints(Channel).NbPoints

        ' Does nothing when both sets are empty, or when this set is already linked to the chosen
        ' channel.
        If VAR_DataPoints(Indice).NbPoints = 0 Then
            If NbPoints <= 0 Then Exit Sub
        Else
            If VAR_DataPoints(Indice).Values_SI(3, 1) = Channel Then Exit Sub
        End If

        If NbPoints > 0 Then
            ' Resizes the target to the source shape and copies every element in flat order. The
            ' link in row 3, column 1 is written afterwards because the copy overwrites it. The
            ' target then records its channel, and the channel records this index.
            ReDim VAR_DataPoints(Indice).Values_SI(3, NbPoints)
            VAR_DataPoints(Indice).NbPoints = NbPoints
            Array.Copy(VAR_DataPoints(Channel).Values_SI, VAR_DataPoints(Indice).Values_SI, VAR_DataPoints(Channel).Values_SI.Length)
            VAR_DataPoints(Indice).Values_SI(3, 1) = Channel
            VAR_DataPoints(Channel).Values_SI(3, 1) = Indice
        End If

        ' The graph info is cloned even when the channel has no points. The fit is then reset to
        ' linear, recomputed, and the home engine rerun.
        VAR_InfoGraph_XY(Indice) = VAR_InfoGraph_XY(Channel).Clone()

        GEN_DataPoints_to_EditPoints()
        Actualisation_EditPoints()
        VAR_InfoProperties(Indice).Analytical_Type = "linear"
        GEN_CalculFit_Fit()
        My.Forms.frmPERM_Home.PERM_Moteur()
    End Sub

    ''' <summary>
    ''' Takes the first checked button; if none is checked, Indice keeps its previous value.
    ''' </summary>
    Private Sub Recherche_Indice()
        Dim i As Short
        For i = 0 To 5
            If optionPressures(i).Checked Then
                Select Case i
                    Case 0
                        Indice = 14
                    Case 1 To 2
                        Indice = i + 6
                    Case 3 To 5
                        Indice = i + 14
                End Select
                Exit For
            End If
        Next i
    End Sub

    Public Sub Validate_Renamed()
        On Error GoTo ErrorHandler
        Dim i, current, j As Integer
        Dim Value As Double
        Dim changed As Boolean = False

        ' 0 means no data set has been chosen yet.
        If Indice = 0 Then
            MsgBox("error: an option must be selected", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Navigation.Fit_Asked = False
        current = Indice
        ' Hides and clears every edit-points graph and closes the edit-points form before the
        ' values change.
        For i = 1 To GEN_IndexMax
            VAR_DisplayGraph_EditPoints(i).Visible = False
        Next i
        GEN_Efface_GraphEditPoints()
        If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
            My.Forms.frmGEN_EditPoints.Close()
        End If
        Navigation.Modif = True

        With Permeability_USS
            .P_input = OptionSetUp(1).Checked
            .P_Impose(1) = False
            ' Only side 2 can carry an imposed pressure, and it does so exactly when P_input is
            ' set.
            .P_Impose(2) = .P_input
            If OptionInitSampleP(0).Checked Then
                .P_Init_Sample = "P1"
            End If
            If OptionInitSampleP(1).Checked Then
                .P_Init_Sample = "P2"
            End If
            If OptionInitSampleP(2).Checked Then
                .P_Init_Sample = "P1P2"
            End If
            ' The P_Fit flags are changed only in imposed-pressure mode; otherwise they keep their
            ' values.
            If .P_input Then
                .P_Fit(1) = True
                .P_Fit(2) = False
                .P_Fit(3) = False
            End If

            j = 0
            .Pressure_U(j) = cboUnit_Pressure(j).Text
            ' The first Value line is a fallback for the error handler. If CDbl fails on bad text,
            ' error 13 shows a message and Resume Next continues at the next line with Value still
            ' holding the old SI value in the new unit. The stored SI value is therefore
            ' multiplied back unchanged, and each bad field gets its own message. Every field
            ' below follows the same pattern.
            Value = .Pressure_SI(j) / Factor_Unit("pressure", .Pressure_U(j))
            Value = CDbl(txt_Pressure(j).Text)
            .Pressure_SI(j) = Value * Factor_Unit("pressure", .Pressure_U(j))

            For j = 1 To 2
                .Vol_USS_U(j) = cboUnit_Vol_USS(j).Text
                Value = .Vol_USS_SI(j) / Factor_Unit("volume", .Vol_USS_U(j))
                Value = CDbl(txtVol_USS(j).Text)
                .Vol_USS_SI(j) = Value * Factor_Unit("volume", .Vol_USS_U(j))

                .Dead_Volume_U(j) = cboUnit_Dead_Volume(j).Text
                Value = .Dead_Volume_SI(j) / Factor_Unit("volume", .Dead_Volume_U(j))
                Value = CDbl(TxtDead_Volume(j).Text)
                .Dead_Volume_SI(j) = Value * Factor_Unit("volume", .Dead_Volume_U(j))

                ' Checking several options in a row lets the last checked one win. Mixed case is
                ' fine under Option Compare Text.
                If OptionP_Constant(j).Checked Then
                    .Type_Pressure(j) = "constant"
                End If
                If OptionP_Initial(j).Checked Then
                    .Type_Pressure(j) = "Initial"
                End If
                If OptionP_From_File(j).Checked Then
                    .Type_Pressure(j) = "From_File"
                End If

                .Pressure_U(j) = cboUnit_Pressure(j).Text
                Value = .Pressure_SI(j) / Factor_Unit("pressure", .Pressure_U(j))
                Value = CDbl(txt_Pressure(j).Text)
                .Pressure_SI(j) = Value * Factor_Unit("pressure", .Pressure_U(j))

                .ComprV_U(j) = cboUnit_ComprV(j).Text
                Value = .ComprV_SI(j) / Factor_Unit("inverse_pressure", .ComprV_U(j))
                Value = CDbl(txtComprV(j).Text)
                .ComprV_SI(j) = Value * Factor_Unit("inverse_pressure", .ComprV_U(j))
            Next j

            .ComprCell_U = cboUnit_ComprCell.Text
            Value = .ComprCell_SI / Factor_Unit("inverse_pressure", .ComprCell_U)
            Value = CDbl(txtComprCell.Text)
            .ComprCell_SI = Value * Factor_Unit("inverse_pressure", .ComprCell_U)

            For j = 3 To 4
                .Pressure_U(j) = cboUnit_Pressure(j).Text
                Value = .Pressure_SI(j) / Factor_Unit("pressure", .Pressure_U(j))
                Value = CDbl(txt_Pressure(j).Text)
                .Pressure_SI(j) = Value * Factor_Unit("pressure", .Pressure_U(j))
            Next j
        End With

        ' After saving, the formats are refreshed and every PERM form is updated.
        Actualise_Format()
        My.Forms.frmPERM_Home.PERM_Actualisation_Feuilles()
        Exit Sub

ErrorHandler:
        ' Any other error is resumed silently.
        If Err.Number = 13 Then
            MsgBox("error: missing or non numeric data", MsgBoxStyle.OkOnly)
        End If
        Resume Next
    End Sub

    ''' <summary>
    ''' An empty Message means the data can be edited. Sets 7, 8 and 14 are editable when they hold
    ''' points, 15 and 17–19 are raw and read-only, and any other index is an error.
    ''' </summary>
    Private Sub Verif_Edition(ByRef Message As String)
        Message = ""
        Select Case Indice
            Case 7, 8, 14
            Case 15, 17 To 19
                Message = "Raw data cannot be edited."
                Exit Sub
            Case Else
                Message = "error: no data selected."
                Exit Sub
        End Select
        If VAR_DataPoints(Indice).NbPoints = 0 Then Message = "error : no data to edit."
    End Sub
End Class
