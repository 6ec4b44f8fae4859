' Saves and restores the smoothing settings in TOOLS_Misc.Lissage, together with every per-index
' point set, graph setting and curve fit held in GEN_Defaut, each under a text tag
' "LISS_<section>_<index>" on file unit 1. Saving writes the smoothing block first and clears
' every flag in GEN_Defaut.GEN_FlagOpenSave. It then writes, for each index from 1 to
' GEN_IndexMax, only the sections holding content, setting the flag of each one it writes. Opening
' reads the smoothing block, then only the sections whose flags are set, so those flags must
' already describe the file when LISSOpen_Open runs. Option Compare Text makes string comparisons
' in this module, such as the Analytical_Type test, case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports System.IO

Module TOOLS_OpenSave

    Dim I As Integer
    Dim J As Integer

    ''' <summary>
    ''' Tag of the section being written or read. Each call site assigns it just before the
    ''' GEN_OpenSave call that uses it, so afterwards it holds the last tag handled.
    ''' </summary>
    Public balise As String

    ''' <summary>
    ''' Untyped fields. Only c is used here, passed to loWriteLine as both the value and the
    ''' trailing argument. The local Double b inside LISSSave_Save hides field b.
    ''' </summary>
    Private a, b, c
    ''' <summary>
    ''' Writes the smoothing block, then each index's non-empty sections, flagging each one it
    ''' writes. Any runtime error jumps to Err_Save, which shows a message and stops all further
    ''' writing.
    ''' </summary>
    Public Sub LISSSave_Save()
        On Error GoTo Err_Save

        ' The smoothing block is written unconditionally and ahead of every per-index section.
        LISSsave_Lissage()

        With GEN_Defaut.GEN_FlagOpenSave
            ' Clearing every flag first means a section that was filled earlier but is now empty
            ' is not marked as present.
            For I = 1 To GEN_Definitions.GEN_IndexMax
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

            Next I
            ' Each test below treats a section as worth saving only when its key value is non-zero
            ' or non-empty. The flag set beside each save is what LISSOpen_Open later uses to
            ' decide whether to read that tag.
            For I = 1 To GEN_Definitions.GEN_IndexMax
                ' A point set is saved when it holds at least one point; NbPoints = 0 leaves its
                ' flag False.
                If GEN_Defaut.VAR_DataPoints(I).NbPoints > 0 Then
                    balise = "LISS_DataPoints_" & I
                    .Datapoints(I) = True
                    GEN_OpenSave.GENSave_DataPoints(GEN_Defaut.VAR_DataPoints(I), balise)
                End If
                If GEN_Defaut.VAR_DataPoints_Added(I).NbPoints > 0 Then
                    balise = "LISS_DataPoints_Added_" & I
                    .Datapoints_Added(I) = True
                    GEN_OpenSave.GENSave_DataPoints(GEN_Defaut.VAR_DataPoints_Added(I), balise)
                End If

                If GEN_Defaut.VAR_EditPoints(I).NbPoints > 0 Then
                    balise = "LISS_EditPoints_" & I
                    .EditPoints(I) = True
                    GEN_OpenSave.GENSave_EditPoints(GEN_Defaut.VAR_EditPoints(I), balise, False)
                End If

                ' Display and info settings are paired: both are written and both flags set
                ' together, so on opening they are read together.
                If Not (GEN_Defaut.VAR_InfoGraph_EditPoints(I).GraphDefault) Then
                    'si graph n'est pas auto
                    balise = "LISS_DisplayGraph_EditPoints_" & I
                    .DisplayGraph_EditPoints(I) = True
                    GEN_OpenSave.GENSave_DisplayGraph(GEN_Defaut.VAR_DisplayGraph_EditPoints(I), balise)
                    balise = "LISS_InfoGraph_EditPoints_" & I
                    .InfoGraph_EditPoints(I) = True
                    GEN_OpenSave.GENSave_InfoGraph(GEN_Defaut.VAR_InfoGraph_EditPoints(I), balise)
                End If


                If Not (GEN_Defaut.VAR_InfoGraph_XY(I).GraphDefault) Then
                    'si graph n'est pas auto
                    balise = "LISS_DisplayGraph_XY_" & I
                    .DisplayGraph_XY(I) = True
                    GEN_OpenSave.GENSave_DisplayGraph(GEN_Defaut.VAR_DisplayGraph_XY(I), balise)
                    balise = "LISS_InfoGraph_XY_" & I
                    .InfoGraph_XY(I) = True
                    GEN_OpenSave.GENSave_InfoGraph(GEN_Defaut.VAR_InfoGraph_XY(I), balise)
                End If

                ' Properties are saved only when an analytical type has been set.
                If (GEN_Defaut.VAR_InfoProperties(I).Analytical_Type <> "") Then
                    balise = "LISS_InfoProperties_" & I
                    .InfoProperties(I) = True
                    GEN_OpenSave.GENSave_InfoProperties(GEN_Defaut.VAR_InfoProperties(I), balise)
                End If

                ' A spline fit needs at least two coefficients to be saved; NbCoef of 0 or 1 skips
                ' it.
                If GEN_Defaut.VAR_splinesfit(I).NbCoef >= 2 Then
                    balise = "LISS_SplinesFit_" & I
                    .SplinesFit(I) = True
                    GEN_OpenSave.GENSave_SplinesFit(GEN_Defaut.VAR_splinesfit(I), balise)
                End If

                If GEN_Defaut.VAR_SplinesFit_Linear(I).NbCoef >= 2 Then
                    balise = "LISS_SplinesFit_Linear_" & I
                    .SplinesFit_Linear(I) = True
                    GEN_OpenSave.GENSave_SplinesFit(GEN_Defaut.VAR_SplinesFit_Linear(I), balise)
                End If

                ' 1.0E-30 serves as the non-zero test for Double fields. YMax_SI = 0 skips this
                ' section, any positive value above the threshold saves it, and a negative value
                ' is skipped too.
                If GEN_Defaut.VAR_PowerFit(I).YMax_SI > 1.0E-30 Then
                    balise = "LISS_PowerFit_" & I
                    .POWERFIT(I) = True
                    GEN_OpenSave.GENSave_PowerFit(GEN_Defaut.VAR_PowerFit(I), balise)
                End If

                If GEN_Defaut.VAR_ModPowerFit(I).YMax_SI > 1.0E-30 Then
                    balise = "LISS_ModPowerFit_" & I
                    .MODPOWERFIT(I) = True
                    GEN_OpenSave.GENSave_ModPowerFit(GEN_Defaut.VAR_ModPowerFit(I), balise)
                End If

                If GEN_Defaut.VAR_LETFit(I).YMax_SI > 1.0E-30 Then
                    balise = "LISS_LETFit_" & I
                    .LETFIT(I) = True
                    GEN_OpenSave.GENSave_LETFit(GEN_Defaut.VAR_LETFit(I), balise)
                End If

                ' Only a positive a_SI saves the LogX fit; zero or negative values skip it.
                If GEN_Defaut.VAR_LogXFit(I).a_SI > 1.0E-30 Then
                    balise = "LISS_LogXFit_" & I
                    .LOGXFIT(I) = True
                    GEN_OpenSave.GENSave_LogXFit(GEN_Defaut.VAR_LogXFit(I), balise)
                End If

                ' Local Double that hides the module field b. Summing the three LogBeta parameters
                ' means, for example, Po_SI = 0.5 with both PoS values at 0 gives b = 0.5 and the
                ' section is saved, while all three at 0 give 0 and it is skipped.
                Dim b As Double
                b = GEN_Defaut.VAR_LogBetaFit(I).Po_SI + _
                GEN_Defaut.VAR_LogBetaFit(I).PoSmax_SI + _
                GEN_Defaut.VAR_LogBetaFit(I).PoSmin_SI

                If b > 1.0E-30 Then
                    balise = "LISS_LogbetaFit_" & I
                    .LogbetaFit(I) = True
                    GEN_OpenSave.GENSave_LogBetaFit(GEN_Defaut.VAR_LogBetaFit(I), balise)
                End If

                ' The bi-exponential fit counts as set when its end value differs from its start
                ' value. Yo_SI = 1 and Yinf_SI = 3 give 2 and it is saved; equal values are
                ' skipped.
                If Math.Abs(GEN_Defaut.VAR_BiExpFit(I).Yinf_SI - GEN_Defaut.VAR_BiExpFit(I).Yo_SI) > 1.0E-30 Then
                    balise = "LISS_BiExpFit_" & I
                    .BIEXPFIT(I) = True
                    GEN_OpenSave.GENSave_BiExpFit(GEN_Defaut.VAR_BiExpFit(I), balise)

                End If

                ' The If is nested so that Yinf_SI(1) and Yo_SI(1) are only read when there is at
                ' least one step. VB's And would evaluate both sides.
                If GEN_Defaut.VAR_BiExp_Multi(I).Nb_Steps > 0 Then
                    If Math.Abs(GEN_Defaut.VAR_BiExp_Multi(I).Yinf_SI(1) - GEN_Defaut.VAR_BiExp_Multi(I).Yo_SI(1)) > 1.0E-30 Then
                        'only 1st step is tested to avoid initalisation with few steps
                        balise = "LISS_BiExp_Multi_" & I
                        .Biexp_multi(I) = True
                        GEN_OpenSave.GENSave_BiExp_Multi(GEN_Defaut.VAR_BiExp_Multi(I), balise)

                    End If
                End If

                ' Only a1 decides, by absolute value, so a negative a1 still saves the parabola.
                If Math.Abs(GEN_Defaut.VAR_ParaboleFit(I).a1_SI) > 1.0E-30 Then
                    balise = "LISS_ParaboleFit_" & I
                    .PARABOLEFIT(I) = True
                    GEN_OpenSave.GENSave_ParaboleFit(GEN_Defaut.VAR_ParaboleFit(I), balise)
                End If

                ' The four hyperbolic parameters are summed before the test: a = 2 with b, c and
                ' Alpha at 0 gives 2 and saves. It is the sum, not each term, that must exceed
                ' 1.0E-30.
                If GEN_Defaut.VAR_HyperbolicFit(I).a_SI + _
                GEN_Defaut.VAR_HyperbolicFit(I).b_SI + _
                GEN_Defaut.VAR_HyperbolicFit(I).c_SI + _
                GEN_Defaut.VAR_HyperbolicFit(I).Alpha_SI > 1.0E-30 Then
                    balise = "LISS_HyperbolicFit_" & I
                    .HyperbolicFit(I) = True
                    GEN_OpenSave.GENSave_HyperbolicFit(GEN_Defaut.VAR_HyperbolicFit(I), balise)
                End If
            Next I
        End With

        Exit Sub
' Reached only through On Error. One message is shown and the sub returns, so sections after the
' failing one are not written.
Err_Save:

        Select Case Err.Number

            ' Error 32755 is ignored without any message.
            Case 32755

            ' 53 is the runtime's file-not-found error; 13, type mismatch, below is reported as a
            ' file of the wrong kind.
            Case 53
                MsgBox("impossible to save file: " & GEN_Defaut.GEN_Info.NomProjetShort)

            Case 13
                MsgBox("file is not a QUARIDOR file ")

            Case Else
                MsgBox("cannot save file: " & GEN_Defaut.GEN_Info.NomProjetShort)

        End Select

    End Sub


    ''' <summary>
    ''' Reads the smoothing block, then each flagged section per index. Nothing here sets the flags
    ''' in GEN_FlagOpenSave, so their current values decide what is read.
    ''' </summary>
    Public Sub LISSOpen_Open()

        On Error GoTo Err_Select
        ' If the smoothing tag is not found this returns without raising an error, and the
        ' per-index sections are still read.
        LISSOpen_Lissage()
        GEN_Defaut.Navigation.FlagBigFile_Warning = False

        Dim I As Integer

        With GEN_Defaut.GEN_FlagOpenSave
            ' Unlike saving, each section is read only on its flag, with no test of its content.
            For I = 1 To GEN_Definitions.GEN_IndexMax
                If (.Datapoints(I)) Then
                    balise = "LISS_DataPoints_" & I
                    GEN_OpenSave.GENOpen_DataPoints(GEN_Defaut.VAR_DataPoints(I), balise)
                End If

                If (.Datapoints_Added(I)) Then
                    balise = "LISS_DataPoints_Added_" & I
                    GEN_OpenSave.GENOpen_DataPoints(GEN_Defaut.VAR_DataPoints_Added(I), balise)
                End If

                If (.EditPoints(I)) Then
                    balise = "LISS_EditPoints_" & I
                    GEN_OpenSave.GENOpen_EditPoints(GEN_Defaut.VAR_EditPoints(I), balise)
                End If

                If (.InfoGraph_XY(I)) Then
                    balise = "LISS_InfoGraph_XY_" & I
                    GEN_OpenSave.GENOpen_InfoGraph(GEN_Defaut.VAR_InfoGraph_XY(I), balise)
                End If

                If (.InfoGraph_EditPoints(I)) Then
                    balise = "LISS_InfoGraph_EditPoints_" & I
                    GEN_OpenSave.GENOpen_InfoGraph(GEN_Defaut.VAR_InfoGraph_EditPoints(I), balise)
                End If

                If (.InfoProperties(I)) Then
                    balise = "LISS_InfoProperties_" & I
                    GEN_OpenSave.GENOpen_InfoProperties(GEN_Defaut.VAR_InfoProperties(I), balise)
                End If

                If (.DisplayGraph_EditPoints(I)) Then
                    balise = "LISS_DisplayGraph_EditPoints_" & I
                    GEN_OpenSave.GENOpen_DisplayGraph(GEN_Defaut.VAR_DisplayGraph_EditPoints(I), balise)
                End If

                If (.DisplayGraph_XY(I)) Then
                    balise = "LISS_DisplayGraph_XY_" & I
                    GEN_OpenSave.GENOpen_DisplayGraph(GEN_Defaut.VAR_DisplayGraph_XY(I), balise)
                End If


                If (.SplinesFit(I)) Then
                    balise = "LISS_SplinesFit_" & I
                    GEN_OpenSave.GENOpen_SplinesFit(GEN_Defaut.VAR_splinesfit(I), balise)
                End If

                If (.SplinesFit_Linear(I)) Then
                    balise = "LISS_SplinesFit_Linear_" & I
                    GEN_OpenSave.GENOpen_SplinesFit(GEN_Defaut.VAR_SplinesFit_Linear(I), balise)
                End If


                If (.POWERFIT(I)) Then
                    balise = "LISS_PowerFit_" & I
                    GEN_OpenSave.GENOpen_PowerFit(GEN_Defaut.VAR_PowerFit(I), balise)
                End If

                If (.MODPOWERFIT(I)) Then
                    balise = "LISS_ModPowerFit_" & I
                    GEN_OpenSave.GENOpen_ModPowerFit(GEN_Defaut.VAR_ModPowerFit(I), balise)
                End If

                If (.LETFIT(I)) Then
                    balise = "LISS_LETFit_" & I
                    GEN_OpenSave.GENOpen_LETFit(GEN_Defaut.VAR_LETFit(I), balise)
                End If

                If (.LOGXFIT(I)) Then
                    balise = "LISS_LogXFit_" & I
                    GEN_OpenSave.GENOpen_LogXFit(GEN_Defaut.VAR_LogXFit(I), balise)
                End If

                If (.LogbetaFit(I)) Then
                    balise = "LISS_LogbetaFit_" & I
                    GEN_OpenSave.GENOpen_LogbetaFit(GEN_Defaut.VAR_LogBetaFit(I), balise)
                End If

                If (.BIEXPFIT(I)) Then
                    balise = "LISS_biExpFit_" & I
                    GEN_OpenSave.GENOpen_BiExpFit(GEN_Defaut.VAR_BiExpFit(I), balise)
                End If

                If (.Biexp_multi(I)) Then
                    balise = "LISS_biExp_multi_" & I
                    GEN_OpenSave.GENOpen_BiExp_Multi(GEN_Defaut.VAR_BiExp_Multi(I), balise)
                End If

                If (.PARABOLEFIT(I)) Then
                    balise = "LISS_paraboleFit_" & I
                    GEN_OpenSave.GENOpen_ParaboleFit(GEN_Defaut.VAR_ParaboleFit(I), balise)
                End If

                If (.HyperbolicFit(I)) Then
                    balise = "LISS_HyperbolicFit_" & I
                    GEN_OpenSave.GENOpen_HyperbolicFit(GEN_Defaut.VAR_HyperbolicFit(I), balise)
                End If

            Next I

        End With

        ' Unit 1 is closed and the cursor restored here on success, and again after Err_Select on
        ' failure, so both paths release the file.
        FileClose(1)
        System.Windows.Forms.Cursor.Current = Cursors.Default

        Exit Sub

Err_Select:

        Select Case Err.Number

            ' Error 32755 shows no message but still falls through to closing the file and
            ' restoring the cursor.
            Case 32755

            Case 53
                MsgBox("impossible to open file: " & GEN_Defaut.GEN_Info.NomProjetShort)


            Case 13
                MsgBox("file is not a QUARIDOR file ")

            Case Else
                MsgBox("cannot open file: " & GEN_Defaut.GEN_Info.NomProjetShort)

        End Select

        FileClose(1)
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Writes a header line holding the bare tag, then one line per smoothing field named
    ''' "LISS_Lissage.&lt;field&gt;" on unit 1. LISSOpen_Lissage reads these fields back in the same
    ''' order.
    ''' </summary>
    Private Sub LISSsave_Lissage()

        balise = "LISS_Lissage"

        With TOOLS_Misc.Lissage

            ' Header line: the bare tag, the same string that LISSOpen_Lissage passes to
            ' GetFile_Balise, with c as its value.
            GEN_OpenSave.loWriteLine(1, balise, c, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Reticule_XMin", .Reticule_XMin, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Reticule_XMax", .Reticule_XMax, c)

            GEN_OpenSave.loWriteLine(1, balise & ".XMin_SI", .Xmin_SI, c)
            GEN_OpenSave.loWriteLine(1, balise & ".XMin_F", .Xmin_F, c)

            GEN_OpenSave.loWriteLine(1, balise & ".XMax_SI", .Xmax_SI, c)
            GEN_OpenSave.loWriteLine(1, balise & ".XMax_F", .Xmax_F, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Xauto", .Xauto, c)

            GEN_OpenSave.loWriteLine(1, balise & ".Deriv_n", .Deriv_n, c)

            GEN_OpenSave.loWriteLine(1, balise & ".optionVariance", .OptionVariance, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Variance", .variance, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Variance_F", .Variance_F, c)


            GEN_OpenSave.loWriteLine(1, balise & ".Average", .Average, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Average_F", .Average_F, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Variance_NbPoints", .Variance_NbPoints, c)


            GEN_OpenSave.loWriteLine(1, balise & ".Moment0", .Moment0, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Moment0_F", .Moment0_F, c)

        End With


    End Sub
    ''' <summary>
    ''' Looks up the smoothing tag and reads each field into TOOLS_Misc.Lissage only if
    ''' GEN_Defaut.Navigation.SuccesGetData is set afterwards. Otherwise the current smoothing
    ''' settings stay unchanged.
    ''' </summary>
    Private Sub LISSOpen_Lissage()


        balise = "LISS_Lissage"

        GEN_OpenSave.GetFile_Balise(balise)
        If Not GEN_Defaut.Navigation.SuccesGetData Then Exit Sub

        With TOOLS_Misc.Lissage

            ' Each field is passed directly so GetData_Balise can fill it, with Nothing as the
            ' third argument for every field here.
            GEN_OpenSave.GetData_Balise(balise & ".Reticule_XMin", .Reticule_XMin, Nothing)
            GEN_OpenSave.GetData_Balise(balise & ".Reticule_XMax", .Reticule_XMax, Nothing)


            GEN_OpenSave.GetData_Balise(balise & ".XMin_SI", .Xmin_SI, Nothing)
            GEN_OpenSave.GetData_Balise(balise & ".XMin_F", .Xmin_F, Nothing)

            GEN_OpenSave.GetData_Balise(balise & ".XMax_SI", .Xmax_SI, Nothing)
            GEN_OpenSave.GetData_Balise(balise & ".XMax_F", .Xmax_F, Nothing)
            GEN_OpenSave.GetData_Balise(balise & ".Xauto", .Xauto, Nothing)

            GEN_OpenSave.GetData_Balise(balise & ".Deriv_n", .Deriv_n, Nothing)

            GEN_OpenSave.GetData_Balise(balise & ".OptionVariance", .OptionVariance, Nothing)
            GEN_OpenSave.GetData_Balise(balise & ".Variance", .variance, Nothing)
            GEN_OpenSave.GetData_Balise(balise & ".Variance_F", .Variance_F, Nothing)

            GEN_OpenSave.GetData_Balise(balise & ".Average", .Average, Nothing)
            GEN_OpenSave.GetData_Balise(balise & ".Average_F", .Average_F, Nothing)
            GEN_OpenSave.GetData_Balise(balise & ".Variance_NbPoints", .Variance_NbPoints, Nothing)

            GEN_OpenSave.GetData_Balise(balise & ".Moment0", .Moment0, Nothing)
            GEN_OpenSave.GetData_Balise(balise & ".Moment0_F", .Moment0_F, Nothing)

        End With

    End Sub


End Module
