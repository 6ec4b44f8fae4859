Option Compare Text

Imports QUARIDOR.QUARIDOR_GEN_GESTION
Imports QUARIDOR.GEN_OpenSave
Imports QUARIDOR.DAQ_OpenSave
Imports QUARIDOR.GEN_Gestion_Fit

Partial Module PERM_OpenSave

    'Adapted 18/01/10
    Dim PERM_Pref As String

    'Modif Saving 29-06-2011:
    'pb closing files in network
    Public Sub PERMOpen_Open()

        'Adapted 18/01/10
        'Modified 13/05/10 Saving adapted 13/04/10
        On Error GoTo err_
        'File Open

        'Modif Saving 29-06-2011:
        'pb closing files in network
        Call PERMOpen_Permeability()
        Call PERMOpen_Permeability_USS()
        Call PERMOpen_Klinken_Correl()

        Call GENOpen_Fluid(PermFluid, "PermFluid")

        ' A viscosity below 10^-30 is taken as zero, meaning no usable fluid was read, so the
        ' fluid is read again through PERMOpen_PermFluid.
        If PermFluid.Viscosity_SI < 10 ^ -30 Then
            Call PERMOpen_PermFluid()
        End If

        ' An empty fluid type takes the type held by Permeability, which the earlier calls read
        ' first.
        If PermFluid.Type_Fluid = "" Then
            PermFluid.Type_Fluid = Permeability.Type_Fluid
        End If

        Dim indiceBoucle As Integer

        Call DAQopen_DAQ()
        Call DAQopen_LED()

        Call DAQopen_Channel(Channel, "Channel")
        ' The big-file warning is reset before any series is read.
        Navigation.FlagBigFile_Warning = False
        ' Each series from 1 to GEN_IndexMax loads only the parts whose GEN_FlagOpenSave flag is
        ' set, for example series 3 reads "PERM_DataPoints_3".
        For indiceBoucle = 1 To GEN_IndexMax

            With GEN_FlagOpenSave

                If .Datapoints(indiceBoucle) = True Then
                    Call GENOpen_DataPoints(VAR_DataPoints(indiceBoucle), "PERM_DataPoints_" & indiceBoucle)
                End If
                If .Datapoints_Added(indiceBoucle) = True Then
                    Call GENOpen_DataPoints(VAR_DataPoints_Added(indiceBoucle), "PERM_DataPoints_Added_" & indiceBoucle)
                End If
                If .EditPoints(indiceBoucle) = True Then
                    Call GENOpen_EditPoints(VAR_EditPoints(indiceBoucle), "PERM_EditPoints_" & indiceBoucle)
                End If

                If .InfoGraph_XY(indiceBoucle) = True Then
                    Call GENOpen_InfoGraph(VAR_InfoGraph_XY(indiceBoucle), "PERM_InfoGraph_XY_" & indiceBoucle)
                End If

                If .InfoGraph_EditPoints(indiceBoucle) = True Then
                    Call GENOpen_InfoGraph(VAR_InfoGraph_EditPoints(indiceBoucle), "PERM_InfoGraph_EditPoints_" & indiceBoucle)
                End If

                If .InfoProperties(indiceBoucle) = True Then
                    Call GENOpen_InfoProperties(VAR_InfoProperties(indiceBoucle), "PERM_InfoProperties_" & indiceBoucle)
                End If

                If .DisplayGraph_EditPoints(indiceBoucle) = True Then
                    Call GENOpen_DisplayGraph(VAR_DisplayGraph_EditPoints(indiceBoucle), "PERM_DisplayGraph_EditPoints_" & indiceBoucle)
                End If

                If .DisplayGraph_XY(indiceBoucle) = True Then
                    Call GENOpen_DisplayGraph(VAR_DisplayGraph_XY(indiceBoucle), "PERM_DisplayGraph_XY_" & indiceBoucle)
                End If

                If .SplinesFit(indiceBoucle) = True Then
                    Call GENOpen_SplinesFit(VAR_splinesfit(indiceBoucle), "PERM_SplinesFit_" & indiceBoucle)
                End If

                If .SplinesFit_Linear(indiceBoucle) = True Then
                    ' Linear fits are not read from the file but recalculated, using Indice as the
                    ' current series.
                    Indice = indiceBoucle

                    ' Option Compare Text makes this test case-insensitive, so "Linear" and
                    ' "LINEAR" also match.
                    If VAR_InfoProperties(Indice).Analytical_Type = "linear" Then
                        Call GEN_CalculFit_Fit()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    End If

                End If

                If .POWERFIT(indiceBoucle) = True Then
                    Call GENOpen_PowerFit(VAR_PowerFit(indiceBoucle), "PERM_PowerFit_" & indiceBoucle)
                End If
                If .MODPOWERFIT(indiceBoucle) = True Then
                    Call GENOpen_ModPowerFit(VAR_ModPowerFit(indiceBoucle), "PERM_ModPowerFit_" & indiceBoucle)
                End If
                If .LETFIT(indiceBoucle) = True Then
                    Call GENOpen_LETFit(VAR_LETFit(indiceBoucle), "PERM_LETFit_" & indiceBoucle)
                End If
                If .LOGXFIT(indiceBoucle) = True Then
                    Call GENOpen_LogXFit(VAR_LogXFit(indiceBoucle), "PERM_LogXFit_" & indiceBoucle)
                End If
                If .LogbetaFit(indiceBoucle) = True Then
                    Call GENOpen_LogbetaFit(VAR_LogBetaFit(indiceBoucle), "PERM_LogbetaFit_" & indiceBoucle)
                End If

                If .BIEXPFIT(indiceBoucle) = True Then
                    Call GENOpen_BiExpFit(VAR_BiExpFit(indiceBoucle), "PERM_BiExpFit_" & indiceBoucle)
                End If

                If .Biexp_multi(indiceBoucle) = True Then
                    Call GENOpen_BiExp_Multi(VAR_BiExp_Multi(indiceBoucle), "PERM_BiExp_multi_" & indiceBoucle)
                End If

                If .PARABOLEFIT(indiceBoucle) = True Then
                    Call GENOpen_ParaboleFit(VAR_ParaboleFit(indiceBoucle), "PERM_paraboleFit_" & indiceBoucle)
                End If

                If .HyperbolicFit(indiceBoucle) = True Then
                    Call GENOpen_HyperbolicFit(VAR_HyperbolicFit(indiceBoucle), "PERM_HyperbolicFit_" & indiceBoucle)
                End If

            End With
        Next

        ' Annotations are read only for the darcypress category, also compared without regard to
        ' case.
        If GEN_Info.Categorie = "darcypress" Then
            Call GENOpen_GraphAnnotation(Anot, "Anot")
        End If

        ' Compatibility runs after every series and fit has been read.
        Call PERMOpen_Compatibility()

        If GEN_Info.Categorie = "darcypress" Then
            Call PERMOpen_DarcyPress_RawChannel()
        End If

        ' File number 1 is closed on both the normal and the error path, so a failed read does not
        ' leave it open.
        FileClose(1)

        Exit Sub

err_:
        ' The user-cancelled error shows no message; error 53 (file not found) and error 13 (type
        ' mismatch, unreadable content) get their own messages.
        If Err.Number <> 32755 Then  '= ERR_USER_CANCELLED
            Select Case Err.Number
                Case 53
                    MsgBox("impossible to open file: " & GEN_Info.NomProjetShort)

                Case 13
                    MsgBox("file is not a QUARIDOR file ")

                Case Else
                    MsgBox("cannot open file: " & GEN_Info.NomProjetShort)

            End Select
        End If
        FileClose(1)

    End Sub

End Module
