' Lets the user open several database files, lists them, and searches the records they hold by six
' fields. Opening a file appends its path to the shared DataBase lists. Actualise_Records then
' re-reads every record of every open file into the shared Records array.
' Actualise_Tous_les_Champs builds, for each field, a list of distinct values headed by "all" plus
' a value-by-record Boolean grid. Find_Records ANDs the grid rows picked in the six combo boxes
' into DataBase.Matches, and the results list, Navigation.ListIndex and Matches together locate
' the record that is shown, opened or marked. Option Compare Text makes every = and <> on strings
' here case-insensitive, which affects tag matching and value grouping.
Option Compare Text
Option Strict Off
Option Explicit On
Friend Class frmDTB_Home
	Inherits System.Windows.Forms.Form

	' File index (1-based) of each entry of DataBase.Records_Names.
	Private Records_DataBase_Index() As Integer

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' The form opens as an MDI child of the main form, which is shown so the child has a
		' visible container.
		MdiParent = frmGEN_Main
		frmGEN_Main.Show()
	End Sub
	
	Private Sub frmDTB_Home_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyData carries the modifier flags above the key code: Shift is &H10000, Control &H20000
		' and Alt &H40000, so integer division by &H10000 leaves 1, 2 and 4 for them, and And 7
		' keeps just those three bits. Ctrl+Shift gives 3.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Key state is published through Navigation for other code to read; KeyPreview, set on
		' Load, lets the form see keys before its focused control does.
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = (Shift And 7)
	End Sub
	
	Private Sub frmDTB_Home_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Both values are cleared on any key release, even while another key is still held down.
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
	
	Private Sub frmDTB_Home_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Me.KeyPreview = True

        ' Only the position comes back from the saved settings, with 0 when a key is missing;
        ' DTB_HomeWidth and DTB_HomeHeight saved on close are not read here, and the size is fixed
        ' at 951 by 489 on every load.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_HomeLeft", CStr(0)))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_HomeTop", CStr(0)))
		
		Me.Width = 951
		Me.Height = 489
		
		' Pulls the form back when it would fall past the main window: if Top plus 166.67 exceeds
		' Main_Height, Top becomes 20; if Left plus 66.67 exceeds Main_Width, Left becomes 66.67,
		' which rounds to 67 on the integer property.
		If Me.Top + 10000 / 60 > GEN_Info.Main_Height Then
			Me.Top = 1200 / 60
		End If
		If Me.Left + 4000 / 60 > GEN_Info.Main_Width Then
			Me.Left = 4000 / 60
		End If
		
		' Marks the form as shown in Navigation; FormClosing clears the mark for user closes.
		Navigation.Feuille_Visible(FORM_DTB_HOME) = True
	End Sub
	
	Private Sub frmDTB_Home_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Geometry is saved only in the Normal window state, so minimised or maximised bounds
		' never overwrite the stored restored position.
		If ((Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized) And (Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized)) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_HomeLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_HomeTop", CStr(Me.Top))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_HomeWidth", CStr(Me.Width))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_HomeHeight", CStr(Me.Height))
		End If
	End Sub

    Private Sub frmDTB_Home_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged, so this handler never blocks the close.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' The visibility flag is cleared for CloseReason.None and UserClosing. Any other reason
        ' leaves it set.
        If UnloadMode = System.Windows.Forms.CloseReason.None Or UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            Navigation.Feuille_Visible(FORM_DTB_HOME) = False
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub checkDTB_FullPath_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkDTB_FullPath.CheckStateChanged
        ' Actualise_Frames raises Flag_ActualiseFrames while it sets the box from
        ' DataBase.FullPath; returning here keeps that refresh from writing the value back and
        ' redrawing the list, and Flag_Initialization suppresses the handler the same way.
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        If Navigation.Flag_Initialization Then
            Exit Sub
        End If

        ' CheckState is 0 when unchecked and 1 when checked; Affichage_DataFiles treats any
        ' nonzero FullPath as true and then lists full paths.
        DataBase.FullPath = checkDTB_FullPath.CheckState

        Affichage_DataFiles()
    End Sub

    Private Sub cmdDTB_Open_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDTB_Open.Click
        DTB_OpenFile()
    End Sub

    Private Sub DTB_OpenFile()

        ' Any runtime error in the dialog, the file reading or the tag lookups jumps to Err_Open,
        ' which closes channel 1 before reporting.
        On Error GoTo Err_Open

        Dim Error_Number As Integer
        Dim Datafile As Object
        Dim FileName As String
        Dim DataBase_Small As String
        Dim Demand As String
        Dim Balisename As Object
        Dim Balise_Data As Object
        Dim Balise_Chaine As Object
        Dim Nb_DataBases As Integer
        Dim Versi As Object
        Dim SousVersi As Object
        Dim nam As Object
        Dim Dat As String

        'Dispositif d'erreur
        Error_Number = Err.Number
        'Ouverture de l'erreur

        'Changement de repertoire courant et de disque courant
        'Lecture du driver et du repertoire courants
        If Err.Number Then
            ChDrive((My.Application.Info.DirectoryPath))
            ChDir((My.Application.Info.DirectoryPath))
        End If
        Error_Number = Err.Number

        'if erreur
        If Err.Number Then
        End If

        ' Uses the shared open dialog on the main form and starts in the folder of the last opened
        ' database.
        With frmGEN_Main.dlgCommonDialogOpen
            .InitialDirectory = GEN_Info.DTB_current_Dir
            .FileName = ""
            .Title = "Open dataBase File"
            .Filter = "all files (*.*)|*.*|All QUARIDOR files (*.cyd, *.cydx)|*.cyd; *.cydx|QUARIDOR files (*.cydx)|*.cydx"
            ' FilterIndex is 1-based, so 2 selects "All QUARIDOR files".
            .FilterIndex = 2
            ' Cancel or an empty file name leaves DataBase and the file list untouched.
            If .ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            'Lecture du nom de fichier (sans changement de repertoire)
            If Len(.FileName) = 0 Then
                Exit Sub
            End If

            GEN_Info.DTB_current_Name = .FileName
            ' DirectoryInfo.Name returns the last path component, so this is the file name with
            ' its extension; the parent folder plus a separator becomes the start folder for the
            ' next open.
            GEN_Info.DTB_current_NameShort = New System.IO.DirectoryInfo(.FileName).Name
            GEN_Info.DTB_current_Dir = System.IO.Directory.GetParent(GEN_Info.DTB_current_Name).ToString + System.IO.Path.DirectorySeparatorChar

        End With

        'Ouverture du fichier
        FileClose(1)
        ' Channel 1 is closed just before, so a channel left open elsewhere doesn't make this open
        ' fail. Input then reads the file as comma-separated fields one at a time.
        FileOpen(1, GEN_Info.DTB_current_Name, OpenMode.Input)

        ' Reads one field at a time until a field equals GEN_Info.Categorie, compared
        ' case-insensitively. The end-of-file test follows each read, so a file whose last field
        ' is consumed by this loop is rejected with a message.
        Do Until Balise_Chaine = "GEN_Info.Categorie"
            Input(1, Balise_Chaine)
            If EOF(1) Then
                FileClose(1)
                MsgBox("file has moved or not a valid Quaridor file")
                Exit Sub
            End If
        Loop

        Input(1, Balisename)
        Input(1, Datafile)
        FileClose(1)
        ' Only a file whose field after the GEN_Info.Categorie tag is DataBase is accepted;
        ' nothing has been added to the lists yet, so rejecting here leaves DataBase unchanged.
        If Balisename <> "DataBase" Then
            MsgBox("error: this file is not a valid DataBase File")
            Exit Sub
        End If

        With DataBase
            ' The new file takes the next 1-based slot, and every per-file array is grown with
            ' Preserve so entries of already open files are kept. Example: with two files open,
            ' the count becomes 3 and each array is redimensioned to upper bound 3.
            .Nb_DataBases = .Nb_DataBases + 1
            Nb_DataBases = .Nb_DataBases
            ReDim Preserve .List_DataBases(Nb_DataBases)
            ReDim Preserve .List_DataBases_Short(Nb_DataBases)
            ReDim Preserve .SousCategorie(Nb_DataBases)
            ReDim Preserve .Version(Nb_DataBases)
            ReDim Preserve .SousVersion(Nb_DataBases)
            ReDim Preserve .Date_Renamed(Nb_DataBases)

            .List_DataBases(Nb_DataBases) = GEN_Info.DTB_current_Name
            .List_DataBases_Short(Nb_DataBases) = GEN_Info.DTB_current_NameShort

            FileClose(1)

            ' The data file is pointed at the new file before the tag lookups, the same pattern
            ' Actualise_Records uses before reading each file's records.
            GEN_Info.FileGetData = GEN_Info.DTB_current_Name


            Demand = "GEN_Info"
            GetFile_Balise(Demand)


            ' By this point the file is already counted and its names stored. Leaving here takes
            ' the count back, so the file is neither listed nor read.
            If Navigation.SuccesGetData = False Then
                ' The per-file arrays keep their extra slot, but the next open recomputes the slot
                ' from the count and writes over it.
                .Nb_DataBases = .Nb_DataBases - 1
                Exit Sub
            End If

            Demand = "GEN_Info.SousCategorie"
            ' Each lookup writes the value of one GEN_Info tag into the new file's slot of the
            ' matching per-file array.
            GetData_Balise(Demand, .SousCategorie(Nb_DataBases), Balise_Data)

            Demand = "GEN_Info.Version"
            GetData_Balise(Demand, .Version(Nb_DataBases), Versi)

            Demand = "GEN_Info.SousVersion"
            GetData_Balise(Demand, .SousVersion(Nb_DataBases), SousVersi)

            Demand = "GEN_Info.Date"
            GetData_Balise(Demand, .Date_Renamed(Nb_DataBases), nam)

            ' The file list is refreshed first. Actualise_Records then re-reads every record of
            ' every open file, and only after that can the field builders group the new records.
            ' Clearing the results list drops positions that pointed into the old Matches.
            Affichage_DataFiles()

            Actualise_Records()

            listSearch_Result.Items.Clear()
            Actualise_Tous_les_Champs()


        End With

        Exit Sub

