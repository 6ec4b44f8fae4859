' Turns spline-fit settings, fluid properties and general experiment details into text, and prints
' tabular ASCII data blocks to an open file. GENSave_SplinesFit sends one tagged line per field to
' loWriteLine and uses the module-level variables a, b and c. GENSaveAscii_Fluid and
' GENSaveAscii_Info each rebuild a caller's string array as tab-separated "label, value" lines.
' GENSaveAscii_Blocs_Infos prints a title block padded to at least 15 lines, then prints bands of
' entries laid side by side, all to file number iFile.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Math
Imports Microsoft.VisualBasic
Imports System.IO

Partial Module GEN_OpenSave

    Public Sub GENSave_SplinesFit(ByRef SplinesFit As GEN_Definitions.SplinesFit, ByRef balise As String)
        ' a, b and c are module-level fields, cleared on every call; c is passed as the last
        ' argument of every loWriteLine call below.
        a = vbNullString 'balise
        b = vbNullString 'line of balise
        c = vbNullString 'value of balise

        Dim iP As Short
        Dim ikNode As Short

        ' A fit with zero knots writes nothing, not even the bare header tag, so a saved file has
        ' no entry at all under this balise.
        If (SplinesFit.NbNoeuds = 0) Then Exit Sub

        'SPLINES_FIT
        loWriteLine(1, balise, "", c)
        ' Every key is balise followed by a dotted field name, so balise "FIT" produces keys like
        ' "FIT.LogScale".
        loWriteLine(1, balise & ".LogScale", SplinesFit.LogScale, c)
        loWriteLine(1, balise & ".LogScale_Reverse", SplinesFit.Logscale_Reverse, c)
        loWriteLine(1, balise & ".Base", SplinesFit.Base, c)

        loWriteLine(1, balise & ".Degree", SplinesFit.Degree, c)
        loWriteLine(1, balise & ".NbNoeudsVisibles", SplinesFit.NbNoeudsVisibles, c)
        loWriteLine(1, balise & ".Level_Contraintes", SplinesFit.Level_Contraintes, c)
        loWriteLine(1, balise & ".TypeContrainte", SplinesFit.TypeContrainte, c)
        loWriteLine(1, balise & ".Check_Curvature", SplinesFit.Check_Curvature, c)
        loWriteLine(1, balise & ".TypeSlope", SplinesFit.TypeSlope, c)
        loWriteLine(1, balise & ".TypeCurvature", SplinesFit.TypeCurvature, c)
        loWriteLine(1, balise & ".TypeFirstPoint", SplinesFit.TypeFirstPoint, c)
        loWriteLine(1, balise & ".TypeLastPoint", SplinesFit.TypeLastPoint, c)
        loWriteLine(1, balise & ".MinMax_X_Given", SplinesFit.MinMax_X_Given, c)
        loWriteLine(1, balise & ".MinMax_Y_Given", SplinesFit.MinMax_Y_Given, c)
        loWriteLine(1, balise & ".MinMax_X_Given_F", SplinesFit.MinMax_X_Given_F, c)
        loWriteLine(1, balise & ".MinMax_Y_Given_F", SplinesFit.MinMax_Y_Given_F, c)
        loWriteLine(1, balise & ".Check_FirstPoint_Value", SplinesFit.Check_FirstPoint_Value, c)
        loWriteLine(1, balise & ".FirstPoint_Value_Given", SplinesFit.FirstPoint_Value_Given, c)
        loWriteLine(1, balise & ".FirstPoint_Value_Given_F", SplinesFit.FirstPoint_Value_Given_F, c)
        loWriteLine(1, balise & ".Check_FirstPoint_Deriv", SplinesFit.Check_FirstPoint_Deriv, c)
        loWriteLine(1, balise & ".FirstPoint_Deriv_Given", SplinesFit.FirstPoint_Deriv_Given, c)
        loWriteLine(1, balise & ".FirstPoint_Deriv_Range_Given", SplinesFit.FirstPoint_Deriv_Range_Given, c)
        loWriteLine(1, balise & ".FirstPoint_Deriv_Given_F", SplinesFit.FirstPoint_Deriv_Given_F, c)
        loWriteLine(1, balise & ".FirstPoint_Deriv_Range_Given_F", SplinesFit.FirstPoint_Deriv_Range_Given_F, c)
        loWriteLine(1, balise & ".Check_LastPoint_Value", SplinesFit.Check_LastPoint_Value, c)
        loWriteLine(1, balise & ".LastPoint_Value_Given", SplinesFit.LastPoint_Value_Given, c)
        loWriteLine(1, balise & ".LastPoint_Value_Given_F", SplinesFit.LastPoint_Value_Given_F, c)
        loWriteLine(1, balise & ".Check_LastPoint_Deriv", SplinesFit.Check_LastPoint_Deriv, c)
        loWriteLine(1, balise & ".LastPoint_Deriv_Given", SplinesFit.LastPoint_Deriv_Given, c)
        loWriteLine(1, balise & ".LastPoint_Deriv_Range_Given", SplinesFit.LastPoint_Deriv_Range_Given, c)
        loWriteLine(1, balise & ".LastPoint_Deriv_Given_F", SplinesFit.LastPoint_Deriv_Given_F, c)
        loWriteLine(1, balise & ".LastPoint_Deriv_Range_Given_F", SplinesFit.LastPoint_Deriv_Range_Given_F, c)
        loWriteLine(1, balise & ".TableFormat_Knots_F", SplinesFit.TableFormat_Knots_F, c)
        loWriteLine(1, balise & ".TableFormat_Coeff_F", SplinesFit.TableFormat_Coeff_F, c)

        loWriteLine(1, balise & ".FirstX_Values_SI", SplinesFit.FirstX_Values_SI, c)
        loWriteLine(1, balise & ".LastX_Values_SI", SplinesFit.LastX_Values_SI, c)

        loWriteLine(1, balise & ".kOrder", SplinesFit.Korder, c)

        'knots
        loWriteLine(1, balise & ".NbNoeuds", SplinesFit.NbNoeuds, c)
        ' Knots are written from index 1 to NbNoeuds, so element 0 of XNoeuds is never saved; keys
        ' look like "FIT.XNoeuds(3)". CShort throws OverflowException for a count above 32767.
        For ikNode = 1 To CShort(SplinesFit.NbNoeuds)
            loWriteLine(1, balise & ".XNoeuds(" & CStr(ikNode) & ")", SplinesFit.XNoeuds(ikNode), c)
        Next 'ikNode

        'coefs
        loWriteLine(1, balise & ".NbCoef", SplinesFit.NbCoef, c)

        ' NbCoef has already been written at this point, so a fit with no Coef array still records
        ' its coefficient count but has no Coef lines.
        If IsNothing(SplinesFit.Coef) = True Then Exit Sub

        ' Like the knots, coefficients are written 1-based, from 1 to NbCoef.
        For iP = 1 To CShort(SplinesFit.NbCoef)
            loWriteLine(1, balise & ".Coef(" & CStr(iP) & ")", SplinesFit.Coef(iP), c)
        Next iP

    End Sub

    ''' <summary>
    ''' loAscii(1) holds the title lines, and entries Ideb to Ifin are printed iStep at a time, side
    ''' by side. For every i the loop reaches, i + iStep - 1 must be a valid index of loAscii, or
    ''' the band lookups fail.
    ''' </summary>
    Public Sub GENSaveAscii_Blocs_Infos(ByRef loAscii() As GEN_Definitions.Ascii_Param, ByRef Ideb As Integer, ByRef Ifin As Integer, ByRef iStep As Integer, ByRef iFile As Short, ByRef loCellVide As String)
        'Bloc with infos usable for graph
        balise = vbNullString
        Dim iL As Integer
        Dim Ic As Integer
        Dim i As Integer
        Dim [iN] As Integer

        'Title(s)
        i = 1
        ' ligne is zero-based, so UBound + 1 is the number of title lines.
        iL = UBound(loAscii(i).ligne) + 1
        balise = balise & Join(loAscii(i).ligne, vbCrLf) & vbCrLf

        ' The title area is padded to at least 15 lines; for example, 4 title lines get 11 extra
        ' line breaks.
        If iL < 15 Then
            For Ic = 1 To 15 - iL
                balise = balise & vbCrLf
            Next Ic
        End If

        ' Lines that are empty or start with a tab get loCellVide at their start. The tab case
        ' must run first, because the empty-line Replace adds new line starts. That one runs
        ' twice: Replace skips overlapping matches, so one pass fills every other empty line.
        balise = Replace(balise, vbCrLf & vbTab, vbCrLf & loCellVide & vbTab)
        balise = Replace(balise, vbCrLf & vbCrLf, vbCrLf & loCellVide & vbCrLf)
        balise = Replace(balise, vbCrLf & vbCrLf, vbCrLf & loCellVide & vbCrLf)

        ' Print adds no line end of its own, so the rows depend on the vbCrLf already inside
        ' balise. File iFile must already be open for output.
        Print(iFile, balise)

        ' Each pass builds one band from entries i to i+iStep-1. For example, Ideb=2, Ifin=7 and
        ' iStep=3 give bands for entries 2–4 and 5–7.
        For i = Ideb To Ifin Step iStep

            balise = vbNullString
            ' iL ends as the line count of the tallest entry in the band, so shorter entries get
            ' padding rows.
            iL = UBound(loAscii(i).ligne) + 1
            For Ic = 1 To iStep - 1
                If UBound(loAscii(i + Ic).ligne) > iL - 1 Then iL = UBound(loAscii(i + Ic).ligne) + 1
            Next Ic

            For [iN] = 0 To iL - 1
                For Ic = 0 To iStep - 1
                    ' A row missing from a shorter entry is filled with AsciiNbCols tabs, so the
                    ' entries to its right stay in their columns. Each cell group is followed by
                    ' two tabs as a gap; with AsciiNbCols 3, a missing row gives five tabs.
                    If [iN] <= UBound(loAscii(i + Ic).ligne) Then
                        balise = balise & loAscii(i + Ic).ligne([iN]) & vbTab & vbTab
                    Else
                        balise = balise & New String(vbTab, loAscii(i + Ic).AsciiNbCols) & vbTab & vbTab
                    End If
                Next Ic
                balise = balise & vbCrLf
            Next [iN]

            ' A row whose first entry is empty begins with a tab and gets loCellVide in front. The
            ' band's first row has no CrLf before it inside balise, so it is left as is.
            balise = Replace(balise, vbCrLf & vbTab, vbCrLf & loCellVide & vbTab)
            balise = Replace(balise, vbCrLf & vbCrLf, vbCrLf & loCellVide & vbCrLf & loCellVide)

            Print(iFile, balise)

        Next i

    End Sub

    ''' <summary>
    ''' The first ReDim Preserve trims the caller's array to one element, so it always ends with
    ''' exactly seven lines, indices 0 to 6, with the uppercased name first.
    ''' </summary>
    Public Sub GENSaveAscii_Fluid(ByRef Fluid As GEN_Definitions.Fluid_Def, ByRef balise() As String)

        Dim i As Short, [iF] As Double, F As Double

        i = 0
        ReDim Preserve balise(i)
        balise(i) = UCase(Fluid.Name)

        ' FLUID_DEF
        '    .Type_Fluid
        '    .Type_Gas
        '    .Type_Liquid
        '    .Viscosity_SI
        '    .Viscosity_U
        '    .Viscosity_F
        '    .Compressibility_SI
        '    .Compressibility_U
        '    .Compressibility_F
        '    .Density_SI
        '    .Density_U
        '    .Density_F
        '    .Temperature_SI
        '    .Temperature_U
        '    .Temperature_F
        '    .Pressure_SI
        '    .Pressure_U
        '    .Pressure_F

        i = CShort(i + 1)
        ReDim Preserve balise(i)
        ' Option Compare Text makes this match "gas" in any letter case; any other value, empty
        ' included, is written as a liquid.
        Select Case Fluid.Type_Fluid
            Case "gas"
                balise(i) = "gas type:" & vbTab & Fluid.Type_Gas
            Case Else
                balise(i) = "liquid type:" & vbTab & Fluid.Type_Liquid
        End Select

        i = CShort(i + 1)
        ReDim Preserve balise(i)
        ' Values are stored in SI and converted for display by dividing by the unit factor. A
        ' factor below 1e-30, zero or negative included, is replaced by 1, so the SI value is
        ' printed unscaled instead of being divided by zero.
        [iF] = Factor_Unit("viscosity", Fluid.Viscosity_U)
        If [iF] < 1.0E-30 Then [iF] = 1
        F = Fluid.Viscosity_SI / [iF]
        ' The number is formatted with the fluid's own format string for that property, and the
        ' unit name is added as a third tab-separated field.
        balise(i) = "viscosity:" & vbTab & Format(F, Fluid.Viscosity_F) & vbTab & Fluid.Viscosity_U

        i = CShort(i + 1)
        ReDim Preserve balise(i)
        [iF] = Factor_Unit("density", Fluid.Density_U)
        If [iF] < 1.0E-30 Then [iF] = 1
        F = Fluid.Density_SI / [iF]
        balise(i) = "density:" & vbTab & Format(F, Fluid.Density_F) & vbTab & Fluid.Density_U

        i = CShort(i + 1)
        ReDim Preserve balise(i)
        ' Compressibility uses the "inverse_pressure" unit category, so its factor is looked up
        ' under that category.
        [iF] = Factor_Unit("inverse_pressure", Fluid.Compressibility_U)
        If [iF] < 1.0E-30 Then [iF] = 1
        F = Fluid.Compressibility_SI / [iF]
        balise(i) = "compressibility:" & vbTab & Format(F, Fluid.Compressibility_F) & vbTab & Fluid.Compressibility_U

        i = CShort(i + 1)
        ReDim Preserve balise(i)
        [iF] = Factor_Unit("temperature", Fluid.Temperature_U)
        If [iF] < 1.0E-30 Then [iF] = 1
        ' Temperature is the only property that also subtracts an offset from Shift_Unit after
        ' scaling.
        F = Fluid.Temperature_SI / [iF] - Shift_Unit("temperature", Fluid.Temperature_U, 0)
        balise(i) = "temperature:" & vbTab & Format(F, Fluid.Temperature_F) & vbTab & Fluid.Temperature_U

        i = CShort(i + 1)
        ReDim Preserve balise(i)
        [iF] = Factor_Unit("pressure", Fluid.Pressure_U)
        If [iF] < 1.0E-30 Then [iF] = 1
        F = Fluid.Pressure_SI / [iF]
        balise(i) = "pressure:" & vbTab & Format(F, Fluid.Pressure_F) & vbTab & Fluid.Pressure_U

    End Sub

    Public Sub GENSaveAscii_Info(ByRef balise() As String)

        ' Any runtime error skips the failing statement and carries on with the next, so one bad
        ' field does not stop the rest of the lines.
        On Error Resume Next

        Dim i As Short, Inf As Double, Sup As Double, unite As Double

        With GEN_Defaut.GEN_Info

            ' GEN_Info As GEN_Info_Def
            '        .Client                As String
            '        .Experimentator        As String
            '        .Date_Experiment       As Date
            '        .Date_Interpretation   As Date
            '        .Series_Reference      As String
            '        .Well                  As String
            '        .Location              As String
            '        .Formation             As String
            '        .Comments              As String
            '
            '        .RockType              As String
            '        .TypeOfRock            As String
            '        .comments              As String
            '        .Unconsolidated        As Boolean
            '        .DoublePorosity        As Boolean
            '        .Depth_from_SI         As Double 'en pga saving
            '        .Depth_to_SI           As Double 'en pga saving
            '        .Depth_Type            As String
            '        .Depth_U               As String

            i = 0
            ' This ReDim Preserve trims the caller's array to a single slot, and each later one
            ' adds a slot. The fixed fields fill indices 0 to 12.
            ReDim Preserve balise(i)
            balise(i) = "Client:" & vbTab & .Client

            i = CShort(i + 1)
            ReDim Preserve balise(i)
            balise(i) = "Experimentator:" & vbTab & .Experimentator

            i = CShort(i + 1)
            ReDim Preserve balise(i)
            ' A Date joined with & is turned into text using the current culture, so the written
            ' form depends on the machine's regional settings.
            balise(i) = "Date of Experiment:" & vbTab & .Date_Experiment

            i = CShort(i + 1)
            ReDim Preserve balise(i)
            balise(i) = "Date of Interpretation:" & vbTab & .Date_Interpretation

            i = CShort(i + 1)
            ReDim Preserve balise(i)
            balise(i) = "Series Reference:" & vbTab & .Series_Reference

            i = CShort(i + 1)
            ReDim Preserve balise(i)
            balise(i) = "Well:" & vbTab & .Well

            i = CShort(i + 1)
            ReDim Preserve balise(i)
            balise(i) = "Location:" & vbTab & .Location

            i = CShort(i + 1)
            ReDim Preserve balise(i)
            balise(i) = "Formation:" & vbTab & .Formation

            i = CShort(i + 1)
            ReDim Preserve balise(i)
            balise(i) = "Comments:" & vbTab & .comments

            i = CShort(i + 1)
            ReDim Preserve balise(i)
            balise(i) = "Rock Type:" & vbTab & .RockType

            i = CShort(i + 1)
            ReDim Preserve balise(i)
            balise(i) = "Mineralogy:" & vbTab & .TypeOfRock

            ' This writes "m" back into the shared GEN_Defaut.GEN_Info when the unit is empty.
            ' Depth_U is not used in the output below.
            If .Depth_U = "" Then .Depth_U = "m"
            ' unite is always 1, so the depths go out in SI values with the fixed label "meter".
            ' Sup comes from Depth_from_SI and Inf from Depth_to_SI.
            unite = 1 / 1
            Sup = .Depth_from_SI / unite
            Inf = .Depth_to_SI / unite
            i = CShort(i + 1)
            ReDim Preserve balise(i)
            balise(i) = "Depth Type:" & vbTab & .Depth_Type

            i = CShort(i + 1)
            ReDim Preserve balise(i)
            balise(i) = "from:" & vbTab & Sup & vbTab & "to:" & vbTab & Inf & vbTab & "meter"

            ' These flags add at most one more line, so the array ends with 13 or 14 elements.
            ' When both flags are set, they share a single line.
            If .Unconsolidated = True Then
                i = CShort(i + 1)
                ReDim Preserve balise(i)
                balise(i) = "Unconsolidated"
                If .DoublePorosity = True Then
                    balise(i) = balise(i) & vbTab & "and" & vbTab & "double porosity"
                End If
            Else
                If .DoublePorosity = True Then
                    i = CShort(i + 1)
                    ReDim Preserve balise(i)
                    balise(i) = "double porosity"
                End If
            End If

        End With

    End Sub


End Module
