' Shows the file dialogs for project files (.cyd/.cydx) and for report files, and reads header
' values from a project file. The chosen paths are kept in GEN_Info (NomProjet, NomProjetShort,
' Dir_Cyd, FileReport, Dir_Report), so later calls see what earlier dialogs picked. DialogOpenSave
' fixes the project path, and FindCategorie then reads the GEN_Info tag of that file through
' GetFile_Balise and GetData_Balise, falling back to a plain-text backup layout. Saving a report
' opens file number 1 and hands the writing to GEN_Selection_FULL.Select_Save_Ascii. Option
' Compare Text makes every string comparison here ignore case, including the Select Case on dialog
' names and the extension checks.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.IO
Imports QUARIDOR.GEN_Defaut
Imports VB = Microsoft.VisualBasic

Partial Module GEN_OpenSave

    Private succes As Boolean
    Private tmpColorReader As String

    ''' <summary>
    ''' OpenSave must be "open" or "save" (any case); any other value returns without effect.
    ''' Runtime errors jump to traite_erreur, which reports them once through
    ''' Navigation.Flag_ErrMessageDone.
    ''' </summary>
    Public Sub DialogAscii(ByRef OpenSave As String)
        Dim ErrMessage As String

        Err.Clear()
        On Error GoTo traite_erreur

        Select Case OpenSave

            'Open Ascii file ASCII
            '------------------
            Case "open"
                With frmGEN_Main.dlgCommonDialogOpen
                    ' With no report folder yet, the project folder is used as the starting point.
                    If GEN_Info.Dir_Report = "" Then GEN_Info.Dir_Report = GEN_Info.Dir_Cyd
                    .InitialDirectory = GEN_Info.Dir_Report
                    .Filter = "All the files (*.*)|*.*|data files   (*.dat)|*.dat|text files   (*.txt)|*.txt|Excel 97-2004 Worbook  (*.xls)|*.xls|Excel Workbook  (*.xlsx)|*.xlsx"
                    If GEN_Info.FileReport = vbNullString Then
                        ' The ".cydx" replace must run before the ".cyd" one: "Test.cydx" becomes
                        ' "Test.xlsx", while the reverse order would give "Test.xlsxx".
                        .FileName = Replace(GEN_Info.NomProjetShort, ".cydx", ".xlsx")
                        .FileName = Replace(.FileName, ".cyd", ".xlsx")
                        .FilterIndex = 5
                    Else
                        .FileName = GEN_Info.FileReport
                        ' Four characters are tested, so the xlsx case has no dot. "r.xlsx" gives
                        ' "xlsx" and filter 5; an unknown ending such as ".csv" falls back to
                        ' filter 1, all files.
                        Select Case Right(.FileName, 4)
                            Case ".dat"
                                .FilterIndex = 2
                            Case ".txt"
                                .FilterIndex = 3
                            Case ".xls"
                                .FilterIndex = 4
                            Case "xlsx"
                                .FilterIndex = 5
                            Case Else
                                .FilterIndex = 1
                        End Select
                    End If

                    .Title = "Open Ascii File"
                    ' On Cancel or an empty name, FileReport and Dir_Report keep their previous
                    ' values.
                    If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
                    If Len(.FileName) = 0 Then Exit Sub
                    ' Opening stores the full path in FileReport, while saving stores only the
                    ' file name. Dir_Report always ends with a separator.
                    GEN_Info.FileReport = .FileName
                    GEN_Info.Dir_Report = Directory.GetParent(GEN_Info.FileReport).ToString & Path.DirectorySeparatorChar

                End With

            'Save Ascii file
            '-----------------
            Case "save"
                ' For a read-only project the save request silently does nothing.
                If GEN_Info.IsReadOnly Then Exit Sub
                With frmGEN_Main.dlgCommonDialogSave
                    'Du coup si on veut garder la sauvegarde automatique du fichier excel on ne peut pas sauvegarder partout
                    GEN_Info.Dir_Report = GEN_Info.Dir_Cyd
                    ' Because Dir_Report was just set to Dir_Cyd, the later assignment from
                    ' Dir_Report also starts the dialog in the project folder.
                    .InitialDirectory = GEN_Info.Dir_Cyd
                    .Filter = "All the files (*.*)|*.*|data files   (*.dat)|*.dat|text files   (*.txt)|*.txt|Excel 97-2004 Worbook (*.xls)|*.xls|Excel Workbook  (*.xlsx)|*.xlsx"
                    If GEN_Info.FileReport = vbNullString Then
                        GEN_Info.FileReport = GEN_Info.NomProjetShort
                        ' The save default is ".xls" with filter 4, unlike the ".xlsx" default
                        ' when opening. For example, "Proj.cyd" becomes "Proj.xls".
                        GEN_Info.FileReport = Replace(GEN_Info.FileReport, ".cydx", ".xls")
                        GEN_Info.FileReport = Replace(GEN_Info.FileReport, ".cyd", ".xls")
                        .FileName = GEN_Info.FileReport
                        .FilterIndex = 4
                    Else
                        ' If FileReport still holds a project name, it is turned into a report
                        ' name before the dialog opens.
                        If Right(GEN_Info.FileReport, 4) = ".cyd" Or
                                Right(GEN_Info.FileReport, 5) = ".cydx" Then

                            GEN_Info.FileReport = Replace(GEN_Info.FileReport, ".cydx", ".xls")
                            GEN_Info.FileReport = Replace(GEN_Info.FileReport, ".cyd", ".xls")
                            .FileName = GEN_Info.FileReport

                        End If

                        .InitialDirectory = GEN_Info.Dir_Report
                        .FileName = GEN_Info.FileReport
                        Select Case Right(.FileName, 4)
                            Case ".dat"
                                .FilterIndex = 2
                            Case ".txt"
                                .FilterIndex = 3
                            Case ".xls"
                                .FilterIndex = 4
                            Case "xlsx"
                                .FilterIndex = 5
                            Case Else
                                .FilterIndex = 1
                        End Select
                    End If

                    .Title = "Save Ascii File"
                    .OverwritePrompt = True
                    If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
                    If Len(.FileName) = 0 Then Exit Sub

                    ' Only the file name goes back into FileReport; the folder is kept separately
                    ' in Dir_Report.
                    GEN_Info.FileReport = Path.GetFileName(.FileName)
                    GEN_Info.Dir_Report = Directory.GetParent(.FileName).ToString & Path.DirectorySeparatorChar

                    ' File number 1 is closed first in case it is still open. OpenMode.Output then
                    ' creates or empties the file, which stays open as number 1 while
                    ' Select_Save_Ascii runs.
                    FileClose(1)
                    FileOpen(1, .FileName, OpenMode.Output)

                    GEN_Selection_FULL.Select_Save_Ascii()

                    FileClose(1)

                End With

            Case Else
                Exit Sub

        End Select
        Exit Sub

traite_erreur:

        ' Error 32755 is passed over silently. Once a message has been shown, Flag_ErrMessageDone
        ' blocks further messages until something else clears it.
        If Err.Number <> 32755 And Navigation.Flag_ErrMessageDone = False Then
            Select Case Err.Number
                Case 53 'Dossier inexistant ou fichier non trouve
                    ErrMessage = "cannot open/save: " & frmGEN_Main.dlgCommonDialogOpen.FileName
                    MsgBox(ErrMessage)
                Case 13 ' mauvais nom de dossier
                    MsgBox("non compatible format ")
                Case Else
                    ErrMessage = Err.Description & ": " & frmGEN_Main.dlgCommonDialogOpen.FileName
                    MsgBox(ErrMessage)
            End Select
            Navigation.Flag_ErrMessageDone = True
        End If

    End Sub

    ''' <summary>
    ''' The succes parameter hides the module field of the same name. It becomes True only at the
    ''' end, so Cancel, an empty name, a read-only project or a declined overwrite all leave it
    ''' False. A DialogType other than the two cases skips every dialog but still saves the setting
    ''' and returns True.
    ''' </summary>
    Public Sub DialogOpenSave(ByRef succes As Boolean, ByRef DialogType As String)
        Dim ErrMessage As String
        Dim dirWork As String
        Dim infoFile As DirectoryInfo


        Err.Clear()
        On Error GoTo traite_erreur

        succes = False

        'fichier XX.cyd ouvert a last
        dirWork = My.Application.Info.DirectoryPath
        ' If the project folder lies inside the application's own folder (case-insensitive
        ' substring test), dialogs start in My Documents instead.
        If InStr(GEN_Info.Dir_Cyd, dirWork, Microsoft.VisualBasic.CompareMethod.Text) > 0 Then
            GEN_Info.Dir_Cyd = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End If

        Select Case DialogType

            'Open project file
            '------------------
            Case "open_quaridor"
                With frmGEN_Main.dlgCommonDialogOpen
                    .InitialDirectory = GEN_Info.Dir_Cyd
                    .FileName = GEN_Info.NomProjetShort
                    .Filter = "all files (*.*)|*.*|All QUARIDOR files (*.cyd, *.cydx)|*.cyd; *.cydx|QUARIDOR files (*.cydx)|*.cydx"
                    .FilterIndex = 2
                    .Title = "Open Project"
                    If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
                    If Len(.FileName) = 0 Then Exit Sub
                    ' DirectoryInfo is used on a file path only to split it: Name gives the file
                    ' name and Parent gives its folder.
                    infoFile = New IO.DirectoryInfo(.FileName)
                    GEN_Info.NomProjet = .FileName
                    GEN_Info.NomProjetShort = infoFile.Name
                    GEN_Info.Dir_Cyd = infoFile.Parent.FullName
                    ' The current directory is set to the project folder; FindCategorie's backup
                    ' branch builds Dir_Cyd from CurDir.
                    ChDir(GEN_Info.Dir_Cyd)

                End With


            'Save project file
            '-----------------
            Case "save_quaridor"
                If GEN_Info.IsReadOnly Then Exit Sub

                With frmGEN_Main.dlgCommonDialogSave

                    'que l'on ait un fichier en .cyd ou .cydx, on veut enregistrer en .cydx
                    .InitialDirectory = GEN_Info.Dir_Cyd
                    ' This normalises the name shown in the dialog: "a.cyd" becomes "a.cydx" and
                    ' "a.txt" becomes "a.txt.cydx". A name shorter than four characters makes
                    ' Substring throw, which lands in traite_erreur.
                    If GEN_Info.NomProjet <> vbNullString Then
                        If GEN_Info.NomProjet.Substring(GEN_Info.NomProjet.Length - 4) = ".cyd" Then
                            GEN_Info.NomProjet = GEN_Info.NomProjet & "x"
                        End If
                        If GEN_Info.NomProjet.Substring(GEN_Info.NomProjet.Length - 5) = ".cydx" Then
                        Else
                            GEN_Info.NomProjet = GEN_Info.NomProjet & ".cydx"
                        End If
                    End If
                    If GEN_Info.NomProjet = vbNullString Then
                        .FileName = "Project_1.cydx"
                    Else
                        infoFile = New IO.DirectoryInfo(GEN_Info.NomProjet)
                        .FileName = infoFile.Name
                        GEN_Info.NomProjetShort = infoFile.Name
                    End If
                    .Filter = "QUARIDOR files (*.cydx)|*.cydx"
                    .FilterIndex = 1
                    .Title = "Save Project"
                    .OverwritePrompt = True
                    If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
                    If Len(.FileName) = 0 Then Exit Sub


                    ' The typed name is normalised the same way after the dialog. The dialog's
                    ' overwrite prompt only checked the typed name, so the user is asked again
                    ' when the real target such as "p.cydx" already exists.
                    GEN_Info.NomProjet = .FileName
                    'que l'on ait un fichier en .cyd ou .cydx, on veut enregistrer en .cydx
                    If GEN_Info.NomProjet.Substring(GEN_Info.NomProjet.Length - 4) = ".cyd" Then
                        GEN_Info.NomProjet = GEN_Info.NomProjet & "x"
                        If File.Exists(GEN_Info.NomProjet) Then
                            Select Case MsgBox("File already exits. Do you want to overwrite?", MsgBoxStyle.YesNoCancel, "File already exist")
                                Case MsgBoxResult.No, MsgBoxResult.Cancel
                                    Exit Sub
                            End Select
                        End If
                    End If
                    If GEN_Info.NomProjet.Substring(GEN_Info.NomProjet.Length - 5) = ".cydx" Then
                    Else
                        GEN_Info.NomProjet = GEN_Info.NomProjet & ".cydx"
                        If File.Exists(GEN_Info.NomProjet) Then
                            Select Case MsgBox("File already exits. Do you want to overwrite?", MsgBoxStyle.YesNoCancel, "File already exist")
                                Case MsgBoxResult.No, MsgBoxResult.Cancel
                                    Exit Sub
                            End Select
                        End If
                    End If
                    ' The short name follows the name saved (.cydx), not the one typed.
                    infoFile = New IO.DirectoryInfo(GEN_Info.NomProjet)
                    GEN_Info.NomProjetShort = infoFile.Name
                    GEN_Info.Dir_Cyd = infoFile.Parent.FullName


                End With

        End Select
        ' Runs for both open and save, persisting Dir_Cyd in the user's Visual Basic settings
        ' store under the application title.
        SaveSetting(My.Application.Info.Title, "Settings_v8", "Dir_Cyd", GEN_Info.Dir_Cyd)
        succes = True

        Exit Sub

traite_erreur:

        If Err.Number <> 32755 And Navigation.Flag_ErrMessageDone = False Then
            Select Case Err.Number
                Case 53 'Dossier inexistant ou fichier non trouve
                    ErrMessage = "Impossible to open/save the file: " & frmGEN_Main.dlgCommonDialogOpen.FileName
                    MsgBox(ErrMessage)
                Case 13 ' mauvais nom de dossier
                    MsgBox("non compatible file format ")
                Case Else
                    ErrMessage = "problem to open/save file: " & " " & frmGEN_Main.dlgCommonDialogOpen.FileName
                    MsgBox(ErrMessage)
            End Select
            Navigation.Flag_ErrMessageDone = True
        End If

    End Sub

    ''' <summary>
    ''' Reads category and version data from the file named in NomProjet. succes is True only for a
    ''' non-empty category from the GEN_Info tag, or for a recognised backup file.
    ''' Flag_ASCII_BackUp_File tells callers which of the two paths was taken.
    ''' </summary>
    Public Sub FindCategorie(ByRef succes As Boolean)
        Dim txt As String
        Dim temp() As String
        Dim file As Short
        Navigation.Flag_ASCII_BackUp_File = False

        succes = False

        'open file.cyd (GAB) to take the description of the data.
        '----------------------------------------------------------
        GEN_Info.FileGetData = GEN_Info.NomProjet

        '1st read balise "GEN_Info"
        balise = "GEN_Info"
        ' GetFile_Balise's outcome is read right after from Navigation.SuccesGetData.
        GetFile_Balise(balise)

        'if file .bin see if it an Ascii file from old version
        '----------------------------------------
        If Navigation.SuccesGetData = False Then

            ' Dir returns an empty string when the file is missing, in which case succes stays
            ' False.
            If Dir(GEN_Info.FileGetData) <> vbNullString Then

                file = FreeFile()
                FileOpen(file, GEN_Info.FileGetData, OpenMode.Input)

                ' In the backup layout, the first field is a marker, followed by three
                ' tab-separated lines: the name, then category and subcategory, then version and
                ' subversion, with the values from index 1 on. A line lacking enough tabs makes
                ' the indexing throw, and this method has no handler for it.
                Input(file, txt)

                If txt = "Quaridor ASCII BackUp" Then
                    Input(file, txt)
                    temp = Split(txt, vbTab)
                    GEN_Info.NomProjetShort = temp(1)

                    ' The folder comes from the current directory, which DialogOpenSave's open
                    ' case sets with ChDir.
                    GEN_Info.Dir_Cyd = CurDir()
                    GEN_Info.NomProjet = GEN_Info.Dir_Cyd & "\" & GEN_Info.NomProjetShort

                    Input(file, txt)
                    temp = Split(txt, vbTab)
                    GEN_Info.Categorie = temp(1)
                    GEN_Info.SousCategorie = temp(2)

                    Input(file, txt)
                    temp = Split(txt, vbTab)
                    GEN_Info.Version = CShort(temp(1))
                    GEN_Info.SousVersion = CShort(temp(2))
                    Navigation.SuccesGetData = True
                    succes = True
                    Navigation.Flag_ASCII_BackUp_File = True
                End If
                ' The file is closed whether or not the marker matched.
                FileClose(file)
            End If

            'if file .cyd trouve = Ok succes
        Else

            ' Categorie is read twice, first under the bare key and then under the prefixed key,
            ' and the prefixed read runs last.
            a = "Categorie"
            GetData_Balise(a, GEN_Info.Categorie)
            a = balise & ".Categorie"
            GetData_Balise(a, GEN_Info.Categorie)
            ' The category "LJU12" (any case) is read as "DAQ".
            If GEN_Info.Categorie = "LJU12" Then GEN_Info.Categorie = "DAQ"


            a = balise & ".SousCategorie"
            GetData_Balise(a, GEN_Info.SousCategorie)

            a = balise & ".Version"
            GetData_Balise(a, GEN_Info.Version)
            a = balise & ".SousVersion"
            GetData_Balise(a, GEN_Info.SousVersion)

            ' An empty category counts as not a project: NomProjet is cleared and succes stays
            ' False.
            If GEN_Info.Categorie = "" Then
                GEN_Info.NomProjet = ""
            Else

                ' Unlike Dir_Report, Dir_Cyd is stored here without a trailing separator.
                GEN_Info.Dir_Cyd = Directory.GetParent(GEN_Info.NomProjet).ToString
                GEN_Info.NomProjetShort = Path.GetFileName(GEN_Info.NomProjet)

                succes = True
            End If

        End If


    End Sub


    ''' <summary>
    ''' Makes every line of each block, from index 1 up (index 0 is skipped), carry the same number
    ''' of tab-separated cells. AsciiNbCols counts tabs, not cells, and is only ever raised from its
    ''' previous value.
    ''' </summary>
    Public Sub GENAscii_Bloc_Size(ByRef loAscii() As Ascii_Param)
        Dim nbLig As Integer
        Dim nbRows As Integer
        Dim LigTmp() As String
        Dim nolig As Integer
        Dim nbcol As Integer
        Dim nocol As Integer

        nbcol = UBound(loAscii)
        For nocol = 1 To nbcol
            With loAscii(nocol)
                ' AsciiNbRows is the number of lines, so the ligne array must already be
                ' allocated.
                .AsciiNbRows = UBound(.ligne) + 1
                nbRows = .AsciiNbRows - 1

                'find nbCols max
                For nolig = 0 To nbRows
                    ' The first pass only finds the largest tab count, because padding cannot
                    ' start until the maximum is known. For lines "a<tab>b" (1 tab) and
                    ' "c<tab>d<tab>e" (2 tabs), AsciiNbCols becomes 2.
                    LigTmp = Split(.ligne(nolig), vbTab)
                    nbLig = UBound(LigTmp)
                    If nbLig > .AsciiNbCols Then
                        .AsciiNbCols = nbLig
                    ElseIf nbLig < 0 Then
                        .ligne(nolig) = StrDup(.AsciiNbCols, vbTab)
                    End If
                Next nolig

                'add the right number of cols if needed
                For nolig = 0 To .AsciiNbRows - 1
                    LigTmp = Split(.ligne(nolig), vbTab)
                    nbLig = UBound(LigTmp)
                    ' Padding adds the missing difference: in that example "a<tab>b" gets 2 - 1 =
                    ' 1 tab appended.
                    If nbLig < .AsciiNbCols Then
                        .ligne(nolig) = .ligne(nolig) & StrDup(.AsciiNbCols - nbLig, vbTab)
                    End If
                Next nolig

            End With
        Next nocol
    End Sub

    ''' <summary>
    ''' Loads the separator, column count and row count stored under the GEN_Ascii_Param tag. When
    ''' the tag is not found, GEN_Ascii_Param keeps its current values.
    ''' </summary>
    Public Sub GENOpen_Ascii_Param()

        'read balise "GEN_Ascii_Param" GET
        '----------------
        balise = "GEN_Ascii_Param"
        GetFile_Balise(balise)

        'if data found
        '-------------
        If Not Navigation.SuccesGetData Then
        Else

            'read data GET
            '-------------
            With GEN_Ascii_Param
                a = balise & _
                         ".AsciiSeparator"
                GetData_Balise(a, .AsciiSeparator)
                a = balise & _
                         ".AsciiNbCols"
                GetData_Balise(a, .AsciiNbCols)
                a = balise & _
                         ".AsciiNbRows"
                GetData_Balise(a, .AsciiNbRows)


            End With

        End If

    End Sub


End Module
