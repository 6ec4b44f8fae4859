' Reads three groups of data from worksheet tables already loaded into the form: saturation
' profiles with their times and an initial profile, free-text comments, and steady-state
' relative-permeability points. Each loader first looks up sheet positions in a template array,
' where row 0 holds a label and rows 2 and 3 hold a line and a column. It then scans down or
' across from those positions while cells stay numeric, converts the values to SI with unit
' factors, and stores them in shared structures such as VAR_DataPoints, KrSS and GEN_Info.
' Progress and failures are written to ImportLog, each followed by UpdateTextBoxProcessLog. Option
' Compare Text makes every string comparison here case-insensitive, including the Select Case
' label matches and the unit-type checks.
Option Compare Text

Imports System.IO
Imports QUARIDOR.ExcelFileIO
Imports System.Text
Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.GEN_Constants
Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.TPF_Defaut
Imports QUARIDOR.TPF_Constants
Imports QUARIDOR.TPF_Fonctions
Imports QUARIDOR.GEN_Fonctions
Imports System.Math
Imports QUARIDOR.TPF_Definitions
Imports System.Reflection
Imports System.Linq

Partial Public Class frmGEN_Import_Excel
    Inherits System.Windows.Forms.Form

#Region "Profiles import"

    ''' <summary>
    ''' Fills VAR_DataPoints(36) with saturation profiles, VAR_DataPoints(32) with their times and
    ''' VAR_DataPoints(39) with the initial profile. The two parts fail separately: a missing label
    ''' or a runtime error in the first part jumps to L7, which logs the problem and goes on to the
    ''' initial profile. An out-of-range reference, or any failure in the second part, ends at L12.
    ''' </summary>
    Private Sub LoadProfiles()
        '**************************************************
        '* reads data in the profiles Sheet of the excel file
        '**************************************************
        On Error GoTo L12

        Dim ErrorMessage As String = ""
        Dim i As Integer = 0
        ' A value of -1 means the location was not found in the template; all twelve locations
        ' must be found before any profile data is read.
        Dim xProfiles_Start_Line As Integer = -1
        Dim xProfiles_Start_Column As Integer = -1
        Dim ySaturation_Start_Line As Integer = -1
        Dim ySaturation_Start_Column As Integer = -1

        Dim timeProfiles_Start_Line As Integer = -1
        Dim timeProfiles_Start_Column As Integer = -1

        Dim xProfiles_Unit_Line As Integer = -1
        Dim xProfiles_Unit_Column As Integer = -1

        Dim ySaturation_Unit_Line As Integer = -1
        Dim ySaturation_Unit_Column As Integer = -1

        Dim timeProfiles_Unit_Line As Integer = -1
        Dim timeProfiles_Unit_Column As Integer = -1

        Dim Label As String = ""

        'DataPoints(36)
        On Error GoTo L7
        ' The handler now points at L7, so a runtime error in the saturation block, such as a
        ' failed Double.Parse, still lets the initial profile load.
        ImportLog.AppendLine("Starting loading Saturation Profiles")
        UpdateTextBoxProcessLog()

        ' At least six template entries are needed for the six labels; labels that are not listed
        ' are ignored, and a repeated label keeps its last position.
        If Profile_Values.GetLength(1) >= 6 Then
            For i = 0 To Profile_Values.GetLength(1) - 1
                ' Lines and columns from the template are used as zero-based row and column
                ' indexes into dtExcelFileProfile.
                Label = Profile_Values(0, i)
                Select Case Label
                    Case "Profile.X"
                        xProfiles_Start_Line = CInt(Profile_Values(2, i))
                        xProfiles_Start_Column = CInt(Profile_Values(3, i))
                    Case "Profile.UnitX"
                        xProfiles_Unit_Line = CInt(Profile_Values(2, i))
                        xProfiles_Unit_Column = CInt(Profile_Values(3, i))
                    Case "Profile.ProfileSaturation"
                        ySaturation_Start_Line = CInt(Profile_Values(2, i))
                        ySaturation_Start_Column = CInt(Profile_Values(3, i))
                    Case "Profile.UnitSaturation"
                        ySaturation_Unit_Line = CInt(Profile_Values(2, i))
                        ySaturation_Unit_Column = CInt(Profile_Values(3, i))
                    Case "Profile.Time"
                        timeProfiles_Start_Line = CInt(Profile_Values(2, i))
                        timeProfiles_Start_Column = CInt(Profile_Values(3, i))
                    Case "Profile.UnitTime"
                        timeProfiles_Unit_Line = CInt(Profile_Values(2, i))
                        timeProfiles_Unit_Column = CInt(Profile_Values(3, i))
                End Select
            Next
        Else
            ImportLog.AppendLine("Missing data to load profiles")
            UpdateTextBoxProcessLog()
            GoTo L7
        End If


        ' A label missing from the template keeps its -1, which skips the saturation profiles and
        ' moves on to the initial profile at L7.
        If xProfiles_Start_Line = -1 Then GoTo L7
        If xProfiles_Start_Column = -1 Then GoTo L7
        If xProfiles_Unit_Line = -1 Then GoTo L7
        If xProfiles_Unit_Column = -1 Then GoTo L7
        If ySaturation_Start_Line = -1 Then GoTo L7
        If ySaturation_Start_Column = -1 Then GoTo L7
        If ySaturation_Unit_Line = -1 Then GoTo L7
        If ySaturation_Unit_Column = -1 Then GoTo L7
        If timeProfiles_Start_Line = -1 Then GoTo L7
        If timeProfiles_Start_Column = -1 Then GoTo L7
        If timeProfiles_Unit_Line = -1 Then GoTo L7
        If timeProfiles_Unit_Column = -1 Then GoTo L7

        ' The six lines are compared with the row count. A reference past the end abandons the
        ' initial profile as well, because it jumps to L12 rather than to L7.
        Dim maxExcelLines = dtExcelFileProfile.Rows.Count
        If xProfiles_Start_Line >= maxExcelLines Or xProfiles_Unit_Line >= maxExcelLines _
            Or ySaturation_Start_Line >= maxExcelLines Or ySaturation_Unit_Line >= maxExcelLines _
            Or timeProfiles_Start_Line >= maxExcelLines Or timeProfiles_Unit_Line >= maxExcelLines Then
            ErrorMessage = "Error importing Profile. Reference to non existing data in Profile Sheet"
            GoTo L12
        End If

        With VAR_DataPoints(36)
            Dim StrUnit As String


            'Gets and sets units
            StrUnit = ""
            ' An empty time unit leaves VAR_DataPoints(36) and (32) untouched, because all later
            ' reading sits in the Else branch. An invalid unit is logged, but reading continues
            ' with the previous UnitTimes.
            StrUnit = dtExcelFileProfile.Rows(timeProfiles_Unit_Line)(timeProfiles_Unit_Column).ToString
            If StrUnit = "" Then
                ErrorMessage = "Error importing Time Unit"
            Else
                Call VerifyUnit(StrUnit)
                If IsUnitValid(StrUnit, 0) Then
                    .UnitTimes = StrUnit
                Else
                    ErrorMessage = ("Error importing Time Unit VAR_DataPoints(36): " & StrUnit)
                End If

                ' reads Saturation Unit
                StrUnit = dtExcelFileProfile.Rows(ySaturation_Unit_Line)(ySaturation_Unit_Column).ToString
                ' A blank saturation unit cell defaults to the fraction unit instead of failing.
                ' An invalid unit is logged and the previous UnitY is kept, and that value still
                ' feeds UnitYFactor below.
                If StrUnit = "" Then
                    StrUnit = "frac."
                    .UnitY = StrUnit
                Else
                    Call VerifyUnit(StrUnit)
                    If IsUnitValid(StrUnit, 0) Then
                        .UnitY = StrUnit
                    Else
                        ErrorMessage = ("Error importing Y Unit VAR_DataPoints(36): " & StrUnit)
                    End If
                End If
                .UnitYFactor = Factor_Unit("saturation", .UnitY)

                ' Read Length Unit
                StrUnit = dtExcelFileProfile.Rows(xProfiles_Unit_Line)(xProfiles_Unit_Column).ToString
                If StrUnit = "" Then
                    ErrorMessage = "Error importing Length Unit for Profile"
                Else
                    Call VerifyUnit(StrUnit)
                    ' The length unit must resolve to the length type. If it does not, the error
                    ' is recorded but the points are still read with whatever UnitXFactor the
                    ' structure already held.
                    If Get_UnitType(StrUnit, 0) = "length" Then
                        .UnitX = StrUnit
                        .UnitX_type = "length"
                        .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                    Else
                        ErrorMessage = "Error importing Length Unit for Profile: " & StrUnit
                    End If

                    ' Counts points down the X column from its start line until a non-numeric cell
                    ' or the last row. Example: a start line of 5, with numbers in rows 5 to 9 and
                    ' text in row 10, gives NbPoints = 5.
                    i = 0
                    Do
                        If Not loIsNumeric(dtExcelFileProfile.Rows(xProfiles_Start_Line + i)(xProfiles_Start_Column).ToString) Then Exit Do
                        i += 1
                    Loop Until dtExcelFileProfile.Rows.Count = (xProfiles_Start_Line + i)
                    .NbPoints = i

                    ' counts number of the profiles
                    i = 0
                    ' Counts profiles across the saturation start row until a non-numeric cell or
                    ' the last column. The same count is used as the number of times, so the time
                    ' row is expected to have one entry per profile column.
                    Do
                        If Not loIsNumeric(dtExcelFileProfile.Rows(ySaturation_Start_Line)(ySaturation_Start_Column + i).ToString) Then Exit Do
                        i += 1
                    Loop Until dtExcelFileProfile.Columns.Count = (ySaturation_Start_Column + i)
                    .NbProfils = i
                    .NbTimes = i
                    ' ReDim takes upper bounds, and the arrays are filled from index 1, so row 0
                    ' and column 0 stay unused.
                    ReDim .Values_Profils_X(.NbPoints, .NbProfils)
                    ReDim .Values_Profils_Y(.NbPoints, .NbProfils)
                    ReDim .Values_Profils_Code(.NbPoints, .NbProfils)

                    ' These start values make the first X read replace both bounds; the resulting
                    ' extremes cover every profile and are in SI units.
                    Dim minXSat As Double = 1.0E+99
                    Dim maxXSat As Double = -1.0E+99

                    ' Reads Profiles
                    Dim j As Integer
                    Dim ValueX As Double
                    Dim ValueY As Double

                    ' All profiles share the single X column, which is read again for each j. Y
                    ' for profile j comes from column ySaturation_Start_Column + j - 1, in the row
                    ' that matches point i. Y rows are not counted separately, so a non-numeric Y
                    ' cell within the NbPoints rows raises a parse error that lands at L7.
                    For j = 1 To .NbProfils
                        For i = 1 To .NbPoints
                            .Values_Profils_Code(i, j) = 1
                            ValueX = Double.Parse(dtExcelFileProfile.Rows(xProfiles_Start_Line + i - 1)(xProfiles_Start_Column))
                            .Values_Profils_X(i, j) = .UnitXFactor * ValueX
                            ValueY = Double.Parse(CType(dtExcelFileProfile.Rows(ySaturation_Start_Line + i - 1)(ySaturation_Start_Column + j - 1), String))
                            .Values_Profils_Y(i, j) = .UnitYFactor * ValueY
                            If .Values_Profils_X(i, j) < minXSat Then minXSat = .Values_Profils_X(i, j)
                            If .Values_Profils_X(i, j) > maxXSat Then maxXSat = .Values_Profils_X(i, j)
                        Next i
                    Next j

                    VAR_InfoProperties(36).LowerX_Values_SI = minXSat
                    VAR_InfoProperties(36).LargerX_Values_SI = maxXSat
                    VAR_InfoProperties(36).Analytical_Type = "profils"

                    'DataPoints(32)
                    With VAR_DataPoints(32)
                        ' VAR_DataPoints(32) holds one time per profile: column 1 is the profile
                        ' index, column 2 the time in SI units and column 3 a code of 1.
                        ' UnitY_type is not set here, so the time factor and shift depend on the
                        ' type the structure already carries.
                        .UnitX = "none"
                        .UnitY = VAR_DataPoints(36).UnitTimes
                        .UnitTimes = VAR_DataPoints(36).UnitTimes
                        .UnitXFactor = 1.0
                        .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                        .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)

                        .NbPoints = VAR_DataPoints(36).NbTimes
                        ReDim .Values_SI(3, .NbPoints)

                        For j = 1 To .NbPoints
                            .Values_SI(1, j) = j 'Sat 
                            ' Times are read across the time start row, one column per profile,
                            ' and converted as factor times (value plus shift), so an offset unit
                            ' is shifted before it is scaled.
                            ValueY = Double.Parse(CType(dtExcelFileProfile.Rows(timeProfiles_Start_Line)(timeProfiles_Start_Column + j - 1), String))
                            .Values_SI(2, j) = .UnitYFactor * (ValueY + .UnitYshift) 'Time
                            .Values_SI(3, j) = 1.0 'Code
                        Next
                    End With

                End If
            End If
        End With
