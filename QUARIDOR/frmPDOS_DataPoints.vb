' A Windows form for PDOS data points: it loads points into slot 2 of the shared VAR_ arrays,
' opens the point editor or runs a fit on slot 1, clears both slots, and hands control back to
' frmPDOS_Home.PDOS_Moteur. Handlers communicate through the global Indice, which each one sets
' just before calling shared routines such as GEN_Lance_LoadData or GEN_Validate_Fit, so that
' value picks the slot they act on. Navigation.Flag_ActualiseFrames is raised while
' Actualise_Frames fills the combo, and the load and validate handlers ignore clicks while it is
' set. The window position is read from saved settings on load and written back on close.
Option Compare Text
Option Strict Off
Option Explicit On

Friend Class frmPDOS_DataPoints
	Inherits System.Windows.Forms.Form

       Private Sub frmPDOS_DataPoints_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
           Dim KeyCode As Short = eventArgs.KeyCode
           ' KeyData carries the modifier bits above the low 16 bits, so integer division by
           ' &H10000 moves them down: Ctrl+Shift+A gives &H30041 \ &H10000 = 3, and the And 7
           ' below keeps only Shift (1), Ctrl (2) and Alt (4).
           Dim Shift As Short = eventArgs.KeyData \ &H10000

           Navigation.Flag_KeyCode = KeyCode
           Navigation.Flag_KeyShift = Shift And 7

       End Sub

       Private Sub frmPDOS_DataPoints_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
           Dim KeyCode As Short = eventArgs.KeyCode
           Dim Shift As Short = eventArgs.KeyData \ &H10000

           ' Clearing both flags on release means Navigation holds a key only while it is pressed.
           Navigation.Flag_KeyCode = 0
           Navigation.Flag_KeyShift = 0

       End Sub

       Private Sub frmPDOS_DataPoints_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

           Me.KeyPreview = True

           ' GetSetting falls back to "0" when nothing has been saved; going through CSng lets
           ' stored decimal text still convert.
           Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PDOS_DataPoints_Left", CStr(0))))
           Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PDOS_DataPoints_Top", CStr(0))))
           Me.Width = 267
           Me.Height = 130

           ' The position is reset when it sits too far down or right: with Main_Height 800 and a
           ' saved Top of 700, 700 + 166.7 > 800, so Top becomes 20.
           If Me.Top + 10000 / 60 > GEN_Info.Main_Height Then Me.Top = 20
           If Me.Left + 4000 / 60 > GEN_Info.Main_Width Then Me.Left = 67

           Me.BackColor = Color_Data
           Me.FrameFit_Edit.BackColor = Color_Data
           Me.cmdLoadData.BackColor = Color_Data_Button
           Me.cmdFit.BackColor = Color_EditFit_Button
           Me.cmdEditPoints.BackColor = Color_EditFit_Button

           ' Other code checks this entry to know whether the form is open, as this form does for
           ' the edit-points form.
           Navigation.Feuille_Visible(FORM_PERM_PDOS_DATAPOINTS) = True

       End Sub

       Private Sub frmPDOS_DataPoints_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

           ' The position is saved only in the Normal window state, and Validate_Renamed runs
           ' first, so closing also hides the edit graphs and calls PDOS_Moteur.
           If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
               Validate_Renamed()
               SaveSetting(My.Application.Info.Title, "Settings_v8", "PDOS_DataPoints_Left", CStr(Me.Left))
               SaveSetting(My.Application.Info.Title, "Settings_v8", "PDOS_DataPoints_Top", CStr(Me.Top))
           End If

           Navigation.Feuille_Visible(FORM_PERM_PDOS_DATAPOINTS) = False

       End Sub

	Private Sub cmdEditPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditPoints.Click

		Navigation.Flag_ModifGraph_TeeChart = False
		' Editing works on slot 1 and stops with a message when that slot holds no points.
		Indice = 1
           If (VAR_DataPoints(Indice).NbPoints) = 0 Then
               MsgBox(" error : no point to edit, load data points first")
               Exit Sub
           End If

		' Closing an already open editor first makes Show below open it afresh.
		If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = True Then
				frmGEN_EditPoints.Close()
		End If
		' Flag_Initialization is true only for the duration of Show.
		Navigation.Flag_Initialization = True
		frmGEN_EditPoints.Show()
		Navigation.Flag_Initialization = False
		frmGEN_EditPoints.Activate()
		Call frmGEN_EditPoints.Actualise_Frames()
		VAR_DisplayGraph_EditPoints(Indice).Visible = True
		Call GEN_Lance_Graph_EditPoints()

	End Sub

	Private Sub cmdFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit.Click

		Indice = 1
		Navigation.Flag_ModifGraph_TeeChart = False
		VAR_DisplayGraph_EditPoints(Indice).Visible = True
		Navigation.Modif = True
		' The fit type is copied from the combo into slot 1 before GEN_Validate_Fit reads it.
		VAR_InfoProperties(Indice).Analytical_Type = cboFit_Type.Text

		Call GEN_Validate_Fit()

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

	End Sub

       Private Sub cmdLoadData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadData.Click

           If Navigation.Flag_ActualiseFrames = True Then Exit Sub

           Call PDOS_DataPoints_loadData()

       End Sub

	Private Sub cmdModifyPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModifyPoints.Click

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		' Modifying loads into slot 2 with Flag_ModifyData set to True, while
		' PDOS_DataPoints_loadData clears it to False.
		Indice = 2
		Navigation.Flag_ModifyData = True

		Call GEN_Lance_LoadData()

	End Sub

	Private Sub cmdremove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdremove.Click
		
		' Any error jumps to L0, which ends the sub, so no error reaches the caller.
		On Error GoTo L0

		Const QUESTION As String = "this action will erease the existing points. Continue ?"

		Indice = 2
		
		' Only Yes goes on to erase the points.
		Select Case MsgBox(QUESTION, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "remove data points ")
		    Case MsgBoxResult.No
		        Exit Sub
		    Case MsgBoxResult.Cancel
                   Exit Sub
		End Select

		' Slot 2 is cleared first, then slot 1, so Indice is left at 1 when PDOS_Moteur runs.
		VAR_DataPoints(Indice).NbPoints = 0
		VAR_EditPoints_Cor(Indice).NbPoints = 0
		VAR_EditPoints_NoCor(Indice).NbPoints = 0
		VAR_EditPoints(Indice).NbPoints = 0
		VAR_InfoProperties(Indice).Analytical_Type = ""
		VAR_InfoProperties(Indice).LargerX_Values_SI = 0
		VAR_InfoProperties(Indice).LowerX_Values_SI = 0

		Indice = 1
		VAR_DataPoints(Indice).NbPoints = 0
		VAR_EditPoints_Cor(Indice).NbPoints = 0
		VAR_EditPoints_NoCor(Indice).NbPoints = 0
		VAR_EditPoints(Indice).NbPoints = 0
		VAR_InfoProperties(Indice).Analytical_Type = ""
		VAR_InfoProperties(Indice).LargerX_Values_SI = 0
		VAR_InfoProperties(Indice).LowerX_Values_SI = 0

		Navigation.Retour_DataPoints = True

		frmPDOS_Home.PDOS_Moteur()

		Exit Sub
