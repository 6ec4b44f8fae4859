' Event handlers for the settings form of one XY graph window, plus a routine that fills an axis
' editor from stored settings. Most handlers read a control, write the value into the window's
' settings record VAR_DisplayGraph_XY(frmIndex) (or the multi-axis record
' DisplayGraph_MultiAxes(iMultiAxes)), then call Lance_Actualisation to redraw. The handlers first
' return when Navigation.Flag_ActualiseFrames is set, and several also return on
' Navigation.Flag_Initialization. This keeps change events raised while the form fills its own
' controls from writing those values back. Navigation.SStab carries the selected tab across SSTab1
' and SSTabAxeY. Actualise_AxisProperties works in the opposite direction, pushing stored axis
' settings into the AxisProperties controls in display units.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmGEN_DisplayGraph_XY
    Inherits System.Windows.Forms.Form
#Region " Proprietes technologie QUARIDOR "

    ''' <summary>
    ''' Read by CommandCopy_Click: when checked, clipboard export uses the "jpeg" type.
    ''' </summary>
    Public WithEvents OptionJPEG As System.Windows.Forms.RadioButton

#End Region

#Region "EVENT ACTIONS/GENERAL"

    ''' <summary>
    ''' Validate_General runs first so edits still pending in the General controls are committed
    ''' before the defaults are loaded over them.
    ''' </summary>
    Private Sub cmdLoadDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadDefault.Click

        Validate_General()

        ' For stored versions below 7, GEN_Info.Version is raised to 8 only for the duration of
        ' GENOpen_Preferences and then restored. Anything that call reads from the version sees 8,
        ' while the stored version stays unchanged afterwards.
        If GEN_Info.Version < 7 Then
            'Conversion attribues graph v3 vers v7
            Dim VersionTemp As Integer
            VersionTemp = GEN_Info.Version
            GEN_Info.Version = 8
            GENOpen_Preferences()
            GEN_Info.Version = CShort(VersionTemp)

        Else
            GENOpen_Preferences()

        End If
        'Rechargement memoire tampon
        Copy_Graph_Properties(GEN_DisplayGraph_Sauvegarde, VAR_DisplayGraph_XY(frmIndex))
        Copy_Graph_Properties(VAR_DisplayGraph_XY(frmIndex), GEN_DisplayGraph_Sauvegarde_XY)
        ' The graph is forced visible with series flagged. Actualise_Frames then refills the
        ' controls, Lance_Actualisation redraws, and the graph window refreshes its series from
        ' the new record.
        Flag_Series = True
        VAR_DisplayGraph_XY(frmIndex).Visible = True
        Actualise_Frames()
        Lance_Actualisation()
        frmVAR_Graph_XY(frmIndex).Actualise_Series_Properties()

    End Sub

    ''' <summary>
    ''' The font dialog is seeded from the record's title font and colour. A cancel leaves the
    ''' record untouched and falls through to fin. Any runtime error also jumps to fin, for example
    ''' when the stored name or size cannot build a Font. The dialog is disposed on each exit path;
    ''' Exit Sub after the OK branch stops a second Dispose.
    ''' </summary>
    Private Sub cmdFontsTitle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFontsTitle.Click
        On Error GoTo fin
        With CommonDialog_Font
            .ShowEffects = True
            .Font = New System.Drawing.Font(VAR_DisplayGraph_XY(frmIndex).FontName, CSng(VAR_DisplayGraph_XY(frmIndex).FontSize), VAR_DisplayGraph_XY(frmIndex).FontStyle)
            .Color = VAR_DisplayGraph_XY(frmIndex).ForeColor
            'Affiche la fenetre de dialogue pour les polices de caracteres
            If .ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                'Echec !!!!!
            Else
                'Propriétés des Séries
                VAR_DisplayGraph_XY(frmIndex).FontName = .Font.Name
                ' FontSize is kept as a whole number, and CInt rounds half to even: 10.5 pt is
                ' stored as 10 and 11.5 pt as 12.
                VAR_DisplayGraph_XY(frmIndex).FontSize = CInt(.Font.Size)
                VAR_DisplayGraph_XY(frmIndex).FontStyle = .Font.Style
                VAR_DisplayGraph_XY(frmIndex).ForeColor = .Color
                Lance_Actualisation()
                Actualise_Frames_General()
                CommonDialog_Font.Dispose()
                Exit Sub
            End If
        End With
        'message d'erreur
fin:    CommonDialog_Font.Dispose()
    End Sub

    ''' <summary>
    ''' The scroll value becomes the left margin as is; the guard stops the value written while the
    ''' form refreshes its controls from being applied again.
    ''' </summary>
    Private Sub Hscroll3_Change(ByVal newScrollValue As Integer)

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        VAR_DisplayGraph_XY(frmIndex).MarginLeft = CShort(newScrollValue)
        Lance_Actualisation()

    End Sub

    Private Sub HScroll4_Change(ByVal newScrollValue As Integer)

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' The right margin runs opposite to the scroll position: value 38 gives margin 0, and
        ' value 32 gives margin 6.
        VAR_DisplayGraph_XY(frmIndex).MarginRight = CShort(38 - newScrollValue)
        Lance_Actualisation()

    End Sub

    Private Sub HScrollLabelX_Change(ByVal newScrollValue As Integer)

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' Str puts a leading space before positive numbers, so 12 is shown as " 12".
        VAR_DisplayGraph_XY(frmIndex).labelX_size = newScrollValue
        lblDistanceBottAxis.Text = Str(newScrollValue)
        Lance_Actualisation()

    End Sub

    Private Sub HScrollLabelY_Change(ByVal newScrollValue As Integer)
        Dim s As Integer

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        VAR_DisplayGraph_XY(frmIndex).labelY_size = newScrollValue
        lblDistanceLeftAxis.Text = Str(newScrollValue)
        'Mise a jour MultiAxes
        If VAR_DisplayGraph_XY(frmIndex).NbAxesY > 1 Then
            For s = 1 To SSTabAxeY.TabPages.Count
                With DisplayGraph_MultiAxes(iMultiAxes)
                    .label_size(s) = newScrollValue
                End With
            Next
        End If
        Lance_Actualisation()

    End Sub

    ''' <summary>
    ''' Grid line style is coded 0 for solid, 1 for dash and 2 for dot. The newly checked button
    ''' stores its code and clears the other two by hand. Those buttons then raise their own
    ''' CheckedChanged with Checked False and stop at the Checked test, so only one redraw happens.
    ''' </summary>
    Private Sub optiondash_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionDash.CheckedChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' Checked is read late-bound on an Object here, which relies on Option Strict being off.
        If eventSender.Checked Then
            If optionDash.Checked Then VAR_DisplayGraph_XY(frmIndex).GridType = 1
            optionDot.Checked = False
            optionSolid.Checked = False
            Lance_Actualisation()

        End If

    End Sub

    Private Sub optionDot_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionDot.CheckedChanged

        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If eventSender.Checked Then
            If optionDot.Checked Then VAR_DisplayGraph_XY(frmIndex).GridType = 2
            optionDash.Checked = False
            optionSolid.Checked = False
            Lance_Actualisation()

        End If

    End Sub

    ''' <summary>
    ''' One handler serves all four gradient buttons. The position getIndex returns for the sender
    ''' is stored directly as Gradient_Direction; for example, _OptionGradient_2 stores 2.
    ''' </summary>
    Private Sub OptionGradient_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionGradient_1.CheckedChanged, _OptionGradient_0.CheckedChanged, _OptionGradient_2.CheckedChanged, _OptionGradient_3.CheckedChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = CShort(getIndex(eventSender))
            If OptionGradient(Index).Checked Then VAR_DisplayGraph_XY(frmIndex).Gradient_Direction = Index
            Lance_Actualisation()
        End If

    End Sub

    Private Sub optionsolid_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionSolid.CheckedChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If optionSolid.Checked Then VAR_DisplayGraph_XY(frmIndex).GridType = 0
            optionDot.Checked = False
            optionDash.Checked = False
            Lance_Actualisation()
        End If

    End Sub

    Private Sub SSTab1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTab1.SelectedIndexChanged

        ' A Static local is initialised only on the first call and keeps its value between calls.
        Static _PreviousTab As Short = CShort(SSTab1.SelectedIndex)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' The selected tab is recorded so SSTab1_Enter can reselect it later, and so
        ' CommandCopy_Click can pass it on.
        Navigation.SStab = SSTab1.SelectedIndex
        _PreviousTab = CShort(SSTab1.SelectedIndex)

    End Sub

    Private Sub SSTab1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTab1.DoubleClick

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Navigation.SStab = SSTab1.SelectedIndex

    End Sub

    Private Sub SSTab1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTab1.Enter

        ' Only values below 5 are restored here. SSTabAxeY_Enter handles values above 5, so a
        ' stored 5 is restored by neither.
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.SStab < 5 Then SSTab1.SelectedIndex = Navigation.SStab

    End Sub

    Private Sub SSTabAxeY_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTabAxeY.SelectedIndexChanged

        Static _PreviousTab As Short = CShort(SSTabAxeY.SelectedIndex)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        _PreviousTab = CShort(SSTabAxeY.SelectedIndex)

    End Sub

    Private Sub SSTabAxeY_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTabAxeY.Enter

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' Values above 5 address Y-axis tabs offset by 5: SStab 7 selects SSTabAxeY tab 2.
        If Navigation.SStab > 5 Then SSTabAxeY.SelectedIndex = Navigation.SStab - 5

    End Sub

    Private Sub txtGraphTitle_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtGraphTitle.Validating

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' Cancel is read before Validate_General and written back unchanged, so this handler never
        ' stops focus from leaving the title box.
        Dim Cancel As Boolean = eventArgs.Cancel
        Validate_General()
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub txtGridWidth_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGridWidth.ValueChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' A change of grid width commits the whole axes section through Validate_axes, not just
        ' the width.
        Validate_axes()

    End Sub

    Private Sub txtNbPoints_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNbPoints.Validating

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' Leaving the point-count box commits the curves section.
        Validate_curves()

    End Sub

    Private Sub txtXFormat_Table_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtXFormat_Table.Validating

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' Leaving either table format box commits the table section through Validate_Table.
        Validate_Table()

    End Sub

    Private Sub txtXTitle_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtXTitle.Validating

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' The X and Y title boxes share Validate_General with the graph title box, but unlike it
        ' they do not touch eventArgs.Cancel.
        Validate_General()

    End Sub

    Private Sub txtYFormat_Table_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtYFormat_Table.Validating

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Table()

    End Sub

    Private Sub txtYTitle_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtYTitle.Validating

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_General()

    End Sub

    Private Sub VScroll3_Change(ByVal newScrollValue As Integer)

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' The top margin follows the scroll value directly.
        VAR_DisplayGraph_XY(frmIndex).MarginTop = CShort(newScrollValue)
        Lance_Actualisation()

    End Sub

    Private Sub VScroll4_Change(ByVal newScrollValue As Integer)

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' The bottom margin is inverted like the right margin: 38 minus the position, so position
        ' 32 gives 6.
        VAR_DisplayGraph_XY(frmIndex).MarginBottom = CShort(38 - newScrollValue)
        Lance_Actualisation()

    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click

        ' The Validate button hands all committing to Validate_Renamed.
        Validate_Renamed()

    End Sub
    Private Sub CommandCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandCopy.Click
        'Export graphe presse papier 

        GEN_Info.GraphExport_Clip = True
        ' The clipboard format comes from whichever of the three buttons is checked. If none is
        ' checked, GraphExport_Clip_Type keeps its earlier value.
        If OptionBitmap.Checked Then GEN_Info.GraphExport_Clip_Type = "bmp"
        If OptionJPEG.Checked Then GEN_Info.GraphExport_Clip_Type = "jpeg"
        If OptionMetafile.Checked Then GEN_Info.GraphExport_Clip_Type = "emf"
        ' Indice and Navigation.SStab are set before Select_Lance_Graph_XY so that it acts on this
        ' window and this tab. GraphExport_Clip is True only while that call and Graph_Export run.
        Indice = frmIndex
        Navigation.SStab = SSTab1.SelectedIndex
        Navigation.Flag_DisplayGraph = True
        Select_Lance_Graph_XY()
        frmVAR_Graph_XY(frmIndex).Graph_Export()
        GEN_Info.GraphExport_Clip = False

    End Sub

    Private Sub cmdMargin_Reset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMargin_Reset.Click

        ' All four margins go back to 6. On the inverted right and bottom scroll bars this matches
        ' position 32.
        VAR_DisplayGraph_XY(frmIndex).MarginLeft = 6
        VAR_DisplayGraph_XY(frmIndex).MarginRight = 6
        VAR_DisplayGraph_XY(frmIndex).MarginBottom = 6
        VAR_DisplayGraph_XY(frmIndex).MarginTop = 6
        Lance_Actualisation()

    End Sub

    Private Sub cmdprint2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdprint2.Click

        Print_Graph()

    End Sub

    Private Sub cmdSaveDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveDefault.Click

        ' Pending General edits are committed and the current record is copied into the default
        ' record before GENSave_Preferences writes the preferences.
        Validate_General()
        Copy_Graph_Properties(GEN_DisplayGraph_Sauvegarde_XY, VAR_DisplayGraph_XY(frmIndex))
        GENSave_Preferences()

    End Sub

