' Reads a grid of values from a text data file into the shared Map structure and draws it as a 3D
' surface chart. It can also step through a numbered series of such files as an animation and save
' chart images as JPEG. The text and check boxes write their values into Map, and Actualise_Frames
' writes Map back into the controls while Flag_ActualiseFrames is set, so their handlers ignore
' those echoes. load_data fills Map.Value from file unit 1 and then FillSurface rebuilds series 0
' from it; animation builds each file name, calls load_data and saves one image per step when
' export has set Flag_Misc.
Option Compare Text
Option Strict Off
Option Explicit On
Partial Friend Class frmTOOLS_MAP_Home
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Modifier keys sit above bit 16 of KeyData (Shift &amp;H10000, Control &amp;H20000, Alt
    ''' &amp;H40000), so dividing by &amp;H10000 gives 1, 2 or 4 and And 7 keeps only those three;
    ''' for Ctrl+A, KeyData &amp;H20041 gives 2.
    ''' </summary>
    Private Sub frmTOOLS_MAP_Home_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
        GEN_Defaut.Navigation.Flag_KeyShift = Shift And 7

    End Sub
    ''' <summary>
    ''' Any key release clears both shared flags, whichever key went up, so only one key state is
    ''' held at a time.
    ''' </summary>
    Private Sub frmTOOLS_MAP_Home_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        GEN_Defaut.Navigation.Flag_KeyCode = 0 'empty pile when key is released
        GEN_Defaut.Navigation.Flag_KeyShift = 0

    End Sub
    Private Sub frmTOOLS_MAP_Home_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' KeyPreview makes the form receive key events before the focused control, so the flags
        ' are set whatever control has focus.
        KeyPreview = True

		Me.Top = 0
		Me.Left = 0
        Me.Width = 733
        Me.Height = 600

        GEN_Fonctions.UpdateFrameFont(CType(Me, System.Windows.Forms.Form))

		' Top and Left were just set to 0, so these tests only move the form when the main window
		' is smaller than about 167 by 67 pixels; it then sits at 20 and 67.
		If Me.Top + 2500 / 15 > GEN_Defaut.GEN_Info.Main_Height Then
			Me.Top = 300 / 15
		End If
		If Me.Left + 1000 / 15 > GEN_Defaut.GEN_Info.Main_Width Then
			Me.Left = 1000 / 15
		End If

	End Sub
	
	''' <summary>
	''' Ignored during initialization; otherwise this selects a black-to-white colour range on the
	''' surface and turns the palette off, the same grey mode Actualise_Frames sets by default.
	''' </summary>
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		If eventSender.Checked Then
            TChart1.Series(0).asSurface.UseColorRange = True
            TChart1.Series(0).asSurface.StartColor = Convert.ToUInt32(ColorTranslator.ToOle(System.Drawing.Color.Black))
            TChart1.Series(0).asSurface.EndColor = Convert.ToUInt32(ColorTranslator.ToOle(System.Drawing.Color.White))
            TChart1.Series(0).asSurface.UsePalette = False
        End If

	End Sub

	
	''' <summary>
	''' Switches the surface to its palette colouring and drops the grey range.
	''' </summary>
	Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		
		If eventSender.Checked Then
            TChart1.Series(0).asSurface.UsePalette = True
            TChart1.Series(0).asSurface.UseColorRange = False
        End If
	End Sub
	
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
    End Sub
	
	
	Private Sub cmdOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpen.Click
		Call Open_File()
	End Sub
	''' <summary>
	''' With On Error Resume Next, any failure in the dialog or path handling is skipped silently. A
	''' chosen file updates the full path, the bare name and the folder, with a trailing separator,
	''' before load_data reads it.
	''' </summary>
	Private Sub Open_File()
		On Error Resume Next
        Dim dlgCommonDialog_Open As OpenFileDialog = Me.dlgCommonDialog_Open
		
		dlgCommonDialog_Open.InitialDirectory = GEN_Defaut.GEN_Info.Dir_Ascii
		dlgCommonDialog_Open.FileName = ""
		dlgCommonDialog_Open.Title = "Open Campbell File"
		dlgCommonDialog_Open.Filter = "all the files (*.*)|*.*|data file (*.dat)|*.dat"
        dlgCommonDialog_Open.FilterIndex = 1

        If dlgCommonDialog_Open.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        ElseIf Len(dlgCommonDialog_Open.FileName) = 0 Then
            Exit Sub
        Else
            GEN_Defaut.GEN_Info.FileAscii = dlgCommonDialog_Open.FileName
            ' DirectoryInfo.Name returns the last path segment, which here is the file name with
            ' its extension.
            GEN_Defaut.GEN_Info.FileAsciiShort = New System.IO.DirectoryInfo(dlgCommonDialog_Open.FileName).Name
            GEN_Defaut.GEN_Info.Dir_Ascii = System.IO.Directory.GetParent(GEN_Defaut.GEN_Info.FileAscii).ToString & System.IO.Path.DirectorySeparatorChar
            dlgCommonDialog_Open = Nothing

            Call load_data()
        End If

		Exit Sub
		
	End Sub
	
	''' <summary>
	''' The data file holds Nb_TextLines header lines, then one record per grid cell: two integers
	''' that are discarded and a value parsed as Double into Map.Value(1..Nb_Total). Index 0 is
	''' never used.
	''' </summary>
	Private Sub load_data()
        On Error GoTo LOAD_DATA_Error
        Dim I As Integer

        Dim dummy As Integer

        Dim dummyString As String

        Dim Size_Arr As Integer

        Cursor.Current = Cursors.WaitCursor

        ' ouvrir le fichier
        Dim strFile As String = GEN_Defaut.GEN_Info.FileAscii

        ' Closing unit 1 first releases it if an earlier read stopped partway, such as after a
        ' jump to the error handler.
        FileClose(1)
        FileOpen(1, strFile, OpenMode.Input)

        ' The size comes from the current column and row settings, for example 20 columns by 10
        ' rows gives 200 values. A zero in either setting stops here with a message.
        Map.Nb_Total = Map.Nb_Col * Map.Nb_Row
        Size_Arr = Map.Nb_Total
        Select Case Size_Arr
            Case 0
                MsgBox("error: total number of values cannot be 0")
                FileClose(1)
                Cursor.Current = Cursors.Default
                Exit Sub
            Case Else 'ok
        End Select

        'lecture du fichier
        For I = 1 To Map.Nb_TextLines
            dummyString = LineInput(1)
        Next

        ' ReDim discards earlier values, so a record with an empty value string leaves that cell
        ' at 0.
        ReDim Map.Value(Size_Arr)
        ' If data remains after a full block, the For loop runs again and overwrites from index 1,
        ' so the last complete block is kept. A file ending partway through a block makes Input
        ' fail and lands in the error handler.
        Do While Not EOF(1)
            For I = 1 To Size_Arr
                Input(1, dummy)
                Input(1, dummy)
                Input(1, dummyString)
                If dummyString <> "" Then
                    Map.Value(I) = CDbl(dummyString)
                End If
            Next I
        Loop
        FileClose(1)

        ' The chart is redrawn only after a successful read; on error the previous surface stays
        ' on screen.
        Call FillSurface()
        Cursor.Current = Cursors.Default
        Exit Sub

        LOAD_DATA_Error:
        Cursor.Current = Cursors.Default
        MsgBox("error in loading file, check format of data ")

    End Sub
	
	''' <summary>
	''' Non-numeric text is ignored, and the handler returns while Actualise_Frames is filling the
	''' boxes. After a change, Actualise_Frames re-syncs all controls and resets the display to grey
	''' levels.
	''' </summary>
	Private Sub txtNb_TextLines_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNb_TextLines.Leave
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If Not IsNumeric(txtNb_TextLines.Text) Then Exit Sub
        Map.Nb_TextLines = CInt(txtNb_TextLines.Text)
        Call Actualise_Frames()

	End Sub
	
	Private Sub txtNbCols_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNbCols.Leave
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If Not IsNumeric(txtNbCols.Text) Then Exit Sub
        Map.Nb_Col = CInt(txtNbCols.Text)
        Call Actualise_Frames()

	End Sub
	
	Private Sub txtNbRows_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNbRows.Leave
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If Not IsNumeric(txtNbRows.Text) Then Exit Sub
        Map.Nb_Row = CInt(txtNbRows.Text)
        Call Actualise_Frames()

	End Sub
	
	Private Sub checkLogScale_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkLogScale.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		
        ' CheckState Checked is 1, so negating gives -1, which is True in VB; Unchecked gives 0,
        ' False. The surface is then rebuilt with the new scale.
        Map.LogScale = -checkLogScale.CheckState
        Call FillSurface()
	End Sub
	

	
	Private Sub cmdAnimation_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnimation.Click
        ' Clearing the flag makes animation only display each file and not save images.
        GEN_Defaut.Navigation.Flag_Misc = False 'option enable to export jpeg file
        Call animation()
	End Sub

	''' <summary>
	''' Settings are read from the text boxes under On Error Resume Next, so a conversion that fails
	''' leaves that Map field unchanged. With Nb_File 0 the message shows and the loop does not run.
	''' </summary>
	Private Sub animation()
        On Error Resume Next
        Dim file_Nb As Integer
        Dim Incr As Double
        Dim temp As Integer

        Dim suffixFileName As String

        GEN_Defaut.Navigation.Flag_Stop = False
        Map.Nb_File = CInt(txtNbFiles.Text)
        Map.File_Input = txtFirstFile_Name.Text
        Map.Increment = txtIncrement.Text
        Map.First_File_Nb = CInt(txtFirstFile_Nb.Text)

        Cursor.Current = Cursors.WaitCursor
        Select Case Map.Nb_File
            Case 0 : MsgBox("error: total number of files  cannot be 0")
            Case Else 'ok
        End Select

        For file_Nb = 1 To Map.Nb_File
            FileClose(1)
            ' The file number is First_File_Nb + Increment × (n − 1), rounded by CInt. For
            ' example, first 5, increment 10 and n = 3 give 25, which becomes the suffix ".0025".
            ' Numbers of five digits or more get no dot or padding.
            Incr = (Map.First_File_Nb + Map.Increment * (file_Nb - 1))
            temp = CInt(Incr)
            suffixFileName = CStr(temp)
            If Len(suffixFileName) = 1 Then
                suffixFileName = ".000" + suffixFileName
            End If
            If Len(suffixFileName) = 2 Then
                suffixFileName = ".00" + suffixFileName
            End If
            If Len(suffixFileName) = 3 Then
                suffixFileName = ".0" + suffixFileName
            End If
            If Len(suffixFileName) = 4 Then
                suffixFileName = "." + suffixFileName
            End If

            GEN_Defaut.GEN_Info.FileAscii = GEN_Defaut.GEN_Info.Dir_Ascii + "\" + Map.File_Input + suffixFileName

            lblCompteur.Text = CStr(file_Nb)
            ' Flag_Stop is set by cmdStop_Click. It is checked before each load, and DoEvents lets
            ' that click run, so a stop takes effect at the next file.
            If GEN_Defaut.Navigation.Flag_Stop Then Exit For

            'load data
            System.Windows.Forms.Application.DoEvents()
            Call load_data()

            ' When export chose an output path, each frame is saved as File_Output_n.jpg and its
            ' size in bytes is shown.
            If (GEN_Defaut.Navigation.Flag_Misc) Then
                suffixFileName = Map.File_Output + "_" + CStr(file_Nb) + ".jpg"
                TChart1.Export.SaveToJPEGFile(suffixFileName, False, TeeChart.EJPEGPerformance.jpegBestQuality, 100, 750, 300)
                lblFileLength.Text = Str(FileLen(suffixFileName))
                System.Windows.Forms.Application.DoEvents()
            End If

            System.Windows.Forms.Application.DoEvents()

        Next file_Nb
        FileClose(1)
        Cursor.Current = Cursors.Default

    End Sub
	
    ''' <summary>
    ''' Pushes Map into the controls. Flag_ActualiseFrames stays set until the end so the Leave and
    ''' check-state handlers return early instead of writing back; if it were left set, every later
    ''' edit would be ignored.
    ''' </summary>
    Public Sub Actualise_Frames()
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True


        ' The colour settings below repeat Option1's handler because that handler returns during
        ' initialization.
        Option1.Checked = True 'default display is first option : 3D grey levels

        TChart1.Series(0).asSurface.UseColorRange = True
        TChart1.Series(0).asSurface.StartColor = Convert.ToUInt32(ColorTranslator.ToOle(System.Drawing.Color.Black))
        TChart1.Series(0).asSurface.EndColor = Convert.ToUInt32(ColorTranslator.ToOle(System.Drawing.Color.White))
        TChart1.Series(0).asSurface.UsePalette = False

        With Map
            txtNbCols.Text = CStr(.Nb_Col)
            txtNbRows.Text = CStr(.Nb_Row)

            .Nb_Total = .Nb_Col * .Nb_Row
            txtNb_TextLines.Text = CStr(.Nb_TextLines)

            txtNbFiles.Text = CStr(Map.Nb_File)
            txtFirstFile_Name.Text = Map.File_Input
            txtIncrement.Text = Map.Increment
            txtFirstFile_Nb.Text = CStr(Map.First_File_Nb)

            ' Negating the Boolean maps True (-1) to Checked (1) and False to Unchecked (0).
            checkLogScale.CheckState = -CInt(.LogScale)

            checkRefZero.CheckState = -CInt(.Ref_Zero)

            GEN_Defaut.Navigation.Flag_ActualiseFrames = False
        End With

	End Sub
    ''' <summary>
    ''' Rebuilds series 0 from Map.Value with one point per cell: x is the column, z is the row and
    ''' the height is the value. Under On Error Resume Next, an index past the loaded array fails
    ''' that read, so t2 keeps the previous cell's value.
    ''' </summary>
    Private Sub FillSurface()
        On Error Resume Next
        Dim x As Integer
        Dim z As Integer
        Dim I As Integer

        Dim t2 As Double

        With TChart1
            ' taille de la surface 3D
            .Width = 667
            .Height = 200
            .Series(0).Clear()

            ' == Effacer les 6 faces d'un chart 3D
            .Walls.Visible = False

            ' cadrage du chart dans son conteneur de la taille du Chart
            .Panel.MarginTop = 0
            .Panel.MarginBottom = 0
            .Panel.MarginLeft = 0
            .Panel.MarginRight = 0
        End With

        With TChart1.Aspect
            .View3D = True
            .Orthogonal = False
            .Chart3DPercent = 40 ' hauteur du chart x 40 %
            .Elevation = 270 'en degres
            .Perspective = 0 'en degres
            .Rotation = 360 'en degres
        End With

        With TChart1.Series(0).asSurface

            ' suppression des lignes de surface
            .Pen.Visible = False
            .NumXValues = Map.Nb_Col
            .NumZValues = Map.Nb_Row

            For x = 1 To .NumXValues
                For z = 1 To .NumZValues
                    ' Values are stored row by row; with 20 columns, x = 3 and z = 2 give index
                    ' 23.
                    I = Map.Nb_Col * (z - 1) + x ' position in value vector

                    t2 = Map.Value(I)

                    'take log scale?
                    If Map.LogScale Then
                        ' Values below 1e-10, including zero and negatives, are clamped before
                        ' taking the base-10 logarithm, so they plot at -10 instead of failing.
                        If (t2 < 0.0000000001) Then t2 = 0.0000000001
                        t2 = Math.Log(t2) / Math.Log(10)
                    End If

                    .AddXYZ(x, t2, z, "", &H20000000UI)
                Next
            Next

            'add last column to have same number of measures for 3D surface model
            If Map.Ref_Zero Then
                x = .NumXValues + 1 'ajout colonne
                For z = 1 To .NumZValues
                    t2 = 0 'zero
                    If Map.LogScale Then
                        If (t2 < 0.0000000001) Then t2 = 0.0000000001
                        t2 = Math.Log(t2) / Math.Log(10)
                    End If


                    .AddXYZ(x, t2, z, "", &H20000000UI)
                Next
            End If

        End With
        TChart1.Repaint()

    End Sub

	''' <summary>
	''' animation runs even if the save dialog is cancelled; then Flag_Misc stays False and nothing
	''' is saved.
	''' </summary>
	Private Sub cmdExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExport.Click
		Call export()
        Call animation()
	End Sub
	''' <summary>
	''' Nothing is written here. It only records the chosen path in Map.File_Output and sets
	''' Flag_Misc, which the callers test before saving.
	''' </summary>
	Private Sub export()
        On Error Resume Next
        On Error Resume Next
        GEN_Defaut.Navigation.Flag_Misc = False

        Dim dlgCommonDialog_Save As SaveFileDialog = Me.dlgCommonDialog_Save

        dlgCommonDialog_Save.InitialDirectory = GEN_Defaut.GEN_Info.Dir_Cyd
        dlgCommonDialog_Save.FileName = vbNullString
        dlgCommonDialog_Save.Title = "Save As"
        dlgCommonDialog_Save.Filter = "all the files (*.*)|*.*|QUARIDOR files (*.cydx)|*.cydx"
        dlgCommonDialog_Save.FilterIndex = 1
        If dlgCommonDialog_Save.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        ElseIf Len(dlgCommonDialog_Save.FileName) = 0 Then
            Exit Sub
        Else
            Map.File_Output = dlgCommonDialog_Save.FileName
            dlgCommonDialog_Save = Nothing
            GEN_Defaut.Navigation.Flag_Misc = True 'export option enabled
        End If

	End Sub
	
	''' <summary>
	''' Only sets the flag; the animation loop reads it between files.
	''' </summary>
	Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        GEN_Defaut.Navigation.Flag_Stop = True
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Call TChart1.ShowEditor()
	End Sub
	
	''' <summary>
	''' Saves the chart as currently shown to the chosen path, and only if the dialog returned a
	''' name.
	''' </summary>
	Private Sub cmdExport_K_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExport_K.Click
		Call export()
        If Not GEN_Defaut.Navigation.Flag_Misc Then Exit Sub

        TChart1.Export.SaveToJPEGFile(Map.File_Output, False, TeeChart.EJPEGPerformance.jpegBestQuality, 100, 750, 300)
        lblFileLength.Text = Str(FileLen(Map.File_Output))
        System.Windows.Forms.Application.DoEvents()
    End Sub
	
	Private Sub checkRefZero_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRefZero.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        ' The stored setting is used at the next FillSurface, such as after a load or a log-scale
        ' change; the surface is not redrawn here.
        Map.Ref_Zero = -checkRefZero.CheckState
	End Sub
End Class
