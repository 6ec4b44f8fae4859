' Reads and writes the dispersion model's settings, the shared fluid and the per-index graph and
' fit blocks of a project file that this module handles as file number 1, using named entries.
' DISPSave_Save writes the DISP record and the fluid, then for each index from 1 to GEN_IndexMax
' clears every GEN_FlagOpenSave flag and sets a flag only for a block it actually writes.
' DISPOpen_Open reads the DISP record and the fluid, then reads a block only where its flag is
' True, so a load depends on those flags matching what was written. Entry names are a prefix held
' in balise followed by a field name, and the save and open sides must build the same names.
' Option Compare Text makes string comparisons in this file, including the Select Case on
' Analytical_Type, ignore case.
Option Compare Text

Module DISP_OpenSave
    ''' <summary>
    ''' Loop counter shared at module level, used by the index loop in DISPSave_Save; DISPOpen_Open
    ''' uses its own local Rep instead.
    ''' </summary>
    Dim I As Integer
    ''' <summary>
    ''' Current entry-name prefix: "DISP_DISP" for the model record, or a per-index block name such
    ''' as "DISP_EditPoints_3" during saving.
    ''' </summary>
    Dim balise As String
    ''' <summary>
    ''' Nom holds the full entry name for each read. It is overwritten before every GetData_Balise
    ''' call, so it carries no state from one read to the next.
    ''' </summary>
    Dim ligne, Nom As String

    ''' <summary>
    ''' Fills the DISP record from the "DISP_DISP" section, one named entry per field, then derives
    ''' reference values that are never stored in the file. If the section cannot be found, DISP is
    ''' left untouched.
    ''' </summary>
    Private Sub DISPOpen_DISP()

        ' Same marker that DISPSave_DISP writes as its first line, so both sides agree on where
        ' the section starts.
        balise = "DISP_DISP"
        Call GetFile_Balise(balise)

        ' Stops before any field is read, so a failed lookup leaves every DISP field, including
        ' Yo, Yfactor, L_ref and t_ref, with its previous value.
        If Navigation.SuccesGetData = False Then : Exit Sub : End If

        With DISP

            ' Names are prefix plus field with no separator. For example, the entry for Dm_SI is
            ' "DISP_DISPDm_SI".
            Nom = balise & "Effluent_Type" : Call GetData_Balise(Nom, .Effluent_Type)
            Nom = balise & "Profiles_Type" : Call GetData_Balise(Nom, .Profiles_Type)

            Nom = balise & "Dm_SI" : Call GetData_Balise(Nom, .Dm_SI)
            Nom = balise & "Dm_F" : Call GetData_Balise(Nom, .Dm_F)
            Nom = balise & "Dm_U" : Call GetData_Balise(Nom, .Dm_U)

            Nom = balise & "Pe_F" : Call GetData_Balise(Nom, .Pe_F)
            Nom = balise & "Re_F" : Call GetData_Balise(Nom, .Re_F)

            Nom = balise & "Cin_Superior_To_Co" : Call GetData_Balise(Nom, .Cin_Superior_To_Co)
            ' Yo and Yfactor are not saved and are derived here instead. They are set only when
            ' the flag is False; when it is True they keep whatever values they already had.
            If .Cin_Superior_To_Co = False Then
                .Yo = 1 : .Yfactor = -1
            End If

            Nom = balise & "Tcor_enabled" : Call GetData_Balise(Nom, .Tcor_enabled)
            Nom = balise & "Tcor_To_SI" : Call GetData_Balise(Nom, .Tcor_To_SI)
            Nom = balise & "Tcor_To_F" : Call GetData_Balise(Nom, .Tcor_To_F)
            Nom = balise & "Tcor_To_U" : Call GetData_Balise(Nom, .Tcor_To_U)
            Nom = balise & "Tcor_a" : Call GetData_Balise(Nom, .Tcor_a)
            Nom = balise & "Tcor_a_F" : Call GetData_Balise(Nom, .Tcor_a_F)
            Nom = balise & "Tcor_b" : Call GetData_Balise(Nom, .Tcor_b)
            Nom = balise & "Tcor_b_F" : Call GetData_Balise(Nom, .Tcor_b_F)

            Nom = balise & "Norm_enabled" : Call GetData_Balise(Nom, .Norm_enabled)
            Nom = balise & "Norm_Ymax_SI" : Call GetData_Balise(Nom, .Norm_Ymax_SI)
            Nom = balise & "Norm_Ymax_F" : Call GetData_Balise(Nom, .Norm_Ymax_F)
            Nom = balise & "Norm_Ymax_U" : Call GetData_Balise(Nom, .Norm_Ymax_U)
            Nom = balise & "Norm_Ymin_SI" : Call GetData_Balise(Nom, .Norm_Ymin_SI)
            Nom = balise & "Norm_Ymin_F" : Call GetData_Balise(Nom, .Norm_Ymin_F)
            Nom = balise & "Norm_Ymin_U" : Call GetData_Balise(Nom, .Norm_Ymin_U)

            Nom = balise & "Norm_enabled_Prof" : Call GetData_Balise(Nom, .Norm_enabled_Prof)
            Nom = balise & "Norm_Ymax_SI_Prof" : Call GetData_Balise(Nom, .Norm_Ymax_SI_Prof)
            Nom = balise & "Norm_Ymax_F_Prof" : Call GetData_Balise(Nom, .Norm_Ymax_F_Prof)
            Nom = balise & "Norm_Ymax_U_Prof" : Call GetData_Balise(Nom, .Norm_Ymax_U_Prof)
            Nom = balise & "Norm_Ymin_SI_Prof" : Call GetData_Balise(Nom, .Norm_Ymin_SI_Prof)
            Nom = balise & "Norm_Ymin_F_Prof" : Call GetData_Balise(Nom, .Norm_Ymin_F_Prof)
            Nom = balise & "Norm_Ymin_U_Prof" : Call GetData_Balise(Nom, .Norm_Ymin_U_Prof)


            Nom = balise & "Measure_Duration_SI_Prof" : Call GetData_Balise(Nom, .Measure_Duration_SI_Prof)
            Nom = balise & "Measure_Duration_F_Prof" : Call GetData_Balise(Nom, .Measure_Duration_F_Prof)
            Nom = balise & "Measure_Duration_U_Prof" : Call GetData_Balise(Nom, .Measure_Duration_U_Prof)
            Nom = balise & "Corr_Time_Prof_Enabled" : Call GetData_Balise(Nom, .Corr_Time_Prof_Enabled)

            '----------------------------------EXPERIMENTAL PROFILES
            Nom = balise & "tExp_is" : Call GetData_Balise(Nom, .tExp_is)

            Nom = balise & "Q_SI" : Call GetData_Balise(Nom, .Q_SI)
            Nom = balise & "Q_F" : Call GetData_Balise(Nom, .Q_F)
            Nom = balise & "Q_U" : Call GetData_Balise(Nom, .Q_U)

            ' Each optimisable parameter is read as five sub-entries. SI, the working value, is
            ' then reset to the stored initial value, because SI itself is never written to the
            ' file; reopening a project always starts a fit from Initial_SI.
            Call DISPOpen_Parameter_To_Optimize(.Dispersivity, balise & "Dispersivity")
            .Dispersivity.SI = .Dispersivity.Initial_SI
            Call DISPOpen_Parameter_To_Optimize(.H_Koval, balise & "H_Koval") : .H_Koval.SI = .H_Koval.Initial_SI

            Call DISPOpen_Parameter_To_Optimize(.Disp_CS, balise & "Disp_CS") : .Disp_CS.SI = .Disp_CS.Initial_SI
            Call DISPOpen_Parameter_To_Optimize(.K_CS, balise & "k_CS") : .K_CS.SI = .K_CS.Initial_SI
            Call DISPOpen_Parameter_To_Optimize(.frac_CS, balise & "fraC_CS") : .frac_CS.SI = .frac_CS.Initial_SI


            Nom = balise & "beta_Strati" : Call GetData_Balise(Nom, .beta_Strati)
            Nom = balise & "beta_Strati_F" : Call GetData_Balise(Nom, .beta_Strati_F)

            Nom = balise & "nMesh" : Call GetData_Balise(Nom, .nMesh)
            Nom = balise & "nMesh_F" : Call GetData_Balise(Nom, .nMesh_F)

            Nom = balise & "dt" : Call GetData_Balise(Nom, .dt)
            Nom = balise & "dt_F" : Call GetData_Balise(Nom, .dt_F)
            Nom = balise & "tMax_SI" : Call GetData_Balise(Nom, .tMax_SI)
            Nom = balise & "tMax_F" : Call GetData_Balise(Nom, .tMax_F)
            Nom = balise & "tMax_U" : Call GetData_Balise(Nom, .tMax_U)
            Nom = balise & "nPoints_Asked" : Call GetData_Balise(Nom, .nPoints_Asked)

            Nom = balise & "Error_F" : Call GetData_Balise(Nom, .Error_F)


            ' L_ref and t_ref are recomputed rather than read, so Sample must already hold the
            ' current sample's length, section and porosity when this runs.
            .L_ref = Sample.Length_SI
            ' The guard avoids dividing by zero. With Q_SI at zero or below, t_ref keeps its
            ' previous value. Example: a length of 0.1, a section of 0.001 and a porosity of 0.2
            ' give a pore volume of 2e-5; with Q_SI at 1e-8, t_ref is 2000.
            If .Q_SI > 0 Then
                .t_ref = Sample.Length_SI * Sample.Section_SI * Sample.Porosity_SI / .Q_SI
            End If
        End With
    End Sub
    ''' <summary>
    ''' Loads a whole dispersion project: the DISP record, the fluid, then the per-index blocks
    ''' selected by GEN_FlagOpenSave. Any runtime error jumps to label2, which reports the error and
    ''' closes file 1.
    ''' </summary>
    Public Sub DISPOpen_Open()

        On Error GoTo label2
        Call DISPOpen_DISP()

        With Fluid_Gen
            Call GENOpen_Fluid(Fluid_Gen, "Fluid")
        End With

        ' Cleared before the block reads, so the warning state starts fresh for each load.
        Navigation.FlagBigFile_Warning = False

        ' Each index stands for one curve slot. The block names end with the index so they pair
        ' with the names DISPSave_Save built for the same slot, for example "DISP_DataPoints_" & 2
        ' gives "DISP_DataPoints_2".
        For Rep As Integer = 1 To GEN_IndexMax


            ' Reads only the blocks whose flag is True. A slot whose data was empty at save time
            ' keeps its current in-memory contents.
            If GEN_FlagOpenSave.Datapoints(Rep) = True Then Call GENOpen_DataPoints(VAR_DataPoints(Rep), "DISP_DataPoints_" & Rep)
            If GEN_FlagOpenSave.Datapoints_Added(Rep) = True Then Call GENOpen_DataPoints(VAR_DataPoints_Added(Rep), "DISP_DataPoints_Added_" & Rep)
            If GEN_FlagOpenSave.EditPoints(Rep) = True Then Call GENOpen_EditPoints(VAR_EditPoints(Rep), "DISP_EditPoints_" & Rep)

            If GEN_FlagOpenSave.InfoGraph_XY(Rep) = True Then Call GENOpen_InfoGraph(VAR_InfoGraph_XY(Rep), "DISP_InfoGraph_XY_" & Rep)

            If GEN_FlagOpenSave.InfoGraph_EditPoints(Rep) = True Then Call GENOpen_InfoGraph(VAR_InfoGraph_EditPoints(Rep), "DISP_InfoGraph_EditPoints_" & Rep)

            If GEN_FlagOpenSave.InfoProperties(Rep) = True Then Call GENOpen_InfoProperties(VAR_InfoProperties(Rep), "DISP_InfoProperties_" & Rep)

            If GEN_FlagOpenSave.DisplayGraph_EditPoints(Rep) = True Then Call GENOpen_DisplayGraph(VAR_DisplayGraph_EditPoints(Rep), "DISP_DisplayGraph_EditPoints_" & Rep)

            If GEN_FlagOpenSave.DisplayGraph_XY(Rep) = True Then Call GENOpen_DisplayGraph(VAR_DisplayGraph_XY(Rep), "DISP_DisplayGraph_XY_" & Rep)

            If GEN_FlagOpenSave.SplinesFit(Rep) = True Then Call GENOpen_SplinesFit(VAR_splinesfit(Rep), "DISP_SplinesFit_" & Rep)

            ' The linear fit is not read from the file: saving writes only its flag. The edit
            ' points have no values yet (saved without them), so Select_Initialisation_DISP makes
            ' it again once they are rebuilt. Indice must be set to Rep first, because
            ' GEN_CalculFit_Fit works on that shared index.
            If GEN_FlagOpenSave.SplinesFit_Linear(Rep) = True Then
                Indice = Rep
                If VAR_InfoProperties(Indice).Analytical_Type = "linear" Then
                    Call GEN_CalculFit_Fit()
                    ' The wait cursor is set only after the linear fit has been recomputed, and
                    ' only when the slot's type is "linear".
                    Cursor.Current = Cursors.WaitCursor
                End If
            End If

            If GEN_FlagOpenSave.POWERFIT(Rep) = True Then Call GENOpen_PowerFit(VAR_PowerFit(Rep), "DISP_PowerFit_" & Rep)
            If GEN_FlagOpenSave.MODPOWERFIT(Rep) = True Then Call GENOpen_ModPowerFit(VAR_ModPowerFit(Rep), "DISP_ModPowerFit_" & Rep)
            If GEN_FlagOpenSave.LETFIT(Rep) = True Then Call GENOpen_LETFit(VAR_LETFit(Rep), "DISP_LETFit_" & Rep)
            If GEN_FlagOpenSave.LOGXFIT(Rep) = True Then Call GENOpen_LogXFit(VAR_LogXFit(Rep), "DISP_LogXFit_" & Rep)
            If GEN_FlagOpenSave.LogbetaFit(Rep) = True Then Call GENOpen_LogbetaFit(VAR_LogBetaFit(Rep), "DISP_LogbetaFit_" & Rep)
            If GEN_FlagOpenSave.BIEXPFIT(Rep) = True Then Call GENOpen_BiExpFit(VAR_BiExpFit(Rep), "DISP_BiExpFit_" & Rep)
            If GEN_FlagOpenSave.Biexp_multi(Rep) = True Then Call GENOpen_BiExp_Multi(VAR_BiExp_Multi(Rep), "DISP_BiExp_multi_" & Rep)

            If GEN_FlagOpenSave.PARABOLEFIT(Rep) = True Then Call GENOpen_ParaboleFit(VAR_ParaboleFit(Rep), "DISP_paraboleFit_" & Rep)

            If GEN_FlagOpenSave.HyperbolicFit(Rep) = True Then Call GENOpen_HyperbolicFit(VAR_HyperbolicFit(Rep), "DISP_HyperbolicFit_" & Rep)

        Next

        ' Also reached on success, so file 1 is closed on both the normal path and the error path.
        FileClose(1)
        Exit Sub