Err_Open:
        FileClose(1)
        ' Error 32755 ends the open with no message; every other error gets a generic message.
        ' Channel 1 is closed first in both cases.
        If Err.Number = 32755 Then
            Exit Sub
        End If
        MsgBox("error in opening file")
    End Sub

    Private Sub Affichage_DataFiles()
        Dim Nb_DataBases As Integer
        Dim Nb_Balise As Integer

        With DataBase

            ' The list is rebuilt from scratch so list position p always shows slot p + 1 of the
            ' 1-based arrays; DTB_Close relies on this to turn SelectedIndex into an array slot.
            listDTB_Files.Items.Clear()

            If .Nb_DataBases = 0 Then
                Exit Sub
            End If
            Nb_Balise = .Nb_DataBases
            For Nb_DataBases = 1 To Nb_Balise

                ' FullPath chooses between the stored full path and the name-only form for every
                ' entry at once.
                If .FullPath Then
                    listDTB_Files.Items.Add(.List_DataBases(Nb_DataBases))
                Else
                    listDTB_Files.Items.Add(.List_DataBases_Short(Nb_DataBases))
                End If

            Next Nb_DataBases

        End With
    End Sub

    Private Sub cmdDTB_Close_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDTB_Close.Click
        DTB_Close()
    End Sub

    Private Sub DTB_Close()

        Dim Index_File As Integer
        Dim N_Du_Fichier_Supprime As Integer
        Dim Nb_Balise As Integer
        Dim Nb_DataBases As Integer
        Dim List_DataBases() As String
        Dim List_DataBases_Short() As String

        ' SelectedIndex is 0-based, so position 0 is array slot 1; -1 means nothing is selected.
        Index_File = listDTB_Files.SelectedIndex

        If Index_File = -1 Then
            MsgBox("error: no file selected")
            Exit Sub
        End If

        With DataBase
            Nb_Balise = .Nb_DataBases


            If Nb_Balise = 0 Then
                Exit Sub
            End If

            ' The count drops first, and the two name lists are then rebuilt without the selected
            ' slot.
            .Nb_DataBases = Nb_Balise - 1

            If Nb_Balise = 1 Then
                ' When the only open file is closed, both lists are reset to fresh two-slot
                ' arrays.
                ReDim .List_DataBases(1)
                ReDim .List_DataBases_Short(1)
            Else

                ' The names are copied to local arrays because the ReDim without Preserve a few
                ' steps later clears the shared arrays.
                ReDim List_DataBases(Nb_Balise)
                ReDim List_DataBases_Short(Nb_Balise)

                For Nb_DataBases = 1 To Nb_Balise
                    List_DataBases(Nb_DataBases) = .List_DataBases(Nb_DataBases)
                    List_DataBases_Short(Nb_DataBases) = .List_DataBases_Short(Nb_DataBases)
                Next Nb_DataBases
                ReDim .List_DataBases(Nb_Balise - 1)
                ReDim .List_DataBases_Short(Nb_Balise - 1)

                ' Removes slot Index_File + 1 by shifting everything after it down one. Example:
                ' three files with the second selected (Index_File 1): slot 1 is kept, slot 2
                ' takes old slot 3, and the arrays end at upper bound 2. Index_File 0 shifts every
                ' slot down and drops slot 1.
                If Index_File = 0 Then
                    For Nb_DataBases = 1 To Nb_Balise - 1
                        .List_DataBases(Nb_DataBases) = List_DataBases(Nb_DataBases + 1)
                        .List_DataBases_Short(Nb_DataBases) = List_DataBases_Short(Nb_DataBases + 1)
                    Next Nb_DataBases
                Else
                    For Nb_DataBases = 1 To Index_File
                        .List_DataBases(Nb_DataBases) = List_DataBases(Nb_DataBases)
                        .List_DataBases_Short(Nb_DataBases) = List_DataBases_Short(Nb_DataBases)
                    Next Nb_DataBases
                    For Nb_DataBases = Index_File + 1 To Nb_Balise - 1
                        .List_DataBases(Nb_DataBases) = List_DataBases(Nb_DataBases + 1)
                        .List_DataBases_Short(Nb_DataBases) = List_DataBases_Short(Nb_DataBases + 1)
                    Next Nb_DataBases
                End If

            End If

            Affichage_DataFiles()

            ' Records are re-read from the remaining files, so the results and field values no
            ' longer include the closed file's records.
            Actualise_Records()
            listSearch_Result.Items.Clear()

            ' The six field builders run directly rather than through Actualise_Tous_les_Champs,
            ' so DataBase.Champs_Nb keeps whatever value it already had.
            Actualise_Champs_Categorie()
            Actualise_Champs_SousCategorie()
            Actualise_Champs_Year()
            Actualise_Champs_Experimentator()
            Actualise_Champs_PermeabilityRange()
            Actualise_Champs_Series_Reference()

        End With

    End Sub

    Private Sub Actualise_Champs_Year()
        Dim Nb_DataBases As Integer
        Dim Add As String
        Dim Nb_Records As Integer
        Dim Nb_Champs As Integer
        Dim Nb_Balise As Integer


        'Incrementation du nombre de Categorie si on a pas dejas cette Categorie
        'Sinon on reste avec le meme nombre de Categorie
        'Mise a 0 de la variable categorie si cette annee

        'Identification des Categorieees differentes et comptage
        'On met toutes les valeurs des Categorieees dans une grille associe a l'index du record

        cboYear.Items.Clear()

        With DataBase
            ' With no records the field has no values and its combo stays empty; a one-slot array
            ' is still allocated so later code has an array to index.
            If .Records_Nb = 0 Then
                .Nb_Champs_Year = 0
                ReDim .Champs_Year(1)
            Else

                ' Slot 1 is always the catch-all "all", so combo index k - 1 shows slot k, and
                ' Find_Records turns SelectedIndex + 1 into the Grille_Year row through
                ' Vect_Demande(2).
                .Nb_Champs_Year = 1
                ReDim .Champs_Year(1)
                .Champs_Year(1) = "all"

                Nb_Balise = .Records_Nb

                For Nb_Records = 1 To Nb_Balise

                    ' Deleted records add no value, so a year held only by deleted records
                    ' disappears from the combo.
                    If Records(Nb_Records).Deleted Then
                        GoTo Next_Records
                    End If

                    Add = Records(Nb_Records).Year_Renamed
                    ' Linear search among the values kept so far, "all" included; under Option
                    ' Compare Text, values differing only in case share one entry, and a record
                    ' whose year is literally all joins slot 1.
                    For Nb_Champs = 1 To .Nb_Champs_Year
                        If Add = .Champs_Year(Nb_Champs) Then GoTo Next_Records
                    Next Nb_Champs

                    .Nb_Champs_Year = .Nb_Champs_Year + 1
                    ReDim Preserve .Champs_Year(.Nb_Champs_Year)

                    .Champs_Year(.Nb_Champs_Year) = Add

