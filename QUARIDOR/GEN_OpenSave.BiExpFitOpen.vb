' Loads saved bi-exponential fit settings into caller-supplied structures, reading each field
' under a key made from the balise prefix plus the field name, and converts older step positions.
' Each loader calls GetFile_Balise first and leaves the structure untouched when
' GEN_Defaut.Navigation.SuccesGetData is false. The multi-step loader reads Nb_Steps before
' anything sized by it, then allocates and fills the per-step arrays. Both loaders copy the loaded
' SI values into the Initial_SI fields. Option Compare Text makes string comparisons here
' case-insensitive, so the Select Case on Fit matches "biexp_multi" too.
Option Compare Text

Partial Module GEN_OpenSave

    ''' <summary>
    ''' Shared scratch key, rebuilt before every read, so no value carries over between fields or
    ''' calls.
    ''' </summary>
    Dim Chaine As String
    Dim Cle, Valeur As String

    Public Sub GENOpen_BiExp_Multi(ByRef Biexp_multi As GEN_Definitions.BiExp_Multi_Def, ByRef balise As String)

        Dim loI As Short

        GetFile_Balise(balise)

        ' Stops before any field is assigned, so a failed lookup keeps the caller's previous
        ' values.
        If Not GEN_Defaut.Navigation.SuccesGetData Then Return

        Chaine = balise & ".X_F" : GetData_Balise(Chaine, Biexp_multi.X_F, Nothing)
        Chaine = balise & ".Y_F" : GetData_Balise(Chaine, Biexp_multi.Y_F, Nothing)
        Chaine = balise & ".Yo_F" : GetData_Balise(Chaine, Biexp_multi.Yo_F, Nothing)
        Chaine = balise & ".Yo_Initial_F" : GetData_Balise(Chaine, Biexp_multi.Yo_Initial_F, Nothing)
        Chaine = balise & ".Yo_Final_F" : GetData_Balise(Chaine, Biexp_multi.Yo_Final_F, Nothing)
        Chaine = balise & ".Yinf_F" : GetData_Balise(Chaine, Biexp_multi.Yinf_F, Nothing)
        Chaine = balise & ".Yinf_Initial_F" : GetData_Balise(Chaine, Biexp_multi.Yinf_Initial_F, Nothing)
        Chaine = balise & ".Yinf_Final_F" : GetData_Balise(Chaine, Biexp_multi.Yinf_Final_F, Nothing)
        Chaine = balise & ".Alpha_F" : GetData_Balise(Chaine, Biexp_multi.Alpha_F, Nothing)
        Chaine = balise & ".Alpha_Initial_F" : GetData_Balise(Chaine, Biexp_multi.Alpha_Initial_F, Nothing)
        Chaine = balise & ".Alpha_Final_F" : GetData_Balise(Chaine, Biexp_multi.Alpha_Final_F, Nothing)
        Chaine = balise & ".Tau1_F" : GetData_Balise(Chaine, Biexp_multi.Tau1_F, Nothing)
        Chaine = balise & ".Tau1_Initial_F" : GetData_Balise(Chaine, Biexp_multi.Tau1_Initial_F, Nothing)
        Chaine = balise & ".Tau1_Final_F" : GetData_Balise(Chaine, Biexp_multi.Tau1_Final_F, Nothing)
        Chaine = balise & ".Tau2_F" : GetData_Balise(Chaine, Biexp_multi.Tau2_F, Nothing)
        Chaine = balise & ".Tau2_Initial_F" : GetData_Balise(Chaine, Biexp_multi.Tau2_Initial_F, Nothing)
        Chaine = balise & ".Tau2_Final_F" : GetData_Balise(Chaine, Biexp_multi.Tau2_Final_F, Nothing)

        ' Read before the arrays below because every per-step array length comes from it.
        Chaine = balise & ".Nb_Steps" : GetData_Balise(Chaine, Biexp_multi.Nb_Steps, Nothing)


        ' With zero or a negative step count the per-step arrays are not reallocated and keep
        ' whatever they held.
        If Biexp_multi.Nb_Steps > 0 Then
            ' ReDim without Preserve discards old contents; upper bound Nb_Steps gives indices 0
            ' to Nb_Steps, and only 1 to Nb_Steps are used below, so Nb_Steps = 3 gives four slots
            ' with slot 0 idle.
            ReDim Biexp_multi.Yo_SI(Biexp_multi.Nb_Steps)
            GetNum_balise(balise & ".Nb_Yo_SI", Biexp_multi.Yo_SI, 1)
            ReDim Biexp_multi.Yinf_SI(Biexp_multi.Nb_Steps)
            GetNum_balise(balise & ".Nb_Yinf_SI", Biexp_multi.Yinf_SI, 1)
            ReDim Biexp_multi.Alpha_SI(Biexp_multi.Nb_Steps)
            GetNum_balise(balise & ".Nb_Alpha_SI", Biexp_multi.Alpha_SI, 1)
            ReDim Biexp_multi.Tau1_SI(Biexp_multi.Nb_Steps)
            GetNum_balise(balise & ".Nb_Tau1_SI", Biexp_multi.Tau1_SI, 1)
            ReDim Biexp_multi.Tau2_SI(Biexp_multi.Nb_Steps)
            GetNum_balise(balise & ".Nb_Tau2_SI", Biexp_multi.Tau2_SI, 1)

            ' Fit arrays are only sized here, not filled, so they start at default values matching
            ' the step count.
            ReDim Biexp_multi.Yo_Fit(Biexp_multi.Nb_Steps)
            ReDim Biexp_multi.Yinf_Fit(Biexp_multi.Nb_Steps)
            ReDim Biexp_multi.Alpha_Fit(Biexp_multi.Nb_Steps)
            ReDim Biexp_multi.Tau1_Fit(Biexp_multi.Nb_Steps)
            ReDim Biexp_multi.Tau2_Fit(Biexp_multi.Nb_Steps)


            ' Step positions get one extra slot: Nb_Steps = 3 gives upper bound 4, filled from
            ' index 1, which the compatibility loop's 1 to Nb_Steps + 1 range relies on.
            ReDim Biexp_multi.X_Step(Biexp_multi.Nb_Steps + 1)
            GetNum_balise(balise & ".X_Step", Biexp_multi.X_Step, 1)
            ReDim Biexp_multi.Y_Step(Biexp_multi.Nb_Steps + 1)
            GetNum_balise(balise & ".Y_Step", Biexp_multi.Y_Step, 1)


            ReDim Biexp_multi.Yo_Initial_SI(Biexp_multi.Nb_Steps)
            ReDim Biexp_multi.Yinf_Initial_SI(Biexp_multi.Nb_Steps)
            ReDim Biexp_multi.Alpha_Initial_SI(Biexp_multi.Nb_Steps)
            ReDim Biexp_multi.Tau1_Initial_SI(Biexp_multi.Nb_Steps)
            ReDim Biexp_multi.Tau2_Initial_SI(Biexp_multi.Nb_Steps)

            ' CShort throws an overflow error if Nb_Steps exceeds the Short range.
            For loI = 1 To CShort(Biexp_multi.Nb_Steps)
                ' Records the loaded per-step values as the starting point, separate from the SI
                ' arrays.
                Biexp_multi.Yo_Initial_SI(loI) = Biexp_multi.Yo_SI(loI)
                Biexp_multi.Yinf_Initial_SI(loI) = Biexp_multi.Yinf_SI(loI)
                Biexp_multi.Alpha_Initial_SI(loI) = Biexp_multi.Alpha_SI(loI)
                Biexp_multi.Tau1_Initial_SI(loI) = Biexp_multi.Tau1_SI(loI)
                Biexp_multi.Tau2_Initial_SI(loI) = Biexp_multi.Tau2_SI(loI)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Single-fit variant: every parameter is one value, so no step count or array sizing is
    ''' involved.
    ''' </summary>
    Public Sub GENOpen_BiExpFit(ByRef BIEXPFIT As GEN_Definitions.BiExpFit_Def, ByRef balise As String)

        GetFile_Balise(balise)

        If Not GEN_Defaut.Navigation.SuccesGetData Then Return

        Chaine = balise & ".Yo_SI" : GetData_Balise(Chaine, BIEXPFIT.Yo_SI, Nothing)
        Chaine = balise & ".Yo_F" : GetData_Balise(Chaine, BIEXPFIT.Yo_F, Nothing)
        Chaine = balise & ".Yo_Initial_F" : GetData_Balise(Chaine, BIEXPFIT.Yo_Initial_F, Nothing)
        Chaine = balise & ".Yo_Final_F" : GetData_Balise(Chaine, BIEXPFIT.Yo_Final_F, Nothing)
        Chaine = balise & ".Yinf_SI" : GetData_Balise(Chaine, BIEXPFIT.Yinf_SI, Nothing)
        Chaine = balise & ".Yinf_F" : GetData_Balise(Chaine, BIEXPFIT.Yinf_F, Nothing)
        Chaine = balise & ".Yinf_Initial_F" : GetData_Balise(Chaine, BIEXPFIT.Yinf_Initial_F, Nothing)
        Chaine = balise & ".Yinf_Final_F" : GetData_Balise(Chaine, BIEXPFIT.Yinf_Final_F, Nothing)
        Chaine = balise & ".Alpha_SI" : GetData_Balise(Chaine, BIEXPFIT.Alpha_SI, Nothing)
        Chaine = balise & ".Alpha_F" : GetData_Balise(Chaine, BIEXPFIT.Alpha_F, Nothing)
        Chaine = balise & ".Alpha_Initial_F" : GetData_Balise(Chaine, BIEXPFIT.Alpha_Initial_F, Nothing)
        Chaine = balise & ".Alpha_Final_F" : GetData_Balise(Chaine, BIEXPFIT.Alpha_Final_F, Nothing)
        Chaine = balise & ".Tau1_SI" : GetData_Balise(Chaine, BIEXPFIT.Tau1_SI, Nothing)
        Chaine = balise & ".Tau1_F" : GetData_Balise(Chaine, BIEXPFIT.Tau1_F, Nothing)
        Chaine = balise & ".Tau1_Initial_F" : GetData_Balise(Chaine, BIEXPFIT.Tau1_Initial_F, Nothing)
        Chaine = balise & ".Tau1_Final_F" : GetData_Balise(Chaine, BIEXPFIT.Tau1_Final_F, Nothing)
        Chaine = balise & ".Tau2_SI" : GetData_Balise(Chaine, BIEXPFIT.Tau2_SI, Nothing)
        Chaine = balise & ".Tau2_F" : GetData_Balise(Chaine, BIEXPFIT.Tau2_F, Nothing)
        Chaine = balise & ".Tau2_Initial_F" : GetData_Balise(Chaine, BIEXPFIT.Tau2_Initial_F, Nothing)
        Chaine = balise & ".Tau2_Final_F" : GetData_Balise(Chaine, BIEXPFIT.Tau2_Final_F, Nothing)

        ' Done after all reads so each Initial_SI holds the value just loaded, not an earlier one.
        BIEXPFIT.Yo_Initial_SI = BIEXPFIT.Yo_SI
        BIEXPFIT.Yinf_Initial_SI = BIEXPFIT.Yinf_SI
        BIEXPFIT.Alpha_Initial_SI = BIEXPFIT.Alpha_SI
        BIEXPFIT.Tau1_Initial_SI = BIEXPFIT.Tau1_SI
        BIEXPFIT.Tau2_Initial_SI = BIEXPFIT.Tau2_SI

    End Sub


    ''' <summary>
    ''' Adjusts already-loaded data for the fit type named by Fit at slot loIndice of the default
    ''' arrays.
    ''' </summary>
    Public Sub GENOpen_Compatibility_Fit(ByRef Fit As String, ByRef loIndice As Integer)
        Dim loI As Short

        Dim Indice As Integer

        ' The global index is saved, pointed at loIndice during the conversion, and restored at
        ' the end so callers see it unchanged.
        Indice = GEN_Definitions.Indice

        GEN_Definitions.Indice = loIndice

        ' Any other Fit value falls through with no change.
        Select Case Fit
            Case "BiExp_multi"
                With GEN_Defaut.VAR_BiExp_Multi(loIndice)
                    ' Conversion runs only when GEN_Smaller_Version(4, 1, 0) returns true;
                    ' otherwise step positions stay as read.
                    If GEN_Fonctions.GEN_Smaller_Version(4, 1, 0) Then
                        ' Covers indices 1 to Nb_Steps + 1, the same range X_Step was sized for on
                        ' load; index 0 is not converted.
                        For loI = 1 To CShort(.Nb_Steps + 1)
                            .X_Step(loI) = GEN_Fonctions.GEN_Calcul_XAdim(.X_Step(loI))
                        Next
                    End If
                End With
        End Select


        GEN_Definitions.Indice = Indice

    End Sub


End Module
