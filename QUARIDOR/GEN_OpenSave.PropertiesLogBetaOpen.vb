' Reads saved values back into two structures, InfoProperties and LogBetaFit_Def, looked up by
' tag. Each sub first calls GetFile_Balise with the section tag, then checks
' GEN_Defaut.Navigation.SuccesGetData and stops if it is False. Otherwise it builds each key in
' the variable a as the section tag, a dot and a field name, and passes that key with the target
' field to GetData_Balise. The LogbetaFit reader ends by copying each SI value it has just read
' into the matching _Initial_SI field.
Partial Module GEN_OpenSave

    ''' <summary>
    ''' Both parameters are ByRef: the caller's structure receives the values, and balise is the
    ''' section tag that prefixes every key. For example, balise = "Info" gives the keys
    ''' "Info.Analytical_Type", "Info.LargerX_Values_SI" and so on. Only these five fields are read
    ''' here; no other field of the structure is touched by this sub.
    ''' </summary>
    Public Sub GENOpen_InfoProperties(ByRef InfoProperties As GEN_Definitions.InfoProperties, ByRef balise As String)
        '-----------------------------------------------------------
        'Lecture des donnees pour la table InfoProperties
        '-----------------------------------------------------------
        GetFile_Balise(balise)

        ' When the flag is False, the sub returns before any GetData_Balise call, so the structure
        ' keeps whatever values it held on entry.
        If GEN_Defaut.Navigation.SuccesGetData = False Then
            Exit Sub
        End If

        ' The same variable a is overwritten for every key, so each key must be built immediately
        ' before its own GetData_Balise call.
        a = balise & ".Analytical_Type"
        GetData_Balise(a, InfoProperties.Analytical_Type, Nothing)

        a = balise & ".LargerX_Values_SI"
        GetData_Balise(a, InfoProperties.LargerX_Values_SI, Nothing)

        a = balise & ".LowerX_Values_SI"
        GetData_Balise(a, InfoProperties.LowerX_Values_SI, Nothing)

        a = balise & ".LargerX_Value_F"
        GetData_Balise(a, InfoProperties.LargerX_Value_F, Nothing)

        a = balise & ".LowerX_Value_F"
        GetData_Balise(a, InfoProperties.LowerX_Value_F, Nothing)

    End Sub
    ''' <summary>
    ''' Follows the same pattern as GENOpen_InfoProperties for the fit section. For each of beta,
    ''' Pt, PoSmax, PoSmin, Po, So, Smin and Smax, it reads the _SI, _F, _Initial_F, _Final_F, _Low,
    ''' _Low_F, _Up and _Up_F values. So also has So_Adim, and Threshold is read once. The
    ''' _Initial_SI fields are never read from the data; they are filled at the end.
    ''' </summary>
    Public Sub GENOpen_LogbetaFit(ByRef LogbetaFit As GEN_Definitions.LogBetaFit_Def, ByRef balise As String)
        '-----------------------------------------------------------
        'Lecture des donnees pour la table LogbetaFit
        '-----------------------------------------------------------

        GetFile_Balise(balise)
        ' An early exit here skips both the reads and the _Initial_SI copies at the end, so the
        ' whole structure stays unchanged.
        If GEN_Defaut.Navigation.SuccesGetData = False Then
            Exit Sub
        End If

        ' Threshold is the only single key; every following quantity is read as a block of eight
        ' keys.
        a = balise & ".Threshold"
        GetData_Balise(a, LogbetaFit.Threshold, Nothing)

        a = balise & ".beta_SI"
        GetData_Balise(a, LogbetaFit.beta_SI, Nothing)

        a = balise & ".beta_F"
        GetData_Balise(a, LogbetaFit.beta_F, Nothing)

        a = balise & ".beta_Initial_F"
        GetData_Balise(a, LogbetaFit.beta_Initial_F, Nothing)

        a = balise & ".beta_Final_F"
        GetData_Balise(a, LogbetaFit.beta_Final_F, Nothing)

        a = balise & ".beta_Low"
        GetData_Balise(a, LogbetaFit.beta_Low, Nothing)

        a = balise & ".beta_Low_F"
        GetData_Balise(a, LogbetaFit.beta_Low_F, Nothing)

        a = balise & ".beta_Up"
        GetData_Balise(a, LogbetaFit.beta_Up, Nothing)

        a = balise & ".beta_Up_F"
        GetData_Balise(a, LogbetaFit.beta_Up_F, Nothing)

        a = balise & ".Pt_SI"
        GetData_Balise(a, LogbetaFit.Pt_SI, Nothing)

        a = balise & ".Pt_F"
        GetData_Balise(a, LogbetaFit.Pt_F, Nothing)

        a = balise & ".Pt_Initial_F"
        GetData_Balise(a, LogbetaFit.Pt_Initial_F, Nothing)

        a = balise & ".Pt_Final_F"
        GetData_Balise(a, LogbetaFit.Pt_Final_F, Nothing)

        a = balise & ".Pt_Low"
        GetData_Balise(a, LogbetaFit.Pt_Low, Nothing)

        a = balise & ".Pt_Low_F"
        GetData_Balise(a, LogbetaFit.Pt_Low_F, Nothing)

        a = balise & ".Pt_Up"
        GetData_Balise(a, LogbetaFit.Pt_Up, Nothing)

        a = balise & ".Pt_Up_F"
        GetData_Balise(a, LogbetaFit.Pt_Up_F, Nothing)


        a = balise & ".PoSmax_SI"
        GetData_Balise(a, LogbetaFit.PoSmax_SI, Nothing)

        a = balise & ".PoSmax_F"
        GetData_Balise(a, LogbetaFit.PoSmax_F, Nothing)

        a = balise & ".PoSmax_Initial_F"
        GetData_Balise(a, LogbetaFit.PoSmax_Initial_F, Nothing)

        a = balise & ".PoSmax_Final_F"
        GetData_Balise(a, LogbetaFit.PoSmax_Final_F, Nothing)

        a = balise & ".PoSmax_Low"
        GetData_Balise(a, LogbetaFit.PoSmax_Low, Nothing)

        a = balise & ".PoSmax_Low_F"
        GetData_Balise(a, LogbetaFit.PoSmax_Low_F, Nothing)

        a = balise & ".PoSmax_Up"
        GetData_Balise(a, LogbetaFit.PoSmax_Up, Nothing)

        a = balise & ".PoSmax_Up_F"
        GetData_Balise(a, LogbetaFit.PoSmax_Up_F, Nothing)

        a = balise & ".PoSmin_SI"
        GetData_Balise(a, LogbetaFit.PoSmin_SI, Nothing)

        a = balise & ".PoSmin_F"
        GetData_Balise(a, LogbetaFit.PoSmin_F, Nothing)

        a = balise & ".PoSmin_Initial_F"
        GetData_Balise(a, LogbetaFit.PoSmin_Initial_F, Nothing)

        a = balise & ".PoSmin_Final_F"
        GetData_Balise(a, LogbetaFit.PoSmin_Final_F, Nothing)

        a = balise & ".PoSmin_Low"
        GetData_Balise(a, LogbetaFit.PoSmin_Low, Nothing)

        a = balise & ".PoSmin_Low_F"
        GetData_Balise(a, LogbetaFit.PoSmin_Low_F, Nothing)

        a = balise & ".PoSmin_Up"
        GetData_Balise(a, LogbetaFit.PoSmin_Up, Nothing)

        a = balise & ".PoSmin_Up_F"
        GetData_Balise(a, LogbetaFit.PoSmin_Up_F, Nothing)


        a = balise & ".Po_SI"
        GetData_Balise(a, LogbetaFit.Po_SI, Nothing)

        a = balise & ".Po_F"
        GetData_Balise(a, LogbetaFit.Po_F, Nothing)

        a = balise & ".Po_Initial_F"
        GetData_Balise(a, LogbetaFit.Po_Initial_F, Nothing)

        a = balise & ".Po_Final_F"
        GetData_Balise(a, LogbetaFit.Po_Final_F, Nothing)

        a = balise & ".Po_Low"
        GetData_Balise(a, LogbetaFit.Po_Low, Nothing)

        a = balise & ".Po_Low_F"
        GetData_Balise(a, LogbetaFit.Po_Low_F, Nothing)

        a = balise & ".Po_Up"
        GetData_Balise(a, LogbetaFit.Po_Up, Nothing)

        a = balise & ".Po_Up_F"
        GetData_Balise(a, LogbetaFit.Po_Up_F, Nothing)


        ' So_Adim is read only for So; no other quantity has an _Adim key.
        a = balise & ".So_Adim"
        GetData_Balise(a, LogbetaFit.So_Adim, Nothing)

        a = balise & ".So_SI"
        GetData_Balise(a, LogbetaFit.So_SI, Nothing)

        a = balise & ".So_F"
        GetData_Balise(a, LogbetaFit.So_F, Nothing)

        a = balise & ".So_Initial_F"
        GetData_Balise(a, LogbetaFit.So_Initial_F, Nothing)

        a = balise & ".So_Final_F"
        GetData_Balise(a, LogbetaFit.So_Final_F, Nothing)

        a = balise & ".So_Low"
        GetData_Balise(a, LogbetaFit.So_Low, Nothing)

        a = balise & ".So_Low_F"
        GetData_Balise(a, LogbetaFit.So_Low_F, Nothing)

        a = balise & ".So_Up"
        GetData_Balise(a, LogbetaFit.So_Up, Nothing)

        a = balise & ".So_Up_F"
        GetData_Balise(a, LogbetaFit.So_Up_F, Nothing)

        ' These keys use lowercase smin and smax, while the fields use Smin and Smax. The key
        ' string is what gets looked up, so keep this spelling when editing.
        a = balise & ".smin_SI"
        GetData_Balise(a, LogbetaFit.Smin_SI, Nothing)

        a = balise & ".smin_F"
        GetData_Balise(a, LogbetaFit.Smin_F, Nothing)

        a = balise & ".smin_Initial_F"
        GetData_Balise(a, LogbetaFit.Smin_Initial_F, Nothing)

        a = balise & ".smin_Final_F"
        GetData_Balise(a, LogbetaFit.Smin_Final_F, Nothing)

        a = balise & ".smin_Low"
        GetData_Balise(a, LogbetaFit.Smin_Low, Nothing)

        a = balise & ".smin_Low_F"
        GetData_Balise(a, LogbetaFit.Smin_Low_F, Nothing)

        a = balise & ".smin_Up"
        GetData_Balise(a, LogbetaFit.Smin_Up, Nothing)

        a = balise & ".smin_Up_F"
        GetData_Balise(a, LogbetaFit.Smin_Up_F, Nothing)

        a = balise & ".smax_SI"
        GetData_Balise(a, LogbetaFit.Smax_SI, Nothing)

        a = balise & ".smax_F"
        GetData_Balise(a, LogbetaFit.Smax_F, Nothing)

        a = balise & ".smax_Initial_F"
        GetData_Balise(a, LogbetaFit.Smax_Initial_F, Nothing)

        a = balise & ".smax_Final_F"
        GetData_Balise(a, LogbetaFit.Smax_Final_F, Nothing)

        a = balise & ".smax_Low"
        GetData_Balise(a, LogbetaFit.Smax_Low, Nothing)

        a = balise & ".smax_Low_F"
        GetData_Balise(a, LogbetaFit.Smax_Low_F, Nothing)

        a = balise & ".smax_Up"
        GetData_Balise(a, LogbetaFit.Smax_Up, Nothing)

        a = balise & ".smax_Up_F"
        GetData_Balise(a, LogbetaFit.Smax_Up_F, Nothing)

        ' Runs after every field has been read, copying each SI value into its _Initial_SI field
        ' so that the initial and current SI values start out equal after opening. For example, if
        ' beta_SI reads 0.5, then beta_Initial_SI becomes 0.5. Moving these lines above the reads
        ' would copy the values held before the open instead.
        LogbetaFit.beta_Initial_SI = LogbetaFit.beta_SI
        LogbetaFit.Pt_Initial_SI = LogbetaFit.Pt_SI
        LogbetaFit.PoSmax_Initial_SI = LogbetaFit.PoSmax_SI
        LogbetaFit.PoSmin_Initial_SI = LogbetaFit.PoSmin_SI
        LogbetaFit.Po_Initial_SI = LogbetaFit.Po_SI
        LogbetaFit.So_Initial_SI = LogbetaFit.So_SI
        LogbetaFit.Smin_Initial_SI = LogbetaFit.Smin_SI
        LogbetaFit.Smax_Initial_SI = LogbetaFit.Smax_SI


    End Sub

End Module
