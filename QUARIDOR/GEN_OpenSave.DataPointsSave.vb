' Writes one Datapoints record to output 1 as key/value lines, each key prefixed by balise. After
' a bare balise line come the settings, then the raw points (Values_SI) when there is one profile,
' or else a NbPoints_x_Profils count and the profile tables. Filter, remove, NegVal and offset
' settings close the record.
Partial Module GEN_OpenSave
    ' Sauvegarde des variables dans le fichier
    Public Sub GENSave_DataPoints(ByRef Datapoints As GEN_Definitions.Datapoints, ByRef balise As String)
        ' c is still Nothing when passed below, so it fills any unused value slot in loWriteLine.
        a = Nothing
        b = Nothing
        c = Nothing
        Dim i, j As Integer
        ' With no points (Nothing, which is zero for a numeric field), nothing is written, not
        ' even the balise line.
        If Datapoints.NbPoints = Nothing Then Exit Sub
        ' The bare balise line opens the record before the prefixed keys.
        loWriteLine(1, balise, c, c)
        loWriteLine(1, balise & ".XMin", Datapoints.Xmin, c)
        loWriteLine(1, balise & ".XMax", Datapoints.Xmax, c)
        loWriteLine(1, balise & ".UnitX", Datapoints.UnitX, c)
        loWriteLine(1, balise & ".UnitY", Datapoints.UnitY, c)
        loWriteLine(1, balise & ".Format_X", Datapoints.Format_X, c)
        loWriteLine(1, balise & ".Format_Y", Datapoints.Format_Y, c)
        loWriteLine(1, balise & ".FirstRow", Datapoints.FirstRow, c)
        loWriteLine(1, balise & ".LastRow", Datapoints.LastRow, c)
        loWriteLine(1, balise & ".ColX", Datapoints.ColX, c)
        loWriteLine(1, balise & ".ColY", Datapoints.ColY, c)
        loWriteLine(1, balise & ".Profils_YFirstCol", Datapoints.Profils_YFirstCol, c)
        loWriteLine(1, balise & ".Profils_YLastCol", Datapoints.Profils_YLastCol, c)
        ' A zero profile count is saved as 1, and since Datapoints is ByRef the caller's record
        ' changes too.
        If Datapoints.NbProfils = Nothing Then Datapoints.NbProfils = 1
        loWriteLine(1, balise & ".NbProfils", Datapoints.NbProfils, c)
        loWriteLine(1, balise & ".UnitTimes", Datapoints.UnitTimes, c)
        loWriteLine(1, balise & ".TimesTop_True", Datapoints.TimesTop_True, c)
        loWriteLine(1, balise & ".TimesTop_Row", Datapoints.TimesTop_Row, c)
        loWriteLine(1, balise & ".TimesCol_Col", Datapoints.TimesCol_Col, c)
        loWriteLine(1, balise & ".TimesCol_FirstRow", Datapoints.TimesCol_FirstRow, c)
        loWriteLine(1, balise & ".TimesCol_LastRow", Datapoints.TimesCol_LastRow, c)
        loWriteLine(1, balise & ".NbTimes", Datapoints.NbTimes, c)
        loWriteLine(1, balise & ".NbPoints", Datapoints.NbPoints, c)
        If Datapoints.NbProfils = 1 Then
            For i = 1 To Datapoints.NbPoints
                ' Point lines carry no key: the three Values_SI rows of column i fill the three
                ' slots.
                loWriteLine(1, Datapoints.Values_SI(1, i), Datapoints.Values_SI(2, i), Datapoints.Values_SI(3, i))
            Next i
        Else
            ' For example, 100 points and 3 profiles give 300, matching the lines written by the
            ' loops below, profile by profile.
            Datapoints.NbPoints_x_Profils = Datapoints.NbPoints * Datapoints.NbProfils
            loWriteLine(1, balise & ".NbPoints_x_Profils", Datapoints.NbPoints_x_Profils, c)
            For j = 1 To Datapoints.NbProfils
                For i = 1 To Datapoints.NbPoints
                    loWriteLine(1, Datapoints.Values_Profils_X(i, j), Datapoints.Values_Profils_Y(i, j), Datapoints.Values_Profils_Code(i, j))
                Next i
            Next j
        End If
        loWriteLine(1, balise & ".Filter_NbPoints", Datapoints.Filter_NbPoints, c)
        loWriteLine(1, balise & ".Filter_Remove", Datapoints.Filter_Remove, c)
        loWriteLine(1, balise & ".Remove_Interval_SI", Datapoints.Remove_Interval_SI, c)
        loWriteLine(1, balise & ".Remove_Interval_F", Datapoints.Remove_Interval_F, c)
        loWriteLine(1, balise & ".Remove_NbLoops", Datapoints.Remove_NbLoops, c)
        ' The keys written are .NegVal0 and .NegVal1.
        For j = 0 To 1
            loWriteLine(1, balise & ".NegVal" & CStr(j), Datapoints.NegVal(j), c)
        Next j
        For j = 0 To 2
            ' SI and F offsets alternate for each index 0 to 2.
            loWriteLine(1, balise & ".Offset_SI" & CStr(j), Datapoints.Offset_SI(j), c)
            loWriteLine(1, balise & ".Offset_F" & CStr(j), Datapoints.Offset_F(j), c)
        Next j
    End Sub
End Module
