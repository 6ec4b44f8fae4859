' Builds tab-separated text tables from the graph series of the current item (Indice) and shows
' each one in its own frmGEN_Table window. Each GEN_Calcul_TableData_* routine first checks the
' item's Table_Visible flag and builds column formats and "Caption (Unit)" headers. It then
' handles each enabled series (main, Ref, NonRef) in turn: it calls one of the two converters,
' which fill the shared GEN_TableData record, and on success passes a title suffix through
' Replace_Table_Suffix to GEN_Affichage_Table. GEN_TableData must therefore be filled just before
' each display call, and the next series overwrites it. GEN_Efface_Table closes the table windows
' again.
Option Compare Text

Imports DAQ_Misc

Module GEN_Gestion_Table

    ''' <summary>
    ''' Only GEN_Calcul_TableData_Graph_EditPoints uses these module-level Suffix, header and
    ''' formatX. The other routines declare locals with the same names that hide them, and
    ''' GEN_Affichage_Table's parameter hides Suffix.
    ''' </summary>
    Dim Suffix As String
    Dim header(2) As String
    Dim formatX(2) As String

    ''' <summary>
    ''' Opens a new table window titled with the item's property name plus Suffix and loads it from
    ''' whatever GEN_TableData currently holds, so the caller must have just run a converter.
    ''' </summary>
    Sub GEN_Affichage_Table(ByRef Suffix As String)

        ' Indice 0 means no item is selected, so no window is opened and no VAR_InfoProperties
        ' entry is read.
        If Indice = 0 Then Exit Sub
        ' A fresh form is created on every call, so displaying three series in a row leaves three
        ' separate windows open.
        Dim frmTable As New frmGEN_Table

        frmTable.Text = VAR_InfoProperties(Indice).Name & Suffix
        ' The flag is True only while Show runs, so code reached during the form's first display
        ' sees it raised. It is cleared before the table contents are loaded.
        Navigation.Flag_Initialization = True
        frmTable.Show()
        Navigation.Flag_Initialization = False
        With GEN_TableData
            ' NbCol, NbRow, tableau and header are passed as the converter left them: tableau(1)
            ' holds the whole body text and header(1) holds the header row.
            frmTable.Actualise_Table(.NbCol, .NbRow, .tableau, .header)
        End With

    End Sub
    ''' <summary>
    ''' Shows up to four tables (datapoints, corrected edit points, edit points, analytical), all
    ''' taken from VAR_GraphData and gated by the VAR_DisplayGraph_EditPoints flags.
    ''' </summary>
    Sub GEN_Calcul_TableData_Graph_EditPoints()

        Dim n As Integer
        Dim Succes As Boolean
        If Indice = 0 Then Exit Sub
        Select_DisplayGraph()

        If Not VAR_DisplayGraph_EditPoints(Indice).Table_Visible Then Exit Sub
        ' GEN_GraphData_To_Tabel reads only formatX(0) and formatX(1), so the Z format and
        ' header(2) are prepared here but not used by the conversions below.
        formatX(0) = VAR_DisplayGraph_EditPoints(Indice).TableFormat_X
        formatX(1) = VAR_DisplayGraph_EditPoints(Indice).TableFormat_Y
        formatX(2) = VAR_DisplayGraph_EditPoints(Indice).TableFormat_Z

        ' Each header is "Caption (Unit)". For example, caption "P" with unit "bar" gives "P
        ' (bar)".
        header(0) = String.Concat(VAR_InfoGraph_EditPoints(Indice).CaptionX, " (", VAR_InfoGraph_EditPoints(Indice).UnitX, ")")
        header(1) = String.Concat(VAR_InfoGraph_EditPoints(Indice).CaptionY, " (", VAR_InfoGraph_EditPoints(Indice).UnitY, ")")
        header(2) = String.Concat(VAR_InfoGraph_EditPoints(Indice).UnitZ_Type, " (", VAR_InfoGraph_EditPoints(Indice).UnitZ, ")")

        If VAR_DisplayGraph_EditPoints(Indice).Datapoints_Renamed Then
            With VAR_GraphData(Indice)
                n = .DataPoints_NbPoints
                ' No KeepPoint is passed, so the default -1.0E+30 applies and every datapoint is
                ' printed whatever its code in row 3.
                GEN_GraphData_To_Tabel(n, .DataPoints_Value, formatX, header, Succes)
                ' The converter resets Succes to False on entry and sets it True only when n > 0,
                ' so an empty series opens no window.
                If Succes Then
                    Suffix = " datapoints " & VAR_DisplayGraph_EditPoints(Indice).LabelTable_3
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If

        If VAR_DisplayGraph_EditPoints(Indice).Editpoints_Cor Then
            With VAR_GraphData(Indice)
                n = .EditPoints_Cor_NbPoints_QVol
                ' A KeepPoint of -0.5 blanks points whose code is -0.5 or lower. A code of -1
                ' gives an empty row, while 0 or 1 is printed.
                GEN_GraphData_To_Tabel(n, .EditPoints_Cor_Value, formatX, header, Succes, -0.5)
                If Succes Then
                    Suffix = " Editpoints_Cor " & VAR_DisplayGraph_EditPoints(Indice).LabelTable_3
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If

        If VAR_DisplayGraph_EditPoints(Indice).EditPoints_Renamed Then
            With VAR_GraphData(Indice)
                n = .EditPoints_NbPoints
                GEN_GraphData_To_Tabel(n, .EditPoints_Value, formatX, header, Succes, -0.5)
                If Succes Then
                    Suffix = " EditPoints " & VAR_DisplayGraph_EditPoints(Indice).LabelTable_3
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If

        If VAR_DisplayGraph_EditPoints(Indice).Analytical Then
            With VAR_GraphData(Indice)
                n = .Analytical_NbPoints
                GEN_GraphData_To_Tabel(n, .Analytical_Value, formatX, header, Succes, -0.5)
                If Succes Then
                    Suffix = " analytical " & VAR_DisplayGraph_EditPoints(Indice).LabelTable_3
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If

    End Sub
    ''' <summary>
    ''' Shows two-column analytical tables for the main, Ref and NonRef data sets. Each uses its own
    ''' label: LabelTable_3, LabelTable_1 and LabelTable_2 respectively.
    ''' </summary>
    Sub GEN_Calcul_TableData_XY_Analytical()

        Dim N As Integer
        Dim header(1) As String
        Dim formatXY(1) As String

        If Indice = 0 Then Exit Sub
        Select_DisplayGraph()
        If Not VAR_DisplayGraph_XY(Indice).Table_Visible Then Exit Sub
        formatXY(0) = VAR_DisplayGraph_XY(Indice).TableFormat_X
        formatXY(1) = VAR_DisplayGraph_XY(Indice).TableFormat_Y

        header(0) = String.Concat(VAR_InfoGraph_XY(Indice).CaptionX, " (", VAR_InfoGraph_XY(Indice).UnitX, ")")
        header(1) = String.Concat(VAR_InfoGraph_XY(Indice).CaptionY, " (", VAR_InfoGraph_XY(Indice).UnitY, ")")

        Dim Suffix As String
        Dim Succes As Boolean
        If VAR_DisplayGraph_XY(Indice).Analytical Then
            With VAR_GraphData(Indice)
                N = .Analytical_NbPoints
                ' The analytical values are laid out as (component, point), with x in row 1, y in
                ' row 2 and the keep code in row 3.
                GEN_GraphData_To_Tabel(N, .Analytical_Value, formatXY, header, Succes, -0.5)
                If Succes Then
                    Suffix = " analytical " & VAR_DisplayGraph_XY(Indice).LabelTable_3
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If
        ' The Ref series comes from VAR_GraphData_Ref but shares the headers and formats built
        ' above from VAR_InfoGraph_XY.
        If VAR_DisplayGraph_XY(Indice).Analytical_Ref Then
            With VAR_GraphData_Ref(Indice)
                N = .Analytical_NbPoints
                GEN_GraphData_To_Tabel(N, .Analytical_Value, formatXY, header, Succes, -0.5)
                If Succes Then
                    Suffix = " analytical " & VAR_DisplayGraph_XY(Indice).LabelTable_1
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If
        If VAR_DisplayGraph_XY(Indice).Analytical_NonRef Then
            With VAR_GraphData_NonRef(Indice)
                N = .Analytical_NbPoints
                GEN_GraphData_To_Tabel(N, .Analytical_Value, formatXY, header, Succes, -0.5)
                If Succes Then
                    Suffix = " analytical " & VAR_DisplayGraph_XY(Indice).LabelTable_2
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Shows curve backup tables for the three data sets through the profile converter, which puts
    ''' one shared X column first and then one Y column per curve.
    ''' </summary>
    Sub GEN_Calcul_TableData_XY_CurveBackUp()

        Dim n, M As Integer
        Dim formatXYZ(2) As String
        Dim Suffix As String
        Dim header(2) As String

        If Indice = 0 Then Exit Sub
        Select_DisplayGraph()
        If Not VAR_DisplayGraph_XY(Indice).Table_Visible Then Exit Sub
        formatXYZ(0) = VAR_DisplayGraph_XY(Indice).TableFormat_X
        formatXYZ(1) = VAR_DisplayGraph_XY(Indice).TableFormat_Y
        formatXYZ(2) = VAR_DisplayGraph_XY(Indice).TableFormat_Z

        header(0) = String.Concat(VAR_InfoGraph_XY(Indice).CaptionX, " (", VAR_InfoGraph_XY(Indice).UnitX, ")")
        header(1) = String.Concat(VAR_InfoGraph_XY(Indice).CaptionY, " (", VAR_InfoGraph_XY(Indice).UnitY, ")")
        ' The Z header is used only when there is more than one curve, where it appears after the
        ' X header in the first header cell.
        header(2) = String.Concat(VAR_InfoGraph_XY(Indice).UnitZ_Type, " (", VAR_InfoGraph_XY(Indice).UnitZ, ")")

        Dim Succes As Boolean
        If VAR_DisplayGraph_XY(Indice).CurveBackUp Then
            With VAR_GraphData(Indice)
                n = .CurveBackUp_NbPoints
                M = .CurveBackUp_NbCurves
                ' n is the number of points per curve and M the number of curves. The X, Y, value
                ' and code arrays are all indexed (point, curve).
                GEN_GraphDataProfil_To_Tabel(n, M, .CurveBackUp_Value_X, .CurveBackUp_Value_Y, .CurveBackUp_Value, .CurveBackUp_Value_Code, formatXYZ, header, Succes, -0.5)
                If Succes Then
                    Suffix = " CurveBackUp " & VAR_DisplayGraph_XY(Indice).LabelTable_3
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If

        If VAR_DisplayGraph_XY(Indice).CurveBackUp_Ref Then
            With VAR_GraphData_Ref(Indice)
                n = .CurveBackUp_NbPoints
                M = .CurveBackUp_NbCurves
                GEN_GraphDataProfil_To_Tabel(n, M, .CurveBackUp_Value_X, .CurveBackUp_Value_Y, .CurveBackUp_Value, .CurveBackUp_Value_Code, formatXYZ, header, Succes, -0.5)
                If Succes Then
                    Suffix = " CurveBackUp " & VAR_DisplayGraph_XY(Indice).LabelTable_1
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If

        If VAR_DisplayGraph_XY(Indice).CurveBackUp_NonRef Then
            With VAR_GraphData_NonRef(Indice)
                n = .CurveBackUp_NbPoints
                M = .CurveBackUp_NbCurves
                GEN_GraphDataProfil_To_Tabel(n, M, .CurveBackUp_Value_X, .CurveBackUp_Value_Y, .CurveBackUp_Value, .CurveBackUp_Value_Code, formatXYZ, header, Succes, -0.5)
                If Succes Then
                    Suffix = " CurveBackUp " & VAR_DisplayGraph_XY(Indice).LabelTable_2
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If

    End Sub
    ''' <summary>
    ''' Shows edit points for the three data sets, choosing the converter by curve count. The title
    ''' keyword is " datapoints ", so Replace_Table_Suffix applies its datapoints rules.
    ''' </summary>
    Sub GEN_Calcul_TableData_XY_EditPoints()

        Dim n, M As Integer
        Dim formatXYZ(2) As String
        Dim Suffix As String
        Dim header(2) As String

        Select_DisplayGraph()
        If Not VAR_DisplayGraph_XY(Indice).Table_Visible Then Exit Sub
        formatXYZ(0) = VAR_DisplayGraph_XY(Indice).TableFormat_X
        formatXYZ(1) = VAR_DisplayGraph_XY(Indice).TableFormat_Y
        formatXYZ(2) = VAR_DisplayGraph_XY(Indice).TableFormat_Z

        header(0) = String.Concat(VAR_InfoGraph_XY(Indice).CaptionX, " (", VAR_InfoGraph_XY(Indice).UnitX, ")")
        header(1) = String.Concat(VAR_InfoGraph_XY(Indice).CaptionY, " (", VAR_InfoGraph_XY(Indice).UnitY, ")")
        header(2) = String.Concat(VAR_InfoGraph_XY(Indice).UnitZ_Type, " (", VAR_InfoGraph_XY(Indice).UnitZ, ")")

        Dim Succes As Boolean
        If VAR_DisplayGraph_XY(Indice).EditPoints_Renamed Then
            With VAR_GraphData(Indice)
                n = .EditPoints_NbPoints
                M = .EditPoints_NbCurves
                ' With more than one curve the profile layout is used. Otherwise EditPoints_Value
                ' is read as a single (component, point) array, and only the first two formats are
                ' used.
                If M > 1 Then
                    GEN_GraphDataProfil_To_Tabel(n, M, .EditPoints_Value_X, .EditPoints_Value_Y, .EditPoints_Value, .EditPoints_Value_Code, formatXYZ, header, Succes, -0.5)
                Else
                    GEN_GraphData_To_Tabel(n, .EditPoints_Value, formatXYZ, header, Succes, -0.5)
                End If
                If Succes Then
                    Suffix = " datapoints " & VAR_DisplayGraph_XY(Indice).LabelTable_3
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If

        If VAR_DisplayGraph_XY(Indice).Editpoints_Ref Then
            With VAR_GraphData_Ref(Indice)
                n = .EditPoints_NbPoints
                M = .EditPoints_NbCurves
                If M > 1 Then
                    GEN_GraphDataProfil_To_Tabel(n, M, .EditPoints_Value_X, .EditPoints_Value_Y, .EditPoints_Value, .EditPoints_Value_Code, formatXYZ, header, Succes, -0.5)
                Else
                    GEN_GraphData_To_Tabel(n, .EditPoints_Value, formatXYZ, header, Succes, -0.5)
                End If
                If Succes Then
                    Suffix = " datapoints " & VAR_DisplayGraph_XY(Indice).LabelTable_1
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If

        If VAR_DisplayGraph_XY(Indice).Editpoints_NonRef Then
            With VAR_GraphData_NonRef(Indice)
                n = .EditPoints_NbPoints
                M = .EditPoints_NbCurves
                If M > 1 Then
                    GEN_GraphDataProfil_To_Tabel(n, M, .EditPoints_Value_X, .EditPoints_Value_Y, .EditPoints_Value, .EditPoints_Value_Code, formatXYZ, header, Succes, -0.5)
                Else
                    GEN_GraphData_To_Tabel(n, .EditPoints_Value, formatXYZ, header, Succes, -0.5)
                End If
                If Succes Then
                    Suffix = " datapoints " & VAR_DisplayGraph_XY(Indice).LabelTable_2
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If

    End Sub
    ''' <summary>
    ''' Shows two-column optimized tables for the main, Ref and NonRef data sets, following the same
    ''' pattern as the analytical routine.
    ''' </summary>
    Sub GEN_Calcul_TableData_XY_Optimized()

        Dim N As Integer
        Dim header(1) As String
        Dim formatXY(1) As String

        If Indice = 0 Then Exit Sub
        Select_DisplayGraph()
        If Not VAR_DisplayGraph_XY(Indice).Table_Visible Then Exit Sub
        formatXY(0) = VAR_DisplayGraph_XY(Indice).TableFormat_X
        formatXY(1) = VAR_DisplayGraph_XY(Indice).TableFormat_Y

        header(0) = String.Concat(VAR_InfoGraph_XY(Indice).CaptionX, " (", VAR_InfoGraph_XY(Indice).UnitX, ")")
        header(1) = String.Concat(VAR_InfoGraph_XY(Indice).CaptionY, " (", VAR_InfoGraph_XY(Indice).UnitY, ")")

        Dim Suffix As String
        Dim Succes As Boolean
        If VAR_DisplayGraph_XY(Indice).Optimized Then
            With VAR_GraphData(Indice)
                N = .Optimized_NbPoints
                GEN_GraphData_To_Tabel(N, .Optimized_Value, formatXY, header, Succes, -0.5)
                If Succes Then
                    ' The suffix spells " Optimized " with a capital letter. Replace_Table_Suffix
                    ' still recognises it because its InStr and Replace calls use text comparison.
                    Suffix = " Optimized " & VAR_DisplayGraph_XY(Indice).LabelTable_3
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If

        If VAR_DisplayGraph_XY(Indice).Optimized_Ref Then
            With VAR_GraphData_Ref(Indice)
                N = .Optimized_NbPoints
                GEN_GraphData_To_Tabel(N, .Optimized_Value, formatXY, header, Succes, -0.5)
                If Succes Then
                    Suffix = " Optimized " & VAR_DisplayGraph_XY(Indice).LabelTable_1
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If

        If VAR_DisplayGraph_XY(Indice).Optimized_NonRef Then
            With VAR_GraphData_NonRef(Indice)
                N = .Optimized_NbPoints
                GEN_GraphData_To_Tabel(N, .Optimized_Value, formatXY, header, Succes, -0.5)
                If Succes Then
                    Suffix = " Optimized " & VAR_DisplayGraph_XY(Indice).LabelTable_2
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Shows simulation tables for the three data sets through the profile converter, one Y column
    ''' per simulated curve.
    ''' </summary>
    Sub GEN_Calcul_TableData_XY_Simulation()

        Dim n, M As Integer
        Dim formatXYZ(2) As String
        Dim Suffix As String
        Dim header(2) As String

        If Indice = 0 Then Exit Sub
        Select_DisplayGraph()
        If Not VAR_DisplayGraph_XY(Indice).Table_Visible Then Exit Sub
        formatXYZ(0) = VAR_DisplayGraph_XY(Indice).TableFormat_X
        formatXYZ(1) = VAR_DisplayGraph_XY(Indice).TableFormat_Y
        formatXYZ(2) = VAR_DisplayGraph_XY(Indice).TableFormat_Z

        header(0) = String.Concat(VAR_InfoGraph_XY(Indice).CaptionX, " (", VAR_InfoGraph_XY(Indice).UnitX, ")")
        header(1) = String.Concat(VAR_InfoGraph_XY(Indice).CaptionY, " (", VAR_InfoGraph_XY(Indice).UnitY, ")")
        header(2) = String.Concat(VAR_InfoGraph_XY(Indice).UnitZ_Type, " (", VAR_InfoGraph_XY(Indice).UnitZ, ")")

        Dim Succes As Boolean
        If VAR_DisplayGraph_XY(Indice).Simulation Then
            With VAR_GraphData(Indice)
                n = .Simulation_NbPoints
                M = .Simulation_NbCurves
                ' M is passed ByRef, so if the count is 0 the converter raises M to 1 here as
                ' well.
                GEN_GraphDataProfil_To_Tabel(n, M, .Simulation_Value_X, .Simulation_Value_Y, .Simulation_Value, .Simulation_Value_Code, formatXYZ, header, Succes, -0.5)
                If Succes Then
                    Suffix = " Simulation " & VAR_DisplayGraph_XY(Indice).LabelTable_3
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If
        If VAR_DisplayGraph_XY(Indice).Simulation_Ref Then
            With VAR_GraphData_Ref(Indice)
                n = .Simulation_NbPoints
                M = .Simulation_NbCurves
                GEN_GraphDataProfil_To_Tabel(n, M, .Simulation_Value_X, .Simulation_Value_Y, .Simulation_Value, .Simulation_Value_Code, formatXYZ, header, Succes, -0.5)
                If Succes Then
                    Suffix = " Simulation " & VAR_DisplayGraph_XY(Indice).LabelTable_1
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If

        If VAR_DisplayGraph_XY(Indice).Simulation_NonRef Then
            With VAR_GraphData_NonRef(Indice)
                n = .Simulation_NbPoints
                M = .Simulation_NbCurves
                GEN_GraphDataProfil_To_Tabel(n, M, .Simulation_Value_X, .Simulation_Value_Y, .Simulation_Value, .Simulation_Value_Code, formatXYZ, header, Succes, -0.5)
                If Succes Then
                    Suffix = " Simulation " & VAR_DisplayGraph_XY(Indice).LabelTable_2
                    Suffix = Replace_Table_Suffix(Suffix)
                    GEN_Affichage_Table(Suffix)
                End If
            End With
        End If

    End Sub
    ''' <summary>
    ''' Builds the edit point table itself, with an x/y column pair for each curve. When annotations
    ''' belong to this item, it adds a comment column taken from Anot.
    ''' </summary>
    Sub GEN_Calcul_TableData_XYAnot_EditPoints()

        Dim n, M, c, icurve, ip As Integer
        Dim formatXY(2) As String
        ' Despite its name, Succes is a String here and carries the window title suffix.
        Dim Succes As String
        Dim table() As String
        Dim header(2) As String

        If Not VAR_DisplayGraph_XY(Indice).Table_Visible Then Exit Sub
        formatXY(0) = VAR_DisplayGraph_XY(Indice).TableFormat_X
        formatXY(1) = VAR_DisplayGraph_XY(Indice).TableFormat_Y

        header(0) = String.Concat(VAR_InfoGraph_XY(Indice).CaptionX, " (", VAR_InfoGraph_XY(Indice).UnitX, ")")
        header(1) = String.Concat(VAR_InfoGraph_XY(Indice).CaptionY, " (", VAR_InfoGraph_XY(Indice).UnitY, ")")
        If Not VAR_DisplayGraph_XY(Indice).EditPoints_Renamed Then Exit Sub
        With VAR_GraphData(Indice)
            n = .EditPoints_NbPoints
            ' With no points there is no table and no window.
            If n = 0 Then
                Exit Sub

            End If
            M = .EditPoints_NbCurves
            'no profile
            If M = 0 Then
                ' A curve count of 0 is treated as a single curve, so the loops below still run
                ' once per row.
                M = 1

            End If
            'nrow
            GEN_TableData.NbRow = n
            'ncol
            GEN_TableData.NbCol = 2 * M
            'array of one table line
            table = New String(GEN_TableData.NbCol) {}
            'comment column
            If Anot.Indice = Indice And Anot.Nb > 0 Then
                ' NbCol grows after the row array was sized, so the comment is never stored in
                ' table. It is appended to each joined row text further down. Example: with M = 2,
                ' table has entries 0..4 and NbCol becomes 5.
                GEN_TableData.NbCol = GEN_TableData.NbCol + 1

            End If
            'header
            GEN_TableData.header = New String(1) {}
            'table
            GEN_TableData.tableau = New String(n) {}
            'loop rows
            For ip = 1 To n
                ' Column 0 holds the 1-based point number.
                table(0) = CStr(ip)
                'loop curve
                For icurve = 1 To M
                    'value
                    If .EditPoints_Value_Code(ip, icurve) > 0 Then
                        ' Curve icurve writes its X to column 2*icurve-1 and its Y to column
                        ' 2*icurve, so curve 2 fills columns 3 and 4. Only strictly positive codes
                        ' are printed, so code 0 leaves the pair blank, unlike the -0.5 threshold
                        ' used by the converters.
                        table(2 * icurve) = GEN_Fonctions.loFormat(.EditPoints_Value_Y(ip, icurve), formatXY(1))
                        table(2 * icurve - 1) = GEN_Fonctions.loFormat(.EditPoints_Value_X(ip, icurve), formatXY(0))
                    Else
                        table(2 * icurve) = ""
                        table(2 * icurve - 1) = ""

                    End If

                Next icurve
                'table row
                GEN_TableData.tableau(ip) = Join(table, vbTab)
            Next ip

            'append comments
            If Anot.Indice = Indice And Anot.Nb > 0 Then
                ' Walks the rows with a single pointer into the annotations, which only moves
                ' forward when a row number equals Anot.Ipt(pointer). The Ipt values must
                ' therefore be ascending. Example: Ipt = {2, 5} appends text 1 to row 2, then text
                ' 2 to row 5, and stops.
                icurve = 1
                For ip = 1 To n
                    If ip = Anot.Ipt(icurve) Then
                        GEN_TableData.tableau(ip) = GEN_TableData.tableau(ip) & vbTab & Anot.Text(icurve)
                        If icurve = Anot.Nb Then
                            ' After the last annotation has been placed, the remaining rows are
                            ' not scanned.
                            Exit For

                        End If
                        icurve = icurve + 1

                    End If

                Next

            End If
            'rows joined with \r
            GEN_TableData.tableau(1) = Join(GEN_TableData.tableau, vbCr)
            'header
            table(0) = ""
            ' For a single curve the header is an empty cell, the X header and the Y header. The
            ' header reuses the table array that the last row left behind.
            table(1) = header(0)
            table(2) = header(1)
            If M > 1 Then
                For icurve = 1 To M
                    table(2 * icurve - 1) = header(0)

                    ' For several curves each Y column takes its caption and unit from the
                    ' multi-axes set chosen by iMultiAxes. These are joined as "Caption(unit)"
                    ' with no space before the parenthesis.
                    c = VAR_DisplayGraph_XY(Indice).iMultiAxes
                    table(2 * icurve) = String.Concat(DisplayGraph_MultiAxes(c).Caption(icurve), "(", DisplayGraph_MultiAxes(c).unit(icurve), ")")
                Next

            End If
            ' This header has as many cells as a data row. The "comments" cell is added below only
            ' when annotations are present.
            GEN_TableData.header(1) = Join(table, vbTab)
            'comment
            Succes = " datapoints "
            If Anot.Indice = Indice And Anot.Nb > 0 Then
                GEN_TableData.header(1) = GEN_TableData.header(1) & vbTab & "comments"
                Succes = Succes & "comments"

            End If
            'suffix
            Succes = Replace_Table_Suffix(Succes)
            ' The suffix is " datapoints ", plus "comments" when annotations were added.
            GEN_Affichage_Table(Succes)
        End With
    End Sub
    ''' <summary>
    ''' Closes open table windows by scanning Application.OpenForms for forms named frmGEN_Table.
    ''' </summary>
    Sub GEN_Efface_Table()

        Dim i As Integer
        ' Each of the five passes closes at most one window, so one call closes up to five table
        ' windows.
        For i = 1 To 5
            Dim fin As Boolean = False
            For j As Integer = 0 To Application.OpenForms.Count - 1
                If Application.OpenForms(j).Name = "frmGEN_Table" Then
                    Application.OpenForms(j).Close()
                    fin = True
                    ' The scan stops right after a close because closing removes the form from
                    ' OpenForms and shifts the indexes that the loop counts over.
                    Exit For
                End If
                If fin Then Exit For
            Next
        Next

    End Sub
    ''' <summary>
    ''' Converts one series laid out as X(component, point) into a three-column table: point number,
    ''' x and y. A point is kept only when its code X(3, ip) is greater than KeepPoint.
    ''' </summary>
    Sub GEN_GraphData_To_Tabel(ByRef n As Integer, ByRef X(,) As Double,
                               ByRef X_F() As String, ByRef header() As String, ByRef succes As Boolean, Optional ByRef KeepPoint As Double = -1.0E+30)

        Dim ip, M As Integer
        Dim table(2) As String
        ' The header array has slots 0 and 1, and only slot 1 is filled.
        GEN_TableData.header = New String(1) {}

        succes = False
        M = 2
        GEN_TableData.NbCol = M
        ' NbCol is 2, so the row buffer has three entries: index, x and y.
        table = New String(GEN_TableData.NbCol) {}

        If n > 0 Then
            GEN_TableData.NbRow = n
            ' Slots 1 to n receive the rows, and slot 0 is never assigned.
            GEN_TableData.tableau = New String(n) {}
            For ip = 1 To n
                table(0) = CStr(ip)
                ' Example with KeepPoint -0.5: x = 1.5, y = 3 and code 1 give "1", "1.5", "3"
                ' (after loFormat). The same point with code -1 gives "1", "", "".
                If X(3, ip) > KeepPoint Then
                    table(1) = GEN_Fonctions.loFormat(X(1, ip), X_F(0))
                    table(2) = GEN_Fonctions.loFormat(X(2, ip), X_F(1))
                Else
                    table(1) = ""
                    table(2) = ""
                End If
                GEN_TableData.tableau(ip) = Join(table, vbTab)
            Next ip
            ' Slot 1 is overwritten with every slot, slot 0 included, joined by vbCr. The display
            ' reads the whole body from this one slot.
            GEN_TableData.tableau(1) = Join(GEN_TableData.tableau, vbCr)
            ' The leading tab leaves an empty header cell above the point number column.
            GEN_TableData.header(1) = vbTab & header(0) & vbTab & header(1)
            succes = True
        End If
    End Sub
    ''' <summary>
    ''' Converts a set of curves indexed (point, curve) into a table with the point number, one
    ''' shared X column and one Y column per curve. Points whose code is at or below KeepPoint are
    ''' blanked.
    ''' </summary>
    Sub GEN_GraphDataProfil_To_Tabel(ByRef n As Integer, ByRef M As Integer, ByRef X(,) As Double, ByRef Y(,) As Double, ByRef T(,) As Double, ByRef Code(,) As Double, ByRef X_F() As String, ByRef header() As String, ByRef succes As Boolean, Optional ByRef KeepPoint As Double = -1.0E+30)

        Dim ip, iC As Integer
        Dim table() As String
        succes = False
        ' M is ByRef, so turning 0 into 1 also changes the caller's variable.
        If M = 0 Then M = 1
        GEN_TableData.NbCol = M + 1
        ' With NbCol = M + 1 the buffer has M + 2 entries: index, X and M Y values.
        table = New String(GEN_TableData.NbCol) {}
        GEN_TableData.header = New String(1) {}
        If n > 0 Then
            GEN_TableData.NbRow = n
            GEN_TableData.tableau = New String(n) {}
            For ip = 1 To n
                table(0) = CStr(ip)
                ' The X column comes from curve 1 only and is gated by curve 1's code. The other
                ' curves are assumed to share those X values.
                If Code(ip, 1) > KeepPoint Then
                    table(1) = Format$(X(ip, 1), X_F(0))
                Else
                    table(1) = ""
                End If
                For iC = 1 To M
                    If Code(ip, iC) > KeepPoint Then
                        ' Curve iC goes to column 1 + iC. With M = 3, a row reads index, X, Y1,
                        ' Y2, Y3.
                        table(1 + iC) = Format$(Y(ip, iC), X_F(1))
                    Else
                        table(1 + iC) = ""

                    End If

                Next iC
                GEN_TableData.tableau(ip) = Join(table, vbTab)
            Next ip
            GEN_TableData.tableau(1) = Join(GEN_TableData.tableau, vbCr)
            ' A single curve gets the same two-cell header as GEN_GraphData_To_Tabel.
            If M = 1 Then
                GEN_TableData.header(1) = vbTab & header(0) & vbTab & header(1)
            Else
                table(0) = ""
                ' With several curves the first header cell shows the X header and then the Z
                ' header, separated by " | -> ".
                table(1) = header(0) & " | -> " & header(2)
                For iC = 1 To M
                    ' Each curve column is headed by that curve's T(2, iC) value, formatted with
                    ' the Z format.
                    table(1 + iC) = Format$(T(2, iC), X_F(2))
                Next iC
                GEN_TableData.header(1) = Join(table, vbTab)
            End If
            succes = True
        End If
    End Sub

    ''' <summary>
    ''' Rewrites a raw title suffix such as " analytical " plus a table label, using frame captions
    ''' from VAR_DisplayGraph_XY(Indice) for certain categories and items. For any other input the
    ''' suffix is returned unchanged.
    ''' </summary>
    Private Function Replace_Table_Suffix(ByRef Suffix_In As String) As String
        Dim Suffix As String = Suffix_In

        With VAR_DisplayGraph_XY(Indice)

            ' Option Compare Text makes these category comparisons case-insensitive, just as the
            ' InStr and Replace calls use text comparison.
            If GEN_Info.Categorie = "two Phase Flow" Then
                ' For item 29, analytical and datapoints titles lose their label, and CurveBackUp
                ' titles become the frame caption plus " local Sat ".
                If Indice = 29 Then
                    If True = (InStr(Suffix_In, " analytical ", CompareMethod.Text) > 0) Then
                        Suffix = " analytical "
                    ElseIf True = (InStr(Suffix_In, " datapoints ", CompareMethod.Text) > 0) Then
                        Suffix = " datapoints "
                    ElseIf True = (InStr(Suffix_In, " CurveBackUp ", CompareMethod.Text) > 0) Then
                        Suffix = " " & .FrameCurveBackUp_Caption & " local Sat "
                    ElseIf True = (InStr(Suffix_In, " optimized ", CompareMethod.Text) > 0) Then
                        Suffix = " " & .FrameOptimized_Caption
                        ' Only the keyword is replaced and the label is kept. " Optimized "
                        ' followed by a label becomes a space, the optimized caption and then the
                        ' label, with no space between caption and label.
                        Suffix = Replace(Suffix_In, " optimized ", Suffix, , , CompareMethod.Text)
                    ElseIf True = (InStr(Suffix_In, " simulation ", CompareMethod.Text) > 0) Then
                        Suffix = " " & .FrameSimulation_Caption
                        Suffix = Replace(Suffix_In, " simulation ", Suffix, , , CompareMethod.Text)
                    End If
                End If
                ' This test is independent of the item 29 block. For item 79 in this sub-category,
                ' the keyword becomes " - caption " and the label is kept.
                If GEN_Info.SousCategorie = "Two Phase Flow EOR" Then
                    If Indice = 79 Then
                        If True = (InStr(Suffix_In, " datapoints ", CompareMethod.Text) > 0) Then
                            Suffix = " - " & .FrameEditPoints_Caption & " "
                            Suffix = Replace(Suffix_In, " datapoints ", Suffix, , , CompareMethod.Text)
                        ElseIf True = (InStr(Suffix_In, " analytical ", CompareMethod.Text) > 0) Then
                            Suffix = " - " & .FrameAnalytical_Caption & " "
                            Suffix = Replace(Suffix_In, " analytical ", Suffix, , , CompareMethod.Text)
                        End If
                    End If
                End If

            End If
            ' For Dispersion the whole suffix becomes " - " plus the matching frame caption, so
            ' the table label is dropped.
            If GEN_Info.Categorie = "Dispersion" Then
                If True = (InStr(Suffix_In, " analytical ", CompareMethod.Text) > 0) Then
                    Suffix = " - " & .FrameAnalytical_Caption
                ElseIf True = (InStr(Suffix_In, " datapoints ", CompareMethod.Text) > 0) Then
                    Suffix = " - " & .FrameEditPoints_Caption
                ElseIf True = (InStr(Suffix_In, " CurveBackUp ", CompareMethod.Text) > 0) Then
                    Suffix = " - " & .FrameCurveBackUp_Caption
                    ' Item 14 also gets a note on its curve backup title: "(1st col Y, others X)".
                    If Indice = 14 Then
                        Suffix = Suffix & " (1st col Y, others X)"
                    End If
                ElseIf True = (InStr(Suffix_In, " optimized ", CompareMethod.Text) > 0) Then
                    Suffix = " - " & .FrameOptimized_Caption
                ElseIf True = (InStr(Suffix_In, " simulation ", CompareMethod.Text) > 0) Then
                    Suffix = " - " & .FrameSimulation_Caption
                End If
            End If

        End With
        ' If no rule matched, Suffix still holds the copy of Suffix_In made on entry.
        Return Suffix
    End Function

End Module
