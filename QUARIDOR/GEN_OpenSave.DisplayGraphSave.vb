' Writes every setting of one displaygraph structure as a run of key/value lines through
' loWriteLine, each key built from the caller's balise plus a dotted field name. A line keyed by
' balise alone comes first. It is followed by window geometry, display flags, curve families,
' style tables, axis scaling, colours, fonts, margins, labels and grid options. Which curve
' families are written depends on whether balise contains "EditPoints". When the graph has more
' than one Y axis, a further block is read from the shared GEN_Defaut.DisplayGraph_MultiAxes table
' at the graph's iMultiAxes index rather than from the structure passed in.
Partial Module GEN_OpenSave

#Region "DISPLAYGRAPH SETTINGS : Serialization"
    '=================================================================================
    ' Save displaygraph Settings
    ' ================================================================================

    Public Sub GENSave_DisplayGraph(ByRef displaygraph As displaygraph, ByRef balise As String)
        ' i and t are the loop counters for the style grid and for the per-axis loops; in the last
        ' loop i is also reused as a fixed row index.
        Dim i, t As Short
        ' iRes and bCheck only carry the result of the EditPoints test that chooses which curve
        ' families are written.
        Dim iRes As Integer
        Dim bCheck As Boolean

        ' Cle, Valeur and Chaine are shared module-level variables, so they are cleared at the
        ' start of each save. Chaine is then passed as the last argument of every call and as the
        ' value of the opening line.
        Cle = Nothing
        Valeur = Nothing
        Chaine = Nothing

        ' The block opens with a line keyed by balise itself, before any dotted field key.
        loWriteLine(1, balise, Chaine, Chaine)
        ' Form position and size are written first, each under balise plus the field name.
        loWriteLine(1, balise & ".FrmHeight", displaygraph.FrmHeight, Chaine)
        loWriteLine(1, balise & ".FrmLeft", displaygraph.FrmLeft, Chaine)
        loWriteLine(1, balise & ".FrmTop", displaygraph.FrmTop, Chaine)
        loWriteLine(1, balise & ".FrmWidth", displaygraph.FrmWidth, Chaine)


        ' Plain display toggles follow. The key text is chosen here, so .MinMax and .Knots are
        ' capitalised differently from the minmax and knots fields they come from.
        loWriteLine(1, balise & ".Visible", displaygraph.Visible, Chaine)
        loWriteLine(1, balise & ".Reticule", displaygraph.Reticule, Chaine)
        loWriteLine(1, balise & ".Origine", displaygraph.Origine, Chaine)
        loWriteLine(1, balise & ".EndPoints", displaygraph.EndPoints, Chaine)
        loWriteLine(1, balise & ".AddedPoints", displaygraph.AddedPoints, Chaine)
        loWriteLine(1, balise & ".MinMax", displaygraph.minmax, Chaine)
        loWriteLine(1, balise & ".Knots", displaygraph.knots, Chaine)
        loWriteLine(1, balise & ".FullWindow", displaygraph.FullWindow, Chaine)
        loWriteLine(1, balise & ".BlocTimes", displaygraph.BlocTimes, Chaine)

        ' Each curve family is written as four keys: its own flag plus _CodeLP, _Ref and _NonRef
        ' companions. The same four-key pattern repeats for Optimized, Simulation and CurveBackUp
        ' below.
        loWriteLine(1, balise & ".Analytical", displaygraph.Analytical, Chaine)
        loWriteLine(1, balise & ".Analytical_NbPoints", displaygraph.Analytical_NbPoints, Chaine)
        loWriteLine(1, balise & ".Analytical_LogScale", displaygraph.Analytical_LogScale, Chaine)
        loWriteLine(1, balise & ".Analytical_CodeLP", displaygraph.Analytical_CodeLP, Chaine)
        loWriteLine(1, balise & ".Analytical_Ref", displaygraph.Analytical_Ref, Chaine)
        loWriteLine(1, balise & ".Analytical_NonRef", displaygraph.Analytical_NonRef, Chaine)

        ' The key reads .EditPoints while the value comes from EditPoints_Renamed, so key text and
        ' field name differ. The same holds for .DataPoints and Datapoints_Renamed further down.
        loWriteLine(1, balise & ".EditPoints", displaygraph.EditPoints_Renamed, Chaine)
        loWriteLine(1, balise & ".EditPoints_CodeLP", displaygraph.Editpoints_CodeLP, Chaine)
        loWriteLine(1, balise & ".EditPoints_Ref", displaygraph.Editpoints_Ref, Chaine)
        loWriteLine(1, balise & ".EditPoints_NonRef", displaygraph.Editpoints_NonRef, Chaine)

        ' InStr with CompareMethod.Text searches without regard to case and returns a 1-based
        ' position, or 0 when absent. A balise such as "Graph_editpoints" gives a positive result,
        ' while "Graph_Main" gives 0.
        iRes = InStr(balise, "EditPoints", CompareMethod.Text)
        bCheck = iRes > 0
        ' Exactly one of the two groups is written. An EditPoints balise gets the data-point and
        ' correction keys; any other balise gets the Optimized, Simulation and CurveBackUp
        ' families, so the key set of a block depends on balise.
        If bCheck = True Then

            ' Faux pour group
            loWriteLine(1, balise & ".DataPoints", displaygraph.Datapoints_Renamed, Chaine)
            loWriteLine(1, balise & ".DataPoints_CodeLP", displaygraph.DataPoints_CodeLP, Chaine)
            ' These keys are spelled .Editpoints_Cor with a lower-case p, unlike the .EditPoints
            ' key written above.
            loWriteLine(1, balise & ".Editpoints_Cor", displaygraph.Editpoints_Cor, Chaine)
            loWriteLine(1, balise & ".Editpoints_Cor_CodeLP", displaygraph.Editpoints_Cor_CodeLP, Chaine)

        Else

            ' Non-EditPoints blocks carry twelve keys here: three families of four keys each.
            loWriteLine(1, balise & ".Optimized", displaygraph.Optimized, Chaine)
            loWriteLine(1, balise & ".Optimized_CodeLP", displaygraph.Optimized_CodeLP, Chaine)
            loWriteLine(1, balise & ".Optimized_Ref", displaygraph.Optimized_Ref, Chaine)
            loWriteLine(1, balise & ".Optimized_NonRef", displaygraph.Optimized_NonRef, Chaine)

            loWriteLine(1, balise & ".Simulation", displaygraph.Simulation, Chaine)
            loWriteLine(1, balise & ".Simulation_CodeLP", displaygraph.Simulation_CodeLP, Chaine)
            loWriteLine(1, balise & ".Simulation_Ref", displaygraph.Simulation_Ref, Chaine)
            loWriteLine(1, balise & ".Simulation_NonRef", displaygraph.Simulation_NonRef, Chaine)

            loWriteLine(1, balise & ".CurveBackUp", displaygraph.CurveBackUp, Chaine)
            loWriteLine(1, balise & ".CurveBackUp_CodeLP", displaygraph.CurveBackUp_CodeLP, Chaine)
            loWriteLine(1, balise & ".CurveBackUp_Ref", displaygraph.CurveBackUp_Ref, Chaine)
            loWriteLine(1, balise & ".CurveBackUp_NonRef", displaygraph.CurveBackUp_NonRef, Chaine)

        End If

        ' The style tables form a 5 by 3 grid, giving 15 cells with 6 keys each, 90 lines in all.
        ' i and t are appended with no separator, so i = 3, t = 2 gives .LineColor32. Both indices
        ' stay single digits, so every key is distinct.
        For i = 0 To 4
            For t = 0 To 2
                loWriteLine(1, balise & ".LineColor" & i & t, displaygraph.LineColor(i, t).ToString, Chaine)
                loWriteLine(1, balise & ".SymColor" & i & t, displaygraph.SymColor(i, t).ToString, Chaine)
                loWriteLine(1, balise & ".LineSize" & i & t, displaygraph.LineSize(i, t), Chaine)
                loWriteLine(1, balise & ".SymSize" & i & t, displaygraph.SymSize(i, t), Chaine)
                loWriteLine(1, balise & ".LineStyle" & i & t, displaygraph.LineStyle(i, t), Chaine)
                loWriteLine(1, balise & ".SymStyle" & i & t, displaygraph.SymStyle(i, t), Chaine)
            Next t
        Next i

        ' Axis scaling follows. The X and Y bounds are written twice, once as the _SI pair and
        ' once as the _F pair, next to the AutoX, AutoY and log-scale flags.
        loWriteLine(1, balise & ".Var_Nb", displaygraph.Var_Nb, Chaine)
        loWriteLine(1, balise & ".Memory", displaygraph.Memory, Chaine)
        loWriteLine(1, balise & ".AutoX", displaygraph.AutoX, Chaine)
        loWriteLine(1, balise & ".LogScaleX", displaygraph.LogScaleX, Chaine)
        loWriteLine(1, balise & ".LogScaleY", displaygraph.LogScaleY, Chaine)
        loWriteLine(1, balise & ".MinX_SI", displaygraph.MinX_SI, Chaine)
        loWriteLine(1, balise & ".MaxX_SI", displaygraph.MaxX_SI, Chaine)
        loWriteLine(1, balise & ".AutoY", displaygraph.AutoY, Chaine)
        loWriteLine(1, balise & ".MinY_SI", displaygraph.MinY_SI, Chaine)
        loWriteLine(1, balise & ".MaxY_SI", displaygraph.MaxY_SI, Chaine)
        loWriteLine(1, balise & ".MinX_F", displaygraph.MinX_F, Chaine)
        loWriteLine(1, balise & ".MaxX_F", displaygraph.MaxX_F, Chaine)
        loWriteLine(1, balise & ".MinY_F", displaygraph.MinY_F, Chaine)
        loWriteLine(1, balise & ".MaxY_F", displaygraph.MaxY_F, Chaine)

        ' Colours are written through ToString, so the saved value is the colour's text form
        ' rather than a number.
        loWriteLine(1, balise & ".PanelColor", displaygraph.PanelColor.ToString, Chaine)
        loWriteLine(1, balise & ".PanelBorder", displaygraph.PanelBorder, Chaine)
        loWriteLine(1, balise & ".BackColor", displaygraph.BackColor.ToString, Chaine)
        loWriteLine(1, balise & ".Back_Transparent", displaygraph.Back_Transparent, Chaine)

        ' The gradient is written as an on/off flag, two colours in text form and a direction
        ' value.
        loWriteLine(1, balise & ".Gradient", displaygraph.Gradient, Chaine)
        loWriteLine(1, balise & ".Gradient_StartColor", displaygraph.Gradient_StartColor.ToString, Chaine)
        loWriteLine(1, balise & ".Gradient_EndColor", displaygraph.Gradient_EndColor.ToString, Chaine)
        loWriteLine(1, balise & ".Gradient_Direction", displaygraph.Gradient_Direction, Chaine)

        ' Margins come before the main font settings, each written as its own key.
        loWriteLine(1, balise & ".MarginTop", displaygraph.MarginTop, Chaine)
        loWriteLine(1, balise & ".MarginBottom", displaygraph.MarginBottom, Chaine)
        loWriteLine(1, balise & ".MarginLeft", displaygraph.MarginLeft, Chaine)
        loWriteLine(1, balise & ".MarginRight", displaygraph.MarginRight, Chaine)
        ' The font name and size are written as they are.
        loWriteLine(1, balise & ".FontName", displaygraph.FontName, Chaine)
        loWriteLine(1, balise & ".FontSize", displaygraph.FontSize, Chaine)
        ' FontStyle is never written as one value. isBold, isItalic, isUnderline and isStrikeout
        ' each reduce it to a separate flag key.
        loWriteLine(1, balise & ".FontBold", isBold(displaygraph.FontStyle), Chaine)
        loWriteLine(1, balise & ".FontItalic", isItalic(displaygraph.FontStyle), Chaine)
        loWriteLine(1, balise & ".FontUnderline", isUnderline(displaygraph.FontStyle), Chaine)
        loWriteLine(1, balise & ".FontStrikethru", isStrikeout(displaygraph.FontStyle), Chaine)
        loWriteLine(1, balise & ".ForeColor", displaygraph.ForeColor.ToString, Chaine)

        ' Label sizes, separations, unit-in-caption flags and tick increments are written in _F
        ' and plain variants for each axis.
        loWriteLine(1, balise & ".labelY_size", displaygraph.labelY_size, Chaine)
        loWriteLine(1, balise & ".labelX_size", displaygraph.labelX_size, Chaine)
        loWriteLine(1, balise & ".labelY_separation", displaygraph.labelY_separation, Chaine)
        loWriteLine(1, balise & ".labelX_separation", displaygraph.labelX_separation, Chaine)
        loWriteLine(1, balise & ".YunitInCaption", displaygraph.YunitInCaption, Chaine)
        loWriteLine(1, balise & ".XunitInCaption", displaygraph.XunitInCaption, Chaine)
        loWriteLine(1, balise & ".IncrementX", displaygraph.IncrementX, Chaine)
        loWriteLine(1, balise & ".IncrementX_F", displaygraph.IncrementX_F, Chaine)
        loWriteLine(1, balise & ".IncrementY", displaygraph.IncrementY, Chaine)
        loWriteLine(1, balise & ".IncrementY_F", displaygraph.IncrementY_F, Chaine)

        loWriteLine(1, balise & ".YFormat", displaygraph.YFormat, Chaine)
        loWriteLine(1, balise & ".YFontName", displaygraph.YFontName, Chaine)
        loWriteLine(1, balise & ".YFontSize", displaygraph.YFontSize, Chaine)
        ' For the Y and X axis label fonts only the bold and italic flags are written. Underline
        ' and strikeout of YFontStyle and XFontStyle do not appear in the output.
        loWriteLine(1, balise & ".YFontBold", isBold(displaygraph.YFontStyle), Chaine)
        loWriteLine(1, balise & ".YFontItalic", isItalic(displaygraph.YFontStyle), Chaine)
        loWriteLine(1, balise & ".YForeColor", displaygraph.YForeColor.ToString, Chaine)

        loWriteLine(1, balise & ".XFormat", displaygraph.XFormat, Chaine)
        loWriteLine(1, balise & ".XFontName", displaygraph.XFontName, Chaine)
        loWriteLine(1, balise & ".XFontSize", displaygraph.XFontSize, Chaine)
        loWriteLine(1, balise & ".XFontBold", isBold(displaygraph.XFontStyle), Chaine)
        loWriteLine(1, balise & ".XFontItalic", isItalic(displaygraph.XFontStyle), Chaine)
        loWriteLine(1, balise & ".XForeColor", displaygraph.XForeColor.ToString, Chaine)

        ' Grid and tick options are written for X and Y separately, then the axes association and
        ' the three table formats.
        loWriteLine(1, balise & ".GridType", displaygraph.GridType, Chaine)
        loWriteLine(1, balise & ".GridWidth", displaygraph.GridWidth, Chaine)
        loWriteLine(1, balise & ".GridMajor_X", displaygraph.GridMajor_X, Chaine)
        loWriteLine(1, balise & ".GridMajor_Y", displaygraph.GridMajor_Y, Chaine)
        loWriteLine(1, balise & ".GridMinor_X", displaygraph.GridMinor_X, Chaine)
        loWriteLine(1, balise & ".GridMinor_Y", displaygraph.GridMinor_Y, Chaine)
        loWriteLine(1, balise & ".TickMinor_X", displaygraph.TickMinor_X, Chaine)
        loWriteLine(1, balise & ".TickMinor_Y", displaygraph.TickMinor_Y, Chaine)
        loWriteLine(1, balise & ".AxesAssociation", displaygraph.AxesAssociation, Chaine)
        loWriteLine(1, balise & ".TableFormat_X", displaygraph.TableFormat_X, Chaine)
        loWriteLine(1, balise & ".TableFormat_Y", displaygraph.TableFormat_Y, Chaine)
        loWriteLine(1, balise & ".TableFormat_Z", displaygraph.TableFormat_Z, Chaine)

        ' NbAxesY and iMultiAxes are written before the block they control, so they appear even
        ' when no multi-axis block follows.
        loWriteLine(1, balise & ".NbAxesY", displaygraph.NbAxesY, Chaine)
        loWriteLine(1, balise & ".ImultiAxes", displaygraph.iMultiAxes, Chaine)

        ' Only a graph with two or more Y axes writes the multi-axis block. With NbAxesY of 0 or
        ' 1, the method ends after the keys above.
        If displaygraph.NbAxesY > 1 Then

            ' Values come from the shared GEN_Defaut.DisplayGraph_MultiAxes entry picked by
            ' iMultiAxes, not from the displaygraph argument. Keys append "axes" and the index
            ' right after balise with no dot, so balise "G" with iMultiAxes 2 gives
            ' "Gaxes2.NbAxes".
            With GEN_Defaut.DisplayGraph_MultiAxes(displaygraph.iMultiAxes)

                loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".NbAxes", .NbAxes, Chaine)
                loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".FrmIndice", .FrmIndice, Chaine)
                loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".NbGraph", .NbGraph, Chaine)

                ' Per-axis arrays are read from index 1 to NbAxesY, and that index is appended to
                ' each key. NbAxesY = 3 gives .Caption1 to .Caption3; entry 0 of these arrays is
                ' not written.
                For i = 1 To displaygraph.NbAxesY
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".VarIndice" & i, .VarIndice(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".Caption" & i, .Caption(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".unit_type" & i, .unit_type(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".Unit" & i, .unit(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".Unit_Factor" & i, .Unit_Factor(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".Unitshift" & i, .Unitshift(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".Format" & i, .Format_Renamed(i), Chaine)

                    ' As in the main block, each axis font is written as name, size, separate bold
                    ' and italic flags, and a colour in text form.
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".FontName" & i, .FontName(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".FontSize" & i, .FontSize(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".FontBold" & i, isBold(.FontStyle(i)), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".FontItalic" & i, isItalic(.FontStyle(i)), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".ForeColor" & i, .ForeColor(i).ToString, Chaine)

                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".TickMinor" & i, .TickMinor(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".GridMinor" & i, .GridMinor(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".GridType" & i, .GridType(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".GridWidth" & i, .GridWidth(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".GridMajor" & i, .GridMajor(i), Chaine)

                    ' Each axis carries its own auto flag, log scale, _SI and _F bounds,
                    ' increments and label layout, mirroring the single X and Y keys above.
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".Auto" & i, .Auto_Renamed(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".LogScale" & i, .LogScale(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".Min_SI" & i, .Min_SI(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".Max_SI" & i, .Max_SI(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".Min_F" & i, .Min_F(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".Max_F" & i, .Max_F(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".Increment" & i, .Increment(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".Increment_F" & i, .Increment_F(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".label_separation" & i, .label_separation(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".label_size" & i, .label_size(i), Chaine)

                    ' The per-axis EditPoints key again takes its value from EditPoints_Renamed.
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".EditPoints" & i, .EditPoints_Renamed(i), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".EditPoints_CodeLP" & i, .Editpoints_CodeLP(i), Chaine)

                Next

                ' After the loop above, i holds NbAxesY + 1, so it is reset to 0. The line-style
                ' tables of this entry are then read from row 0 only, in columns 1 to NbAxesY,
                ' giving keys such as .LineColor01 for t = 1.
                i = 0
                For t = 1 To displaygraph.NbAxesY
                    ' Six style keys are written per axis, with the colours again written through
                    ' ToString.
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".LineColor" & i & t, .LineColor(i, t).ToString, Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".SymColor" & i & t, .SymColor(i, t).ToString, Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".LineSize" & i & t, .LineSize(i, t), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".SymSize" & i & t, .SymSize(i, t), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".LineStyle" & i & t, .LineStyle(i, t), Chaine)
                    loWriteLine(1, balise & "axes" & displaygraph.iMultiAxes & ".SymStyle" & i & t, .SymStyle(i, t), Chaine)
                Next

            End With
        End If

    End Sub

#End Region

End Module
