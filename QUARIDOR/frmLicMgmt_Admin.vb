' Serves as an administrator window for license accounts. On load it fills the module and
' license-type lists from a MySQL database. After that, most buttons read values from the form,
' check them locally, pass them to CalreVex.UserManager and show the returned text in a message
' box. The module list and the computer list share one area, and each handler toggles which of the
' two is visible. Option Compare Text makes the = string comparisons here case-insensitive, such
' as the placeholder check in RadioButtonOther_CheckedChanged.
Option Compare Text
Imports System.Text
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports System.Security.Cryptography
Imports CalreVex

Public Class frmLicMgmt_Admin
    Private Sub ButtonCreateUser_Click(sender As Object, e As EventArgs) Handles ButtonCreateUser.Click
        Cursor.Current = Cursors.WaitCursor
        ' The User is built only after validation passes, so the CInt on the computer count below
        ' cannot fail on non-numeric text.
        If ValidateInputsCreateUser() Then


            Dim LicenseLength As Integer = GetLicenseLength()
            Dim newUser = New User() With {
                .Email = UserNameTextBox.Text,
                .Password = PasswordTextBox.Text,
                .NbComputers = CInt(MaxNbComputersTextBox.Text),
                .QuaridorVersion = CStr(VersionOfQuaridorComboBox.SelectedItem),
                .ReadOnlyOption = CBool(ReadOnlyModeCheckBox.Checked.ToString())
            }
            ' The license type comes from the combo box bound in AdminView_Load: SelectedValue is
            ' the Id column and Text is the LicenseName shown.
            Dim selectedLicenseType As New LicenseType With {.Id = CInt(LicenseTypeComboBox.SelectedValue), .LicenseName = LicenseTypeComboBox.Text}

            newUser.LicenseType = selectedLicenseType
            ' The duration goes out as text, such as "12". The returned string is shown as is,
            ' whether it reports success or an error.
            Dim resultString As String = CalreVex.UserManager.CreateUser(newUser, AdminPassTextBox.Text, LicenseLength.ToString)
            MessageBox.Show(resultString)
        Else
            MessageBox.Show("Invalid inputs, username and password and root password should be at least 3 characters long")
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Maps the duration radio buttons to a number, with 1 as the fallback when no other choice
    ''' applies.
    ''' </summary>
    Private Function GetLicenseLength() As Integer
        Dim LicenseLength As Integer
        If RadioButton2.Checked Then
            LicenseLength = 2
        ElseIf RadioButton12.Checked Then
            LicenseLength = 12
        ElseIf RadioButtonOther.Checked Then
            Try
                ' If the box still holds the placeholder "in months", or any other non-integer
                ' text, Integer.Parse throws. The catch then checks RadioButton1 and returns 1.
                LicenseLength = Integer.Parse(TextBoxOther.Text)
            Catch ex As Exception
                RadioButton1.Checked = True
                LicenseLength = 1
            End Try
        Else
            LicenseLength = 1
        End If
        Return LicenseLength
    End Function

    ''' <summary>
    ''' Rejects logins containing spaces and computer counts that CInt cannot convert, each with its
    ''' own message. CInt rounds numeric text, so "2.6" passes as 3.
    ''' </summary>
    Private Function ValidateInputsCreateUser() As Boolean
        If UserNameTextBox.Text.Contains(" ") Then
            MessageBox.Show("Login has space characters")
            Return False
        End If
        Dim nbComp As Integer
        Try
            nbComp = CInt(MaxNbComputersTextBox.Text)
        Catch ex As Exception
            MessageBox.Show("Maximum number of computers must be an integer")
            Return False
        End Try

        ' Each of the three lengths must exceed 3, so at least 4 characters are needed. And is not
        ' short-circuiting, so all three checks run.
        Return (UserNameTextBox.Text.Length > 3 And PasswordTextBox.Text.Length > 3 And AdminPassTextBox.Text.Length > 3)
    End Function
    ''' <summary>
    ''' generate a password of 16 chars using AZ, az and 09, or an offline password derived from the login
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GeneratePasswordButton_Click(sender As Object, e As EventArgs) Handles GeneratePasswordButton.Click
        Dim _charArray = "abcdefghijklmnopqrstuvwyxzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Dim sb As New StringBuilder
        ' The login is normalized in the text box itself before its length is checked: it is
        ' lowercased and trimmed, and every space is removed.
        UserNameTextBox.Text = UserNameTextBox.Text.ToLower.Trim
        UserNameTextBox.Text = UserNameTextBox.Text.Replace(" ", "")
        If UserNameTextBox.Text.Length < 7 Then
            MessageBox.Show("Longer UserName Please")
            Exit Sub
        End If
        If CheckBoxOfflinePassword.Checked Then
            Dim offlineUser As String = UserNameTextBox.Text.ToLower
            ' The empty Then branch lets the code continue only when the login contains one of the
            ' four fixed substrings. Otherwise the password box is cleared and the handler exits.
            If offlineUser.Contains("centrivinci") Or offlineUser.Contains("darcypress") Or offlineUser.Contains("darcycap") Or offlineUser.Contains("darcylog") Then
            Else
                MessageBox.Show("login must contain CentriVinci, DarcyPress, DarcyLog or DarcyCap", "Invalid login")
                PasswordTextBox.Text = ""
                Exit Sub
            End If
            Dim encryptedPass As String
            encryptedPass = frmCLIENT_gestion.EncriptPasswordGeneral(UserNameTextBox.Text.ToLower)
            ' Keeps the last 16 characters of the derived string, so EncriptPasswordGeneral must
            ' return at least 16 characters or Substring throws.
            PasswordTextBox.Text = encryptedPass.Substring(encryptedPass.Length - 16)
            Exit Sub
        End If
        ' A cryptographic generator, rather than System.Random, picks each of the 16 characters
        ' through GetRandomIndex.
        Using rand As RandomNumberGenerator = RandomNumberGenerator.Create()
            For i = 1 To 16
                sb.Append(_charArray(GetRandomIndex(rand, _charArray.Length)))
            Next
        End Using

        PasswordTextBox.Text = sb.ToString
    End Sub

    ''' <summary>
    ''' Returns an unbiased index in [0, count) by rejection sampling over 32-bit values. For count
    ''' = 62, UInteger.MaxValue mod 62 is 3, so limit is 4294967292. The four values from 4294967292
    ''' upward are redrawn, which leaves exactly 62 × 69273666 accepted values, so each index is
    ''' equally likely.
    ''' </summary>
    Private Shared Function GetRandomIndex(rng As RandomNumberGenerator, count As Integer) As Integer
        Dim buffer(3) As Byte
        Dim limit As UInteger = UInteger.MaxValue - (UInteger.MaxValue Mod CUInt(count))
        Dim value As UInteger
        Do
            rng.GetBytes(buffer)
            value = BitConverter.ToUInt32(buffer, 0)
        Loop While value >= limit
        Return CInt(value Mod CUInt(count))
    End Function

    Private Sub SetMasterPassButton_Click(sender As Object, e As EventArgs) Handles SetMasterPassButton.Click
        Dim frmPass As frmLicMgmt_MasterPass
        frmPass = New frmLicMgmt_MasterPass
        frmPass.Show()
    End Sub

    ''' <summary>
    ''' Hashes the UTF-8 bytes of the input with SHA-256. The Object variables are resolved by late
    ''' binding at run time.
    ''' </summary>
    Private Function GenerateSHA256String(ByVal inputString As String) As String
        Dim hasher As Object = SHA256.Create()
        Dim bytes As Object = Encoding.UTF8.GetBytes(inputString)
        Dim hash As Object = hasher.ComputeHash(bytes)
        Return GetStringFromHash(CType(hash, Byte()))
    End Function
    Private Function GetStringFromHash(ByVal hash As Byte()) As String
        Dim result As New StringBuilder()
        For i = 0 To hash.Length - 1
            ' "x2" writes each byte as two lowercase hex digits, so the 32-byte hash becomes 64
            ' characters.
            result.Append(hash(i).ToString("x2"))
        Next
        Return result.ToString()
    End Function

    Private Sub AdminView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        VersionOfQuaridorComboBox.SelectedIndex = 0
        CheckedListBoxModules.Visible = True
        CheckedListBoxComputers.Visible = False

        'load CheckedListBoxModules with modules and LicenseTypeComboBox with license types
        Dim masterPass As String = SecurityManager.GetPass()
        Dim connectionStringFromSettings As String = CStr(My.Settings("DatabaseConnectionString"))

        ' The setting holds a format string whose placeholder receives the master password from
        ' SecurityManager.GetPass.
        Dim connectionStrDB As String = String.Format(connectionStringFromSettings, masterPass)

        Dim conn = New MySqlConnection(connectionStrDB)
        Dim strCommand As String = "SELECT * FROM Modules;"
        Dim dta As New MySqlDataAdapter(strCommand, conn)
        Dim bsModules As New DataTable
        ' Fill opens and closes a closed connection on its own, so no explicit Open is needed.
        dta.Fill(bsModules)
        CheckedListBoxModules.DataSource = bsModules
        CheckedListBoxModules.DisplayMember = "NameModule"
        CheckedListBoxModules.ValueMember = "Id"

        strCommand = "SELECT * FROM LicenseTypes;"
        dta = New MySqlDataAdapter(strCommand, conn)
        bsModules = New DataTable
        dta.Fill(bsModules)
        LicenseTypeComboBox.DataSource = bsModules
        LicenseTypeComboBox.DisplayMember = "LicenseName"
        LicenseTypeComboBox.ValueMember = "Id"

        conn.Close()
        ' Preselects the fourth license type, so LicenseTypes must hold at least four rows or this
        ' assignment throws.
        LicenseTypeComboBox.SelectedIndex = 3
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub CPUIdButton_Click(sender As Object, e As EventArgs) Handles CPUIdButton.Click
        Dim cpuid As String = CydAuthFunctions.GetComputerCode
        MessageBox.Show(cpuid)
    End Sub

    Private Sub ButtonSetModules_Click(sender As Object, e As EventArgs) Handles ButtonSetModules.Click
        CheckedListBoxModules.Visible = True
        CheckedListBoxComputers.Visible = False
        Dim answer As DialogResult
        answer = MessageBox.Show("This will erase previous recorded modules, if any.  Do you want to continue?", "Confirmation",
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If answer = DialogResult.No Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim listItemsIntId As New List(Of Integer)
        ' Items are DataRowView rows from the Modules table, so Id is read by column name.
        For Each item As DataRowView In CheckedListBoxModules.CheckedItems
            listItemsIntId.Add(CInt(item.Item("Id")))
        Next
        If UserNameTextBox.Text.Length > 3 And AdminPassTextBox.Text.Length > 3 Then
            ' Sends the full list of checked Ids. The confirmation above warns that earlier
            ' modules are erased, and an empty selection still makes the call.
            MessageBox.Show(UserManager.SetModules(UserNameTextBox.Text, AdminPassTextBox.Text, listItemsIntId), "Confirmation")
        Else
            MessageBox.Show("Invalid inputs, username and admin password should be at least 3 characters long")
        End If
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub ButtonGetModules_Click(sender As Object, e As EventArgs) Handles ButtonGetModules.Click
        Dim modulesJson As String = ""
        Dim listModules As New List(Of Integer)
        CheckedListBoxModules.Visible = True
        CheckedListBoxComputers.Visible = False
        Cursor.Current = Cursors.WaitCursor
        If UserNameTextBox.Text.Length > 3 Then
            ' With a short login, modulesJson stays empty, deserializing gives Nothing, and the
            ' check below replaces it with an empty list.
            modulesJson = UserManager.GetModules(UserNameTextBox.Text)
        Else
            MessageBox.Show("Invalid inputs, username should be at least 3 characters long")
        End If
        Try
            listModules = JsonConvert.DeserializeObject(Of List(Of Integer))(modulesJson)
        Catch ex As Exception
            ' Non-JSON replies, such as an error message from the service, are shown as is.
            ' listModules then keeps its empty list, so every module ends up unchecked.
            MessageBox.Show(modulesJson)
        End Try
        If listModules Is Nothing Then listModules = New List(Of Integer)

        ' Every item is set explicitly, so checks left from an earlier login are cleared as well.
        For i As Integer = 0 To CheckedListBoxModules.Items.Count - 1
            If listModules.Contains(CInt(CheckedListBoxModules.Items(i).Item("Id"))) Then
                CheckedListBoxModules.SetItemChecked(i, True)
            Else
                CheckedListBoxModules.SetItemChecked(i, False)
            End If
        Next
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub RadioButtonOther_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonOther.CheckedChanged
        If RadioButtonOther.Checked Then
            TextBoxOther.Enabled = True
            ' Clears the placeholder only when the option is chosen, so the admin types a number
            ' into an empty box.
            If TextBoxOther.Text = "in months" Then
                TextBoxOther.Text = ""
            End If
        Else
            TextBoxOther.Enabled = False
        End If
    End Sub

    Private Sub GetComputerList_Click(sender As Object, e As EventArgs) Handles GetComputerList.Click
        If UserNameTextBox.Text.Length > 3 Then
            Cursor.Current = Cursors.WaitCursor
            Dim userToQuery As New User With {
                .Email = UserNameTextBox.Text.ToLower()
            }
            Dim sendingDTO As New UserDTO With {.AdditionalString = "", .OtherString = "GetComputer", .DtoUser = userToQuery}

            Dim resultString As String = ""
            Dim listComputers As New List(Of Computer)

            Try
                resultString = UserManager.GetUserInfo(sendingDTO.DtoUser, sendingDTO.AdditionalString, sendingDTO.OtherString)
                ' The reply is decoded twice: first as a UserDTO, then its OtherString as a JSON
                ' list of Computer objects.
                sendingDTO = JsonConvert.DeserializeObject(Of UserDTO)(resultString)
                listComputers = JsonConvert.DeserializeObject(Of List(Of Computer))(sendingDTO.OtherString)
            Catch ex As Exception
                MessageBox.Show("error retriving list of computer: " & ex.Message)
                ' On any failure in the call or in decoding, control jumps past the list update
                ' straight to restoring the cursor.
                GoTo ending
            End Try

            If IsNothing(listComputers) Then
                MessageBox.Show("No computer registered")
            Else
                If listComputers.Count > 0 Then
                    CheckedListBoxModules.Visible = False
                    CheckedListBoxComputers.Visible = True
                    CheckedListBoxComputers.DataSource = listComputers
                    CheckedListBoxComputers.DisplayMember = "ComputerCode"
                Else
                    ' An empty list clears the binding, but the module list stays visible.
                    CheckedListBoxComputers.DataSource = Nothing
                    CheckedListBoxComputers.DisplayMember = Nothing
                End If

            End If

        Else
            MessageBox.Show("Invalid inputs, username should be at least 3 characters long")
        End If
ending:
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub SetComputerList_Click(sender As Object, e As EventArgs) Handles SetComputerList.Click
        'delete items that are checked:

        CheckedListBoxModules.Visible = False
        CheckedListBoxComputers.Visible = True
        Dim answer As DialogResult
        answer = MessageBox.Show("This will erase the checked computers.  Do you want to continue?", "Confirmation",
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If answer = DialogResult.No Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim listComputers As New List(Of Computer)
        ' The checked Computer objects are copied first, because the reload at the end rebinds the
        ' list.
        For Each item In CheckedListBoxComputers.CheckedItems
            listComputers.Add(CType(item, Computer))
        Next
        If UserNameTextBox.Text.Length > 3 And AdminPassTextBox.Text.Length > 3 Then
            Dim nbDeleted As Integer = 0
            Dim resultDeletion As String = ""
            For Each computerDeleted In listComputers
                resultDeletion = CalreVex.UserManager.DeleteComputer(UserNameTextBox.Text.ToLower, computerDeleted.Id, AdminPassTextBox.Text)
                ' Success is recognized only by the substring "Computer deleted" in the reply.
                ' Each failure shows its own message and the loop goes on.
                If resultDeletion.Contains("Computer deleted") Then
                    nbDeleted += 1
                Else
                    MessageBox.Show($"error deleting computer {computerDeleted.ComputerCode}" & vbCrLf & resultDeletion)
                End If
            Next
            Cursor.Current = Cursors.Default
            MessageBox.Show($"Number of computers deleted: {nbDeleted}", "Confirmation")
        Else
            Cursor.Current = Cursors.Default
            MessageBox.Show("Invalid inputs, username and admin password should be at least 3 characters long")
        End If
        'reload the list of computers
        GetComputerList_Click(Me, Nothing)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the state changes, so CheckedItems.Count still holds the old count.
    ''' With 2 checked, one uncheck leaves 1, so the button stays enabled. With 1 checked and that
    ''' one unchecked, NewValue is Unchecked (0), which disables the button.
    ''' </summary>
    Private Sub CheckedListBoxComputers_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles CheckedListBoxComputers.ItemCheck
        Dim nbCounts As Integer = CheckedListBoxComputers.CheckedItems.Count
        If nbCounts >= 2 Then
            SetComputerList.Enabled = True
        Else
            If nbCounts <= 1 Then
                SetComputerList.Enabled = CBool(e.NewValue <> 0)
            End If
        End If
    End Sub
End Class
