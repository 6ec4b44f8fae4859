' Writes the current project to a rotating pair of autosave files in the temporary folder, and
' writes bi-exponential fit records as tagged lines. GENSave_AutoSave starts a new shared
' SaveStringFile buffer, picks the target file, runs the general, category, fit and flag save
' routines, then writes the buffer to FileAutoSave(1). GENSave_BiExp_Multi and GENSave_BiExpFit
' emit a header line, the caller's tag and then one line per field through loWriteLine, so a
' reader must take them back in the same order. Option Compare Text makes the = and <> string
' tests here case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Module GEN_OpenSave

    ' ### AUTO_SAVE ###
    ''' <summary>
    ''' Save les valeurs possible dans un "autosave"
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GENSave_AutoSave()

        ' Any failure, such as Kill on a file that no longer exists or an error in a save routine,
        ' is skipped and execution goes on with the next statement, so this routine does not raise
        ' to its caller.
        On Error Resume Next

        Dim NameFileAutoSave As String
        Dim Dir_TempoAutoSave As String
        Dim NomProjetAutoSave As String

        ' A new buffer is created before the save routines run, so text from an earlier save
        ' cannot carry over; AutoSaveSavingFile stays True until the file has been written.
        GEN_Defaut.GEN_Info.SaveStringFile = New Text.StringBuilder
        GEN_Defaut.GEN_Info.SaveStringFile.Clear()
        GEN_Defaut.GEN_Info.AutoSaveSavingFile = True

        With GEN_Defaut.GEN_Info

            Dir_TempoAutoSave = GetTemporyFolderPath()

            If .NomProjetShort = vbNullString Or .NomProjetShort = "" Then
                NameFileAutoSave = IO.Path.Combine(Dir_TempoAutoSave, "AutoSave_NewProject")
            Else
                ' ".cydx" is removed before ".cyd"; the other order would leave a stray "x" from a
                ' ".cydx" name.
                NomProjetAutoSave = Replace(.NomProjetShort, ".cydx", "")
                NomProjetAutoSave = Replace(NomProjetAutoSave, ".cyd", "")
                NameFileAutoSave = IO.Path.Combine(Dir_TempoAutoSave, "AutoSave_" & NomProjetAutoSave)
            End If

            ' Si c'est le meme projet, swicher entre 1  & 2
            If Replace(.FileAutoSave(1), Microsoft.VisualBasic.Right(.FileAutoSave(1), 7), "") = NameFileAutoSave Then

                NameFileAutoSave = .FileAutoSave(1)

                If .FileAutoSave(2) = "" Then
                    .FileAutoSave(2) = Replace(NameFileAutoSave, "_1.cydx", "_2.cydx")
                End If

                .FileAutoSave(1) = .FileAutoSave(2)
                .FileAutoSave(2) = NameFileAutoSave
            Else
                ' For a new or different project the old pair is deleted unless AutosaveKeepFile
                ' is set, and the target restarts at the "_1" file.
                If .AutosaveKeepFile = False Then
                    If .FileAutoSave(1) <> "" Then
                        Kill(.FileAutoSave(1))
                    End If
                    If .FileAutoSave(2) <> "" Then
                        Kill(.FileAutoSave(2))
                    End If
                End If
                .FileAutoSave(1) = NameFileAutoSave & "_1.cydx"
                .FileAutoSave(2) = ""
                .Dir_AutoSave = Dir_TempoAutoSave
            End If

        End With

        ' General data is saved first, then the section for the active category, then fits and
        ' flags; a category not listed in the Select adds no section of its own.
        GENSave_Save()

        Select Case GEN_Defaut.GEN_Info.Categorie
            Case "Two Phase Flow"
                TPF_Selection.Select_Save_TPF()
            Case "Curve Fitting"
                TOOLS_Selection.Select_Save_LISS()
            Case "Purcell"
                PUR_Selection.Select_Save_PUR()
            Case "Cuttings"
                CUT_Selection.Select_Save_CUT()
            Case "DAQ"
                DAQ_Selection.Select_Save_DAQ()
            Case "Permeability", "darcypress"
                PERM_Selection.Select_Save_PERM()
            Case "PDOS"
                PDOS_Selection.Select_Save_PDOS()
        End Select

        GENSave_Fit()

        GENSave_FlagOpenSave()

        ' The buffer is written to slot 1 only after all sections are built; after the swap above,
        ' slot 1 holds the older of the two files.
        SavingGEN_Info_SaveStringFile(GEN_Defaut.GEN_Info.FileAutoSave(1),
                                        GEN_Defaut.GEN_Info.SaveStringFile.ToString, "")

        ' The flag is cleared and the status label emptied, and DoEvents lets the form repaint
        ' before returning.
        GEN_Defaut.GEN_Info.AutoSaveSavingFile = False

        CType(frmGEN_Main.sbStatusBar.Items(0),
              ToolStripStatusLabel).Text = ""

        Application.DoEvents()

    End Sub


    '###############  BLOC BI_EXP_MULTI  ############################
    '##############################################################
    Public Sub GENSave_BiExp_Multi(ByRef Biexp_multi As GEN_Definitions.BiExp_Multi_Def, ByRef balise As String)

        Dim n As Short

        ' c is passed as the filler for the second and third arguments of loWriteLine, so it is
        ' cleared first.
        a = Nothing
        b = Nothing
        c = Nothing

        loWriteLine(1, "Var_BiExp_Multi(1)", c, c)

        loWriteLine(1, balise, c, c)
        loWriteLine(1, balise & ".X_F", Biexp_multi.X_F, c)
        loWriteLine(1, balise & ".Y_F", Biexp_multi.Y_F, c)
        loWriteLine(1, balise & ".Yo_F", Biexp_multi.Yo_F, c)
        loWriteLine(1, balise & ".Yo_Initial_F", Biexp_multi.Yo_Initial_F, c)
        loWriteLine(1, balise & ".Yo_Final_F", Biexp_multi.Yo_Final_F, c)
        loWriteLine(1, balise & ".Yinf_F", Biexp_multi.Yinf_F, c)
        loWriteLine(1, balise & ".Yinf_Initial_F", Biexp_multi.Yinf_Initial_F, c)
        loWriteLine(1, balise & ".Yinf_Final_F", Biexp_multi.Yinf_Final_F, c)
        loWriteLine(1, balise & ".Alpha_F", Biexp_multi.Alpha_F, c)
        loWriteLine(1, balise & ".Alpha_Initial_F", Biexp_multi.Alpha_Initial_F, c)
        loWriteLine(1, balise & ".Alpha_Final_F", Biexp_multi.Alpha_Final_F, c)
        loWriteLine(1, balise & ".Tau1_F", Biexp_multi.Tau1_F, c)
        loWriteLine(1, balise & ".Tau1_Initial_F", Biexp_multi.Tau1_Initial_F, c)
        loWriteLine(1, balise & ".Tau1_Final_F", Biexp_multi.Tau1_Final_F, c)
        loWriteLine(1, balise & ".Tau2_F", Biexp_multi.Tau2_F, c)
        loWriteLine(1, balise & ".Tau2_Initial_F", Biexp_multi.Tau2_Initial_F, c)
        loWriteLine(1, balise & ".Tau2_Final_F", Biexp_multi.Tau2_Final_F, c)

        loWriteLine(1, balise & ".Nb_Steps", Biexp_multi.Nb_Steps, c)

        ' When Nb_Steps is zero or less, only the count is saved and no step arrays follow. Each
        ' array is written as a count line followed by its elements from index 1 to Nb_Steps, one
        ' per line; for Nb_Steps = 3 that gives five blocks of three values.
        If Biexp_multi.Nb_Steps > 0 Then

            loWriteLine(1, balise & ".Nb_Yo_SI", Biexp_multi.Nb_Steps, c)
            For n = 1 To Biexp_multi.Nb_Steps           ' Double
                loWriteLine(1, Biexp_multi.Yo_SI(n), c, c)
            Next

            loWriteLine(1, balise & ".Nb_Yinf_SI", Biexp_multi.Nb_Steps, c)
            For n = 1 To Biexp_multi.Nb_Steps           ' Double
                loWriteLine(1, Biexp_multi.Yinf_SI(n), c, c)
            Next

            loWriteLine(1, balise & ".Nb_Alpha_SI", Biexp_multi.Nb_Steps, c)
            For n = 1 To Biexp_multi.Nb_Steps           ' Double
                loWriteLine(1, Biexp_multi.Alpha_SI(n), c, c)
            Next

            loWriteLine(1, balise & ".Nb_Tau1_SI", Biexp_multi.Nb_Steps, c)
            For n = 1 To Biexp_multi.Nb_Steps           ' Double
                loWriteLine(1, Biexp_multi.Tau1_SI(n), c, c)
            Next

            loWriteLine(1, balise & ".Nb_Tau2_SI", Biexp_multi.Nb_Steps, c)
            For n = 1 To Biexp_multi.Nb_Steps           ' Double
                loWriteLine(1, Biexp_multi.Tau2_SI(n), c, c)
            Next

            ' Step boundaries hold one more point than there are steps, so X_Step and Y_Step use
            ' Nb_Steps + 1 entries: 4 lines for 3 steps. Each X_Step line also carries the
            ' matching Y value, and Y_Step is then written again on its own.
            loWriteLine(1, balise & ".X_Step", Biexp_multi.Nb_Steps + 1, c)
            For n = 1 To Biexp_multi.Nb_Steps + 1        ' Double
                loWriteLine(1, Biexp_multi.X_Step(n), Biexp_multi.Y_Step(n), c)
            Next

            loWriteLine(1, balise & ".Y_Step", Biexp_multi.Nb_Steps + 1, c)
            For n = 1 To Biexp_multi.Nb_Steps + 1        ' Double
                loWriteLine(1, Biexp_multi.Y_Step(n), c, c)
            Next
        End If

    End Sub


    '###############  BLOC BI_EXP_FIT  ##############################
    '##############################################################
    Public Sub GENSave_BiExpFit(ByRef BIEXPFIT As GEN_Definitions.BiExpFit_Def, ByRef balise As String)

        ' Same layout as GENSave_BiExp_Multi without the step arrays: a header, the tag, then for
        ' each parameter its SI, F, initial and final values in a fixed order.
        a = Nothing
        b = Nothing
        c = Nothing

        loWriteLine(1, "Var_BiExpFit(1)", c, c)

        loWriteLine(1, balise, c, c)
        loWriteLine(1, balise & ".Yo_SI", BIEXPFIT.Yo_SI, c)
        loWriteLine(1, balise & ".Yo_F", BIEXPFIT.Yo_F, c)
        loWriteLine(1, balise & ".Yo_Initial_F", BIEXPFIT.Yo_Initial_F, c)
        loWriteLine(1, balise & ".Yo_Final_F", BIEXPFIT.Yo_Final_F, c)
        loWriteLine(1, balise & ".Yinf_SI", BIEXPFIT.Yinf_SI, c)
        loWriteLine(1, balise & ".Yinf_F", BIEXPFIT.Yinf_F, c)
        loWriteLine(1, balise & ".Yinf_Initial_F", BIEXPFIT.Yinf_Initial_F, c)
        loWriteLine(1, balise & ".Yinf_Final_F", BIEXPFIT.Yinf_Final_F, c)
        loWriteLine(1, balise & ".Alpha_SI", BIEXPFIT.Alpha_SI, c)
        loWriteLine(1, balise & ".Alpha_F", BIEXPFIT.Alpha_F, c)
        loWriteLine(1, balise & ".Alpha_Initial_F", BIEXPFIT.Alpha_Initial_F, c)
        loWriteLine(1, balise & ".Alpha_Final_F", BIEXPFIT.Alpha_Final_F, c)
        loWriteLine(1, balise & ".Tau1_SI", BIEXPFIT.Tau1_SI, c)
        loWriteLine(1, balise & ".Tau1_F", BIEXPFIT.Tau1_F, c)
        loWriteLine(1, balise & ".Tau1_Initial_F", BIEXPFIT.Tau1_Initial_F, c)
        loWriteLine(1, balise & ".Tau1_Final_F", BIEXPFIT.Tau1_Final_F, c)
        loWriteLine(1, balise & ".Tau2_SI", BIEXPFIT.Tau2_SI, c)
        loWriteLine(1, balise & ".Tau2_F", BIEXPFIT.Tau2_F, c)
        loWriteLine(1, balise & ".Tau2_Initial_F", BIEXPFIT.Tau2_Initial_F, c)
        loWriteLine(1, balise & ".Tau2_Final_F", BIEXPFIT.Tau2_Final_F, c)

    End Sub

End Module
