' Loads data from an ASCII import grid into the DAQ channel arrays, and sends the DAQ module's
' menu actions (initialisation, display, engine, open, save, defaults) to the single-board,
' multi-board ("PMD_Multi") or "DarcyCap" forms. The import fills slots Total_NumberChannels+1 to
' 2*Total_NumberChannels of VAR_DataPoints, VAR_DisplayGraph_XY and VAR_InfoGraph_XY, which the
' code indexes as channel number plus Total_NumberChannels. Many helpers work on the shared global
' Indice, so it must hold the current slot before calls such as GEN_Efface_GraphData or
' GEN_DataPoints_to_EditPoints. Navigation.Flag_Add chooses between appending to loaded channels
' and replacing them, and Navigation.Flag_Stop can end the import between points.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports QUARIDOR.GEN_Constantes
Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.GEN_Erreurs
Imports QUARIDOR.GEN_Fonctions
Imports QUARIDOR.GEN_Gestion_Graphs
Imports QUARIDOR.GEN_Menu
Imports QUARIDOR.GEN_Units
Imports QUARIDOR.GEN_OpenSave
Imports QUARIDOR.GEN_Maths


Module DAQ_Selection

    ''' <summary>
    ''' Import_Ascii.Datapoints_Renamed is used as a working buffer: for each imported column, its
    ''' fields and Values_SI are refilled and then cloned into the channel's slot. Table is the grid
    ''' that Read_RowOrCol reads cells from.
    ''' </summary>
    Public Sub Select_Ascii_Import_DAQ(ByRef Table As DataGridView)
        'Si la fenêtre frmASCIIimport a été démarré
        Dim i, k As Integer
        Dim Date_Temps_Zero_Saved As Double
        Dim Data_Start() As String = Nothing
        Dim Data() As String = Nothing
        Dim Units() As String = Nothing
        Dim Unit As String
        Dim Unit_type As String
        Dim NbPoints_Import As Integer

        With Import_Ascii.Datapoints_Renamed
            ' With no rows or no profile columns to import, the routine returns before any channel
            ' or graph state is touched.
            If .NbPoints = 0 Then Exit Sub
            If .NbProfils = 0 Then Exit Sub

            ' Every channel is switched off first, so only the channels counted below end up
            ' active and recorded.
            For i = 1 To DAQ.Total_NumberChannels
                Channel(i).Actif = False
                Channel(i).Record = False
            Next i
            ' Flag_Add=vrai ==> lecture ascii à la suite des données actuellement chargées
            If Navigation.Flag_Add = True Then
                ' k counts the channel slots that already hold points, so appended columns go in
                ' after them. For example, with 2 filled slots and 3 new profiles, NumberChannels
                ' becomes 5 and the loop fills slots for channels 3 to 5.
                k = 0
                For i = 1 + DAQ.Total_NumberChannels To 2 * DAQ.Total_NumberChannels
                    If VAR_DataPoints(i).NbPoints > 0 Then k = k + 1
                Next
            Else
                ' Replace mode clears every slot, including the last one (2*Total+2), and sets
                ' Indice before each call because GEN_Efface_GraphData works on the global Indice.
                For i = 1 To 2 * DAQ.Total_NumberChannels + 2
                    VAR_DataPoints(i).NbPoints = 0
                    Indice = i
                    GEN_Efface_GraphData()
                Next
                ReDim GEN_Defaut.DisplayGraph_MultiAxes(2)
                ReDim Anot.Text(1)
                ReDim Anot.X_SI(1)
                ReDim Anot.Ipt(1)
                Anot.Indice = 0
                Anot.Nb = 0
            End If

            With Import_Ascii.Datapoints_Renamed
                ' From here on, channels 1 to NumberChannels are active, which covers both the
                ' kept channels and the new ones.
                DAQ.NumberChannels = .NbProfils + k
                For i = 1 To DAQ.NumberChannels
                    Channel(i).Actif = True
                    Channel(i).Record = True
                Next

                With Import_Ascii.Datapoints_Renamed
                    ' Data_Start holds the X column once, from FirstRow to LastRow, and every
                    ' imported Y column shares it, with index 1 being FirstRow.
                    Call Read_RowOrCol(.ColX, .FirstRow, .LastRow, Data_Start, "col", Table)
                End With

                If .UnitX = "date" Then
                    If Navigation.Flag_Add = True Then
                        ' In append mode, the current time zero is saved as an OLE Automation date
                        ' so it can be restored after the new file's dates are converted.
                        Date_Temps_Zero_Saved = Math.Abs(GEN_Info.Date_Temps_Zero.ToOADate())
                    End If
                    ' The time zero becomes the first X cell, parsed through Format_X.
                    GEN_Info.Date_Temps_Zero = CDate(Format(Data_Start(1), Import_Ascii.Datapoints_Renamed.Format_X))
                End If
                '
                Application.DoEvents()
                ' DoEvents lets the UI set Flag_Stop. Stopping here leaves the channels activated
                ' but no data loaded.
                If Navigation.Flag_Stop = True Then Exit Sub
                '
                With Import_Ascii.Datapoints_Renamed
                    ' With a single profile, the Y column is read only once, outside the loop.
                    ' With several profiles it is read again in each pass.
                    If .NbProfils <= 1 Then
                        .ColY = Import_Ascii.nY(1)
                        Call Read_RowOrCol(.ColY, .FirstRow, .LastRow, Data, "col", Table)
                    End If
                End With
                ' If no Y column is set, the channel loop and the time-zero update are skipped and
                ' the code jumps straight to annotations and the shared last slot.
                If Import_Ascii.nY(1) = 0 Then GoTo label_next

                '
                NbPoints_Import = .NbPoints
                ' Indice is the global slot index. The matching channel number is Indice -
                ' Total_NumberChannels, and the position in nY is that number minus k.
                For Indice = DAQ.Total_NumberChannels + 1 + k To DAQ.Total_NumberChannels + DAQ.NumberChannels
                    With Import_Ascii.Datapoints_Renamed
                        ' NbPoints is reset on each pass because the previous column may have cut
                        ' it short at its first non-numeric cell.
                        .NbPoints = NbPoints_Import

                        If .NbProfils > 1 Then
                            ReDim Data(.NbPoints)
                            .ColY = Import_Ascii.nY(Indice - DAQ.Total_NumberChannels - k)
                            Call Read_RowOrCol(.ColY, .FirstRow, .LastRow, Data, "col", Table)
                        End If
                        '
                        ' Cas1 : Les unités se trouvent dans une ligne du fichier
                        If (Import_Ascii.NumRowUnit > 0) Then
                            ' Only the first cell of the unit row is used. A unit whose type is
                            ' "none" leaves the unit detected at file opening in place.
                            Call Read_RowOrCol(.ColY, Import_Ascii.NumRowUnit, Import_Ascii.NumRowUnit, Units, "col", Table)
                            Unit = Units(1)
                            Unit_type = Get_UnitType(Unit, 0)
                            If (Unit_type <> "none") Then
                                ' A "saturation" unit is stored under the "fluid level" measure
                                ' type.
                                If (Unit_type = "saturation") Then
                                    Unit_type = "fluid level"
                                End If
                                Channel(Indice - DAQ.Total_NumberChannels).TypeMeasure = Unit_type
                                Channel(Indice - DAQ.Total_NumberChannels).Cal_Unit = Unit
                                Channel(Indice - DAQ.Total_NumberChannels).Value_U = Unit
                                .UnitY_type = Unit_type
                                .UnitY = Unit
                            End If
                            '
                            End If
                        '
                        ' Cas2 : Les unités ont été détectées lors de l'ouverture du fichier Ascii
                        .UnitXFactor = GEN_Units.Factor_Unit(.UnitX_type, .UnitX)
                        ' Each raw value is converted as Factor × (value + shift). For example,
                        ' with factor 1000, shift 0 and a cell value of 2.5, the stored SI value
                        ' is 2500.
                        .UnitYFactor = GEN_Units.Factor_Unit(.UnitY_type, .UnitY)
                        .UnitYshift = GEN_Units.Shift_Unit(.UnitY_type, .UnitY, 0)
                        .UnitXshift = GEN_Units.Shift_Unit(.UnitX_type, .UnitX, 0)
                        ' Values_SI holds X in row 1, SI Y in row 2, and 1 in row 3 for each
                        ' accepted point. Index 0 is not used.
                        ReDim .Values_SI(3, .NbPoints)
                        ' Cas1 : X est une date
                        If .UnitX = "date" Then
                            For i = 1 To .NbPoints
                                ' In date mode only the Y cell is checked. The first non-numeric Y
                                ' cell ends the column: with cells 1 to 4 numeric and cell 5 text,
                                ' NbPoints becomes 4 and the array shrinks to match.
                                If Not GEN_Fonctions.loIsNumeric(Data(i)) Then
                                    ReDim Preserve .Values_SI(3, i - 1)
                                    .NbPoints = i - 1
                                    Exit For
                                End If
                                ' A date X is converted to its OLE Automation day number before
                                ' the unit factor and shift are applied.
                                .Values_SI(1, i) = .UnitXFactor * (CDate(Format(Data_Start(i), .Format_X)).ToOADate() + .UnitXshift)
                                .Values_SI(2, i) = .UnitYFactor * (Double.Parse(Data(i)) + .UnitYshift)
                                .Values_SI(3, i) = 1
                                '
                                Application.DoEvents()
                                If Navigation.Flag_Stop = True Then Exit Sub
                            Next i
                            If Navigation.Flag_Add = True Then GEN_Info.Date_Temps_Zero = Date.FromOADate(Date_Temps_Zero_Saved)
                        Else

                            ' In numeric mode, both the X and Y cells of a row must be numeric.
                            ' Otherwise the column is cut short at the row before, in the same way
                            ' as in date mode.
                            For i = 1 To .NbPoints
                                If (GEN_Fonctions.loIsNumeric(Data_Start(i))) And (GEN_Fonctions.loIsNumeric(Data(i))) Then
                                    .Values_SI(1, i) = .UnitXFactor * (Double.Parse(Data_Start(i)) + .UnitXshift)
                                    .Values_SI(2, i) = .UnitYFactor * (Double.Parse(Data(i)) + .UnitYshift)
                                    .Values_SI(3, i) = 1
                                    Application.DoEvents()
                                    If Navigation.Flag_Stop = True Then Exit Sub
                                Else
                                    ReDim Preserve .Values_SI(3, i - 1)
                                    .NbPoints = i - 1
                                    Exit For
                                End If

                            Next i

                        End If
                        '
                        'Si un nom a été trouvé dans le fichier ascii les donner
                        If (Import_Ascii.NumRowName > 0) Then
                            ' The name row's first cell becomes both the channel name and the
                            ' graph title. Data is reused here, which is why it is re-dimensioned
                            ' and read again on each multi-profile pass.
                            Call GEN_Fonctions.Read_RowOrCol(.ColY, Import_Ascii.NumRowName, Import_Ascii.NumRowName, Data, "col", Table)
                            Channel(Indice - DAQ.Total_NumberChannels).Name = Data(1)
                            VAR_InfoGraph_XY(Indice).Title = Data(1)
                        End If
                    End With
                    ' The slot receives a clone of the buffer, so the next pass can overwrite the
                    ' buffer without changing this channel.
                    VAR_DataPoints(Indice) = Import_Ascii.Datapoints_Renamed.Clone
                    With VAR_DataPoints(Indice)
                        ' NbProfils is cleared on the stored copy only. The buffer keeps its count
                        ' for the later passes.
                        .NbProfils = 0
                        VAR_DisplayGraph_XY(Indice).XFormat = .Format_X
                        VAR_DisplayGraph_XY(Indice).MaxX_F = .Format_X
                        VAR_DisplayGraph_XY(Indice).MinX_F = .Format_X
                        VAR_DisplayGraph_XY(Indice).TableFormat_X = .Format_X
                        If .NbPoints > 0 Then
                            ' The X range is taken from the first and last points as they were
                            ' read, not by a search. The Y range below is found by scanning every
                            ' point.
                            VAR_DisplayGraph_XY(Indice).MaxX_SI = .Values_SI(1, .NbPoints)
                            VAR_DisplayGraph_XY(Indice).MinX_SI = .Values_SI(1, 1)
                        End If
                        VAR_InfoGraph_XY(Indice).UnitX_type = .UnitX_type
                        VAR_InfoGraph_XY(Indice).UnitX = .UnitX

                        VAR_DisplayGraph_XY(Indice).YFormat = .Format_Y
                        VAR_DisplayGraph_XY(Indice).MaxY_F = .Format_Y
                        VAR_DisplayGraph_XY(Indice).MinY_F = .Format_Y
                        If .NbPoints > 0 Then
                            VAR_DisplayGraph_XY(Indice).MaxY_SI = .Values_SI(2, 1)
                            VAR_DisplayGraph_XY(Indice).MinY_SI = .Values_SI(2, 1)
                        End If
                        For i = 2 To .NbPoints
                            If .Values_SI(2, i) > VAR_DisplayGraph_XY(Indice).MaxY_SI Then VAR_DisplayGraph_XY(Indice).MaxY_SI = .Values_SI(2, i)
                            If .Values_SI(2, i) < VAR_DisplayGraph_XY(Indice).MinY_SI Then VAR_DisplayGraph_XY(Indice).MinY_SI = .Values_SI(2, i)
                        Next i
                        VAR_InfoGraph_XY(Indice).UnitY_type = .UnitY_type
                        VAR_InfoGraph_XY(Indice).UnitY = .UnitY
                        '
                        With VAR_InfoGraph_XY(Indice)
                            ' Factors and shifts are computed again on the graph info from the
                            ' units just copied, so display conversions match the stored SI
                            ' values.
                            .UnitXFactor = GEN_Units.Factor_Unit(.UnitX_type, .UnitX)
                            .UnitXshift = GEN_Units.Shift_Unit(.UnitX_type, .UnitX, 0)
                            .UnitYFactor = GEN_Units.Factor_Unit(.UnitY_type, .UnitY)
                            .UnitYshift = GEN_Units.Shift_Unit(.UnitY_type, .UnitY, 0)
                            .CaptionY = Channel(Indice - DAQ.Total_NumberChannels).TypeMeasure
                        End With

                    End With
                    ' This call acts on the slot named by the global Indice, so it has to stay
                    ' inside the loop.
                    GEN_DataPoints_to_EditPoints()
                    If Navigation.Feuille_Visible(FORM_GEN_ASCII_IMPORT) = True Then
                        ' Progress is the share of channels done. For example, channel 2 of 4
                        ' gives 50.
                        frmGEN_Ascii_import.ProgressBarLoadData.Value = CInt(CSng((100 * (Indice - DAQ.Total_NumberChannels)) / DAQ.NumberChannels))
                    End If
                Next Indice
                ' In append mode, the time zero is rebuilt from the loaded data once all columns
                ' have been stored.
                If Navigation.Flag_Add Then
                    Call GEN_Fonctions.GEN_Tzero_Date(Import_Ascii.Datapoints_Renamed.Format_X)
                End If
            End With

' Annotations and the shared last slot are handled here, whether or not any Y column was imported.
label_next:
            'Annotations ESS
            If Import_Ascii.NumColAnot > 0 Then
                ReDim Anot.Text(1)
                ReDim Anot.X_SI(1)
                ReDim Anot.Ipt(1)
                ' Annotations always take the row range, X factor and shift from the first
                ' imported slot (Total+1). Each non-empty cell in the annotation column adds one
                ' entry.
                Anot.Indice = DAQ.iRecord_CP
                With VAR_DataPoints(DAQ.Total_NumberChannels + 1)
                    Anot.Nb = 0
                    ReDim Data(.NbPoints)
                    Call GEN_Fonctions.Read_RowOrCol(Import_Ascii.NumColAnot, .FirstRow, .LastRow, Data, "col", Table)
                    For i = 1 To .NbPoints
                        If Data(i) = "" Then Continue For
                        Anot.Nb = Anot.Nb + 1
                        ReDim Preserve Anot.Text(Anot.Nb)
                        ReDim Preserve Anot.X_SI(Anot.Nb)
                        ReDim Preserve Anot.Ipt(Anot.Nb)
                        ' Ipt keeps the row position within the column, so an annotation can be
                        ' matched to its data point.
                        Anot.Ipt(Anot.Nb) = i
                        ' The annotation X position is converted from the date in Data_Start, in
                        ' the same way as date-mode X values.
                        Anot.X_SI(Anot.Nb) = .UnitXFactor * (CDate(Format(Data_Start(i), .Format_X)).ToOADate + .UnitXshift)
                        Anot.Text(Anot.Nb) = Data(i)
                    Next i
                End With
            End If
            ' Slot 2*Total+2 is the one past every channel slot. In replace mode it takes its X
            ' format, range and units from the first imported slot.
            Indice = 2 * DAQ.Total_NumberChannels + 2
            If Navigation.Flag_Add = False Then
                With VAR_DisplayGraph_XY(Indice)
                    .XFormat = VAR_DisplayGraph_XY(DAQ.Total_NumberChannels + 1).XFormat
                    .TableFormat_X = .XFormat
                    .MaxX_F = VAR_DisplayGraph_XY(DAQ.Total_NumberChannels + 1).XFormat
                    .MinX_F = VAR_DisplayGraph_XY(DAQ.Total_NumberChannels + 1).XFormat
                    If VAR_DataPoints(DAQ.Total_NumberChannels + 1).NbPoints > 0 Then
                        .MaxX_SI = VAR_DataPoints(DAQ.Total_NumberChannels + 1).Values_SI(1, VAR_DataPoints(DAQ.Total_NumberChannels + 1).NbPoints)
                        .MinX_SI = VAR_DataPoints(DAQ.Total_NumberChannels + 1).Values_SI(1, 1)
                    End If
                    With VAR_InfoGraph_XY(Indice)

                        .UnitX_type = VAR_InfoGraph_XY(DAQ.Total_NumberChannels + 1).UnitX_type
                        .UnitX = VAR_InfoGraph_XY(DAQ.Total_NumberChannels + 1).UnitX
                        .UnitXFactor = GEN_Units.Factor_Unit(.UnitX_type, .UnitX)
                        .UnitXshift = GEN_Units.Shift_Unit(.UnitX_type, .UnitX, 0)
                    End With

                End With

            Else


                ' In append mode only the date shift is computed again, because the time zero may
                ' have moved.
                If VAR_InfoGraph_XY(Indice).UnitX = "date" Then
                    With VAR_InfoGraph_XY(Indice)
                        .UnitXshift = GEN_Units.Shift_Unit(.UnitX_type, .UnitX, 0)
                    End With
                End If
            End If
                ' The experiment date follows the time zero, whichever mode was used.
                GEN_Info.Date_Experiment = GEN_Info.Date_Temps_Zero

        End With
    End Sub

    Public Sub Select_DisplayGraph_DAQ()
        If Indice = 0 Then Exit Sub
    End Sub

    ''' <summary>
    ''' Sets the main window caption from the sub-category, names the display and record properties
    ''' of each channel, then opens the home form that matches the board layout.
    ''' </summary>
    Public Sub Select_Initialisation_DAQ()
        Dim i As Integer
        frmGEN_Main.mnuDisplayGraph.Enabled = True
        Select Case GEN_Info.SousCategorie
            Case "LabCon"
                frmGEN_Main.Text = "LabCon  - " + GEN_Info.NomProjet
            Case "ATAP"
                frmGEN_Main.Text = "ATAP  - " + GEN_Info.NomProjet
            Case Else
                frmGEN_Main.Text = "Data Acquisition  - " + GEN_Info.NomProjet
        End Select
        '
        'Création des propriétés (titre des colonnes en tête dans excel)
        For i = 1 To DAQ.Total_NumberChannels
            With Channel(i)
                ' The display and record property slots of each channel are named "<channel> -
                ' display" and "<channel> - record".
                VAR_InfoProperties(.I_Data_Display).Name = .Name + " - display"
                VAR_InfoProperties(.I_Data_Record).Name = .Name + " - record"
            End With
        Next i
        '
        'Choix multi-prise (PMD_Multi) ou monoprise
        If GEN_Info.SousCategorie = "PMD_Multi" Then
            'Ouverture de la fenêtre DAQ_home en arrière-plan
            Navigation.Flag_Initialization = True
            ' Flag_Initialization stays true while the form is shown, set up and has its voltage
            ' table built. It is cleared only after DAQ_Moteur returns.
            frmDAQ_home_multi.Show()
            frmDAQ_home_multi.Activate()
            'Initialisation des paramètres d'acquisitions et remplissage des menus
            frmDAQ_home_multi.DAQ_Init_Feuille()
            'Création du tableau de tension
            frmDAQ_home_multi.DAQ_Moteur()
            Navigation.Flag_Initialization = False

        Else
            'Ouverture de la fenêtre DAQ_home en arrière-plan
            Navigation.Flag_Initialization = True
            frmDAQ_home.Show()
            frmDAQ_home.Activate()
            'Initialisation des paramètres d'acquisitions et remplissage des menus
            frmDAQ_home.DAQ_Init_Feuille()
            'Création du tableau de tension
            frmDAQ_home.DAQ_Moteur()
            Navigation.Flag_Initialization = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the graph/table selection form for single or multi-board use and refreshes its frames.
    ''' </summary>
    Public Sub Select_MnuDisplayGraph_DAQ()


        ' A missing sub-category is normalised to an empty string before it is compared.
        If IsNothing(GEN_Info.SousCategorie) Then GEN_Info.SousCategorie = ""
        If GEN_Info.SousCategorie = "PMD_Multi" Then
            Navigation.Flag_Initialization = True
            frmDAQ_GraphTable_Selection_Multi.Show()
            Navigation.Flag_Initialization = False
            frmDAQ_GraphTable_Selection_Multi.Actualise_Frames()
            frmDAQ_GraphTable_Selection_Multi.Activate()
        Else
            Navigation.Flag_Initialization = True
            frmDAQ_GraphTable_Selection.Show()
            ' The flag is cleared before Actualise_Frames, so the refresh runs outside
            ' initialisation mode.
            Navigation.Flag_Initialization = False
            frmDAQ_GraphTable_Selection.Actualise_Frames()
            frmDAQ_GraphTable_Selection.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Runs the acquisition engine of the form that matches the sub-category: multi-board,
    ''' DarcyCap, or the default single board.
    ''' </summary>
    Public Sub Select_Moteur_DAQ()
        If IsNothing(GEN_Info.SousCategorie) Then GEN_Info.SousCategorie = ""

        If GEN_Info.SousCategorie = "PMD_Multi" Then
            frmDAQ_home_multi.DAQ_Moteur()
        Else
            If GEN_Info.SousCategorie = "DarcyCap" Then
                frmDarcyCap_DAQhome.DarcyCapDAQ_Moteur()
            Else

                frmDAQ_home.DAQ_Moteur()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Navigation.Flag_ASCII_BackUp_File chooses between opening an ASCII backup and opening the
    ''' binary format.
    ''' </summary>
    Public Sub Select_Open_DAQ()
        'Ouvrir fichier Backup Format ASCII
        If Navigation.Flag_ASCII_BackUp_File = True Then
            DAQopen_ASCII_BackUp()
        Else   'Ouvrir fichier format binaire
            DAQopen_Open()
        End If

    End Sub
    ''' <summary>
    ''' Refreshes each selection form that is still visible after a graph window closes. The LED
    ''' version below does exactly the same.
    ''' </summary>
    Public Sub Select_Retour_GraphUnload_DAQ()
        If Navigation.Feuille_Visible(FORM_DAQ_GRAPHTABLE) Then frmDAQ_GraphTable_Selection.Actualise_Frames()
        If Navigation.Feuille_Visible(104) Then frmDAQ_GraphTable_Selection_Multi.Actualise_Frames()
        If Navigation.Feuille_Visible(105) Then frmDarcyCap_GraphTable_Selection.Actualise_Frames()
    End Sub
    Public Sub Select_Retour_LEDUnload_DAQ()
        If Navigation.Feuille_Visible(FORM_DAQ_GRAPHTABLE) Then frmDAQ_GraphTable_Selection.Actualise_Frames()
        If Navigation.Feuille_Visible(104) Then frmDAQ_GraphTable_Selection_Multi.Actualise_Frames()
        If Navigation.Feuille_Visible(105) Then frmDarcyCap_GraphTable_Selection.Actualise_Frames()
    End Sub

    ''' <summary>
    ''' Saves the DAQ project. After a "save as", the home form, if visible, is set up again and its
    ''' frames refreshed.
    ''' </summary>
    Public Sub Select_Save_DAQ()
        ' Database activation is switched off before every save.
        GEN_Info.DTB_Activated = False
        DAQSave_Save()
        If Navigation.Feuille_Visible(FORM_DAQ_HOME) And Navigation.Flag_SaveAs Then
            frmDAQ_home.DAQ_Init_Feuille()
            frmDAQ_home.Actualise_Frames()
        End If
    End Sub
    ''' <summary>
    ''' The return type is not declared, so the result is an Object holding the board count. Reading
    ''' it also writes DAQ.NumberBoards as a side effect.
    ''' </summary>
    Private Function GetNumberofDAQCardsFromFile()
        Dim Fic As String = ""
        Dim Nom_param As String = ""

        Dim NumberBoards As Integer = 0
        Try

            Fic = "DAQ_param"
            Call GetFile_Balise(Fic)
            ' If the "DAQ_param" section cannot be found, or reading it throws, the count falls
            ' back to 1.
            If Navigation.SuccesGetData = False Then
                GetNumberofDAQCardsFromFile = 1
                Exit Function
            End If

            Nom_param = Fic & ".NumberBoards"
            Call GetData_Balise(Nom_param, DAQ.NumberBoards, Nothing)
            NumberBoards = DAQ.NumberBoards

        Catch ex As Exception
            GetNumberofDAQCardsFromFile = 1
            Exit Function
        End Try
        ' A stored count of zero is treated as one board.
        If NumberBoards = 0 Then
            NumberBoards = 1
        End If
        GetNumberofDAQCardsFromFile = NumberBoards
    End Function
    ''' <summary>
    ''' Sets the index size and channel count for the board layout before the general and DAQ
    ''' default routines run, and those two must run in this order.
    ''' </summary>
    Public Sub Select_ValeursParDefault_DAQ()
        Dim numberofCards As Integer = 0
        ' A single board uses 20 indexes. Each PMD_Multi board adds 20 indexes and 9 channels: for
        ' example, 3 boards give GEN_IndexMax 60 and Total_NumberChannels 27.
        GEN_IndexMax = 20
        If IsNothing(GEN_Info.SousCategorie) Then GEN_Info.SousCategorie = ""

        If GEN_Info.SousCategorie = "PMD_Multi" Then
            DAQ.NumberBoards = 1 ' one board's layout (GEN_IndexMax 20) unless the project's file names more
            If Not IsNothing(GEN_Info.NomProjet) And GEN_Info.NomProjet <> "" Then
                numberofCards = GetNumberofDAQCardsFromFile()
                If numberofCards = 0 Then
                    numberofCards = 1
                End If
                ' The board count is read only when a project name is set. Otherwise the
                ' single-board layout stays.
                GEN_IndexMax = numberofCards * 20
                DAQ.Total_NumberChannels = numberofCards * 9
            End If
        End If
        '
        GEN_ValeursParDefault()
        '
        ValeursParDefault_DAQ()
    End Sub
    ''' <summary>
    ''' RS232 mode uses a single index before the general and RS232 defaults are applied.
    ''' </summary>
    Public Sub Select_ValeursParDefault_RS232()
        GEN_IndexMax = 1
        '
        GEN_ValeursParDefault()
        '
        ValeursParDefault_RS232()
    End Sub

End Module
