' Login dialog: OK copies the entered password and login or email, with spaces removed, onto the
' shared Company object, saves email and password to the Settings_v8 settings and closes. Load and
' chkLoginWithEmail prefill the login box from saved settings and clear the password.
Option Compare Text
Friend Class frmGEN_Login
	
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		
		End
		
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim temp_string As String
		
		temp_string = ""
		
		'on veut qu'il n'y ai pas d'erreur de saisie dans le font sur mot de passe
		temp_string = txtPassword.Text.ToString
		' Spaces are removed anywhere, so "ab c" becomes "abc".
		Company.Password = Replace(temp_string, " ", "")
		
		If chkLoginWithEmail.Checked = True Then
			temp_string = txtLogin.Text.ToLower
			Company.Email = Replace(temp_string, " ", "")
		Else
			temp_string = txtLogin.Text.ToString
			Company.Login = Replace(temp_string, " ", "")
			
			' Blanked so an address from an earlier email-mode login is not saved below.
			Company.Email = ""
		End If
		
		'se protege contra email o password nothing
		If IsNothing(Company.Password) = True Then Company.Password = ""
		If IsNothing(Company.Email) = True Then Company.Email = ""
		
		' Only Email and Password are saved; the Company_Login value read at load is not written
		' here.
		SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Email", Company.Email)
		SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Password", Company.Password)
		
		Me.Close()
	End Sub

	
	Private Sub frmGEN_Login_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Dim temp_load As String
		Dim label_objects() As Object
		
		On Error Resume Next
		
		'crear un array de objeto
		label_objects = GEN_Fonctions.InitArray(Me, "_lblLabels_", Nothing)
		' lblLabels(0) is later retitled by the email checkbox.
		ReDim lblLabels(label_objects.Length - 1)
		System.Array.Copy(label_objects, lblLabels, lblLabels.Length)
		
		temp_load = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Login", "evaluation")
		' Also covers a stored empty value; the default above applies only when the key is
		' missing.
		If temp_load = "" Then
			temp_load = "evaluation"
		End If


		txtLogin.Text = temp_load

		txtPassword.Text = ""

	End Sub
	
	Private Sub frmGEN_Login_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		
	End Sub
	
	
	Private Sub chkLoginWithEmail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoginWithEmail.CheckedChanged

		If chkLoginWithEmail.Checked = True Then
			lblLabels(0).Text = "email address"
			txtLogin.Text = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Email", "")
			txtPassword.Text = vbNullString

		Else
			lblLabels(0).Text = "login"
			txtLogin.Text = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Login", "evaluation")

			If txtLogin.Text = vbNullString Then txtLogin.Text = "Evaluation"
			txtPassword.Text = vbNullString

		End If
	End Sub
End Class
