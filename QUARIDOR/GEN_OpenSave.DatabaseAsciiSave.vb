' Keeps a text database of sample records in key order and writes the ASCII settings block.
' GENRecord_DataBase makes sure the database file exists with a GEN_Info header, then reads every
' line. It compares each line's quoted key with a new key built from the category and the project
' name. It then rewrites the file as the header, the lower keys, the new record and the higher
' keys. Option Compare Text makes all string comparisons here case-insensitive, including the key
' ordering and the GEN_INFO test. File number 1 is reused for every open, and the rewritten text
' is gathered in GEN_Info.SaveStringFile and written by one Print.
Option Compare Text

Partial Module GEN_OpenSave


    ''' <summary>
    ''' A line whose key ties with the new key at every compared position goes to neither list, so
    ''' saving the same project again replaces its old lines instead of adding copies.
    ''' </summary>
    Sub GENRecord_DataBase()
        'Record the current GEN_Info in the data base

        Dim i As Object
        Dim tt As Object

        Dim ligne As String
        Dim DtbCategorie As String
        Dim code As String
        Dim CarInput As String
        Dim c As String
        Dim n As Object
        Dim s As Integer
        Dim t As Integer
        Dim v As Integer
        Dim Colonne As Integer
        Dim l As Integer
        Dim m As Integer
        Dim ok As Boolean

        Dim TabCodeOK() As String
        Dim NbCodeOK As Integer = 0

        Dim TabCodeNotOK() As String
        Dim NbCodeNotOK As Integer = 0

        Dim TabCodeAll() As String
        Dim NbCodeAll As Integer = 0

        Dim loComment As Object

        On Error GoTo L0

        ' Curve Fitting results are never recorded in the database.
        If GEN_Info.Categorie = "Curve Fitting" Then Exit Sub

        ChDrive(GEN_Info.DTB_current_Dir)
        ChDir(GEN_Info.DTB_current_Dir)

        GEN_Info.DTB_current_Name = GEN_Info.DTB_current_Name

        GEN_Info.FileGetData = GEN_Info.DTB_current_Name

        ' File number 1 is shared by every open in this routine, so it is closed before each
        ' reuse.
        FileClose(1)

        On Error Resume Next
        FileOpen(1, GEN_Info.DTB_current_Name, OpenMode.Input)

        Colonne = Err.Number

        Select Case Err.Number

            ' Error 53 is file not found; opening for Output creates an empty file, which the LOF
            ' test below treats as having no header.
            Case 53
                MsgBox("no database file; a standard file will be created")
                FileClose(1)
                FileOpen(1, GEN_Info.DTB_current_Name, OpenMode.Output)

        End Select
        On Error GoTo L0

        FileClose(1)

        FileOpen(1, GEN_Info.DTB_current_Name, OpenMode.Input)

        Colonne = LOF(1)
        ' An empty file has no GEN_Info block to read, so it is marked as failed and gets a fresh
        ' header.
        If Colonne > 0 Then
            GetFile_Balise("GEN_Info")
        Else
            GEN_Defaut.Navigation.SuccesGetData = False
        End If

        FileClose(1)

        ' When no header was read, a file holding only the header is written first, so the read
        ' loop below finds those lines.
        If GEN_Defaut.Navigation.SuccesGetData = False Then

            FileOpen(1, GEN_Info.DTB_current_Name, OpenMode.Output)

            n = Nothing
            loComment = Nothing

            Call loWriteLine(1, "GEN_Info", n, loComment)

            Call loWriteLine(1, "GEN_Info.Categorie", "DataBase", loComment)

            Call loWriteLine(1, "GEN_Info.SousCategorie", GEN_Info.SousCategorie, loComment)

            Call loWriteLine(1, "GEN_Info.Version", GEN_Info.Version, loComment)

            Call loWriteLine(1, "GEN_Info.SousVersion", GEN_Info.SousVersion, loComment)

            Call loWriteLine(1, "GEN_Info.Date", (Today), loComment)

            Print(1, GEN_Info.SaveStringFile.ToString()) : GEN_Info.SaveStringFile.Clear()
            FileClose(1)
        Else
            'Verify that the file is the DataBase file GEN_Info.Categorie=DataBase
            i = "GEN_Info.Categorie"
            GetData_Balise(i, DtbCategorie, Nothing)
            ' The mismatch is only reported; the record is still merged and written.
            If DtbCategorie <> "DataBase" Then MsgBox("error: DataBase file with wrong identification no record in data base")
        End If

        ChDrive(GEN_Info.DTB_current_Dir)
        ChDir(GEN_Info.DTB_current_Dir)

        FileClose(1)

        FileOpen(1, GEN_Info.DTB_current_Name, OpenMode.Input)

        ' TabCodeAll is 1-based, like the other two arrays filled here, and index 0 stays unused.
        While Not EOF(1)
            ligne = LineInput(1)
            NbCodeAll += 1
            ReDim Preserve TabCodeAll(NbCodeAll)
            TabCodeAll(NbCodeAll) = ligne
        End While

        FileClose(1)

        balise = GEN_Info.NomProjetShort
        ' Drops the file extension: "Sample12.cydx" gives "Sample12", then balise becomes
        ' "<Categorie>_Sample12". A name without extension raises an error that lands in L0.
        t = InStrRev(balise, ".") - 1
        balise = Left(balise, t)
        balise = GEN_Info.Categorie & "_" & balise

        ' Each line goes to TabCodeNotOK when its key sorts before balise, and is written ahead of
        ' the new record. It goes to TabCodeOK when its key sorts after, and is written behind it.
        For m = 1 To NbCodeAll
            c = ""
            ligne = TabCodeAll(m)
            v = Len(ligne)
            ' The key is the text from the second character up to the next double quote, e.g. a
            ' line starting "Core_A1" gives Core_A1. With no such quote c stays empty, and an
            ' empty key sorts before balise whenever balise's first character is not a digit.
            For l = 3 To v
                CarInput = Mid(ligne, l, 1)
                If CarInput = Chr(34) Then
                    'Fist find the " (double quote) then stop and starts to compare
                    c = Mid(ligne, 2, l - 2)
                    Exit For
                End If
            Next

            i = Mid(c, 1, 8)

            ' Header lines (keys starting with GEN_Info in any case) go to neither list, so the
            ' old header is dropped and rewritten at the top.
            If i = "GEN_INFO" Then

                ' For i for exemple "GEN_info"
                ' you shouldnt compare them

            Else
                t = Len(balise)
                ok = False
                ' The loop runs to t+1, so the position just past the end of balise is compared
                ' too; only a key that ties at all t+1 positions is left out of both lists.
                For l = 1 To t + 1

                    i = Mid(balise, l, 1)
                    n = Mid(c, l, 1)

                    ok = loIsNumeric(i)

                    ' Non-digit characters compare one by one; on a tie the loop moves on to the
                    ' next position.
                    If ok = False Then
                        If n < i Then

                            NbCodeNotOK += 1
                            ReDim Preserve TabCodeNotOK(NbCodeNotOK)
                            TabCodeNotOK(NbCodeNotOK) = TabCodeAll(m)
                            Exit For
                        ElseIf n > i Then

                            NbCodeOK += 1
                            ReDim Preserve TabCodeOK(NbCodeOK)
                            TabCodeOK(NbCodeOK) = TabCodeAll(m)
                            Exit For

                        End If
                    Else
                        ' At a digit, the whole digit runs starting at l in balise and in the key
                        ' are compared as numbers, so a 9 sorts before a 12. E.g. balise Core_S12
                        ' against key Core_S9: at l=7, iCode=12 and n2=9, so the key goes before.
                        code = ""
                        For s = l To t + 1
                            CarInput = Mid(balise, s, 1)
                            If loIsNumeric(CarInput) = True Then
                                code = code + CarInput
                            Else
                                Exit For
                            End If

                        Next s
                        Dim iCode As Integer = 0
                        If loIsNumeric(code) = True Then iCode = CInt(code)
                        code = ""
                        For s = l To t + 1
                            CarInput = Mid(c, s, 1)
                            If loIsNumeric(CarInput) = True Then
                                code = code + CarInput

                            Else
                                Exit For
                            End If
                        Next s
                        Dim n2 As Integer = 0
                        If loIsNumeric(code) = True Then n2 = CInt(code)
                        ' When the numbers tie, l advances by only one, so the remaining digits
                        ' are compared again as a shorter run before the text after them.
                        If n2 < iCode Then
                            NbCodeNotOK += 1
                            ReDim Preserve TabCodeNotOK(NbCodeNotOK)
                            TabCodeNotOK(NbCodeNotOK) = TabCodeAll(m)
                            Exit For
                        ElseIf n2 > iCode Then
                            NbCodeOK += 1
                            ReDim Preserve TabCodeOK(NbCodeOK)
                            TabCodeOK(NbCodeOK) = TabCodeAll(m)
                            Exit For
                        End If
                    End If
                Next l

            End If
        Next m


        ChDrive(GEN_Info.DTB_current_Dir)
        ChDir(GEN_Info.DTB_current_Dir)


        FileOpen(1, GEN_Info.DTB_current_Name, OpenMode.Output)

        n = Nothing
        loComment = Nothing

        Call loWriteLine(1, "GEN_Info", n, loComment)

        Call loWriteLine(1, "GEN_Info.Categorie", "DataBase", loComment)

        Call loWriteLine(1, "GEN_Info.SousCategorie", GEN_Info.SousCategorie, loComment)

        Call loWriteLine(1, "GEN_Info.Version", GEN_Info.Version, loComment)

        Call loWriteLine(1, "GEN_Info.SousVersion", GEN_Info.SousVersion, loComment)

        Call loWriteLine(1, "GEN_Info.Date", (Today), loComment)

        ' Lower keys are appended right after the header so the new record lands in key order.
        For m = 1 To NbCodeNotOK
            ligne = TabCodeNotOK(m)
            GEN_Info.SaveStringFile.Append(ligne & vbCrLf)
        Next m

        ' Save Data
        With GEN_DataRecord

            ' An empty or "0" PermeabilityRange left after DTB_PermeabilityRange is stored as
            ' unknown.
            DTB_PermeabilityRange(.Permeability_SI)

            If .PermeabilityRange = "" Then .PermeabilityRange = "unknown"
            If .PermeabilityRange = "0" Then .PermeabilityRange = "unknown"

        End With
        ' Year comes from the experiment date, not from the time of saving.
        GEN_Info.Year_Renamed = DateAndTime.Year(GEN_Info.Date_Experiment)

        'Save Data


        Call loWriteLine(1, balise, "", "")
        ' Every field line carries balise as its key, which is what the comparison above matches
        ' on a later save of the same project.
        Call loWriteLine(1, balise, "FileName", GEN_Info.NomProjetShort)
        Call loWriteLine(1, balise, "Path", GEN_Info.NomProjet)
        Call loWriteLine(1, balise, "Deleted", False)
        Call loWriteLine(1, balise, "Categorie", GEN_Info.Categorie)
        Call loWriteLine(1, balise, "SousCategorie", GEN_Info.SousCategorie)
        Call loWriteLine(1, balise, "Version", GEN_Info.Version)
        Call loWriteLine(1, balise, "SousVersion", GEN_Info.SousVersion)
        Call loWriteLine(1, balise, "Series_Reference", GEN_Info.Series_Reference)
        Call loWriteLine(1, balise, "Date_Experiment", GEN_Info.Date_Experiment)
        Call loWriteLine(1, balise, "Date_Interpretation", GEN_Info.Date_Interpretation)
        Call loWriteLine(1, balise, "Date_Record", Now)
        Call loWriteLine(1, balise, "Year", GEN_Info.Year_Renamed)
        Call loWriteLine(1, balise, "Experimentator", GEN_Info.Experimentator)
        Call loWriteLine(1, balise, "TypeOfRock", GEN_Info.TypeOfRock)
        Call loWriteLine(1, balise, "RockType", GEN_Info.RockType)
        Call loWriteLine(1, balise, "Unconsolidated", GEN_Info.Unconsolidated)

        Call loWriteLine(1, balise, "SampleName", GEN_Info.SampleName)
        Call loWriteLine(1, balise, "SampleNb", GEN_Info.SampleNb)
        Call loWriteLine(1, balise, "Well", GEN_Info.Well)
        Call loWriteLine(1, balise, "Client", GEN_Info.Client)

        Call loWriteLine(1, balise, "Series_Reference", GEN_Info.Series_Reference)
        With GEN_DataRecord
            Call loWriteLine(1, balise, "MeanRadius_Intrusion_SI", .MeanRadius_Intrusion_SI)
            Call loWriteLine(1, balise, "DoublePorosity", .DoublePorosity)
            Call loWriteLine(1, balise, "Permeability_SI", .Permeability_SI)
            Call loWriteLine(1, balise, "PermeabilityRange", .PermeabilityRange)
        End With
        ' Higher keys follow the new record.
        For m = 1 To NbCodeOK
            ligne = TabCodeOK(m)
            GEN_Info.SaveStringFile.Append(ligne & vbCrLf)
        Next m

        ' One Print writes the header, the lower records, the new record and the higher records;
        ' the buffer is then cleared for the next save.
        Print(1, GEN_Info.SaveStringFile.ToString()) : GEN_Info.SaveStringFile.Clear()
        FileClose(1)

        Exit Sub

L0:
        GEN_Info.SaveStringFile.Clear()
        FileClose(1)
        FileClose(2)
        FileClose(3)
        FileClose(4)
        tt = Err.Number
        If Err.Number <> 32755 Then MsgBox("error: cannot open the database file, " + GEN_Info.DTB_current_Dir + " check path or delete database option. File has not been saved")


    End Sub

    ''' <summary>
    ''' Writes the GEN_Ascii_Param block header, then the separator, column count and row count,
    ''' through loWriteLine with file number 1. The module-level a, b and C are reset to Nothing
    ''' first, and C serves as the empty value and the comment of the header line.
    ''' </summary>
    Sub GENSave_Ascii_Param()

        a = Nothing
        b = Nothing
        C = Nothing

        With GEN_Ascii_Param

            Call loWriteLine(1, "GEN_Ascii_Param", C, C)
            Call loWriteLine(1, "GEN_Ascii_Param.AsciiSeparator", .AsciiSeparator, C)
            Call loWriteLine(1, "GEN_Ascii_Param.AsciiNbCols", .AsciiNbCols, C)
            Call loWriteLine(1, "GEN_Ascii_Param.AsciiNbRows", .AsciiNbRows, C)

        End With
    End Sub

End Module
