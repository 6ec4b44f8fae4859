' A login form gates the application behind a licensing check: the login tile normalises the
' inputs, stores them as per-user settings and asks UserManager to log in with this computer's
' code. Depending on the reply text, it offers to register the computer, exits, reports the error,
' or falls back to offline activation when the server cannot be reached and a ping fails. On
' success it loads user info into CydAuthFunctions shared state and sets DialogResult to Yes.
' Option Compare Text makes the = string comparisons below case-insensitive, although
' String.Contains stays case-sensitive.
Option Compare Text
Imports NLog
Imports System.Windows.Forms
Imports System.Environment
Imports System.Net
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Net.NetworkInformation
Imports CalreVex
Imports Newtonsoft.Json

Public Class frmLicMgmt_Login


    ''' <summary>
    ''' Succeeds when the password equals the last 16 characters of the encrypted login, compared
    ''' case-insensitively under Option Compare Text. Substring throws if the encrypted string is
    ''' shorter than 16 characters.
    ''' </summary>
    Public Shared Function ActivateWithNoInternet(ByVal loginStr As String, ByVal passwordStr As String) As Boolean
        Dim logger = LogManager.GetCurrentClassLogger()
        logger.Info("ActivateWithNoInternet")
        Dim strwithextension = QUARIDOR.frmCLIENT_gestion.EncriptPasswordGeneral(loginStr)
        strwithextension = strwithextension.Substring(strwithextension.Length - 16)
        If passwordStr = strwithextension Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Any exception from Ping, such as an unresolvable target, counts as no connection, as does a
    ''' reply that is not Success within 3000 ms.
    ''' </summary>
    Public Shared Function IsInternetAvailable() As Boolean
        Try
            Using ping As New Ping()
                Dim reply As PingReply = ping.Send(My.Settings.PingTarget, 3000) ' Ping the service named in the settings
                Return reply.Status = IPStatus.Success
            End Using
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills CydAuthFunctions.CurrentUserDTO with a fixed professional licence for offline use, so
    ''' later code sees a logged-in user without contacting the server. It returns False only if
    ''' building the objects throws.
    ''' </summary>
    Private Function UpdateUserAndModuleInfoBasedOnLogin_OfflineActivation(ByVal UserName As String) As Boolean
        Try
            Dim licencetype As New CalreVex.LicenseType With {
                    .LicenseName = "professional",
                    .Id = "3"
            }

            Dim user As New CalreVex.User() With {
                .Email = UserName.ToLower(),
                .LicenseExpiration = New DateTime(2030, 1, 1),
                .QuaridorVersion = "2024",
                .DateUserRegistered = DateTime.Today,
                .LicenseType = licencetype,
                .NbComputers = 10,
                .Password = Me.PasswordTextBox.Text
            }
            Dim userdto As New CalreVex.UserDTO() With {
                    .AdditionalString = "",
                    .OtherString = "",
                    .DtoUser = user
            }
            ' The checks below are independent Ifs, so when several substrings occur in the user
            ' name, the last matching one sets AdditionalString. The caller passes a lowercased
            ' name, which suits these lowercase, case-sensitive Contains tests.
            Dim mods = New List(Of String)()
            If UserName.Contains("darcypress") Then
                userdto.AdditionalString = "Darcypress"
            End If
            If UserName.Contains("centrivinci") Then
                userdto.AdditionalString = "CentriVinci - TPF_Centri"
            End If
            If UserName.Contains("darcycap") Then
                userdto.AdditionalString = "DarcyCap"
            End If
            If UserName.Contains("darcylog") Then
                userdto.AdditionalString = "DarcyLog"
            End If
            CydAuthFunctions.CurrentUserDTO = userdto

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Uses GoTo instead of nested returns: suite is the shared success tail, and end_of_function
    ''' always runs to persist the checkbox and restore the cursor.
    ''' </summary>
    Private Sub LoginTile_Click(sender As Object, e As EventArgs) Handles LoginTile.Click
        Cursor.Current = Cursors.WaitCursor

        Dim logger = LogManager.GetCurrentClassLogger()
        logger.Info("clicking on LoginTile")
        Dim ComputerCode As String = CydAuthFunctions.GetComputerCode()
        logger.Info("GotComputerCode" + ComputerCode)
        Dim result As String = ""
        Dim action As String = ""
        ' Trimmed and lowercased text is written back to the boxes, so everything saved and sent
        ' below uses the normalised values.
        Me.UserNameTextBox.Text = Me.UserNameTextBox.Text.ToLower().Trim()
        Me.PasswordTextBox.Text = Me.PasswordTextBox.Text.Trim()
        If Not ValidateInputs() Then
            GoTo end_of_function
        Else

            logger.Info("accessing registry")

            SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Email", Me.UserNameTextBox.Text)


            ' The password is stored only in DPAPI-protected form, never as plain text.
            If CheckBoxRememberPassword.Checked = True Then SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Password", ProtectSetting(Me.PasswordTextBox.Text))
            logger.Info("creating User")
            Dim User As CalreVex.User = New CalreVex.User() With
                {
                    .Email = Me.UserNameTextBox.Text.ToLower(),
                    .Password = Me.PasswordTextBox.Text
                }
            result = UserManager.LoginUser(User, ComputerCode)
            logger.Info("ResultUserString" + result)
            ' The computer counts are parsed out of the server's reply text. For example, 3 bought
            ' and 2 registered offers registration, while 3 and 3 shows the limit message and
            ' exits.
            If result.Contains("Your computer is not authorized to use QUARIDOR") Then
                Dim nbCPUAcheteCeComputer As Integer = 0
                Dim nbCPUDejaRegistrees As Integer = 0
                logger.Info("computer not authorized")
                CydAuthFunctions.GetNumberofCPU(result, nbCPUAcheteCeComputer, nbCPUDejaRegistrees)
                logger.Info("Got Number of CPU")
                If nbCPUDejaRegistrees < nbCPUAcheteCeComputer Then
                    Dim resultdialog = MessageBox.Show("This computer is not registered. Do you want to register it?", "Computer registration", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If resultdialog = System.Windows.Forms.DialogResult.Yes Then
                        ' After registering, control falls through to the user-info fetch below,
                        ' just as after a successful login.
                        MessageBox.Show(UserManager.RegisterComputer(New CalreVex.User() With {.Email = Me.UserNameTextBox.Text, .Password = Me.PasswordTextBox.Text}, ComputerCode))
                    Else
                        End
                    End If

                Else
                    MessageBox.Show("You already have " & nbCPUDejaRegistrees.ToString & " computers registered.  Contact us for more information.")
                    End
                End If
            ElseIf result = "Successfuly logged in" Then
                logger.Info("Successfuly logged in")
            Else
                ' Offline activation is tried only for these connection failures and only when a
                ' ping also fails. Every other outcome shows the server message and sets Retry.
                If result.Contains("Error connecting to the server: The remote name could not be resolved: 'licensing-server.example") Or result.Contains("Error connecting to the server: Unable to connect to the remote serve") Then
                    logger.Info("testing activation without internet")
                    If Not IsInternetAvailable() Then
                        logger.Info("No internet connection")
                        Dim activatemethod As Boolean = ActivateWithNoInternet(Me.UserNameTextBox.Text.ToLower(), Me.PasswordTextBox.Text)
                        If activatemethod Then
                            logger.Info("Login and password match with no Internet")
                            Dim success = UpdateUserAndModuleInfoBasedOnLogin_OfflineActivation(Me.UserNameTextBox.Text.ToLower())
                            If success Then
                                logger.Info("Modules activated with No internet connection")
                                ' Jumps past GetUserInfo, because the offline path has already
                                ' filled CurrentUserDTO.
                                GoTo suite
                            Else
                                logger.Info("Modules did not activate with No internet connection")
                                GoTo end_of_function
                            End If

                        Else
                            logger.Info("Action with no Internet.  Login and password did not match")
                        End If
                    Else
                        logger.Info("Internet is present -- probably wrong login or password")
                    End If
                End If
                MessageBox.Show(result)
                Me.DialogResult = System.Windows.Forms.DialogResult.Retry
                GoTo end_of_function
            End If

            logger.Info("Getting User Info")
            Dim resulttext As String = "GetModule"
            Dim returnString = ""
            logger.Info("creating newUser")
            Dim newEmptyUser As CalreVex.User = New CalreVex.User() With
                        {
                            .Email = Me.UserNameTextBox.Text.ToLower()
                        }
            Dim newEmptyUserDTO = New CalreVex.UserDTO() With {
                        .AdditionalString = "",
                        .OtherString = "",
                        .DtoUser = newEmptyUser
                    }
            Dim mods = New List(Of String)()

            Try
                ' The reply is a JSON UserDTO whose AdditionalString is itself a JSON list of
                ' module names, so it is deserialized twice. Any failure, including null JSON,
                ' ends up in the catch block.
                result = UserManager.GetUserInfo(newEmptyUser, resulttext, returnString)
                newEmptyUserDTO = JsonConvert.DeserializeObject(Of CalreVex.UserDTO)(result)
                mods = JsonConvert.DeserializeObject(Of List(Of String))(newEmptyUserDTO.AdditionalString)

                CydAuthFunctions.TransferInfo(newEmptyUserDTO, mods)

            Catch ex As Exception
                MessageBox.Show("no user info found")
                GoTo end_of_function
            End Try

        End If
' Reached both after the normal login path and from the offline-activation path. It saves the
' email again and sets Yes.
suite:
        logger.Info("saving settings")
        SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Email", Me.UserNameTextBox.Text)
        If CheckBoxRememberPassword.Checked = True Then SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Password", ProtectSetting(Me.PasswordTextBox.Text))

        Me.DialogResult = System.Windows.Forms.DialogResult.Yes
end_of_function:

        logger.Info("ending")
        ' Runs on every exit from the handler, success or failure.
        SaveSetting(My.Application.Info.Title, "Settings_v8", "RememberPassword", CheckBoxRememberPassword.Checked.ToString)
        Cursor.Current = Cursors.Default
        logger.Info("exiting LoginTile")
    End Sub


    ''' <summary>
    ''' The email is sent as typed, without the lowercasing applied in LoginTile_Click.
    ''' </summary>
    Private Sub AddComputerTile_Click(sender As Object, e As EventArgs)
        Dim ComputerCode As String = CydAuthFunctions.GetComputerCode()

        If ValidateInputs() Then
            Dim User As CalreVex.User = New CalreVex.User() With
                {
                    .Email = Me.UserNameTextBox.Text,
                    .Password = Me.PasswordTextBox.Text
                }
            Dim Response As String = CalreVex.UserManager.RegisterComputer(User, ComputerCode)
            MessageBox.Show(Response)
        End If
    End Sub


    ''' <summary>
    ''' The Integer 0 and 1 are converted to False and True. The length check applies to both boxes,
    ''' so the message appears once even when both are short.
    ''' </summary>
    Private Function ValidateInputs() As Boolean

        Dim logger = LogManager.GetCurrentClassLogger()
        logger.Info("entering ValidateInputs")
        If (Me.UserNameTextBox.Text.Length < 3) Or (Me.PasswordTextBox.Text.Length < 3) Then
            MessageBox.Show("All entries must be at least 3 characters long")
            Return 0
        Else
            Return 1
        End If

    End Function


    'the following procedure is to select all the text in the text box when clicking the text box, instead of clicking, selecting all the text, and copying.
    Private Sub UserNameTextBox_GotFocus(sender As Object, e As EventArgs) Handles UserNameTextBox.GotFocus
        Me.UserNameTextBox.SelectAll()
    End Sub
    Private Sub PasswordTextBox_GotFocus(sender As Object, e As EventArgs) Handles PasswordTextBox.GotFocus
        Me.PasswordTextBox.SelectAll()
    End Sub

    Private Sub frmLicMgmt_Login_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A missing setting defaults to "True", so the password is remembered until the user
        ' unchecks the box.
        CheckBoxRememberPassword.Checked = Convert.ToBoolean(GetSetting(My.Application.Info.Title, "Settings_v8", "RememberPassword", "True"))
        Me.UserNameTextBox.Text = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Email", "")
        If CheckBoxRememberPassword.Checked = True Then
            Me.PasswordTextBox.Text = UnprotectSetting(GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Password", ""))
        Else
            Me.PasswordTextBox.Text = ""
            ' When remembering is off, any stored password is wiped at load, not just left unused.
            SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_Password", "")

        End If


    End Sub

    ''' <summary>
    ''' Encrypts with DPAPI under the current Windows user and Base64-encodes the result, so it can
    ''' be stored as a string setting. Null or empty input is returned unchanged.
    ''' </summary>
    Private Shared Function ProtectSetting(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return value
        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(value)
        Return Convert.ToBase64String(ProtectedData.Protect(data, Nothing, DataProtectionScope.CurrentUser))
    End Function

    ''' <summary>
    ''' Reverses ProtectSetting. A value that is not Base64, or cannot be decrypted by this user, is
    ''' returned exactly as stored instead of throwing.
    ''' </summary>
    Private Shared Function UnprotectSetting(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return value
        Try
            Dim data As Byte() = ProtectedData.Unprotect(Convert.FromBase64String(value), Nothing, DataProtectionScope.CurrentUser)
            Return System.Text.Encoding.UTF8.GetString(data)
        Catch ex As FormatException
            Return value
        Catch ex As CryptographicException
            Return value
        End Try
    End Function

    Private Sub QuitTile_Click(sender As Object, e As EventArgs) Handles QuitTile.Click
        SaveSetting(My.Application.Info.Title, "Settings_v8", "RememberPassword", CheckBoxRememberPassword.Checked.ToString)

        End
    End Sub

    Private Sub QuitTile_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles QuitTile.KeyDown
        ' Ctrl+Alt+F10 pressed while the quit tile has focus opens the admin form without closing
        ' this one.
        If e.Alt = True _
                   And e.Control = True _
                   And e.KeyCode = Keys.F10 Then
            Dim f As New frmLicMgmt_Admin
            f.Show()

        End If

    End Sub

    ''' <summary>
    ''' Together with the quit tile and the end of the login handler, this keeps the
    ''' RememberPassword setting in step with the checkbox.
    ''' </summary>
    Private Sub frmLicMgmt_Login_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SaveSetting(My.Application.Info.Title, "Settings_v8", "RememberPassword", CheckBoxRememberPassword.Checked.ToString)
    End Sub
End Class
