' Manages the application's child forms, starts the program and provides numeric and date helpers,
' all working on shared module state such as Navigation, GEN_Info, the per-index VAR_ arrays and
' the global Indice. Forms are closed or shown again according to the Navigation visibility flags,
' with Navigation.Flag_Initialization raised around each Show. Startup checks the spline DLL,
' loads database locations, reads the project path from the command line, then runs the category
' lookup and selection setup in a fixed order. Option Compare Text makes every = and Select Case
' string test here case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports QUARIDOR.GEN_Constantes
Imports QUARIDOR.GEN_Declarations
Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.GEN_Functions
Imports QUARIDOR.GEN_Selection_FULL
Imports QUARIDOR.GEN_Units
Imports System.Data.OleDb
Imports System.IO

Partial Public Module GEN_Fonctions

    '***************************************************************************************************************
    Public Sub GEN_Efface_Feuilles()
        ' Each form is closed only when its Navigation flag says it is visible, so hidden forms
        ' are left alone. The tests are independent, so one call can close any number of forms, in
        ' the order of the tests.
        With Navigation
            If .Feuille_Visible(FORM_GEN_EDITINFO) Then frmGEN_Infos.Close()

            If .Feuille_Visible(FORM_GEN_ASCII) Then frmGEN_Ascii.Close()

            If .Feuille_Visible(FORM_GEN_FIT_SPLINES) Then
                frmGEN_Fit_Splines.Close()
                frmGEN_Fit_Splines.Actualise_Frames()
            End If

            If .Feuille_Visible(FORM_GEN_FIT_POWER) Then frmGEN_Fit_Power.Close()

            If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then frmGEN_DisplayGraph_XY.Close()

            If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_EditPoints) Then frmGEN_DisplayGraph_EditPoints.Close()

            If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then frmGEN_EditPoints.Close()

            ' This form index is written as the literal 19, not a named constant, and GEN_Focus
            ' matches the same literal, so both places must change together.
            If Navigation.Feuille_Visible(19) Then frmGEN_Table.Close()

            If .Feuille_Visible(FORM_GEN_FIT_MODIFIED_POWER) Then frmGEN_Fit_ModPower.Close()

            If .Feuille_Visible(FORM_GEN_FIT_LOG_X) Then frmGEN_Fit_LogX.Close()

            If .Feuille_Visible(FORM_GEN_FIT_BIEXP) Then frmGEN_Fit_BiExp.Close()

            If .Feuille_Visible(FORM_GEN_FIT_BIEXP_MULTI) Then frmGEN_Fit_BiExp_Multi.Close()

            If .Feuille_Visible(FORM_GEN_FIT_PARABOLE) Then frmGEN_Fit_Parabole.Close()

            If .Feuille_Visible(FORM_GEN_ASCII_PROFILES) Then frmGEN_Ascii_Profils.Close()

            If .Feuille_Visible(FORM_DTB_RECORD) Then frmDTB_Record.Close()

            If .Feuille_Visible(FORM_GEN_FIT_HYPERBOLIC) Then frmGEN_Fit_Hyperbolic.Close()

            If .Feuille_Visible(FORM_GEN_FIT_LOGBETA) Then frmGEN_Fit_LogBeta.Close()

            If .Feuille_Visible(FORM_GEN_FIT_PC_LET) Then frmGEN_Fit_PcLET.Close()

        End With
    End Sub

    '***************************************************************************************************************
    Public Sub GEN_Focus()

        With Navigation
            ' Only the form recorded in Navigation.Feuille_Focus is shown again. In the
            ' single-form cases, a clear visibility flag ends the whole sub without showing
            ' anything. The values 0 and 37 match but do nothing.
            Select Case .Feuille_Focus

                Case 0

                Case FORM_GEN_EDITINFO 'frmGEN_Infos
                    If Not .Feuille_Visible(FORM_GEN_EDITINFO) Then Exit Sub
                    ' Flag_Initialization is set only while Show runs, so code that reads it
                    ' during Show can tell this redisplay from a normal opening. Here it is
                    ' cleared before Activate.
                    Navigation.Flag_Initialization = True
                    frmGEN_Infos.Show()
                    Navigation.Flag_Initialization = False
                    frmGEN_Infos.Activate()

                Case FORM_GEN_ASCII 'frmGEN_Ascii
                    If Not .Feuille_Visible(FORM_GEN_ASCII) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_Ascii.Show()
                    Navigation.Flag_Initialization = False
                    frmGEN_Ascii.Activate()

                Case FORM_GEN_FIT_SPLINES 'frmGEN_Fit_Splines
                    If Not .Feuille_Visible(FORM_GEN_FIT_SPLINES) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_Fit_Splines.Show()
                    Navigation.Flag_Initialization = False
                    frmGEN_Fit_Splines.Activate()

                Case FORM_GEN_FIT_POWER 'frmGEN_Fit_Power
                    If Not .Feuille_Visible(FORM_GEN_FIT_POWER) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_Fit_Power.Show()
                    ' This case activates the form before clearing Flag_Initialization, so
                    ' activation handlers still see the flag set. The LogBeta and PcLET cases do
                    ' the same.
                    frmGEN_Fit_Power.Activate()
                    Navigation.Flag_Initialization = False

                Case FORM_GEN_DISPLAYGRAPH_XY  'frmGEN_DisplayGraph_XY
                    If Not .Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_DisplayGraph_XY.Show()
                    ' notFirstTime is called between Show and the clearing of Flag_Initialization,
                    ' so it runs with the flag still set. The EditPoints graph case follows the
                    ' same order.
                    frmGEN_DisplayGraph_XY.notFirstTime()
                    Navigation.Flag_Initialization = False
                    frmGEN_DisplayGraph_XY.Activate()

                Case FORM_GEN_DISPLAYGRAPH_EditPoints  'frmGEN_DisplayGraph_EditPoints
                    If Not .Feuille_Visible(FORM_GEN_DISPLAYGRAPH_EditPoints) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_DisplayGraph_EditPoints.Show()
                    frmGEN_DisplayGraph_EditPoints.notFirstTime()
                    Navigation.Flag_Initialization = False
                    frmGEN_DisplayGraph_EditPoints.Activate()

                Case FORM_GEN_EDITPOINTS 'frmGEN_EditPoints
                    If Not .Feuille_Visible(FORM_GEN_EDITPOINTS) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_EditPoints.Show()
                    Navigation.Flag_Initialization = False
                    frmGEN_EditPoints.Activate()

                Case 19 'frmGEN_Table
                    If Not .Feuille_Visible(19) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_Table.Show()
                    Navigation.Flag_Initialization = False
                    frmGEN_Table.Activate()

                Case FORM_GEN_FIT_MODIFIED_POWER 'frmGEN_Fit_ModPower
                    If Not .Feuille_Visible(FORM_GEN_FIT_MODIFIED_POWER) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_Fit_ModPower.Show()
                    Navigation.Flag_Initialization = False
                    frmGEN_Fit_ModPower.Activate()

                Case FORM_GEN_FIT_LOG_X 'frmGEN_Fit_LogX
                    If Not .Feuille_Visible(FORM_GEN_FIT_LOG_X) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_Fit_LogX.Show()
                    Navigation.Flag_Initialization = False
                    frmGEN_Fit_LogX.Activate()

                Case FORM_GEN_FIT_BIEXP 'frmGEN_Fit_BiExp
                    If Not .Feuille_Visible(FORM_GEN_FIT_BIEXP) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_Fit_BiExp.Show()
                    Navigation.Flag_Initialization = False
                    frmGEN_Fit_BiExp.Activate()

                Case FORM_GEN_FIT_BOUNDS 'frmGEN_Fit_Bounds
                    If Not .Feuille_Visible(FORM_GEN_FIT_BOUNDS) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_Fit_Bounds.Show()
                    Navigation.Flag_Initialization = False
                    frmGEN_Fit_Bounds.Activate()

                Case FORM_GEN_FIT_BIEXP_MULTI 'frmGEN_Fit_BiExp_Multi
                    If Not .Feuille_Visible(FORM_GEN_FIT_BIEXP_MULTI) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_Fit_BiExp_Multi.Show()
                    Navigation.Flag_Initialization = False
                    frmGEN_Fit_BiExp_Multi.Activate()

                Case FORM_GEN_FIT_PARABOLE 'frmGEN_Fit_Parabole
                    If Not .Feuille_Visible(FORM_GEN_FIT_PARABOLE) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_Fit_Parabole.Show()
                    Navigation.Flag_Initialization = False
                    frmGEN_Fit_Parabole.Activate()

                Case FORM_DTB_HOME 'frmDTB_Home
                    If Not .Feuille_Visible(FORM_DTB_HOME) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmDTB_Home.Show()
                    Navigation.Flag_Initialization = False
                    frmDTB_Home.Activate()

                Case FORM_GEN_ASCII_PROFILES 'frmGEN_Ascii_Profils
                    If Not .Feuille_Visible(FORM_GEN_ASCII_PROFILES) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_Ascii_Profils.Show()
                    Navigation.Flag_Initialization = False
                    frmGEN_Ascii_Profils.Activate()

                Case FORM_DTB_RECORD
                    If Not .Feuille_Visible(FORM_DTB_RECORD) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmDTB_Record.Show()
                    Navigation.Flag_Initialization = False
                    frmDTB_Record.Activate()

                Case 37 'frmSaisieTexte_Picture

                Case FORM_GEN_FIT_SPLINES_MULTI 'frmGEN_Fit_Splines_Multi
                    ' The spline form is shown again first if visible, then the multi-spline form,
                    ' so when both are open the multi form is activated last. Unlike the other
                    ' cases, a hidden form here does not end the sub.
                    If Navigation.Feuille_Visible(FORM_GEN_FIT_SPLINES) Then
                        Navigation.Flag_Initialization = True
                        frmGEN_Fit_Splines.Show()
                        Navigation.Flag_Initialization = False
                        frmGEN_Fit_Splines.Activate()
                    End If

                    If Navigation.Feuille_Visible(FORM_GEN_FIT_SPLINES_MULTI) Then
                        Navigation.Flag_Initialization = True
                        frmGEN_Fit_Splines_Multi.Show()
                        Navigation.Flag_Initialization = False
                        frmGEN_Fit_Splines_Multi.Activate()
                    End If

                Case FORM_GEN_FIT_HYPERBOLIC 'frmGEN_Fit_Hyperbolic
                    If Not .Feuille_Visible(FORM_GEN_FIT_HYPERBOLIC) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_Fit_Hyperbolic.Show()
                    Navigation.Flag_Initialization = False
                    frmGEN_Fit_Hyperbolic.Activate()

                Case FORM_GEN_FIT_LOGBETA 'frmGEN_Fit_LogBeta
                    If Not .Feuille_Visible(FORM_GEN_FIT_LOGBETA) Then Exit Sub
                    Navigation.Flag_Initialization = True
                    frmGEN_Fit_LogBeta.Show()
                    frmGEN_Fit_LogBeta.Activate()
                    Navigation.Flag_Initialization = False

                Case FORM_GEN_FIT_PC_LET 'frmGEN_Fit_PCLET
                    If Not .Feuille_Visible(FORM_GEN_FIT_PC_LET) Then
                        Exit Sub
                    End If
                    Navigation.Flag_Initialization = True
                    frmGEN_Fit_PcLET.Show()
                    frmGEN_Fit_PcLET.Activate()
                    Navigation.Flag_Initialization = False

            End Select

        End With
    End Sub

    '***************************************************************************************************************
    Public Sub GEN_Gestion_Clavier(ByRef n_keycode As Short, ByRef n_shift As Short)

        ' Masking with 7 keeps only the three modifier bits: per the case comments, 1 is SHIFT, 2
        ' is CTRL and 4 is ALT. For example, n_shift = 11 gives 11 And 7 = 3 and shows the SHIFT
        ' and CTRL message. A single modifier or no modifier falls through with no action.
        Select Case n_shift And 7
                'SHIFT pressed
            Case 1

                'CTRL pressed
            Case 2

                'ALT pressed
            Case 4

                'both SHIFT and CTRL keys pressed
            Case 3
                MsgBox("you pressed both SHIFT and CTRL keys")

                'both SHIFT and ALT keys pressed
            Case 5
                MsgBox("you pressed both SHIFT and ALT keys")

                'both CTRL and ALT keys pressed
            Case 6
                MsgBox("you pressed both CTRL and ALT keys")

                'SHIFT, CTRL and ALT keys pressed
            Case 7
                MsgBox("you pressed both SHIFT, CTRL and ALT keys")

        End Select

    End Sub

    '***************************************************************************************************************
    Public Sub GEN_lancement()

        Dim last_letter, Message As String
        Dim Pos As Integer
        Dim Catlg As Boolean
        Dim userDB_Path, defaultDBName As String

        Message$ = "" : last_letter$ = "" : defaultDBName = ""

        ' Until the DLL test, every error is ignored and execution continues. The only check comes
        ' just after the DLL test, through Err.Number.
        On Error Resume Next

        ' change the directory to where the mdb's are stored
        ChDrive(My.Application.Info.DirectoryPath)
        ' The current drive and folder move to the executable's folder, so the relative DLL path
        ' below resolves against the application folder.
        ChDir(My.Application.Info.DirectoryPath)

        ' Opening for Input fails when the file does not exist. Under Resume Next that failure
        ' only sets Err.Number, which the check under Err_Splash reads. File number 1 is closed on
        ' both outcomes.
        FileOpen(1, "dll\Splines.dll", OpenMode.Input)

