' Loads a delimited file of time and pressure columns into data set 2, thins it by merging
' neighbouring points whose pressure differs by less than a set interval, and hands the result to
' the shared edit-points graph and fit routines. The text boxes feed PDOS and VAR_DataPoints(2)
' through Validate_Renamed. Validate_Renamed writes the normalised values back through
' Actualise_Frames, which raises Navigation.Flag_ActualiseFrames so the TextChanged handlers do
' not call it again. Work is routed to a data set through the shared Indice. Navigation flags
' carry key state, the stop request and form visibility between this form and the rest of the
' program.
Option Compare Text

Friend Class frmPDOS_RawData
	Inherits System.Windows.Forms.Form
	
	Private Sub frmPDOS_RawData_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Integer division moves the modifier bits of KeyData down to the low bits: Shift gives 1,
		' Control gives 2 and Alt gives 4.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		Navigation.Flag_KeyCode = KeyCode
		' Only the three modifier bits are kept, so Ctrl+Shift stores 3 and Ctrl alone stores 2;
		' FormClosing tests this value.
		Navigation.Flag_KeyShift = Shift And 7
	End Sub
	
	Private Sub frmPDOS_RawData_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
	
	Private Sub frmPDOS_RawData_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' initialisation des parametres principaux et placement des feuilles
		' KeyPreview pour pouvoir detecter le clavier pour chaque feuille et non
		' seulement la feuille en cours
		
		Me.KeyPreview = True
		' The position saved in FormClosed is restored here, with 714 and 0 as defaults the first
		' time.
		Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PDOS_DataAcquisitionLeft", CStr(714.0))))
		Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PDOS_DataAcquisitionTop", CStr(0))))
		Me.Width = 265
		Me.Height = 530
		' A saved position that would put the form past the main window's height, with a margin
		' added, falls back to Top = 20; the same test against the width below falls back to Left
		' = 67.
		If Me.Top + 166.66666666666666 > GEN_Info.Main_Height Then
			Me.Top = 20
		End If
		If Me.Left + 66.66666666666667 > GEN_Info.Main_Width Then
			Me.Left = 67
		End If
		
		' Mise a la bonne dimension des polices par rapport
		' a la resolution de l'utilisateur
		UpdateFrameFont((Me))
		
		' This flag is cleared again in FormClosed, so it stays true only while the form is
		' loaded.
		Navigation.Feuille_Visible(FORM_PERM_PDOS_RAWDATA) = True
	End Sub
	
	Private Sub frmPDOS_RawData_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Cancel is read and written back unchanged, so this handler never stops the form from
		' closing.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		If eventArgs.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
			
			' Closing by the user first commits the text boxes into PDOS and VAR_DataPoints(2).
			Validate_Renamed()
			Select Case Navigation.Flag_KeyShift
				' A value of 2 means Control was the only modifier held at the last KeyDown; Ctrl
				' plus another modifier does not match.
				Case 2
					GEN_Nettoyage_Ecran_Perm()
			End Select
            ' The flag is reset so the next close does not inherit a stale modifier.
            Navigation.Flag_KeyShift = 0
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub frmPDOS_RawData_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' A minimized or maximized window does not report the user's own placement, so the
		' position is saved only in the normal state.
		If Not (Me.WindowState = System.Windows.Forms.FormWindowState.Minimized) And Not (Me.WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PDOS_DataAcquisitionLeft", CStr(Me.Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PDOS_DataAcquisitionTop", CStr(Me.Top))
		End If
		Navigation.Feuille_Visible(FORM_PERM_PDOS_RAWDATA) = False
		
	End Sub
	
	Private Sub cmdEditPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditPoints.Click
		Navigation.Flag_ModifGraph_TeeChart = False
		' This uses whatever data set the shared Indice points at, not necessarily set 2.
		If VAR_DataPoints(Indice).NbPoints = 0 Then
            MsgBox(" error : no point to edit, load data points first")
        Else
			' on a deja initialise une bonne partie des proprietes
			If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then frmGEN_EditPoints.Close()
			' The flag is raised only for the duration of Show, so handlers that test it skip
			' their work while the edit form builds its controls.
			Navigation.Flag_Initialization = True
			frmGEN_EditPoints.Show()
			Navigation.Flag_Initialization = False
			frmGEN_EditPoints.Activate()
			frmGEN_EditPoints.Actualise_Frames()
			VAR_DisplayGraph_EditPoints(Indice).Visible = True
			GEN_Lance_Graph_EditPoints()
		End If
	End Sub
	
	Private Sub cmdfinish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdfinish.Click
		
        ' Set 2 holds the loaded pressure data. It is copied to the edit points and fitted, and
        ' the fit type defaults to linear if none was chosen.
        Indice = 2
		GEN_DataPoints_to_EditPoints()
		Actualisation_EditPoints()
		If VAR_InfoProperties(Indice).Analytical_Type = "" Then VAR_InfoProperties(Indice).Analytical_Type = "linear"
		GEN_CalculFit_Fit()
		Navigation.Fit_Asked = True
		Navigation.Feuille_Focus = 0
		VAR_DisplayGraph_EditPoints(Indice).Visible = True
		Navigation.Fit_Asked = False
		
        ' Set 1 is emptied and fitted as an empty linear set, and the shared Indice is left at 1
        ' when Select_Moteur runs.
        Indice = 1
        VAR_DataPoints(Indice).NbPoints = 0
        GEN_DataPoints_to_EditPoints()
		Actualisation_EditPoints()
		If VAR_InfoProperties(Indice).Analytical_Type = "" Then VAR_InfoProperties(Indice).Analytical_Type = "linear"
		GEN_CalculFit_Fit()
		Navigation.Fit_Asked = False
		
		Select_Moteur()
		
	End Sub
	
    Private Sub cmdLoad_RawFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoad_RawFile.Click
        Dim Bon As Boolean

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		Load_PDOS_ASCII(Bon)
		If Not Bon Then Exit Sub
		Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
	
    Private Sub cmdremove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ASCII_Remove()
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        ' ASCII_Remove checks this flag after each pair and calls DoEvents, which is what lets
        ' this click be handled during a filtering run.
        Navigation.Flag_Stop = True
    End Sub
	
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		Validate_Renamed()
	End Sub
	
	Private Sub txtCol_P_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCol_P.TextChanged
		' Both flags stop programmatic writes, such as those in Actualise_Frames called from
		' Validate_Renamed, from re-entering Validate_Renamed endlessly.
		If Navigation.Flag_Initialization Then Exit Sub
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtCol_s_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCol_s.TextChanged
		If Navigation.Flag_Initialization Then Exit Sub
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtCol_Total_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCol_Total.TextChanged
		If Navigation.Flag_Initialization Then Exit Sub
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtRemove_Interval_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRemove_Interval.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
	Private Sub TxtRemove_NbLoops_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Public Sub Actualise_Format()
        ' The format string is kept in the text box's AccessibleDescription, and Actualise_Frames
        ' uses it to display the interval.
        VAR_DataPoints(2).Remove_Interval_F = txtRemove_Interval.AccessibleDescription
    End Sub
	
	Public Sub Actualise_Frames()
		Dim Convert As Double
		
		Navigation.Flag_ActualiseFrames = True
		With PDOS
			' A column number of 0 is replaced by a default (total 2, pressure 2, time 1), so
			' typing 0 is shown and stored as that default.
			If PDOS.Manip_Col_Total = 0 Then PDOS.Manip_Col_Total = 2
			If PDOS.Manip_Col_P = 0 Then PDOS.Manip_Col_P = 2
			If PDOS.Manip_Col_S = 0 Then PDOS.Manip_Col_S = 1
			txtCol_Total.Text = Format(PDOS.Manip_Col_Total, "0")
			txtCol_P.Text = Format(PDOS.Manip_Col_P, "0")
			txtCol_s.Text = Format(PDOS.Manip_Col_S, "0")
			
		End With
		With VAR_DataPoints(2)
			' The interval is stored multiplied by 100, the same scale Load_PDOS_ASCII applies to
			' pressures. A stored 250 is shown as 2.5.
			Convert = .Remove_Interval_SI / 100
			txtRemove_Interval.Text = Format(Convert, .Remove_Interval_F)
			TxtRemove_NbLoops.Text = CStr(.Remove_NbLoops)
			txtRemaining.Text = Format(.NbPoints, "0")
		End With
		
		Navigation.Flag_ActualiseFrames = False
	End Sub
	
    Private Sub ASCII_Remove()
        Dim b As Integer
        Dim i As Integer, j As Integer
        Dim IntervalLu, Interval As Double
        Dim Analyse As Boolean
        Dim temps_precedent As Double
        Dim Tab_Tps_tmp(), Tab_Val_tmp() As Double

        Dim Erreur_Message As String

        Analyse = False
        Erreur_Message = ""

        ' Run-time errors inside the filter are ignored and execution continues at the next line.
        On Error Resume Next

        Navigation.Modif = True
        Navigation.Flag_Stop = False
        ' The latest interval and loop count are read from the boxes before filtering.
        Validate_Renamed()

        With VAR_DataPoints(2)
            If .NbPoints = 0 Then
                Erreur_Message = "error: no data to filter; load data first"
                GoTo end_point
            Else
                If .Remove_NbLoops = 0 Then
                    MsgBox("no loop to remove points")
                    Exit Sub
                End If
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                ' lecture des points et mise a jour du tableau
                Interval = .Remove_Interval_SI
                ' Each loop filters the output of the previous one. Example with interval 5 and
                ' pressures 10, 20, 22, 50, 51: point 1 keeps 10, pair 2-3 differs by 2 and
                ' becomes one midpoint at 21, pair 4-5 differs by 1 and becomes 50.5. Five points
                ' become three.
                For j = 1 To .Remove_NbLoops
                    i = 1
                    ReDim Tab_Tps_tmp(1)
                    ReDim Tab_Val_tmp(1)

                    b = 1
                    Tab_Tps_tmp(1) = .Values_SI(1, b)
                    Tab_Val_tmp(1) = .Values_SI(2, b)

                    ' Pairs are (2,3), (4,5) and so on, compared on pressure (row 2) only; point 1
                    ' is always copied as is, and with an even NbPoints the last point falls
                    ' outside every pair and is copied as is after the loop.
                    For b = 2 To .NbPoints - 1 Step 2
                        ' balayage du tableau
                        temps_precedent = .Values_SI(2, b + 1) - .Values_SI(2, b)
                        IntervalLu = Math.Abs(temps_precedent)
                        If IntervalLu < Interval Then
                            ' mesure rejetee
                            i = i + 1
                            ReDim Preserve Tab_Tps_tmp(i)
                            ReDim Preserve Tab_Val_tmp(i)
                            ' A merged pair becomes one point at the mean of both times and both
                            ' pressures.
                            Tab_Tps_tmp(i) = 0.5 * (.Values_SI(1, b + 1) + .Values_SI(1, b))

                            Tab_Val_tmp(i) = 0.5 * (.Values_SI(2, b + 1) + .Values_SI(2, b))
                        Else
                            ' deux mesures conservees
                            i = i + 1
                            ReDim Preserve Tab_Tps_tmp(i)
                            ReDim Preserve Tab_Val_tmp(i)
                            Tab_Tps_tmp(i) = .Values_SI(1, b)
                            Tab_Val_tmp(i) = .Values_SI(2, b)
                            i = i + 1
                            ReDim Preserve Tab_Tps_tmp(i)
                            ReDim Preserve Tab_Val_tmp(i)
                            Tab_Tps_tmp(i) = .Values_SI(1, b + 1)
                            Tab_Val_tmp(i) = .Values_SI(2, b + 1)
                        End If
                        txtRemaining.Text = CStr(i)
                        ' Stopping leaves during a pass, before Values_SI is rewritten, so only
                        ' the passes already completed take effect.
                        If Navigation.Flag_Stop Then Exit Sub
                        System.Windows.Forms.Application.DoEvents()
                    Next b
                    If .NbPoints Mod 2 = 0 Then
                        i = i + 1
                        ReDim Preserve Tab_Tps_tmp(i)
                        ReDim Preserve Tab_Val_tmp(i)
                        Tab_Tps_tmp(i) = .Values_SI(1, .NbPoints)
                        Tab_Val_tmp(i) = .Values_SI(2, .NbPoints)
                    End If
                    .NbPoints = i
                    ' ReDim without Preserve discards the old array. It is refilled from the
                    ' temporary arrays, with weight 1 in row 3 for every point.
                    ReDim .Values_SI(3, .NbPoints)

                    For b = 1 To .NbPoints
                        .Values_SI(1, b) = Tab_Tps_tmp(b)
                        .Values_SI(2, b) = Tab_Val_tmp(b)
                        .Values_SI(3, b) = 1
                    Next b

                Next j
                txtRemaining.Text = Format(i, "0")
                Cursor.Current = System.Windows.Forms.Cursors.Default
                ' affichage des graphes
                Indice = 2
                VAR_DisplayGraph_EditPoints(Indice).Visible = True
                GEN_Lance_Graph_EditPoints()
            End If
        End With
        Exit Sub
