' Reads an Excel sheet into the program's global structures, using a template table that links
' cell references to parameter paths. LoadUnitandValueSI walks that template, in column 2 a
' reference containing ":" and in column 3 a path such as "sample.X". Its unit pass records cell
' locations in VarData and the other location tables and loads unit fields; its value pass loads
' the remaining scalars. MatchValueReadWithQUARIDOR picks the target structure, Match_Data writes
' the field by reflection, and VerifyUnit normalizes unit spellings. LoadDataPoints then uses
' VarData to read each numeric series, convert it to SI, copy it into the edit points and run the
' fit. Option Compare Text makes every = string test below case-insensitive, while Contains,
' EndsWith, IndexOf and String.Replace stay case-sensitive.
Option Compare Text

Partial Public Class frmGEN_Import_Excel
    Inherits Form

    'pour eviter de refaire 15 fois lecture du fichier

    Private Sub LoadDataPoints()
        Dim DataPointFound As Boolean
        Dim TempIndice As Integer
        Dim PosLine_X, PosColumn_X, PosLine_Y, PosColumn_Y As Integer
        Dim ndex, N As Integer
        Dim ValueX, ValueY As Double

        N = 0
        TempIndice = 0
        DataPointFound = False

        ' VarData stays Nothing unless the unit pass of LoadUnitandValueSI found a VAR_DataPoints
        ' entry, and then control jumps straight to the error line at End_Sub.
        If IsNothing(VarData) Then
            GoTo End_Sub
        End If

        ' An empty array skips all work and leaves without any log line, because Exit Sub comes
        ' before End_Sub.
        If VarData.Length > 0 Then
            ' Dimension 1 counts entries. Each entry's rows 0 to 3 hold the parameter name, the
            ' cell text, the line and the column.
            N = VarData.GetLength(1)
            ' We extract the list of datapoints we want to load
            For ndex = 0 To N - 1
                ' Several entries share one index, e.g. "VAR_DataPoints(2).X" and
                ' "VAR_DataPoints(2).UnitY" both give 2, so each index is kept once. A name
                ' ExtractIndice cannot parse throws, and nothing here catches it.
                TempIndice = ExtractIndice(VarData(0, ndex))
                If ListIndice.Contains(TempIndice) = False Then
                    ListIndice.Add(TempIndice)
                End If
            Next
