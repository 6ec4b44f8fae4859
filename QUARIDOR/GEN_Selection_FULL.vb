' Routes each shared application action (open, save, defaults, initialisation, graph launch,
' calculation engine, menu and dialog callbacks) to the handler for the project's category held in
' GEN_Info.Categorie, and sometimes GEN_Info.SousCategorie. Each routine is a Select Case on those
' shared strings, so the category must be set before any of them runs, and a category with no
' matching Case silently does nothing. Select_Open and Select_Save wrap the category work with
' general steps: general file content first, category content in the middle, fit data and flags
' last. Select_Open also checks the opened file's category against Company.Modules and ends the
' program when the login does not cover it. Option Compare Text makes every string comparison here
' case-insensitive, so "Darcypress" and "darcypress" or "PMD_multi" and "PMD_Multi" select the
' same branch.
Option Compare Text
Imports System.IO
Module GEN_Selection_FULL
    'selects the appropriate function according to the quaridor type (tpf, darcypress, DAQ, Cuttings, Purcell, Curve fitting)
    'full versions contains all!

    Public Const Reader As Boolean = False

    ''' <summary>
    ''' Only the DAQ category imports ASCII data into the grid. Every other listed category, and any
    ''' unlisted one, returns without touching Table.
    ''' </summary>
    Sub Select_Ascii_Import(ByRef Table As DataGridView)

        Select Case GEN_Info.Categorie

            Case "Two Phase Flow"

            Case "Permeability", "darcypress"

            Case "Curve Fitting"

            Case "Purcell"

            Case "Cuttings"

            Case "DAQ"

                Select_Ascii_Import_DAQ(Table)

            Case "PDOS"

        End Select

    End Sub

    Sub Select_Lance_Graph_XY()

        ' Marks the project as modified before any graph is drawn, so the save state reflects the
        ' new graph even if the handler fails.
        Navigation.Modif = True
        ' Normalises a missing sub-category to an empty string before it is compared against
        ' "PMD_multi" below.
        If IsNothing(GEN_Info.SousCategorie) Then GEN_Info.SousCategorie = ""

        Select Case GEN_Info.Categorie
            Case "Two Phase Flow"

                TPF_Lance_Graph_XY()

            Case "Curve Fitting"
                frmTOOLS_LISS_Home.LISS_lance_Graph_XY()

            Case "Purcell"
                frmPUR_Home.PUR_lance_Graph_XY()

            Case "Cuttings"

                frmDarcyLog_Home.CUT_Lance_Graph_XY()

            Case "DAQ"
                If GEN_Info.SousCategorie = "PMD_multi" Then
                    DAQ_Lance_Graph_Multi_XY()
                Else
                    DAQ_Lance_Graph_XY()
                End If
            Case "Permeability", "darcypress"

                PERM_Lance_Graph_XY()

            Case "PDOS"

                frmPDOS_Home.PDOS_Lance_Graph_XY()

            Case "Dispersion"

                DISP_Lance_Graph_XY()

        End Select

    End Sub

    ''' <summary>
    ''' Runs the calculation engine for the current category.
    ''' </summary>
    Sub Select_Moteur()

        Select Case GEN_Info.Categorie
            Case "Two Phase Flow"

                ' For two phase flow, an acquisition-specific engine runs first for the
                ' CentriVinci/CentriDAQ and DarcyCap sub-categories, then TPF_Moteur runs in every
                ' case, including other sub-categories.
                Select Case GEN_Info.SousCategorie
                    Case "CentriVinci", "CentriDAQ"
                        frmCentri_DAQ_Home.CentriDAQ_Moteur()
                    Case "DarcyCap"
                        frmDarcyCap_DAQhome.DarcyCapDAQ_Moteur()
                End Select

                TPF_Moteur()

            Case "Curve Fitting"
                Select_Moteur_LISS()

            Case "Purcell"
                Select_Moteur_PUR()

            Case "Cuttings"
                Select_Moteur_Cut()

            Case "DAQ"
                Select_Moteur_DAQ()
            Case "Permeability", "darcypress"
                Select_Moteur_PERM()

            Case "PDOS"

                Select_Moteur_PDOS()

            Case "Dispersion"

                DISP_Moteur()

        End Select

    End Sub


    ''' <summary>
    ''' Loads a project file and then hands off to the category's open routine. An error anywhere
    ''' jumps to Erreur, which reports it and restores the cursor.
    ''' </summary>
    Sub Select_Open()

        On Error GoTo Erreur

        Dim Msg_Info As String

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Unless an ASCII backup file is being read, the file to read is the project name. With
        ' the backup flag set, FileGetData keeps whatever path the caller stored.
        If Not Navigation.Flag_ASCII_BackUp_File Then GEN_Info.FileGetData = GEN_Info.NomProjet

        ' Reads the general header, which sets Categorie, SousCategorie and Customer that every
        ' check below depends on.
        GENOpen_Open()

        'to keep retro compatibility after renaming some labs
        If GEN_Info.SousCategorie = "PMD_LabCon" Then
            GEN_Info.SousCategorie = "LabCon"
        End If

        'to keep retro compatibility after changing the sice name
        If GEN_Info.SousCategorie = "CentriIPF" Then
            GEN_Info.SousCategorie = "CentriDAQ"
        End If

        'checks for unauthorized files against the modules of the current login
        Msg_Info = "With the current login, you are not autorized to open this type of file. " &
            vbNewLine & "To change login, it is recommended to open a blank project." & vbNewLine & " Quaridor will now close."

        ' Customers matched by the first Case skip every module check. All others go through the
        ' category checks, where a failed check shows Msg_Info and End stops the whole application
        ' at once, without any saving.
        Select Case GEN_Info.Customer
            Case "Melvitia", "TELROMEX", "Obmenia"

            Case Else
                Select Case GEN_Info.Categorie
                    ' Curve fitting and database files open for any login.
                    Case "Curve Fitting", "DataBase"

                    Case "Two Phase Flow", "Purcell", "Permeability"

                        Select Case GEN_Info.SousCategorie

                            Case "CentriVinci", "CentriDAQ", "DarcyCap"

                                ' InStr returns 0 when the text is absent. A match anywhere
                                ' counts, so the sub-category name only has to appear as a
                                ' substring of the module list.
                                If InStr(Company.Modules, GEN_Info.SousCategorie, CompareMethod.Text) <= 0 Then
                                    MsgBox(Msg_Info)
                                    End
                                End If

                            Case "PcCentri", "Centri", "TPF_Centri", "KrPcCentri"

                                'older version
                                If InStr(Company.Modules, "Core Analysis", CompareMethod.Text) > 0 Then
                                    GEN_Info.SousCategorie = "Two Phase Flow"
                                    'newer version
                                ElseIf InStr(Company.Modules, "TPF_Centri", CompareMethod.Text) > 0 Then
                                    GEN_Info.SousCategorie = "TPF_Centri"
                                ElseIf InStr(Company.Modules, "KrPcCentri", CompareMethod.Text) > 0 Then
                                    GEN_Info.SousCategorie = "KrPcCentri"
                                Else
                                    MsgBox(Msg_Info)
                                    End
                                End If

                            Case "RelPerm_SS", "RelPerm_USS"

                                'retro-compatibility, these files where listed as such but this name has never been used

                                If InStr(Company.Modules, "Core Analysis", CompareMethod.Text) > 0 Then
                                    GEN_Info.SousCategorie = "Two Phase Flow"
                                Else
                                    MsgBox(Msg_Info)
                                    End
                                End If

                            Case "Two Phase Flow EOR"

                                'retro-compatibility: to be avoided once the EOR version has been standardized

                                If InStr(Company.Modules, "EOR", CompareMethod.Text) <= 0 Then
                                    MsgBox(Msg_Info)
                                    End
                                End If


                            Case "Two Phase Flow"

                                'checking the actual file info
                                'condition added to avoid infinite loop after open!

                                If InStr(Company.Modules, "TPF_Centri", CompareMethod.Text) > 0 Or
                                    InStr(Company.Modules, "KrPcCentri", CompareMethod.Text) > 0 Then

                                    'opens the file if categorie TPF_flow
                                    TPFOpen_TPF_flow(TPF_flow, "TPF_Flow")

                                    'identify the actual type of experiment doned
                                    If TPF_flow.ExperimentType = "centri" Then
                                        ' A centrifuge experiment is accepted here without the
                                        ' Core Analysis module and goes straight on to the general
                                        ' open steps.
                                        GoTo FinOpen

                                    Else
                                        'check further
                                        If InStr(Company.Modules, "Core Analysis", CompareMethod.Text) <= 0 Then
                                            MsgBox(Msg_Info)
                                            End
                                        End If
                                    End If

                                Else
                                    'checks the company module! not using the file info
                                    If InStr(Company.Modules, "Core Analysis", CompareMethod.Text) <= 0 Then
                                        MsgBox(Msg_Info)
                                        End
                                    End If
                                End If

                            Case Else

                                'requires to have the core analysis module for any 2PF file 
                                If InStr(Company.Modules, "Core Analysis", CompareMethod.Text) <= 0 Then
                                    MsgBox(Msg_Info)
                                    End
                                End If

                        End Select

                    Case "Cuttings", "PDOS", "Darcypress"

                        ' Here the category name, not the sub-category, must appear in the module
                        ' list.
                        If InStr(Company.Modules, GEN_Info.Categorie, CompareMethod.Text) <= 0 Then
                            MsgBox(Msg_Info)
                            End
                        End If

                    Case "DAQ"

                        If InStr(Company.Modules, GEN_Info.SousCategorie, CompareMethod.Text) <= 0 Then
                            MsgBox(Msg_Info)
                            End
                        End If

                    Case "Dispersion"

                        If InStr(Company.Modules, GEN_Info.SousCategorie, CompareMethod.Text) <= 0 Then
                            MsgBox(Msg_Info)
                            End
                        End If

                    ' Any category not listed above is refused for these customers, and the
                    ' program ends.
                    Case Else

                        MsgBox(Msg_Info)
                        End

                End Select

        End Select

FinOpen:

        ' Runs only after the licence checks pass, and before the category open so the flags are
        ' in place when category data is read.
        GENOpen_FlagOpenSave()

        Select Case GEN_Info.Categorie
            Case "Two Phase Flow"

                Select_Open_TPF()

            Case "Curve Fitting"

                Select_Open_LISS()

            Case "Purcell"

                Select_Open_PUR()

            Case "Cuttings"

                Select_Open_CUT()

            Case "DAQ"

                Select_Open_DAQ()

            Case "Permeability", "darcypress"

                Select_Open_PERM()

            Case "PDOS"

                Select_Open_PDOS()

            Case "Dispersion"

                Select_Open_DISP()

        End Select

        ' Fit data is read after the category content, matching the order Select_Save writes it
        ' in.
        GENOpen_Fit()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' Clears the large-file warning flag and the shared tag buffer so the next open starts
        ' fresh. The error path also clears the buffer.
        Navigation.FlagBigFile_Warning = False
        GEN_Info.balise_all = Nothing

        Exit Sub

Erreur:

        ' Err 53 is the VB file-not-found error and 13 is a type mismatch, taken here to mean the
        ' content is not in the expected format.
        If Err.Number = 32755 Then       ' cancel was selected

        Else

            Select Case (Err.Number)
                Case 53
                    MsgBox("impossible to open file: " & GEN_Info.NomProjetShort)
                Case 13
                    MsgBox("file is not a QUARIDOR file ")
                Case Else
                    MsgBox("cannot open file: " & GEN_Info.NomProjetShort)
            End Select

        End If


        GEN_Info.balise_all = Nothing

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Closes VB file number 1 so a read stopped by an error does not leave the file handle
        ' open.
        FileClose(1)

    End Sub


    ''' <summary>
    ''' Resets the acquisition timing on the form that owns the acquisition for the current
    ''' category. Two phase flow does this only for its two DAQ sub-categories.
    ''' </summary>
    Sub Select_Retour_DAQ_Config()

        Navigation.Modif = True

        Select Case GEN_Info.Categorie

            Case "Cuttings", "DAQ", "PDOS", "darcypress"

                If IsNothing(GEN_Info.SousCategorie) Then GEN_Info.SousCategorie = ""

                ' Case-insensitive, so "PMD_multi" from other routines selects the multi form here
                ' too.
                If GEN_Info.SousCategorie = "PMD_Multi" Then
                    frmDAQ_home_multi.DAQ_RAZTemps()
                Else
                    frmDAQ_home.DAQ_RAZTemps()
                End If

            Case "Two Phase Flow"


                Select Case GEN_Info.SousCategorie
                    Case "CentriVinci", "CentriDAQ"
                        frmCentri_DAQ_Home.DAQ_RAZTemps()
                    Case "DarcyCap"
                        frmDarcyCap_DAQhome.DAQ_RAZTemps()
                End Select


        End Select

    End Sub

    Sub Select_Retour_DAQ_EndRecord()

        Navigation.Modif = True

        ' Only "darcypress" is handled here, not "Permeability". For the DAQ category, ending a
        ' record re-runs the DAQ engine instead of calling a dedicated end-of-record routine.
        Select Case GEN_Info.Categorie

            Case "Cuttings"
                Select_Retour_DAQ_EndRecord_CUT()
            Case "DAQ"
                Select_Moteur_DAQ()
            Case "darcypress"
                Select_Retour_DAQ_EndRecord_PERM()
            Case "PDOS"
                Select_Retour_DAQ_EndRecord_PDOS()

            Case "Two Phase Flow"


                ' Within two phase flow, only DarcyCap has an end-of-record step. Other
                ' sub-categories do nothing.
                If GEN_Info.SousCategorie = "DarcyCap" Then
                    Select_Retour_DAQ_EndRecord_DarcyCap()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Only the darcypress category reacts to the start of a record.
    ''' </summary>
    Sub Select_Retour_DAQ_StartRecord()

        Navigation.Modif = True

        Select Case GEN_Info.Categorie

            Case "darcypress"
                Select_Retour_DAQ_StartRecord_PERM()

        End Select

    End Sub


    ''' <summary>
    ''' Curve fitting, Purcell, cuttings and DAQ have no fluid data. Their Cases only mark the
    ''' project as modified.
    ''' </summary>
    Sub Select_Retour_Fluid()

        Navigation.Modif = True

        Select Case GEN_Info.Categorie

            Case "Two Phase Flow"
                Select_Retour_Fluid_TPF()
            Case "Curve Fitting"

            Case "Purcell"

            Case "Cuttings"

            Case "DAQ"

            Case "Permeability", "darcypress"

                Select_Retour_Fluid_PERM()

            Case "PDOS"

                Select_Retour_Fluid_PDOS()

            Case "Dispersion"

                Select_Retour_Fluid_DISP()

        End Select

    End Sub

    Sub Select_Retour_GraphUnload()

        Navigation.Modif = True

        Select Case GEN_Info.Categorie

            Case "Two Phase Flow"

                Select_Retour_GraphUnload_TPF()

            Case "Curve Fitting"

                Select_Retour_GraphUnload_LISS()

            Case "Purcell"

                Select_Retour_GraphUnload_PUR()

            Case "Cuttings"

                Select_Retour_GraphUnload_CUT()

            Case "DAQ"

                Select_Retour_GraphUnload_DAQ()

            Case "Permeability", "darcypress"

                Select_Retour_GraphUnload_PERM()

            Case "PDOS"

                Select_Retour_GraphUnload_PDOS()

            Case "Dispersion"

                Select_Retour_GraphUnload_DISP()

        End Select

    End Sub

    Sub Select_Retour_LEDUnload()

        Navigation.Modif = True

        Select Case GEN_Info.Categorie

            Case "Cuttings"

                Select_Retour_LEDUnload_CUT()

            Case "DAQ"

                Select_Retour_LEDUnload_DAQ()

            Case "PDOS"

                Select_Retour_LEDUnload_PDOS()

            Case "Permeability", "darcypress"

                Select_Retour_LEDUnload_PERM()

            Case "Two Phase Flow"

                If GEN_Info.SousCategorie = "DarcyCap" Then
                    Select_Retour_LEDUnload_DarcyCap()
                End If

        End Select

    End Sub


    ''' <summary>
    ''' Crosshair callbacks exist only for the four categories listed. Others just mark the project
    ''' as modified.
    ''' </summary>
    Sub Select_Retour_Reticule()

        Navigation.Modif = True

        Select Case GEN_Info.Categorie

            Case "Two Phase Flow"

                Select_Retour_Reticule_TPF()

            Case "Curve Fitting"

                Select_Retour_Reticule_LISS()

            Case "Purcell"

                Select_Retour_Reticule_PUR()

            Case "Cuttings"

                Select_Retour_Reticule_CUT()

        End Select

    End Sub

    ''' <summary>
    ''' Builds the whole file in GEN_Info.SaveStringFile, with general part, category part and fit
    ''' data, and writes it in a single call. Database projects use their own save and return early.
    ''' </summary>
    Sub Select_Save()

        On Error GoTo ERR_Save


        'ne pas creer un nomprojet.cyd mis nomprojet.cydx si n'y a pas d'extension cyd ou cydx

        If GEN_Info.Categorie = "DataBase" Then
            DTB_Save()
            Exit Sub
        End If

        ' A fresh builder is created on every save, so no text from an earlier save can leak into
        ' this file.
        GEN_Info.SaveStringFile = New Text.StringBuilder
        GEN_Info.SaveStringFile.Clear()

        ' Case-insensitive check. "core.cyd" becomes "core.cydx", and "core" gets ".cydx" appended
        ' by the next check.
        If GEN_Info.NomProjet.Substring(GEN_Info.NomProjet.Length - 4) = ".cyd" Then

            ' Only the extension changes, not a ".cyd" elsewhere in the path.
            GEN_Info.NomProjet = GEN_Info.NomProjet & "x"

        End If

        If GEN_Info.NomProjet.Substring(GEN_Info.NomProjet.Length - 5) <> ".cydx" Then
            GEN_Info.NomProjet = GEN_Info.NomProjet & ".cydx"
        End If

        ' The general section goes first. Each category routine appends its own section after it,
        ' followed by fit data and open/save flags, in the same order Select_Open reads them back.
        GENSave_Save()

        Select Case GEN_Info.Categorie
            Case "Two Phase Flow"

                Select_Save_TPF()

            Case "Curve Fitting"

                Select_Save_LISS()

            Case "Purcell"

                Select_Save_PUR()

            Case "Cuttings"

                Select_Save_CUT()

            Case "DAQ"

                Select_Save_DAQ()

            Case "Permeability", "darcypress"

                Select_Save_PERM()

            Case "PDOS"

                Select_Save_PDOS()

            Case "Dispersion"

                Select_Save_DISP()

        End Select

        GENSave_Fit()
        GENSave_FlagOpenSave()

        'saving file
        SavingGEN_Info_SaveStringFile(GEN_Info.NomProjet, GEN_Info.SaveStringFile.ToString, "")
        GEN_Info.SaveStringFile.Clear()

        'Saving in DB!
        If GEN_Info.DTB_Activated = True Then GENRecord_DataBase()

        ' The window title shows the sub-category only when one is set.
        If GEN_Info.SousCategorie = "" Then
            frmGEN_Main.Text = GEN_Info.NomProjet
        Else
            frmGEN_Main.Text = GEN_Info.SousCategorie & " - " & GEN_Info.NomProjet
        End If

        ' The modified flag is cleared only on this success path. After an error the project stays
        ' marked as modified.
        Navigation.Modif = False

        With GEN_Info
            ' VB.Timer counts seconds since midnight (0 to 86399). If the next autosave time would
            ' pass midnight, the stored time is moved back one day. For example, 86000 with a 600
            ' s interval becomes -400, and -400 + 600 = 200 lines up with Timer 200 s after
            ' midnight.
            .AutoSaveLastSave = VB.Timer
            If (.AutoSaveLastSave + .AutoSaveInterval_SI > 86399) Then .AutoSaveLastSave -= 86400
        End With

        frmGEN_Main.sbStatusBar.Items(0).Text = ""
        System.Windows.Forms.Application.DoEvents()

        Exit Sub