#End Region

#Region "EVENT TCHART"

    ''' <summary>
    ''' This and the next five handlers have no Handles clause, so they run only once attached with
    ''' AddHandler. Each finds the sender's position in the CurveProperties array and revalidates
    ''' that entry alone.
    ''' </summary>
    Public Sub CurveProperties_lblLineColorClick(ByVal Sender As Object, ByVal e As System.EventArgs)

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        'Index du curveProperties dans le Tableau
        Dim Index As Short = CShort(findIndexInArray(Sender, CurveProperties))
        Validate_CurveProperties(Index)

    End Sub

    Public Sub CurveProperties_lblSymColorClick(ByVal Sender As Object, ByVal e As System.EventArgs)

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        'Index du curveProperties dans le Tableau
        Dim Index As Short = CShort(findIndexInArray(Sender, CurveProperties))
        Validate_CurveProperties(Index)

    End Sub

    Public Sub CurveProperties_LineSizeValidate(ByVal Sender As Object, ByVal e As System.EventArgs)

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        'Index du curveProperties dans le Tableau
        Dim Index As Short = CShort(findIndexInArray(Sender, CurveProperties))
        Validate_CurveProperties(Index)

    End Sub

    Public Sub CurveProperties_LineStyleClick(ByVal Sender As Object, ByVal e As System.EventArgs)

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        'Index du curveProperties dans le Tableau
        Dim Index As Short = CShort(findIndexInArray(Sender, CurveProperties))
        Validate_CurveProperties(Index)

    End Sub

    Public Sub CurveProperties_SymSizeValidate(ByVal Sender As Object, ByVal e As System.EventArgs)

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        'Index du curveProperties dans le Tableau
        Dim Index As Short = CShort(findIndexInArray(Sender, CurveProperties))
        Validate_CurveProperties(Index)

    End Sub

    Public Sub CurveProperties_SymStyleClick(ByVal Sender As Object, ByVal e As System.EventArgs)

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        'Index du curveProperties dans le Tableau
        Dim Index As Short = CShort(findIndexInArray(Sender, CurveProperties))
        Validate_CurveProperties(Index)

    End Sub

    ''' <summary>
    ''' The curve's new visibility is read into Flag_Series. When the curve is switched on with
    ''' neither its line nor its points shown, the line is turned on so the curve does not stay
    ''' invisible. The matching chart entry is then selected and the curves section committed.
    ''' </summary>
    Sub CurvesDisplay_DisplayCurveClick(ByVal Sender As Object, ByVal e As CurvesDisplay.DisplayCurveClickEventArgs)

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim PropIndex As Short = CShort(findIndexInArray(Sender, CurvesDisplay))
        Dim CurveIndex As Short = e.CurveIndex
        Flag_Series = Me.CurvesDisplay(PropIndex).DisplayCurve(CurveIndex)
        If Flag_Series Then
            ' And does not short-circuit in VB, so both flags are read even when the first test
            ' fails.
            If Me.CurvesDisplay(PropIndex).DisplayLine = 0 And Me.CurvesDisplay(PropIndex).DisplayPts = 0 Then
                Me.CurvesDisplay(PropIndex).DisplayLine = 1
            End If
        End If
        Select_ListTchart_Indice(PropIndex, CurveIndex)
        Validate_curves()

    End Sub

    Sub CurvesDisplay_DisplayLineClick(ByVal Sender As Object, ByVal e As System.EventArgs)

        Dim CurveIndex As Short
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim PropIndex As Short = CShort(findIndexInArray(Sender, CurvesDisplay))
        ' The curve index comes from Var_Nb: 1 gives 0, and 2 or 3 give 1. Any other value leaves
        ' the Short at its default of 0.
        Select Case VAR_DisplayGraph_XY(frmIndex).Var_Nb
            Case 1
                CurveIndex = 0
            Case 2, 3
                CurveIndex = 1
        End Select
        Select_ListTchart_Indice(PropIndex, CurveIndex)
        Validate_curves()

    End Sub

    Sub CurvesDisplay_DisplayPtsClick(ByVal Sender As Object, ByVal e As System.EventArgs)

        Dim CurveIndex As Short
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim PropIndex As Short = CShort(findIndexInArray(Sender, CurvesDisplay))
        ' Same curve-index rule as DisplayLineClick, followed by the same commit through
        ' Validate_curves.
        Select Case VAR_DisplayGraph_XY(frmIndex).Var_Nb
            Case 1
                CurveIndex = 0
            Case 2, 3
                CurveIndex = 1
        End Select
        Select_ListTchart_Indice(PropIndex, CurveIndex)
        Validate_curves()

    End Sub

    Public Sub CurvesDisplay_FrameClick(ByVal Sender As Object, ByVal e As System.EventArgs)

        Dim CurveIndex As Short
        ' Unlike the other CurvesDisplay handlers, the array lookup runs before the
        ' Flag_ActualiseFrames guard. This handler only selects the chart entry and commits
        ' nothing.
        Dim PropIndex As Short = CShort(findIndexInArray(Sender, CurvesDisplay))
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        'Selectionne le chart correspondant
        Select Case VAR_DisplayGraph_XY(frmIndex).Var_Nb
            Case 1
                CurveIndex = 0
            Case 2, 3
                CurveIndex = 1
        End Select
        Select_ListTchart_Indice(PropIndex, CurveIndex)

    End Sub

    Private Sub tChartCurveList_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tChartCurveList.Click

        ' A click in the curve list reloads the curve property controls for the newly chosen
        ' curve.
        Actualise_CurveProperties()

    End Sub

