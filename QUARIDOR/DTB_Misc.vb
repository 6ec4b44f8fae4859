' Holds the in-memory state of the record databases and writes it back to disk. DataBase keeps the
' database file list, record names and ordering, and per-field constraint grids. Records holds one
' DataRecord per record, tied to its database through Database_index. DTB_PermeabilityRange fills
' the shared working record GEN_DataRecord with a permeability class label. DTB_Save rebuilds each
' database file from the records that belong to it. Option Compare Text makes the tag comparison
' in DTB_GetData_Balise case-insensitive for strings.
Option Compare Text
Imports System.CodeDom
Module DTB_Misc

    ''' <summary>
    ''' Module-wide state shared by every routine here; being a structure, plain assignment copies
    ''' its fields but its arrays stay shared unless Clone is used.
    ''' </summary>
    Public DataBase As DataBase_def

    Public Structure DataBase_def : Implements ICloneable
        Dim Indice_Boucle As Integer
        Dim IncrementX As Double                               ' variabe pour la bordure en x
        Dim IncrementY As Double                               ' variabe pour la bordure en y
        Dim labelY_separation As Integer
        Dim labelX_separation As Integer
        Dim FrmHeight As Integer                               ' taille du formulaire en Y
        Dim FrmWidth As Integer                                ' taille du formulaire en X
        Dim FrmAspect_Ratio As Double                          ' DataBase.FrmWidth / DataBase.FrmHeight  

        Dim Nb_DataBases As Integer
        Dim List_DataBases() As String
        Dim List_DataBases_Short() As String                  ' nom court des DataBases
        Dim SousCategorie() As String
        Dim Version() As String
        Dim SousVersion() As String
        Dim Date_Renamed() As Date


        Dim ReportPath_Absolute As Boolean             ' indique si le chemin de fichier est absolu ou relatif
        Dim FullPath As Boolean         ' indique si l'on affiche le path complet

        Dim Records_Names() As String                           ' nom des records
        Dim Records_Alphabetique() As Integer                   ' classement alphabetique
        Dim Records_Flag_Alpha() As Boolean                     ' Alpha toujours vrai sauf après changement de classement
        Dim Records_Nb As Integer                               ' Nombre de record dans la base de donnée

        Dim Champs_Nb As Integer                                 ' nombre de champs
        Dim Matches_Nb As Integer                               ' nombre de records verifiant toutes les contraintes
        Dim Matches() As Integer                                ' permet le stockage des Records verifiant les contraintes

        Dim ChangeDirectory As Boolean              ' indique si l'on a modifié le chemin de fichier (nouveaux chemin ou Short/Long,absolu/relatif) 
        Dim ChangeDirectory_Path As String

        Dim Nb_Champs_Year As Integer              ' nombre de champs
        Dim Champs_Year() As String              ' nom des champs
        Dim Grille_Year(,) As Boolean              ' contraintes sur les champs

        Dim Nb_Champs_Experimentator As Integer              ' nombre de champs
        Dim Champs_Experimentator() As String              ' nom des champs
        Dim Grille_Experimentator(,) As Boolean              ' contraintes sur les champs

        Dim Nb_Champs_PermeabilityRange As Integer              ' nombre de champs
        Dim Champs_PermeabilityRange() As String              ' nom des champs
        Dim Grille_PermeabilityRange(,) As Boolean              ' contraintes sur les champs

        Dim Nb_Champs_Categorie As Integer              ' nombre de champs
        Dim Champs_Categorie() As String              ' nom des champs
        Dim Grille_Categorie(,) As Boolean              ' contraintes sur les champs

        Dim Nb_Champs_SousCategorie As Integer              ' nombre de champs
        Dim Champs_SousCategorie() As String              ' nom des champs
        Dim Grille_SousCategorie(,) As Boolean              ' contraintes sur les champs

        Dim Nb_Champs_Series_Reference As Integer              ' nombre de champs
        Dim Champs_Series_Reference() As String              ' nom des champs
        Dim Grille_Series_Reference(,) As Boolean              ' contraintes sur les champs

        Dim Vect_Demande() As Integer

        Dim Permeability_F As String
        Dim Permeability_U As String

        Dim Mean_Radius_F As String

        ''' <summary>
        ''' Copies every public field by reflection, which covers all fields here since Dim fields
        ''' in a structure are public; Nothing fields are skipped and stay Nothing in the copy.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            ' The new default instance is kept boxed as ValueType so that FieldInfo.SetValue
            ' writes into this one box, which is then returned; setting fields on an unboxed
            ' structure would change a temporary copy.
            Dim CopyValueObj As ValueType = Activator.CreateInstance(Me.GetType())
            Dim myObjType As Type = Me.GetType()
            Dim myField() As System.Reflection.FieldInfo = myObjType.GetFields()
            For Each fI As System.Reflection.FieldInfo In myField
                Dim eValue As Object = fI.GetValue(Me)
                If Not (eValue Is Nothing) Then
                    ' Integer, Double and Boolean fields are copied directly; everything else goes
                    ' through a late-bound Clone, so a String keeps the same instance and an array
                    ' gets a new shallow copy. For example, a cloned List_DataBases can be written
                    ' or resized without touching the original.
                    CopyValueObj.GetType().GetField(fI.Name).SetValue(CopyValueObj, If(fI.FieldType.IsPrimitive, fI.GetValue(Me), eValue.Clone()))
                End If
            Next
            Return CopyValueObj
        End Function
    End Structure

    ''' <summary>
    ''' Working record that DTB_PermeabilityRange writes its label into.
    ''' </summary>
    Public GEN_DataRecord As DataRecord
    ''' <summary>
    ''' Read from index 1 to DataBase.Records_Nb by DTB_Save, in parallel with
    ''' DataBase.Records_Names.
    ''' </summary>
    Public Records() As DataRecord

    Public Structure DataRecord : Implements ICloneable
        ''' <summary>
        ''' Database index from 1 to DataBase.Nb_DataBases; DTB_Save writes the record only into the
        ''' file List_DataBases at this index.
        ''' </summary>
        Dim Database_index As Integer
        Dim Filename As String
        Dim Path As String
        ''' <summary>
        ''' Records with this flag are skipped by DTB_Save and so drop out of the rewritten file,
        ''' whereas Deleted is saved like any other field.
        ''' </summary>
        Dim To_be_Removed As Boolean
        Dim Deleted As Boolean

        Dim Categorie As String
        Dim SousCategorie As String
        Dim Version As Integer
        Dim SousVersion As Integer
        Dim Series_Reference As Integer
        Dim Date_Experiment As Date
        Dim Date_Interpretation As Date
        Dim Date_Record As Date
        Dim Year_Renamed As Integer
        Dim Experimentator As String
        Dim TypeOfRock As String
        Dim RockType As String
        Dim Unconsolidated As Boolean
        Dim SampleName As String
        Dim SampleNb As String
        Dim Depth As String
        Dim Well As String
        Dim Client As String

        Dim MeanRadius_Intrusion_SI As Double
        Dim DoublePorosity As Boolean
        Dim Permeability_SI As Double
        Dim PermeabilityRange As String

        ''' <summary>
        ''' Same reflection copy as DataBase_def.Clone, except that all value types are copied, other fields that are
        ''' not Nothing are cloned, and fields that are Nothing stay Nothing.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim CopyValueObj As ValueType = Activator.CreateInstance(Me.GetType())
            Dim myObjType As Type = Me.GetType()
            Dim myField() As System.Reflection.FieldInfo = myObjType.GetFields()
            For Each fI As System.Reflection.FieldInfo In myField
                Dim eValue As Object = fI.GetValue(Me)
                If Not (eValue Is Nothing) Then
                    ' IsValueType rather than IsPrimitive matters here because the Date fields are
                    ' value types but not primitives, and Date has no Clone member for the
                    ' late-bound call.
                    CopyValueObj.GetType().GetField(fI.Name).SetValue(CopyValueObj, If(fI.FieldType.IsValueType, fI.GetValue(Me), eValue.Clone()))
                End If
            Next
            Return CopyValueObj
        End Function
    End Structure

    ''' <summary>
    ''' Resets the database part of the defaults; Select_ValeursParDefault_DTB calls it after
    ''' GEN_ValeursParDefault.
    ''' </summary>
    Sub DTB_ValeursParDefault()
        Default_DataBase()

    End Sub

    Private Sub Default_DataBase()
        With DataBase
            .Nb_DataBases = 0
            ' With Nb_DataBases at 0, ReDim to 0 + 1 gives two empty entries, indices 0 and 1, and
            ' discards any earlier list; DTB_Save reads only from index 1.
            ReDim .List_DataBases(.Nb_DataBases + 1)
            ReDim .List_DataBases_Short(.Nb_DataBases + 1)

            ' Defaults are an unchanged path, full path shown and relative report paths.
            .ChangeDirectory = False
            .FullPath = True
            .ReportPath_Absolute = False
        End With
    End Sub

    ''' <summary>
    ''' Linear search of the tag table rows 1 to Balise_Get_Nb, matching column 2 and returning
    ''' column 3; the first match wins and Valeur is left untouched when none matches, so the
    ''' caller's prior value acts as the default.
    ''' </summary>
    Sub DTB_GetData_Balise(ByRef Balise As Object, ByRef Valeur As Object)
        Dim i As Integer

        For i = 1 To GEN_Info.Balise_Get_Nb
            If GEN_Info.balise_Get(2, i) = Balise Then
                Valeur = GEN_Info.balise_Get(3, i)
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Classifies K by successive overwrites from the highest threshold down, each smaller test
    ''' replacing the label. K is scaled by 1e15, matching the millidarcy labels when K is in m².
    ''' Example: K = 5e-14 gives 50, which passes the tests below 1000 and below 100 but not below
    ''' 10, so the label is "10mD&lt;K&lt;100mD". A value of exactly 100 stays
    ''' "100mD&lt;K&lt;1000mD". K itself is not changed.
    ''' </summary>
    Sub DTB_PermeabilityRange(ByRef K As Double)

        Dim Ktemp As Double
        Ktemp = K * 1.0E+15
        GEN_DataRecord.PermeabilityRange = "K >1 D"
        If Ktemp < 1000 Then
            GEN_DataRecord.PermeabilityRange = "100mD<K<1000mD"
        End If
        If Ktemp < 100 Then
            GEN_DataRecord.PermeabilityRange = "10mD<K<100mD"
        End If
        If Ktemp < 10 Then
            GEN_DataRecord.PermeabilityRange = "1mD<K<10mD"
        End If
        If Ktemp < 1 Then
            GEN_DataRecord.PermeabilityRange = "0.001mD<K<1mD"
        End If
        If Ktemp < 0.001 Then
            GEN_DataRecord.PermeabilityRange = "K<0.001mD"
        End If
        ' Zero, negative or vanishing values give an empty label, since any value under 1e-30
        ' lands here last.
        If Ktemp < 1.0E-30 Then             ' determination du champ SI
            GEN_DataRecord.PermeabilityRange = ""
        End If

    End Sub

    ''' <summary>
    ''' Writes one file per database index: a header block, then one section per non-removed record
    ''' whose Database_index matches. Each pass scans the whole Records array, so cost grows as
    ''' Nb_DataBases times Records_Nb.
    ''' </summary>
    Sub DTB_Save()

        Dim i, k As Integer
        Dim valeur As String
        Dim valeur_prev As String
        Dim Champ As String
        Champ = ""
        valeur_prev = ""
        Dim Balise As String
        Balise = ""
        Dim Start_New_Line As Integer

        ' With no databases there is nothing to write. Otherwise SousCategorie, Version,
        ' SousVersion and List_DataBases must hold entries up to Nb_DataBases.
        If DataBase.Nb_DataBases = 0 Then Exit Sub
        For k = 1 To DataBase.Nb_DataBases

            ' loWriteLine appends to GEN_Info.SaveStringFile, which replaces the file once the index
            ' is complete, so any record not written below is lost from it.
            GEN_Info.SaveStringFile = New System.Text.StringBuilder

            ' Start_New_Line is set to 1 before each call, so no entry relies on the value left by
            ' the call before it.
            Start_New_Line = 1
            ' Header block: an empty opening tag line, then category "DataBase", the subcategory,
            ' version and subversion of database k, and the current timestamp.
            loWriteLine(Start_New_Line, "GEN_Info", valeur_prev, Balise)
            Start_New_Line = 1
            loWriteLine(Start_New_Line, "GEN_Info.Categorie", "DataBase", Balise)
            Start_New_Line = 1
            loWriteLine(Start_New_Line, "GEN_Info.SousCategorie", DataBase.SousCategorie(k), Balise)
            Start_New_Line = 1
            loWriteLine(Start_New_Line, "GEN_Info.Version", DataBase.Version(k), Balise)
            Start_New_Line = 1
            loWriteLine(Start_New_Line, "GEN_Info.SousVersion", DataBase.SousVersion(k), Balise)
            Start_New_Line = 1
            loWriteLine(Start_New_Line, "GEN_Info.Date", Now(), Balise)

            ' The record's index i must be valid in both Records and DataBase.Records_Names, which
            ' are read in parallel.
            For i = 1 To DataBase.Records_Nb
                If Records(i).To_be_Removed = True Then Continue For
                If Records(i).Database_index = k Then

                    ' The record name is the section key on every field line of this record.
                    valeur = DataBase.Records_Names(i)
                    With Records(i)
                        Start_New_Line = 1
                        ' A line with an empty field opens the record's section before its field
                        ' lines.
                        loWriteLine(Start_New_Line, valeur, "", "")
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "FileName", .Filename)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "Path", .Path)

                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "Deleted", .Deleted)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "Categorie", .Categorie)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "SousCategorie", .SousCategorie)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "Version", .Version)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "SousVersion", .SousVersion)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "Series_Reference", .Series_Reference)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "Date_Experiment", .Date_Experiment)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "Date_Interpretation", .Date_Interpretation)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "Date_Record", .Date_Record)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "Year", .Year_Renamed)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "Experimentator", .Experimentator)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "TypeOfRock", .TypeOfRock)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "RockType", .RockType)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "Unconsolidated", .Unconsolidated)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "SampleName", .SampleName)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "SampleNb", .SampleNb)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "Depth", .Depth)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "Well", .Well)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "Client", .Client)

                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "MeanRadius_Intrusion_SI", .MeanRadius_Intrusion_SI)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "DoublePorosity", .DoublePorosity)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "Permeability_SI", .Permeability_SI)
                        Start_New_Line = 1
                        loWriteLine(Start_New_Line, valeur, "PermeabilityRange", .PermeabilityRange)

                    End With
                End If
            Next i
            ' The whole text goes to the file named by List_DataBases(k); the next k starts a
            ' fresh StringBuilder.
            SavingGEN_Info_SaveStringFile(DataBase.List_DataBases(k), GEN_Info.SaveStringFile.ToString, "")
        Next k

    End Sub

End Module
