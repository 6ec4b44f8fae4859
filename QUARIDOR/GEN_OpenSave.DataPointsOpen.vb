' Loads one Datapoints record from stored data whose keys all start with the prefix in balise.
' Each setting is fetched by appending a suffix such as ".XMin" to the prefix and passing the key
' to GetData_Balise. The numeric table goes through GetNum_balise into one of two places:
' Values_SI for a single profile, or a flat array that is then split into per-profile X, Y and
' code matrices. The counts NbPoints, NbProfils and NbPoints_x_Profils must be read before these
' arrays are sized. Navigation.FlagBigFile_Warning is state shared across calls.
Option Compare Text

Imports System.Data.OleDb
Imports System.IO
Imports System.Math

Partial Module GEN_OpenSave
    Public Sub GENOpen_DataPoints(ByRef Datapoints As Datapoints, ByRef balise As String)
        Dim i As Integer
        Dim j As Integer
        Dim Values2(,) As Double
        Dim nn As Integer
        Dim mes As String = ""

        ' If GetFile_Balise reports failure through Navigation.SuccesGetData, the sub returns
        ' before touching Datapoints, so the caller keeps its previous values.
        Call GetFile_Balise(balise)
        If Not Navigation.SuccesGetData Then Exit Sub

        ' The key variable a is not declared in this sub, so it is shared state that each line
        ' overwrites before use.
        a = balise & ".XMin" : Call GetData_Balise(a, Datapoints.Xmin, Nothing) 'xmin data
        a = balise & ".XMax" : Call GetData_Balise(a, Datapoints.Xmax, Nothing) 'xmax data
        a = balise & ".UnitX" : Call GetData_Balise(a, Datapoints.UnitX, Nothing) 'unit x data
        a = balise & ".UnitY" : Call GetData_Balise(a, Datapoints.UnitY, Nothing) 'unit y data
        a = balise & ".Format_X" : Call GetData_Balise(a, Datapoints.Format_X, Nothing) 'format x data
        a = balise & ".Format_Y" : Call GetData_Balise(a, Datapoints.Format_Y, Nothing) 'format y data

        a = balise & ".firstRow" : Call GetData_Balise(a, Datapoints.FirstRow, Nothing) 'first row of data table
        a = balise & ".lastRow" : Call GetData_Balise(a, Datapoints.LastRow, Nothing) 'last row of data table
        a = balise & ".ColX" : Call GetData_Balise(a, Datapoints.ColX, Nothing) 'colX data
        a = balise & ".ColY" : Call GetData_Balise(a, Datapoints.ColY, Nothing) 'colY data
        a = balise & ".Profils_YFirstCol" : Call GetData_Balise(a, Datapoints.Profils_YFirstCol, Nothing) 'colY First
        a = balise & ".Profils_YLastCol" : Call GetData_Balise(a, Datapoints.Profils_YLastCol, Nothing) 'colY Last
        a = balise & ".NbProfils" : Call GetData_Balise(a, Datapoints.NbProfils, Nothing) 'NbProfils
        ' A stored count of 0 is read as 1, so a record without this field loads as single-profile
        ' data.
        If Datapoints.NbProfils = 0 Then Datapoints.NbProfils = 1 'compatibility

        a = balise & ".UnitTimes" : Call GetData_Balise(a, Datapoints.UnitTimes, Nothing) 'unit times title
        a = balise & ".TimesTop_True" : Call GetData_Balise(a, Datapoints.TimesTop_True, Nothing) 'flag
        a = balise & ".TimesTop_Row" : Call GetData_Balise(a, Datapoints.TimesTop_Row, Nothing) 'times in a top row
        a = balise & ".TimesCol_Col" : Call GetData_Balise(a, Datapoints.TimesCol_Col, Nothing) 'times col
        a = balise & ".TimesCol_FirstRow" : Call GetData_Balise(a, Datapoints.TimesCol_FirstRow, Nothing) 'times in a col firstRow
        a = balise & ".TimesCol_LastRow" : Call GetData_Balise(a, Datapoints.TimesCol_LastRow, Nothing) 'times in a col lastRow
        a = balise & ".NbTimes" : Call GetData_Balise(a, Datapoints.NbTimes, Nothing) 'NbTimes

        a = balise & ".NbPoints" : Call GetData_Balise(a, Datapoints.NbPoints, Nothing) 'NbPoints

        If Datapoints.NbPoints > 50000 Then
            ' The warning shows only while FlagBigFile_Warning is False, and this sub only sets it
            ' to True, so later large files open without a message.
            If Navigation.FlagBigFile_Warning Then
            Else
                mes = "warning: large data file, might be long to open or stop QUARIDOR, depending of memory size of the computer." & balise & "Nb: " & Datapoints.NbPoints
                MsgBox(mes)
                Navigation.FlagBigFile_Warning = True
            End If
        End If
        '—————————————————————————————— 1 real line data 
        If Datapoints.NbProfils = 1 Then
            ' With NbPoints at 0, Values_SI is left as it was rather than resized.
            If Not Datapoints.NbPoints = 0 Then
                ' The bounds give indices 0 to 3 by 0 to NbPoints, and the 3 passed to
                ' GetNum_balise equals that first upper bound.
                ReDim Datapoints.Values_SI(3, Datapoints.NbPoints)
                Call GetNum_balise(balise & ".NbPoints", Datapoints.Values_SI, 3)  'values_SI data
            End If
        Else
            '—————————————————————————————— nb_profils
            a = balise & ".NbPoints_x_Profils" : Call GetData_Balise(a, Datapoints.NbPoints_x_Profils, Nothing) 'values_SI data
            nn = Datapoints.NbPoints_x_Profils
            ReDim Values2(3, nn)
            ' Rows 1, 2 and 3 of the flat array hold X, Y and the point code. The profiles are
            ' stored back to back.
            Call GetNum_balise(balise & ".NbPoints_x_Profils", Values2, 3) 'array1D X,Y,Type
            ' The loops below start at 1, so row 0 and column 0 of these matrices are never
            ' filled.
            ReDim Datapoints.Values_Profils_X(Datapoints.NbPoints, Datapoints.NbProfils)
            ReDim Datapoints.Values_Profils_Y(Datapoints.NbPoints, Datapoints.NbProfils)
            ReDim Datapoints.Values_Profils_Code(Datapoints.NbPoints, Datapoints.NbProfils)
            For j = 1 To Datapoints.NbProfils
                For i = 1 To Datapoints.NbPoints
                    ' With NbPoints = 100, point 5 of profile 2 is read from flat index (2 - 1) *
                    ' 100 + 5 = 105.
                    nn = (j - 1) * Datapoints.NbPoints + (i)
                    ' When the flat array holds fewer than NbPoints * NbProfils points, each
                    ' profile stops at the first missing index. The cells it does not reach keep
                    ' the zero values that ReDim gave them.
                    If nn < 0 Or nn > UBound(Values2, 2) Then Exit For
                    Datapoints.Values_Profils_X(i, j) = Values2(1, nn)
                    Datapoints.Values_Profils_Y(i, j) = Values2(2, nn)
                    Datapoints.Values_Profils_Code(i, j) = Values2(3, nn)
                Next i
            Next j
        End If

        a = balise & ".Filter_NbPoints" : Call GetData_Balise(a, Datapoints.Filter_NbPoints, Nothing) 'Filter_NbPoints data
        a = balise & ".Filter_Remove" : Call GetData_Balise(a, Datapoints.Filter_Remove, Nothing) 'Filter_Remove data
        a = balise & ".Remove_Interval_SI" : Call GetData_Balise(a, Datapoints.Remove_Interval_SI, Nothing) 'Remove_Interval data
        a = balise & ".Remove_Interval_F" : Call GetData_Balise(a, Datapoints.Remove_Interval_F, Nothing) 'Remove_Interval data
        a = balise & ".Remove_NbLoops" : Call GetData_Balise(a, Datapoints.Remove_NbLoops, Nothing) 'Remove_NbLoops data

        ' NegVal must already hold indices 0 and 1, and both Offset arrays must hold indices 0 to
        ' 2, or these assignments fail.
        For i = 0 To 1
            a = balise & ".NegVal" & i : Call GetData_Balise(a, Datapoints.NegVal(i), Nothing)
        Next i

        For j = 0 To 2
            a = balise & ".Offset_SI" & j : Call GetData_Balise(a, Datapoints.Offset_SI(j), Nothing)
            a = balise & ".Offset_F" & j : Call GetData_Balise(a, Datapoints.Offset_F(j), Nothing)
        Next j

        ' Unit factors and shifts are recomputed only when either unit is "no-dim". Otherwise the
        ' values already in Datapoints are kept unchanged.
        If Datapoints.UnitX = "no-dim" Or Datapoints.UnitY = "no-dim" Then
            Datapoints.UnitXFactor = GEN_Units.Factor_Unit(Datapoints.UnitX_type, Datapoints.UnitX)
            Datapoints.UnitXshift = GEN_Units.Shift_Unit(Datapoints.UnitX_type, Datapoints.UnitX, 0)
            Datapoints.UnitYFactor = GEN_Units.Factor_Unit(Datapoints.UnitY_type, Datapoints.UnitY)
            Datapoints.UnitYshift = GEN_Units.Shift_Unit(Datapoints.UnitY_type, Datapoints.UnitY, 0)
        End If
    End Sub


End Module