end_point:
		MsgBox(Erreur_Message)
		Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub
	
	Private Sub Load_PDOS_ASCII(ByRef succes As Boolean)
		
		Dim Val_double, Time, Time_First As Double
        Dim Col_Tot, j As Integer
		Dim Compteur As Integer
		Dim NCol() As String
		
		On Error GoTo ErrorHandler
		' succes becomes true only after the whole file has been read; the caller relies on this.
		succes = False
		
		' effacement de la prise de data precedente
		If Navigation.Modif Then
			Dim Reponse As Object
			Reponse = MsgBox("this action will erease the existing data. Continue ?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "new data points")
			' Yes continues, while No and Cancel both leave without changing any data.
			Select Case Reponse
				Case MsgBoxResult.No
					Cursor.Current = System.Windows.Forms.Cursors.Default
					Exit Sub
				Case MsgBoxResult.Cancel
					Cursor.Current = System.Windows.Forms.Cursors.Default
					Exit Sub
			End Select
		End If
		Navigation.Modif = True
		
		With frmGEN_Main.dlgCommonDialogOpen
			.InitialDirectory = GEN_Info.Dir_Ascii
			.FileName = ""
			.Title = "Open Campbell File"
			.Filter = "all the files (*.*)|*.*|data files (*.csv)|*.csv"
            ' FilterIndex is 1-based, so 2 selects the csv filter.
            .FilterIndex = 2
			If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
			If Len(.FileName) = 0 Then Exit Sub
			GEN_Info.FileAscii = .FileName
            GEN_Info.FileAsciiShort = New IO.DirectoryInfo(.FileName).Name
            ' The parent folder, with a trailing separator, becomes the starting folder for the
            ' next open dialog.
            GEN_Info.Dir_Ascii = System.IO.Directory.GetParent(GEN_Info.FileAscii).ToString & System.IO.Path.DirectorySeparatorChar

            Cuttings.Manip_FileName = New IO.DirectoryInfo(.FileName).Name
            lblFileName_Pressure.Text = Cuttings.Manip_FileName
		End With
		
		' raz de l'affichage du graph
        Indice = 2
        VAR_DataPoints(Indice).NbPoints = 0
		GEN_DataPoints_to_EditPoints()
		Actualisation_EditPoints()
		VAR_InfoProperties(Indice).Analytical_Type = "linear"
		GEN_CalculFit_Fit()
		
		Indice = 1
		VAR_DataPoints(Indice).NbPoints = 0
		GEN_DataPoints_to_EditPoints()
		Actualisation_EditPoints()
		VAR_InfoProperties(Indice).Analytical_Type = "linear"
		GEN_CalculFit_Fit()
		
		Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		' ouverture fichier
		FileClose(1)
		FileOpen(1, GEN_Info.FileAscii, OpenMode.Input)
		
        With VAR_DataPoints(2)
            Col_Tot = PDOS.Manip_Col_Total
            ' Fewer than two columns is rejected before reading anything.
            If Col_Tot < 2 Then
                MsgBox("needs at least  2 columns, seconds, min and pressure")
                FileClose(1)
                Exit Sub
            End If
            ReDim NCol(Col_Tot)
            Compteur = 0
            While Not EOF(1)
                For j = 1 To Col_Tot
                    ' Each record takes exactly Col_Tot fields in sequence, so a wrong total
                    ' shifts every later field into the wrong column.
                    Input(1, NCol(j))
                Next j
                ' A record with an empty first field is skipped and not counted.
                If NCol(1) = "" Then GoTo Suivant
                Compteur = Compteur + 1
                ' Times are made relative to the first counted record. Raw time values 5000 and
                ' 6500 become 0 s and 1.5 s after the division by 1000.
                If Compteur = 1 Then Time_First = (Val(NCol(PDOS.Manip_Col_S))) / 1000
                txtCompteur.Text = CStr(Compteur)
                .NbPoints = Compteur
                ' Preserve may change only the last bound, which is the point count here, so the
                ' array grows by one column per record.
                ReDim Preserve .Values_SI(3, .NbPoints)

                ' recuperer le temps du LabView et la pression
                Val_double = (Val((NCol(PDOS.Manip_Col_S))) / 1000) ' en s
                Time = Val_double - Time_First
                .Values_SI(1, Compteur) = Time

                ' recuperer la pression en etant sur que la virgule est un point
                Val_double = (Val((NCol(PDOS.Manip_Col_P))))

                ' Pressure is scaled by 100. A file value of 1.25 is stored as 125 and can be
                ' compared with an interval entered as 0.3, which is stored as 30.
                .Values_SI(2, Compteur) = 100 * (Val_double)
                .Values_SI(3, Compteur) = 1

Suivant: 
            End While
        End With
		
		FileClose(1)
		FileClose(1)
		
		
		Cursor.Current = System.Windows.Forms.Cursors.Default
		succes = True
		
		' affichage des graphes
		
		Indice = 2
		Navigation.Feuille_Focus = 0
		VAR_DisplayGraph_EditPoints(Indice).Visible = True
		GEN_Lance_Graph_EditPoints()
        Exit Sub

' Any error lands here with the file closed and the cursor restored. The error number picks which
' message, if any, is shown.
ErrorHandler: 
		FileClose(1)
		Cursor.Current = System.Windows.Forms.Cursors.Default
		If Err.Number <> 32755 Then
			Select Case Err.Number
				Case &H35
                    MsgBox("cannot open: " & GEN_Info.FileAsciiShort)
                Case &HD
                    MsgBox("non compatible format ")
                Case Else
                    MsgBox("problem with file format " & GEN_Info.FileAsciiShort)
            End Select
		End If
		
	End Sub
	
	Public Sub Validate_Renamed()
		Dim Change As Boolean
		
		Change = False
		
		' A CInt or CDbl failure on a non-numeric box jumps to the message at the end, leaving any
		' fields assigned before it already changed.
		On Error GoTo Erreur_Message
		
		Navigation.Modif = True
		
		With PDOS
			.Manip_Col_Total = CInt(txtCol_Total.Text)
			.Manip_Col_P = CInt(txtCol_P.Text)
			.Manip_Col_S = CInt(txtCol_s.Text)
			' The pressure and time columns are checked against the total.
			If .Manip_Col_P > .Manip_Col_Total Or .Manip_Col_S > .Manip_Col_Total Then
				MsgBox("error: data column cannot be larger than total number of columns")
				Exit Sub
			End If
		End With
		
		With VAR_DataPoints(2)
			' The interval typed by the user is scaled by 100 to match the stored pressures.
			.Remove_Interval_SI = CDbl(txtRemove_Interval.Text) * 100
			.Remove_NbLoops = CInt(TxtRemove_NbLoops.Text)
		End With
		
		' The format is refreshed before Actualise_Frames so the redisplayed interval uses it.
		Actualise_Format()
		Actualise_Frames()
		Exit Sub
		Erreur_Message: 
		MsgBox("error: non numeric data")
	End Sub
End Class
