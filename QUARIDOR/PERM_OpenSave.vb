' Converts permeability data loaded from older files into the current layout, and reads back the
' Klinken correlation section. PERMOpen_Compatibility is the entry point: it fixes fluid and
' pressure flags and, for files older than 5.3.0, calls PERMOpen_Data_Compatibility to move saved
' curves to their new slots. Several routines borrow the shared Indice global as a working index,
' so each saves and restores it or relies on its caller to do so. Option Compare Text makes the
' category and experiment string tests below case-insensitive.
Option Compare Text

Partial Module PERM_OpenSave

    ''' <summary>
    ''' Section tag for the block being read; record keys are built as balise &amp; ".Field".
    ''' </summary>
    Private balise As String
    Private I As Integer, J As Integer
    Private c As String, a As String

#Region "PROCEDURES OPEN/SAVE"

    ''' <summary>
    ''' Copies the SI permeability into the shared data record.
    ''' </summary>
    Public Sub PERM_CalculDataBase()
        GEN_DataRecord.Permeability_SI = Permeability.K_SI
    End Sub

    'COMPATIBILITE NOUVEAU QUARIDOR
    Private Sub PERMOpen_Compatibility()
        ' Indice is saved here because PERMOpen_Data_Compatibility changes it without restoring
        ' it.
        Dim no, ns As Short
        'Definition du fluide
        Dim old_indice As Integer = Indice
        With PermFluid
            ' The fluid name is taken from its type field.
            .Name = .Type_Fluid
        End With

        If GEN_Info.SousCategorie = "USS" Then

            With Permeability_USS
                If Permeability.Type_Experiment = "transient" Then
                    ' A transient file that has P_input set but neither P_Impose flag is mapped to
                    ' the second flag, so the pressure setting is kept.
                    If .P_input And
                       Not (.P_Impose(1)) And
                       Not (.P_Impose(2)) Then
                        .P_Impose(1) = False
                        .P_Impose(2) = .P_input
                    End If
                End If

                If GEN_Info.Categorie = "darcypress" Then
                    ' The saved volume is filled from Vol_USS_SI only when no positive value was
                    ' saved.
                    If .Vol_USS_SI(1) > 0 And
                        .Vol_Saved_SI(1, 1) <= 0 Then .Vol_Saved_SI(1, 1) = .Vol_USS_SI(1)
                End If

            End With

            ' The slot remapping runs only for files older than version 5.3.0.
            If GEN_Smaller_Version(5, 3, 0) Then
                PERMOpen_Data_Compatibility()
            End If

        ElseIf GEN_Info.SousCategorie = "SS" Then
            ' Graphs 1 to 6 default to one variable. They switch to two as soon as any two
            ' adjacent data symbols differ, which means the series uses more than one symbol.
            For no = 1 To 6
                VAR_DisplayGraph_XY(no).Var_Nb = 1
            Next

            For no = 2 To Permeability.Data_Symbols_Nb
                If Permeability.Data_Symbols(no) <> Permeability.Data_Symbols(no - 1) Then
                    For ns = 1 To 6
                        VAR_DisplayGraph_XY(ns).Var_Nb = 2
                    Next
                    Exit For
                End If
            Next


        End If

        Indice = old_indice
    End Sub

    'Vérification pour le DARCY_PRESS d'un changement de numéro pour les voies
    Private Sub PERMOpen_DarcyPress_RawChannel()
        ' Errors are skipped so that Indice is still restored at the end.
        On Error Resume Next
        Dim nt As Integer

        Dim I As Short, ns, N_Channel As Short
        Dim old_indice As Integer = Indice

        ' Counts the points in every record slot from the first channel's slot to the last one's.
        For ns = Channel(1).I_Data_Record To Channel(DAQ.Total_NumberChannels).I_Data_Record
            nt += VAR_DataPoints(ns).NbPoints
        Next

        'Aucun point, on s'arrête là
        If nt = 0 Then
            ' When no record slot holds points, channels 1 to 4 are filled from slots 15 to 18.
            ' Values_SI(3,1) in each copy stores the slot of its partner, which links the pair in
            ' both directions.
            For I = 1 To 4
                N_Channel = Channel(I).I_Data_Record
                Indice = I + 14
                'Données à transférer dans une autre zone du tableau
                If VAR_DataPoints(Indice).NbPoints > 0 Then
                    VAR_DataPoints(N_Channel) = VAR_DataPoints(Indice).Clone
                    VAR_DataPoints(Indice).Values_SI(3, 1) = N_Channel
                    VAR_DataPoints(N_Channel).Values_SI(3, 1) = Indice
                End If
            Next
            GoTo End_PERMOpen_DarcyPress_RawChannel
        End If

        For I = 1 To DAQ.Total_NumberChannels
            N_Channel = Channel(I).I_Data_Record

            If VAR_DataPoints(N_Channel).NbPoints > 0 Then
                'Si le double contrôle à déjà eu lieu dans le fichier, on perd du temps à le refaire,
                'on teste donc une valeur en particulier
                If VAR_DataPoints(N_Channel).Values_SI(3, 1) > 0 Then
                    Indice = CInt(VAR_DataPoints(N_Channel).Values_SI(3, 1))
                    VAR_DataPoints(Indice) = VAR_DataPoints(N_Channel).Clone
                    VAR_DataPoints(Indice).Values_SI(3, 1) = N_Channel
                End If
            End If
        Next

