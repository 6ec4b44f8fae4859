' Loads graph display preferences for one of two graph kinds into the caller's displaygraph
' structure, working on it in place. A tag, either "DisplayGraph_EditPoints" or "DisplayGraph_XY",
' is chosen from the structure's frame caption and located with GetFile_Balise. It is then put in
' front of every key read with GetData_Balise, which fills one or two fields per key. The XY
' branch reads line and symbol styles for five curve rows, three series per row, through
' GetLineSym_balise. The edit-points branch reads four rows one key at a time into column 0.
' Colors and margins are converted differently when GEN_Info.Version is below 7.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Math
Partial Module GEN_OpenSave

    Public Sub GENOpen_DisplayGraph_Preferences(ByRef loFic As Short, ByRef displaygraph As GEN_Definitions.displaygraph)

        ' a1 picks the curve row, which is the first index of LineColor, LineSize, LineStyle,
        ' SymColor, SymSize and SymStyle; a2 picks the series within that row in the XY branch.
        Dim a1 As Short, a2 As Short
        ' Only tableau(0) is used; it holds the suffix that names the current row inside the
        ' per-row keys.
        Dim tableau(1) As String
        ' Declared as Object, so under Option Strict Off its cells convert implicitly when
        ' assigned to the color, size and style fields below.
        Dim tabSym(,) As Object
        Dim EditPoints As Boolean
        ' Option Compare Text makes this comparison case-insensitive, and the same holds for the
        ' balise test further down.
        EditPoints = (displaygraph.FrameEditPoints_Caption = "DisplayGraph_EditPoints")
        If EditPoints Then
            balise = "DisplayGraph_EditPoints"
        Else
            balise = "DisplayGraph_XY"
        End If
        ' balise and a are declared outside this sub, so balise still holds the chosen tag after
        ' the sub returns.
        GetFile_Balise(balise)

        ' If the tag could not be read, the sub returns before any field of displaygraph is
        ' touched and before the tag is recorded in Navigation.Preferences.
        If Navigation.SuccesGetData = False Then
            Exit Sub
        End If

        ' Navigation.Preferences collects the loaded tags as a tab-separated list: the first call
        ' stores "DisplayGraph_XY", and a later EditPoints call turns it into "DisplayGraph_XY" &
        ' vbTab & "DisplayGraph_EditPoints".
        If Navigation.Preferences = vbNullString Or Navigation.Preferences = vbNullString Then
            Navigation.Preferences = balise
        Else
            Navigation.Preferences = Navigation.Preferences + vbTab + balise
        End If

        ' Each key is the tag, a dot and a field name, for example "DisplayGraph_XY.Origine"; the
        ' third GetData_Balise argument is Nothing when the key fills one field only.
        With displaygraph
            a = balise & ".Origine"
            GetData_Balise(a, .Origine, Nothing)
            a = balise & ".BlocTimes"
            GetData_Balise(a, .BlocTimes, Nothing)
            a = balise & ".FullWindow"
            GetData_Balise(a, .FullWindow, Nothing)
            a = balise & ".Knots"
            GetData_Balise(a, .knots, Nothing)
            a = balise & ".Reticule"
            GetData_Balise(a, .Reticule, Nothing)


            ' Testing balise here is the same as testing EditPoints, because balise was set from
            ' it above.
            If balise = "DisplayGraph_XY" Then
                a = balise & ".EditPoints"
                GetData_Balise(a, .EditPoints_Renamed, Nothing)

                a = balise & ".Editpoints_Ref"
                GetData_Balise(a, .Editpoints_Ref, Nothing)

                a = balise & ".Editpoints_NonRef"
                GetData_Balise(a, .Editpoints_NonRef, Nothing)

                a = balise & ".Analytical_NbPoints"
                GetData_Balise(a, .Analytical_NbPoints, Nothing)

                a = balise & ".Analytical"
                GetData_Balise(a, .Analytical, Nothing)

                a = balise & ".Analytical_Ref"
                GetData_Balise(a, .Analytical_Ref, Nothing)

                a = balise & ".Analytical_NonRef"
                GetData_Balise(a, .Analytical_NonRef, Nothing)

                a = balise & ".Simulation"
                GetData_Balise(a, .Simulation, Nothing)

                a = balise & ".Simulation_Ref"
                GetData_Balise(a, .Simulation_Ref, Nothing)

                a = balise & ".Simulation_NonRef"
                GetData_Balise(a, .Simulation_NonRef, Nothing)

                a = balise & ".Optimized"
                GetData_Balise(a, .Optimized, Nothing)

                a = balise & ".Optimized_Ref"
                GetData_Balise(a, .Optimized_Ref, Nothing)

                a = balise & ".Optimized_NonRef"
                GetData_Balise(a, .Optimized_NonRef, Nothing)

                a = balise & ".CurveBackUp"
                GetData_Balise(a, .CurveBackUp, Nothing)

                a = balise & ".CurveBackUp_Ref"
                GetData_Balise(a, .CurveBackUp_Ref, Nothing)

                a = balise & ".CurveBackUp_NonRef"
                GetData_Balise(a, .CurveBackUp_NonRef, Nothing)

                ' Five curve rows are read; each pass reads that row's CodeLP value and sets
                ' tableau(0) to the suffix used in the Line-Symbol key below.
                For a1 = 0 To 4
                    Select Case a1
                        Case 0
                            tableau(0) = "Edit"
                            a = balise & ".Editpoints_CodeLP"
                            GetData_Balise(a, .Editpoints_CodeLP, Nothing)

                        Case 1
                            tableau(0) = "analytical"
                            a = balise & ".Analytical_CodeLP"
                            GetData_Balise(a, .Analytical_CodeLP, Nothing)
                        Case 2
                            tableau(0) = "Simul"

                            a = balise & ".Simulation_CodeLP"
                            GetData_Balise(a, .Simulation_CodeLP, Nothing)
                        Case 3
                            tableau(0) = "BckUp"

                            a = balise & ".Optimized_CodeLP"
                            GetData_Balise(a, .Optimized_CodeLP, Nothing)

                        Case 4
                            tableau(0) = "Optim"
                            a = balise & ".CurveBackUp_CodeLP"
                            GetData_Balise(a, .CurveBackUp_CodeLP, Nothing)
                    End Select

                    ' ReDim without Preserve creates a new, cleared array on every pass, so no
                    ' cell keeps a value from the previous row.
                    ReDim tabSym(3, 6)
                    ' Rows 1 to 3 of tabSym hold the three series of this row. In each row,
                    ' columns 1 to 3 are the line color, size and style, and columns 4 to 6 are
                    ' the symbol color, size and style. Row 0 and column 0 are not read here.
                    GetLineSym_balise(balise & ".Line-Symbol-" & tableau(0), tabSym, 3)

                    ' Series a2 is taken from tabSym row a2 + 1; for example, with a1 = 2 and a2 =
                    ' 1 the key ends in "Line-Symbol-Simul" and LineColor(2, 1) comes from
                    ' tabSym(2, 1).
                    For a2 = 0 To 2
                        ' Below version 7 colors are read as Win32 color values through
                        ' ColorTranslator.FromWin32; from version 7 on the stored text is parsed
                        ' by strToColor.
                        If GEN_Info.Version < 7 Then
                            .LineColor(a1, a2) = System.Drawing.ColorTranslator.FromWin32(tabSym(a2 + 1, 1))
                            .SymColor(a1, a2) = System.Drawing.ColorTranslator.FromWin32(tabSym(a2 + 1, 4))
                        Else
                            .LineColor(a1, a2) = strToColor(tabSym(a2 + 1, 1))
                            .SymColor(a1, a2) = strToColor(tabSym(a2 + 1, 4))
                        End If
                        ' Sizes and styles are copied straight from the Object cells, relying on
                        ' the implicit conversions that Option Strict Off allows.
                        .LineSize(a1, a2) = tabSym(a2 + 1, 2)
                        .LineStyle(a1, a2) = tabSym(a2 + 1, 3)

                        .SymSize(a1, a2) = tabSym(a2 + 1, 5)
                        .SymStyle(a1, a2) = tabSym(a2 + 1, 6)
                    Next

                Next a1
                a = balise & ".Memory"
                GetData_Balise(a, .Memory, Nothing)

                a = balise & ".TableFormat_Z"
                GetData_Balise(a, .TableFormat_Z, Nothing)

            Else
                a = balise & ".AddedPoints"
                GetData_Balise(a, .AddedPoints, Nothing)

                a = balise & ".EndPoints"
                GetData_Balise(a, .EndPoints, Nothing)

                a = balise & ".minmax"
                GetData_Balise(a, .minmax, Nothing)

                a = balise & ".Datapoints"
                GetData_Balise(a, .Datapoints_Renamed, Nothing)

                a = balise & ".EditPoints"
                GetData_Balise(a, .EditPoints_Renamed, Nothing)

                a = balise & ".Editpoints_Cor"
                GetData_Balise(a, .Editpoints_Cor, Nothing)

                a = balise & ".Analytical_NbPoints"
                GetData_Balise(a, .Analytical_NbPoints, Nothing)

                a = balise & ".Analytical"
                GetData_Balise(a, .Analytical, Nothing)


                ' The edit-points graph has four curve rows, and each property has its own key
                ' with the row suffix, such as "DisplayGraph_EditPoints.LineSize_Data".
                For a1 = 0 To 3
                    Select Case a1
                        Case 0
                            tableau(0) = "Data"
                            a = balise & ".DataPoints_CodeLP"
                            GetData_Balise(a, .DataPoints_CodeLP, Nothing)

                        Case 1
                            tableau(0) = "Edit_Cor"
                            a = balise & ".Editpoints_Cor_CodeLP"
                            GetData_Balise(a, .Editpoints_Cor_CodeLP, Nothing)
                        Case 2
                            tableau(0) = "Edit"

                            a = balise & ".Editpoints_CodeLP"
                            GetData_Balise(a, .Editpoints_CodeLP, Nothing)
                        Case 3
                            tableau(0) = "analytical"

                            a = balise & ".Analytical_CodeLP"
                            GetData_Balise(a, .Analytical_CodeLP, Nothing)

                    End Select


                    ' tmpColorReader is cleared before each color read so that it starts empty
                    ' rather than holding the color from the previous key.
                    tmpColorReader = Nothing
                    a = balise & ".LineColor_" & tableau(0)
                    GetData_Balise(a, tmpColorReader, Nothing)
                    If GEN_Info.Version < 7 Then
                        ' This branch fills only column 0 of the style arrays, one series per row.
                        .LineColor(a1, 0) = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
                    Else
                        .LineColor(a1, 0) = strToColor(tmpColorReader)
                    End If

                    a = balise & ".LineSize_" & tableau(0)
                    GetData_Balise(a, .LineSize(a1, 0), Nothing)
                    a = balise & ".LineStyle_" & tableau(0)
                    GetData_Balise(a, .LineStyle(a1, 0), Nothing)

                    tmpColorReader = Nothing
                    a = balise & ".SymColor_" & tableau(0)
                    GetData_Balise(a, tmpColorReader, Nothing)
                    If GEN_Info.Version < 7 Then
                        .SymColor(a1, 0) = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
                    Else
                        .SymColor(a1, 0) = strToColor(tmpColorReader)
                    End If

                    a = balise & ".SymSize_" & tableau(0)
                    GetData_Balise(a, .SymSize(a1, 0), Nothing)
                    a = balise & ".SymStyle_" & tableau(0)
                    GetData_Balise(a, .SymStyle(a1, 0), Nothing)
                Next a1

            End If

            ' One key fills two fields here, X first and then Y, and later keys ending in _XY
            ' follow the same order.
            a = balise & ".TableFormat_XY"
            GetData_Balise(a, .TableFormat_X, .TableFormat_Y)

            a = balise & ".Back_Transparent"
            GetData_Balise(a, .Back_Transparent, Nothing)
            a = balise & ".Gradient"
            GetData_Balise(a, .Gradient, Nothing)
            a = balise & ".Gradient_Direction"
            GetData_Balise(a, .Gradient_Direction, Nothing)

            a = balise & ".PanelBorder"
            GetData_Balise(a, .PanelBorder, Nothing)

            tmpColorReader = Nothing
            ' The gradient key fills two strings at once, so separate locals hold the back, start
            ' and end colors until the version check below picks the conversion.
            Dim strBack As String = Nothing, strGS_GE As String = Nothing, strGE As String = Nothing
            a = balise & ".PanelColor"
            GetData_Balise(a, tmpColorReader, Nothing)
            a = balise & ".BackColor"
            GetData_Balise(a, strBack, Nothing)
            a = balise & ".Gradient_Start_End_Color"

            GetData_Balise(a, strGS_GE, strGE)
            ' The same version split as for the curve colors applies to the panel, background and
            ' gradient colors.
            If GEN_Info.Version < 7 Then
                .PanelColor = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
                .BackColor = System.Drawing.ColorTranslator.FromWin32(strBack)
                .Gradient_StartColor = System.Drawing.ColorTranslator.FromWin32(strGS_GE)
                .Gradient_EndColor = System.Drawing.ColorTranslator.FromWin32(strGE)

            Else
                .PanelColor = strToColor(tmpColorReader)
                .BackColor = strToColor(strBack)
                .Gradient_StartColor = strToColor(strGS_GE)
                .Gradient_EndColor = strToColor(strGE)
            End If

            a = balise & ".MarginTop"
            GetData_Balise(a, .MarginTop, Nothing)
            a = balise & ".MarginBottom"

            GetData_Balise(a, .MarginBottom, Nothing)
            a = balise & ".MarginLeft"

            GetData_Balise(a, .MarginLeft, Nothing)
            a = balise & ".MarginRight"
            GetData_Balise(a, .MarginRight, Nothing)
            ' Files below version 7 have their margins divided by 15 after reading, so a stored
            ' 150 becomes 10.
            If GEN_Info.Version < 7 Then
                .MarginTop = .MarginTop / 15
                .MarginBottom = .MarginBottom / 15
                .MarginLeft = .MarginLeft / 15
                .MarginRight = .MarginRight / 15

            End If

            a = balise & ".Titles_FontName"
            GetData_Balise(a, .FontName, Nothing)
            a = balise & ".Titles_FontSize"
            GetData_Balise(a, .FontSize, Nothing)
            a = balise & ".Titles_FontBold"
            ' The bold, italic, underline and strikeout flags come from separate keys, each aimed
            ' at .FontStyle through isBold, isItalic, isUnderline or isStrikeout.
            GetData_Balise(a, isBold(.FontStyle), Nothing)
            a = balise & ".Titles_FontItalic"
            GetData_Balise(a, isItalic(.FontStyle), Nothing)

            tmpColorReader = Nothing
            a = balise & ".Titles_ForeColor"
            GetData_Balise(a, tmpColorReader, Nothing)
            If GEN_Info.Version < 7 Then
                .ForeColor = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
            Else
                .ForeColor = strToColor(tmpColorReader)
            End If

            a = balise & ".Titles_FontUnderline"
            GetData_Balise(a, isUnderline(.FontStyle), Nothing)
            a = balise & ".Titles_FontStrikethru"
            GetData_Balise(a, isStrikeout(.FontStyle), Nothing)

            a = balise & ".Titles_unitInCaption_XY"
            GetData_Balise(a, .XunitInCaption, .YunitInCaption)
            a = balise & ".labelXY_FontName_XY"
            GetData_Balise(a, .XFontName, .YFontName)
            a = balise & ".labelXY_FontSize_XY"
            GetData_Balise(a, .XFontSize, .YFontSize)
            a = balise & ".labelXY_FontBold_XY"
            GetData_Balise(a, isBold(.XFontStyle), isBold(.YFontStyle))
            a = balise & ".labelXY_FontItalic_XY"
            GetData_Balise(a, isItalic(.XFontStyle), isItalic(.YFontStyle))

            tmpColorReader = Nothing
            ' t receives the second value of the labelXY_ForeColor_XY key, which becomes the Y
            ' label color; tmpColorReader gets the X label color.
            Dim t As String = Nothing
            a = balise & ".labelXY_ForeColor_XY"
            GetData_Balise(a, tmpColorReader, t)
            If GEN_Info.Version < 7 Then
                .XForeColor = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
                .YForeColor = System.Drawing.ColorTranslator.FromWin32(t)
            Else
                .XForeColor = strToColor(tmpColorReader)
                .YForeColor = strToColor(t)
            End If
            a = balise & ".labelXY_Format"
            GetData_Balise(a, .XFormat, .YFormat)
            a = balise & ".labelXY_size"
            GetData_Balise(a, .labelX_size, .labelY_size)
            a = balise & ".labelXY_separation"
            GetData_Balise(a, .labelX_separation, .labelY_separation)
            a = balise & ".IncrementXY"
            GetData_Balise(a, .IncrementX, .IncrementY)
            a = balise & ".IncrementXY_F"
            GetData_Balise(a, .IncrementX_F, .IncrementY_F)
            a = balise & ".TickMinor_XY"
            GetData_Balise(a, .TickMinor_X, .TickMinor_Y)
            a = balise & ".GridMajor_XY"
            GetData_Balise(a, .GridMajor_X, .GridMajor_Y)
            a = balise & ".GridMinor_XY"
            GetData_Balise(a, .GridMinor_X, .GridMinor_Y)
            ' This key fills two different kinds of field: the grid type first, then the grid
            ' width.
            a = balise & ".GridType_Width"
            GetData_Balise(a, .GridType, .GridWidth)


        End With

    End Sub
End Module
