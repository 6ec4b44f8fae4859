' Small form whose only shown work is remembering its window position and size between sessions
' and publishing keyboard state. Load restores the bounds and closing saves them, and both update
' the same visibility flag.
Option Strict Off
Option Explicit On
Partial Friend Class frmPERM_ErrorBar_SS
	Inherits System.Windows.Forms.Form
	'Error Bar
	
	Private Sub frmPERM_ErrorBar_SS_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyData \ &H10000 moves the Shift, Control and Alt bits down to 1, 2 and 4; And 7 keeps
		' only those.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = Shift And 7
	End Sub
	
	Private Sub frmPERM_ErrorBar_SS_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Releasing any key clears both shared key flags.
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
	
	Private Sub frmPERM_ErrorBar_SS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' KeyPreview lets the form see key events before its controls.
		Me.KeyPreview = True
		
		Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_ErrorBar_SSLeft", CStr(135)))
		Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_ErrorBar_SSTop", CStr(0)))
		Me.Width = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_ErrorBar_SSWidth", CStr(269)))
		Me.Height = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_ErrorBar_SSHeight", CStr(611)))
		' A window that would start too far right or down is moved back to 66 left or 20 top.
		If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
		If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66
		Navigation.Feuille_Visible(FORM_PERM_SS_RESULTS) = True
	End Sub
	
	Private Sub frmPERM_ErrorBar_SS_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Bounds are saved only from the normal state, so a minimised or maximised size is not
		' stored.
		If (Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized) And (Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized) Then
			Call Validate_Renamed()
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_ErrorBar_SSLeft", CStr(Me.Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_ErrorBar_SSTop", CStr(Me.Top))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_ErrorBar_SSWidth", CStr(Me.Width))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_ErrorBar_SSHeight", CStr(Me.Height))
		End If
		Navigation.Feuille_Visible(FORM_PERM_SS_RESULTS) = False
	End Sub
	
	Public Sub Actualise_Frames()
	End Sub
	
	''' <summary>
	''' Both Validate_Renamed and Actualise_Frames are empty, so closing saves no form values.
	''' </summary>
	Public Sub Validate_Renamed()
		Dim changed As Boolean = False
	End Sub
End Class
