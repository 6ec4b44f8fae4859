' Builds and reads tagged text records. GENSaveAscii_Sample turns the Sample values into an array
' of tab-separated lines, while the two GetFile_Balise readers find a tag in the file named by
' GEN_Info.FileGetData and load the rows after it into the shared table GEN_Info.balise_Get
' (column 1 key, 2 value, 3 extra, rows 1 to Balise_Get_Nb). GetData_Balise and the Get*_balise
' lookups only read that table, so a reader must run first, and each reader call replaces what the
' lookups see. Navigation.SuccesGetData records whether the tag was found. Option Compare Text
' makes every string = and <> in this module case-insensitive.
Option Compare Text

Partial Module GEN_OpenSave

    ''' <summary>
    ''' Module-level fields; inside GetData_Balise its parameters b and c carry these names and hide
    ''' them.
    ''' </summary>
    Private c$
    Private b$
    '-----------------------------------------------------------------------------------------
    '                           GEN SAVE ASCII FILE _Facteur_Sample
    '-----------------------------------------------------------------------------------------
    Public Sub GENSaveAscii_Sample(ByRef balise() As String, Optional ByRef FlagBasePerm As Boolean = False)

        ' Fills balise with exactly nine lines, indices 0 to 8: a SAMPLE header, then name,
        ' heterogeneity, length, diameter, either absolute permeability or section, porosity,
        ' permeability and pore volume. Each line is label, tab, value, tab, unit, where the value
        ' is the SI value divided by the factor Factor_Unit gives for the stored unit, formatted
        ' with that field's own format string.
        Dim n_balise As Short
        Dim Facteur, Value As Double
        Dim TxtPerm As String

        ' The flag both swaps the section line for an absolute permeability line and renames the
        ' later permeability label.
        If FlagBasePerm Then
            TxtPerm = "base perm.:"
        Else
            TxtPerm = "permeability:"
        End If

        With Sample
            n_balise = 0
            ' ReDim Preserve to zero shrinks any array the caller passed to one element, so
            ' earlier content is dropped and the array is rebuilt from index 0.
            ReDim Preserve balise(n_balise)
            balise(n_balise) = "SAMPLE"

            n_balise += 1
            ReDim Preserve balise(n_balise)
            balise(n_balise) = "name:" & vbTab & .Name & vbTab & GEN_Info.SampleNb

            n_balise += 1
            ReDim Preserve balise(n_balise)
            balise(n_balise) = "heterogeneity type:" & vbTab & .Heterogeneity

            n_balise += 1
            ReDim Preserve balise(n_balise)
            Value = Factor_Unit("length", .UnitLength)
            ' A factor below 1e-30, including zero or a negative result, is replaced by 1 so the
            ' division never yields infinity, and the SI value is written as is. For example, a
            ' factor of 0.01 turns a Length_SI of 0.05 into 5.
            If Value < 10 ^ -30 Then Value = 1
            Facteur = .Length_SI / Value
            balise(n_balise) = "length:" & vbTab & Format(Facteur, .Length_F) & vbTab & .UnitLength

            n_balise += 1
            ReDim Preserve balise(n_balise)
            Value = Factor_Unit("length", .UnitDiameter)
            If Value < 10 ^ -30 Then Value = 1
            Facteur = .Diameter_SI / Value
            balise(n_balise) = "diameter:" & vbTab & Format(Facteur, .Diameter_F) & vbTab & .UnitDiameter

            If FlagBasePerm Then
                n_balise += 1
                ReDim Preserve balise(n_balise)
                Value = Factor_Unit("permeability", .Permeability_Abs_U)
                If Value < 10 ^ -30 Then Value = 1
                Facteur = .Permeability_Abs_SI / Value
                balise(n_balise) = "absolute perm.:" & vbTab & Format(Facteur, .Permeability_Abs_F) &
                vbTab & .Permeability_Abs_U
            Else
                n_balise += 1
                ReDim Preserve balise(n_balise)
                Value = Factor_Unit("section", .UnitSection)
                If Value < 10 ^ -30 Then Value = 1
                Facteur = .Section_SI / Value
                balise(n_balise) = "section:" & vbTab & Format(Facteur, .Section_F) & vbTab & .UnitSection

            End If

            n_balise += 1
            ReDim Preserve balise(n_balise)
            Value = Factor_Unit("porosity", .UnitPorosity)
            If Value < 10 ^ -30 Then Value = 1
            Facteur = .Porosity_SI / Value
            ' A unit stored as 0.00 is rewritten to frac. on Sample itself, so the change outlives
            ' this call; the factor lookup just above still used 0.00.
            If .UnitPorosity = "0.00" Then .UnitPorosity = "frac."
            balise(n_balise) = "porosity:" & vbTab & Format(Facteur, .Porosity_F) & vbTab & .UnitPorosity

            n_balise += 1
            ReDim Preserve balise(n_balise)
            Value = Factor_Unit("permeability", .UnitPermeability)
            If Value < 10 ^ -30 Then Value = 1
            Facteur = .Permeability_SI / Value
            balise(n_balise) = TxtPerm & vbTab & Format(Facteur, .Permeability_F) & vbTab & .UnitPermeability

            n_balise += 1
            ReDim Preserve balise(n_balise)
            Value = Factor_Unit("volume", .UnitPoreVolume)
            If Value < 10 ^ -30 Then Value = 1
            Facteur = .PoreVolume_SI / Value
            balise(n_balise) = "porevolume:" & vbTab & Format(Facteur, .PoreVolume_F) & vbTab & .UnitPoreVolume


        End With

    End Sub

    '-----------------------------------------------------------------------------------------
    '                           GEN GET DATA
    '                           GEN Balise GET DATA + Number
    '-----------------------------------------------------------------------------------------
    Public Sub GetData_Balise(ByRef a$, ByRef b As Object, Optional ByRef c As Object = Nothing)

        ' Looks up the first table row whose key equals a and writes its value to b and its extra
        ' column to c. The runtime type of b on entry picks the conversion: a Double gives
        ' Val-parsed numbers, a Date gives an invariant-culture date, and anything else, including
        ' Nothing, gives the raw text. When no key matches, b and c keep their values.
        Dim n As Integer
        Dim txt As String
        Dim Date_ As Date = Today

        ' The IsNothing test guards the GetType calls, so a b of Nothing goes to the text branch.
        If Not (IsNothing(b)) Then
            If b.GetType.FullName = "System.Double" Then GoTo 1
            If Date_.GetType Is b.GetType Then GoTo 2
        End If

        For n = 1 To GEN_Info.Balise_Get_Nb
            If GEN_Info.balise_Get(1, n) = a Then

                txt = GEN_Info.balise_Get(2, n)
                b = txt
                Try
                    c = GEN_Info.balise_Get(3, n)
                Catch ex As Exception

                End Try
                Exit Sub
            End If
        Next
        Exit Sub