L7:
        ' On Error GoTo -1 clears the pending error so that the new handler can take effect.
        ' Without it, a second error after reaching this point through the handler would not be
        ' trapped by L12.
        On Error GoTo -1
        On Error GoTo L12
        ' Logs any message from the saturation block once and clears it, so that it is not logged
        ' again at L12 or at the normal exit.
        If ErrorMessage <> "" Then
            ImportLog.AppendLine(ErrorMessage)
            UpdateTextBoxProcessLog()
            ErrorMessage = ""
        End If

        ' The initial profile needs four template entries. Fewer entries, or any missing label,
        ' end at L12 and log the general failure line, even if the saturation profiles loaded.
        Dim xProfileInit_Start_Line As Integer = -1
        Dim xProfileInit_Start_Column As Integer = -1
        Dim yProfileInit_Start_Line As Integer = -1
        Dim yProfileInit_Start_Column As Integer = -1

        Dim xProfilInit_Unit_Line As Integer = -1
        Dim xProfilInit_Unit_Column As Integer = -1

        Dim yProfileInit_Unit_Line As Integer = -1
        Dim yProfileInit_Unit_Column As Integer = -1

        Dim StrUnitInit As String = ""

        'DataPoints(39)
        If InitialProfile_Values.GetLength(1) >= 4 Then
            For i = 0 To InitialProfile_Values.GetLength(1) - 1
                Label = InitialProfile_Values(0, i)

                Select Case Label
                    Case "InitialProfile.X"
                        xProfileInit_Start_Line = CInt(InitialProfile_Values(2, i))
                        xProfileInit_Start_Column = CInt(InitialProfile_Values(3, i))
                    Case "InitialProfile.UnitX"
                        xProfilInit_Unit_Line = CInt(InitialProfile_Values(2, i))
                        xProfilInit_Unit_Column = CInt(InitialProfile_Values(3, i))
                    Case "InitialProfile.Y"
                        yProfileInit_Start_Line = CInt(InitialProfile_Values(2, i))
                        yProfileInit_Start_Column = CInt(InitialProfile_Values(3, i))
                    Case "InitialProfile.UnitY"
                        yProfileInit_Unit_Line = CInt(InitialProfile_Values(2, i))
                        yProfileInit_Unit_Column = CInt(InitialProfile_Values(3, i))
                End Select
            Next
        Else
            ImportLog.AppendLine("Initial profile not loaded")
            UpdateTextBoxProcessLog()
            GoTo L12
        End If

        If xProfileInit_Start_Line = -1 Then GoTo L12
        If xProfileInit_Start_Column = -1 Then GoTo L12
        If yProfileInit_Start_Line = -1 Then GoTo L12
        If yProfileInit_Start_Column = -1 Then GoTo L12

        If xProfilInit_Unit_Line = -1 Then GoTo L12
        If xProfilInit_Unit_Column = -1 Then GoTo L12
        If yProfileInit_Unit_Line = -1 Then GoTo L12
        If yProfileInit_Unit_Column = -1 Then GoTo L12

        With VAR_DataPoints(39)
            ' A blank X unit skips the whole initial profile and falls through to L12. A unit of
            ' another type is logged, while the data is still read with the earlier factor.
            StrUnitInit = dtExcelFileProfile.Rows(xProfilInit_Unit_Line)(xProfilInit_Unit_Column).ToString
            If StrUnitInit = "" Then
                ErrorMessage = "Error importing Length Unit for Profile"
            Else
                Call VerifyUnit(StrUnitInit)
                .UnitX_type = "length"
                If Get_UnitType(StrUnitInit, 0) = .UnitX_type Then
                    .UnitX = StrUnitInit
                    .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                    .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, 0)
                Else
                    ErrorMessage = "Error importing Length Unit for Profile"
                End If

                StrUnitInit = dtExcelFileProfile.Rows(yProfileInit_Unit_Line)((yProfileInit_Unit_Column)).ToString
                ' A blank Y unit defaults to the saturation fraction. A filled one must match the
                ' UnitY_type already held by VAR_DataPoints(39), which this branch does not set.
                If StrUnitInit = "" Then
                    .UnitY = "frac."
                    .UnitY_type = "saturation"
                    .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                    .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
                Else
                    Call VerifyUnit(StrUnitInit)
                    If Get_UnitType(StrUnitInit, 0) = .UnitY_type Then
                        .UnitY = StrUnitInit
                        .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                        .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
                    Else
                        ErrorMessage = "Error importing Saturation Unit for Profile"
                    End If
                End If


                ' Counts rows where both the X cell and the Y cell are numeric, stepping the two
                ' columns together. It stops at the first gap in either column, or when either one
                ' reaches the last row.
                i = 0
                Do
                    If loIsNumeric(dtExcelFileProfile.Rows(xProfileInit_Start_Line + i)(xProfileInit_Start_Column).ToString) _
                        And loIsNumeric(dtExcelFileProfile.Rows(yProfileInit_Start_Line + i)(yProfileInit_Start_Column).ToString) Then i += 1 Else Exit Do
                Loop Until ((dtExcelFileProfile.Rows.Count = (xProfileInit_Start_Line + i)) Or (dtExcelFileProfile.Rows.Count = (yProfileInit_Start_Line + i)))

                .NbPoints = i
                ReDim .Values_SI(3, .NbPoints)

                Dim ValueX As Double
                Dim ValueY As Double

                ' Values_SI column 1 holds X and column 2 holds Y, each computed as factor times
                ' (value plus shift); column 3 holds a code of 1.
                For i = 1 To .NbPoints
                    ValueX = Double.Parse(dtExcelFileProfile.Rows(xProfileInit_Start_Line + i - 1)(xProfileInit_Start_Column))
                    .Values_SI(1, i) = .UnitXFactor * (ValueX + .UnitXshift)
                    ValueY = Double.Parse(dtExcelFileProfile.Rows(yProfileInit_Start_Line + i - 1)(yProfileInit_Start_Column))
                    .Values_SI(2, i) = .UnitYFactor * (ValueY + .UnitYshift)
                    .Values_SI(3, i) = 1.0 'Code
                Next i

                If ErrorMessage <> "" Then
                    ImportLog.AppendLine(ErrorMessage)
                    UpdateTextBoxProcessLog()
                End If
                ' This is the only successful exit; every other path ends at L12 and logs the
                ' failure line.
                Exit Sub
            End If
        End With

