' Writes one graph's display preferences to a file that is already open, as a block of lines
' produced by loWriteLine with up to three fields each. The caption in the passed structure picks
' one of two layouts, edit points or XY, which sets the key prefix kept in balise and decides
' which curve settings are written. Both layouts then share the same closing sections for table
' format, panel, titles, axis labels and axes. The shared c is cleared first and used as the empty
' field wherever a line needs fewer than three values, and the block ends with an all-empty line.
' Some lines carry no key, so their meaning rests only on their position in the block.
Option Compare Text
Option Strict Off
Option Explicit On
Imports TeeChart
Imports TeeChart.Styles
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Module GEN_OpenSave

    '.....................................................................
    'Procedure Save Display Graph Preferences
    '.....................................................................
    Public Sub GENSave_DisplayGraph_Preferences(ByRef loFic As Short, ByRef displaygraph As displaygraph)
        'Input param: file number, graph preferences (XY or Edit points)
        'Output param: none
        Dim Y As Short
        ' Only T(0) is used; it holds the curve label that the loops append to key names.
        Dim T(1) As String
        Dim Flag_EditPoints As Boolean

        ' c is not declared here, so it keeps whatever was last stored in it; clearing it first
        ' makes every field that passes c come out empty.
        c = Nothing

        ' Flag_EditPoints is True only for the edit-points variant. It decides both the key prefix and which
        ' branch below runs.
        Flag_EditPoints = (displaygraph.FrameEditPoints_Caption = "DisplayGraph_EditPoints")
        ' Under Option Compare Text the caption test above ignores case, so
        ' "displaygraph_editpoints" also selects the edit points layout, while any other caption,
        ' including an empty one, gives the XY layout.
        If Flag_EditPoints = True Then
            balise = "DisplayGraph_EditPoints"
        Else
            balise = "DisplayGraph_XY"
        End If
        ' A line holding only the prefix marks the start of the block.
        loWriteLine(loFic, balise, c, c)
        loWriteLine(loFic, (balise & ".Origine"), displaygraph.Origine, c)
        loWriteLine(loFic, (balise & ".BlocTimes"), displaygraph.BlocTimes, c)
        loWriteLine(loFic, (balise & ".FullWindow"), displaygraph.FullWindow, c)
        loWriteLine(loFic, (balise & ".Knots"), displaygraph.knots, c)
        loWriteLine(loFic, (balise & ".Reticule"), displaygraph.Reticule, c)

        ' This matches Not Flag_EditPoints because balise was just set from that flag. The XY
        ' layout stores three columns per curve setting.
        If balise = "DisplayGraph_XY" Then
            loWriteLine(loFic, (balise & ".EditPoints"), displaygraph.EditPoints_Renamed, c)
            loWriteLine(loFic, (balise & ".Editpoints_Ref"), displaygraph.Editpoints_Ref, c)
            loWriteLine(loFic, (balise & ".Editpoints_NonRef"), displaygraph.Editpoints_NonRef, c)
            loWriteLine(loFic, (balise & ".Analytical_NbPoints"), displaygraph.Analytical_NbPoints, c)
            loWriteLine(loFic, (balise & ".Analytical"), displaygraph.Analytical, c)
            loWriteLine(loFic, (balise & ".Analytical_Ref"), displaygraph.Analytical_Ref, c)
            loWriteLine(loFic, (balise & ".Analytical_NonRef"), displaygraph.Analytical_NonRef, c)
            loWriteLine(loFic, (balise & ".Simulation"), displaygraph.Simulation, c)
            loWriteLine(loFic, (balise & ".Simulation_Ref"), displaygraph.Simulation_Ref, c)
            loWriteLine(loFic, (balise & ".Simulation_NonRef"), displaygraph.Simulation_NonRef, c)
            loWriteLine(loFic, (balise & ".Optimized"), displaygraph.Optimized, c)
            loWriteLine(loFic, (balise & ".Optimized_Ref"), displaygraph.Optimized_Ref, c)
            loWriteLine(loFic, (balise & ".Optimized_NonRef"), displaygraph.Optimized_NonRef, c)
            loWriteLine(loFic, (balise & ".CurveBackUp"), displaygraph.CurveBackUp, c)
            loWriteLine(loFic, (balise & ".CurveBackUp_Ref"), displaygraph.CurveBackUp_Ref, c)
            loWriteLine(loFic, (balise & ".CurveBackUp_NonRef"), displaygraph.CurveBackUp_NonRef, c)

            ' Y is the first index of the LineColor, LineSize, LineStyle, SymColor, SymSize and
            ' SymStyle arrays, one row per curve kind. The second index 0, 1, 2 holds the General,
            ' Ref and NonRef columns named in the header text.
            For Y = 0 To 4

                Select Case Y
                    Case 0
                        T(0) = "Edit"
                        loWriteLine(loFic, ((balise) & ".Editpoints_CodeLP"), displaygraph.Editpoints_CodeLP, c)
                    Case 1
                        T(0) = "analytical"
                        loWriteLine(loFic, (balise & ".Analytical_CodeLP"), displaygraph.Analytical_CodeLP, c)
                    Case 2
                        T(0) = "Simul"
                        loWriteLine(loFic, (balise & ".Simulation_CodeLP"), displaygraph.Simulation_CodeLP, c)
                    Case 3
                        T(0) = "BckUp"
                        loWriteLine(loFic, (balise & ".Optimized_CodeLP"), displaygraph.Optimized_CodeLP, c)
                    Case 4
                        T(0) = "Optim"
                        loWriteLine(loFic, (balise & ".CurveBackUp_CodeLP"), displaygraph.CurveBackUp_CodeLP, c)
                End Select

                ' Header for the curve's style table: its key, the literal 6 and the column label.
                ' The 6 matches the six keyless rows written right after it. For Y = 2 this gives
                ' key "DisplayGraph_XY.Line-Symbol-Simul", then the rows LineColor(2,0..2),
                ' LineSize(2,0..2) and so on.
                loWriteLine(loFic, ((balise) & ".Line-Symbol-" & T(0)), 6, "General - Ref - NonRef")
                ' These six rows have no key. The General value takes the key field, so each row
                ' is identified only by its order: line color, size, style, then symbol color,
                ' size, style. Colors are written through ToString.
                loWriteLine(loFic, displaygraph.LineColor(Y, 0).ToString(), displaygraph.LineColor(Y, 1).ToString(), displaygraph.LineColor(Y, 2).ToString())
                loWriteLine(loFic, displaygraph.LineSize(Y, 0), displaygraph.LineSize(Y, 1), displaygraph.LineSize(Y, 2))
                loWriteLine(loFic, displaygraph.LineStyle(Y, 0), displaygraph.LineStyle(Y, 1), displaygraph.LineStyle(Y, 2))
                loWriteLine(loFic, displaygraph.SymColor(Y, 0).ToString(), displaygraph.SymColor(Y, 1).ToString(), displaygraph.SymColor(Y, 2).ToString())
                loWriteLine(loFic, displaygraph.SymSize(Y, 0), displaygraph.SymSize(Y, 1), displaygraph.SymSize(Y, 2))
                loWriteLine(loFic, displaygraph.SymStyle(Y, 0), displaygraph.SymStyle(Y, 1), displaygraph.SymStyle(Y, 2))
            Next
            ' Memory and TableFormat_Z are written only in the XY layout.
            loWriteLine(loFic, (balise & ".Memory"), displaygraph.Memory, c)
            loWriteLine(loFic, (balise & ".TableFormat_Z"), displaygraph.TableFormat_Z, c)
        Else
            ' The edit points layout keeps a single value per curve setting and has no Ref or
            ' NonRef split.
            loWriteLine(loFic, (balise & ".AddedPoints"), displaygraph.AddedPoints, c)
            loWriteLine(loFic, (balise & ".EndPoints"), displaygraph.EndPoints, c)
            loWriteLine(loFic, (balise & ".minmax"), displaygraph.minmax, c)
            loWriteLine(loFic, (balise & ".Datapoints"), displaygraph.Datapoints_Renamed, c)
            loWriteLine(loFic, (balise & ".EditPoints"), displaygraph.EditPoints_Renamed, c)
            loWriteLine(loFic, (balise & ".Editpoints_Cor"), displaygraph.Editpoints_Cor, c)
            loWriteLine(loFic, (balise & ".Analytical_NbPoints"), displaygraph.Analytical_NbPoints, c)
            loWriteLine(loFic, (balise & ".Analytical"), displaygraph.Analytical, c)

            'Codelp
            For Y = 0 To 3

                ' Four curve kinds and only column 0 of the style arrays are used. Rows are
                ' assigned differently from the XY loop: here row 0 is Data and row 2 is Edit,
                ' while in XY row 0 is Edit. The same array row therefore holds a different curve
                ' in each layout.
                Select Case Y
                    Case 0
                        T(0) = "Data"
                        loWriteLine(loFic, (balise & ".DataPoints_CodeLP"), displaygraph.DataPoints_CodeLP, c)
                    Case 1
                        T(0) = "Edit_Cor"
                        loWriteLine(loFic, (balise & ".Editpoints_Cor_CodeLP"), displaygraph.Editpoints_Cor_CodeLP, c)
                    Case 2
                        T(0) = "Edit"
                        loWriteLine(loFic, (balise & ".Editpoints_CodeLP"), displaygraph.Editpoints_CodeLP, c)
                    Case 3
                        T(0) = "analytical"
                        loWriteLine(loFic, (balise & ".Analytical_CodeLP"), displaygraph.Analytical_CodeLP, c)
                End Select

                ' Here each setting gets its own labeled key and is not written positionally. For
                ' Y = 1 the first line is "DisplayGraph_EditPoints.LineColor_Edit_Cor" with
                ' LineColor(1,0).
                loWriteLine(loFic, (balise & ".LineColor_" & T(0)), displaygraph.LineColor(Y, 0).ToString(), c)
                loWriteLine(loFic, (balise & ".LineSize_" & T(0)), displaygraph.LineSize(Y, 0), c)
                loWriteLine(loFic, (balise & ".LineStyle_" & T(0)), displaygraph.LineStyle(Y, 0), c)
                loWriteLine(loFic, (balise & ".SymColor_" & T(0)), displaygraph.SymColor(Y, 0).ToString(), c)
                loWriteLine(loFic, (balise & ".SymSize_" & T(0)), displaygraph.SymSize(Y, 0), c)
                loWriteLine(loFic, (balise & ".SymStyle_" & T(0)), displaygraph.SymStyle(Y, 0), c)
            Next
        End If

        ' From here on both layouts write the same keys. X and Y formats share one line in the two
        ' value fields.
        loWriteLine(loFic, (balise & ".TableFormat_XY"), displaygraph.TableFormat_X, displaygraph.TableFormat_Y)

        'General
        loWriteLine(loFic, (balise & ".PanelColor"), displaygraph.PanelColor.ToString(), c)
        loWriteLine(loFic, (balise & ".PanelBorder"), displaygraph.PanelBorder, c)
        loWriteLine(loFic, (balise & ".BackColor"), displaygraph.BackColor.ToString(), c)
        loWriteLine(loFic, (balise & ".Back_Transparent"), displaygraph.Back_Transparent, c)
        loWriteLine(loFic, (balise & ".Gradient"), displaygraph.Gradient, c)
        loWriteLine(loFic, (balise & ".Gradient_Direction"), displaygraph.Gradient_Direction, c)
        ' Start and end gradient colors share one line, start first.
        loWriteLine(loFic, (balise & ".Gradient_Start_End_Color"), displaygraph.Gradient_StartColor.ToString(), displaygraph.Gradient_EndColor.ToString())
        loWriteLine(loFic, (balise & ".MarginTop"), displaygraph.MarginTop, c)
        loWriteLine(loFic, (balise & ".MarginBottom"), displaygraph.MarginBottom, c)
        loWriteLine(loFic, (balise & ".MarginLeft"), displaygraph.MarginLeft, c)
        loWriteLine(loFic, (balise & ".MarginRight"), displaygraph.MarginRight, c)

        'Titles
        loWriteLine(loFic, (balise & ".Titles_FontName"), displaygraph.FontName, c)
        loWriteLine(loFic, (balise & ".Titles_FontSize"), displaygraph.FontSize, c)
        ' FontStyle is split into four separate flags through isBold, isItalic, isUnderline and
        ' isStrikeout. The lines come in the order bold, italic, fore color, underline,
        ' strikethrough, so the color sits between the style flags.
        loWriteLine(loFic, (balise & ".Titles_FontBold"), isBold(displaygraph.FontStyle), c)
        loWriteLine(loFic, (balise & ".Titles_FontItalic"), isItalic(displaygraph.FontStyle), c)
        loWriteLine(loFic, (balise & ".Titles_ForeColor"), displaygraph.ForeColor.ToString(), c)
        loWriteLine(loFic, (balise & ".Titles_FontUnderline"), isUnderline(displaygraph.FontStyle), c)
        loWriteLine(loFic, (balise & ".Titles_FontStrikethru"), isStrikeout(displaygraph.FontStyle), c)
        ' The X flag goes in the first value field and the Y flag in the second, as in every
        ' paired line below.
        loWriteLine(loFic, (balise & ".Titles_unitInCaption_XY"), displaygraph.XunitInCaption, displaygraph.YunitInCaption)

        'LabelsXY
        loWriteLine(loFic, (balise & ".labelXY_FontName_XY"), displaygraph.XFontName, displaygraph.YFontName)
        ' In each labelXY line the X value comes before the Y value, matching the FontName line
        ' just above.
        loWriteLine(loFic, (balise & ".labelXY_FontSize_XY"), displaygraph.XFontSize, displaygraph.YFontSize)
        loWriteLine(loFic, (balise & ".labelXY_FontBold_XY"), isBold(displaygraph.XFontStyle), isBold(displaygraph.YFontStyle))
        loWriteLine(loFic, (balise & ".labelXY_FontItalic_XY"), isItalic(displaygraph.XFontStyle), isItalic(displaygraph.YFontStyle))
        loWriteLine(loFic, (balise & ".labelXY_ForeColor_XY"), displaygraph.XForeColor.ToString(), displaygraph.YForeColor.ToString())
        loWriteLine(loFic, (balise & ".labelXY_Format"), displaygraph.XFormat, displaygraph.YFormat)
        loWriteLine(loFic, (balise & ".labelXY_size"), displaygraph.labelX_size, displaygraph.labelY_size)
        loWriteLine(loFic, (balise & ".labelXY_separation"), displaygraph.labelX_separation, displaygraph.labelY_separation)

        'Axis
        loWriteLine(loFic, (balise & ".IncrementXY"), displaygraph.IncrementX, displaygraph.IncrementY)
        ' These are the _F increment variants, written as their own X/Y pair next to the plain
        ' increments.
        loWriteLine(loFic, (balise & ".IncrementXY_F"), displaygraph.IncrementX_F, displaygraph.IncrementY_F)
        loWriteLine(loFic, (balise & ".TickMinor_XY"), displaygraph.TickMinor_X, displaygraph.TickMinor_Y)
        loWriteLine(loFic, (balise & ".GridMinor_XY"), displaygraph.GridMinor_X, displaygraph.GridMinor_Y)
        loWriteLine(loFic, (balise & ".GridMajor_XY"), displaygraph.GridMajor_X, displaygraph.GridMajor_Y)
        ' Unlike the lines above, this pair is not X and Y: it holds the grid type in the first
        ' field and the grid width in the second.
        loWriteLine(loFic, (balise & ".GridType_Width"), displaygraph.GridType, displaygraph.GridWidth)

        'Separation
        loWriteLine(loFic, c, c, c)

        ' Ends the block only after the all-empty separator line that closes it.
        Exit Sub

    End Sub
End Module