End_PERMOpen_DarcyPress_RawChannel:
        Indice = old_indice

    End Sub

    ''' <summary>
    ''' Indice is left at 20 by the last loop. PERMOpen_Compatibility restores it.
    ''' </summary>
    Private Sub PERMOpen_Data_Compatibility()
        'Constantes qui ont changées avec la version 5.03.0

        Dim no As Short
        Dim o_VAR_DataPoints(11) As Datapoints
        Dim Empty_DataPoints As Datapoints
        Dim o_VAR_InfoGraph_XY(11) As InfoGraph
        Dim o_VAR_DisplayGraph_XY(11) As displaygraph
        Empty_DataPoints.Initialize()
        o_VAR_DataPoints.Initialize()
        o_VAR_InfoGraph_XY.Initialize()
        o_VAR_DisplayGraph_XY.Initialize()

        'Pour conserver les valeurs des variables globales
        'Les valeurs fluides et infos graphs sont décalées dans le fichier ouvert
        'PERM_P_Presse -> PERM_QCD_Presse
        For no = 0 To 9
            o_VAR_DataPoints(no) = VAR_DataPoints(17 + no).Clone
            o_VAR_InfoGraph_XY(no) = VAR_InfoGraph_XY(17 + no).Clone
            o_VAR_DisplayGraph_XY(no) = VAR_DisplayGraph_XY(17 + no).Clone
        Next

        For no = 10 To 11
            o_VAR_DataPoints(no) = VAR_DataPoints(18 + no).Clone
            o_VAR_InfoGraph_XY(no) = VAR_InfoGraph_XY(18 + no).Clone
            o_VAR_DisplayGraph_XY(no) = VAR_DisplayGraph_XY(18 + no).Clone
        Next

        'On efface toutes les valeurs
        For no = 17 To 29
            VAR_DisplayGraph_XY(no).Visible = False
            If no <= 20 Then VAR_DataPoints(no) = Empty_DataPoints.Clone
        Next

        If GEN_Info.Categorie = "darcypress" Then
            'GEO
            For no = 0 To 3
                J = Channel(no + 1).I_Data_Display

                VAR_DataPoints(J) = Empty_DataPoints.Clone
                If GEN_FlagOpenSave.InfoGraph_XY(no + 17) Then
                    VAR_InfoGraph_XY(J) = o_VAR_InfoGraph_XY(no).Clone
                    VAR_DisplayGraph_XY(J) = o_VAR_DisplayGraph_XY(no).Clone
                End If
            Next

            For no = 4 To 7
                J = Channel(no - 3).I_Data_Record
                With o_VAR_DataPoints(no)
                    If .NbPoints > 0 Then
                        VAR_DataPoints(J) = o_VAR_DataPoints(no).Clone
                        ' Links of 25 or more are shifted down by 8 to match the new numbering,
                        ' for example 25 becomes 17. Smaller links are kept as they are.
                        If .Values_SI(3, 1) >= 25 Then
                            VAR_DataPoints(J).Values_SI(3, 1) = .Values_SI(3, 1) - 8
                        Else
                            VAR_DataPoints(J).Values_SI(3, 1) = .Values_SI(3, 1)
                        End If
                    End If
                End With

                If GEN_FlagOpenSave.InfoGraph_XY(no + 17) Then
                    VAR_InfoGraph_XY(J) = o_VAR_InfoGraph_XY(no).Clone
                    VAR_DisplayGraph_XY(J) = o_VAR_DisplayGraph_XY(no).Clone
                End If
            Next

            ' Entries 10 and 11 came from old slots 28 and 29, so their flag index is no + 18.
            For no = 10 To 11
                Select Case no
                    Case 10
                        j = DAQ.iDisplay_CP
                    Case 11
                        j = DAQ.iRecord_CP
                End Select

                If GEN_FlagOpenSave.InfoGraph_XY(no + 18) Then
                    VAR_InfoGraph_XY(J) = o_VAR_InfoGraph_XY(no).Clone
                    VAR_DisplayGraph_XY(J) = o_VAR_DisplayGraph_XY(no).Clone
                End If
                If J = DAQ.iRecord_CP Then VAR_DisplayGraph_XY(J).CheckBlocTimes_Visible = True
            Next

            ' Annotations are attached to the record CP slot.
            Anot.Indice = DAQ.iRecord_CP
        End If

        'GEO
        For no = 8 To 9
            J = no + 9
            If o_VAR_DataPoints(no).NbPoints > 0 Then VAR_DataPoints(J) = o_VAR_DataPoints(no).Clone

            If GEN_FlagOpenSave.InfoGraph_XY(no + 17) Then
                VAR_InfoGraph_XY(J) = o_VAR_InfoGraph_XY(no).Clone
                VAR_DisplayGraph_XY(J) = o_VAR_DisplayGraph_XY(no).Clone
            End If

        Next
        'Tension d'alimentation
        For no = 7 To 8
            Indice = no + 10
            If VAR_DataPoints(no).NbPoints > 0 And
                VAR_DataPoints(Indice).NbPoints = 0 Then VAR_DataPoints(Indice) = VAR_DataPoints(no).Clone
        Next
        'Courant d'alimentation
        no = 14
        Indice = no + 5
        If VAR_DataPoints(no).NbPoints > 0 And
            VAR_DataPoints(Indice).NbPoints = 0 Then VAR_DataPoints(Indice) = VAR_DataPoints(no).Clone

        'Corrigeons aussi la table pour connaitre la voie correspondant à la variable à modifier
        'Les changements se font exclusivement dans le graph d'edition des données
        For Indice = 15 To 19
            VAR_InfoGraph_EditPoints(Indice) = VAR_InfoGraph_XY(Indice).Clone
        Next
    End Sub
#End Region

    Public Sub PERMOpen_Klinken_Correl()
        Dim I As Integer

        balise = "PERM_Klinken_Correl"
        ' Exits without changing Klinken_Correl if the section is not found in the file.
        GetFile_Balise(balise)
        If Navigation.SuccesGetData = False Then Exit Sub

        With Klinken_Correl
            ' NbCorr is read first because it sets the bounds of the loops below.
            a = balise & ".NbCorr"
            GetData_Balise(a, .NbCorr, Nothing)
            a = balise & ".Kg_SI"
            GetData_Balise(a, .Kg_SI, Nothing)
            a = balise & ".Kg_F"
            GetData_Balise(a, .Kg_F, Nothing)
            a = balise & ".Kg_U"
            GetData_Balise(a, .Kg_U, Nothing)
            a = balise & ".Phi_SI"
            GetData_Balise(a, .Phi_SI, Nothing)
            a = balise & ".Phi_F"
            GetData_Balise(a, .Phi_F, Nothing)
            a = balise & ".Phi_U"
            GetData_Balise(a, .Phi_U, Nothing)
            a = balise & ".P_SI"
            GetData_Balise(a, .P_SI, Nothing)
            a = balise & ".P_F"
            GetData_Balise(a, .P_F, Nothing)
            a = balise & ".P_U"
            GetData_Balise(a, .P_U, Nothing)

            ' The arrays hold entries 0 to NbCorr inclusive. For example, NbCorr = 2 reads keys
            ' b_SI_0 to b_SI_2.
            For I = 0 To .NbCorr
                a = balise & ".b_SI_" & I
                GetData_Balise(a, .b_SI(I), Nothing)
                a = balise & ".b_F_" & I
                GetData_Balise(a, .b_F(I), Nothing)
                a = balise & ".b_U_" & I
                GetData_Balise(a, .b_U(I), Nothing)
            Next

            ' The KInf arrays are read under the same key pattern with the suffix written as Kinf.
            For I = 0 To .NbCorr
                a = balise & ".Kinf_SI_" & I
                GetData_Balise(a, .KInf_SI(I), Nothing)
                a = balise & ".Kinf_F_" & I
                GetData_Balise(a, .KInf_F(I), Nothing)
                a = balise & ".Kinf_U_" & I
                GetData_Balise(a, .KInf_U(I), Nothing)
            Next

        End With


    End Sub
End Module