Next_Records:
                Next Nb_Records

                ' ReDim without Preserve gives a fresh all-False grid, and row 0 and column 0 are
                ' never set. Example: years 2001, 2003, 2001 give values all, 2001, 2003; row 1 is
                ' True for all three records, row 2 for records 1 and 3, row 3 for record 2.
                ReDim .Grille_Year(.Nb_Champs_Year, .Records_Nb)

                For Nb_Records = 1 To .Records_Nb

                    If Records(Nb_Records).Deleted Then
                        GoTo Next_Records_2
                    End If

                    Add = Records(Nb_Records).Year_Renamed
                    ' Every live record matches "all"; a deleted record keeps its whole column
                    ' False and so never matches any selection.
                    .Grille_Year(1, Nb_Records) = True
                    For Nb_Champs = 2 To .Nb_Champs_Year

                        If Add = .Champs_Year(Nb_Champs) Then
                            .Grille_Year(Nb_Champs, Nb_Records) = True
                        End If

                    Next Nb_Champs
Next_Records_2:
                Next Nb_Records


                For Nb_Balise = 1 To .Nb_Champs_Year
                    cboYear.Items.Add(.Champs_Year(Nb_Balise))
                Next Nb_Balise
                ' Selecting index 0 puts this filter back to "all" each time the field is rebuilt.
                cboYear.SelectedIndex = 0
            End If
        End With
    End Sub

    Private Sub Actualise_Records()
        Dim Nb_DataBases As Integer
        Dim Nb_Records As Integer
        Dim Demand As String
        Dim Data As String
        Dim Compteur As Integer

        With DataBase

            ' With no open files the shared Records array shrinks to a single slot and the count
            ' to zero, so the field builders and Find_Records see no records.
            If .Nb_DataBases = 0 Then
                .Records_Nb = 0
                ReDim Records(1)
                Exit Sub
            End If


            ' Extract_Record_Names sets Records_Nb and the name and file-index arrays. Records is
            ' then replaced by a fresh array of that size, so values set in memory earlier, such
            ' as Deleted marks from the delete button, are not carried over.
            Extract_Record_Names()
            ReDim Records(.Records_Nb)

            For Nb_DataBases = 1 To .Nb_DataBases

                If .Records_Nb = 0 Then
                    GoTo Next_DataBases
                End If

                ' Makes this file the data source; every record whose Records_DataBase_Index names
                ' this file is read while it is current. The inner loop scans all records for each
                ' file, so the work grows with files times records.
                GEN_Info.FileGetData = .List_DataBases(Nb_DataBases)

                For Nb_Records = 1 To .Records_Nb


                    With Records(Nb_Records)

                        ' Records of other files are skipped here, since their names would be
                        ' looked up in the wrong file.
                        If Records_DataBase_Index(Nb_Records) <> Nb_DataBases Then
                            GoTo Next_Records
                        End If

                        ' Looks the record up by name in the current file; when
                        ' Navigation.SuccesGetData comes back False the record is left as the
                        ' ReDim made it.
                        GetFile_Balise((DataBase.Records_Names(Nb_Records)))

                        If Navigation.SuccesGetData = False Then
                            GoTo Next_Records
                        End If

                        ' Each tag below is read by name into the matching record field, and the
                        ' record remembers its file slot; the tag Year fills Year_Renamed.
                        .Database_index = Nb_DataBases

                        Demand = "FileName"
                        DTB_GetData_Balise((Demand), .Filename)
Suite_Records_1:
                        Demand = "Path"
                        DTB_GetData_Balise((Demand), .Path)
Suite_Records_2:
                        Demand = "Deleted"
                        DTB_GetData_Balise((Demand), .Deleted)
Suite_Records_3:
                        Demand = "Categorie"
                        DTB_GetData_Balise((Demand), .Categorie)
Suite_Records_4:
                        Demand = "SousCategorie"
                        DTB_GetData_Balise((Demand), .SousCategorie)
Suite_Records_5:

                        Demand = "Version"
                        DTB_GetData_Balise((Demand), .Version)
Suite_Records_6:

                        Demand = "SousVersion"
                        DTB_GetData_Balise((Demand), .SousVersion)
Suite_Records_7:
                        Demand = "Series_Reference"
                        DTB_GetData_Balise((Demand), .Series_Reference)
