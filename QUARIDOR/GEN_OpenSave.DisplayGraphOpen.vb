' Loads one display graph's settings from a saved file into the displaygraph structure passed by
' reference, reading each field under a key built from the balise prefix plus a field name. The
' method first calls GetFile_Balise for the prefix and gives up if
' GEN_Defaut.Navigation.SuccesGetData is False. Otherwise it reads window geometry, display flags,
' curve series, line and symbol styling, axis ranges, formats, colors, fonts, margins and grid
' settings. When the recorded version is below 7, geometry is divided by 15 and colors are decoded
' with ColorTranslator.FromWin32 instead of strToColor. When more than one Y axis is recorded,
' per-axis settings also go into the shared GEN_Defaut.DisplayGraph_MultiAxes entry at the stored
' index.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module GEN_OpenSave

	''' <summary>
	''' Each GetData_Balise call is given a full key and the target field to fill. Because most
	''' reads go straight into displaygraph, a key missing from the file leaves that field as the
	''' caller passed it. Color keys are the exception: they are read into a string first and
	''' converted only when something was found.
	''' </summary>
	Public Sub GENOpen_DisplayGraph(ByRef displaygraph As GEN_Definitions.displaygraph, ByRef balise As String)


        Dim i As Object
        ' Holds one raw color value at a time. It is set back to Nothing before every color read,
        ' so a missing key can be told apart from the value read just before it. Without that
        ' reset, the previous color would be applied to the wrong field.
        Dim tmpColorReader As String
        ' iY and iZ index the 5 by 3 line and symbol grids (rows 0 to 4, columns 0 to 2). In the
        ' multi-axes block they are reused with other ranges: iY runs from 1 to NbAxesY per axis,
        ' and iZ runs from 1 to NbAxesY with iY held at 0.
        Dim iY As Short
        Dim iZ As Short

        'GEN ouverture d'un display graph

        GetFile_Balise(balise)

        ' Returning here leaves every displaygraph field untouched, so the caller keeps whatever
        ' defaults the structure already had.
        If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub
        ' The four geometry values must be read before the version check below, because that check
        ' rescales whatever these fields hold afterwards.
        GetData_Balise(balise & ".FrmHeight", displaygraph.FrmHeight, Nothing)
        GetData_Balise(balise & ".FrmLeft", displaygraph.FrmLeft, Nothing)
        GetData_Balise(balise & ".FrmTop", displaygraph.FrmTop, Nothing)
        GetData_Balise(balise & ".FrmWidth", displaygraph.FrmWidth, Nothing)

        ' For files older than version 7, the stored geometry is divided by 15. For example, a
        ' stored width of 4500 becomes 300. The division applies to the fields' contents whether
        ' or not the keys were present.
        If GEN_Defaut.GEN_Info.Version < 7 Then
            displaygraph.FrmHeight = displaygraph.FrmHeight / 15
            displaygraph.FrmLeft = displaygraph.FrmLeft / 15
            displaygraph.FrmTop = displaygraph.FrmTop / 15
            displaygraph.FrmWidth = displaygraph.FrmWidth / 15
        End If

        ' Flags and series selections are read straight into their fields. The Analytical group
        ' carries its own point count, log-scale flag and the CodeLP, Ref and NonRef companions,
        ' which use the same suffix naming as the other series groups.
        GetData_Balise(balise & ".Visible", displaygraph.Visible, Nothing)
        GetData_Balise(balise & ".Reticule", displaygraph.Reticule, Nothing)
        GetData_Balise(balise & ".Origine", displaygraph.Origine, Nothing)
        GetData_Balise(balise & ".EndPoints", displaygraph.EndPoints, Nothing)
        GetData_Balise(balise & ".AddedPoints", displaygraph.AddedPoints, Nothing)
        GetData_Balise(balise & ".MinMax", displaygraph.minmax, Nothing)
        GetData_Balise(balise & ".Knots", displaygraph.knots, Nothing)
        GetData_Balise(balise & ".FullWindow", displaygraph.FullWindow, Nothing)
        GetData_Balise(balise & ".BlocTimes", displaygraph.BlocTimes, Nothing)
        GetData_Balise(balise & ".Analytical", displaygraph.Analytical, Nothing)
        GetData_Balise(balise & ".Analytical_NbPoints", displaygraph.Analytical_NbPoints, Nothing)
        GetData_Balise(balise & ".Analytical_LogScale", displaygraph.Analytical_LogScale, Nothing)
        GetData_Balise(balise & ".Analytical_CodeLP", displaygraph.Analytical_CodeLP, Nothing)
        GetData_Balise(balise & ".Analytical_Ref", displaygraph.Analytical_Ref, Nothing)
        GetData_Balise(balise & ".Analytical_NonRef", displaygraph.Analytical_NonRef, Nothing)

        ' The EditPoints series and its three companions are read for every prefix, before the
        ' branch below chooses which other series groups apply.
        GetData_Balise(balise & ".EditPoints", displaygraph.EditPoints_Renamed, Nothing)
        GetData_Balise(balise & ".EditPoints_CodeLP", displaygraph.Editpoints_CodeLP, Nothing)
        GetData_Balise(balise & ".EditPoints_Ref", displaygraph.Editpoints_Ref, Nothing)
        GetData_Balise(balise & ".EditPoints_NonRef", displaygraph.Editpoints_NonRef, Nothing)

        ' Option Compare Text makes InStr case-insensitive here, so a prefix containing
        ' "editpoints" in any casing takes this branch. That branch reads DataPoints and
        ' Editpoints_Cor; the other branch reads Simulation, Optimized and CurveBackUp. The fields
        ' of the group not chosen are never touched.
        If InStr(balise, "EditPoints") > 0 Then

            GetData_Balise(balise & ".DataPoints", displaygraph.Datapoints_Renamed, Nothing)
            GetData_Balise(balise & ".DataPoints_CodeLP", displaygraph.DataPoints_CodeLP, Nothing)

            GetData_Balise(balise & ".Editpoints_Cor", displaygraph.Editpoints_Cor, Nothing)
            GetData_Balise(balise & ".Editpoints_Cor_CodeLP", displaygraph.Editpoints_Cor_CodeLP, Nothing)

            ' Walks all 15 cells of the color grids. Keys append the row and then the column, so
            ' iY = 2 and iZ = 1 gives "<balise>.LineColor21" and "<balise>.SymColor21".
            For iY = 0 To 4
                For iZ = 0 To 2
                    tmpColorReader = Nothing
                    GetData_Balise(balise & ".LineColor" & CType(iY, String) & CType(iZ, String), tmpColorReader, Nothing)
                    ' In this branch, a color whose key is absent is set to Black. The later loop
                    ' only overwrites colors that are found, so this Black survives for every
                    ' missing key.
                    If tmpColorReader IsNot Nothing Then
                        If GEN_Info.Version < 7 Then
                            ' Older files store colors as Win32 color integers. Option Strict Off
                            ' lets the string convert implicitly to the Integer that FromWin32
                            ' expects, and text that is not numeric makes that conversion throw at
                            ' run time.
                            displaygraph.LineColor(iY, iZ) = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
                        Else
                            displaygraph.LineColor(iY, iZ) = strToColor(tmpColorReader)
                        End If
                    Else
                        displaygraph.LineColor(iY, iZ) = System.Drawing.Color.Black
                    End If
                    tmpColorReader = Nothing
                    GetData_Balise(balise & ".SymColor" & CType(iY, String) & CType(iZ, String), tmpColorReader, Nothing)
                    If tmpColorReader IsNot Nothing Then
                        If GEN_Info.Version < 7 Then
                            displaygraph.SymColor(iY, iZ) = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
                        Else
                            displaygraph.SymColor(iY, iZ) = strToColor(tmpColorReader)
                        End If
                    Else
                        displaygraph.SymColor(iY, iZ) = System.Drawing.Color.Black
                    End If

                Next
            Next

        Else
            GetData_Balise(balise & ".Simulation", displaygraph.Simulation, Nothing)
            GetData_Balise(balise & ".Simulation_CodeLP", displaygraph.Simulation_CodeLP, Nothing)
            GetData_Balise(balise & ".Simulation_Ref", displaygraph.Simulation_Ref, Nothing)
            GetData_Balise(balise & ".Simulation_NonRef", displaygraph.Simulation_NonRef, Nothing)

            GetData_Balise(balise & ".Optimized", displaygraph.Optimized, Nothing)
            GetData_Balise(balise & ".Optimized_CodeLP", displaygraph.Optimized_CodeLP, Nothing)
            GetData_Balise(balise & ".Optimized_Ref", displaygraph.Optimized_Ref, Nothing)
            GetData_Balise(balise & ".Optimized_NonRef", displaygraph.Optimized_NonRef, Nothing)

            GetData_Balise(balise & ".CurveBackUp", displaygraph.CurveBackUp, Nothing)
            GetData_Balise(balise & ".CurveBackUp_CodeLP", displaygraph.CurveBackUp_CodeLP, Nothing)
            GetData_Balise(balise & ".CurveBackUp_Ref", displaygraph.CurveBackUp_Ref, Nothing)
            GetData_Balise(balise & ".CurveBackUp_NonRef", displaygraph.CurveBackUp_NonRef, Nothing)
        End If

        ' Runs for every prefix. For EditPoints prefixes it reads the same color keys again, which
        ' changes nothing except where a value exists. For other prefixes, a missing color leaves
        ' the entry as it was passed in, with no Black default.
        For iY = 0 To 4
            For iZ = 0 To 2
                tmpColorReader = Nothing
                GetData_Balise(balise & ".LineColor" & CType(iY, String) & CType(iZ, String), tmpColorReader, Nothing)
                If tmpColorReader IsNot Nothing Then
                    If GEN_Info.Version < 7 Then
                        displaygraph.LineColor(iY, iZ) = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
                    Else
                        displaygraph.LineColor(iY, iZ) = strToColor(tmpColorReader)
                    End If
                End If
                tmpColorReader = Nothing
                GetData_Balise(balise & ".SymColor" & CType(iY, String) & CType(iZ, String), tmpColorReader, Nothing)
                If tmpColorReader IsNot Nothing Then
                    If GEN_Info.Version < 7 Then
                        displaygraph.SymColor(iY, iZ) = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
                    Else
                        displaygraph.SymColor(iY, iZ) = strToColor(tmpColorReader)
                    End If
                End If

                ' Sizes and styles are read directly into their grid cells with the same
                ' row-then-column suffix. For example, row 4 and column 0 gives
                ' "<balise>.LineSize40".
                GetData_Balise(balise & ".LineSize" & CType(iY, String) & CType(iZ, String), displaygraph.LineSize(iY, iZ), Nothing)
                GetData_Balise(balise & ".SymSize" & CType(iY, String) & CType(iZ, String), displaygraph.SymSize(iY, iZ), Nothing)
                GetData_Balise(balise & ".LineStyle" & CType(iY, String) & CType(iZ, String), displaygraph.LineStyle(iY, iZ), Nothing)
                GetData_Balise(balise & ".SymStyle" & CType(iY, String) & CType(iZ, String), displaygraph.SymStyle(iY, iZ), Nothing)
            Next
        Next


        ' Axis limits are read as SI values alongside the automatic-range and log-scale flags. The
        ' matching display formats follow in the _F keys.
        GetData_Balise(balise & ".Var_Nb", displaygraph.Var_Nb, Nothing)
        GetData_Balise(balise & ".Memory", displaygraph.Memory, Nothing)
        GetData_Balise(balise & ".AutoX", displaygraph.AutoX, Nothing)
        GetData_Balise(balise & ".LogScaleX", displaygraph.LogScaleX, Nothing)
        GetData_Balise(balise & ".LogScaleY", displaygraph.LogScaleY, Nothing)
        GetData_Balise(balise & ".MinX_SI", displaygraph.MinX_SI, Nothing)
        GetData_Balise(balise & ".MaxX_SI", displaygraph.MaxX_SI, Nothing)
        GetData_Balise(balise & ".AutoY", displaygraph.AutoY, Nothing)
        GetData_Balise(balise & ".MinY_SI", displaygraph.MinY_SI, Nothing)
        GetData_Balise(balise & ".MaxY_SI", displaygraph.MaxY_SI, Nothing)

        ' The reads share i, an Object, cleared before each read so that an absent key leaves
        ' its format as it was. Under Option Strict Off the comparisons and assignments below
        ' are late-bound.
        GetData_Balise(balise & ".MinX_F", i, Nothing)
        If i <> vbNullString Then displaygraph.MinX_F = i
        i = Nothing
        GetData_Balise(balise & ".MaxX_F", i, Nothing)
        If i IsNot Nothing Then displaygraph.MaxX_F = i
        i = Nothing
        GetData_Balise(balise & ".MinY_F", i, Nothing)
        If i IsNot Nothing Then displaygraph.MinY_F = i
        i = Nothing
        GetData_Balise(balise & ".MaxY_F", i, Nothing)
        If i IsNot Nothing Then displaygraph.MaxY_F = i

        ' The panel color follows the same pattern as the series colors. A found value is decoded
        ' according to the version, and a missing key leaves PanelColor as it was.
        tmpColorReader = Nothing
        GetData_Balise(balise & ".PanelColor", tmpColorReader, Nothing)
        If tmpColorReader IsNot Nothing Then
            If GEN_Info.Version < 7 Then
                displaygraph.PanelColor = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
            Else
                displaygraph.PanelColor = strToColor(tmpColorReader)
            End If
        End If

        ' The border, transparency and gradient flags are read directly between the color reads.
        ' Each color read resets the shared reader first, so their order does not matter.
        GetData_Balise(balise & ".PanelBorder", displaygraph.PanelBorder, Nothing)

        tmpColorReader = Nothing
        GetData_Balise(balise & ".BackColor", tmpColorReader, Nothing)
        If tmpColorReader IsNot Nothing Then
            If GEN_Info.Version < 7 Then
                displaygraph.BackColor = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
            Else
                displaygraph.BackColor = strToColor(tmpColorReader)
            End If
        End If

        GetData_Balise(balise & ".Back_Transparent", displaygraph.Back_Transparent, Nothing)
        GetData_Balise(balise & ".Gradient", displaygraph.Gradient, Nothing)

        tmpColorReader = Nothing
        GetData_Balise(balise & ".Gradient_StartColor", tmpColorReader, Nothing)
        If tmpColorReader IsNot Nothing Then
            If GEN_Info.Version < 7 Then
                displaygraph.Gradient_StartColor = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
            Else
                displaygraph.Gradient_StartColor = strToColor(tmpColorReader)
            End If
        End If
        ' The gradient end color is read separately from the start color with a fresh reset, so a
        ' file holding only one of them updates only that one.
        tmpColorReader = Nothing
        GetData_Balise(balise & ".Gradient_EndColor", tmpColorReader, Nothing)
        If tmpColorReader IsNot Nothing Then
            If GEN_Info.Version < 7 Then
                displaygraph.Gradient_EndColor = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
            Else
                displaygraph.Gradient_EndColor = strToColor(tmpColorReader)
            End If
        End If

        ' Gradient direction and the four margins are plain direct reads with no version
        ' adjustment, unlike the window geometry at the top.
        GetData_Balise(balise & ".Gradient_Direction", displaygraph.Gradient_Direction, Nothing)
        GetData_Balise(balise & ".MarginTop", displaygraph.MarginTop, Nothing)
        GetData_Balise(balise & ".MarginBottom", displaygraph.MarginBottom, Nothing)
        GetData_Balise(balise & ".MarginLeft", displaygraph.MarginLeft, Nothing)
        GetData_Balise(balise & ".MarginRight", displaygraph.MarginRight, Nothing)

        ' The main font's name and size are read directly. The bold, italic, underline and
        ' strikethrough keys are each read with a target given by the isBold, isItalic,
        ' isUnderline or isStrikeout call on FontStyle.
        GetData_Balise(balise & ".FontName", displaygraph.FontName, Nothing)
        GetData_Balise(balise & ".FontSize", displaygraph.FontSize, Nothing)
        GetData_Balise(balise & ".FontBold", isBold(displaygraph.FontStyle), Nothing)
        GetData_Balise(balise & ".FontItalic", isItalic(displaygraph.FontStyle), Nothing)
        GetData_Balise(balise & ".FontUnderline", isUnderline(displaygraph.FontStyle), Nothing)
        GetData_Balise(balise & ".FontStrikethru", isStrikeout(displaygraph.FontStyle), Nothing)

        ' The fore color uses the same reset, read and version-dependent decoding as the other
        ' colors.
        tmpColorReader = Nothing
        GetData_Balise(balise & ".ForeColor", tmpColorReader, Nothing)
        If tmpColorReader IsNot Nothing Then
            If GEN_Info.Version < 7 Then
                displaygraph.ForeColor = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
            Else
                displaygraph.ForeColor = strToColor(tmpColorReader)
            End If
        End If

        ' Label sizes and separations for both axes, plus the flags for showing units in captions,
        ' are read directly.
        GetData_Balise(balise & ".labelY_size", displaygraph.labelY_size, Nothing)
        GetData_Balise(balise & ".labelX_size", displaygraph.labelX_size, Nothing)
        GetData_Balise(balise & ".labelY_separation", displaygraph.labelY_separation, Nothing)
        GetData_Balise(balise & ".labelX_separation", displaygraph.labelX_separation, Nothing)

        GetData_Balise(balise & ".XunitInCaption", displaygraph.XunitInCaption, Nothing)
        GetData_Balise(balise & ".YunitInCaption", displaygraph.YunitInCaption, Nothing)


        ' The X and Y axis settings mirror each other: increment, format, font name, size, bold
        ' and italic flags, then a version-decoded fore color. Underline and strikethrough are
        ' read only for the main font, not for the axes.
        GetData_Balise(balise & ".IncrementX", displaygraph.IncrementX, Nothing)
        GetData_Balise(balise & ".IncrementX_F", displaygraph.IncrementX_F, Nothing)
        GetData_Balise(balise & ".IncrementY", displaygraph.IncrementY, Nothing)
        GetData_Balise(balise & ".IncrementY_F", displaygraph.IncrementY_F, Nothing)
        GetData_Balise(balise & ".XFormat", displaygraph.XFormat, Nothing)
        GetData_Balise(balise & ".XFontName", displaygraph.XFontName, Nothing)
        GetData_Balise(balise & ".XFontSize", displaygraph.XFontSize, Nothing)
        GetData_Balise(balise & ".XFontBold", isBold(displaygraph.XFontStyle), Nothing)
        GetData_Balise(balise & ".XFontItalic", isItalic(displaygraph.XFontStyle), Nothing)
        tmpColorReader = Nothing
        GetData_Balise(balise & ".XForeColor", tmpColorReader, Nothing)
        If tmpColorReader IsNot Nothing Then
            If GEN_Info.Version < 7 Then
                displaygraph.XForeColor = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
            Else
                displaygraph.XForeColor = strToColor(tmpColorReader)
            End If
        End If
        GetData_Balise(balise & ".YFormat", displaygraph.YFormat, Nothing)
        GetData_Balise(balise & ".YFontName", displaygraph.YFontName, Nothing)
        GetData_Balise(balise & ".YFontSize", displaygraph.YFontSize, Nothing)
        GetData_Balise(balise & ".YFontBold", isBold(displaygraph.YFontStyle), Nothing)
        GetData_Balise(balise & ".YFontItalic", isItalic(displaygraph.YFontStyle), Nothing)
        tmpColorReader = Nothing
        GetData_Balise(balise & ".YForeColor", tmpColorReader, Nothing)
        If tmpColorReader IsNot Nothing Then
            If GEN_Info.Version < 7 Then
                displaygraph.YForeColor = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
            Else
                displaygraph.YForeColor = strToColor(tmpColorReader)
            End If
        End If

        ' Grid type, width, major and minor grid flags, and minor ticks are read per axis
        ' direction.
        GetData_Balise(balise & ".GridType", displaygraph.GridType, Nothing)
        GetData_Balise(balise & ".GridWidth", displaygraph.GridWidth, Nothing)
        GetData_Balise(balise & ".GridMajor_X", displaygraph.GridMajor_X, Nothing)
        GetData_Balise(balise & ".GridMajor_Y", displaygraph.GridMajor_Y, Nothing)
        GetData_Balise(balise & ".GridMinor_X", displaygraph.GridMinor_X, Nothing)
        GetData_Balise(balise & ".GridMinor_Y", displaygraph.GridMinor_Y, Nothing)
        GetData_Balise(balise & ".TickMinor_X", displaygraph.TickMinor_X, Nothing)
        GetData_Balise(balise & ".TickMinor_Y", displaygraph.TickMinor_Y, Nothing)

        GetData_Balise(balise & ".AxesAssociation", displaygraph.AxesAssociation, Nothing)
        GetData_Balise(balise & ".TableFormat_X", displaygraph.TableFormat_X, Nothing)
        GetData_Balise(balise & ".TableFormat_Y", displaygraph.TableFormat_Y, Nothing)
        GetData_Balise(balise & ".TableFormat_Z", displaygraph.TableFormat_Z, Nothing)

        ' NbAxesY and iMultiAxes must be read before the test below, because they decide whether
        ' the multi-axes block runs, which shared entry it fills, and how many axes it loops over.
        GetData_Balise(balise & ".NbAxesY", displaygraph.NbAxesY, Nothing)
        GetData_Balise(balise & ".ImultiAxes", displaygraph.iMultiAxes, Nothing)

        ' A recorded count of 0 or 1 skips the block entirely, so
        ' GEN_Defaut.DisplayGraph_MultiAxes is left untouched for single-axis graphs.
        If displaygraph.NbAxesY > 1 Then

            ' Called before the With block, which indexes DisplayGraph_MultiAxes at iMultiAxes and
            ' then addresses per-axis arrays up to NbAxesY.
            GEN_Gestion_Graphs.GEN_MultiAxes_RedimPreserve(displaygraph.iMultiAxes, displaygraph.NbAxesY)
            With GEN_Defaut.DisplayGraph_MultiAxes(displaygraph.iMultiAxes)
                ' Multi-axes keys append "axes" and the index without a separating dot. For
                ' example, balise "G" with iMultiAxes 3 gives "Gaxes3.NbAxes".
                GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".NbAxes", .NbAxes, Nothing)
                GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".FrmIndice", .FrmIndice, Nothing)
                GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".NbGraph", .NbGraph, Nothing)

                ' Per-axis settings are 1-based. With NbAxesY = 3, keys such as "Gaxes3.Caption1"
                ' through "Gaxes3.Caption3" fill entries 1 to 3.
                For iY = 1 To displaygraph.NbAxesY
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".VarIndice" & CType(iY, String), .VarIndice(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".Caption" & CType(iY, String), .Caption(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".unit_type" & CType(iY, String), .unit_type(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".Unit" & CType(iY, String), .unit(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".Unit_Factor" & CType(iY, String), .Unit_Factor(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".Unitshift" & CType(iY, String), .Unitshift(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".Format" & CType(iY, String), .Format_Renamed(iY), Nothing)


                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".FontName" & CType(iY, String), .FontName(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".FontSize" & CType(iY, String), .FontSize(iY), Nothing)
                    ' Only bold and italic are read for each axis's font, with targets given by
                    ' isBold and isItalic on that axis's FontStyle entry.
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".FontBold" & CType(iY, String), isBold(.FontStyle(iY)), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".FontItalic" & CType(iY, String), isItalic(.FontStyle(iY)), Nothing)
                    tmpColorReader = Nothing
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".ForeColor" & CType(iY, String), tmpColorReader, Nothing)
                    ' A missing per-axis fore color leaves that entry unchanged. Unlike the
                    ' EditPoints branch above, there is no Black default here.
                    If tmpColorReader IsNot Nothing Then
                        If GEN_Info.Version < 7 Then
                            .ForeColor(iY) = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
                        Else
                            .ForeColor(iY) = strToColor(tmpColorReader)
                        End If
                    End If
                    ' Tick, grid, range, increment, label and EditPoints settings are read per
                    ' axis with the same 1-based suffix.
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".TickMinor" & CType(iY, String), .TickMinor(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".GridMinor" & CType(iY, String), .GridMinor(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".GridType" & CType(iY, String), .GridType(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".GridWidth" & CType(iY, String), .GridWidth(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".GridMajor" & CType(iY, String), .GridMajor(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".Auto" & CType(iY, String), .Auto_Renamed(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".LogScale" & CType(iY, String), .LogScale(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".Min_SI" & CType(iY, String), .Min_SI(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".Max_SI" & CType(iY, String), .Max_SI(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".Min_F" & CType(iY, String), .Min_F(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".Max_F" & CType(iY, String), .Max_F(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".Increment" & CType(iY, String), .Increment(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".Increment_F" & CType(iY, String), .Increment_F(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".label_separation" & CType(iY, String), .label_separation(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".label_size" & CType(iY, String), .label_size(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".EditPoints" & CType(iY, String), .EditPoints_Renamed(iY), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".EditPoints_CodeLP" & CType(iY, String), .Editpoints_CodeLP(iY), Nothing)
                Next

                ' With iY fixed at 0, only row 0 of the multi-axes line and symbol grids is
                ' filled. For example, iZ = 2 with iMultiAxes 3 and balise "G" gives the key
                ' "Gaxes3.LineColor02".
                iY = 0
                For iZ = 1 To displaygraph.NbAxesY
                    tmpColorReader = Nothing
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".LineColor" & CType(iY, String) & CType(iZ, String), tmpColorReader, Nothing)
                    ' As in the common grid loop, a missing color key here keeps the existing
                    ' entry and is not forced to Black.
                    If tmpColorReader IsNot Nothing Then
                        If GEN_Info.Version < 7 Then
                            .LineColor(iY, iZ) = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
                        Else
                            .LineColor(iY, iZ) = strToColor(tmpColorReader)
                        End If
                    End If
                    tmpColorReader = Nothing
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".SymColor" & CType(iY, String) & CType(iZ, String), tmpColorReader, Nothing)
                    If tmpColorReader IsNot Nothing Then
                        If GEN_Info.Version < 7 Then
                            .SymColor(iY, iZ) = System.Drawing.ColorTranslator.FromWin32(tmpColorReader)
                        Else
                            .SymColor(iY, iZ) = strToColor(tmpColorReader)
                        End If
                    End If
                    ' The per-axis sizes and styles share the "0" row prefix with the colors, so
                    ' "Gaxes3.LineSize01" fills LineSize(0, 1).
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".LineSize" & CType(iY, String) & CType(iZ, String), .LineSize(iY, iZ), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".SymSize" & CType(iY, String) & CType(iZ, String), .SymSize(iY, iZ), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".LineStyle" & CType(iY, String) & CType(iZ, String), .LineStyle(iY, iZ), Nothing)
                    GetData_Balise(balise & "axes" & CType(displaygraph.iMultiAxes, String) & ".SymStyle" & CType(iY, String) & CType(iZ, String), .SymStyle(iY, iZ), Nothing)
                Next
            End With
        End If
    End Sub

End Module