' Removing from ListIndice inside For Each would make the enumerator throw on its next step, so
' after a removal the loop restarts from this label. On each restart the units of indices already
' handled are looked up and logged again.
GoTo_UnitHandler:
            ' The list is empty here either when no names were found or when every index lost a
            ' unit. The jump to End_Sub adds a second, general error line.
            If ListIndice.Count = 0 Then
                ImportLog.AppendLine("No DataPoints loaded. End")
                UpdateTextBoxProcessLog()
                GoTo End_Sub
            End If
            For Each TempIndice In ListIndice
                'Retrieve units for X and Y
                DataPointFound = False
                ' The value is stored even when the lookup fails, in which case it is an empty
                ' string, but the index is then dropped from the list.
                VAR_DataPoints(TempIndice).UnitX = FindUnitInVarData(TempIndice, "UnitX", DataPointFound)
                If DataPointFound = False Then
                    ImportLog.AppendLine("Could not retrieve UnitX for VAR_DataPoints(" + TempIndice.ToString + "). Ending loading data for this indice.")
                    UpdateTextBoxProcessLog()
                    ListIndice.Remove(TempIndice)
                    GoTo GoTo_UnitHandler
                Else
                    ImportLog.AppendLine("Loaded UnitX for VAR_DataPoints(" + TempIndice.ToString + ").")
                    UpdateTextBoxProcessLog()
                End If

                DataPointFound = False
                VAR_DataPoints(TempIndice).UnitY = FindUnitInVarData(TempIndice, "UnitY", DataPointFound)
                If DataPointFound = False Then
                    ImportLog.AppendLine("Could not retrieve UnitY for VAR_DataPoints(" + TempIndice.ToString + "). Ending loading data for this indice.")
                    UpdateTextBoxProcessLog()
                    ListIndice.Remove(TempIndice)
                    GoTo GoTo_UnitHandler
                Else
                    ImportLog.AppendLine("Loaded UnitY for VAR_DataPoints(" + TempIndice.ToString + ").")
                    UpdateTextBoxProcessLog()
                End If
            Next

            ' Only indices whose UnitX and UnitY were both found reach this loop.
            For Each TempIndice In ListIndice
                With VAR_DataPoints(TempIndice)
                    'recuperation des infos utiles sur la position du premier point dans le fichier excel
                    FindFirstDataPointPosition(TempIndice, "X", PosLine_X, PosColumn_X, DataPointFound)
                    ' X and Y may sit in different columns and start on different rows. They are
                    ' walked in step, so the k-th X cell pairs with the k-th Y cell.
                    FindFirstDataPointPosition(TempIndice, "Y", PosLine_Y, PosColumn_Y, DataPointFound)

                    'on commence par compter le nombre de points pour dimensionner le tableau
                    ndex = 0
                    While (dtExcelFileData.Rows.Count <> PosLine_X And dtExcelFileData.Rows.Count <> PosLine_Y)
                        If loIsNumeric(dtExcelFileData.Rows(PosLine_X).Item(PosColumn_X).ToString) = True And loIsNumeric(dtExcelFileData.Rows(PosLine_Y).Item(PosColumn_Y).ToString) = True Then
                            ndex = ndex + 1 : PosLine_X = PosLine_X + 1 : PosLine_Y = PosLine_Y + 1
                        Else
                            Exit While
                        End If
                    End While
                    'on se remet au debut
                    PosLine_X = PosLine_X - ndex : PosLine_Y = PosLine_Y - ndex
                    ' NbPoints is the number of consecutive numeric pairs. The rewind just above
                    ' puts both lines back on the first point.
                    .NbPoints = ndex
                    ' The SI value below is factor × (value + shift). For example, factor 2, shift
                    ' 1 and read value 3 give 8.
                    .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                    .UnitXshift = Shift_Unit(.UnitX_type, .UnitX)
                    .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                    .UnitYshift = Shift_Unit(.UnitY_type, .UnitY)

                    ' The bounds are upper bounds, giving 4 rows by NbPoints+1 columns. Row 0 and
                    ' column 0 stay unused, and points live in columns 1 to NbPoints. With
                    ' NbPoints 0 the loop below does nothing.
                    .Values_SI = New Double(3, .NbPoints) {}

                    For ndex = 1 To .NbPoints
                        ' These rows are exactly the ones counted above, because the start lines
                        ' were rewound by the count.
                        ValueX = Double.Parse(dtExcelFileData.Rows(PosLine_X + ndex - 1).Item(PosColumn_X).ToString)
                        ValueY = Double.Parse(dtExcelFileData.Rows(PosLine_Y + ndex - 1).Item(PosColumn_Y).ToString)
                        .Values_SI(1, ndex) = .UnitXFactor * (ValueX + .UnitXshift) 'pour avoir en SI
                        .Values_SI(2, ndex) = .UnitYFactor * (ValueY + .UnitYshift) 'pour avoir en SI
                        .Values_SI(3, ndex) = 1                                        'pour dire qu'il est importé
                    Next

                    ImportLog.AppendLine("Loaded " + .NbPoints.ToString + " points for VAR_DataPoints(" + TempIndice.ToString + ").")
                    UpdateTextBoxProcessLog()

                    'STEP2 : Preparing the data points for editing
                    If VAR_DataPoints(TempIndice).NbPoints > 0 Then
                        ' The edit copy receives only the X and Y rows, so its row 3 stays 0.
                        Dim i, nbpoints As Integer
                        nbpoints = .NbPoints
                        VAR_EditPoints(TempIndice).Values_SI = New Double(3, nbpoints) {}

                        For i = 1 To .NbPoints
                            VAR_EditPoints(TempIndice).Values_SI(1, i) = VAR_DataPoints(TempIndice).Values_SI(1, i)
                            VAR_EditPoints(TempIndice).Values_SI(2, i) = VAR_DataPoints(TempIndice).Values_SI(2, i)
                        Next

                        With VAR_EditPoints(TempIndice)
                            .NbPoints = nbpoints
                            .FirstPoint_Nb = 1
                            .LastPoint_Nb = nbpoints
                            ' The bounds are the first and last points as read, not the result of
                            ' a min/max search. They are the smallest and largest values only when
                            ' the sheet rows are in ascending order.
                            .LowerX_Values_SI = .Values_SI(1, 1) 'LowerX
                            .LargerX_Values_SI = .Values_SI(1, nbpoints) 'LargerX
                            .LowerY_Values_SI = .Values_SI(2, 1)
                            .LargerY_Values_SI = .Values_SI(2, nbpoints)
                            ' Only the X bounds are passed on to VAR_InfoProperties.
                            VAR_InfoProperties(TempIndice).LowerX_Values_SI = .LowerX_Values_SI
                            VAR_InfoProperties(TempIndice).LargerX_Values_SI = .LargerX_Values_SI
                        End With
                    End If

                    ' GEN_CalculFit_Fit runs once per loaded index, after that index's points and
                    ' bounds are set. When NbPoints is 0, the edit copy and the bounds keep their
                    ' previous contents.
                    VAR_InfoProperties(TempIndice).Analytical_Type = "linear"
                    GEN_CalculFit_Fit()

                End With
            Next

        End If

        Exit Sub