Suite_Records_8:

                        Demand = "Date_Experiment"
                        DTB_GetData_Balise((Demand), .Date_Experiment)
Suite_Records_9:

                        Demand = "Date_Interpretation"
                        DTB_GetData_Balise((Demand), .Date_Interpretation)
Suite_Records_10:

                        Demand = "Date_Record"
                        DTB_GetData_Balise((Demand), .Date_Record)
Suite_Records_11:

                        Demand = "Year"
                        DTB_GetData_Balise((Demand), .Year_Renamed)
Suite_Records_12:

                        Demand = "Experimentator"
                        DTB_GetData_Balise((Demand), .Experimentator)
Suite_Records_13:
                        Demand = "TypeOfRock"
                        DTB_GetData_Balise((Demand), .TypeOfRock)
Suite_Records_14:
                        Demand = "RockType"
                        DTB_GetData_Balise((Demand), .RockType)
Suite_Records_15:
                        Demand = "Unconsolidated"
                        DTB_GetData_Balise((Demand), .Unconsolidated)
Suite_Records_16:

                        Demand = "SampleName"
                        DTB_GetData_Balise((Demand), .SampleName)
Suite_Records_17:
                        Demand = "SampleNb"
                        DTB_GetData_Balise((Demand), .SampleNb)
Suite_Records_18:
                        Demand = "Depth"
                        DTB_GetData_Balise((Demand), .Depth)
Suite_Records_19:
                        Demand = "Well"
                        DTB_GetData_Balise((Demand), .Well)
Suite_Records_20:
                        Demand = "Client"
                        DTB_GetData_Balise((Demand), .Client)
Suite_Records_21:
                        Demand = "MeanRadius_Intrusion_SI"
                        DTB_GetData_Balise((Demand), .MeanRadius_Intrusion_SI)
Suite_Records_22:

                        Demand = "DoublePorosity"
                        DTB_GetData_Balise((Demand), .DoublePorosity)
Suite_Records_23:

                        Demand = "Permeability_SI"
                        DTB_GetData_Balise((Demand), .Permeability_SI)
Suite_Records_24:

                        Demand = "PermeabilityRange"
                        DTB_GetData_Balise((Demand), .PermeabilityRange)
Suite_Records_25:

Next_Records:
                    End With

                Next Nb_Records

Next_DataBases:
            Next Nb_DataBases

        End With

        Exit Sub

    End Sub

    Private Sub Extract_Record_Names()
        Dim Nb_DataBases As Integer
        Dim FileName As String
        Dim Balisename As String = "GEN_Info"
        Dim Demand As String
        Dim Balise_Data As String
        Dim Versi As Object
        Dim SousVersi As Object

        With DataBase

            ' Starts over on every call: both arrays are reset and Records_Nb returns to 0, then
            ' every open file is rescanned in list order.
            ReDim .Records_Names(1)
            ReDim Records_DataBase_Index(1)
            .Records_Nb = 0

            For Nb_DataBases = 1 To .Nb_DataBases
                'Ouverture du fichier
                FileClose(1)
                FileOpen(1, .List_DataBases(Nb_DataBases), OpenMode.Input)
                Balisename = "GEN_Info"

                ' Each pass reads three fields: the record name, the tag and its value.
                Do While Not EOF(1)
                    Input(1, FileName)
                    Input(1, Demand)
                    Input(1, Balise_Data)

                    ' Balisename is reset for each file, so a file's first record always adds a
                    ' new entry.
                    If FileName <> Balisename Then
                        ' A new record is counted each time the first field changes from the
                        ' previous one, unless it begins with GEN_Info (first eight characters,
                        ' case-insensitive), which marks file-level data. Example: rows named A,
                        ' A, B, A give three records A, B, A, since only consecutive repeats are
                        ' merged.
                        If (Strings.Left(FileName, 8) <> "GEN_Info") Then
                            Balisename = FileName
                            .Records_Nb = .Records_Nb + 1
                            ReDim Preserve .Records_Names(.Records_Nb)
                            .Records_Names(.Records_Nb) = FileName
                            ReDim Preserve Records_DataBase_Index(.Records_Nb)
                            ' The file's slot number is stored beside the name, keeping the two
                            ' arrays parallel.
                            Records_DataBase_Index(.Records_Nb) = Nb_DataBases
                        End If
                    End If
                Loop

                FileClose(1)

            Next Nb_DataBases
        End With

    End Sub

    Private Sub Actualise_Champs_Experimentator()

        Dim Nb_DataBases As Integer
        Dim Add As String
        Dim Nb_Records As Integer
        Dim Nb_Champs As Integer
        Dim Nb_Balise As Integer


        'Incrementation du nombre de Categorie si on a pas dejas cette Categorie
        'Sinon on reste avec le meme nombre de Categorie
        'Mise a 0 de la variable categorie si cette annee

        'Identification des Categorieees differentes et comptage
        'On met toutes les valeurs des Categorieees dans une grille associe a l'index du record

        cboExperimentator.Items.Clear()

        With DataBase
            If .Records_Nb = 0 Then
                .Nb_Champs_Experimentator = 0
                ReDim .Champs_Experimentator(1)
            Else

                ' Same grouping as the year field, applied to Experimentator; Find_Records reads
                ' Grille_Experimentator through Vect_Demande(3).
                .Nb_Champs_Experimentator = 1
                ReDim .Champs_Experimentator(1)
                .Champs_Experimentator(1) = "all"

                Nb_Balise = .Records_Nb

                For Nb_Records = 1 To Nb_Balise

                    If Records(Nb_Records).Deleted Then
                        GoTo Next_Records
                    End If

                    ' Experimentator names are grouped case-insensitively, so two spellings
                    ' differing only in case share one entry.
                    Add = Records(Nb_Records).Experimentator
                    For Nb_Champs = 1 To .Nb_Champs_Experimentator
                        If Add = .Champs_Experimentator(Nb_Champs) Then GoTo Next_Records
                    Next Nb_Champs

                    .Nb_Champs_Experimentator = .Nb_Champs_Experimentator + 1
                    ReDim Preserve .Champs_Experimentator(.Nb_Champs_Experimentator)

                    .Champs_Experimentator(.Nb_Champs_Experimentator) = Add

Next_Records:
                Next Nb_Records

                ReDim .Grille_Experimentator(.Nb_Champs_Experimentator, .Records_Nb)

                For Nb_Records = 1 To .Records_Nb

                    If Records(Nb_Records).Deleted Then
                        GoTo Next_Records_2
                    End If

                    Add = Records(Nb_Records).Experimentator
                    .Grille_Experimentator(1, Nb_Records) = True
                    For Nb_Champs = 2 To .Nb_Champs_Experimentator

                        If Add = .Champs_Experimentator(Nb_Champs) Then
                            .Grille_Experimentator(Nb_Champs, Nb_Records) = True
                        End If

                    Next Nb_Champs
