' Opens one application window chosen by an integer code and records in the shared Navigation
' state that it is open. GEN_Open_Feuilles maps each FORM_ constant to a form name and calls
' members on that name itself, so each call works on one shared instance per name rather than
' creating a new object. Each branch follows the same order: raise Navigation.Flag_Initialization,
' Show the form, lower the flag, call the form's Actualise_Frames, then set
' Navigation.Feuille_Visible at the same code. The flag and the visibility table are read and
' written by other code through Navigation, so that order is kept in each branch. A runtime error
' anywhere in the dispatch lowers the flag and reports the failing code in a message box instead
' of reaching the caller.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Public Module GEN_Fonctions

    ''' <summary>
    ''' FeuilleNumber must equal one of the FORM_ constants tested below. A value that matches no
    ''' Case leaves the Select without opening anything, showing a message or touching Navigation,
    ''' so the caller gets no sign that the code was unknown. The same value is used as the index
    ''' into Navigation.Feuille_Visible, so it must also be a valid index there; an out-of-range
    ''' value would raise an error only after the form had already been shown, and that error would
    ''' land in L0.
    ''' </summary>
    Public Sub GEN_Open_Feuilles(ByVal FeuilleNumber As Integer)
        ' This handler covers the whole routine. Any error that propagates out of Show,
        ' Actualise_Frames, DAQ_Init_Feuille or the Feuille_Visible assignment jumps to L0.
        ' Execution does not resume in the failing branch, so that branch's remaining steps are
        ' skipped.
        On Error GoTo L0

        ' Cases are tested from top to bottom and only the first match runs, so if two FORM_
        ' constants ever share a value, the later Case can never be reached for that number. All
        ' branches repeat the same five-step sequence with two exceptions: FORM_DAQ_HOME adds one
        ' extra call, and FORM_PERM_TPF_DATAPOINTS chooses between two forms.
        Select Case FeuilleNumber

            Case FORM_PERM_ATAP
                ' Raising the flag before Show lets code that runs synchronously inside Show, such
                ' as the form's Load handling on its first display, tell that it is running as
                ' part of this opening step and not as a later user-driven update.
                Navigation.Flag_Initialization = True
                ' Show is modeless. It returns as soon as the window is displayed, so the
                ' following lines run at once and not when the user closes the window.
                frmATAP_Panel.Show()
                ' The flag is lowered straight after Show, so it is True only while that call
                ' runs. Actualise_Frames below therefore runs with the flag False, and anything it
                ' triggers sees a normal state rather than initialization.
                Navigation.Flag_Initialization = False
                ' Actualise_Frames is called only after Show has returned, so the form's
                ' first-display setup has already run when its frames are refreshed. Moving this
                ' call above Show would make it act on a form that has not yet been displayed.
                frmATAP_Panel.Actualise_Frames()
                ' The code is marked open only after both calls have succeeded. If either raises
                ' an error, L0 is reached first and Feuille_Visible keeps its previous value for
                ' this code, even though the window may already be on screen.
                Navigation.Feuille_Visible(FeuilleNumber) = True

                'CENTRIFUGE decalre in OPenFeuille that you want to open
            Case FORM_PERM_CENTRI_DAQ
                ' Like the panel above, each centrifuge screen has its own code and its own form,
                ' so its Feuille_Visible entry identifies exactly one window.
                Navigation.Flag_Initialization = True
                frmCentri_DAQ_Home.Show()
                Navigation.Flag_Initialization = False
                frmCentri_DAQ_Home.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' This call writes only this code's entry in Feuille_Visible and clears none of the
            ' others. If the previously active window needs to be hidden or marked closed, the
            ' caller or that window's own code has to do it.
            Case FORM_PERM_CENTRI_KR
                Navigation.Flag_Initialization = True
                frmCentri_Kr_Home.Show()
                Navigation.Flag_Initialization = False
                frmCentri_Kr_Home.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True
            ' The Pc advanced and Pc home screens are separate forms with separate codes, so
            ' opening one neither opens nor refreshes the other.
            Case FORM_PERM_CENTRI_PC_ADVANCED
                Navigation.Flag_Initialization = True
                frmCentri_Pc_Advanced.Show()
                Navigation.Flag_Initialization = False
                frmCentri_Pc_Advanced.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True
            Case FORM_PERM_CENTRI_PC_HOME
                Navigation.Flag_Initialization = True
                frmCentri_Pc_Home.Show()
                Navigation.Flag_Initialization = False
                frmCentri_Pc_Home.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True
                'CENTRIFUGE decalre in OPenFeuille that you want to open

                'Dissolution
            Case FORM_DARCY_LOG_DISSOL_CALCULATEVOLUME
                ' The two dissolution screens use the plain sequence. Their entries are distinct
                ' from FORM_DARCY_LOG_HOME's, so opening one of them does not mark the DarcyLog
                ' home screen open.
                Navigation.Flag_Initialization = True
                frmDarcyLog_Calculate_Volume.Show()
                Navigation.Flag_Initialization = False
                frmDarcyLog_Calculate_Volume.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True
            ' Error handling here is the same as for every case: if frmDarcyLog_Dissolution fails
            ' while being shown, control passes to L0 with the flag still raised, and the handler
            ' lowers it.
            Case FORM_DARCY_LOG_DISSOL_DISSOLUTION
                Navigation.Flag_Initialization = True
                frmDarcyLog_Dissolution.Show()
                Navigation.Flag_Initialization = False
                frmDarcyLog_Dissolution.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

          'PERM
            Case FORM_DARCY_LOG_GRAPHTABLE
                ' The graph/table selection screens for DarcyLog, DAQ, PDOS, PERM, PUR, TOOLS_LISS
                ' and TPF are all separate forms with separate codes, so the caller has to pass
                ' the code for the module it is working in.
                Navigation.Flag_Initialization = True
                frmDarcyLog_GraphTable_selection.Show()
                Navigation.Flag_Initialization = False
                frmDarcyLog_GraphTable_selection.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True
            Case FORM_DARCY_LOG_HOME
                Navigation.Flag_Initialization = True
                frmDarcyLog_Home.Show()
                Navigation.Flag_Initialization = False
                frmDarcyLog_Home.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True
            Case FORM_DARCY_LOG_PARAMETERS
                Navigation.Flag_Initialization = True
                frmDarcyLog_Parameters.Show()
                Navigation.Flag_Initialization = False
                frmDarcyLog_Parameters.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True
            Case FORM_DARCY_LOG_RAWDATA
                Navigation.Flag_Initialization = True
                frmDarcyLog_RawData.Show()
                Navigation.Flag_Initialization = False
                frmDarcyLog_RawData.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

                'DAQ
            Case FORM_DAQ_CONFIG
                ' The code name FORM_DAQ_CONFIG does not contain the form name frmDAQ_Config_8.
                ' The link between the two exists only in this Case, so search this Select for the
                ' code when tracing which window a number opens.
                Navigation.Flag_Initialization = True
                frmDAQ_Config_8.Show()
                Navigation.Flag_Initialization = False
                frmDAQ_Config_8.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_DAQ_GRAPHTABLE
                Navigation.Flag_Initialization = True
                frmDAQ_GraphTable_Selection.Show()
                Navigation.Flag_Initialization = False
                frmDAQ_GraphTable_Selection.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_DAQ_HOME
                Navigation.Flag_Initialization = True
                frmDAQ_home.Show()
                Navigation.Flag_Initialization = False
                frmDAQ_home.Actualise_Frames()
                ' FORM_DAQ_HOME is the only branch with a third call. DAQ_Init_Feuille runs after
                ' Actualise_Frames, when the flag is already False, and before the form is marked
                ' visible, so an error inside it leaves this code's Feuille_Visible entry unset.
                frmDAQ_home.DAQ_Init_Feuille()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_DAQ_INFOS
                Navigation.Flag_Initialization = True
                frmDAQ_Infos.Show()
                Navigation.Flag_Initialization = False
                frmDAQ_Infos.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' To add a new screen, add one Case with a new FORM_ constant and the same order of
            ' steps. Until that is done, this routine ignores the new code without any message.
            Case FORM_DISP_HOME
                Navigation.Flag_Initialization = True
                frmDISP_Home.Show()
                Navigation.Flag_Initialization = False
                frmDISP_Home.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_DTB_HOME
                Navigation.Flag_Initialization = True
                frmDTB_Home.Show()
                Navigation.Flag_Initialization = False
                frmDTB_Home.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_DTB_RECORD
                Navigation.Flag_Initialization = True
                frmDTB_Record.Show()
                Navigation.Flag_Initialization = False
                frmDTB_Record.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' Informational windows such as the about screen also go through the flag and the
            ' visibility table, so Feuille_Visible tracks them just like the working screens.
            Case FORM_GEN_ABOUT
                Navigation.Flag_Initialization = True
                frmGEN_About.Show()
                Navigation.Flag_Initialization = False
                frmGEN_About.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' The three ASCII screens, here and in the next two cases, have separate codes and
            ' separate forms, so opening one does not open or refresh the others.
            Case FORM_GEN_ASCII
                Navigation.Flag_Initialization = True
                frmGEN_Ascii.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Ascii.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_ASCII_IMPORT
                Navigation.Flag_Initialization = True
                frmGEN_Ascii_import.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Ascii_import.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_ASCII_PROFILES
                Navigation.Flag_Initialization = True
                frmGEN_Ascii_Profils.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Ascii_Profils.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_DATAOFFSET
                Navigation.Flag_Initialization = True
                frmGEN_DataOffset.Show()
                Navigation.Flag_Initialization = False
                frmGEN_DataOffset.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' FORM_GEN_DISPLAYGRAPH_EditPoints, FORM_GEN_EDITPOINTS and FORM_GEN_GRAPH_EDITPOINTS
            ' are three different codes tied to three different forms, so the caller has to pass
            ' the one that matches the window it wants.
            Case FORM_GEN_DISPLAYGRAPH_EditPoints
                Navigation.Flag_Initialization = True
                frmGEN_DisplayGraph_EditPoints.Show()
                Navigation.Flag_Initialization = False
                frmGEN_DisplayGraph_EditPoints.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' This constant is written in mixed case, unlike its neighbours. VB identifiers are
            ' case-insensitive, so it still refers to the same declared constant however that
            ' declaration spells it.
            Case Form_Gen_DisplayGraph_XY
                Navigation.Flag_Initialization = True
                frmGEN_DisplayGraph_XY.Show()
                Navigation.Flag_Initialization = False
                frmGEN_DisplayGraph_XY.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_EDITPOINTS
                Navigation.Flag_Initialization = True
                frmGEN_EditPoints.Show()
                Navigation.Flag_Initialization = False
                frmGEN_EditPoints.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' From here to FORM_GEN_FIT_SPLINES_MULTI, each fitting screen has its own code. The
            ' _MULTI variants open forms separate from their single counterparts, so each variant
            ' keeps its own Feuille_Visible entry.
            Case FORM_GEN_FIT_BIEXP
                Navigation.Flag_Initialization = True
                frmGEN_Fit_BiExp.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Fit_BiExp.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_FIT_BIEXP_MULTI
                Navigation.Flag_Initialization = True
                frmGEN_Fit_BiExp_Multi.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Fit_BiExp_Multi.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_FIT_BOUNDS
                Navigation.Flag_Initialization = True
                frmGEN_Fit_Bounds.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Fit_Bounds.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_FIT_HYPERBOLIC
                Navigation.Flag_Initialization = True
                frmGEN_Fit_Hyperbolic.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Fit_Hyperbolic.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_FIT_LOGBETA
                Navigation.Flag_Initialization = True
                frmGEN_Fit_LogBeta.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Fit_LogBeta.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' FORM_GEN_FIT_PC_LET opens frmGEN_Fit_PcLET, and FORM_GEN_FIT_MODIFIED_POWER below
            ' opens frmGEN_Fit_ModPower. The constant and form names do not match letter for
            ' letter, so trace by the code.
            Case FORM_GEN_FIT_PC_LET
                Navigation.Flag_Initialization = True
                frmGEN_Fit_PcLET.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Fit_PcLET.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_FIT_LOG_X
                Navigation.Flag_Initialization = True
                frmGEN_Fit_LogX.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Fit_LogX.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_FIT_MODIFIED_POWER
                Navigation.Flag_Initialization = True
                frmGEN_Fit_ModPower.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Fit_ModPower.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_FIT_PARABOLE
                Navigation.Flag_Initialization = True
                frmGEN_Fit_Parabole.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Fit_Parabole.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_FIT_POWER
                Navigation.Flag_Initialization = True
                frmGEN_Fit_Power.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Fit_Power.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_FIT_SPLINES
                Navigation.Flag_Initialization = True
                frmGEN_Fit_Splines.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Fit_Splines.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_FIT_SPLINES_MULTI
                Navigation.Flag_Initialization = True
                frmGEN_Fit_Splines_Multi.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Fit_Splines_Multi.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_FLUID_PROPERTIES
                Navigation.Flag_Initialization = True
                frmGEN_Fluid_Properties.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Fluid_Properties.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_GRAPH_EDITPOINTS
                Navigation.Flag_Initialization = True
                frmGEN_Graph_EditPoints.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Graph_EditPoints.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' FORM_GEN_EDITINFO opens frmGEN_Infos. This is another place where the code name and
            ' the form name differ.
            Case FORM_GEN_EDITINFO
                Navigation.Flag_Initialization = True
                frmGEN_Infos.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Infos.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_GEN_INTERPOL_TABLE
                Navigation.Flag_Initialization = True
                frmGEN_Interpol_Table.Show()
                Navigation.Flag_Initialization = False
                frmGEN_Interpol_Table.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' FORM_PERM_CONFINER_PC_HOME opens frmLabCon_Panel, a form whose name shares no prefix
            ' with its code; this Case is the only link between the two.
            Case FORM_PERM_CONFINER_PC_HOME
                Navigation.Flag_Initialization = True
                frmLabCon_Panel.Show()
                Navigation.Flag_Initialization = False
                frmLabCon_Panel.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' The six PDOS screens that follow each use the plain sequence with their own code and
            ' form.
            Case FORM_PERM_PDOS_DATAPOINTS
                Navigation.Flag_Initialization = True
                frmPDOS_DataPoints.Show()
                Navigation.Flag_Initialization = False
                frmPDOS_DataPoints.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_PDOS_GRAPHTABLE_SELECTION
                Navigation.Flag_Initialization = True
                frmPDOS_GraphTable_Selection.Show()
                Navigation.Flag_Initialization = False
                frmPDOS_GraphTable_Selection.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_PDOS_HOME
                Navigation.Flag_Initialization = True
                frmPDOS_Home.Show()
                Navigation.Flag_Initialization = False
                frmPDOS_Home.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_PDOS_PARAMETERS
                Navigation.Flag_Initialization = True
                frmPDOS_Parameters.Show()
                Navigation.Flag_Initialization = False
                frmPDOS_Parameters.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_PDOS_PRESSURE_EDIT
                Navigation.Flag_Initialization = True
                frmPDOS_Pressure_Edit.Show()
                Navigation.Flag_Initialization = False
                frmPDOS_Pressure_Edit.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_PDOS_RAWDATA
                Navigation.Flag_Initialization = True
                frmPDOS_RawData.Show()
                Navigation.Flag_Initialization = False
                frmPDOS_RawData.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' The _SS and _USS codes, here and in the data point cases below, open distinct forms,
            ' so each has its own entry in Feuille_Visible.
            Case FORM_PERM_SS_CALCUL
                Navigation.Flag_Initialization = True
                frmPERM_Calcul_SS.Show()
                Navigation.Flag_Initialization = False
                frmPERM_Calcul_SS.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_USS_CALCUL
                Navigation.Flag_Initialization = True
                frmPERM_Calcul_USS.Show()
                Navigation.Flag_Initialization = False
                frmPERM_Calcul_USS.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_DARCPRESS_DATAPOINTS
                Navigation.Flag_Initialization = True
                frmPERM_DarcyPress_DataPoints.Show()
                Navigation.Flag_Initialization = False
                frmPERM_DarcyPress_DataPoints.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_DARCPRESS_EXPERIMENT
                Navigation.Flag_Initialization = True
                frmPERM_DarcyPress_Experiment.Show()
                Navigation.Flag_Initialization = False
                frmPERM_DarcyPress_Experiment.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' FORM_PERM_DARCPRESS_COR_POR opens frmPERM_DarcyPress_Volume_Compr, and
            ' FORM_PERM_SS_RESULTS further down opens frmPERM_ErrorBar_SS. In both cases the form
            ' name differs from the code name.
            Case FORM_PERM_DARCPRESS_COR_POR
                Navigation.Flag_Initialization = True
                frmPERM_DarcyPress_Volume_Compr.Show()
                Navigation.Flag_Initialization = False
                frmPERM_DarcyPress_Volume_Compr.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_SS_DATAPOINTS
                Navigation.Flag_Initialization = True
                frmPERM_DataPoints_SS.Show()
                Navigation.Flag_Initialization = False
                frmPERM_DataPoints_SS.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_USS_DATAPOINTS
                Navigation.Flag_Initialization = True
                frmPERM_DataPoints_USS.Show()
                Navigation.Flag_Initialization = False
                frmPERM_DataPoints_USS.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_SS_RESULTS
                Navigation.Flag_Initialization = True
                frmPERM_ErrorBar_SS.Show()
                Navigation.Flag_Initialization = False
                frmPERM_ErrorBar_SS.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_GRAPHTABLE_SELECTION
                Navigation.Flag_Initialization = True
                frmPERM_GraphTable_Selection.Show()
                Navigation.Flag_Initialization = False
                frmPERM_GraphTable_Selection.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_HOME
                Navigation.Flag_Initialization = True
                frmPERM_Home.Show()
                Navigation.Flag_Initialization = False
                frmPERM_Home.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_KLINKENBERG_CORRELATION
                Navigation.Flag_Initialization = True
                frmPERM_Klinkenberg_correlation.Show()
                Navigation.Flag_Initialization = False
                frmPERM_Klinkenberg_correlation.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' FORM_PERM_PARAM_USS has no _SS counterpart in this Select, so passing a code for a
            ' steady-state parameter screen would match nothing and do nothing.
            Case FORM_PERM_PARAM_USS
                Navigation.Flag_Initialization = True
                frmPERM_Parameters_USS.Show()
                Navigation.Flag_Initialization = False
                frmPERM_Parameters_USS.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_PRESSURE_EDIT
                Navigation.Flag_Initialization = True
                frmPERM_Pressure_Edit.Show()
                Navigation.Flag_Initialization = False
                frmPERM_Pressure_Edit.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_SAMPLE_HOME
                Navigation.Flag_Initialization = True
                frmPERM_Sample.Show()
                Navigation.Flag_Initialization = False
                frmPERM_Sample.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_TUBING_CORRECTION_USS
                Navigation.Flag_Initialization = True
                frmPERM_Tubing_Correction_USS.Show()
                Navigation.Flag_Initialization = False
                frmPERM_Tubing_Correction_USS.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' The five PUR screens from here to FORM_PUR_TYPE_OF_CURVE use the plain sequence.
            Case FORM_PUR_GRAPHTABLE_SELECTION
                Navigation.Flag_Initialization = True
                frmPUR_GraphTable_Selection.Show()
                Navigation.Flag_Initialization = False
                frmPUR_GraphTable_Selection.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PUR_HOME
                Navigation.Flag_Initialization = True
                frmPUR_Home.Show()
                Navigation.Flag_Initialization = False
                frmPUR_Home.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PUR_PC
                Navigation.Flag_Initialization = True
                frmPUR_Pc.Show()
                Navigation.Flag_Initialization = False
                frmPUR_Pc.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PUR_PERMEABILITY
                Navigation.Flag_Initialization = True
                frmPUR_Permeability.Show()
                Navigation.Flag_Initialization = False
                frmPUR_Permeability.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PUR_TYPE_OF_CURVE
                Navigation.Flag_Initialization = True
                frmPUR_Type_Of_Curve.Show()
                Navigation.Flag_Initialization = False
                frmPUR_Type_Of_Curve.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' The two RELPERM screens are separate forms with separate codes.
            Case FORM_RELPERM_KRSS_ANALYTICAL
                Navigation.Flag_Initialization = True
                frmRELPERM_KrSS_Analytical.Show()
                Navigation.Flag_Initialization = False
                frmRELPERM_KrSS_Analytical.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_RELPERM_KRUSS_JBN
                Navigation.Flag_Initialization = True
                frmRELPERM_KrUSS_JBN.Show()
                Navigation.Flag_Initialization = False
                frmRELPERM_KrUSS_JBN.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_TOOLS_LISS_GRAPHTABLE_SELECTION
                Navigation.Flag_Initialization = True
                frmTOOLS_LISS_GraphTable_Selection.Show()
                Navigation.Flag_Initialization = False
                frmTOOLS_LISS_GraphTable_Selection.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_TOOLS_LISS_HOME
                Navigation.Flag_Initialization = True
                frmTOOLS_LISS_Home.Show()
                Navigation.Flag_Initialization = False
                frmTOOLS_LISS_Home.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' FORM_TPF_CORRECTION_QVOLUME opens frmTPF_Correction_QVol; the names differ here as
            ' well.
            Case FORM_TPF_CORRECTION_QVOLUME
                Navigation.Flag_Initialization = True
                frmTPF_Correction_QVol.Show()
                Navigation.Flag_Initialization = False
                frmTPF_Correction_QVol.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_PERM_TPF_DATAPOINTS

                ' Option Compare Text at the top of the file makes this comparison
                ' case-insensitive, so "darcycap" or "DARCYCAP" also selects the DarcyCap form.
                ' Any other value, including an empty SousCategorie, opens frmTPF_DataPoints.
                ' Because the value is read at call time, the same code can open a different form
                ' from one call to the next.
                If GEN_Info.SousCategorie = "DarcyCap" Then
                    'modif CAP
                    Navigation.Flag_Initialization = True
                    ' Both branches set the same Feuille_Visible entry. The table therefore
                    ' records that FORM_PERM_TPF_DATAPOINTS is open but not which of the two forms
                    ' was shown, so later code that acts on this entry would have to read
                    ' SousCategorie again to know which window it refers to.
                    frmDarcyCap_DataPoints.Show()
                    Navigation.Flag_Initialization = False
                    frmDarcyCap_DataPoints.Actualise_Frames()
                    Navigation.Feuille_Visible(FeuilleNumber) = True
                Else
                    ' The fallback branch runs the same five steps on frmTPF_DataPoints, so the
                    ' order and error behaviour are identical whichever form is chosen.
                    Navigation.Flag_Initialization = True
                    frmTPF_DataPoints.Show()
                    Navigation.Flag_Initialization = False
                    frmTPF_DataPoints.Actualise_Frames()
                    Navigation.Feuille_Visible(FeuilleNumber) = True
                End If

            ' Debug and experiment screens are dispatched like all the others and have no extra
            ' checks here.
            Case FORM_TPF_DEBUG
                Navigation.Flag_Initialization = True
                frmTPF_Debug.Show()
                Navigation.Flag_Initialization = False
                frmTPF_Debug.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_TPF_Exper_BlocTimes
                Navigation.Flag_Initialization = True
                frmTPF_Exper_BlocTimes.Show()
                Navigation.Flag_Initialization = False
                frmTPF_Exper_BlocTimes.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_TPF_Exper_Type
                Navigation.Flag_Initialization = True
                frmTPF_Exper_Type.Show()
                Navigation.Flag_Initialization = False
                frmTPF_Exper_Type.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_TPF_GRAPHTABLE_SELECTION
                Navigation.Flag_Initialization = True
                frmTPF_GraphTable_Selection.Show()
                Navigation.Flag_Initialization = False
                frmTPF_GraphTable_Selection.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_TPF_HOME
                Navigation.Flag_Initialization = True
                frmTPF_Home.Show()
                Navigation.Flag_Initialization = False
                frmTPF_Home.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_TPF_INTERPOL_OPTIM
                Navigation.Flag_Initialization = True
                frmTPF_Interpol_Optim.Show()
                Navigation.Flag_Initialization = False
                frmTPF_Interpol_Optim.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_TPF_KR_HOME
                Navigation.Flag_Initialization = True
                frmTPF_Kr_Home.Show()
                Navigation.Flag_Initialization = False
                frmTPF_Kr_Home.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' FORM_TPF_NUMERICAL_EXPERT uses the standard sequence; any setup it needs beyond
            ' Actualise_Frames is not done by this routine.
            Case FORM_TPF_NUMERICAL_EXPERT
                Navigation.Flag_Initialization = True
                frmTPF_Numerical_Expert.Show()
                Navigation.Flag_Initialization = False
                frmTPF_Numerical_Expert.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' The FORM_TPF_OPTIM_ codes from here to FORM_TPF_OPTIM_PC each open one form.
            ' FORM_TPF_INTERPOL_OPTIM above is a separate code with its own form.
            Case FORM_TPF_OPTIM_HOME
                Navigation.Flag_Initialization = True
                frmTPF_Optim_Home.Show()
                Navigation.Flag_Initialization = False
                frmTPF_Optim_Home.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_TPF_OPTIM_KR
                Navigation.Flag_Initialization = True
                frmTPF_Optim_Kr.Show()
                Navigation.Flag_Initialization = False
                frmTPF_Optim_Kr.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_TPF_OPTIM_OBJECTIVE
                Navigation.Flag_Initialization = True
                frmTPF_Optim_Objective.Show()
                Navigation.Flag_Initialization = False
                frmTPF_Optim_Objective.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_TPF_OPTIM_PARAM
                Navigation.Flag_Initialization = True
                frmTPF_Optim_Param.Show()
                Navigation.Flag_Initialization = False
                frmTPF_Optim_Param.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_TPF_OPTIM_PC
                Navigation.Flag_Initialization = True
                frmTPF_Optim_Pc.Show()
                Navigation.Flag_Initialization = False
                frmTPF_Optim_Pc.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            Case FORM_TPF_PC_HOME
                Navigation.Flag_Initialization = True
                frmTPF_Pc_Home.Show()
                Navigation.Flag_Initialization = False
                frmTPF_Pc_Home.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' FORM_TPF_SAMPLE_PROPERTIES opens frmTPF_SampleFluids, so the code and form names
            ' differ here too.
            Case FORM_TPF_SAMPLE_PROPERTIES
                Navigation.Flag_Initialization = True
                frmTPF_SampleFluids.Show()
                Navigation.Flag_Initialization = False
                frmTPF_SampleFluids.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

            ' This is the last Case. A number that has not matched any Case by this point leaves
            ' the Select with no effect.
            Case FORM_TPF_SIMULATIONS
                Navigation.Flag_Initialization = True
                frmTPF_Simulation.Show()
                Navigation.Flag_Initialization = False
                frmTPF_Simulation.Actualise_Frames()
                Navigation.Feuille_Visible(FeuilleNumber) = True

        End Select

        ' Exit Sub stops the normal path from running into the handler. Without it, every
        ' successful call would lower the flag again and also show the error message.
        Exit Sub
' This label is reached only through On Error GoTo. The error is not raised again, so the caller
' returns normally and can tell that the form failed to open only by checking Feuille_Visible.
L0:
        ' Lowering the flag here matters when the error came from Show, because the flag was still
        ' True at that point. If it were left raised, later code reading
        ' Navigation.Flag_Initialization would treat ordinary activity as initialization.
        Navigation.Flag_Initialization = False
        ' The message shows only the numeric code. For example, a failure while opening the form
        ' for a code of value 42 ends the text with 42, and that number has to be mapped back to
        ' its FORM_ constant to find the branch.
        MsgBox("Error opeing form " & FeuilleNumber.ToString)
    End Sub

End Module