' This label is reached by falling through, never by a jump. It only marks the check of the DLL
' test result.
Err_Splash:
        If Err.Number Then
            Message$ = "problem when testing the existence of DLL's." & vbCrLf
            Message$ = Message$ & "DLL folder must be in the same folder as the application executable file" & vbCrLf
            Message$ = Message$ & "Check that the project extension (.cydx) is associated "
            Message$ = Message$ & "with the executable file located in the program files folder" & vbCrLf
            Message$ = Message$ & vbCrLf & "error number: " & Err.Number & vbCrLf
            Message$ = Message$ & ErrorToString(Err.Number) & vbCrLf
            MsgBox(Message$, MsgBoxStyle.OkOnly)
            FileClose(1)
            Exit Sub
        End If

        ' Once the DLL test passes, file 1 is released. From here any error jumps to
        ' Err_Chargment_GEN instead of being ignored.
        FileClose(1)
        On Error GoTo Err_Chargment_GEN

        ' Try to look for a database in [User]/appdata/TALRIVIK/QUARIDOR/DataBase.cyd
        userDB_Path = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        defaultDBName = Path.Combine(userDB_Path, "TALRIVIK", "QUARIDOR", "DataBase.cyd")

        ' Each location is read from the Settings_v8 section. Without a stored value, folders
        ' default to the user's ApplicationData folder and names default to
        ' TALRIVIK\QUARIDOR\DataBase.cyd beneath it.
        GEN_Info.DTB_current_Dir = GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_current_Dir", userDB_Path)
        GEN_Info.DTB_current_Name = GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_current_Name", defaultDBName)
        GEN_Info.DTB_current_NameShort = GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_current_NameShort", "DataBase.cyd")

        GEN_Info.DTB_network_Dir = GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_network_Dir", userDB_Path)
        GEN_Info.DTB_network_Name = GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_network_Name", defaultDBName)
        GEN_Info.DTB_network_NameShort = GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_network_NameShort", "DataBase.cyd")

        GEN_Info.DTB_local_Dir = GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_local_Dir", userDB_Path)
        GEN_Info.DTB_local_Name = GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_local_Name", defaultDBName)
        GEN_Info.DTB_local_NameShort = GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_local_NameShort", "DataBase.cyd")

        GEN_Info.DTB_customized_Dir = GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_customized_Dir", userDB_Path)
        GEN_Info.DTB_customized_Name = GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_customized_Name", defaultDBName)
        GEN_Info.DTB_customized_NameShort = GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_customized_NameShort", "DataBase.cyd")

        ' The wait cursor is set here, and every exit below resets it to Default, the error
        ' handler included.
        Cursor.Current = Cursors.WaitCursor

        ' Lecture du Nom du projet
        ' ************************
        GEN_Info.NomProjet = Command()

        ' Command() returns the whole argument text as one string. With no argument, startup ends
        ' here, with the database settings already loaded but no project opened.
        If GEN_Info.NomProjet = "" Or GEN_Info.NomProjet.Length = 0 Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' Pos is one less than the length and drives the stripping below. A path ending in d or x,
        ' like the .cyd or .cydx extensions, is kept; otherwise one character is cut from each
        ' end. For "ab.cyd" with its quotes (8 characters), Left(…, 7) drops the closing quote and
        ' Right(…, 6) the opening one, leaving ab.cyd.
        Pos = Len(GEN_Info.NomProjet) - 1
        last_letter$ = Right(GEN_Info.NomProjet, 1)
        If last_letter$ = "d" Or last_letter$ = "D" Or last_letter$ = "x" Or last_letter$ = "X" Then
            GEN_Info.NomProjet = GEN_Info.NomProjet
        Else
            GEN_Info.NomProjet = Left(GEN_Info.NomProjet, Pos)
            Pos = Pos - 1
            GEN_Info.NomProjet = Right(GEN_Info.NomProjet, Pos)
        End If

        ' This second empty test catches input such as two quote characters alone, which the
        ' stripping above reduces to an empty string.
        If GEN_Info.NomProjet = vbNullString Or GEN_Info.NomProjet = "" Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' Recherche de la categorie
        ' *************************
        FindCategorie(Catlg)
        ' FindCategorie fills Catlg by reference. False stops startup before any selection or
        ' project state is initialised.
        If Catlg = False Then
            MsgBox(" file has moved or not a Quaridor file")
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' Defaults load before the main window colour changes and before Select_Open, and
        ' Select_Initialisation runs only after opening. New startup steps must respect this
        ' order.
        GEN_Selection_FULL.Select_ValeursParDefault()
        frmGEN_Main.ChangeBackColorMain()
        Select_Open()

        Select_Initialisation()

        ' Get the folder holding the file
        Dim fileInfo As New DirectoryInfo(GEN_Info.NomProjet)

        ' DirectoryInfo is built on the project file path, so Parent is the folder that holds the
        ' file: folder\a.cyd gives folder. Dir_Cyd is set only after Select_Open and
        ' Select_Initialisation, so those calls still see its earlier value.
        GEN_Info.Dir_Cyd = fileInfo.Parent.FullName
        Cursor.Current = Cursors.Default

        Exit Sub

