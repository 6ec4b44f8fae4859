' Shows build, version and credit text and, when the activation type is "password", lets the user
' enter a new login or email address with a password. Customize reveals the hidden credential
' controls. Go passes them to About_Verify_Password, which saves them with SaveSetting, checks
' them through frmCLIENT_gestion, may loop through the login dialog, and then persists the
' accepted pair. Actualise_Frames rebuilds the disclaimer, the credential fields and the form
' height from the shared GEN_Defaut and GEN_Definitions state. While it runs it raises
' Navigation.Flag_ActualiseFrames, so the Customize, Go, OK and System Info handlers return at
' once. Option Compare Text makes the =, <> and Select Case string tests in the file ignore letter
' case.
Option Compare Text
Friend Class frmGEN_About
	Inherits System.Windows.Forms.Form

	'-------------- read register --------------------
	Private Declare Function RegOpenKeyEx Lib "advapi32" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer

	''' <summary>
	''' lpData is a preallocated string buffer that the API fills in place, and lpcbData carries the
	''' buffer size in and the written byte count out, so the caller must pad the string before
	''' calling.
	''' </summary>
	Private Declare Function RegQueryValueEx Lib "advapi32" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer

	''' <summary>
	''' GetKeyValue calls this on both its success and error paths.
	''' </summary>
	Private Declare Function RegCloseKey Lib "advapi32" (ByVal hKey As Integer) As Integer
	'-------------------------------------------------

	Const KEY_ALL_ACCESS As Integer = &H20000 + &H3F
	Const HKEY_LOCAL_MACHINE As Integer = &H80000002
	Const ERROR_SUCCESS As Short = 0
	''' <summary>
	''' These are the only two value types GetKeyValue converts; any other type leaves KeyVal as it
	''' was, yet the function still returns True.
	''' </summary>
	Const REG_SZ As Short = 1
	Const REG_DWORD As Short = 4

	''' <summary>
	''' StartSysInfo tries this pair second; its value is a folder, and the program name is appended
	''' only if that file exists there.
	''' </summary>
	Const gREGKEYSYSINFOLOC As String = "SOFTWARE\Microsoft\Shared Tools Location"
	Const gREGVALSYSINFOLOC As String = "MSINFO"

	''' <summary>
	''' StartSysInfo tries this pair first; its value is run as is, as the full program path.
	''' </summary>
	Const gREGKEYSYSINFO As String = "SOFTWARE\Microsoft\Shared Tools\MSINFO"
	Const gREGVALSYSINFO As String = "PATH"


    ''' <summary>
    ''' Fills the fixed labels and hides the credential entry controls until Customize is pressed,
    ''' then lets Actualise_Frames set the disclaimer, the login field and the height.
    ''' </summary>
    Private Sub frmGEN_About_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        lblVersion.Text = "Built version " + CStr(My.Application.Info.Version.Major) + "." +
                           CStr(My.Application.Info.Version.Minor) + "." +
                           CStr(My.Application.Info.Version.Build) + "." +
                           CStr(My.Application.Info.Version.Revision) + vbCrLf + GEN_Defaut.GEN_Info.Date_Today + " - Version: " + GEN_Defaut.GEN_Info.Control_version.ToString()

        lblVersion.Text = lblVersion.Text + vbCrLf + "Developed by: Alain Dupuis," + vbCrLf + "Bruno Dupuis, and Claire Moreau"

        lblTitle.Text = "QUARIDOR "
        lblCopyright.Text = "This program is protected by International copyright laws." + Chr(13) + Chr(10) + "Copyright Northwind and A. Dupuis 2005 - 2025" + Chr(13) + Chr(10) + "Property of  Northwind"
        '--- label frame hidden
        CmdGo.Visible = False
        Label_Login.Visible = False
        Label_password.Visible = False
        Txt_login.Visible = False
        Txt_Password.Visible = False
        chkLoginWithEmail.Visible = False
        Actualise_Frames()


    End Sub

	Private Sub frmGEN_About_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
	End Sub

	''' <summary>
	''' Email mode is chosen when the shared company email is set, and the login box is preloaded
	''' from the saved settings for that mode.
	''' </summary>
	Private Sub cmdCustomize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCustomize.Click
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        CmdGo.Visible = True
        Label_Login.Visible = True
        Label_password.Visible = True
        Txt_login.Visible = True
        Txt_Password.Visible = True
        chkLoginWithEmail.Visible = True
        ' A VB string compared = Nothing is true for both Nothing and an empty string, so either
        ' one leaves email mode off.
        If GEN_Definitions.Company.Email = Nothing Then chkLoginWithEmail.Checked = False Else chkLoginWithEmail.Checked = True
        ' Setting Checked above raises the CheckedChanged handler only when the value actually
        ' flips, so the fields are filled here as well for the case where it stayed the same.
        If chkLoginWithEmail.Checked Then
            Label_Login.Text = "email address"
            Txt_login.Text = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Email", "")
        Else
            Label_Login.Text = "login"
            Txt_login.Text = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Login", "evaluation")
        End If

        ' The password box always starts empty; the saved password is never loaded into it.
        Txt_Password.Text = ""
	End Sub

	Private Sub CmdGo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGo.Click
        ' The guard makes Go do nothing while Actualise_Frames is running.
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub


        About_Verify_Password()
	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Me.Close()
	End Sub

	Private Sub cmdSysInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSysInfo.Click
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub

        ' Errors from Shell, such as the program not being found, are ignored, so the click then
        ' has no visible effect.
        On Error Resume Next
        Shell("msinfo32.exe", AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Opens KeyName under KeyRoot, reads the value SubKeyRef into KeyVal and returns True; if
    ''' either API call fails, KeyVal is set to an empty string and False is returned.
    ''' </summary>
    Private Function GetKeyValue(ByRef KeyRoot As Integer, ByRef KeyName As String, ByRef SubKeyRef As String, ByRef KeyVal As String) As Boolean
        Dim i As Integer 'loop counter
        Dim rc As Integer  'return code
        Dim hKey As Integer  'handle to a Registry key
        Dim KeyValType As Integer  'Data type of a Registry key
        Dim TmpVal As String  'tempory storage for a Registry key value
        Dim KeyValSize As Integer  'size of Registry key variable

        '------------------------------------------------------------
        ' Open RegKey Under KeyRoot {HKEY_LOCAL_MACHINE...}
        '------------------------------------------------------------
        rc = RegOpenKeyEx(KeyRoot, KeyName, 0, KEY_ALL_ACCESS, hKey) 'Open Registry Key

        If rc <> ERROR_SUCCESS Then
            GoTo GetKeyError  'Handle Error....
        End If

        ' The buffer is 1024 null characters, and KeyValSize tells the API how much room it has.
        TmpVal = New String(Chr(0), 1024) 'Allocate Variable Space
        KeyValSize = 1024 'Mark Variable Size

        '------------------------------------------------------------
        ' Get Key's Value
        '------------------------------------------------------------
        rc = RegQueryValueEx(hKey, SubKeyRef, 0, KeyValType, TmpVal, KeyValSize) 'Get/Create Key Value

        If rc <> ERROR_SUCCESS Then
            GoTo GetKeyError 'Handle Errors
        End If

        ' Cuts the buffer at the first null, which drops the unused padding that follows the
        ' value.
        TmpVal = Microsoft.VisualBasic.Left(TmpVal, InStr(TmpVal, Chr(0)) - 1)

        '------------------------------------------------------------
        ' Determine Key Value Type For Conversion
        '------------------------------------------------------------
        Select Case KeyValType 'Search Data Types...
            Case REG_SZ 'String Registry Key Data Type
                KeyVal = TmpVal 'Copy String Value

            Case REG_DWORD  'Double Word Registry Key Data Type
                ' Walks the bytes from last to first so the high-order byte comes first; Hex does
                ' not pad. Example: 298 is stored as bytes 2A 01 00 00, trimming leaves 2A 01, and
                ' the loop builds "1" and then "12A".
                For i = Len(TmpVal) To 1 Step -1 'Convert Each Bit
                    KeyVal = KeyVal & Hex(Asc(Mid(TmpVal, i, 1))) 'Build Value Char. By Char.
                Next
                ' For the example above, the text built is "&h12A", a hex literal in text form.
                KeyVal = Format("&h" & KeyVal) 'Convert Double Word to String

        End Select

        GetKeyValue = True 'Return Success
        rc = RegCloseKey(hKey) 'Close Registry Key
        Exit Function 'Exit
        ' Reached by GoTo when either RegOpenKeyEx or RegQueryValueEx fails.
        GetKeyError: 'Cleanup After An Error Has Occured...
        KeyVal = "" 'Set Return Val To Empty String
        GetKeyValue = False 'Return Failure
        rc = RegCloseKey(hKey) 'Close Registry Key

    End Function

    ''' <summary>
    ''' Saves the typed credentials and asks frmCLIENT_gestion.Verify_Password to check them. On
    ''' failure it shows the returned message and restores the previous login. On success it runs
    ''' the expiration check, persists the login and password, refreshes the form and closes it.
    ''' </summary>
    Private Sub About_Verify_Password()

        Dim New_Password As String
        Dim Company_Login As String
        Dim Company_Password As String
        Dim Company_Email As String
        Dim MessagePassword As String

        Dim Temp_Buffer As String = ""

        ' The previous login is kept so it can be compared with the new one and put back if the
        ' check fails.
        Company_Login = GEN_Definitions.Company.Login
        Company_Password = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Password", "")
        Company_Email = GEN_Definitions.Company.Email
        ' Each branch clears the other field, so only one of email or login holds the typed text,
        ' with spaces removed; the email is also lowercased. LoginIsActive is reset either way.
        If chkLoginWithEmail.Checked Then
            GEN_Definitions.Company.Email = Txt_login.Text.ToLower()
            Temp_Buffer = GEN_Definitions.Company.Email
            GEN_Definitions.Company.Email = Replace(Temp_Buffer, " ", "")
            GEN_Definitions.Company.LoginIsActive = False
            GEN_Definitions.Company.Login = ""
        Else
            GEN_Definitions.Company.Login = Txt_login.Text.ToString()
            GEN_Definitions.Company.Login = Replace(GEN_Definitions.Company.Login, " ", "")
            GEN_Definitions.Company.Email = ""
            GEN_Definitions.Company.LoginIsActive = False
        End If


        If IsNothing(GEN_Definitions.Company.Email) Then
            GEN_Definitions.Company.Email = ""
        End If
        ' The email and the password are saved before any check, so these settings keep the typed
        ' values even when verification fails.
        SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Email", GEN_Definitions.Company.Email)


        Temp_Buffer = Txt_Password.Text.ToString()
        Temp_Buffer = Replace(Temp_Buffer, " ", "")
        SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Password", Temp_Buffer)
        GEN_Definitions.Company.Password = Replace(Txt_Password.Text.ToString(), " ", "")

        ' Customer takes the typed text in either mode, so in email mode it holds the email
        ' address.
        GEN_Defaut.GEN_Info.Customer = Replace(Txt_login.Text.ToString(), " ", "")
        New_Password = Replace(Txt_Password.Text.ToString(), " ", "")


        '-- if there is change, then test if authorized and try to reconnect in the software.

        If GEN_Definitions.Company.Login = Company_Login Then
            ' An unchanged login is refused unless it is one of the listed shared logins. In email
            ' mode the login is empty, so if the previous login was also empty this shows "login
            ' is already " and exits.
            If GEN_Definitions.Company.Login.ToLower() <> "evaluation" And GEN_Definitions.Company.Login.ToLower() <> "labo" And GEN_Definitions.Company.Login <> "ZENNOZA" And GEN_Definitions.Company.Login <> "CYTALOR" And GEN_Definitions.Company.Login.ToLower() <> "norrotro-lorvador" Then
                MsgBox("login is already " + GEN_Definitions.Company.Login)
                Exit Sub
            End If
        End If

        ' Verify_Password reports a rejection through Company.Message_Password; an empty message
        ' is treated as success.
        frmCLIENT_gestion.Verify_Password()
        If GEN_Definitions.Company.Message_Password <> "" Then

            MessagePassword = GEN_Definitions.Company.Message_Password + vbCrLf + "Version " + CStr(My.Application.Info.Version.Major) + "." +
                           CStr(My.Application.Info.Version.Minor) + "." +
                           CStr(My.Application.Info.Version.Build) + "." +
                           CStr(My.Application.Info.Version.Revision) & " - " & GEN_Defaut.GEN_Info.Date_Today +
                           vbCrLf + "Login: " + GEN_Definitions.Company.Login

            MsgBox(MessagePassword)
        Else
            Dim Expiration_loop As Integer = 0

            ' Login takes Customer, the typed text, so in email mode the login becomes the email
            ' address.
            GEN_Definitions.Company.Password = New_Password
            GEN_Definitions.Company.Login = GEN_Defaut.GEN_Info.Customer
            GEN_Definitions.Company.Message_Expiration = ""

            '--- Verification date d'expiration du logiciel.
            frmCLIENT_gestion.Verify_Expiration()
            GEN_Defaut.GEN_Info.expiration_date = GEN_Definitions.Company.Expiration

            ' A message containing "warning:" is shown once and the flow goes on; any other
            ' non-empty message starts the retry loop.
            If InStr(GEN_Definitions.Company.Message_Expiration, "warning:", CompareMethod.Text) <> 0 Then
                MsgBox(GEN_Definitions.Company.Message_Expiration)
            Else
                ' Each pass shows the login dialog with Flag_Initialization raised, rereads the
                ' saved password and checks expiration again. The fourth pass ends the program, so
                ' at most three dialogs are shown.
                While GEN_Definitions.Company.Message_Expiration <> ""
                    Expiration_loop = Expiration_loop + 1

                    If Expiration_loop = 4 Then End

                    GEN_Defaut.Navigation.Flag_Initialization = True

                    frmGEN_Login.ShowDialog()
                    GEN_Defaut.Navigation.Flag_Initialization = False
                    ' The label is set after the dialog closes, so this text appears when the
                    ' dialog opens on the next pass.
                    frmGEN_Login.lblEnterLogin.Text = GEN_Definitions.Company.Message_Expiration
                    GEN_Defaut.GEN_Info.Customer = GEN_Definitions.Company.Login
                    ' The password comes from the saved setting, not from the text box, so the
                    ' value the dialog stored is the one saved below.
                    New_Password = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Password", "")

                    frmCLIENT_gestion.Verify_Expiration()
                End While


            End If
            ' When the checks set Program_Stop, End terminates the application at once and the
            ' saves below do not run.
            If GEN_Definitions.Company.Program_Stop = True Then
                '--- end of the program
                End

            End If

            GEN_Defaut.GEN_Info.Customer = GEN_Definitions.Company.Login
            ' Nothing values become empty strings before they are passed to SaveSetting.
            If IsNothing(GEN_Definitions.Company.Login) Then
                GEN_Definitions.Company.Login = ""
            End If
            If IsNothing(New_Password) Then
                New_Password = ""
            End If

            SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Login", GEN_Definitions.Company.Login)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Password", New_Password)

            ' The refresh runs before Close so the shared flags and text are up to date for the
            ' rest of the program.
            Actualise_Frames() 'commande d'actualisation des frames

            '--- close the window of frmGEN_About
            Close() '--- to refresh windows
            Exit Sub
        End If
        ' On the failure path only the login and Customer are put back; the email and password
        ' settings saved earlier keep the typed values.
        GEN_Defaut.GEN_Info.Customer = Company_Login
        GEN_Definitions.Company.Login = Company_Login
        Actualise_Frames() 'commande d'actualisation des frames
    End Sub

    ''' <summary>
    ''' Rebuilds the disclaimer, the login field, the state of the Customize button and the form
    ''' height from shared state. The flag stays raised until the last line, and the guarded
    ''' handlers and StartSysInfo return early while it is set.
    ''' </summary>
    Sub Actualise_Frames()

        'commande d'actualisation des frames
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True '--- to avoid recursive actualise_Frames

        ' Matching ignores case under Option Compare Text, and the first matching Case wins, so a
        ' name listed in two cases takes the earlier text.
        Select Case GEN_Defaut.GEN_Info.Customer
            Case "ZENNOZA"
                lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer
            Case "LANRITOR", "WELVILIO", "LANROTEC", "centri_valritix", "Total", "SPC", "TALRIVIK"
                lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer
            Case "PELMEVEX_Madrid", "Dalrato"
                lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer
            Case "melvitia", "Brirorix", "GALMELIO", "JALRERIA"
                lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer
            Case "ELNOMEX"
                lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer
            Case "Univ_Obremex"
                lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer
            Case "TELROMEX"
                lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer
            Case "Obmenia"
                lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer
            Case "PERM"
                lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer
            Case "Obsalin", "BRIMETRO"
                lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer
            Case "Fennovik_Houston"
                lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer
            Case "GaltaVel"
                lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer
            Case "JalvaTo_Spring_Tx"
                lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer
            Case "MOL"
                lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer
            Case "Centri_Valritix", "CentriValritix_Num"
                ' This group shows a login line and a provider line instead of the "Customized
                ' for" text.
                lblDisclaimer.Text = "Login: " + GEN_Defaut.GEN_Info.Customer + vbCrLf + "Provided for Valritix Technologies."
            Case Else
                ' An active login shows the email, the expiration date and the license type;
                ' otherwise the expiration line is added only when the date differs from the
                ' literal tested below.
                If GEN_Definitions.Company.LoginIsActive Then
                    lblDisclaimer.Text = "Customized for " + GEN_Definitions.Company.Email.ToString() + vbCrLf + "This software will not work after: " + CStr(GEN_Defaut.GEN_Info.expiration_date) + vbCrLf + "License type: " + GEN_Definitions.Company.LicenseType.ToString()
                Else
                    If GEN_Defaut.GEN_Info.expiration_date = #12/30/1899# Then
                        lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer
                    Else
                        lblDisclaimer.Text = "Customized for " + GEN_Defaut.GEN_Info.Customer + vbCrLf + "This software will not work after: " + CStr(GEN_Defaut.GEN_Info.expiration_date)
                    End If
                End If
        End Select

        ' The login box shows the email when one is set and Customer otherwise, and the password
        ' box is cleared in both cases.
        If GEN_Definitions.Company.Email = "" Then
            Txt_login.Text = GEN_Defaut.GEN_Info.Customer
            Label_Login.Text = "login"
            Txt_Password.Text = ""
        Else
            Txt_login.Text = GEN_Definitions.Company.Email.ToLower()
            Label_Login.Text = "email address"
            Txt_Password.Text = ""
        End If

        If IsNothing(GEN_Definitions.Company.LicenseType) Then GEN_Definitions.Company.LicenseType = ""

        ' Only the "password" activation type enables Customize, with a height of 340; any other
        ' type disables it and uses 270.
        If GEN_Definitions.Company.ActivationType = "password" Then
            cmdCustomize.Enabled = True
            cmdCustomize.TabStop = True
            Me.Height = 340
        Else
            cmdCustomize.Enabled = False
            cmdCustomize.TabStop = False
            Me.Height = 270

        End If

        ' The license button is shown and enabled whatever the activation type.
        ButtonUpdateLicense.Visible = True
        ButtonUpdateLicense.Enabled = True
        ButtonUpdateLicense.TabStop = True

        GEN_Defaut.Navigation.Flag_ActualiseFrames = False '--- to avoid recursive actualise_Frames


    End Sub

    ''' <summary>
    ''' Finds the path of the system information program in the local machine registry and runs it,
    ''' or shows a message when neither key gives a usable path.
    ''' </summary>
    Private Sub StartSysInfo()

        Dim SysInfoPath As String

        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        'Try to get System Info Program Path\Name from Registry...
        On Error GoTo SysInfoErr

        If GetKeyValue(HKEY_LOCAL_MACHINE, gREGKEYSYSINFO, gREGVALSYSINFO, SysInfoPath) Then
            'Try To Get System Info Program Path Only from Registry...
        ElseIf GetKeyValue(HKEY_LOCAL_MACHINE, gREGKEYSYSINFOLOC, gREGVALSYSINFOLOC, SysInfoPath) Then
            'Validate Existance Of Known 32 Bit File Version
            If Dir$(SysInfoPath & "\MSINFO32.EXE") <> "" Then
                SysInfoPath = SysInfoPath & "\MSINFO32.EXE"

            Else
                GoTo SysInfoErr
            End If
        Else
            GoTo SysInfoErr
        End If
        ' Window style 1 opens the program in a normal window with focus.
        Call Shell(SysInfoPath, 1)
        Exit Sub
        'Error Handler
SysInfoErr:
        MsgBox("System information is currently not available", MsgBoxStyle.OkOnly)
    End Sub

    ''' <summary>
    ''' Switches the login box between the saved email and the saved login and clears the password
    ''' each time.
    ''' </summary>
    Private Sub chkLoginWithEmail_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoginWithEmail.CheckedChanged
        If chkLoginWithEmail.Checked Then
            Label_Login.Text = "email address"
            Txt_login.Text = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Email", "")
            Txt_Password.Text = String.Empty
        Else
            Label_Login.Text = "login"
            Txt_login.Text = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Login", "evaluation")
            ' GetSetting returns its default only when the setting is missing, so a login saved as
            ' empty comes back empty and is shown as "Evaluation" here.
            If Txt_login.Text = String.Empty Then Txt_login.Text = "Evaluation"
            Txt_Password.Text = String.Empty
        End If

    End Sub

    Private Sub LinkLabelWebsite_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelWebsite.LinkClicked
        Process.Start("http://www.northwind.example")
    End Sub

    ''' <summary>
    ''' After the user confirms, asks CydAuthFunctions.DeleteLicenseFile to remove the license file,
    ''' reads the outcome from success and tells the user to restart the program.
    ''' </summary>
    Private Sub ButtonUpdateLicense_Click(sender As Object, e As EventArgs) Handles ButtonUpdateLicense.Click
        Dim result As DialogResult
        Dim success As Boolean

        result = MessageBox.Show("You will need your login and password to reactivate license," + vbCrLf +
                                 "and an Internet connection. Do you want to continue?", "updating license", MessageBoxButtons.YesNo)
        ' With YesNo buttons, any answer that is not No is Yes and continues.
        If result = Windows.Forms.DialogResult.No Then Exit Sub

        success = False
        CydAuthFunctions.DeleteLicenseFile(success)

        If success Then
            MessageBox.Show("Please restart QUARIDOR to update license.")
        Else
            MessageBox.Show("Error deleting license file.  Contact Northwind if problem persists.")
        End If

    End Sub
End Class