#End Region

#Region "EVENT SCROLL BARS"

    Private Sub HScroll_JPEG_Change(ByVal newScrollValue As Integer)

        ' Only the label is updated, for example 75 shows as " 75%". Nothing is stored in the
        ' settings here.
        lblQuality.Text = Str(newScrollValue) & "%"

    End Sub

#End Region

    ''' <summary>
    ''' Fills AxisProperties(AxisIndice) from stored settings. Index 0 is the X axis, taken from
    ''' VAR_InfoGraph_XY and VAR_DisplayGraph_XY. Indexes of 1 or more are Y axes, read from the
    ''' single-Y fields unless NbAxesY exceeds 1, in which case the slot AxisIndice of the
    ''' multi-axis record is used. A negative index matches no case and does nothing. Under On Error
    ''' Resume Next a failing assignment is skipped and the remaining ones still run.
    ''' </summary>
    Private Sub Actualise_AxisProperties(ByRef AxisIndice As Integer, ByRef FrmIndice As Integer)

        Dim FactA As Double
        Dim Scroll1Change As Double
        Dim FactB As Double
        Dim Scroll2Change As Double
        On Error Resume Next

        Select Case AxisIndice
            Case 0
                With VAR_InfoGraph_XY(FrmIndice)
                    If .CaptionX = "" Then
                        AxisProperties(AxisIndice).Caption = "X"
                    Else
                        AxisProperties(AxisIndice).Caption = .CaptionX
                    End If
                    'Affectation du facteur unite
                    If .UnitXFactor > 1.0E-30 Then
                        Scroll1Change = 1.0# / .UnitXFactor
                    Else
                        Scroll1Change = 1.0#
                    End If
                    Scroll2Change = -.UnitXshift
                    AxisProperties(AxisIndice).Unittype = .UnitX_type
                    AxisProperties(AxisIndice).unit = .UnitX
                End With
                'Proprietes des axes
                With VAR_DisplayGraph_XY(FrmIndice)
                    AxisProperties(AxisIndice).FontName = .XFontName
                    AxisProperties(AxisIndice).FontSize = .XFontSize
                    AxisProperties(AxisIndice).FontStyle = .XFontStyle
                    AxisProperties(AxisIndice).FontColor = .XForeColor
                    AxisProperties(AxisIndice).AxeFormat = .XFormat
                    ' CShort(True) is -1, so negating it turns a True flag into 1 and a False flag
                    ' into 0.
                    AxisProperties(AxisIndice).LogScale = -CShort(.LogScaleX)
                    AxisProperties(AxisIndice).AutoScale = -CShort(.AutoX)
                    AxisProperties(AxisIndice).txtMinF = .MinX_F
                    AxisProperties(AxisIndice).txtMaxF = .MaxX_F
                    AxisProperties(AxisIndice).Min = Format(Scroll1Change * .MinX_SI + Scroll2Change, .MinX_F)
                    AxisProperties(AxisIndice).Max = Format(Scroll1Change * .MaxX_SI + Scroll2Change, .MaxX_F)
                    AxisProperties(AxisIndice).GridMajor = -CShort(.GridMajor_X)
                    AxisProperties(AxisIndice).GridMinor = -CShort(.GridMinor_X)
                    AxisProperties(AxisIndice).TickMinor = -CShort(.TickMinor_X)
                    AxisProperties(AxisIndice).txtIncrementF = .IncrementX_F
                    AxisProperties(AxisIndice).Increment = Format(.IncrementX, .IncrementX_F)
                    ' A zero label separation is set to 1 in the stored record itself, so this
                    ' routine also changes settings, not only controls.
                    If .labelX_separation = 0 Then .labelX_separation = 1
                    AxisProperties(AxisIndice).Separation = CShort(.labelX_separation)
                End With
            Case Is >= 1
                ' With at most one Y axis, every index from 1 up is filled from the same single-Y
                ' fields.
                If VAR_DisplayGraph_XY(FrmIndice).NbAxesY <= 1 Then
                    With VAR_InfoGraph_XY(FrmIndice)
                        If .CaptionY = "" Then
                            AxisProperties(AxisIndice).Caption = "Y"
                        Else
                            AxisProperties(AxisIndice).Caption = .CaptionY
                        End If
                        'Affectation du facteur unite
                        If .UnitYFactor > 1.0E-30 Then
                            FactA = 1.0 / .UnitYFactor
                        Else
                            FactA = 1.0#
                        End If
                        FactB = -.UnitYshift
                        AxisProperties(AxisIndice).Unittype = .UnitY_type
                        AxisProperties(AxisIndice).unit = .UnitY
                    End With
                    'Proprietes des axes
                    With VAR_DisplayGraph_XY(FrmIndice)
                        AxisProperties(AxisIndice).FontName = .YFontName
                        AxisProperties(AxisIndice).FontSize = .YFontSize
                        AxisProperties(AxisIndice).FontStyle = .YFontStyle
                        AxisProperties(AxisIndice).FontColor = .YForeColor
                        AxisProperties(AxisIndice).AxeFormat = .YFormat
                        AxisProperties(AxisIndice).LogScale = -CShort(.LogScaleY)
                        AxisProperties(AxisIndice).AutoScale = -CShort(.AutoY)
                        AxisProperties(AxisIndice).txtMinF = .MinY_F
                        AxisProperties(AxisIndice).txtMaxF = .MaxY_F
                        AxisProperties(AxisIndice).Min = Format(FactA * .MinY_SI + FactB, .MinY_F)
                        AxisProperties(AxisIndice).Max = Format(FactA * .MaxY_SI + FactB, .MaxY_F)
                        AxisProperties(AxisIndice).GridMajor = -CShort(.GridMajor_Y)
                        AxisProperties(AxisIndice).GridMinor = -CShort(.GridMinor_Y)
                        AxisProperties(AxisIndice).TickMinor = -CShort(.TickMinor_Y)
                        AxisProperties(AxisIndice).txtIncrementF = .IncrementY_F
                        AxisProperties(AxisIndice).Increment = Format(.IncrementY, .IncrementY_F)
                        If .labelY_separation = 0 Then .labelY_separation = 1
                        AxisProperties(AxisIndice).Separation = CShort(.labelY_separation)
                    End With
                Else
                    With DisplayGraph_MultiAxes(iMultiAxes)
                        AxisProperties(AxisIndice).Caption = .Caption(AxisIndice)
                        ' The tab for axis n is page n-1, and its label holds at most the first 7
                        ' characters of the caption: "Pressure" shows as "Pressur".
                        SSTabAxeY.TabPages.Item(AxisIndice - 1).Text = VB.Left(.Caption(AxisIndice), 7)
                        'Affectation du facteur unite
                        If .Unit_Factor(AxisIndice) > 1.0E-30 Then
                            FactA = 1.0 / .Unit_Factor(AxisIndice)
                        Else
                            FactA = 1.0#
                        End If
                        FactB = -.Unitshift(AxisIndice)
                        AxisProperties(AxisIndice).Unittype = .unit_type(AxisIndice)
                        AxisProperties(AxisIndice).unit = .unit(AxisIndice)
                        AxisProperties(AxisIndice).FontName = .FontName(AxisIndice)
                        AxisProperties(AxisIndice).FontSize = .FontSize(AxisIndice)
                        AxisProperties(AxisIndice).FontStyle = .FontStyle(AxisIndice)
                        AxisProperties(AxisIndice).FontStyle = .FontStyle(AxisIndice)
                        AxisProperties(AxisIndice).FontColor = .ForeColor(AxisIndice)
                        AxisProperties(AxisIndice).AxeFormat = .Format_Renamed(AxisIndice)
                        AxisProperties(AxisIndice).LogScale = -CShort(.LogScale(AxisIndice))
                        AxisProperties(AxisIndice).AutoScale = -CShort(.Auto_Renamed(AxisIndice))
                        AxisProperties(AxisIndice).txtMinF = .Min_F(AxisIndice)
                        AxisProperties(AxisIndice).txtMaxF = .Max_F(AxisIndice)
                        AxisProperties(AxisIndice).Min = Format(FactA * .Min_SI(AxisIndice) + FactB, .Min_F(AxisIndice))
                        AxisProperties(AxisIndice).Max = Format(FactA * .Max_SI(AxisIndice) + FactB, .Max_F(AxisIndice))
                        AxisProperties(AxisIndice).GridMajor = -CShort(.GridMajor(AxisIndice))
                        AxisProperties(AxisIndice).GridMinor = -CShort(.GridMinor(AxisIndice))
                        AxisProperties(AxisIndice).TickMinor = -CShort(.TickMinor(AxisIndice))
                        AxisProperties(AxisIndice).txtIncrementF = .Increment_F(AxisIndice)
                        AxisProperties(AxisIndice).Increment = Format(.Increment(AxisIndice), .Increment_F(AxisIndice))
                        ' As on the other axes, a zero separation is written back as 1 in the
                        ' multi-axis record.
                        If .label_separation(AxisIndice) = 0 Then .label_separation(AxisIndice) = 1
                        AxisProperties(AxisIndice).Separation = CShort(.label_separation(AxisIndice))
                    End With
                End If
        End Select

    End Sub

End Class