Next_Records_2:
                Next Nb_Records


                For Nb_Balise = 1 To .Nb_Champs_Experimentator
                    cboExperimentator.Items.Add(.Champs_Experimentator(Nb_Balise))
                Next Nb_Balise
                cboExperimentator.SelectedIndex = 0
            End If
        End With


    End Sub

    Private Sub Actualise_Champs_PermeabilityRange()
        Dim Nb_DataBases As Integer
        Dim Add As String
        Dim Nb_Records As Integer
        Dim Nb_Champs As Integer
        Dim Nb_Balise As Integer

        'Incrementation du nombre de Categorie si on a pas dejas cette Categorie
        'Sinon on reste avec le meme nombre de Categorie
        'Mise a 0 de la variable categorie si cette annee

        'Identification des Categorieees differentes et comptage
        'On met toutes les valeurs des Categorieees dans une grille associe a l'index du record

        cboPermeabilityrange.Items.Clear()

        With DataBase
            If .Records_Nb = 0 Then
                .Nb_Champs_PermeabilityRange = 0
                ReDim .Champs_PermeabilityRange(1)
            Else
                ' Same grouping as the year field, applied to PermeabilityRange; Find_Records
                ' reads Grille_PermeabilityRange through Vect_Demande(4).
                .Nb_Champs_PermeabilityRange = 1
                ReDim .Champs_PermeabilityRange(1)
                .Champs_PermeabilityRange(1) = "all"

                Nb_Balise = .Records_Nb
                For Nb_Records = 1 To Nb_Balise

                    If Records(Nb_Records).Deleted Then
                        GoTo Next_Records
                    End If

                    ' The range is held in the String Add, so ranges are grouped by their text,
                    ' not by numeric value.
                    Add = Records(Nb_Records).PermeabilityRange
                    For Nb_Champs = 1 To .Nb_Champs_PermeabilityRange
                        If Add = .Champs_PermeabilityRange(Nb_Champs) Then GoTo Next_Records
                    Next Nb_Champs

                    .Nb_Champs_PermeabilityRange = .Nb_Champs_PermeabilityRange + 1
                    ReDim Preserve .Champs_PermeabilityRange(.Nb_Champs_PermeabilityRange)

                    .Champs_PermeabilityRange(.Nb_Champs_PermeabilityRange) = Add

Next_Records:
                Next Nb_Records

                ReDim .Grille_PermeabilityRange(.Nb_Champs_PermeabilityRange, .Records_Nb)

                For Nb_Records = 1 To .Records_Nb
                    If Records(Nb_Records).Deleted Then
                        GoTo Next_Records_2
                    End If

                    Add = Records(Nb_Records).PermeabilityRange
                    .Grille_PermeabilityRange(1, Nb_Records) = True
                    For Nb_Champs = 2 To .Nb_Champs_PermeabilityRange

                        If Add = .Champs_PermeabilityRange(Nb_Champs) Then
                            .Grille_PermeabilityRange(Nb_Champs, Nb_Records) = True
                        End If

                    Next Nb_Champs

Next_Records_2:

                Next Nb_Records


                For Nb_Balise = 1 To .Nb_Champs_PermeabilityRange
                    cboPermeabilityrange.Items.Add(.Champs_PermeabilityRange(Nb_Balise))
                Next Nb_Balise
                cboPermeabilityrange.SelectedIndex = 0
            End If
        End With
    End Sub

    Private Sub Actualise_Champs_Categorie()
        Dim Nb_DataBases As Integer
        Dim Add As String
        Dim Nb_Records As Integer
        Dim Nb_Champs As Integer
        Dim Nb_Balise As Integer


        'Incrementation du nombre de Categorie si on a pas dejas cette Categorie
        'Sinon on reste avec le meme nombre de Categorie
        'Mise a 0 de la variable categorie si cette annee

        'Identification des Categorieees differentes et comptage
        'On met toutes les valeurs des Categorieees dans une grille associe a l'index du record

        cboCategorie.Items.Clear()

        With DataBase
            If .Records_Nb = 0 Then
                .Nb_Champs_Categorie = 0
                ReDim .Champs_Categorie(1)
            Else

                ' Same grouping as the year field: slot 1 is "all" and the distinct live values
                ' follow in first-seen record order. Find_Records reads Grille_Categorie through
                ' Vect_Demande(1).
                .Nb_Champs_Categorie = 1
                ReDim .Champs_Categorie(1)
                .Champs_Categorie(1) = "all"

                Nb_Balise = .Records_Nb

                For Nb_Records = 1 To Nb_Balise

                    If Records(Nb_Records).Deleted Then
                        GoTo Next_Records
                    End If

                    Add = Records(Nb_Records).Categorie
                    For Nb_Champs = 1 To .Nb_Champs_Categorie
                        If Add = .Champs_Categorie(Nb_Champs) Then GoTo Next_Records
                    Next Nb_Champs

                    .Nb_Champs_Categorie = .Nb_Champs_Categorie + 1
                    ReDim Preserve .Champs_Categorie(.Nb_Champs_Categorie)

                    .Champs_Categorie(.Nb_Champs_Categorie) = Add

Next_Records:
                Next Nb_Records

                ReDim .Grille_Categorie(.Nb_Champs_Categorie, .Records_Nb)

                For Nb_Records = 1 To .Records_Nb

                    If Records(Nb_Records).Deleted Then
                        GoTo Next_Records_2
                    End If

                    Add = Records(Nb_Records).Categorie
                    .Grille_Categorie(1, Nb_Records) = True
                    For Nb_Champs = 2 To .Nb_Champs_Categorie

                        If Add = .Champs_Categorie(Nb_Champs) Then
                            .Grille_Categorie(Nb_Champs, Nb_Records) = True
                        End If

                    Next Nb_Champs