' This line is reached only through GoTo, either when VarData is Nothing or when ListIndice ends
' up empty.
End_Sub:    ImportLog.AppendLine("Error loading data points.")
        UpdateTextBoxProcessLog()
    End Sub

    ''' <summary>
    ''' With unit True, the method fills the location tables and loads unit fields; with unit False,
    ''' it loads the other values. Match_Data converts each _SI field with the unit currently held
    ''' in the same structure, so units loaded in a True pass shape the values converted in a later
    ''' False pass. LoadDataPoints reads VarData, which only the True pass builds.
    ''' </summary>
    Private Sub LoadUnitandValueSI(unit As Boolean)
        ' on charge les unités et les VAR_SI
        On Error Resume Next
        Dim LineNumber, ColumnNumber As Integer
        Dim TempString, str, cellValue As String
        Dim done As Boolean
        Dim Temp_VarData As Integer
        Dim Temp_KrSS, Temp_BT, Temp_Profile, Temp_InitialProfile As Integer
        Dim UnitType As String

        TempString = ""
        str = ""
        cellValue = ""
        done = False
        Temp_VarData = 0
        Temp_KrSS = 0
        Temp_BT = 0
        Temp_Profile = 0
        Temp_InitialProfile = 0

        ' Because of On Error Resume Next, any failing statement is skipped and the loop goes on.
        ' A reference that does not parse skips its row; one beyond the Data sheet reads as empty.
        For Each row As DataRow In dtTemplateFile.Rows
            ' Only rows whose column 2 contains ":" carry a reference. All other template rows are
            ' ignored.
            If row(2).ToString.Contains(":") Then 'on est à la ligne comportant la référence excel
                TempString = row(2).ToString 'première colonne
                Err.Clear()
                GetLocationInExcelSheet(TempString, LineNumber, ColumnNumber)
                If Err.Number <> 0 Then Continue For

                If LineNumber < 0 Then Continue For
                If ColumnNumber < 0 Then Continue For

                ' The reset ensures that when the read below fails and is skipped, this row gets
                ' an empty value rather than the previous row's cell.
                cellValue = ""
                cellValue = dtExcelFileData.Rows(LineNumber).Item(ColumnNumber).ToString
                If IsNothing(cellValue) Then
                    cellValue = ""
                End If
                str = row(3).ToString 'deuxième colonne
                If IsNothing(str) Then
                    str = ""
                End If

                ' An empty parameter name is logged and skipped in both passes.
                If str = "" Then
                    ImportLog.AppendLine("Error reading corresponding Quaridor Parameter File in cell " + TempString.ToString + ". Value empty.")
                    UpdateTextBoxProcessLog()
                    Continue For
                ElseIf unit = True Then
                    ' ReDim Preserve can only resize the last dimension, which is why each table
                    ' is laid out as (field, entry): rows 0 to 3 hold the name, the cell text, the
                    ' line and the column.
                    If str.Contains("VAR_DataPoints") Then
                        'Editing VarData
                        ReDim Preserve VarData(3, Temp_VarData)
                        VarData(0, Temp_VarData) = str
                        VarData(1, Temp_VarData) = cellValue
                        VarData(2, Temp_VarData) = LineNumber
                        VarData(3, Temp_VarData) = ColumnNumber
                        ImportLog.AppendLine("Added VarData " + str.ToString + " at (" + TempString.ToString + ")")
                        UpdateTextBoxProcessLog()
                        ' The counters restart at zero on every call. The first match of a
                        ' category therefore shrinks its array to one entry, and later matches
                        ' grow it. A category with no match keeps the array it already had.
                        Temp_VarData = Temp_VarData + 1
                    ElseIf str.Contains("KrSS.Values") Then
                        'Editing KrSS_Values
                        ReDim Preserve KrSS_Values(3, Temp_KrSS)
                        KrSS_Values(0, Temp_KrSS) = str
                        KrSS_Values(1, Temp_KrSS) = cellValue
                        KrSS_Values(2, Temp_KrSS) = LineNumber
                        KrSS_Values(3, Temp_KrSS) = ColumnNumber
                        ImportLog.AppendLine("Added KrSS Values " + str.ToString + " at (" + TempString.ToString + ")")
                        UpdateTextBoxProcessLog()
                        Temp_KrSS = Temp_KrSS + 1
                    ElseIf str.Contains("BlocTime") And Not str.Contains("Unit") Then
                        'Editing BT_Values
                        ReDim Preserve BT_Values(3, Temp_BT)
                        ' BlocTime names that contain "Unit" skip this branch and reach the unit
                        ' branch below.
                        BT_Values(0, Temp_BT) = str
                        BT_Values(1, Temp_BT) = cellValue
                        BT_Values(2, Temp_BT) = LineNumber
                        BT_Values(3, Temp_BT) = ColumnNumber
                        ImportLog.AppendLine("Added blockTimes Values " + str.ToString + " at (" + TempString.ToString + ")")
                        UpdateTextBoxProcessLog()
                        Temp_BT = Temp_BT + 1
                    ElseIf str.Contains("InitialProfile") Then
                        'Editing InitialProfile_Values
                        ReDim Preserve InitialProfile_Values(3, Temp_InitialProfile)
                        ' InitialProfile is tested before Profile because "InitialProfile" also
                        ' contains "Profile". In the other order, these names would land in
                        ' Profile_Values.
                        InitialProfile_Values(0, Temp_InitialProfile) = str
                        InitialProfile_Values(1, Temp_InitialProfile) = cellValue
                        InitialProfile_Values(2, Temp_InitialProfile) = LineNumber
                        InitialProfile_Values(3, Temp_InitialProfile) = ColumnNumber
                        ImportLog.AppendLine("Added Initial Profile Values " + str.ToString + " at (" + TempString.ToString + ")")
                        UpdateTextBoxProcessLog()
                        Temp_InitialProfile = Temp_InitialProfile + 1
                    ElseIf str.Contains("Profile") Then
                        'Editing Profile_Values
                        ReDim Preserve Profile_Values(3, Temp_Profile)
                        Profile_Values(0, Temp_Profile) = str
                        Profile_Values(1, Temp_Profile) = cellValue
                        Profile_Values(2, Temp_Profile) = LineNumber
                        Profile_Values(3, Temp_Profile) = ColumnNumber
                        ImportLog.AppendLine("Added Profile Values " + str.ToString + " at (" + TempString.ToString + ")")
                        UpdateTextBoxProcessLog()
                        Temp_Profile = Temp_Profile + 1
                    ElseIf cellValue <> "" And str <> "" Then
                        ' In the unit pass, only names containing "Unit" or ending in "_U" with a
                        ' non-empty cell are loaded. Any other name not caught above is ignored.
                        If str.Contains("Unit") Or str.EndsWith("_U") Then
                            ' Here we want to match the unit contained in the template file with the unit contained in the corresponding cell
                            ' If match, OK
                            ' Else problem - we write in the import log to inform the user
                            MatchValueReadWithQUARIDOR(str, cellValue, done)
                            ' done only tells whether the structure was written. Any error inside
                            ' MatchValueReadWithQUARIDOR leaves it False.
                            If done = True Then
                                ImportLog.AppendLine("Succes loading " + cellValue.ToString + " into " + str.ToString)
                                UpdateTextBoxProcessLog()
                            Else
                                ImportLog.AppendLine("Error loading " + cellValue.ToString + " into " + str.ToString)
                                UpdateTextBoxProcessLog()
                            End If
                        End If
                    End If
                Else    'Editing VAR_SI or other?
                    ' Only unit names and VAR_DataPoints names are excluded here. KrSS.Values,
                    ' BlocTime and Profile names with a non-empty cell also go to
                    ' MatchValueReadWithQUARIDOR in this pass.
                    If cellValue <> "" And str <> "" Then
                        If str.Contains("Unit") Or str.EndsWith("_U") Or str.Contains("VAR_DataPoints") Then
                            ' Here we do not load VAR and units.
                            Continue For
                        Else
                            MatchValueReadWithQUARIDOR(str, cellValue, done)
                            If done = True Then
                                ImportLog.AppendLine("Succes loading " + cellValue.ToString + " into " + str.ToString)
                                UpdateTextBoxProcessLog()
                            Else
                                ImportLog.AppendLine("Error loading " + cellValue.ToString + " into " + str.ToString)
                                UpdateTextBoxProcessLog()
                            End If
                        End If
                    End If
                End If
            End If
        Next

        Exit Sub
    End Sub

    ''' <summary>
    ''' The search compares names such as "VAR_DataPoints(3).X" with case-insensitive =, and the
    ''' first match wins. Its line and column are parsed from rows 2 and 3. With no match, done is
    ''' False and both positions come back 0, because locals start at 0. GetLength needs VarData to
    ''' exist.
    ''' </summary>
    Public Sub FindFirstDataPointPosition(ByVal TempIndice As Integer, var As String, ByRef PosLine As Integer, ByRef PosColumn As Integer, ByRef done As Boolean)
        done = False
        Dim DataPointFound As Boolean
        DataPointFound = False
        Dim TempDataPoint As String
        TempDataPoint = "VAR_DataPoints(" + TempIndice.ToString + ")." + var
        Dim StringToFind As String
        StringToFind = ""
        Dim TempLine, TempColumn As Integer
        Dim i As Integer

        For i = 0 To VarData.GetLength(1) - 1
            If VarData(0, i) = TempDataPoint Then
                TempLine = Integer.Parse(VarData(2, i))
                TempColumn = Integer.Parse(VarData(3, i))
                DataPointFound = True
                Exit For
            End If
        Next

        PosLine = TempLine
        PosColumn = TempColumn
        done = DataPointFound
        Exit Sub

    End Sub

    ''' <summary>
    ''' The search works like FindFirstDataPointPosition but looks for ".UnitX" or ".UnitY" and
    ''' returns the cell text from row 1, passed through VerifyUnit. A cell "[hours]" gives "hour".
    ''' With no match, the function returns an empty string and done is False.
    ''' </summary>
    Public Function FindUnitInVarData(ByRef TempIndice As Integer, UnitString As String, ByRef done As Boolean) As String
        done = False
        Dim TempDataPointUnit As String
        TempDataPointUnit = "VAR_DataPoints(" + TempIndice.ToString + ")." + UnitString
        Dim TempDataPointUnitValue As String
        TempDataPointUnitValue = ""
        Dim i As Integer

        For i = 0 To VarData.GetLength(1) - 1
            If VarData(0, i) = TempDataPointUnit Then
                TempDataPointUnitValue = VarData(1, i)
                done = True
                Exit For
            End If
        Next
        VerifyUnit(TempDataPointUnitValue)
        FindUnitInVarData = TempDataPointUnitValue
        Exit Function
    End Function


    ''' <summary>
    ''' Example: "VAR_DataPoints(12).UnitX" becomes "12).UnitX", IndexOf returns 2, Substring gives
    ''' "12", and the result is 12. The function throws if no ")" is left, since Substring then gets
    ''' -1, or if the text before it is not an integer.
    ''' </summary>
    Public Function ExtractIndice(strDataPoints As String) As Integer
        Dim str As String
        str = strDataPoints

        'on enleve les elements compris dans la ligne non necessaires
        str = str.Replace("VAR_DataPoints(", "") 'Replace renvoie une erreur si on ne met pas les parentheses ...
        Dim position As Integer
        position = str.IndexOf(")")
        str = str.Substring(0, position)    'Substring extrait la chaine de caractere de 0 jusqu'à position
        position = Integer.Parse(str)
        Return position

    End Function

    ''' <summary>
    ''' The first matching substring decides the target structure. GEN_Info.comments is appended to,
    ''' not replaced: cells "abc" then "def" give "abcdef" with no separator.
    ''' </summary>
    Public Sub MatchValueReadWithQUARIDOR(Parameter As String, Value As String, Optional ByRef done As Boolean = False)
        ' Any exception from Match_Data jumps to End_Fct, whether from an unknown field, a failed
        ' conversion or a missing unit. The global is assigned only after Match_Data returns, so a
        ' failure leaves it unchanged.
        On Error GoTo End_Fct
        ' Temp_Data holds the structure boxed. FieldInfo.SetValue on a value type changes the box
        ' it is given, so keeping one box and unboxing it back is what makes the reflection write
        ' reach the global.
        Dim Temp_Data, curr As ValueType
        done = False

        If Parameter.Contains("GEN_Info") Then
            If Parameter.Contains("GEN_Info.comments") Then
                GEN_Info.comments = (GEN_Info.comments) & (Value)
                done = True
                Exit Sub
            Else
                Temp_Data = GEN_Info.Clone
                ' Stripping the prefix leaves the bare field name Match_Data looks up, e.g.
                ' "GEN_Info.X_SI" becomes "X_SI".
                Parameter = Replace(Parameter, "GEN_Info.", "")
                Call Match_Data(Temp_Data, Parameter, Value)
                GEN_Info = CType(Temp_Data, GEN_Definitions.GEN_Info_Def)
                done = True
                Exit Sub
            End If

        ElseIf Parameter.Contains("sample") Then
            Temp_Data = Sample.Clone
            Parameter = Replace(Parameter, "sample.", "")
            Call Match_Data(Temp_Data, Parameter, Value)
            Sample = CType(Temp_Data, GEN_Definitions.Sample_def)
            done = True
            Exit Sub

        ElseIf Parameter.Contains("NonRefFluid") Then
            ' "NonRefFluid" is tested before "RefFluid" because it contains "RefFluid". In the
            ' other order, these names would be routed to RefFluid.
            Temp_Data = NonRefFluid.Clone
            Parameter = Replace(Parameter, "NonRefFluid.", "")
            Call Match_Data(Temp_Data, Parameter, Value)
            NonRefFluid = CType(Temp_Data, GEN_Definitions.Fluid_Def)
            done = True
            Exit Sub

        ElseIf Parameter.Contains("RefFluid") Then
            Temp_Data = RefFluid.Clone
            Parameter = Replace(Parameter, "RefFluid.", "")
            Call Match_Data(Temp_Data, Parameter, Value)
            RefFluid = CType(Temp_Data, GEN_Definitions.Fluid_Def)
            done = True
            Exit Sub

        ElseIf Parameter.Contains("TPF_flow") Then
            Temp_Data = TPF_flow.Clone
            Parameter = Replace(Parameter, "TPF_flow.", "")
            Call Match_Data(Temp_Data, Parameter, Value)
            TPF_flow = CType(Temp_Data, TPF_Definitions.TPF_Flow_Def)
            done = True
            Exit Sub

        ElseIf Parameter.Contains("TwoPhaseFlow") Then
            Temp_Data = TwoPhaseFlow.Clone
            Parameter = Replace(Parameter, "TwoPhaseFlow.", "")
            Call Match_Data(Temp_Data, Parameter, Value)
            TwoPhaseFlow = CType(Temp_Data, TPF_Definitions.TwoPhaseFlow_Def)
            done = True
            Exit Sub

        ElseIf Parameter.Contains("KrSS") Then
            Temp_Data = KrSS.Clone
            Parameter = Replace(Parameter, "KrSS.", "")
            Call Match_Data(Temp_Data, Parameter, Value)
            KrSS = CType(Temp_Data, TPF_Definitions.KrSS_Def)
            done = True
            Exit Sub
        End If
        ' A parameter matching none of the prefixes leaves done False without an error here, and
        ' the caller logs it as a failed load.
        Exit Sub