label2:

        ' Error 32755 gets no message. 53 is the runtime's file-not-found code and 13 its
        ' type-mismatch code, which here is reported as the file not being a project of this
        ' program.
        If Err.Number <> 32755 Then
            Select Case Err.Number
                Case 53 : MsgBox("impossible to open file: " & GEN_Info.NomProjetShort)
                Case 13 : MsgBox("file is not a QUARIDOR file")
                Case Else : MsgBox("cannot open file: " & GEN_Info.NomProjetShort)
            End Select
        End If

        FileClose(1)
    End Sub
    ''' <summary>
    ''' Reads the five sub-entries of one optimisable parameter. Each name is the given prefix, a
    ''' dot and the sub-field, for example "DISP_DISPDispersivity.Initial_SI".
    ''' </summary>
    Private Sub DISPOpen_Parameter_To_Optimize(ByRef Param As Parameter_To_Optimzed, ByRef loBalise As String)
        Nom = loBalise & ".Initial_SI" : Call GetData_Balise(Nom, Param.Initial_SI)
        Nom = loBalise & ".Initial_F" : Call GetData_Balise(Nom, Param.Initial_F)
        Nom = loBalise & ".U" : Call GetData_Balise(Nom, Param.U)
        Nom = loBalise & ".Final_F" : Call GetData_Balise(Nom, Param.Final_F)
        Nom = loBalise & ".Fit" : Call GetData_Balise(Nom, Param.Fit)
    End Sub


    ''' <summary>
    ''' Writes every stored DISP field under the same prefix-plus-field names that DISPOpen_DISP
    ''' reads. Yo, Yfactor, L_ref, t_ref and each parameter's SI are left out because the open side
    ''' derives them.
    ''' </summary>
    Private Sub DISPSave_DISP()

        ' Writes the section marker line before any field, so GetFile_Balise can find the section
        ' when the file is opened.
        balise = "DISP_DISP" : Call loWriteLine(1, balise, ligne, ligne)

        With DISP

            Call loWriteLine(1, balise & "Effluent_Type", .Effluent_Type, ligne)
            Call loWriteLine(1, balise & "Profiles_Type", .Profiles_Type, ligne)

            Call loWriteLine(1, balise & "Dm_SI", .Dm_SI, ligne)
            Call loWriteLine(1, balise & "Dm_F", .Dm_F, ligne)
            Call loWriteLine(1, balise & "Dm_U", .Dm_U, ligne)

            Call loWriteLine(1, balise & "Pe_F", .Pe_F, ligne)
            Call loWriteLine(1, balise & "Re_F", .Re_F, ligne)

            Call loWriteLine(1, balise & "Cin_Superior_To_Co", .Cin_Superior_To_Co, ligne)

            Call loWriteLine(1, balise & "Tcor_enabled", .Tcor_enabled, ligne)
            Call loWriteLine(1, balise & "Tcor_To_SI", .Tcor_To_SI, ligne)
            Call loWriteLine(1, balise & "Tcor_To_F", .Tcor_To_F, ligne)
            Call loWriteLine(1, balise & "Tcor_To_U", .Tcor_To_U, ligne)

            Call loWriteLine(1, balise & "Tcor_a", .Tcor_a, ligne)
            Call loWriteLine(1, balise & "Tcor_a_F", .Tcor_a_F, ligne)

            Call loWriteLine(1, balise & "Tcor_b", .Tcor_b, ligne)
            Call loWriteLine(1, balise & "Tcor_b_F", .Tcor_b_F, ligne)


            Call loWriteLine(1, balise & "Norm_enabled", .Norm_enabled, ligne)
            Call loWriteLine(1, balise & "Norm_Ymax_SI", .Norm_Ymax_SI, ligne)
            Call loWriteLine(1, balise & "Norm_Ymax_F", .Norm_Ymax_F, ligne)
            Call loWriteLine(1, balise & "Norm_Ymax_U", .Norm_Ymax_U, ligne)
            Call loWriteLine(1, balise & "Norm_Ymin_SI", .Norm_Ymin_SI, ligne)
            Call loWriteLine(1, balise & "Norm_Ymin_F", .Norm_Ymin_F, ligne)
            Call loWriteLine(1, balise & "Norm_Ymin_U", .Norm_Ymin_U, ligne)

            Call loWriteLine(1, balise & "Norm_enabled_Prof", .Norm_enabled_Prof, ligne)
            Call loWriteLine(1, balise & "Norm_Ymax_SI_Prof", .Norm_Ymax_SI_Prof, ligne)
            Call loWriteLine(1, balise & "Norm_Ymax_F_Prof", .Norm_Ymax_F_Prof, ligne)
            Call loWriteLine(1, balise & "Norm_Ymax_U_Prof", .Norm_Ymax_U_Prof, ligne)
            Call loWriteLine(1, balise & "Norm_Ymin_SI_Prof", .Norm_Ymin_SI_Prof, ligne)
            Call loWriteLine(1, balise & "Norm_Ymin_F_Prof", .Norm_Ymin_F_Prof, ligne)
            Call loWriteLine(1, balise & "Norm_Ymin_U_Prof", .Norm_Ymin_U_Prof, ligne)


            Call loWriteLine(1, balise & "Measure_Duration_SI_Prof", .Measure_Duration_SI_Prof, ligne)
            Call loWriteLine(1, balise & "Measure_Duration_F_Prof", .Measure_Duration_F_Prof, ligne)
            Call loWriteLine(1, balise & "Measure_Duration_U_Prof", .Measure_Duration_U_Prof, ligne)

            Call loWriteLine(1, balise & "Corr_Time_Prof_Enabled", .Corr_Time_Prof_Enabled, ligne)

            '----------------------------------EXPERIMENTAL PROFILES
            Call loWriteLine(1, balise & "tExp_is", .tExp_is, ligne)

            Call loWriteLine(1, balise & "Q_SI", .Q_SI, ligne)
            Call loWriteLine(1, balise & "Q_F", .Q_F, ligne)
            Call loWriteLine(1, balise & "Q_U", .Q_U, ligne)

            ' Writes the same five sub-entries that DISPOpen_Parameter_To_Optimize reads, under
            ' the prefix plus the parameter name.
            Call DISPSave_Parameter_To_Optimize(.Dispersivity, balise & "Dispersivity")
            Call DISPSave_Parameter_To_Optimize(.H_Koval, balise & "H_Koval")

            Call DISPSave_Parameter_To_Optimize(.Disp_CS, balise & "Disp_CS")
            Call DISPSave_Parameter_To_Optimize(.K_CS, balise & "K_CS")
            Call DISPSave_Parameter_To_Optimize(.frac_CS, balise & "frac_CS")

            Call loWriteLine(1, balise & "beta_Strati", .beta_Strati, ligne)
            Call loWriteLine(1, balise & "beta_Strati_F", .beta_Strati_F, ligne)

            Call loWriteLine(1, balise & "nMesh", .nMesh, ligne)
            Call loWriteLine(1, balise & "nMesh_F", .nMesh_F, ligne)

            Call loWriteLine(1, balise & "dt", .dt, ligne)
            Call loWriteLine(1, balise & "dt_F", .dt_F, ligne)
            Call loWriteLine(1, balise & "tMax_SI", .tMax_SI, ligne)
            Call loWriteLine(1, balise & "tMax_F", .tMax_F, ligne)
            Call loWriteLine(1, balise & "tMax_U", .tMax_U, ligne)
            Call loWriteLine(1, balise & "nPoints_Asked", .nPoints_Asked, ligne)

            Call loWriteLine(1, balise & "Error_F", .Error_F, ligne)
        End With
    End Sub
    ''' <summary>
    ''' Mirror of DISPOpen_Parameter_To_Optimize: the same five sub-fields are written in the same
    ''' order and with the same dotted names.
    ''' </summary>
    Private Sub DISPSave_Parameter_To_Optimize(ByRef Param As Parameter_To_Optimzed, ByRef loBalise As String)
        Call loWriteLine(1, loBalise & ".Initial_SI", Param.Initial_SI, ligne)
        Call loWriteLine(1, loBalise & ".Initial_F", Param.Initial_F, ligne)
        Call loWriteLine(1, loBalise & ".U", Param.U, ligne)
        Call loWriteLine(1, loBalise & ".Final_F", Param.Final_F, ligne)
        Call loWriteLine(1, loBalise & ".Fit", Param.Fit, ligne)
    End Sub
    ''' <summary>
    ''' Saves the DISP record, the fluid and every per-index block that holds meaningful data,
    ''' recording in GEN_FlagOpenSave which blocks were written. On a runtime error it shows a
    ''' message; unlike the open path, it does not close the file.
    ''' </summary>
    Public Sub DISPSave_Save()

        On Error GoTo label2
        ' DISP and the fluid are written first and without any condition; only the per-index
        ' blocks depend on flags.
        Call DISPSave_DISP()
        With Fluid_Gen
            Call GENSave_Fluid(Fluid_Gen, "Fluid")
        End With

        Dim Y As Double

        With GEN_FlagOpenSave

            ' All flags for the slot are cleared first, so a flag left over from an earlier save
            ' or load cannot claim a block that this save does not write.
            For I = 1 To GEN_IndexMax
                .Datapoints(I) = False
                .Datapoints_Added(I) = False
                .EditPoints(I) = False
                .DisplayGraph_EditPoints(I) = False
                .DisplayGraph_XY(I) = False
                .InfoGraph_EditPoints(I) = False
                .InfoProperties(I) = False
                .InfoGraph_XY(I) = False

                .SplinesFit(I) = False
                .SplinesFit_Linear(I) = False
                .POWERFIT(I) = False
                .MODPOWERFIT(I) = False
                .LETFIT(I) = False
                .LOGXFIT(I) = False
                .LogbetaFit(I) = False
                .BIEXPFIT(I) = False
                .Biexp_multi(I) = False
                .PARABOLEFIT(I) = False
                .HyperbolicFit(I) = False

                ' Raw and edit points are saved only for slots 1 to 4, 11, 12, 15 and 16. For
                ' every other slot these three flags stay False, and the open side skips those
                ' blocks.
                Select Case I
                    Case 1 To 4, 11, 12, 15, 16
                        If VAR_DataPoints(I).NbPoints > 0 Then
                            balise = "DISP_DataPoints_" & I
                            .Datapoints(I) = True
                            Call GENSave_DataPoints(VAR_DataPoints(I), balise)
                        End If
                        If VAR_DataPoints_Added(I).NbPoints > 0 Then
                            balise = "DISP_DataPoints_Added_" & I
                            .Datapoints_Added(I) = True
                            Call GENSave_DataPoints(VAR_DataPoints_Added(I), balise)
                        End If
                        If VAR_EditPoints(I).NbPoints > 0 Then
                            balise = "DISP_EditPoints_" & I
                            .EditPoints(I) = True
                            Call GENSave_EditPoints(VAR_EditPoints(I), balise, True)
                        End If
                End Select

                ' The DisplayGraph and InfoGraph blocks are written and flagged together, both
                ' keyed on InfoGraph's GraphDefault. A graph still at its defaults is not stored
                ' at all.
                If VAR_InfoGraph_EditPoints(I).GraphDefault = False Then
                    balise = "DISP_DisplayGraph_EditPoints_" & I
                    .DisplayGraph_EditPoints(I) = True
                    Call GENSave_DisplayGraph(VAR_DisplayGraph_EditPoints(I), balise)
                    balise = "DISP_InfoGraph_EditPoints_" & I
                    .InfoGraph_EditPoints(I) = True
                    Call GENSave_InfoGraph(VAR_InfoGraph_EditPoints(I), balise)
                End If

                ' Same rule for the XY graph: only a graph the user changed from its defaults gets
                ' its two blocks.
                If VAR_InfoGraph_XY(I).GraphDefault = False Then
                    balise = "DISP_DisplayGraph_XY_" & I
                    .DisplayGraph_XY(I) = True
                    Call GENSave_DisplayGraph(VAR_DisplayGraph_XY(I), balise)

                    balise = "DISP_InfoGraph_XY_" & I
                    .InfoGraph_XY(I) = True
                    Call GENSave_InfoGraph(VAR_InfoGraph_XY(I), balise)
                End If

                ' InfoProperties is saved only when its X range is not empty. For example, lower 0
                ' and larger 1 give 1 and the block is written; equal bounds give 0 and it is
                ' skipped.
                Y = (VAR_InfoProperties(I).LargerX_Values_SI - VAR_InfoProperties(I).LowerX_Values_SI)
                If Y > 1.0E-30 Then

                    balise = "DISP_InfoProperties_" & I
                    .InfoProperties(I) = True
                    Call GENSave_InfoProperties(VAR_InfoProperties(I), balise)

                End If


                ' At most one fit block per slot is written, chosen by the slot's analytical type.
                ' Each case writes only if a test value is above 1e-30, taken to mean the fit has
                ' been set.
                Select Case VAR_InfoProperties(I).Analytical_Type
                    Case "linear"
                        If VAR_SplinesFit_Linear(I).NbCoef >= 2 Then
                            balise = "DISP_SplinesFit_Linear_" & I
                            .SplinesFit_Linear(I) = True
                        End If
                    Case "splines"
                        If VAR_splinesfit(I).NbCoef >= 2 Then
                            balise = "DISP_SplinesFit_" & I
                            .SplinesFit(I) = True
                            Call GENSave_SplinesFit(VAR_splinesfit(I), balise)
                        End If
                    Case "power"
                        If VAR_PowerFit(I).YMax_SI > 1.0E-30 Then
                            balise = "DISP_PowerFit_" & I
                            .POWERFIT(I) = True
                            Call GENSave_PowerFit(VAR_PowerFit(I), balise)
                        End If
                    Case "modified Power"
                        If VAR_ModPowerFit(I).YMax_SI > 1.0E-30 Then
                            balise = "DISP_ModPowerFit_" & I
                            .MODPOWERFIT(I) = True
                            Call GENSave_ModPowerFit(VAR_ModPowerFit(I), balise)
                        End If
                    Case "LET", "Kr LET"
                        If VAR_LETFit(I).YMax_SI > 1.0E-30 Then
                            balise = "DISP_LETFit_" & I
                            .LETFIT(I) = True
                            Call GENSave_LETFit(VAR_LETFit(I), balise)
                        End If
                    Case "log(1-X/X)"
                        If VAR_LogXFit(I).a_SI > 1.0E-30 Then
                            balise = "DISP_LogXFit_" & I
                            .LOGXFIT(I) = True
                            Call GENSave_LogXFit(VAR_LogXFit(I), balise)
                        End If
                    Case "bi-exponential"
                        ' Uses the absolute gap, so a curve that falls from Yo to Yinf counts as
                        ' set just like one that rises.
                        If Math.Abs(VAR_BiExpFit(I).Yinf_SI - VAR_BiExpFit(I).Yo_SI) > 1.0E-30 Then
                            balise = "DISP_BiExpFit_" & I
                            .BIEXPFIT(I) = True
                            Call GENSave_BiExpFit(VAR_BiExpFit(I), balise)
                        End If

                    Case "biExp multi-step"
                        If VAR_BiExp_Multi(I).Nb_Steps > 0 Then
                            balise = "DISP_BiExp_Multi_" & I
                            .Biexp_multi(I) = True
                            Call GENSave_BiExp_Multi(VAR_BiExp_Multi(I), balise)
                        End If

                    Case "parabolic"
                        If Math.Abs(VAR_ParaboleFit(I).a1_SI) > 1.0E-30 Then
                            balise = "DISP_ParaboleFit_" & I
                            .PARABOLEFIT(I) = True
                            Call GENSave_ParaboleFit(VAR_ParaboleFit(I), balise)
                        End If
                    Case "log(X^Beta)"
                        ' Y is reused here as the sum of three coefficients. A fit whose three
                        ' values are all zero sums to 0 and is skipped.
                        Y = VAR_LogBetaFit(I).Po_SI + VAR_LogBetaFit(I).PoSmax_SI + VAR_LogBetaFit(I).PoSmin_SI
                        If Y > 1.0E-30 Then
                            balise = "DISP_LogbetaFit_" & I
                            .LogbetaFit(I) = True
                            Call GENSave_LogBetaFit(VAR_LogBetaFit(I), balise)
                        End If
                    Case "modified hyperbolic"
                        ' Saved only when the sum of the four coefficients is positive. Values
                        ' that cancel out, such as 1 and -1 with the rest zero, also sum to 0 and
                        ' leave the block unsaved.
                        If VAR_HyperbolicFit(I).a_SI + VAR_HyperbolicFit(I).b_SI + VAR_HyperbolicFit(I).c_SI + VAR_HyperbolicFit(I).Alpha_SI > 1.0E-30 Then
                            balise = "DISP_HyperbolicFit_" & I
                            .HyperbolicFit(I) = True
                            Call GENSave_HyperbolicFit(VAR_HyperbolicFit(I), balise)
                        End If
                End Select
            Next
        End With


        Exit Sub
label2:
        ' Same reporting as the open path: 32755 shows nothing, 53 is the runtime's file-not-found
        ' code and 13 its type-mismatch code.
        If Err.Number <> 32755 Then
            Select Case Err.Number
                Case 53 : MsgBox("impossible to save file: " & GEN_Info.NomProjetShort)
                Case 13 : MsgBox("file is not a QUARIDOR file ")
                Case Else : MsgBox("cannot save file: " & GEN_Info.NomProjetShort)
            End Select
        End If
    End Sub

End Module