Next_Records_2:
                Next Nb_Records


                For Nb_Balise = 1 To .Nb_Champs_Categorie
                    cboCategorie.Items.Add(.Champs_Categorie(Nb_Balise))
                Next Nb_Balise
                cboCategorie.SelectedIndex = 0
            End If

        End With

    End Sub

    Private Sub cmdFind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFind.Click
        Find_Records()
    End Sub

    Private Sub Find_Records()
        Dim Nb_Balise As Integer
        Dim Nb_Records As Integer
        Dim Result As Boolean
        Dim Pos As Integer
        Dim Index As Integer

        With DataBase
            ' ReDim gives slots 0 to Champs_Nb; Actualise_Tous_les_Champs sets Champs_Nb to 6, so
            ' slots 1 to 6 exist for the six filters.
            ReDim .Vect_Demande(.Champs_Nb)

            ' Each combo's SelectedIndex + 1 is the grid row for its value, since slot 1 of every
            ' field is "all". An empty combo gives -1 + 1 = 0, a row that is never set True.
            .Vect_Demande(1) = cboCategorie.SelectedIndex + 1
            .Vect_Demande(2) = cboYear.SelectedIndex + 1
            .Vect_Demande(3) = cboExperimentator.SelectedIndex + 1
            .Vect_Demande(4) = cboPermeabilityrange.SelectedIndex + 1
            .Vect_Demande(5) = cboSousCategorie.SelectedIndex + 1
            .Vect_Demande(6) = cboSeries_Reference.SelectedIndex + 1

            .Matches_Nb = 0
            ReDim .Matches(1)
            Result = True

            For Nb_Records = 1 To .Records_Nb
                ' A record matches only when it is True in the chosen row of all six grids.
                ' Example: category row 2 with "all" everywhere else keeps exactly the live
                ' records whose category is the first value after "all".
                Result = .Grille_Categorie(.Vect_Demande(1), Nb_Records)
                Result = Result And .Grille_Year(.Vect_Demande(2), Nb_Records)
                Result = Result And .Grille_Experimentator(.Vect_Demande(3), Nb_Records)
                Result = Result And .Grille_PermeabilityRange(.Vect_Demande(4), Nb_Records)
                Result = Result And .Grille_SousCategorie(.Vect_Demande(5), Nb_Records)
                Result = Result And .Grille_Series_Reference(.Vect_Demande(6), Nb_Records)

                ' Matches collects the matching record indexes, 1-based and in ascending order.
                If Result Then
                    .Matches_Nb = .Matches_Nb + 1
                    ReDim Preserve .Matches(.Matches_Nb)
                    .Matches(.Matches_Nb) = Nb_Records
                End If

            Next Nb_Records

            ' Ordre_Alphabetique fills Records_Alphabetique for the matches, and the list below
            ' reads Matches through it.
            Call Ordre_Alphabetique()

            ' The count label is set even when no file is open; the list stays empty in that case.
            lblSearch_Result.Text = Format(.Matches_Nb, "0") & " record(s) found"
            listSearch_Result.Items.Clear()
            If .Nb_DataBases = 0 Then
                GoTo Next_Records
            End If

            If .Matches_Nb Then

                For Nb_Balise = 1 To .Matches_Nb
                    'Ajouts dans la box de Reference
                    Index = .Records_Alphabetique(Nb_Balise)
                    ' List position p - 1 shows Records_Names(Matches(Records_Alphabetique(p))).
                    ' Ordre_Alphabetique maps each p to itself, so list order equals Matches
                    ' order, which Affichage_Record and Open_Manip rely on when they read
                    ' Matches(ListIndex + 1).
                    Pos = .Matches(Index)
                    listSearch_Result.Items.Add(.Records_Names(Pos))
                Next Nb_Balise

                ' Setting the selection raises SelectedIndexChanged, which stores ListIndex and
                ' shows the first match unless Flag_Initialization is set.
                listSearch_Result.SelectedIndex = 0

            End If

