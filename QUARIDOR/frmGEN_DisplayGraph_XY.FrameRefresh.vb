' Fills the graph-settings form's controls from the shared graph settings in GEN_Defaut for the
' window numbered frmIndex, and in one method copies control values back. Actualise_Frames is the
' entry point: it selects the saved tab, sets InitDate, then refreshes the curve, curve-property,
' general, axis, export and table panels in that order. Each of these routines raises
' GEN_Defaut.Navigation.Flag_ActualiseFrames at its start and lowers it at its end. Single-axis
' settings come from VAR_DisplayGraph_XY(frmIndex), while graphs with more than one Y axis also
' use DisplayGraph_MultiAxes(iMultiAxes), whose axis slots start at 1. Several fills replace zero
' or empty settings with defaults and store those defaults back into the shared settings.
' Actualise_Format works the other way, copying axis format text from the AxisProperties entries
' into the settings.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Steema.TeeChart
Imports Steema.TeeChart.Styles
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic.PowerPacks
Partial Friend Class frmGEN_DisplayGraph_XY
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reads the style of the selected chart series straight from the TeeChart Line series and puts
    ''' it into the first CurveProperties entry, rather than reading the stored settings as
    ''' Actualise_CurveProperties does.
    ''' </summary>
    Private Sub Actualise_CurveProperties_2016_09_07()


        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        Actualise_Series_tChartIndice()

        Dim iSerie As Integer
        ' With nothing selected in the curve list, the first mapped series is used, so
        ' tChartSeriesIndex must hold at least one entry.
        If tChartCurveList.SelectedIndex < 0 Then
            iSerie = tChartSeriesIndex(0)
        Else
            iSerie = tChartSeriesIndex(tChartCurveList.SelectedIndex)
        End If
        Dim S As Line = GEN_Defaut.frmVar_Graph_XY(frmIndex).TChart.Series(iSerie)

        With S
            ' Symbol style is taken as is when the pointer brush is vertically hatched or the
            ' pointer style lies past DownTriangle. A horizontally hatched brush with a lower
            ' style shifts the value by 7, so a style value of 2 becomes 9. With any other brush
            ' and a low style, symstyle keeps its previous value.
            If .Pointer.Brush.Style = HatchStyle.Vertical Or .Pointer.Style > PointerStyles.DownTriangle Then
                Me.CurveProperties(0).symstyle = .Pointer.Style
            ElseIf .Pointer.Brush.Style = HatchStyle.Horizontal Then
                Me.CurveProperties(0).symstyle = .Pointer.Style + 7
            End If

            Me.CurveProperties(0).SymSize = .Pointer.VertSize
            Me.CurveProperties(0).LineStyle = .LinePen.Style
            Me.CurveProperties(0).LineSize = .LinePen.Width
            Me.CurveProperties(0).SymColor = .Pointer.Color
            Me.CurveProperties(0).LineColor = .LinePen.Color
        End With

        GEN_Defaut.Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' Finds which stored curve the selected chart series stands for by parsing its Tag, then loads
    ''' that curve's symbol and line settings into the first CurveProperties entry.
    ''' </summary>
    Private Sub Actualise_CurveProperties()
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        Actualise_Series_tChartIndice()

        Dim iSerie As Integer
        If tChartCurveList.SelectedIndex < 0 Then
            iSerie = tChartSeriesIndex(0)
        Else
            iSerie = tChartSeriesIndex(tChartCurveList.SelectedIndex)
        End If

        Dim i As Integer
        Dim iCurve As Integer

        ' A Tag containing an underscore carries the sub-index after the underscore. In that case
        ' iSerie remains the chart position, so the store read below depends on where the series
        ' sits in the chart.
        If InStr(GEN_Defaut.frmVar_Graph_XY(frmIndex).TChart.Series(iSerie).Tag, "_") > 0 Then
            i = InStr(GEN_Defaut.frmVar_Graph_XY(frmIndex).TChart.Series(iSerie).Tag, "_")
            ' Under Option Strict Off the text after the underscore is converted to an Integer, so
            ' "x_2" gives i = 2, and a non-numeric suffix raises a conversion error.
            i = Mid(GEN_Defaut.frmVar_Graph_XY(frmIndex).TChart.Series(iSerie).Tag, i + 1)
            iCurve = 0
        Else

            ' Other Tags are read as "series" followed by a number, with the word removed
            ' regardless of case. For example, "Series13" gives 13.
            iSerie = CInt(Replace(GEN_Defaut.frmVar_Graph_XY(frmIndex).TChart.Series(iSerie).Tag, "series", "", 1, -1, CompareMethod.Text))

            ' Numbers 6 to 20 fall into five groups of three: iCurve is the group and i is the
            ' position within it. For example, 13 gives iCurve 2 and i 1.
            Select Case iSerie
                Case 6 To 8
                    iCurve = 0
                    i = iSerie - 6
                Case 9 To 11
                    iCurve = 1
                    i = iSerie - 9
                Case 12 To 14
                    iCurve = 2
                    i = iSerie - 12
                Case 15 To 17
                    iCurve = 3
                    i = iSerie - 15
                Case 18 To 20
                    iCurve = 4
                    i = iSerie - 18

                ' Tag numbers outside 6..20 end the routine here without touching CurveProperties.
                Case Else
                    Exit Sub
            End Select
        End If


        ' Numbered Tags always leave iSerie between 6 and 20, so the multi-axes store is read only
        ' for underscore Tags on chart series at position 21 or higher.
        If iSerie < 21 Then
            With GEN_Defaut.VAR_DisplayGraph_XY(frmIndex)

                Me.CurveProperties(0).SymColor = .SymColor(iCurve, i)
                Me.CurveProperties(0).SymSize = .SymSize(iCurve, i)
                Me.CurveProperties(0).symstyle = .SymStyle(iCurve, i)

                Me.CurveProperties(0).LineColor = .LineColor(iCurve, i)
                Me.CurveProperties(0).LineSize = .LineSize(iCurve, i)
                Me.CurveProperties(0).LineStyle = .LineStyle(iCurve, i)

            End With
        Else
            With GEN_Defaut.DisplayGraph_MultiAxes(iMultiAxes)

                Me.CurveProperties(0).SymColor = .SymColor(iCurve, i)
                Me.CurveProperties(0).SymSize = .SymSize(iCurve, i)
                Me.CurveProperties(0).symstyle = .SymStyle(iCurve, i)

                Me.CurveProperties(0).LineColor = .LineColor(iCurve, i)
                Me.CurveProperties(0).LineSize = .LineSize(iCurve, i)
                Me.CurveProperties(0).LineStyle = .LineStyle(iCurve, i)

            End With
        End If

        GEN_Defaut.Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' Copies the increment, minimum and maximum format text from the axis controls into the
    ''' settings. AxisProperties(0) feeds the X fields and AxisProperties(1) feeds the Y fields.
    ''' </summary>
    Public Sub Actualise_Format()

        Dim i As Integer

        With GEN_Defaut.VAR_DisplayGraph_XY(frmIndex)

            .IncrementX_F = Me.AxisProperties(0).txtIncrementF

            .MinX_F = Me.AxisProperties(0).txtMinF

            .MaxX_F = Me.AxisProperties(0).txtMaxF

            .IncrementY_F = Me.AxisProperties(1).txtIncrementF

            .MinY_F = Me.AxisProperties(1).txtMinF
            .MaxY_F = Me.AxisProperties(1).txtMaxF

            ' With several Y axes, AxisProperties(1) also fills multi-axes slot 1, and each
            ' further entry i up to NbAxesY fills slot i.
            If .NbAxesY > 1 Then
                Dim j As Integer
                i = 1
                GEN_Defaut.DisplayGraph_MultiAxes(iMultiAxes).Increment_F(i) = Me.AxisProperties(i).txtIncrementF
                GEN_Defaut.DisplayGraph_MultiAxes(iMultiAxes).Min_F(i) = Me.AxisProperties(i).txtMinF
                GEN_Defaut.DisplayGraph_MultiAxes(iMultiAxes).Max_F(i) = Me.AxisProperties(i).txtMaxF

                j = .NbAxesY
                For i = 2 To j
                    With GEN_Defaut.DisplayGraph_MultiAxes(iMultiAxes)


                        .Increment_F(i) = Me.AxisProperties(i).txtIncrementF

                        .Min_F(i) = Me.AxisProperties(i).txtMinF
                        .Max_F(i) = Me.AxisProperties(i).txtMaxF

                    End With
                Next
            End If
        End With

    End Sub

    ''' <summary>
    ''' Public entry that refreshes every panel of the form from the current settings.
    ''' </summary>
    Public Sub Actualise_Frames()

        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        ' Saved tab numbers of 5 or more leave the current tab selected.
        If GEN_Defaut.Navigation.SStab < 5 Then
            SSTab1.SelectedIndex = GEN_Defaut.Navigation.SStab
        End If

        ' Because of Option Compare Text, a unit of "Date" also matches here. Date units use the
        ' experiment date as an OLE Automation number, and all other units use 0.
        If GEN_Defaut.VAR_InfoGraph_XY(frmIndex).UnitX = "date" Then
            InitDate = GEN_Defaut.GEN_Info.Date_Experiment.ToOADate
        Else
            InitDate = 0
        End If

        ' Each helper below lowers the flag on return. The final line of this routine lowers it
        ' once more after the last helper.
        Actualise_Frames_Curves()

        Actualise_CurveProperties()

        Actualise_Frames_General()

        Actualise_Frames_Axes()

        Actualise_Frames_Export()

        Actualise_Frames_Table()

        GEN_Defaut.Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' Sets the grid-style option, the axis-swap checkbox and each axis panel.
    ''' </summary>
    Private Sub Actualise_Frames_Axes()

        ' Errors in any statement below are ignored and execution continues with the next
        ' statement, including inside the axis-property loop.
        On Error Resume Next

        Dim NbAxesY As Integer
        Dim ShiftAxes As Integer
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        ' A grid type other than Dot, Dash or Solid leaves all three options unchanged.
        Select Case GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).GridType
            Case DashStyle.Dot
                optionDot.Checked = True

            Case DashStyle.Dash
                optionDash.Checked = True

            Case DashStyle.Solid
                optionSolid.Checked = True

        End Select

        With GEN_Defaut.VAR_DisplayGraph_XY(frmIndex)


            CheckEchangeAxe.Enabled = True
            CheckEchangeAxe.Text = "X : left axis, Y : bottom axis"
            ' The swap box is checked only when the association is exactly "X_Left_Y_Bot",
            ' compared without regard to case.
            CheckEchangeAxe.CheckState = -CShort(.AxesAssociation = "X_Left_Y_Bot")

            ' Any of these conditions disables swapping, and the last condition that matches sets
            ' the text. Multiple Y axes always disable it.
            If .NbAxesY > 1 Then
                CheckEchangeAxe.Text = "Axes swap not enabled"
                CheckEchangeAxe.Enabled = False
            End If
            ' In DAQ or darcypress graphs, and in the DarcyCap sub-category, swapping is also
            ' disabled when this window is the one DAQ_Misc.Anot points to and block times are on.
            Select Case GEN_Defaut.GEN_Info.Categorie
                Case "DAQ", "darcypress"

                    If DAQ_Misc.Anot.Indice = frmIndex And .BlocTimes = True Then
                        CheckEchangeAxe.Text = "Axes swap not enabled"
                        CheckEchangeAxe.Enabled = False
                    End If

            End Select
            Select Case GEN_Defaut.GEN_Info.SousCategorie
                Case "DarcyCap"

                    If DAQ_Misc.Anot.Indice = frmIndex And .BlocTimes = True Then
                        CheckEchangeAxe.Text = "Axes swap not enabled"
                        CheckEchangeAxe.Enabled = False
                    End If

            End Select
        End With

        NbAxesY = SSTabAxeY.TabPages.Count
        ' The loop bound is inclusive, so three Y tabs give calls for indexes 0 to 3, one more
        ' call than there are tabs.
        For ShiftAxes = 0 To NbAxesY
            Actualise_AxisProperties(ShiftAxes, frmIndex)
        Next

        GEN_Defaut.Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' Sets the curve option checkboxes and, for each curve family, which curves are shown and
    ''' whether points or lines are drawn.
    ''' </summary>
    Private Sub Actualise_Frames_Curves()


        Dim s As Integer
        Dim i As Integer
        Dim objControl As Object

        Dim ipos As Integer

        Dim TableauBooleen(2) As Boolean

        GEN_Defaut.Navigation.Flag_ActualiseFrames = True


        With GEN_Defaut.VAR_DisplayGraph_XY(frmIndex)

            ' The full-window option is hidden while more than one Y axis is in use, and its
            ' stored value is then not shown.
            If .NbAxesY > 1 Then
                checkFullWindow.Visible = False
            Else
                checkFullWindow.Visible = True
                ' -CInt turns True (-1) into 1, which is Checked.
                checkFullWindow.CheckState = -CInt(.FullWindow)
            End If

            checkOrigine.CheckState = -CInt(.Origine)
            checkKnots.CheckState = -CInt(.knots)

            checkReticule.CheckState = -CInt(.Reticule)
            CheckBlocTimes.CheckState = -CInt(.BlocTimes)
            CheckPsensors.CheckState = -CInt(.Psensors)

            lblCurve(0).Text = .LabelCurve_1
            lblCurve(1).Text = .LabelCurve_2
            lblCurve(2).Text = .LabelCurve_3

            checkMemory.CheckState = -CInt(.Memory)

            checkAnalytical_LogScale.CheckState = -CInt(.Analytical_LogScale)
            txtNbPoints.Text = .Analytical_NbPoints

        End With
        ' With a single Y axis, every CurvesDisplay control in frameCurves_GEN is matched to a
        ' curve family by its Tag.
        If GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).NbAxesY <= 1 Then

            With GEN_Defaut.VAR_DisplayGraph_XY(frmIndex)

                For Each objControl In frameCurves_GEN.Controls

                    If TypeOf objControl Is CurvesDisplay Then

                        ' Each recognised Tag assigns all three flags and ipos, so values from the
                        ' previous control never carry over.
                        Select Case objControl.Tag
                            Case "Editpoints"
                                TableauBooleen(0) = .EditPoints_Renamed
                                TableauBooleen(1) = .Editpoints_Ref
                                TableauBooleen(2) = .Editpoints_NonRef
                                ipos = .Editpoints_CodeLP

                            Case "Analytical"
                                TableauBooleen(0) = .Analytical
                                TableauBooleen(1) = .Analytical_Ref
                                TableauBooleen(2) = .Analytical_NonRef

                                ipos = .Analytical_CodeLP
                            Case "Simulation"
                                TableauBooleen(0) = .Simulation
                                TableauBooleen(1) = .Simulation_Ref
                                TableauBooleen(2) = .Simulation_NonRef

                                ipos = .Simulation_CodeLP
                            Case "CurveBackUp"
                                TableauBooleen(0) = .CurveBackUp
                                TableauBooleen(1) = .CurveBackUp_Ref
                                TableauBooleen(2) = .CurveBackUp_NonRef

                                ipos = .CurveBackUp_CodeLP
                            Case "Optimized"
                                TableauBooleen(0) = .Optimized
                                TableauBooleen(1) = .Optimized_Ref
                                TableauBooleen(2) = .Optimized_NonRef

                                ipos = .Optimized_CodeLP

                            ' Controls with any other Tag are skipped.
                            Case Else
                                GoTo boucle
                        End Select


                        ' The CodeLP value decides the drawing mode: 1 draws points only, 2 draws
                        ' lines only, 3 draws both, and 0 draws neither.
                        For s = 0 To 2
                            objControl.DisplayCurve(CShort(s)) = -CShort(TableauBooleen(s))
                            objControl.DisplayPts = -CInt(ipos = 1 Or ipos = 3)
                            objControl.DisplayLine = -CInt(ipos >= 2)
                        Next s

                    End If
boucle:
                Next objControl


            End With
        Else
            ' With several Y axes, display control i shows multi-axes slot i + 1. Only the first
            ' curve flag and the point and line mode are set, from the Editpoints values.
            With GEN_Defaut.DisplayGraph_MultiAxes(iMultiAxes)


                For i = 0 To GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).NbAxesY - 1

                    CurvesDisplay(i)(0) = -CShort(.EditPoints_Renamed(i + 1))
                    CurvesDisplay(i).Caption = .Caption(i + 1)
                    CurvesDisplay(i).DisplayPts = -CInt(.Editpoints_CodeLP(i + 1) = 1 Or .Editpoints_CodeLP(i + 1) = 3)
                    CurvesDisplay(i).DisplayLine = -CInt(.Editpoints_CodeLP(i + 1) >= 2)


                Next

            End With

        End If


        GEN_Defaut.Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' Resets the export format to metafile and loads the image-file export options from the
    ''' general settings.
    ''' </summary>
    Private Sub Actualise_Frames_Export()

        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        ' The export choice is forced to metafile on every refresh, whatever was selected before.
        OptionBitmap.Checked = False
        OptionMetafile.Checked = True
        OptionJPEG.Checked = False

        ' A file type other than "JPEG", "emf" or "bmp" leaves these options unchanged.
        Select Case GEN_Defaut.GEN_Info.GraphExport_File_Type

            Case "JPEG"
                optionJPEG_JPEG.Checked = True

            Case "emf"
                optionJPEG_Metafile.Checked = True

            Case "bmp"
                optionJPEG_bitmap.Checked = True

        End Select

        ' A stored quality outside the scroll bar's Minimum to Maximum range makes this assignment
        ' throw, and this routine has no error handler.
        HScroll_JPEG.Value = GEN_Defaut.GEN_Info.GraphExport_JPEG_Quality
        ' Str adds a leading space before a positive number, so a quality of 75 displays as "
        ' 75%".
        lblQuality.Text = CStr(Str(HScroll_JPEG.Value)) & "%"

        If GEN_Defaut.GEN_Info.GraphExport_JPEG_Speed Then
            checkJPEG_Speed.CheckState = CheckState.Checked
        Else
            checkJPEG_Speed.CheckState = CheckState.Unchecked
        End If

        If GEN_Defaut.GEN_Info.GraphExport_JPEG_Gray Then
            checkJPEG_Gray.CheckState = CheckState.Checked
        Else
            checkJPEG_Gray.CheckState = CheckState.Unchecked
        End If

        txtJPEG_SizeH.Text = GEN_Defaut.GEN_Info.GraphExport_JPEG_SizeH
        txtJPEG_SizeV.Text = GEN_Defaut.GEN_Info.GraphExport_JPEG_SizeV

        Select Case GEN_Defaut.GEN_Info.GraphExport_JPEG_Proportional

            Case "fixed_HV"
                optionJPEG_HV.Checked = True

            Case "prop_H"
                optionJPEG_PropH.Checked = True

            Case "prop_V"
                optionJPEG_PropV.Checked = True

        End Select

        lblFile_Size.Text = CStr(GEN_Defaut.GEN_Info.GraphExport_FileSize) & " bytes"

        GEN_Defaut.Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' Loads the axis labels, margins, colours, gradient, fonts and titles into the General panel,
    ''' filling in defaults for unset values.
    ''' </summary>
    Private Sub Actualise_Frames_General()

        Dim i As Integer
        Dim X As Integer
        Dim Y As Integer
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        With GEN_Defaut.VAR_DisplayGraph_XY(frmIndex)

            ' Any association other than "X_Left_Y_Bot" gives X = 0 and Y = 1. Label 0 then reads
            ' "bottom" and label 1 reads "left", and the swapped association reverses them.
            Select Case .AxesAssociation
                Case "X_Left_Y_Bot"
                    X = 1
                    Y = 0
                Case Else
                    X = 0
                    Y = 1
            End Select


            LabelTitreAxes(X).Text = "bottom"
            LabelTitreAxes(Y).Text = "left"


            ' Each distance label takes its wording from the axis label with the same index, for
            ' example "distance from bottom axis".
            For i = 0 To 1
                LabelDistanceAxe(i).Text = "distance from " & LabelTitreAxes(i).Text & " axis"
            Next

            checkXunitInCaption.Text = LabelTitreAxes(X).Text & "  axis unit in caption"
            checkYunitInCaption.Text = LabelTitreAxes(Y).Text & "  axis unit in caption"

            ' A margin of zero is treated as unset: it is replaced by 6 and stored, so zero never
            ' reaches the scroll bars from this routine.
            If .MarginTop = 0 Then .MarginTop = 6
            If .MarginBottom = 0 Then .MarginBottom = 6
            If .MarginRight = 0 Then .MarginRight = 6
            If .MarginLeft = 0 Then .MarginLeft = 6

            VScroll3.Value = .MarginTop
            ' The bottom and right scroll bars are inverted, showing 38 minus the margin, so a
            ' margin of 6 appears as 32.
            VScroll4.Value = 38 - .MarginBottom
            HScroll3.Value = .MarginLeft
            HScroll4.Value = 38 - .MarginRight

            txtPanelColor.BackColor = .PanelColor
            If .PanelBorder Then
                checkPanelBorder.CheckState = CheckState.Checked
            Else
                checkPanelBorder.CheckState = CheckState.Unchecked
            End If

            txtBackColor.BackColor = .BackColor

            If .Back_Transparent Then
                CheckNoBackColor.CheckState = CheckState.Checked
            Else
                CheckNoBackColor.CheckState = CheckState.Unchecked
            End If

            txtGradient_StartColor.BackColor = .Gradient_StartColor
            If .Gradient Then
                checkGradient.CheckState = CheckState.Checked
            Else
                checkGradient.CheckState = CheckState.Unchecked
            End If

            txtGradient_EndColor.BackColor = .Gradient_EndColor
            ' The gradient direction is used directly as an index into the OptionGradient array,
            ' so it must be a valid option index.
            OptionGradient(.Gradient_Direction).Checked = True

            ' An empty font name, a zero font size or an empty colour is replaced with Arial, 12
            ' or black and stored. Each title box then gets a new Font built from these values.
            If .FontName = "" Then .FontName = "arial"
            If .FontSize = 0 Then .FontSize = 12
            If .ForeColor = Color.Empty Then .ForeColor = Color.Black


            Me.txtGraphTitle.Font = New Font(.FontName, .FontSize, .FontStyle)
            Me.txtGraphTitle.ForeColor = .ForeColor


            Me.txtXTitle.Font = New Font(.FontName, .FontSize, .FontStyle)
            Me.txtXTitle.ForeColor = .ForeColor

            Me.txtYTitle.Font = New Font(.FontName, .FontSize, .FontStyle)
            Me.txtYTitle.ForeColor = .ForeColor

            ' A label distance of 0 is stored as 1 before it is given to the scroll bars and shown
            ' with Str.
            If .labelX_size = 0 Then .labelX_size = 1
            If .labelY_size = 0 Then .labelY_size = 1

            HScrollLabelY.Value = .labelY_size
            HScrollLabelX.Value = .labelX_size

            lblDistanceLeftAxis.Text = Str(.labelY_size)
            lblDistanceBottAxis.Text = Str(.labelX_size)

            checkXunitInCaption.CheckState = -CInt(.XunitInCaption)
            checkYunitInCaption.CheckState = -CInt(.YunitInCaption)

        End With

        With GEN_Defaut.VAR_InfoGraph_XY(frmIndex)
            txtGraphTitle.Text = .Title
            txtXTitle.Text = .CaptionX
            txtYTitle.Text = .CaptionY

        End With

        GEN_Defaut.Navigation.Flag_ActualiseFrames = False
    End Sub

    ''' <summary>
    ''' Loads the table options and decides whether the Z column frame and its unit list are shown.
    ''' </summary>
    Private Sub Actualise_Frames_Table()

        Dim Flag_Table_Z As Boolean


        GEN_Defaut.Navigation.Flag_ActualiseFrames = True
        With GEN_Defaut.VAR_DisplayGraph_XY(frmIndex)

            checkTable.CheckState = -CInt(.Table_Visible)

            ' The "0.000" default only fills the text box and is not stored in the settings.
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

            ' For windows 2, 3, 4 and 79, the warning stays visible unless both the X and Y
            ' formats contain "E", matched in either case. For example, "0.000E+00" with "0.000"
            ' still shows it. Both branches place the warning 1 unit below FrameXY.
            If frmIndex = 2 Or frmIndex = 3 Or frmIndex = 4 Or frmIndex = 79 Then
                If InStr(txtXFormat_Table.Text, "E") = 0 Or InStr(txtYFormat_Table.Text, "E") = 0 Then
                    frmWarningScientificNotation.Visible = True
                    frmWarningScientificNotation.Top = Me.FrameXY.Top + Me.FrameXY.Height + 1
                Else
                    frmWarningScientificNotation.Visible = False
                    frmWarningScientificNotation.Top = Me.FrameXY.Top + Me.FrameXY.Height + 1
                End If
            End If


            Flag_Table_Z = False

            ' With several Y axes the Z frame is always hidden.
            If .NbAxesY > 1 Then
            Else
                ' A Z column is needed when the Editpoints, Simulation or CurveBackUp family is
                ' drawn (CodeLP not 0), has at least two curves, and has any of its three curve
                ' flags set. The Analytical and Optimized families are not considered.
                If .Editpoints_CodeLP <> 0 Then
                    If GEN_Defaut.VAR_GraphData(frmIndex).EditPoints_NbCurves >= 2 Then
                        If .EditPoints_Renamed Then Flag_Table_Z = True
                        If .Editpoints_Ref Then Flag_Table_Z = True
                        If .Editpoints_NonRef Then Flag_Table_Z = True
                    End If
                End If
                If .Simulation_CodeLP <> 0 Then
                    If GEN_Defaut.VAR_GraphData(frmIndex).Simulation_NbCurves >= 2 Then
                        If .Simulation Then Flag_Table_Z = True
                        If .Simulation_Ref Then Flag_Table_Z = True
                        If .Simulation_NonRef Then Flag_Table_Z = True
                    End If
                End If

                If .CurveBackUp_CodeLP <> 0 Then
                    If GEN_Defaut.VAR_GraphData(frmIndex).CurveBackUp_NbCurves >= 2 Then
                        If .CurveBackUp Then Flag_Table_Z = True
                        If .CurveBackUp_Ref Then Flag_Table_Z = True
                        If .CurveBackUp_NonRef Then Flag_Table_Z = True
                    End If
                End If

            End If
        End With


        With GEN_Defaut.VAR_InfoGraph_XY(frmIndex)
            Frame_Z.Visible = Flag_Table_Z
            If Flag_Table_Z Then


                If GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).TableFormat_Z = "" Then
                    txtZFormat_Table.Text = "0.000"
                Else
                    txtZFormat_Table.Text = GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).TableFormat_Z
                End If

                ' The label reads "Z" when no unit type is set, and shows the type otherwise.
                If .UnitZ_Type = "" Or .UnitZ_Type = "none" Then
                    lblZ(1).Text = "Z"
                Else
                    lblZ(1).Text = .UnitZ_Type
                End If
                cboUnitZ.Enabled = True

                ' An empty type is stored as "none" before the combo is filled, so the list is
                ' disabled and GEN_Combo_Unit receives "none" for both cases.
                If .UnitZ_Type = "" Then .UnitZ_Type = "none"
                If .UnitZ_Type = "none" Then cboUnitZ.Enabled = False


                GEN_Combos.GEN_Combo_Unit(cboUnitZ, .UnitZ_Type)

                ' An empty unit takes the first entry of the just-filled list, so the list needs
                ' at least one item. The legacy values "0.00" and "tour/min" are stored as "frac."
                ' and "rpm" before the unit is displayed.
                If .UnitZ = "" Then .UnitZ = cboUnitZ.Items(0)
                If .UnitZ = "0.00" Then .UnitZ = "frac."

                If .UnitZ = "tour/min" Then .UnitZ = "rpm"

                cboUnitZ.Text = .UnitZ

            End If
        End With
        GEN_Defaut.Navigation.Flag_ActualiseFrames = False


    End Sub


End Class
