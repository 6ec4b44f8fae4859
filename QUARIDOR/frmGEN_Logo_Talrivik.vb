' Constructor makes this form an MDI child of frmGEN_Main and shows that parent; load pins it at
' the top-left, 65 by 49.
Option Strict Off
Option Explicit On
Friend Class frmGEN_Logo_Talrivik

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
		
		Me.MdiParent = frmGEN_Main
		frmGEN_Main.Show()
	End Sub
	
	Private Sub frmGEN_Logo_Talrivik_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.KeyPreview = True
		
		On Error Resume Next

		Me.Top = 0
		Me.Left = 0
		Me.Width = 65
		Me.Height = 49
	End Sub
End Class