Next_Records:

            ' Called in every case; it returns at once when the list is empty.
            Call Affichage_Record()

        End With

    End Sub


    Private Sub listSearch_Result_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles listSearch_Result.SelectedIndexChanged
        If Navigation.Flag_Initialization = True Then
            Exit Sub
        End If
        ' Clearing the list can raise this event with nothing to show, so an empty list is
        ' ignored.
        If listSearch_Result.Items.Count = 0 Then
            Exit Sub
        End If
        ' Navigation.ListIndex holds the selection for Affichage_Record, Open_Manip and both
        ' delete handlers.
        Navigation.ListIndex = listSearch_Result.SelectedIndex

        Affichage_Record()

    End Sub

    Private Sub listSearch_Result_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles listSearch_Result.DoubleClick
        Open_Manip()
    End Sub

    Private Sub Affichage_Record()
        Dim Index_Records_manip As Integer
        Dim Pos_Records As Integer
        Dim Permeability As Double

        If listSearch_Result.Items.Count = 0 Then
            Exit Sub
        End If

        ' ListIndex is 0-based and Matches is 1-based, so list position 0 maps to Matches(1), the
        ' index into Records.
        Index_Records_manip = 1 + Navigation.ListIndex
        Pos_Records = DataBase.Matches(Index_Records_manip)

        With Records(Pos_Records)

            RichTextBoxRecord_Path.Text = .Path
            txtRecord_Categorie.Text = .Categorie
            txtRecord_SousCategorie.Text = .SousCategorie

            txtRecord_Series_Reference.Text = .Series_Reference

            txtRecord_Year.Text = .Year_Renamed
            txtRecord_Date_Experiment.Text = .Date_Experiment
            txtRecord_Experimentator.Text = .Experimentator
            txtRecord_Client.Text = .Client
            txtRecord_SampleName.Text = .SampleName
            txtRecord_Well.Text = .Well
            txtRecord_TypeOfRock.Text = .TypeOfRock
            txtRecord_RockType.Text = .RockType

            ' An empty unit falls back to mdarcy before the conversion.
            If DataBase.Permeability_U = "" Then
                DataBase.Permeability_U = "mdarcy"
            End If

            ' The stored SI permeability is divided by the factor Factor_Unit returns for the
            ' chosen unit. The format string is also kept in the text box's AccessibleDescription,
            ' where Actualise_Format reads it back.
            Permeability = .Permeability_SI / Factor_Unit("permeability", DataBase.Permeability_U)
            txtRecord_Permeability_SI.Text = Format(Permeability, DataBase.Permeability_F)
            txtRecord_Permeability_SI.AccessibleDescription = DataBase.Permeability_F

            ' The SI mean radius is multiplied by 1,000,000 for display; with format 0.000, a
            ' radius of 2.5E-6 shows as 2.500.
            Permeability = .MeanRadius_Intrusion_SI * 1000000#

            txtRecord_MeanRadius_SI.Text = Format(Permeability, DataBase.Mean_Radius_F)
            txtRecord_MeanRadius_SI.AccessibleDescription = DataBase.Mean_Radius_F

        End With

    End Sub

    Private Sub cmdOpen_Manip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpen_Manip.Click
        Open_Manip()
    End Sub

    Private Sub Open_Manip()
        Dim Index_Records_manip As Integer
        Dim Pos_Records As Integer

        If listSearch_Result.Items.Count = 0 Then
            Exit Sub
        End If

        ' ListIndex below 0 means nothing is selected.
        If Navigation.ListIndex < 0 Then
            MsgBox("error: you must select a record")
            Exit Sub
        End If
        ' The wait cursor covers the call to Ouverture and is reset after it returns.
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        Index_Records_manip = 1 + Navigation.ListIndex
        Pos_Records = DataBase.Matches(Index_Records_manip)

        With Records(Pos_Records)
            ' The record's path becomes the project name, the data file and the Cyd directory in
            ' GEN_Info, and its file name the short project name, before Ouverture is called.
            GEN_Info.NomProjet = .Path
            GEN_Info.NomProjetShort = .Filename
            GEN_Info.FileGetData = .Path
            GEN_Info.Dir_Cyd = .Path

            Ouverture()
        End With

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub

    Public Sub Actualise_Frames()
        ' On Error Resume Next lets each step fail on its own, so a bad stored selection or an
        ' unsized array skips that step and the flag is still cleared at the end.
        On Error Resume Next

        Dim Nb_Balise As Integer


        ' While this flag is True the check-box and unit-combo handlers return at once, so filling
        ' controls here doesn't save settings or redraw the record.
        Navigation.Flag_ActualiseFrames = True

        With DataBase

            ' The unit and both display formats come from the saved settings, with mdarcy and
            ' 0.000 as defaults.
            .Permeability_U = GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_Permeability_U", "mdarcy")
            .Permeability_F = GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_Permeability_F", "0.000")
            .Mean_Radius_F = GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_Mean_Radius_F", "0.000")

            ' When FullPath holds a Boolean, negation turns VB's True (-1) into 1,
            ' CheckState.Checked; False stays 0, Unchecked.
            checkDTB_FullPath.CheckState = -.FullPath
            ' Only the left position is reapplied here; Top is left as it is.
            Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_HomeLeft", CStr(0)))
            Call Affichage_DataFiles()

            cboCategorie.Items.Clear()

            ' Each combo is refilled from the stored field values without rebuilding the grids,
            ' and its selection comes back from Vect_Demande, the rows used by the last
            ' Find_Records. Example: Vect_Demande(1) = 3 selects index 2, the second value after
            ' "all".
            If .Nb_Champs_Categorie > 0 Then
                For Nb_Balise = 1 To .Nb_Champs_Categorie
                    cboCategorie.Items.Add(.Champs_Categorie(Nb_Balise))
                Next Nb_Balise

                cboCategorie.SelectedIndex = .Vect_Demande(1) - 1
            End If

            cboYear.Items.Clear()

            If .Nb_Champs_Year > 0 Then
                For Nb_Balise = 1 To .Nb_Champs_Year
                    cboYear.Items.Add(.Champs_Year(Nb_Balise))
                Next Nb_Balise

                cboYear.SelectedIndex = .Vect_Demande(2) - 1
            End If

            cboExperimentator.Items.Clear()

            If .Nb_Champs_Experimentator > 0 Then
                For Nb_Balise = 1 To .Nb_Champs_Experimentator
                    cboExperimentator.Items.Add(.Champs_Experimentator(Nb_Balise))
                Next Nb_Balise

                cboExperimentator.SelectedIndex = .Vect_Demande(3) - 1
            End If

            cboPermeabilityrange.Items.Clear()

            If .Nb_Champs_PermeabilityRange > 0 Then
                For Nb_Balise = 1 To .Nb_Champs_PermeabilityRange
                    cboPermeabilityrange.Items.Add(.Champs_PermeabilityRange(Nb_Balise))
                Next Nb_Balise

                cboPermeabilityrange.SelectedIndex = .Vect_Demande(4) - 1
            End If

            cboSousCategorie.Items.Clear()

            If .Nb_Champs_SousCategorie > 0 Then
                For Nb_Balise = 1 To .Nb_Champs_SousCategorie
                    cboSousCategorie.Items.Add(.Champs_SousCategorie(Nb_Balise))
                Next Nb_Balise

                cboSousCategorie.SelectedIndex = .Vect_Demande(5) - 1
            End If

            cboSeries_Reference.Items.Clear()

            If .Nb_Champs_Series_Reference > 0 Then
                For Nb_Balise = 1 To .Nb_Champs_Series_Reference
                    cboSeries_Reference.Items.Add(.Champs_Series_Reference(Nb_Balise))
                Next Nb_Balise

                cboSeries_Reference.SelectedIndex = .Vect_Demande(6) - 1
            End If

            ' GEN_Combo_Unit fills the unit combo for permeability, then the stored unit is shown
            ' as its text.
            Call GEN_Combo_Unit(cboUnit_Permeability, "permeability")
            cboUnit_Permeability.Text = .Permeability_U

        End With

        Navigation.Flag_ActualiseFrames = False

    End Sub

    Public Sub Actualise_Format()
        With DataBase

            ' The formats are taken from the two text boxes' AccessibleDescription, saved to the
            ' settings, and the record is redrawn with them.
            .Permeability_F = txtRecord_Permeability_SI.AccessibleDescription
            .Mean_Radius_F = txtRecord_MeanRadius_SI.AccessibleDescription

            SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_Permeability_F", .Permeability_F)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_Mean_Radius_F", .Mean_Radius_F)

            Call Affichage_Record()
        End With
    End Sub

    Private Sub cboUnit_Permeability_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Permeability.SelectedIndexChanged

        ' Skipped while Actualise_Frames or initialisation sets the combo, so only a user change
        ' is saved.
        If Navigation.Flag_ActualiseFrames = True Then
            Exit Sub
        End If

        If Navigation.Flag_Initialization Then
            Exit Sub
        End If

        With DataBase
            ' The chosen unit is kept in DataBase and in the settings, then the shown permeability
            ' is recomputed in it.
            .Permeability_U = cboUnit_Permeability.Text
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_Permeability_U", .Permeability_U)
            Call Affichage_Record()
        End With

    End Sub

    Private Sub Actualise_Champs_SousCategorie()
        Dim Nb_DataBases As Integer
        Dim Add As String
        Dim Nb_Records As Integer
        Dim Nb_Champs As Integer
        Dim Nb_Balise As Integer


        'Incrementation du nombre de Categorie si on a pas dejas cette Categorie
        'Sinon on reste avec le meme nombre de Categorie
        'Mise a 0 de la variable categorie si cette annee

        'Identification des Categorieees differentes et comptage
        'On met toutes les valeurs des Categorieees dans une grille associe a l'index du record

        cboSousCategorie.Items.Clear()

        With DataBase
            If .Records_Nb = 0 Then
                .Nb_Champs_SousCategorie = 0
                ReDim .Champs_SousCategorie(1)
            Else

                ' Same grouping as the year field, applied to SousCategorie; Find_Records reads
                ' Grille_SousCategorie through Vect_Demande(5).
                .Nb_Champs_SousCategorie = 1
                ReDim .Champs_SousCategorie(1)
                .Champs_SousCategorie(1) = "all"

                Nb_Balise = .Records_Nb

                For Nb_Records = 1 To Nb_Balise

                    If Records(Nb_Records).Deleted Then
                        GoTo Next_Records
                    End If

                    Add = Records(Nb_Records).SousCategorie
                    For Nb_Champs = 1 To .Nb_Champs_SousCategorie
                        If Add = .Champs_SousCategorie(Nb_Champs) Then GoTo Next_Records
                    Next Nb_Champs

                    .Nb_Champs_SousCategorie = .Nb_Champs_SousCategorie + 1
                    ReDim Preserve .Champs_SousCategorie(.Nb_Champs_SousCategorie)

                    .Champs_SousCategorie(.Nb_Champs_SousCategorie) = Add

Next_Records:
                Next Nb_Records

                ReDim .Grille_SousCategorie(.Nb_Champs_SousCategorie, .Records_Nb)

                For Nb_Records = 1 To .Records_Nb

                    If Records(Nb_Records).Deleted Then
                        GoTo Next_Records_2
                    End If

                    Add = Records(Nb_Records).SousCategorie
                    .Grille_SousCategorie(1, Nb_Records) = True
                    For Nb_Champs = 2 To .Nb_Champs_SousCategorie

                        If Add = .Champs_SousCategorie(Nb_Champs) Then
                            .Grille_SousCategorie(Nb_Champs, Nb_Records) = True
                        End If

                    Next Nb_Champs