Err_Chargment_GEN:
        ' Any error after the DLL check lands here. The cursor is reset before the message box,
        ' then the error number and text are reported and startup ends.
        Cursor.Current = Cursors.Default

        If Err.Number Then
            Message$ = "problem when executing the MAIN program" & vbCrLf & vbCrLf
            Message$ = Message$ & "error number: " & Err.Number & vbCrLf & vbCrLf
            Message$ = Message$ & ErrorToString(Err.Number) & vbCrLf & vbCrLf
            MsgBox(Message$, MsgBoxStyle.OkOnly)
            FileClose(1)
            Exit Sub
        End If

    End Sub

    '***************************************************************************************************************
    Public Sub GEN_Nettoyage_Ecran_Perm()
        Dim k As Integer

        ' Categories outside both lists hide nothing, but Select_Moteur below still runs for every
        ' category.
        Select Case GEN_Info.Categorie
            Case "Two Phase Flow", "permeability", "Purcell"
                'désactivation de Edites Points
                For k% = 1 To GEN_IndexMax
                    ' Every index from 1 to GEN_IndexMax is hidden, so these arrays must reach
                    ' index GEN_IndexMax.
                    VAR_DisplayGraph_EditPoints(k).Visible = False
                    VAR_DisplayGraph_XY(k).Visible = False
                Next k%
            Case "DAQ", "Cuttings", "PDOS", "darcypress"
                'désactivation de Edites Points
                For k% = 1 To GEN_IndexMax
                    VAR_DisplayGraph_EditPoints(k).Visible = False
                    VAR_DisplayGraph_XY(k).Visible = False
                    ' This second group also hides each index's LED display.
                    VAR_DisplayLED(k).Visible = False
                Next k%
        End Select

        Select_Moteur()

    End Sub

    '***************************************************************************************************************
    Public Sub GEN_Set_Date_Tzero_Actualise(ByRef SetT0 As Boolean)

        ' When SetT0 is True, the time origin becomes the current time. SystemTime_SI() divided by
        ' 24 and by 3600 turns seconds into days, the unit of an OLE Automation date, so 86400
        ' seconds gives 1.0.
        Dim k As Integer

        '______________________________________________
        If SetT0 Then GEN_Info.Date_Temps_Zero = Date.FromOADate(SystemTime_SI() / 24 / 3600)
        '_______________________________________________

        For k = 1 To GEN_IndexMax
            With VAR_InfoGraph_XY(k)
                'sauvegarde de l'indice
                'avant appel UnitShift
                Indice = k

                '______________________________________________
                If .UnitX = "date" Then
                    ' Only axes whose unit is date get a new shift. X is handled before the Y
                    ' test, so both axes of a series update in one pass.
                    .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, k)
                End If
                '_______________________________________________

                If .UnitY = "date" Then
                    ' When neither Y nor X is a date, the GoTo skips the redraw. If X alone is a
                    ' date, control falls through to the refresh. For example, UnitX = date and
                    ' UnitY = s recomputes only UnitXshift, then redraws the graph if it is
                    ' visible.
                    .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, k)
                ElseIf .UnitX <> "date" Then
                    GoTo Suite_k
                End If

                If VAR_DisplayGraph_XY(k).Visible Then
                    frmVAR_Graph_XY(k).Actualise_Graph(False)
                End If

            End With
