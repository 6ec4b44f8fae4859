' Lets an operator store two password hashes in a MySQL Settings table, one row labelled
' MAINPASS_USERS and one labelled MAINPASS_ADMIN. Each button handler builds a connection string
' from the settings template and CalreVex.SecurityManager.GetPass, appends GetSec's value to the
' typed text, and hashes it through GenerateSHA256String and GetStringFromHash. It then looks up
' the labelled row, doing an INSERT if the row is missing and an UPDATE by Id if it exists. The
' admin handler also requires the old password's hash to match the stored value before it updates.
' Option Compare Text makes every string "=" in this class case-insensitive.
Option Compare Text
Imports System.Text
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports CalreVex
Public Class frmLicMgmt_MasterPass
    ''' <summary>
    ''' Sets the users' password without checking any previous value, so the first press creates the
    ''' row and later presses overwrite it.
    ''' </summary>
    Private Sub ChangeUserPasswordButton_Click(sender As Object, e As EventArgs) Handles ChangeUserPasswordButton.Click

        ' Cursor to busy
        Cursor.Current = Cursors.WaitCursor


        Dim pass = CalreVex.SecurityManager.GetPass()
        Dim connectionstring As String = CStr(My.Settings("DatabaseConnectionString"))
        ' The setting is a format template, and its {0} placeholders receive the value returned by
        ' GetPass.
        connectionstring = System.String.Format(connectionstring, pass)

        Dim con = New MySqlConnection(connectionstring)

        ' -1 means no row was found; it is declared Object so it can hold whatever type column 0
        ' returns, and the later "< 0" test is then resolved by late binding.
        Dim MasterPassID As Object = -1

        ' Update MasterPass in DB
        Try


            Dim sec = CalreVex.SecurityManager.GetSec()

            ' GetSec's value is appended after the typed text, so any check against this hash must
            ' append the same value in the same position or it will not match.
            Dim reference As String = Me.UserPasswordTextBox.Text + sec

            ' hashing the string
            Dim hashedstring = GenerateSHA256String(reference)

            ' Update the MasterPass in DB
            con.Open()

            ' Check if the Password already exists in the DB
            Using cmdChkExist As MySqlCommand = con.CreateCommand()
                ' The query already filters on the label, yet the loop re-checks column 1; if
                ' several rows match, the Id of the last row read is kept.
                cmdChkExist.CommandText = "select * from Settings where Label = 'MAINPASS_USERS'"

                Using reader = cmdChkExist.ExecuteReader

                    If reader.HasRows Then
                        Dim empty As Boolean = False

                        While reader.Read()
                            Dim dummy As String = Nothing
                            ' Relies on the column order from "select *": 0 is the Id, 1 the Label
                            ' and 2 the Value.
                            If (reader.GetValue(1)).ToString() = "MAINPASS_USERS" Then
                                MasterPassID = reader.GetValue(0)

                            End If

                        End While
                    End If

                End Using
            End Using

            If MasterPassID < 0 Then
                ' Master pass did not exist
                ' Create the Password for the user
                Using cmdInsertUserPass As MySqlCommand = con.CreateCommand()
                    cmdInsertUserPass.CommandText = "INSERT INTO `Settings` (`Label`, `Value`) VALUES ('MAINPASS_USERS', @value)"
                    ' Selecting each character of the hex string and joining them gives back the
                    ' same 64-character string.
                    cmdInsertUserPass.Parameters.AddWithValue("@value", String.Join("", hashedstring.Select(Function(x) x.ToString()).ToArray()))

                    ' Execute the query
                    Using reader = cmdInsertUserPass.ExecuteReader

                        ' Display a message box on the creation of a new line in the database
                        MessageBox.Show("New Users' password created")

                    End Using
                End Using

            Else
                ' User pass existed
                ' Modify the value in the DB
                Using cmdUpdateMasterPass As MySqlCommand = con.CreateCommand()
                    cmdUpdateMasterPass.CommandText = "UPDATE `Settings` SET `Value`=@value WHERE `Id`=@id"
                    cmdUpdateMasterPass.Parameters.AddWithValue("@value", String.Join("", hashedstring.Select(Function(x) x.ToString()).ToArray()))
                    ' Only the row whose Id was found is updated, so rows with other labels are
                    ' untouched.
                    cmdUpdateMasterPass.Parameters.AddWithValue("@id", MasterPassID)

                    ' Execute the query
                    Using reader = cmdUpdateMasterPass.ExecuteReader

                        ' Display a message box on updating the value in the database
                        MessageBox.Show("Password Users updated")

                    End Using
                End Using
            End If

            con.Close()

        Catch ex As Exception
            ' A failure in the connection, the query or the hashing only shows this message, and
            ' the cursor reset below still runs.
            MessageBox.Show($"An error occured : {ex.Message}")
        End Try

        ' Cursor to normal
        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Encodes the input as UTF-8 before hashing, so the 32-byte digest becomes 64 lowercase hex
    ''' characters once GetStringFromHash formats it.
    ''' </summary>
    Private Function GenerateSHA256String(inputString As String) As String
        Dim sha256Hasher As SHA256 = SHA256.Create()
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(inputString)
        Dim hash As Byte() = sha256Hasher.ComputeHash(bytes)
        Return GetStringFromHash(hash)
    End Function
    Private Function GetStringFromHash(hash As Byte()) As String
        Dim result As StringBuilder = New StringBuilder()
        For i As Integer = 0 To hash.Length - 1
            ' "x2" gives two zero-padded lowercase hex digits per byte, so byte 10 becomes "0a"
            ' and byte 255 becomes "ff".
            result.Append(hash(i).ToString("x2"))
        Next
        Return result.ToString()
    End Function
    ''' <summary>
    ''' Changes the admin password, checking the old password whenever an admin row already exists.
    ''' </summary>
    Private Sub ChangeAdminPasswordButton_Click(sender As Object, e As EventArgs) Handles ChangeAdminPasswordButton.Click
        ' Cursor to busy
        Cursor.Current = Cursors.WaitCursor

        Dim pass = CalreVex.SecurityManager.GetPass()
        Dim connectionstring As String = CStr(My.Settings("DatabaseConnectionString"))
        connectionstring = System.String.Format(connectionstring, pass)

        Dim con = New MySqlConnection(connectionstring)

        Dim masterPassID As Integer = -1

        ' Text of 0 to 2 characters is rejected before any database access, while exactly 3
        ' characters passes.
        If Me.AdminNewPasswordTextBox.Text.Length < 3 Then
            MessageBox.Show("Passwords need to be longer than 3 characters")

        Else
            ' Update MasterPass in DB
            Try
                Dim sec = CalreVex.SecurityManager.GetSec()

                ' The old and new passwords get the same suffix, so the old password's hash is
                ' comparable with the value stored by an earlier save.
                Dim referenceOldPass As String = Me.AdminOldPasswordTextBox.Text + sec
                Dim referenceNewPass As String = Me.AdminNewPasswordTextBox.Text + sec

                ' hashing the string
                Dim hashStringOldPass = GenerateSHA256String(referenceOldPass)

                ' hashing the string
                Dim hashStringNewPass = GenerateSHA256String(referenceNewPass)

                ' Update the MasterPass in DB
                con.Open()


                Dim isNew As Boolean = False
                Dim dummyString As String = ""
                Using cmdCheck As MySqlCommand = con.CreateCommand()
                    cmdCheck.CommandText = "select * from Settings where Label = 'MAINPASS_ADMIN'"

                    Using reader = cmdCheck.ExecuteReader

                        If reader.HasRows Then
                            isNew = False
                            While reader.Read()
                                dummyString = Nothing

                                If (reader.GetValue(1)).ToString() = "MAINPASS_ADMIN" Then
                                    ' CInt converts the Id; a value that cannot be converted
                                    ' throws and ends up in the Catch.
                                    masterPassID = CInt(reader.GetValue(0))
                                    ' Keeps the stored hash from column 2 for the old-password
                                    ' comparison below.
                                    dummyString = (reader.GetValue(2)).ToString()
                                End If

                            End While
                        End If

                    End Using
                End Using

                ' When no admin row exists, the old-password box is ignored and the new hash is
                ' inserted directly.
                If masterPassID < 0 Then
                    ' Master pass did not exist
                    ' Create the Password for the admin
                    Using cmdInsertAdminPass As MySqlCommand = con.CreateCommand()
                        cmdInsertAdminPass.CommandText = "INSERT INTO `Settings` (`Label`, `Value`) VALUES ('MAINPASS_ADMIN', @value)"
                        cmdInsertAdminPass.Parameters.AddWithValue("@value", String.Join("", hashStringNewPass.Select(Function(x) x.ToString()).ToArray()))

                        ' Execute the query
                        Using reader = cmdInsertAdminPass.ExecuteReader

                            ' Display a message box on the creation of a new line in the database
                            MessageBox.Show("New password created")

                        End Using
                    End Using
                Else
                    ' Compares the hashes case-insensitively because of Option Compare Text; on a
                    ' mismatch the stored row is left unchanged.
                    If dummyString = hashStringOldPass Then
                        ' Admin pass existed
                        ' Modify the value in the DB
                        Using cmdUpdateMasterPass As MySqlCommand = con.CreateCommand()
                            cmdUpdateMasterPass.CommandText = "UPDATE `Settings` SET `Value`=@value WHERE `Id`=@id"
                            cmdUpdateMasterPass.Parameters.AddWithValue("@value", String.Join("", hashStringNewPass.Select(Function(x) x.ToString()).ToArray()))
                            cmdUpdateMasterPass.Parameters.AddWithValue("@id", masterPassID)

                            ' Execute the query
                            Using reader = cmdUpdateMasterPass.ExecuteReader

                                ' Display a message box on updating the value in the database
                                MessageBox.Show("Password updated")

                            End Using
                        End Using
                    Else
                        MessageBox.Show("Old password invalid")
                    End If

                End If

            Catch ex As Exception
                MessageBox.Show($"An error occured : {ex.Message}")
            End Try
        End If

        ' Runs after both the short-password path and the Try path.
        con.Close()

        ' Cursor to normal
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub MasterPassView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Places this form against the right edge of the default frmLicMgmt_Admin instance, with
        ' the two tops aligned.
        Me.Top = frmLicMgmt_Admin.Top
        Me.Left = frmLicMgmt_Admin.Left + frmLicMgmt_Admin.Width

    End Sub

    Private Sub AdminOldPasswordTextBox_Click(sender As Object, e As EventArgs) Handles AdminOldPasswordTextBox.Click
        ' Selecting all the text on click means typing replaces the old entry instead of appending
        ' to it.
        Me.AdminOldPasswordTextBox.SelectAll()
    End Sub

    Private Sub AdminNewPasswordTextBox_Click(sender As Object, e As EventArgs) Handles AdminNewPasswordTextBox.Click
        Me.AdminNewPasswordTextBox.SelectAll()
    End Sub

End Class
