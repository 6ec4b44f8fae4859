' Loads the edit-points graph dialog's tabs from the shared settings in GEN_Defaut, and writes the
' user's edits back into those settings. The Actualise_Frames_* routines copy export, general and
' table settings into controls. While they do, they raise Navigation.Flag_ActualiseFrames, so a
' Validate_Renamed call made during the refresh returns without storing anything. Validate_Renamed
' dispatches on the selected tab; Validate_axes stores axis settings, refreshes the frames and
' calls Lance_Actualisation, which sets navigation state and runs
' GEN_Selection_FULL.Select_Moteur. The editable TeeChart series (8 to 11) are grouped once, and
' their positions and Tags are tracked in tChartSeriesIndex and tChartSeriesName.
Option Compare Text
Imports Steema.TeeChart
Partial Friend Class frmGEN_DisplayGraph_EditPoints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Whatever file type is stored, the three Option* radios are reset with Metafile checked. The
    ''' stored type then checks one optionJPEG_* radio; only "JPEG", "emf" and "bmp" match, and any
    ''' other value leaves those radios as they were.
    ''' </summary>
    Private Sub Actualise_Frames_Export()

        ' Raised before any control is touched and cleared only at the end, so change handlers
        ' that reach Validate_Renamed during this refresh exit at once.
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        With Me

            OptionBitmap.Checked = False
            OptionMetafile.Checked = True
            OptionJPEG.Checked = False


            Select Case GEN_Defaut.GEN_Info.GraphExport_File_Type
                Case "JPEG"
                    optionJPEG_JPEG.Checked = True
                Case "emf"
                    optionJPEG_Metafile.Checked = True
                Case "bmp"
                    optionJPEG_bitmap.Checked = True
            End Select

            ' The scroll bar throws if the stored quality lies outside its Minimum..Maximum range.
            ' Str puts a leading space before positive numbers, so a quality of 80 shows as "
            ' 80%".
            HScroll_JPEG.Value = GEN_Defaut.GEN_Info.GraphExport_JPEG_Quality
            lblQuality.Text = Str(HScroll_JPEG.Value) & "%"

            If GEN_Defaut.GEN_Info.GraphExport_JPEG_Speed = True Then
                checkJPEG_Speed.CheckState = CheckState.Checked
            Else
                checkJPEG_Speed.CheckState = CheckState.Unchecked
            End If

            If GEN_Defaut.GEN_Info.GraphExport_JPEG_Gray = True Then
                checkJPEG_Gray.CheckState = CheckState.Checked
            Else
                checkJPEG_Gray.CheckState = CheckState.Unchecked
            End If

            txtJPEG_SizeH.Text = GEN_Defaut.GEN_Info.GraphExport_JPEG_SizeH
            txtJPEG_SizeV.Text = GEN_Defaut.GEN_Info.GraphExport_JPEG_SizeV

            ' Only "fixed_HV", "prop_H" and "prop_V" are recognised; any other value leaves the
            ' three proportion radios unchanged.
            Select Case GEN_Defaut.GEN_Info.GraphExport_JPEG_Proportional
                Case "fixed_HV"
                    optionJPEG_HV.Checked = True
                Case "prop_H"
                    optionJPEG_PropH.Checked = True
                Case "prop_V"
                    optionJPEG_PropV.Checked = True
            End Select
            lblFile_Size.Text = GEN_Defaut.GEN_Info.GraphExport_FileSize & " bytes"

        End With

        GEN_Defaut.Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' Fills the general tab from VAR_DisplayGraph_EditPoints(frmIndex) and the titles from
    ''' VAR_InfoGraph_EditPoints(frmIndex). Zero or empty fields get defaults written back into the
    ''' stored settings, so calling this changes the settings as well as the controls.
    ''' </summary>
    Private Sub Actualise_Frames_General()

        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        With Me

            Dim i As Integer
            Dim IndexX As Integer
            Dim IndexY As Integer

            With GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex)
                ' "X_Left_Y_Bot" puts the X axis at label index 1. Any other value, including the
                ' "" that Validate_axes stores when the exchange box is unchecked, puts X at index
                ' 0.
                Select Case .AxesAssociation
                    Case "X_Left_Y_Bot"
                        IndexX = 1
                        IndexY = 0
                    Case Else
                        IndexX = 0
                        IndexY = 1
                End Select
            End With

            ' With the default association, LabelTitreAxes(0) becomes "bottom" and (1) "left";
            ' swapped axes reverse this.
            LabelTitreAxes(IndexX).Text = "bottom"
            LabelTitreAxes(IndexY).Text = "left"

            For i = 0 To 1
                ' Built from the label texts set just above, so these lines must follow them.
                LabelDistanceAxe(i).Text = "distance from " & LabelTitreAxes(i).Text & " axis"
            Next i
            checkXunitInCaption.Text = LabelTitreAxes(IndexX).Text & "  axis unit in caption"
            checkYunitInCaption.Text = LabelTitreAxes(IndexY).Text & "  axis unit in caption"

            ' general
            With GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex)

                ' A margin of 0 is treated as unset and stored as 6, so an exact zero margin
                ' cannot be kept through this refresh.
                If .MarginTop = 0 Then .MarginTop = 6
                If .MarginBottom = 0 Then .MarginBottom = 6
                If .MarginRight = 0 Then .MarginRight = 6
                If .MarginLeft = 0 Then .MarginLeft = 6

                VScroll3.Value = CInt(.MarginTop)
                ' The bottom and right scroll bars are inverted: a margin of 6 gives a value of 38
                ' - 6 = 32.
                VScroll4.Value = 38 - .MarginBottom
                HScroll3.Value = CInt(.MarginLeft)
                HScroll4.Value = 38 - .MarginRight
                Text1.BackColor = .PanelColor    ' initialize couleur panneaux
                If .PanelBorder = True Then
                    checkPanelBorder.CheckState = CheckState.Checked
                Else
                    checkPanelBorder.CheckState = CheckState.Unchecked
                End If
                Text4.BackColor = .BackColor    ' initialize couleur graph
                If .Back_Transparent = True Then
                    CheckNoBackColor.CheckState = CheckState.Checked
                Else
                    CheckNoBackColor.CheckState = CheckState.Unchecked
                End If

                txtEndColor.BackColor = .Gradient_StartColor
                If .Gradient = True Then
                    checkGradient.CheckState = CheckState.Checked
                Else
                    checkGradient.CheckState = CheckState.Unchecked
                End If

                txtStartColor.BackColor = .Gradient_EndColor
                Option1.Checked = False
                Option2.Checked = False
                Option3.Checked = False
                Option4.Checked = False

                ' Direction 0 checks Option4 and 3 checks Option1. Any value outside 0..3 leaves
                ' all four unchecked, since they were cleared just above.
                Select Case .Gradient_Direction
                    Case 0
                        Option4.Checked = True
                    Case 1
                        Option3.Checked = True
                    Case 2
                        Option2.Checked = True
                    Case 3
                        Option1.Checked = True
                End Select

                ' Empty font name, zero size and default color get fallbacks that are stored back
                ' into the settings before the fonts are built.
                If .FontName = "" Then .FontName = "arial"
                If .FontSize = 0 Then .FontSize = 10
                If .ForeColor = Nothing Then .ForeColor = Color.Black

                ' Each title box gets its own Font object built from the same name, size and
                ' style.
                txtGraphTitle.Font = New Font(.FontName, .FontSize, .FontStyle)
                txtGraphTitle.ForeColor = .ForeColor
                txtXTitle.Font = New Font(.FontName, .FontSize, .FontStyle)
                txtXTitle.ForeColor = .ForeColor
                txtYTitle.Font = New Font(.FontName, .FontSize, .FontStyle)
                txtYTitle.ForeColor = .ForeColor

                ' Label sizes of 0 become 1 and are stored. Str then gives " 1" with a leading
                ' space.
                If .labelX_size = 0 Then .labelX_size = 1
                If .labelY_size = 0 Then .labelY_size = 1

                HScrollLabelY.Value = .labelY_size
                HScrollLabelX.Value = .labelX_size
                Label4.Text = Str((.labelY_size))
                Label6.Text = Str((.labelX_size))

                ' CInt(True) is -1, so negating gives 1 (CheckState.Checked); False gives 0
                ' (Unchecked).
                checkXunitInCaption.CheckState = -CInt(.XunitInCaption)
                checkYunitInCaption.CheckState = -CInt(.YunitInCaption)

            End With

            With GEN_Defaut.VAR_InfoGraph_EditPoints(frmIndex)
                txtGraphTitle.Text = .Title
                txtXTitle.Text = .CaptionX
                txtYTitle.Text = .CaptionY
            End With


        End With

        GEN_Defaut.Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' On the first call, when the chart has no series group, creates the "modifiables" group from
    ''' series 8 to 11. It records their indices and Tags in entries 0 to 3 of tChartSeriesIndex and
    ''' tChartSeriesName, then binds tChartCurveList to the group. Later calls only update the list.
    ''' The chart must already hold at least 12 series.
    ''' </summary>
    Private Sub Actualise_Frames_PreProcess()

        Dim i As Integer
        If GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series.Groups.Count = 0 Then
            GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series.Groups.Add("modifiables")
            With GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex)
                For i = 0 To 3
                    ' Entry i maps to chart series 8 + i, so entry 0 is series 8 and entry 3 is
                    ' series 11.
                    tChartSeriesIndex(i) = 8 + i
                    GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series.Groups(0).Series.Add(GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series(8 + i))
                    tChartSeriesName(i) = CStr(GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series(tChartSeriesIndex(i)).Tag)
                Next i
            End With
            With tChartCurveList
                .SeriesGroup = GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series.Groups(0)
                .SeriesGroup.Show()
            End With
        Else
            tChartCurveList.Update()
        End If

    End Sub

    ''' <summary>
    ''' Unlike the general tab, an empty format shows "0.000" here without storing it back into the
    ''' settings.
    ''' </summary>
    Private Sub Actualise_Frames_Table()

        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        With Me
            With GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex)
                If .TableFormat_X = "" Then
                    txtXFormat_Table.Text = "0.000"
                Else
                    txtXFormat_Table.Text = .TableFormat_X
                End If

                If .TableFormat_Y = "" Then
                    txtYFormat_Table.Text = "0.000"
                Else
                    txtYFormat_Table.Text = .TableFormat_Y
                End If
            End With
        End With

        GEN_Defaut.Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' Reads the current Tag of the series at each tracked index and compares it with the saved
    ''' name. If any differ, each entry is re-pointed to the highest-index series from 6 upward
    ''' whose Tag equals the Tag just read, and that Tag is saved as its name. Flag starts False, so
    ''' nothing is searched when all names still match.
    ''' </summary>
    Private Sub Actualise_Series_tChartIndice()

        Dim Isauv As Integer
        Dim [Is] As Integer
        Dim i As Integer
        Dim j As Integer
        Dim Name As String
        Dim Temp_Name() As String
        Dim Flag As Boolean

        ' The copy keeps saved names for entries past the group's series count, since the loop
        ' below refreshes only the first Count entries.
        ReDim Temp_Name(0 To tChartSeriesName.Length - 1)
        Array.Copy(tChartSeriesName, Temp_Name, tChartSeriesName.Length)

        Isauv = GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series.Groups(0).Series.Count - 1
        For i = 0 To Isauv
            Temp_Name(i) = CStr(GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series(tChartSeriesIndex(i)).Tag)
            If tChartSeriesName(i) <> Temp_Name(i) Then
                Flag = True
            End If
        Next i

        If Flag = True Then
            [Is] = GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series.Count - 1
            For j = 0 To Isauv
                ' The loop does not stop at the first match, so the last matching series wins.
                For i = 6 To [Is]       ' ne recherche pas dans les measures
                    Name = CStr(GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series(i).Tag)
                    If Temp_Name(j) = Name Then
                        tChartSeriesIndex(j) = i
                        tChartSeriesName(j) = Name
                    End If
                Next i
            Next j
        End If

    End Sub

    ''' <summary>
    ''' Applies symbol and line styling to one series through GEN_Actualise_Tchart_Series. When that
    ''' series is tagged "series9", series 12 is also restyled as a Points series from the same
    ''' symbol settings. It is then cleared and refilled by the graph form's
    ''' Actualise_EditPoints_Cor.
    ''' </summary>
    Private Sub Actualise_Tchart_Series(ByRef Iserie As Integer, ByRef Itype As Integer, ByRef Icurv As Integer)

        GEN_Gestion_Graphs.GEN_Actualise_Tchart_Series(Itype, Icurv, GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex), GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series(Iserie))

        If GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series(Iserie).Tag = "series9" Then
            ' CType throws InvalidCastException if series 12 is not a Points series.
            Dim SeriePoints As Steema.TeeChart.Styles.Points = CType(GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series(12), Steema.TeeChart.Styles.Points)
            With SeriePoints
                .ColorEach = True
                .Pointer.Color = GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).SymColor(Itype, Icurv)

                .Pointer.Pen.Transparency = 0
                .Pointer.Pen.Color = GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).SymColor(Itype, Icurv)
                ' Stored styles above 6 are shifted down by 7, so a stored style of 9 gives
                ' pointer style 2.
                If GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).SymStyle(Itype, Icurv) <= 6 Then
                    .Pointer.Style = GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).SymStyle(Itype, Icurv)
                Else
                    .Pointer.Style = GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).SymStyle(Itype, Icurv) - 7
                End If

                ' A size of 0 or less keeps the pointer's current size.
                If GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).SymSize(Itype, Icurv) > 0 Then
                    .Pointer.VertSize = GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).SymSize(Itype, Icurv)
                    .Pointer.HorizSize = GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).SymSize(Itype, Icurv)
                End If

                .Clear()     ' nettoyage de la scrie et des points 
                GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series(12) = SeriePoints
            End With
            ' Runs after Clear, so the corrected points are refilled into an empty series.
            GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).Actualise_EditPoints_Cor()
        End If

    End Sub



    ''' <summary>
    ''' For the "series9" case, picks black when the symbol color is red and red otherwise. It
    ''' restyles series 12 as a Line series only while its line pen is hidden: styles up to 6 get a
    ''' vertical hatch, and higher styles get a horizontal hatch with the style reduced by 7. In
    ''' every "series9" case the series is then cleared and refilled.
    ''' </summary>
    Private Sub Actualise_Tchart_Series_backup_16_aug_2016(ByRef Iserie As Integer, ByRef Itype As Integer, ByRef Icurv As Integer)

        Dim couleur As Color

        GEN_Gestion_Graphs.GEN_Actualise_Tchart_Series(Itype, Icurv, GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex), GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series(Iserie))

        If GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series(Iserie).Tag = "series9" Then

            If GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).SymColor(Itype, Icurv) = Color.Red Then
                couleur = Color.Black
            Else
                couleur = Color.Red
            End If

            With CType(GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series(12), Steema.TeeChart.Styles.Line)
                If .LinePen.Visible = False Then
                    If GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).SymStyle(Itype, Icurv) <= 6 Then
                        .Pointer.Brush.Style = Drawing2D.HatchStyle.Vertical
                        .Pointer.Style = GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).SymStyle(Itype, Icurv)
                    Else
                        .Pointer.Color = couleur
                        .Pointer.Brush.Style = Drawing2D.HatchStyle.Horizontal
                        .Pointer.Style = GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).SymStyle(Itype, Icurv) - 7
                    End If

                    If GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).SymSize(Itype, Icurv) > 0 Then
                        .Pointer.VertSize = GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).SymSize(Itype, Icurv)
                        .Pointer.HorizSize = GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).SymSize(Itype, Icurv)
                    End If
                    .Pointer.Color = couleur
                End If

                .Clear()     ' nettoyage de la scrie et des points 
            End With
            GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).Actualise_EditPoints_Cor()
        End If


    End Sub


    ''' <summary>
    ''' Publishes this form's index and selected tab to the shared navigation state and clears the
    ''' table. Flag_ModifGraph_TeeChart is raised only for the duration of Select_Moteur, and the
    ''' form is then reactivated.
    ''' </summary>
    Private Sub Lance_Actualisation()

        GEN_Definitions.Indice = frmIndex
        GEN_Defaut.Navigation.SStab = SSTab1.SelectedIndex
        GEN_Defaut.Navigation.Flag_DisplayGraph = True
        GEN_Gestion_Table.GEN_Efface_Table()
        GEN_Defaut.Navigation.Feuille_Focus = 17
        GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_EditPoints) = True
        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = True
        GEN_Selection_FULL.Select_Moteur()
        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False
        Me.Activate()

    End Sub

    ''' <summary>
    ''' Graph_PrintPreview is raised only around GEN_Lance_Graph_EditPoints, so that launch runs in
    ''' preview mode and later ones do not.
    ''' </summary>
    Private Sub Print_Graph()

        GEN_Defaut.GEN_Info.Graph_PrintPreview = True
        GEN_Definitions.Indice = frmIndex
        GEN_Defaut.Navigation.SStab = SSTab1.SelectedIndex
        GEN_Defaut.Navigation.Flag_DisplayGraph = True
        GEN_Gestion_Graphs.GEN_Lance_Graph_EditPoints()

        GEN_Defaut.GEN_Info.Graph_PrintPreview = False

    End Sub

    ''' <summary>
    ''' Acts only when a CheckBox has focus. Each _P/_L checkbox pair maps to one series index from
    ''' 8 to 11, and the curve list row tracking that index is selected. An unrecognised name leaves
    ''' IserieP at 0, which no tracked index set in this file can equal, so only the Update runs.
    ''' </summary>
    Private Sub Select_ListTchart_Indice()

        Dim Imax As Integer
        Dim IserieP As Integer
        Dim i As Integer
        If TypeOf (Me.ActiveControl) Is CheckBox Then
            Imax = GEN_Defaut.frmVAR_Graph_EditPoints(frmIndex).TChart.Series.Groups(0).Series.Count - 1
            With GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex)
                IserieP = 0
                Select Case Me.ActiveControl.Name
                    Case "checkDataPoints_P", "checkDataPoints_L"
                        IserieP = 8
                    Case "checkeditPoints_Cor_P", "checkeditPoints_Cor_L"
                        IserieP = 9
                    Case "checkeditPoints_P", "checkeditPoints_L"
                        IserieP = 10
                    Case "checkAnalytical_P", "checkAnalytical_L"
                        IserieP = 11
                End Select
                For i = 0 To Imax
                    If tChartSeriesIndex(i) = IserieP Then
                        tChartCurveList.SelectedIndex = i
                        Exit For
                    End If
                Next i
                tChartCurveList.Update()
            End With
        End If

    End Sub


    ''' <summary>
    ''' Does nothing while a frame refresh is running. Otherwise it marks the data modified and
    ''' validates the selected tab; tab 3 has no validation step.
    ''' </summary>
    Public Sub Validate_Renamed()

        Dim Flag_Actualise As Boolean

        Flag_Actualise = False

        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub

        GEN_Defaut.Navigation.Modif = True

        Select Case SSTab1.SelectedIndex
            Case 0
                Call Validate_curves()
            Case 1
                Call Validate_axes()
            Case 2
                Call Validate_General()
            Case 3

            Case 4
                Call Validate_Table()

        End Select

    End Sub


    ''' <summary>
    ''' Stores the axis exchange choice, validates both axes and the grid width, then refreshes the
    ''' format and frames and relaunches the graph. Any error jumps to Gest_Erreur, which reports it
    ''' and skips the refresh; values already stored before the error are kept.
    ''' </summary>
    Private Sub Validate_axes()

        Dim i As Integer
        Dim Flag_Error As Boolean

        Flag_Error = False
        '----------------
        ' Tab Graph 
        '----------------
        On Error GoTo Gest_Erreur

        GEN_Defaut.Navigation.Modif = True

        If CheckEchangeAxe.CheckState = CheckState.Checked Then
            GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).AxesAssociation = "X_Left_Y_Bot"
        Else
            GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).AxesAssociation = ""
        End If

        For i = 0 To 1
            Validate_AxisProperties(i, frmIndex)
        Next i

        ' Non-numeric or empty text raises a type mismatch here, which lands in the generic
        ' message. Decimal text is rounded, so "2.5" stores 2.
        GEN_Defaut.VAR_DisplayGraph_EditPoints(frmIndex).GridWidth = CInt(txtGridWidth.Text)     ' validation grid width

        Actualise_Format()

        Actualise_Frames()
        Lance_Actualisation()
        ' Skips the error handler when every step succeeded.
        GoTo commun
        '------------------------------
        ' gestion des erreur
        '------------------------------
Gest_Erreur:

        ' Error 513 gets the units message; every other error number gets the generic one.
        If Err.Number = 513 Then
            MsgBox("error in  units")
        Else
            MsgBox("error: missing or non numeric data")
        End If
        '--------------------------
        ' routine commune
        '--------------------------
commun:
    End Sub


End Class