Next_Records_2:
                Next Nb_Records


                For Nb_Balise = 1 To .Nb_Champs_SousCategorie
                    cboSousCategorie.Items.Add(.Champs_SousCategorie(Nb_Balise))
                Next Nb_Balise
                cboSousCategorie.SelectedIndex = 0
            End If

        End With

    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        DTB_DeleteRecord()
    End Sub

    Private Sub DTB_DeleteRecord()
        ' Navigation.Modif is set before the checks, so it is True even when no record ends up
        ' marked.
        Navigation.Modif = True

        Dim Index_Records_manip As Integer
        Dim Pos_Records As Integer

        If listSearch_Result.Items.Count = 0 Then
            Exit Sub
        End If
        If Navigation.ListIndex < 0 Then
            MsgBox("error: you must select a record")
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        Index_Records_manip = 1 + Navigation.ListIndex
        Pos_Records = DataBase.Matches(Index_Records_manip)


        ' The mark lives in memory only. Rebuilding the fields drops values held only by deleted
        ' records and sets every filter back to "all", and Find_Records then lists the remaining
        ' live records.
        Records(Pos_Records).Deleted = True
        Actualise_Tous_les_Champs()

        Find_Records()

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

        With DataBase

        End With

    End Sub
    Private Sub Actualise_Tous_les_Champs()
        ' Champs_Nb is set before Find_Records sizes Vect_Demande from it; 6 covers the six
        ' builders and six combo filters. Each builder also selects "all" in its combo.
        DataBase.Champs_Nb = 6
        Actualise_Champs_Categorie()
        Actualise_Champs_SousCategorie()
        Actualise_Champs_Year()
        Actualise_Champs_Experimentator()
        Actualise_Champs_PermeabilityRange()
        Actualise_Champs_Series_Reference()
    End Sub


    Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
        Dim Nb_Record As Integer

        ' With no records there is nothing to restore.
        If DataBase.Records_Nb = 0 Then
            Exit Sub
        End If
        For Nb_Record = 1 To DataBase.Records_Nb
            ' 0 converts to False, clearing every Deleted mark, so all records return to the field
            ' values and results.
            Records(Nb_Record).Deleted = 0
        Next Nb_Record

        Call Actualise_Tous_les_Champs()

        Find_Records()

    End Sub
    Private Sub Actualise_Champs_Series_Reference()
        Dim Nb_DataBases As Integer
        Dim Add As String
        Dim Nb_Records As Integer
        Dim Nb_Champs As Integer
        Dim Nb_Balise As Integer


        'Incrementation du nombre de Categorie si on a pas dejas cette Categorie
        'Sinon on reste avec le meme nombre de Categorie
        'Mise a 0 de la variable categorie si cette annee

        'Identification des Categorieees differentes et comptage
        'On met toutes les valeurs des Categorieees dans une grille associe a l'index du record

        cboSeries_Reference.Items.Clear()

        With DataBase
            If .Records_Nb = 0 Then
                .Nb_Champs_Series_Reference = 0
                ReDim .Champs_Series_Reference(1)
            Else

                ' Same grouping as the year field, applied to Series_Reference; Find_Records reads
                ' Grille_Series_Reference through Vect_Demande(6).
                .Nb_Champs_Series_Reference = 1
                ReDim .Champs_Series_Reference(1)
                .Champs_Series_Reference(1) = "all"

                Nb_Balise = .Records_Nb

                For Nb_Records = 1 To Nb_Balise

                    If Records(Nb_Records).Deleted Then
                        GoTo Next_Records
                    End If

                    Add = Records(Nb_Records).Series_Reference
                    For Nb_Champs = 1 To .Nb_Champs_Series_Reference
                        If Add = .Champs_Series_Reference(Nb_Champs) Then GoTo Next_Records
                    Next Nb_Champs

                    .Nb_Champs_Series_Reference = .Nb_Champs_Series_Reference + 1
                    ReDim Preserve .Champs_Series_Reference(.Nb_Champs_Series_Reference)

                    .Champs_Series_Reference(.Nb_Champs_Series_Reference) = Add

Next_Records:
                Next Nb_Records

                ReDim .Grille_Series_Reference(.Nb_Champs_Series_Reference, .Records_Nb)

                For Nb_Records = 1 To .Records_Nb

                    If Records(Nb_Records).Deleted Then
                        GoTo Next_Records_2
                    End If

                    Add = Records(Nb_Records).Series_Reference
                    .Grille_Series_Reference(1, Nb_Records) = True
                    For Nb_Champs = 2 To .Nb_Champs_Series_Reference

                        If Add = .Champs_Series_Reference(Nb_Champs) Then
                            .Grille_Series_Reference(Nb_Champs, Nb_Records) = True
                        End If

                    Next Nb_Champs
Next_Records_2:
                Next Nb_Records


                For Nb_Balise = 1 To .Nb_Champs_Series_Reference
                    cboSeries_Reference.Items.Add(.Champs_Series_Reference(Nb_Balise))
                Next Nb_Balise
                cboSeries_Reference.SelectedIndex = 0
            End If

        End With

    End Sub

    Private Sub Ordre_Alphabetique()
        Dim Str_Nb1 As String
        Dim i As Integer
        Dim j As Integer

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        With DataBase

            ' Nothing is built when no file is open or no record matched; Records_Alphabetique
            ' keeps its previous contents, and Find_Records does not read it in either case.
            If .Nb_DataBases = 0 Then
                GoTo Fin
            End If

            If .Matches_Nb = 0 Then
                GoTo Fin
            End If

            ' Str_Nb1 is a String holding a record number; Option Strict Off converts it to and
            ' from Integer when it indexes or is stored.
            Str_Nb1 = 1
            ReDim .Records_Alphabetique(.Matches_Nb)
            ReDim .Records_Flag_Alpha(.Matches_Nb)

            For i = 1 To .Matches_Nb
                .Records_Flag_Alpha(i) = False
            Next i

            ' Each slot j gets j and its flag True, so the order handed to Find_Records is Matches
            ' order, ascending by record index. Example: with 3 matches, Records_Alphabetique
            ' becomes 1, 2, 3.
            For j = 1 To .Matches_Nb
                Str_Nb1 = j
                .Records_Flag_Alpha(Str_Nb1) = True
                .Records_Alphabetique(j) = Str_Nb1           'Va donner le numero de Records dans l'ordre alphabetique
            Next j
        End With

Fin:
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub

    Private Sub cmdDeleteRecord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteRecord.Click
        Navigation.Modif = True

        Dim Index_Records_manip As Integer
        Dim Pos_Records As Integer

        If listSearch_Result.Items.Count = 0 Then
            Exit Sub
        End If
        If Navigation.ListIndex < 0 Then
            MsgBox("error: you must select a record")
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        Index_Records_manip = 1 + Navigation.ListIndex
        Pos_Records = DataBase.Matches(Index_Records_manip)


        ' To_be_Removed is separate from Deleted. The field builders and Find_Records test only
        ' Deleted, so the record still appears in the combos and results after this refresh, and
        ' DTB_Save is called afterwards.
        Records(Pos_Records).To_be_Removed = True
        Actualise_Tous_les_Champs()

        Find_Records()

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

        DTB_Save()

    End Sub

End Class