Suite_k:
        Next k

    End Sub

    '***************************************************************************************************************
    Public Function GEN_Smaller_Version(ByRef Maj As Short, ByRef Min As Short, ByRef Rev As Short) As Boolean
        ' Parts compare in turn: major first, minor only on equal majors, revision only on equal
        ' minors. The result is True only when GEN_Info is strictly older. With GEN_Info at 3.2.5,
        ' the arguments 3, 3, 0 return True on the minor part, and 3, 2, 5 return False because
        ' equal is not smaller.
        GEN_Smaller_Version = False

        With GEN_Info
            If .Version < Maj Then
                GEN_Smaller_Version = True
            ElseIf .Version = Maj Then
                If .SousVersion < Min Then
                    GEN_Smaller_Version = True
                ElseIf .SousVersion = Min Then
                    If .Revision < Rev Then GEN_Smaller_Version = True
                End If
            End If

        End With

    End Function

    '***************************************************************************************************************
    Public Sub GEN_SOR_Band_Matrix(ByRef Vec_X() As Double, ByRef Vec_b() As Double, ByRef Mat_A(,) As Double, ByRef Delta As Double, ByRef Norme_Vec As Double, ByRef Omega As Double, ByRef n As Integer, ByRef M As Integer, Optional ByRef term_non_diag As Double = 0)

        ' Performs one successive over-relaxation sweep on a banded system stored by diagonals.
        ' Mat_A(i, M + 1) is the diagonal of row i, and column M + 1 + d holds the coefficient of
        ' Vec_X(i + d), for d from -M to M.
        Dim i, d, k, Deb, Fin As Integer
        Dim Term_non_nul As Double

        Delta = 0
        Norme_Vec = 0

        ' Rows update in order and in place, so the d < 0 terms below use values from this sweep
        ' and the d > 0 terms use the previous ones, as in Gauss-Seidel.
        For i = 1 To n

            ' The previous value is kept for the relaxation blend and for the change added to
            ' Delta.
            Term_non_nul = Vec_X(i)
            ' This is plain Double division, so a zero diagonal gives infinity or NaN instead of
            ' raising an error.
            Vec_X(i) = Vec_b(i) / Mat_A(i, M + 1)

            ' The limits keep i + d within 1 to n. For n = 10 and M = 2: row 1 uses d from 0 to 2,
            ' row 2 from -1 to 2, rows 3 to 8 from -2 to 2, row 9 from -2 to 1 and row 10 from -2
            ' to 0. The first branch keeps Fin = M, which stays within n for its rows only when n
            ' >= 2M.
            If i <= M Then
                Deb = 1 - i
                Fin = M
            ElseIf i >= M + 1 And i < n - M + 1 Then
                Deb = -M
                Fin = M
            ElseIf i >= n - M + 1 Then
                Deb = -M
                Fin = n - i
            End If

            For d = Deb To -1
                Vec_X(i) = Vec_X(i) - ((Mat_A(i, M + 1 + d) * Vec_X(i + d)) / Mat_A(i, M + 1))
            Next d

            For d = 1 To Fin
                Vec_X(i) = Vec_X(i) - ((Mat_A(i, M + 1 + d) * Vec_X(i + d)) / Mat_A(i, M + 1))
            Next d

            ' Omega weights the new value against the old: 1 gives plain Gauss-Seidel, above 1
            ' over-relaxes, below 1 under-relaxes, and 0 leaves Vec_X unchanged.
            Vec_X(i) = (1 - Omega) * Term_non_nul + Omega * Vec_X(i)

            ' Delta totals the absolute changes and Norme_Vec the absolute new values. Both are
            ' reset at entry, so the caller can compare them after each sweep to decide when to
            ' stop.
            Delta = Delta + Math.Abs(Vec_X(i) - Term_non_nul)
            Norme_Vec = Norme_Vec + Math.Abs(Vec_X(i))

        Next i

    End Sub

    '***************************************************************************************************************
    Public Sub GEN_Tzero_Date(ByRef FormatDate As String)

        Dim k, k2 As Integer
        Dim D_Shift, Min_T0 As Double
        Dim Flag_t0_Actualise As Boolean
        Dim IndiceTemp As Integer

        ' The loops below overwrite the global Indice, which is restored at the end so callers
        ' keep their current index.
        IndiceTemp = Indice
        Flag_t0_Actualise = False
        ' Min_T0 starts at the current time origin, in OLE date days. A value of 0 means no origin
        ' yet, and the first date series then supplies one.
        Min_T0 = GEN_Info.Date_Temps_Zero.ToOADate

        For k = 1 To GEN_IndexMax
            Indice = k
            If VAR_DataPoints(Indice).UnitX = "date" Then
                ' Shifts compare by absolute value, so the smallest non-zero magnitude among date
                ' series wins, and Date_Temps_Zero follows Min_T0 each time it changes. For
                ' example, with no prior origin, shifts of -102 then -100 give Min_T0 = 102, then
                ' 100.
                If Min_T0 = 0 Then
                    Min_T0 = Math.Abs(VAR_DataPoints(Indice).UnitXshift)
                    GEN_Info.Date_Temps_Zero = Date.FromOADate(Min_T0)
                    Flag_t0_Actualise = True
                Else
                    If VAR_DataPoints(Indice).UnitXshift <> 0 _
                      And Math.Abs(VAR_DataPoints(Indice).UnitXshift) < Min_T0 Then

                        Min_T0 = Math.Abs(VAR_DataPoints(Indice).UnitXshift)
                        GEN_Info.Date_Temps_Zero = _
                          Date.FromOADate(Min_T0)
                        Flag_t0_Actualise = True
                    End If
                End If
            End If
        Next k

        '_____________________________________________________
        If Min_T0 > 0 Then
            ' From here Date_Temps_Zero holds Min_T0, and each date series is rebased: its shift
            ' becomes -Min_T0 and the difference, scaled by UnitXFactor, is added to its X values.
            ' With Min_T0 = 100, a shift of -102 and a factor of 86400, D_Shift = (102 - 100) *
            ' 86400 = 172800 is added to every X point.
            For k = 1 To GEN_IndexMax
                Indice = k
                If VAR_DataPoints(k).UnitX = "date" Then
                    D_Shift = 0
                    ' A series with a zero or negative factor, or already at -Min_T0, keeps both
                    ' its shift and its data.
                    If VAR_DataPoints(k).UnitXFactor > 0 And VAR_DataPoints(k).UnitXshift <> -Min_T0 Then
                        'idée --- 29/02/2020 --- tous les timeshift sont < 0 ---
                        D_Shift = (Math.Abs(VAR_DataPoints(k).UnitXshift) - Math.Abs(GEN_Info.Date_Temps_Zero.ToOADate)) * VAR_DataPoints(k).UnitXFactor
                        VAR_DataPoints(k).UnitXshift = -Min_T0

                    End If
                    ' Only a positive D_Shift moves the data. A series with shift 0 gives D_Shift
                    ' = -Min_T0 * factor, so it receives the new shift but keeps its values.
                    If D_Shift > 0 Then
                        For k2 = 1 To VAR_DataPoints(k).NbPoints
                            VAR_DataPoints(k).Values_SI(1, k2) = VAR_DataPoints(k).Values_SI(1, k2) + D_Shift
                        Next k2
                    End If

                    ' When the origin changed, the X shift in each date series' graph settings is
                    ' recomputed through Shift_Unit, here with 0 as the last argument instead of
                    ' the series index.
                    If Flag_t0_Actualise Then
                        VAR_InfoGraph_XY(k).UnitXshift = Shift_Unit(VAR_InfoGraph_XY(k).UnitX_type, VAR_InfoGraph_XY(k).UnitX, 0)
                    End If
                    '*******************************************************

                End If
            Next k
        End If

        Indice = IndiceTemp

    End Sub

    '***************************************************************************************************************
    Public Function GetTemporyFolderPath() As String
        ' The buffer is filled with MAX_PATH Chr(0) characters for GetTempPath to write into. The
        ' returned size is taken as the path length, so Left drops the unused padding, and a size
        ' of 0 gives an empty string.
        Dim result As String = New String(Chr(0), MAX_PATH)
        Dim size As Integer
        size = GetTempPath(MAX_PATH, result)
        GetTemporyFolderPath = Left(result, size)
    End Function

End Module