ERR_Save:

        ' Cancel is ignored. Once Flag_ErrMessageDone is set, later save errors show no message,
        ' because it is not reset in this routine.
        If Err.Number <> 32755 And Not Navigation.Flag_ErrMessageDone Then ' cancel was selected

            Select Case (Err.Number)
                Case 53
                    MsgBox("error saving file: " & GEN_Info.NomProjetShort)
                Case 13
                    MsgBox("file is not a QUARIDOR file ")
                Case Else
                    MsgBox("error saving file: " & GEN_Info.NomProjetShort)
            End Select
            Navigation.Flag_ErrMessageDone = True

        End If
        ' The status bar is cleared on both the success and the error path, and DoEvents repaints
        ' it straight away.
        frmGEN_Main.sbStatusBar.Items(0).Text = ""
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Writes an ASCII export for two phase flow, Purcell, cuttings and permeability. Curve
    ''' fitting, DAQ and PDOS match a Case but export nothing.
    ''' </summary>
    Sub Select_Save_Ascii()

        Select Case GEN_Info.Categorie

            Case "Two Phase Flow"

                Select_SaveAscii_TPF()

            Case "Curve Fitting"

            Case "Purcell"

                Select_SaveAscii_PUR()

            Case "Cuttings"

                Select_SaveAscii_CUT()

            Case "DAQ"

            Case "Permeability", "darcypress"

                Select_SaveAscii_PERM()

            Case "PDOS"

        End Select

    End Sub


    Sub Select_ValeursParDefault()

        ' The general reset runs first, so each category's defaults are written on top of a
        ' cleared state and are not overwritten by it.
        Remise_A_Zero()

        Select Case GEN_Info.Categorie

            Case "Two Phase Flow"

                Select_ValeursParDefault_TPF()

            Case "Curve Fitting"

                Select_ValeursParDefault_LISS()

            Case "Purcell"

                Select_ValeursParDefault_PUR()

            Case "Cuttings"

                Select_ValeursParDefault_CUT()

            Case "Dispersion"

                Select_ValeursParDefault_DISP()

            Case "Permeability", "darcypress"

                Select_ValeursParDefault_PERM()

            Case "DataBase"

                Select_ValeursParDefault_DTB()

            Case "Map"

                Select_ValeursParDefault_MAP()

            Case "DAQ"

                Select_ValeursParDefault_DAQ()

            Case "RS232"

                Select_ValeursParDefault_RS232()

            Case "PDOS"

                Select_ValeursParDefault_PDOS()

        End Select

    End Sub

    ''' <summary>
    ''' Clears the open forms, enables Edit and Format, and disables page setup and printing before
    ''' the category sets up its own screens.
    ''' </summary>
    Sub Select_Initialisation()

        GEN_Efface_Feuilles()

        frmGEN_Main.mnuEdit.Enabled = True
        frmGEN_Main.mnuFormat.Enabled = True
        With frmGEN_Main
            .mnuFilePageSetup.Enabled = False
            .mnuFilePrint.Enabled = False
        End With

        Select Case GEN_Info.Categorie

            Case "Permeability", "darcypress"

                Select_Initialisation_PERM()

            Case "Two Phase Flow"

                Select_Initialisation_TPF()

            Case "Curve Fitting"

                Select_Initialisation_LISS()

            Case "Map"

                Select_Initialisation_MAP()

            Case "DAQ"

                Select_Initialisation_DAQ()

            ' RS232 is matched but needs no category setup. It still reaches the main timer below.
            Case "RS232"


            Case "Purcell"

                Select_Initialisation_PUR()

            Case "Cuttings"

                Select_Initialisation_CUT()

            Case "Dispersion"

                Select_Initialisation_DISP()

            Case "DataBase"

                Select_Initialisation_DTB()

            Case "PDOS"

                Select_Initialisation_PDOS()


        End Select

        ' The main timer starts last, after the category's forms and data are in place.
        frmGEN_Main.EnableTimerMain()

    End Sub

    Sub Select_MnuDisplayGraph()

        Select Case GEN_Info.Categorie

            Case "Two Phase Flow"

                Select_MnuDisplayGraph_TPF()

            Case "Permeability", "darcypress"

                Select_MnuDisplayGraph_PERM()

            Case "Curve Fitting"

                Select_MnuDisplayGraph_LISS()

            Case "Purcell"

                Select_MnuDisplayGraph_PUR()

            Case "Cuttings"

                Select_MnuDisplayGraph_CUT()

            Case "DAQ"

                Select_MnuDisplayGraph_DAQ()

            Case "PDOS"

                Select_MnuDisplayGraph_PDOS()

            Case "Dispersion"

                Select_MnuDisplayGraph_DISP()

        End Select

    End Sub

    Sub Select_DisplayGraph()

        ' An index of zero returns at once, before VAR_DisplayGraph_XY is indexed or any category
        ' handler runs.
        If Indice = 0 Then Exit Sub
        With VAR_DisplayGraph_XY(Indice)

            ' Curve fitting, cuttings and dispersion have no graph display routine and fall
            ' through with no action.
            Select Case GEN_Info.Categorie

                Case "Two Phase Flow"
                    Select_DisplayGraph_TPF()
                Case "Purcell"
                    Select_DisplayGraph_PUR()
                Case "DAQ"
                    Select_DisplayGraph_DAQ()
                Case "PDOS"
                    Select_DisplayGraph_PDOS()
                Case "Permeability", "darcypress"
                    Select_DisplayGraph_PERM()
            End Select

        End With

    End Sub

    ''' <summary>
    ''' Optimisation exists only for two phase flow. Every other category falls into the empty Case
    ''' Else.
    ''' </summary>
    Sub Select_MnuOptimization()

        Select Case GEN_Info.Categorie

            Case "Two Phase Flow"
                Select_MnuOptimization_TPF()
            Case Else

        End Select

    End Sub

    Sub Select_MnuNumerical()

        Select Case GEN_Info.Categorie

            Case "Two Phase Flow"
                Select_MnuNumerical_TPF()
            Case "Cuttings"
                Select_MnuNumerical_CUT()
            Case "PDOS"
                Select_MnuNumerical_PDOS()
            Case "Permeability", "darcypress"
                Select_MnuNumerical_PERM()

        End Select

    End Sub

End Module