L12:
        ' ErrorMessage is written to the log at L7, at the normal exit and here.
        If ErrorMessage <> "" Then
            ImportLog.AppendLine(ErrorMessage)
            UpdateTextBoxProcessLog()
        End If

        ' This line is logged on every arrival at L12, including when the initial profile is
        ' simply absent from the template.
        ImportLog.AppendLine("Error loading Profiles. Ending Import Profile")
        UpdateTextBoxProcessLog()

    End Sub
#End Region

#Region "Comments Import"
    ''' <summary>
    ''' Appends comment blocks from the comments sheet to GEN_Info.comments, one block per template
    ''' row whose column 2 holds a location containing a colon and whose column 3 mentions
    ''' AddComments. On Error Resume Next means a failing statement is skipped instead of ending the
    ''' import, and this includes a failure inside ReadCommentsFromSheet.
    ''' </summary>
    Private Sub LoadComments()

        On Error Resume Next

        Dim FirstLine As Integer = 0
        Dim FirstColumn As Integer = 0
        Dim LocationInExcelSheet As String = ""
        Dim StrValue As String = ""

        If IsNothing(dtExcelFileComments) Then
            Exit Sub
        End If

        If dtExcelFileComments.Rows.Count = 0 Then
            Exit Sub
        End If

        For Each dr As DataRow In dtTemplateFile.Rows
            If dr(2).ToString.Contains(":") Then
                If dr(3).ToString.Contains("AddComments") Then
                    LocationInExcelSheet = dr(2).ToString 'Lines/columns in the excel sheet
                    ' The location text is parsed into the line and column used to address the
                    ' comments sheet. Entries that start beyond the sheet's rows, or whose first
                    ' cell is empty, are skipped.
                    Call GetLocationInExcelSheet(LocationInExcelSheet, FirstLine, FirstColumn)
                    If dtExcelFileComments.Rows.Count < FirstLine Then Continue For  'Empty File
                    StrValue = dtExcelFileComments.Rows(FirstLine)(FirstColumn).ToString
                    If IsNothing(StrValue) Or (StrValue = "") Then
                    Else
                        Call ReadCommentsFromSheet(FirstLine, FirstColumn)
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Walks down one column from FirstLine and appends each non-empty cell preceded by a line
    ''' break. A single empty cell becomes a blank line, while two empty cells in a row end the
    ''' block. Example: the cells A, empty, B, empty, empty append CRLF A CRLF CRLF B. There is no
    ''' handler here, so an error returns control to LoadComments, whose Resume Next continues after
    ''' the call.
    ''' </summary>
    Private Sub ReadCommentsFromSheet(ByVal FirstLine As Integer, ByVal FirstColumn As Integer)

        Dim CommentLine As Integer = FirstLine
        Dim StrValue As String = ""

        For i As Integer = FirstLine To dtExcelFileComments.Rows.Count
            StrValue = dtExcelFileComments.Rows(i)(FirstColumn).ToString
            If StrValue = "" Then
                If dtExcelFileComments.Rows(i + 1)(FirstColumn).ToString = "" Then
                    Exit Sub
                Else
                    GEN_Info.comments = GEN_Info.comments + vbCrLf
                End If
            Else
                GEN_Info.comments = GEN_Info.comments + vbCrLf + StrValue
            End If
        Next

    End Sub

#End Region

#Region "KrSS.Values"
    ''' <summary>
    ''' Fills KrSS with rate, pressure-difference and saturation points from the data sheet. The
    ''' four template positions each give one column, and the rows advance together, so the offsets
    ''' between the four start lines are kept for every point. Unit strings are not read from the
    ''' sheet, so RateRef_U, RateNonRef_U, DP_U and Sat_U must already be set on KrSS.
    ''' </summary>
    Private Sub LoadKrSS()
        'This Array contains some definitions to be used for kr calculation
        'KrSS: CompressionFactor.Values(VersionCalc)
        'output : Qref (cm3 s or cm3/min), Qnonref (cm3 s or cm3/min), DPV (bar, cm3, frac.)
        '**************************************************
        'Reads Analytical KrSS in the GEN_Result Sheet in the Excel file
        '**************************************************

        Dim iDP As Integer = 0
        Dim LabelLine01 As Integer
        Dim LabelColumn01 As Integer
        Dim LabelLine02 As Integer
        Dim LabelColumn02 As Integer
        Dim LabelLine03 As Integer
        Dim LabelColumn03 As Integer
        Dim LabelLine04 As Integer
        Dim LabelColumn04 As Integer
        Dim Qref As Double
        Dim Qnonref As Double
        Dim Label As String = ""

        On Error GoTo L4
        ImportLog.AppendLine("Starting loading Analytical KrSS")
        UpdateTextBoxProcessLog()

        ' Exactly four entries are required, and each must be one of the four labels; any other
        ' label aborts through L4. A duplicated label leaves another position at its default of 0.
        If KrSS_Values.GetLength(1) = 4 Then 'tous les labels renseignés
            With KrSS
                'reads locations in the excel file
                For iDP = 0 To 3
                    Label = KrSS_Values(0, iDP)
                    Select Case Label
                        Case "KrSS.Values_Rate_SI(Qref)"
                            LabelLine01 = CInt(KrSS_Values(2, iDP))
                            LabelColumn01 = CInt(KrSS_Values(3, iDP))
                        Case "KrSS.Values_Rate_SI(Qnonref)"
                            LabelLine02 = CInt(KrSS_Values(2, iDP))
                            LabelColumn02 = CInt(KrSS_Values(3, iDP))
                        Case "KrSS.Values_DPV_SI(DP)"
                            LabelLine03 = CInt(KrSS_Values(2, iDP))
                            LabelColumn03 = CInt(KrSS_Values(3, iDP))
                        Case "KrSS.Values_DPV_SI(Sat)"
                            LabelLine04 = CInt(KrSS_Values(2, iDP))
                            LabelColumn04 = CInt(KrSS_Values(3, iDP))
                        Case Else
                            GoTo L4
                    End Select
                Next iDP
            End With
        Else
            ImportLog.AppendLine("Missing data to load Analytical KrSS")
            UpdateTextBoxProcessLog()
            GoTo L4
        End If

        With KrSS
            'searches for the first line with data in the excel sheet
            iDP = 0
            ' Skips leading non-numeric rows such as headers. On each pass all four lines move
            ' down one row until a row where all four cells are numeric; if any line reaches the
            ' row count, the import aborts.
            For i As Integer = 1 To dtExcelFileData.Rows.Count
                If loIsNumeric(dtExcelFileData.Rows(LabelLine01)(LabelColumn01).ToString) _
                    And loIsNumeric(dtExcelFileData.Rows(LabelLine02)(LabelColumn02).ToString) _
                    And (loIsNumeric(dtExcelFileData.Rows(LabelLine03)(LabelColumn03).ToString) _
                    And loIsNumeric(dtExcelFileData.Rows(LabelLine04)(LabelColumn04).ToString)) Then
                    Exit For
                End If

                LabelLine01 += 1
                LabelLine02 += 1
                LabelLine03 += 1
                LabelLine04 += 1
                If dtExcelFileData.Rows.Count = LabelLine01 Then GoTo L4
                If dtExcelFileData.Rows.Count = LabelLine02 Then GoTo L4
                If dtExcelFileData.Rows.Count = LabelLine03 Then GoTo L4
                If dtExcelFileData.Rows.Count = LabelLine04 Then GoTo L4
            Next i

            '*** Check how many DPV there are.
            Do
                If (loIsNumeric(dtExcelFileData.Rows(LabelLine01)(LabelColumn01).ToString)) _
                    And loIsNumeric(dtExcelFileData.Rows(LabelLine02)(LabelColumn02).ToString) _
                    And loIsNumeric(dtExcelFileData.Rows(LabelLine03)(LabelColumn03).ToString) _
                    And loIsNumeric(dtExcelFileData.Rows(LabelLine04)(LabelColumn04).ToString) Then

                    'load points
                    iDP += 1
                    LabelLine01 += 1
                    LabelLine02 += 1
                    LabelLine03 += 1
                    LabelLine04 += 1
                Else
                    Exit Do
                End If
            Loop Until ((dtExcelFileData.Rows.Count = LabelLine01) Or (dtExcelFileData.Rows.Count = LabelLine02) _
            Or (dtExcelFileData.Rows.Count = LabelLine03) Or (dtExcelFileData.Rows.Count = LabelLine04))

            LabelLine01 -= iDP
            LabelLine02 -= iDP
            LabelLine03 -= iDP
            LabelLine04 -= iDP

            'Load Data
            .NbPoints = iDP
            .NbPoints_2 = iDP
            ' The fourth column supplies saturations, not effluent volumes.
            .CalculSat = "sat"
            ' Values_DPV_SI row 1 receives the pressure difference and row 3 the saturation; row 2
            ' is not written here. Values_Rate_SI rows 1 and 2 hold the reference and
            ' non-reference rates.
            ReDim .Values_DPV_SI(3, .NbPoints)
            ReDim .Values_Rate_SI(2, .NbPoints)

            For iDP = 1 To .NbPoints
                Qref = Double.Parse(dtExcelFileData.Rows(LabelLine01 + iDP - 1)(LabelColumn01).ToString)
                Qnonref = Double.Parse(dtExcelFileData.Rows(LabelLine02 + iDP - 1)(LabelColumn02).ToString)

                .Values_Rate_SI(1, iDP) = Qref * Factor_Unit("flowrate", .RateRef_U)
                .Values_Rate_SI(2, iDP) = Qnonref * Factor_Unit("flowrate", .RateNonRef_U)

                ' Qref and Qnonref are reused here for the pressure-difference and saturation
                ' cells.
                Qref = Double.Parse(dtExcelFileData.Rows(LabelLine03 + iDP - 1)(LabelColumn03).ToString)
                Qnonref = Double.Parse(dtExcelFileData.Rows(LabelLine04 + iDP - 1)(LabelColumn04).ToString)

                .Values_DPV_SI(1, iDP) = Qref * Factor_Unit("pressure", .DP_U)
                .Values_DPV_SI(3, iDP) = Qnonref * Factor_Unit("saturation", .Sat_U)
            Next iDP

            ImportLog.AppendLine("Loaded " & .NbPoints.ToString & " points for KrUSS")
            UpdateTextBoxProcessLog()
            Exit Sub

        End With

' Reached on an unknown label, a wrong entry count, no data row found, or any runtime error; KrSS
' may be partly filled at that point.
L4:
        ImportLog.AppendLine("Error loading Analytical KrSS.")
        UpdateTextBoxProcessLog()
    End Sub
#End Region

End Class