1:
        For n = 1 To GEN_Info.Balise_Get_Nb

            If GEN_Info.balise_Get(1, n) = a Then
                ' Val reads a leading number with a dot decimal whatever the culture and ignores
                ' what follows, so 2.5E3 gives 2500 and 1,5 gives 1.
                b = Val(GEN_Info.balise_Get(2, n))
                ' An empty extra column also compares equal to Nothing, so c becomes Nothing
                ' rather than 0.
                If GEN_Info.balise_Get(3, n) = Nothing Then
                    c = Nothing
                Else
                    Try
                        c = Val(GEN_Info.balise_Get(3, n))
                    Catch ex As Exception
                        c = GEN_Info.balise_Get(3, n)
                    End Try
                End If
                Exit Sub
            End If
        Next
        Exit Sub

2:
        For n = 1 To GEN_Info.Balise_Get_Nb
            If GEN_Info.balise_Get(1, n) = a Then

                txt = GEN_Info.balise_Get(2, n)
                ' Parse the date along the invariant culture.
                b = Convert.ToDateTime(txt, System.Globalization.CultureInfo.InvariantCulture)
                Try
                    c = GEN_Info.balise_Get(3, n)
                Catch ex As Exception

                End Try
                Exit For

            End If
        Next

    End Sub
    '-----------------------------------------------------------------------------------------
    '                           GEN GET TOUTES BALISES   newbutasslow
    '-----------------------------------------------------------------------------------------

    Public Sub GetFile_Balise_newbutasslow(ByRef balise As String)

        ' Reads the comma-separated file with TextFieldParser, skips records until one whose first
        ' field equals balise, then loads the following records into GEN_Info.balise_Get until a
        ' record opens another section. Malformed lines are collected and shown in one message at
        ' the end; ErrorMSG starts as Nothing, which compares equal to an empty string, so no
        ' message appears when every line parsed.
        Dim results() As String = Nothing
        Dim i_value As Integer
        Dim ErrorMSG As String


        ' Resetting the table and the flag first means a missing file or tag leaves the lookups
        ' with zero rows and SuccesGetData False.
        ReDim GEN_Info.balise_Get(3, 1)
        GEN_Info.Balise_Get_Nb = 0
        Navigation.SuccesGetData = False

        If GEN_Info.FileGetData = "" Then
            MsgBox("error : file doesn't exist or has been moved ")
            Exit Sub
        End If

        Using sr As Microsoft.VisualBasic.FileIO.TextFieldParser = New Microsoft.VisualBasic.FileIO.TextFieldParser(GEN_Info.FileGetData)

            ' Set our field type to delimiter.
            ' Set the pattern that should act as our delimiter.
            sr.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            sr.SetDelimiters(",")

            ' Loop through all fields in the file. 
            ' If any lines are corrupt, report an error and continue parsing. 

            While (sr.EndOfData = False)
                Try
                    results = sr.ReadFields
                    If results(0) = balise Then Exit While

                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    ErrorMSG &= vbCrLf & "Line " & ex.Message & "is not valid and was skipped."
                End Try
            End While

            ' If the tag is the last record, nothing follows it and SuccesGetData stays False.
            If Not sr.EndOfData Then

                Navigation.SuccesGetData = True

                i_value = 0
                While Not sr.EndOfData

                    Try
                        results = sr.ReadFields
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        ErrorMSG = ErrorMSG & vbCrLf & "Line " & ex.Message & "is not valid and was skipped."
                        Continue While
                    End Try

                    ' Each of the first three fields loses wrapping # characters and has E+
                    ' shortened to E. A record with fewer than three fields makes results(i)
                    ' throw, and the empty Catch skips those positions.
                    For i As Integer = 0 To 2

                        Try
                            If results(i).StartsWith("#") And results(i).EndsWith("#") Then

                                results(i) = results(i).Substring(1, (results(i).Length - 2))
                            End If

                            ' change correctement les dates et la notation scientifique
                            results(i) = results(i).Replace("E+", "E")

                        Catch ex As Exception

                        End Try

                    Next


                    ' A record continues the section when its first field is numeric, a Boolean, a
                    ' Color [ value, or starts with the tag ignoring case; anything else ends the
                    ' load, and that record is not stored. For tag PUMP, keys 1.5, True and
                    ' PUMP_rate are kept while SAMPLE stops the loop.
                    If Not GEN_Fonctions.loIsNumeric(results(0)) And Not Boolean.TryParse(results(0), Nothing) _
                            And InStr(results(0), "Color [") <> 1 _
                            AndAlso Not results(0).StartsWith(balise, StringComparison.InvariantCultureIgnoreCase) Then
                        Exit While
                    End If

                    '=>incrémente le nombre de balises 
                    i_value = i_value + 1
                    GEN_Info.Balise_Get_Nb = i_value
                    ' ReDim Preserve can only grow the last dimension, so each row is a value of
                    ' the second index; index 0 in both dimensions stays unused.
                    ReDim Preserve GEN_Info.balise_Get(3, i_value)


                    GEN_Info.balise_Get(1, i_value) = results(0).ToString
                    GEN_Info.balise_Get(2, i_value) = results(1).ToString
                    GEN_Info.balise_Get(3, i_value) = results(2).ToString

                End While

            End If

        End Using

        'affichage msg erreur
        If ErrorMSG <> "" Then MsgBox(ErrorMSG)

    End Sub

    ''' <summary>
    ''' Performs the same load with file-number I/O, reading the file as a stream of comma-separated
    ''' items taken three at a time as key, value and extra. Any runtime error jumps to label 1,
    ''' which closes file 1 and keeps the rows loaded so far.
    ''' </summary>
    Public Sub GetFile_Balise(ByRef balise As String)

        Dim n_balise, i_value As Integer
        Dim Valeur$, Clef$, X2$, Z2$

        On Error GoTo 1
        ReDim GEN_Info.balise_Get(3, 1)
        GEN_Info.Balise_Get_Nb = 0
        Navigation.SuccesGetData = False

        If GEN_Info.FileGetData = "" Then
            MsgBox("error : file doesn't exist or has been moved ")
            Exit Sub
        End If

        ' File number 1 is closed first so a handle left open by an earlier run does not block
        ' FileOpen.
        FileClose(1)
        FileOpen(1, GEN_Info.FileGetData, OpenMode.Input)

        ' Clef starts empty, so the loop reads at least once. End of file after any of the three
        ' reads of a triple exits with SuccesGetData False, which also happens when the tag's own
        ' triple is the last one.
        Do While Clef <> balise
            'on Boucle et lit les balises/clefs jusqu'a trouver la balise désirée
            Input(1, Clef)
            If EOF(1) Then
                FileClose(1)
                Exit Sub
            End If
            Input(1, Valeur)
            If EOF(1) Then
                FileClose(1)
                Exit Sub
            End If
            Input(1, X2)
            If EOF(1) Then
                FileClose(1)
                Exit Sub
            End If

        Loop

        '---------------------------------------------------------------------------------
        '                           Extraction info après la balise trouvée sur fichier
        '---------------------------------------------------------------------------------
        Navigation.SuccesGetData = True

        ' The tag length is used below to compare the leading characters of non-numeric keys with
        ' the tag.
        n_balise = Len(balise)
        i_value = 0
        While Not EOF(1)

            ' A key read as the last item of the file is dropped without being stored.
            Input(1, Clef) : If EOF(1) Then GoTo 2
            If Clef.StartsWith("#") And Clef.EndsWith("#") Then
                Clef = Clef.Substring(1, Clef.Length - 2)
            End If

            ' Keys that are not numeric, Boolean or Color [ get a second test: after E+ becomes E
            ' and dots become commas, a key that now passes the numeric test is kept; otherwise
            ' its first Len(balise) characters must equal the tag, ignoring case, or the load
            ' stops. For tag PUMP, PUMP_rate continues and SAMPLE stops.
            If Not GEN_Fonctions.loIsNumeric(Clef) And Not Boolean.TryParse(Clef, Nothing) _
                    And InStr(Clef, "Color [") <> 1 Then

                Clef = Clef.Replace("E+", "E") ' correctement les dates et la notation scientifique
                Z2$ = Replace(Clef, ".", ",") ' correctement les dates et la notation scientifique
                If Not GEN_Fonctions.loIsNumeric(Z2$) Then
                    X2$ = Left(Clef, n_balise)
                    If X2$ <> balise Then GoTo 2
                End If
            End If

            '4 ou 5: on a trouvé  une des clef ou tous les data donc ++ de 1 à i_value
            Input(1, Valeur)
            Input(1, Z2$)
            ' Unlike the TextFieldParser reader, the value and extra only lose wrapping #
            ' characters; E+ is left as written.
            If Valeur.StartsWith("#") And Valeur.EndsWith("#") Then
                Valeur = Valeur.Substring(1, Valeur.Length - 2)
            End If
            If Z2$.StartsWith("#") And Z2$.EndsWith("#") Then
                Z2$ = Z2$.Substring(1, Z2$.Length - 2)
            End If

            i_value = i_value + 1
            GEN_Info.Balise_Get_Nb = i_value
            ReDim Preserve GEN_Info.balise_Get(3, i_value)
            GEN_Info.balise_Get(1, i_value) = Clef
            GEN_Info.balise_Get(2, i_value) = Valeur
            GEN_Info.balise_Get(3, i_value) = Z2$


        End While
2:
        FileClose(1)
        Exit Sub
1:
        FileClose(1)

    End Sub

    ''' <summary>
    ''' Finds the row whose key equals clef, reads its value column as a count nb, and fills X from
    ''' the nb rows after it. With n of 1, X(i) comes from the key column; with n of 2 or 3, X(1..n,
    ''' i) comes from the first n columns. For example, rows POINTS,2 then 1.5,4 and 2.0,6 with n of
    ''' 2 give X(1,1)=1.5, X(2,1)=4, X(1,2)=2 and X(2,2)=6.
    ''' </summary>
    Public Sub GetNum_balise(ByRef clef As String, ByRef X As Object, ByRef n As Integer)

        ' put data in array X if a Clef keyword has been detected
        ' n number of column in X for value(0...n-1)

        Dim nb, zz, i As Integer
        Dim F_bool As Boolean
        Dim F_double As Double
        ' On Error Resume Next lets a failed conversion or out-of-range index skip only that
        ' statement, so bad or missing rows leave their slots of X unchanged while the rest still
        ' fill.
        On Error Resume Next

        ' X(0) or X(0,0) is read only for its type: Boolean goes to label 4, Double to label 5,
        ' and anything else is parsed with Val. A slot holding Nothing matches neither type,
        ' so Val is used.
        Select Case n
            Case 1
                If X(0) IsNot Nothing AndAlso F_bool.GetType Is X(0).GetType Then GoTo 4
            Case 2, 3
                If X(0, 0) IsNot Nothing AndAlso F_bool.GetType Is X(0, 0).GetType Then GoTo 4
        End Select

        Select Case n
            Case 1
                If X(0) IsNot Nothing AndAlso F_double.GetType Is X(0).GetType Then GoTo 5
            Case 2, 3
                If X(0, 0) IsNot Nothing AndAlso F_double.GetType Is X(0, 0).GetType Then GoTo 5
        End Select

        ' not boolean not double
        For zz = 1 To GEN_Info.Balise_Get_Nb
            If GEN_Info.balise_Get(1, zz) = clef Then
                ' CType to Integer rounds a fractional count, and text that fails leaves nb at 0,
                ' so no slots are filled.
                nb = CType(GEN_Info.balise_Get(2, zz), Integer)
                For i = 1 To nb
                    Select Case n
                        Case 1
                            ' Val ignores the culture and yields 0 for text that does not start
                            ' with a number.
                            X(i) = Val(GEN_Info.balise_Get(1, zz + i))
                        Case 2
                            X(1, i) = Val(GEN_Info.balise_Get(1, zz + i))
                            X(2, i) = Val(GEN_Info.balise_Get(2, zz + i))
                        Case 3
                            X(1, i) = Val(GEN_Info.balise_Get(1, zz + i))
                            X(2, i) = Val(GEN_Info.balise_Get(2, zz + i))
                            X(3, i) = Val(GEN_Info.balise_Get(3, zz + i))
                    End Select
                Next
                Exit Sub
            End If
        Next
        Exit Sub

        ' boolean
4:
        For zz = 1 To GEN_Info.Balise_Get_Nb
            If GEN_Info.balise_Get(1, zz) = clef Then
                nb = GEN_Info.balise_Get(2, zz)
                For i = 1 To nb
                    Select Case n
                        Case 1
                            ' CType to Boolean accepts True or False text and numeric text, where
                            ' any nonzero number gives True.
                            X(i) = CType(GEN_Info.balise_Get(1, zz + i), Boolean)
                        Case 2
                            X(1, i) = CType(GEN_Info.balise_Get(1, zz + i), Boolean)
                            X(2, i) = CType(GEN_Info.balise_Get(2, zz + i), Boolean)
                        Case 3
                            X(1, i) = CType(GEN_Info.balise_Get(1, zz + i), Boolean)
                            X(2, i) = CType(GEN_Info.balise_Get(2, zz + i), Boolean)
                            X(3, i) = CType(GEN_Info.balise_Get(3, zz + i), Boolean)
                    End Select
                Next
                Exit Sub
            End If
        Next

        Exit Sub

        ' double
5:
        For zz = 1 To GEN_Info.Balise_Get_Nb
            If GEN_Info.balise_Get(1, zz) = clef Then
                nb = GEN_Info.balise_Get(2, zz)
                For i = 1 To nb
                    Select Case n
                        Case 1
                            ' Double.Parse with the invariant culture needs a dot decimal, so a
                            ' comma value or text fails and leaves that slot unchanged.
                            X(i) = Double.Parse(GEN_Info.balise_Get(1, zz + i), System.Globalization.CultureInfo.InvariantCulture)
                        Case 2
                            X(1, i) = Double.Parse(GEN_Info.balise_Get(1, zz + i), System.Globalization.CultureInfo.InvariantCulture)
                            X(2, i) = Double.Parse(GEN_Info.balise_Get(2, zz + i), System.Globalization.CultureInfo.InvariantCulture)
                        Case 3
                            X(1, i) = Double.Parse(GEN_Info.balise_Get(1, zz + i), System.Globalization.CultureInfo.InvariantCulture)
                            X(2, i) = Double.Parse(GEN_Info.balise_Get(2, zz + i), System.Globalization.CultureInfo.InvariantCulture)
                            X(3, i) = Double.Parse(GEN_Info.balise_Get(3, zz + i), System.Globalization.CultureInfo.InvariantCulture)
                    End Select
                Next
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Uses the same row layout as GetNum_balise but copies the stored text into X without
    ''' conversion, whatever the element type of X.
    ''' </summary>
    Public Sub GetLineSym_balise(ByRef clef As String, ByRef X As Object, ByRef n As Integer)

        ' put data in array X if a Clef keyword has been detected
        ' n number of column in X for value(0...n-1)

        Dim nb, zz, i As Integer
        On Error Resume Next

        For zz = 1 To GEN_Info.Balise_Get_Nb
            If GEN_Info.balise_Get(1, zz) = clef Then
                nb = CType(GEN_Info.balise_Get(2, zz), Integer)
                For i = 1 To nb
                    Select Case n
                        Case 1
                            X(i) = GEN_Info.balise_Get(1, zz + i)
                        Case 2
                            X(1, i) = GEN_Info.balise_Get(1, zz + i)
                            X(2, i) = GEN_Info.balise_Get(2, zz + i)
                        Case 3
                            X(1, i) = GEN_Info.balise_Get(1, zz + i)
                            X(2, i) = GEN_Info.balise_Get(2, zz + i)
                            X(3, i) = GEN_Info.balise_Get(3, zz + i)
                    End Select
                Next
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills a one-dimensional X(1..nb) from the value column of the nb rows after the clef row,
    ''' whereas GetNum_balise with n of 1 takes the key column.
    ''' </summary>
    Public Sub GetString_balise(ByRef clef As Object, ByRef X As Object)

        ' put data in array X if a Clef keyword has been detected

        Dim nb, zz, i As Integer
        On Error Resume Next

        For zz = 1 To GEN_Info.Balise_Get_Nb
            If GEN_Info.balise_Get(1, zz) = clef Then
                nb = CType(GEN_Info.balise_Get(2, zz), Integer)
                For i = 1 To nb
                    X(i) = GEN_Info.balise_Get(2, zz + i)
                Next
                Exit For
            End If
        Next

    End Sub

End Module