End_Fct:    done = False
    End Sub

    ''' <summary>
    ''' loParameter must be the exact public field name; an unknown name throws. A failed
    ''' CType conversion throws, and the caller handles it.
    ''' </summary>
    Public Sub Match_Data(ByRef tempValue As ValueType, ByRef loParameter As String, loValue As String)
        ' The method writes into the boxed structure passed by MatchValueReadWithQUARIDOR. The
        ' caller unboxes it only if no exception escapes.
        Dim loField As System.Reflection.FieldInfo

        ' on set la valeur du champs qui correspond
        loField = tempValue.GetType().GetField(loParameter, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
        If IsNothing(loField) Then Throw New System.MissingFieldException(loParameter)

        If loField.Name = loParameter Then
            Dim IntValue As Integer
            ' Vérification que c'est des units 'unit matching
            If loParameter.Contains("Unit") Or loParameter.EndsWith("_U") Then
                ' VerifyUnit rewrites loValue in place, so the normalized text, not the raw cell
                ' text, is what gets stored below. An unrecognized unit is only logged and is
                ' still stored.
                VerifyUnit(loValue)
                IntValue = 0

                If IsUnitValid(loValue, IntValue) = True Then

                Else
                    ImportLog.AppendLine("Unit " + loValue + " not recognized. Ignored.")
                End If
            End If

            'copié de Fit_Parameters_To_Object ...
            With loField
                ' Type.Name gives the CLR name: String, Int16, DateTime, Int32, Boolean or Double.
                ' A field of any other type matches no case and is left unchanged without error,
                ' so the caller still reports success.
                Select Case .FieldType.Name
                    Case "String"
                        loField.SetValue(tempValue, loValue.ToString)

                    Case "Short", "Int16"
                        Dim DefaultShortValue As Short
                        'EDIT since the control could be hidden in ImportQUARIDORParameterLoad, copy control in object
                        DefaultShortValue = CType(loValue, Short)

                        loField.SetValue(tempValue, DefaultShortValue)

                    Case "Date", "DateTime"
                        Dim loDefaultDateValue As Date
                        ' CType from String follows VB conversion rules, and text that does not
                        ' convert throws, which marks the load as failed in the caller.
                        loDefaultDateValue = CType(loValue, Date)
                        loField.SetValue(tempValue, loDefaultDateValue)

                    Case "Integer", "Int32"
                        Dim loDefaultValue As Integer
                        loDefaultValue = CType(loValue, Integer)

                        loField.SetValue(tempValue, loDefaultValue)
                    Case "Boolean"
                        Dim loDefaultValue As Boolean
                        loDefaultValue = CType(loValue, Boolean)

                        loField.SetValue(tempValue, loDefaultValue)

                    Case "Double"
                        Dim loDefaultValue As Double

                        ' A field ending in "_SI" takes the cell as written in the unit held in
                        ' the same structure and multiplies it by that unit's factor. Unlike the
                        ' data points, no shift is added.
                        If loField.Name.ToString.EndsWith("_SI") Then
                            'Converting from SI
                            Dim UnitString, UnitType As String
                            ' The first unit field tried is the name with "_SI" replaced by "_U".
                            ' For example, "Depth_from_SI" becomes "Depth_from_U", which is then
                            ' mapped to "Depth_U".
                            UnitString = loField.Name.ToString.Replace("_SI", "_U")
                            If UnitString = ("Depth_from_U") Then UnitString = "Depth_U"
                            UnitType = ""
                            Dim field As System.Reflection.FieldInfo = tempValue.GetType().GetField(UnitString, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                            If IsNothing(field) Then
                                'Error unit not found
                            Else

                                UnitString = field.GetValue(tempValue)
                                IntValue = 0
                                UnitType = Get_UnitType(UnitString, IntValue)

                                ' Example: cell "10" with a unit factor of 0.3 stores 3.
                                loDefaultValue = CDbl(loValue) * Factor_Unit(UnitType, UnitString)
                                loField.SetValue(tempValue, loDefaultValue)
                                ImportLog.AppendLine("Success loading " + loField.Name.ToString + " with unit " + UnitString)
                                Exit Sub
                            End If


                            ' The second attempt uses "Unit" plus the bare name, e.g. "X_SI" gives
                            ' "UnitX". Any name containing Centri_Radius uses "Centri_L_Unit"
                            ' instead, and "SatInit_SI" uses "SatInit_Unit".
                            UnitString = "Unit" + loField.Name.ToString.Replace("_SI", "")
                            If loField.Name.ToString.Contains("Centri_Radius") Then UnitString = "Centri_L_Unit"
                            If loField.Name.ToString.Contains("Centri_RadiusMax_SI") Then

                                ' Centri_InputRadius records which radius the cell gave. It is
                                ' written to the box before the unit lookup, so it is discarded
                                ' with everything else if that lookup throws.
                                Dim Unit_field As System.Reflection.FieldInfo = tempValue.GetType().GetField("Centri_InputRadius", System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                                Unit_field.SetValue(tempValue, "Rmax")

                            End If

                            If loField.Name.ToString.Contains("Centri_RadiusMin_SI") Then

                                Dim Unit_field As System.Reflection.FieldInfo = tempValue.GetType().GetField("Centri_InputRadius", System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                                Unit_field.SetValue(tempValue, "Rmin")

                            End If

                            If loField.Name.ToString = "SatInit_SI" Then UnitString = "SatInit_Unit"

                            field = tempValue.GetType().GetField(UnitString, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
                            If IsNothing(field) Then
                                'Error unit not found
                            Else
                                UnitString = field.GetValue(tempValue)
                                IntValue = 0
                                UnitType = Get_UnitType(UnitString, IntValue)
                                loDefaultValue = CDbl(loValue) * Factor_Unit(UnitType, UnitString)

                                loField.SetValue(tempValue, loDefaultValue)

                                ImportLog.AppendLine("Success loading " + loField.Name.ToString + " with unit " + field.Name.ToString + " - " + UnitString.ToString)
                                Exit Sub
                            End If

                            ImportLog.AppendLine("Error: Corresponding unit not found for " + loField.Name.ToString)
                            ' The log line is written before the throw. The caller's handler then
                            ' sets done to False, and the global keeps its old value.
                            Throw New System.MissingFieldException(loField.Name.ToString)

                        Else

                            ' A Double field without "_SI" is stored as read, with no unit
                            ' conversion.
                            loDefaultValue = CType(loValue, Double)

                            loField.SetValue(tempValue, loDefaultValue)
                        End If

                End Select
            End With

        End If
    End Sub

    ''' <summary>
    ''' The method removes brackets, parentheses and apostrophes, then maps spellings. Longer forms
    ''' are replaced before their prefixes: "seconds" becomes "s", whereas running "sec" first would
    ''' turn it into "sonds". Because the parameter is ByRef, the caller's string is rewritten.
    ''' </summary>
    Public Sub VerifyUnit(ByRef loValue As String)
        'Mis en commun entre fichier Excel et fichier Access.

        'Enlever les [] éventuels textuels
        loValue = Replace(loValue, "[", "")
        loValue = Replace(loValue, "]", "")
        loValue = Replace(loValue, "(", "")
        loValue = Replace(loValue, ")", "")
        loValue = Replace(loValue, "'", "")

        loValue = Replace(loValue, "hours", "hour")
        loValue = Replace(loValue, "days", "day")
        loValue = Replace(loValue, "seconds", "s")
        loValue = Replace(loValue, "second", "s")
        loValue = Replace(loValue, "sec", "s")
        loValue = Replace(loValue, "minutes", "min")
        loValue = Replace(loValue, "minute", "min")
        loValue = Replace(loValue, "feet", "foot")
        loValue = Replace(loValue, "grams", "g")
        loValue = Replace(loValue, "gram", "g")
        loValue = Replace(loValue, "kilos", "Kg")
        loValue = Replace(loValue, "kilo", "Kg")
        loValue = Replace(loValue, "inches", "inch")
        loValue = Replace(loValue, "ft", "foot")
        loValue = Replace(loValue, "microns", "micron")
        If InStr(loValue, "mdarcy") = 0 Then loValue = Replace(loValue, "mD", "mdarcy")
        ' "cc" anywhere becomes "cm3", e.g. "g/cc" becomes "g/cm3".
        loValue = Replace(loValue, "cc", "cm3")
        loValue = Replace(loValue, "meters", "m")
        loValue = Replace(loValue, "meter", "m")
        loValue = Replace(loValue, "fraction", "frac.")
        loValue = Replace(loValue, "saturation", "frac.")
        ' This test is an exact match on the text left after all replacements. Under Option
        ' Compare Text, "c" also becomes "Celsius".
        If loValue = "C" Then loValue = "Celsius"
    End Sub
End Class
