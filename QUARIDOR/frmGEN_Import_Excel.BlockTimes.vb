' Reads an experiment's block-time schedule from the loaded Excel sheet into TPF_flow and
' GEN_Info, with one branch for each experiment type. For the table-driven types, cell positions
' come from BT_Values, and the start row is moved down to the first row where every needed column
' is numeric. Consecutive numeric rows are then counted, InitializeBlockTime sizes the per-step
' arrays for that count, and the rows are parsed, scaled to SI by Factor_Unit and turned into
' per-step intervals, a total duration and cumulative boundaries. Single-step cases take their
' length from the last time value of an imported data point instead. Option Compare Text makes the
' Select Case on the experiment type and the = tests on strings case-insensitive, but
' String.Contains stays case-sensitive.
Option Compare Text

Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Text

Partial Public Class frmGEN_Import_Excel
    Inherits Form


#Region "Load DataPoints"
    ''' <summary>
    ''' Needs TPF_flow.ExperimentType, BT_Values and dtExcelFileData to be filled beforehand, and
    ''' for KrUSS also dtTemplateFile; in BT_Values, row 0 of each column names a target field and
    ''' rows 2 and 3 give its row and column in dtExcelFileData.
    ''' </summary>
    Private Sub LoadBlockTimes()

        ' Any runtime error, such as a row index out of range, a failed Double.Parse or a failed
        ' cast, jumps to L8, so the method logs and returns instead of throwing to the caller.
        On Error GoTo L8

        Dim NbSteps As Integer
        Dim NoEnreg As Integer
        Dim Champ As String

        Dim ExcelFileRowIndexBloctime1_nocor_SI As Integer
        Dim ExcelFileRowIndexBloctime2_SI As Integer
        Dim ExcelFileRowIndexBloctime3_SI As Integer
        Dim ExcelFileRowIndexBloctime6_SI As Integer

        Dim ExcelFileColumnIndexBloctime1_nocor_SI As Integer
        Dim ExcelFileColumnIndexBloctime2_SI As Integer
        Dim ExcelFileColumnIndexBloctime3_SI As Integer
        Dim ExcelFileColumnIndexBloctime6_SI As Integer

        NbSteps = 0
        NoEnreg = 0
        Champ = ""

        ' -1 means "not named in BT_Values"; the checks after the lookup loop test for it before
        ' any row is read.
        ExcelFileRowIndexBloctime1_nocor_SI = -1
        ExcelFileColumnIndexBloctime1_nocor_SI = -1
        ExcelFileRowIndexBloctime2_SI = -1
        ExcelFileColumnIndexBloctime2_SI = -1
        ExcelFileRowIndexBloctime3_SI = -1
        ExcelFileColumnIndexBloctime3_SI = -1
        ExcelFileRowIndexBloctime6_SI = -1
        ExcelFileColumnIndexBloctime6_SI = -1

        ImportLog.AppendLine("Starting loading block times")
        UpdateTextBoxProcessLog()

        With TPF_flow
            Dim t2 As String = TPF_flow.ExperimentType

            ' Only the first matching Case runs, so KrSS, centri and KrUSS are the handled types;
            ' any other value matches nothing and falls through to L6 with only the start message
            ' logged.
            Select Case t2
                Case "KrSS"

                    .BlocTime_Incremental = False
                    .ExperimentSousType_In = "QnQr"
                    .ExperimentSousType_Out = "FreeSurface"
                    .GravityType = "horizontal"

                    ' As TPF_flow.BlocTime_Nb pas encore initialisé, on teste bt_value
                    If BT_Values.GetLength(1) < 3 Then
                        ImportLog.AppendLine("Missing data to load block times")
                        UpdateTextBoxProcessLog()
                        GoTo L8
                    End If

                    ' Every column of BT_Values is visited; if a field name appears twice, the
                    ' later column's position wins, and names not listed here are ignored.
                    For Counter = 0 To BT_Values.GetLength(1) - 1

                        Champ = BT_Values(0, Counter)
                        Select Case Champ
                            Case "TPF_flow.BlocTime_1_NoCor_SI"
                                ExcelFileRowIndexBloctime1_nocor_SI = BT_Values(2, Counter)
                                ExcelFileColumnIndexBloctime1_nocor_SI = BT_Values(3, Counter)

                            Case "TPF_flow.BlocTime_2_SI"
                                ExcelFileRowIndexBloctime2_SI = BT_Values(2, Counter)
                                ExcelFileColumnIndexBloctime2_SI = BT_Values(3, Counter)

                            Case "TPF_flow.BlocTime_3_SI"
                                ExcelFileRowIndexBloctime3_SI = BT_Values(2, Counter)
                                ExcelFileColumnIndexBloctime3_SI = BT_Values(3, Counter)
                        End Select

                    Next

                    ' All three time, pressure and rate positions must have been found, otherwise
                    ' the load ends through L8.
                    If ExcelFileRowIndexBloctime1_nocor_SI = -1 Then GoTo L8
                    If ExcelFileColumnIndexBloctime1_nocor_SI = -1 Then GoTo L8
                    If ExcelFileRowIndexBloctime2_SI = -1 Then GoTo L8
                    If ExcelFileColumnIndexBloctime2_SI = -1 Then GoTo L8
                    If ExcelFileRowIndexBloctime3_SI = -1 Then GoTo L8
                    If ExcelFileColumnIndexBloctime3_SI = -1 Then GoTo L8

                    NbSteps = 0
                    Dim loFileRows As Integer
                    loFileRows = dtExcelFileData.Rows.Count
                    ' Moves the three row indexes down together, one row per pass, until all three
                    ' cells are numeric according to loIsNumeric or one index reaches the row
                    ' count; this skips label rows between the template position and the data
                    ' while keeping the three columns row-aligned.
                    For node = 1 To dtExcelFileData.Rows.Count
                        If loIsNumeric(dtExcelFileData.Rows(ExcelFileRowIndexBloctime1_nocor_SI)(ExcelFileColumnIndexBloctime1_nocor_SI).ToString) _
                    And loIsNumeric(dtExcelFileData.Rows(ExcelFileRowIndexBloctime2_SI)(ExcelFileColumnIndexBloctime2_SI).ToString) _
                    And loIsNumeric(dtExcelFileData.Rows(ExcelFileRowIndexBloctime3_SI)(ExcelFileColumnIndexBloctime3_SI).ToString) Then
                            Exit For
                        Else
                            ExcelFileRowIndexBloctime1_nocor_SI = ExcelFileRowIndexBloctime1_nocor_SI + 1
                            ExcelFileRowIndexBloctime2_SI = ExcelFileRowIndexBloctime2_SI + 1
                            ExcelFileRowIndexBloctime3_SI = ExcelFileRowIndexBloctime3_SI + 1

                            ' The search stops before Rows(Count) is read here; if no numeric row
                            ' was found, the L1 test then reads that row, which raises and lands
                            ' on L8 through On Error.
                            If ExcelFileRowIndexBloctime1_nocor_SI = loFileRows _
                        Or ExcelFileRowIndexBloctime2_SI = loFileRows _
                        Or ExcelFileRowIndexBloctime3_SI = loFileRows Then
                                Exit For
                            End If
                        End If
                    Next node

                    ' L1 and L0 form a counting loop: L1 tests the current rows and, if they are
                    ' all numeric, L0 counts them and moves down one row.
                    GoTo L1
L0:
                    NbSteps = NbSteps + 1
                    ExcelFileRowIndexBloctime1_nocor_SI = ExcelFileRowIndexBloctime1_nocor_SI + 1
                    ExcelFileRowIndexBloctime2_SI = ExcelFileRowIndexBloctime2_SI + 1
                    ExcelFileRowIndexBloctime3_SI = ExcelFileRowIndexBloctime3_SI + 1

                    ' Stop before Rows(Count) is read. The row just counted is already in NbSteps,
                    ' so the subtraction still lands on the first data row.
                    If dtExcelFileData.Rows.Count = ExcelFileRowIndexBloctime1_nocor_SI _
                Or dtExcelFileData.Rows.Count = ExcelFileRowIndexBloctime2_SI _
                Or dtExcelFileData.Rows.Count = ExcelFileRowIndexBloctime3_SI Then
                        GoTo L2
                    End If

L1:
                    If loIsNumeric(dtExcelFileData.Rows(ExcelFileRowIndexBloctime1_nocor_SI)(ExcelFileColumnIndexBloctime1_nocor_SI).ToString) _
                    And loIsNumeric(dtExcelFileData.Rows(ExcelFileRowIndexBloctime2_SI)(ExcelFileColumnIndexBloctime2_SI).ToString) _
                    And loIsNumeric(dtExcelFileData.Rows(ExcelFileRowIndexBloctime3_SI)(ExcelFileColumnIndexBloctime3_SI).ToString) Then
                        GoTo L0
                    End If

' Example: numeric rows 5, 6 and 7 with row 8 text gives NbSteps = 3 and indexes at 8. Subtracting
' brings them back to row 5.
L2:
                    ExcelFileRowIndexBloctime1_nocor_SI = ExcelFileRowIndexBloctime1_nocor_SI - NbSteps
                    ExcelFileRowIndexBloctime2_SI = ExcelFileRowIndexBloctime2_SI - NbSteps
                    ExcelFileRowIndexBloctime3_SI = ExcelFileRowIndexBloctime3_SI - NbSteps

                    ' Sizes every per-step array for NbSteps steps. The loops below rely on
                    ' BlocTime_Nb set here.
                    InitializeBlockTime(NbSteps)

                    Dim res2 As String

                    Dim LitFlow As Double
                    Dim LitPress As Double
                    Dim LitRate As Double
                    Dim LitTime As Double
                    Dim LitTimeFactor As Double

                    Dim BI As Integer

                    res2 = "flowrate"
                    ' Factor_Unit gives the multiplier from the sheet's unit to SI; the flowrate
                    ' factor is applied to both the BlocTime_2 and the BlocTime_3 columns, and the
                    ' time factor to the time column.
                    LitFlow = Factor_Unit(res2, TPF_flow.BlocTime_UnitRate)
                    res2 = "time"
                    LitTimeFactor = Factor_Unit(res2, TPF_flow.BlocTime_UnitTime)

                    ' Step BI reads row start + BI - 1, so step 1 is the first numeric row; the
                    ' arrays are used from index 1, and index 0 is left as InitializeBlockTime
                    ' made it. Double.Parse follows the current culture.
                    For BI = 1 To .BlocTime_Nb

                        ' Every step gets the same external pressure.
                        .BlocTime_4_SI(BI) = .ExternalPressure_SI
                        LitPress = Double.Parse(CStr(dtExcelFileData.Rows(ExcelFileRowIndexBloctime2_SI + BI - 1)(ExcelFileColumnIndexBloctime2_SI)))
                        LitRate = Double.Parse(CStr(dtExcelFileData.Rows(ExcelFileRowIndexBloctime3_SI + BI - 1)(ExcelFileColumnIndexBloctime3_SI)))

                        .BlocTime_2_SI(BI) = LitPress * LitFlow
                        .BlocTime_3_SI(BI) = LitRate * LitFlow
                    Next

                    ' When the flag is True, the sheet's time column holds per-step durations,
                    ' which are copied after scaling; the three time arrays start out equal.
                    If .BlocTime_Incremental = True Then
                        For BI = 1 To .BlocTime_Nb
                            LitTime = Double.Parse(CStr(dtExcelFileData.Rows(ExcelFileRowIndexBloctime1_nocor_SI + BI - 1)(ExcelFileColumnIndexBloctime1_nocor_SI)))
                            .BlocTime_1_NoCor_SI(BI) = LitTime * LitTimeFactor
                            .BlocTime_1_Cor_SI(BI) = LitTime * LitTimeFactor
                            .BlocTime_1_SI(BI) = LitTime * LitTimeFactor
                        Next
                    Else
                        'Boucle de calcuil des delta de temps pour renseigner les intervalles.
                        BI = 1
                        LitTime = Double.Parse(CStr(dtExcelFileData.Rows(ExcelFileRowIndexBloctime1_nocor_SI + BI - 1)(ExcelFileColumnIndexBloctime1_nocor_SI)))
                        .BlocTime_1_NoCor_SI(BI) = LitTime * LitTimeFactor
                        .BlocTime_1_Cor_SI(BI) = LitTime * LitTimeFactor
                        .BlocTime_1_SI(BI) = LitTime * LitTimeFactor

                        ' The time column is cumulative here: step 1 keeps its own value and each
                        ' later step is its row minus the previous row. Example: times 10, 25 and
                        ' 45 give intervals 10, 15 and 20, each multiplied by LitTimeFactor.
                        For BI = 2 To .BlocTime_Nb
                            LitTime = Double.Parse(CStr(dtExcelFileData.Rows(ExcelFileRowIndexBloctime1_nocor_SI + BI - 1)(ExcelFileColumnIndexBloctime1_nocor_SI))) _
                        - Double.Parse(CStr(dtExcelFileData.Rows(ExcelFileRowIndexBloctime1_nocor_SI + BI - 2)(ExcelFileColumnIndexBloctime1_nocor_SI)))
                            .BlocTime_1_NoCor_SI(BI) = LitTime * LitTimeFactor
                            .BlocTime_1_Cor_SI(BI) = LitTime * LitTimeFactor
                            .BlocTime_1_SI(BI) = LitTime * LitTimeFactor

                        Next

                    End If

                    'Calcul de la durée de l'écoulement
                    .Duration_SI = 0

                    ' The duration is the sum of the step intervals; with the cumulative input
                    ' above it equals the last time, for example 10 + 15 + 20 = 45.
                    For BI = 1 To .BlocTime_Nb
                        .Duration_SI = .Duration_SI + .BlocTime_1_NoCor_SI(BI)

                    Next

                    ' BlocTimes_T holds step boundaries from index 1: 0 followed by the running
                    ' sum, so BlocTimes_Nb is one more than the step count. Example: intervals 10,
                    ' 15 and 20 give T(1..4) = 0, 10, 25, 45 and BlocTimes_Nb = 4; index 0 is not
                    ' written.
                    If .BlocTime_Nb > 0 Then
                        GEN_Info.BlocTimes_Nb = .BlocTime_Nb + 1
                        ReDim GEN_Info.BlocTimes_T(.BlocTime_Nb + 1)

                        Dim Tt As Double
                        Tt = 0
                        GEN_Info.BlocTimes_T(1) = 0
                        For BI = 1 To .BlocTime_Nb
                            Tt = Tt + .BlocTime_1_NoCor_SI(BI)
                            GEN_Info.BlocTimes_T(BI + 1) = Tt
                        Next
                    End If
                Case "centri"

                    .BlocTime_Incremental = False
                    .ExperimentSousType_In = "PnQr"
                    .ExperimentSousType_Out = "FreeSurface"
                    .GravityType = "horizontal"

                    Dim SingleSpeed As Boolean

                    ' Stays True unless BT_Values names BlocTime_1_NoCor_SI; a time column is what
                    ' turns the centri load into a multi-step one.
                    SingleSpeed = True

                    ' As TPF_flow.BlocTime_Nb pas encore initialisé, on teste bt_value
                    If BT_Values.GetLength(1) < 1 Then
                        ImportLog.AppendLine("Missing data to load block times")
                        UpdateTextBoxProcessLog()
                        GoTo L8
                    End If

                    For Counter = 0 To BT_Values.GetLength(1) - 1

                        Champ = BT_Values(0, Counter)
                        Select Case Champ
                            Case "TPF_flow.BlocTime_1_NoCor_SI"
                                ExcelFileRowIndexBloctime1_nocor_SI = BT_Values(2, Counter)
                                ExcelFileColumnIndexBloctime1_nocor_SI = BT_Values(3, Counter)
                                SingleSpeed = False

                            Case "TPF_flow.BlocTime_6_SI"
                                ExcelFileRowIndexBloctime6_SI = BT_Values(2, Counter)
                                ExcelFileColumnIndexBloctime6_SI = BT_Values(3, Counter)

                        End Select

                    Next

                    ' In single-speed mode there is no numeric-row scan, so the BlocTime_6 cell is
                    ' read exactly at its template position; if BT_Values has no BlocTime_6 entry,
                    ' its index stays -1, and the read below fails and goes to L8.
                    If SingleSpeed Then
                        ImportLog.AppendLine("Only one bloctime. Single speed.")
                        UpdateTextBoxProcessLog()
                        InitializeBlockTime(1)
                    Else

                        If ExcelFileRowIndexBloctime1_nocor_SI = -1 Then GoTo L8
                        If ExcelFileColumnIndexBloctime1_nocor_SI = -1 Then GoTo L8
                        If ExcelFileRowIndexBloctime6_SI = -1 Then GoTo L8
                        If ExcelFileColumnIndexBloctime6_SI = -1 Then GoTo L8

                        ' Same scan and count as in the KrSS branch, but over the time and speed
                        ' columns only.
                        NbSteps = 0
                        Dim loFileRows As Integer
                        loFileRows = dtExcelFileData.Rows.Count
                        For node = 1 To dtExcelFileData.Rows.Count
                            If loIsNumeric(dtExcelFileData.Rows(ExcelFileRowIndexBloctime1_nocor_SI)(ExcelFileColumnIndexBloctime1_nocor_SI).ToString) _
             And loIsNumeric(dtExcelFileData.Rows(ExcelFileRowIndexBloctime6_SI)(ExcelFileColumnIndexBloctime6_SI).ToString) Then
                                Exit For
                            Else
                                ExcelFileRowIndexBloctime1_nocor_SI = ExcelFileRowIndexBloctime1_nocor_SI + 1
                                ExcelFileRowIndexBloctime6_SI = ExcelFileRowIndexBloctime6_SI + 1


                                If ExcelFileRowIndexBloctime1_nocor_SI = loFileRows _
                 Or ExcelFileRowIndexBloctime6_SI = loFileRows Then
                                    Exit For
                                End If
                            End If
                        Next node


                        GoTo L4

L3:
                        NbSteps = NbSteps + 1
                        ExcelFileRowIndexBloctime1_nocor_SI = ExcelFileRowIndexBloctime1_nocor_SI + 1
                        ExcelFileRowIndexBloctime6_SI = ExcelFileRowIndexBloctime6_SI + 1


                        If dtExcelFileData.Rows.Count = ExcelFileRowIndexBloctime1_nocor_SI _
            Or dtExcelFileData.Rows.Count = ExcelFileRowIndexBloctime6_SI Then
                            GoTo L5
                        End If


L4:
                        If loIsNumeric(dtExcelFileData.Rows(ExcelFileRowIndexBloctime1_nocor_SI)(ExcelFileColumnIndexBloctime1_nocor_SI).ToString) _
                 And loIsNumeric(dtExcelFileData.Rows(ExcelFileRowIndexBloctime6_SI)(ExcelFileColumnIndexBloctime6_SI).ToString) Then
                            GoTo L3
                        End If

L5:
                        ExcelFileRowIndexBloctime1_nocor_SI = ExcelFileRowIndexBloctime1_nocor_SI - NbSteps
                        ExcelFileRowIndexBloctime6_SI = ExcelFileRowIndexBloctime6_SI - NbSteps

                        InitializeBlockTime(NbSteps)

                    End If


                    Dim res2 As String

                    Dim litSpeed As Double
                    Dim litPress As Double
                    Dim litTime As Double
                    Dim litTimeFactor As Double

                    Dim BI As Integer

                    res2 = "speed"
                    ' The speed factor scales the BlocTime_6 column, and the time factor scales
                    ' the time column in the multi-speed path.
                    litSpeed = Factor_Unit(res2, TPF_flow.BlocTime_UnitSpeed)

                    res2 = "time"
                    litTimeFactor = Factor_Unit(res2, TPF_flow.BlocTime_UnitTime)

                    ' Both BlocTime_6_SI and BlocTime_6_NoCor_SI receive the same scaled value for
                    ' each step.
                    For BI = 1 To .BlocTime_Nb

                        .BlocTime_4_SI(BI) = .ExternalPressure_SI
                        litPress = Double.Parse(CStr(dtExcelFileData.Rows(ExcelFileRowIndexBloctime6_SI + BI - 1)(ExcelFileColumnIndexBloctime6_SI)))
                        .BlocTime_6_SI(BI) = litPress * litSpeed
                        .BlocTime_6_NoCor_SI(BI) = litPress * litSpeed

                    Next

                    ' Single speed has no time column, so its length is taken from the imported
                    ' data points at L7 instead.
                    If SingleSpeed Then
                        GoTo L7
                    End If

                    If .BlocTime_Incremental Then
                        For BI = 1 To .BlocTime_Nb
                            litTime = Double.Parse(CStr(dtExcelFileData.Rows(ExcelFileRowIndexBloctime1_nocor_SI + BI - 1)(ExcelFileColumnIndexBloctime1_nocor_SI)))
                            .BlocTime_1_NoCor_SI(BI) = litTime * litTimeFactor
                            .BlocTime_1_Cor_SI(BI) = litTime * litTimeFactor
                            .BlocTime_1_SI(BI) = litTime * litTimeFactor
                        Next
                    Else
                        'Boucle de calcuil des delta de temps pour renseigner les intervalles.
                        BI = 1
                        litTime = Double.Parse(CStr(dtExcelFileData.Rows(ExcelFileRowIndexBloctime1_nocor_SI + BI - 1)(ExcelFileColumnIndexBloctime1_nocor_SI)))
                        .BlocTime_1_NoCor_SI(BI) = litTime * litTimeFactor
                        .BlocTime_1_Cor_SI(BI) = litTime * litTimeFactor
                        .BlocTime_1_SI(BI) = litTime * litTimeFactor

                        For BI = 2 To .BlocTime_Nb
                            litTime = Double.Parse(CStr(dtExcelFileData.Rows(ExcelFileRowIndexBloctime1_nocor_SI + BI - 1)(ExcelFileColumnIndexBloctime1_nocor_SI))) _
           - Double.Parse(CStr(dtExcelFileData.Rows(ExcelFileRowIndexBloctime1_nocor_SI + BI - 2)(ExcelFileColumnIndexBloctime1_nocor_SI)))
                            .BlocTime_1_NoCor_SI(BI) = litTime * litTimeFactor
                            .BlocTime_1_Cor_SI(BI) = litTime * litTimeFactor
                            .BlocTime_1_SI(BI) = litTime * litTimeFactor
                        Next

                    End If

                    'Calcul de la durée de l'écoulement

                    .Duration_SI = 0
                    For BI = 1 To .BlocTime_Nb
                        .Duration_SI = .Duration_SI + .BlocTime_1_NoCor_SI(BI)
                    Next

                    If .BlocTime_Nb > 0 Then
                        GEN_Info.BlocTimes_Nb = .BlocTime_Nb + 1
                        ReDim GEN_Info.BlocTimes_T(.BlocTime_Nb + 1)

                        Dim Tt As Double
                        Tt = 0
                        GEN_Info.BlocTimes_T(1) = 0
                        For BI = 1 To .BlocTime_Nb
                            Tt = Tt + .BlocTime_1_NoCor_SI(BI)
                            GEN_Info.BlocTimes_T(BI + 1) = Tt
                        Next

                    End If

                    ' Skips L7, so the multi-speed times computed above are kept.
                    GoTo L6

L7:

                    ' Requires VarData to be non-empty; otherwise only an error line is logged and
                    ' the method still returns normally rather than through L8.
                    If VarData.Length > 0 Then
                        Dim i As Integer

                        For Each i In ListIndice


                            If Get_UnitType(GEN_Defaut.VAR_DataPoints(i).UnitX, 0) = "time" Then

                                Dim Index As Integer
                                ' Index is the last position in the second dimension of Values_SI,
                                ' so the value in row 1 of the last column is used as the
                                ' experiment length.
                                Index = GEN_Defaut.VAR_DataPoints(i).Values_SI.GetLength(1) - 1
                                If Not IsNothing(.BlocTime_1_SI(1) = GEN_Defaut.VAR_DataPoints(i).Values_SI(1, Index)) Then

                                    ' That value becomes the duration and all three time values of
                                    ' step 1, and the data point's UnitX becomes the block-time
                                    ' unit.
                                    .Duration_SI = GEN_Defaut.VAR_DataPoints(i).Values_SI(1, Index)
                                    .BlocTime_1_NoCor_SI(1) = GEN_Defaut.VAR_DataPoints(i).Values_SI(1, Index)
                                    .BlocTime_1_Cor_SI(1) = GEN_Defaut.VAR_DataPoints(i).Values_SI(1, Index)
                                    .BlocTime_1_SI(1) = GEN_Defaut.VAR_DataPoints(i).Values_SI(1, Index)
                                    .BT_Time_U = GEN_Defaut.VAR_DataPoints(i).UnitX
                                    .BlocTime_UnitTime = GEN_Defaut.VAR_DataPoints(i).UnitX

                                End If


                                ' For the single step, this gives the boundaries 0 and the
                                ' experiment length.
                                GEN_Info.BlocTimes_Nb = .BlocTime_Nb + 1
                                ReDim GEN_Info.BlocTimes_T(.BlocTime_Nb + 1)

                                GEN_Info.BlocTimes_T(1) = 0
                                GEN_Info.BlocTimes_T(2) = .BlocTime_1_NoCor_SI(1)

                                ImportLog.AppendLine("Loaded experiment length for block time")
                                UpdateTextBoxProcessLog()

                                ' Only the first entry in ListIndice with a time X unit is used;
                                ' if none matches, nothing is logged and the step times are not
                                ' set here.
                                Exit For

                            End If
                        Next

                    Else
                        ImportLog.AppendLine("Error loading experiment length for block time")
                        UpdateTextBoxProcessLog()
                    End If


                Case "KrUSS"

                    ' KrUSS always has one step and no table scan; its rate comes from two
                    ' template-located cells below.
                    NbSteps = 1

                    InitializeBlockTime(NbSteps)

                    With TPF_flow

                        ' The single step is marked incremental, and its external pressure is the
                        ' only per-step value set here.
                        .BlocTime_Incremental = True
                        .ExperimentType = "KrUSS"
                        .ExperimentSousType_In = "QnQr"
                        .ExperimentSousType_Out = "FreeSurface"
                        .GravityType = "horizontal"

                        .BlocTime_4_SI(NbSteps) = .ExternalPressure_SI
                    End With

                    If VarData.Length > 0 Then
                        Dim i As Integer

                        ' Same length lookup as the centri single-speed path: the first time-based
                        ' data point supplies the duration, the step time and the time unit.
                        For Each i In ListIndice

                            If Get_UnitType(GEN_Defaut.VAR_DataPoints(i).UnitX, 0) = "time" Then
                                With TPF_flow

                                    Dim Index As Integer
                                    Index = GEN_Defaut.VAR_DataPoints(i).Values_SI.GetLength(1) - 1

                                    If Not IsNothing(.BlocTime_1_SI(1) = GEN_Defaut.VAR_DataPoints(i).Values_SI(1, Index)) Then

                                        .Duration_SI = GEN_Defaut.VAR_DataPoints(i).Values_SI(1, Index)
                                        .BlocTime_1_NoCor_SI(1) = GEN_Defaut.VAR_DataPoints(i).Values_SI(1, Index)
                                        .BlocTime_1_Cor_SI(1) = GEN_Defaut.VAR_DataPoints(i).Values_SI(1, Index)
                                        .BlocTime_1_SI(1) = GEN_Defaut.VAR_DataPoints(i).Values_SI(1, Index)
                                        .BT_Time_U = GEN_Defaut.VAR_DataPoints(i).UnitX
                                        .BlocTime_UnitTime = GEN_Defaut.VAR_DataPoints(i).UnitX

                                    End If

                                    GEN_Info.BlocTimes_Nb = .BlocTime_Nb + 1

                                    ReDim GEN_Info.BlocTimes_T(.BlocTime_Nb + 1)

                                    GEN_Info.BlocTimes_T(1) = 0
                                    GEN_Info.BlocTimes_T(2) = .BlocTime_1_NoCor_SI(1)

                                    ImportLog.AppendLine("Loaded experiment length for block time")
                                    UpdateTextBoxProcessLog()

                                    Exit For

                                End With

                            End If
                        Next

                    Else
                        ImportLog.AppendLine("Error loading experiment length for block time")
                        UpdateTextBoxProcessLog()
                    End If

                    Dim ExcelFileColumnIndexBlockTime1_UnitRate As Integer
                    Dim ExcelFileRowIndexBlockTime1_UnitRate As Integer
                    Dim ExcelFileCellAddress As String
                    Dim ExcelFileCellValue As String
                    Dim resString As String


                    ExcelFileColumnIndexBlockTime1_UnitRate = 0
                    ExcelFileRowIndexBlockTime1_UnitRate = 0
                    ExcelFileCellAddress = ""
                    ExcelFileCellValue = ""


                    ' Looks for the template row whose column 3 contains ".BlocTime_UnitRate";
                    ' column 2 holds the cell address that GetLocationInExcelSheet turns into the
                    ' row and column used to read dtExcelFileData. Only the first match is used.
                    For Each row As DataRow In dtTemplateFile.Rows()
                        If row.Item(3).ToString.Contains(".BlocTime_UnitRate") Then
                            ExcelFileCellAddress = row.Item(2).ToString

                            Call GetLocationInExcelSheet(ExcelFileCellAddress, ExcelFileRowIndexBlockTime1_UnitRate, ExcelFileColumnIndexBlockTime1_UnitRate)


                            ExcelFileCellValue = dtExcelFileData.Rows(ExcelFileRowIndexBlockTime1_UnitRate)(ExcelFileColumnIndexBlockTime1_UnitRate).ToString

                            If IsNothing(ExcelFileCellValue) Then ExcelFileCellValue = ""

                            ' An empty unit cell logs the address and exits through L6, so no
                            ' "Error loading blocktimes" line is written and BlocTime_2_SI is not
                            ' set.
                            If ExcelFileCellValue = "" Then
                                ImportLog.AppendLine("Error reading Excel File in cell " + ExcelFileCellAddress.ToString + ". Value empty.")
                                UpdateTextBoxProcessLog()
                                GoTo L6

                            End If

                            ' VerifyUnit is called on the text before it is stored as the rate
                            ' unit.
                            VerifyUnit(ExcelFileCellValue)

                            ' Stored here so that Factor_Unit in the next loop uses it, which
                            ' means this loop must stay before the value loop; if no template row
                            ' matches, BlocTime_UnitRate keeps its earlier value.
                            TPF_flow.BlocTime_UnitRate = ExcelFileCellValue
                            ImportLog.AppendLine("Succes reading rate unit: " + ExcelFileCellValue.ToString)
                            UpdateTextBoxProcessLog()

                            Exit For
                        End If

                    Next


                    ' The rate value comes from the template row tagged ".BlocTime_1_Nb", and its
                    ' position is read into the same index variables.
                    For Each row As DataRow In dtTemplateFile.Rows()
                        If row.Item(3).ToString.Contains(".BlocTime_1_Nb") Then
                            ExcelFileCellAddress = row.Item(2).ToString

                            Call GetLocationInExcelSheet(ExcelFileCellAddress, ExcelFileRowIndexBlockTime1_UnitRate, ExcelFileColumnIndexBlockTime1_UnitRate)

                            ExcelFileCellValue = dtExcelFileData.Rows(ExcelFileRowIndexBlockTime1_UnitRate)(ExcelFileColumnIndexBlockTime1_UnitRate).ToString

                            If IsNothing(ExcelFileCellValue) Then ExcelFileCellValue = ""
                            If ExcelFileCellValue = "" Then
                                ImportLog.AppendLine("Error reading Excel File in cell " + ExcelFileCellAddress.ToString + ". Value empty.")
                                UpdateTextBoxProcessLog()
                                GoTo L6

                            End If


                            ' Implicit String-to-Double conversion follows the current culture;
                            ' text that is not a number raises, and On Error routes it to L8.
                            Dim ReadString As Double = ExcelFileCellValue
                            Dim t_res As Double


                            resString = "flowrate"

                            ' The value read is multiplied by the flowrate factor of the unit just
                            ' stored and becomes the single step's BlocTime_2_SI.
                            t_res = ReadString * Factor_Unit(resString, TPF_flow.BlocTime_UnitRate)

                            TPF_flow.BlocTime_2_SI(1) = t_res

                            ImportLog.AppendLine("Succes reading rate value: " + ExcelFileCellValue.ToString)


                            UpdateTextBoxProcessLog()
                            Exit For
                        End If
                    Next

                Case "centri"

            End Select


        End With

' Normal exit, reached after every handled branch, from the empty-cell checks, and by any
' unhandled experiment type.
L6:
        Exit Sub

' Reached both by the explicit GoTo L8 checks and by any runtime error under On Error; it writes
' one log line and returns without rethrowing.
L8:

        ImportLog.AppendLine("Error loading blocktimes.")
        UpdateTextBoxProcessLog()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Sets the step count on TPF_Defaut.TPF_flow and ReDims every per-step array to upper bound
    ''' DimBT, giving indexes 0 to DimBT, of which the loaders fill 1 to DimBT. A plain ReDim starts
    ''' the array over with zeros.
    ''' </summary>
    Private Sub InitializeBlockTime(DimBT As Integer)

        With TPF_Defaut.TPF_flow

            .BlocTime_Nb = DimBT

            ReDim .BlocTime_1_SI(.BlocTime_Nb)
            ReDim .BlocTime_1_Cor_SI(.BlocTime_Nb)
            ' Preserve keeps the existing values up to the smaller of the old and new bounds.
            ' Example: with old bound 5 and DimBT = 3, entries 0 to 3 survive and 4 and 5 are
            ' dropped; the same holds for BlocTime_6_NoCor_SI.
            ReDim Preserve .BlocTime_1_NoCor_SI(.BlocTime_Nb)

            ReDim .BlocTime_2_SI(.BlocTime_Nb)
            ReDim .BlocTime_3_SI(.BlocTime_Nb)
            ReDim .BlocTime_4_SI(.BlocTime_Nb)
            ReDim .BlocTime_5_SI(.BlocTime_Nb)

            ReDim .BlocTime_6_SI(.BlocTime_Nb)
            ReDim Preserve .BlocTime_6_NoCor_SI(.BlocTime_Nb)
            ReDim .BlocTime_7(.BlocTime_Nb)

            ReDim .BlocTime_8_SI(.BlocTime_Nb)
            ReDim .BlocTime_9_SI(.BlocTime_Nb)

            ReDim .BlocTime_10_SI(.BlocTime_Nb)
            ReDim .BlocTime_11_SI(.BlocTime_Nb)
            ReDim .BlocTime_12_SI(.BlocTime_Nb)
            ReDim .BlocTime_13_SI(.BlocTime_Nb)

            ' The per-step dimensionless-number arrays are resized and cleared together with the
            ' block-time arrays, so all of them share the bound DimBT.
            ReDim .BondNumber_SI(.BlocTime_Nb)
            ReDim .CapillaryNumber_SI(.BlocTime_Nb)
            ReDim .CapillaryPressure_SI(.BlocTime_Nb)
            ReDim .RapoportNumber_SI(.BlocTime_Nb)

        End With

    End Sub

#End Region

End Class