L0: 			
           If Err.Number = 32755 Then Exit Sub
	End Sub

	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click

           If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Validate_Renamed()

	End Sub

       Public Sub Actualise_Format()

       End Sub

       Public Sub Actualise_Frames()

		Navigation.Flag_ActualiseFrames = True
		
		Indice = 1
           Combo_Analytical_Type(cboFit_Type)
           ' An empty fit type defaults to "linear"; a stored "log(X^beta)" is not written to the
           ' combo, which keeps whatever Combo_Analytical_Type set.
           If (VAR_InfoProperties(Indice).Analytical_Type) = "" Then
               VAR_InfoProperties(Indice).Analytical_Type = "linear"
           End If
           If (VAR_InfoProperties(Indice).Analytical_Type) <> "log(X^beta)" Then
               cboFit_Type.Text = (VAR_InfoProperties(Indice).Analytical_Type)
           End If
		
		Navigation.Flag_ActualiseFrames = False

       End Sub

       Private Sub PDOS_DataPoints_loadData()

           Indice = 2
           Navigation.Flag_ModifyData = False
           VAR_DisplayGraph_EditPoints(Indice).Visible = True

           Call GEN_Lance_LoadData()
           System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

       End Sub

	Public Sub Validate_Renamed()

		Const QUESTION As String = "Data will be deleted. Continue?"
		Dim z As Integer, Save_Indice As String
		Dim ReponseLimitFile As Boolean = False

		' An Indice of 0 means no slot is selected, and the sub does nothing more.
		If Indice = 0 Then
			MsgBox("error: an option must be selected")
			Exit Sub
		End If

		Navigation.Fit_Asked = False

		' Indice is saved before the loop, because the loop overwrites the global with every value
		' from 1 to GEN_IndexMax.
		Save_Indice = CStr(Indice)
           For z = 1 To GEN_IndexMax
               Indice = z
               VAR_DisplayGraph_EditPoints(Indice).Visible = False
           Next z

		Indice = CInt(Save_Indice)
		If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = True Then
			frmGEN_EditPoints.Close()
		End If

		Navigation.Modif = True

		' Actualise_Format has an empty body, so this call has no effect.
		Call Actualise_Format()
		Navigation.Feuille_Focus = FORM_PERM_PDOS_DATAPOINTS
		frmPDOS_Home.PDOS_Moteur()

	End Sub
End Class
