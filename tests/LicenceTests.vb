Imports System.IO
Imports System.Windows.Forms
Imports CalreVex
Imports MySql.Data.MySqlClient
Imports QUARIDOR

Public Class LicenceTests
    <Fact>
    Public Sub HandMadeSavedLoginDoesNotPass()
        Dim lic = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "TALRIVIK", "QUARIDOR", "quaridor.lic")
        Directory.CreateDirectory(Path.GetDirectoryName(lic))
        File.WriteAllText(lic, "{""DtoUser"":{""Email"":""a@b.c"",""Password"":""x""},""AdditionalString"":""PMD""}")
        Dim dto As New UserDTO With {.AdditionalString = ""}
        CydAuthFunctions.GetUserSavedInfo(dto)
        Assert.Null(dto.DtoUser)
        CydAuthFunctions.SetUserSavedInfo(New UserDTO With {.DtoUser = New User With {.Email = "a@b.c"}, .AdditionalString = "PMD"})
        CydAuthFunctions.GetUserSavedInfo(dto)
        Assert.Equal("PMD", dto.AdditionalString)
        Dim deleted As Boolean
        CydAuthFunctions.DeleteLicenseFile(deleted)
        Assert.True(deleted And Not File.Exists(lic))
    End Sub

    ' Licence admin, master passwords (MariaDB started by .ci/run): created, updated, and refused
    ' for a wrong old admin password or a new one under 3 characters.
    <Fact>
    Public Sub MasterPassStoresSaltedHashes()
        Dim con As New MySqlConnection(String.Format("server=127.0.0.1;port=3306;uid=app_user;password={0};database=app_db;", SecurityManager.GetPass()))
        con.Open()
        Dim sql = Function(q As String) As Object
                      Using c = con.CreateCommand()
                          c.CommandText = q
                          Return c.ExecuteScalar()
                      End Using
                  End Function
        sql("DELETE FROM Settings")
        Dim f As New frmLicMgmt_MasterPass
        f.Show()
        Dim box = Function(n As String) f.Controls.Find(n, True)(0)
        Dim hash = Function(p As String) String.Concat(System.Security.Cryptography.SHA256.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(p & SecurityManager.GetSec())).Select(Function(b) b.ToString("x2")))
        Dim admin = Function(old As String, pass As String) As Object
                        box("AdminOldPasswordTextBox").Text = old
                        box("AdminNewPasswordTextBox").Text = pass
                        ClickAndCloseMessage(box("ChangeAdminPasswordButton"))
                        Return sql("SELECT Value FROM Settings WHERE Label = 'MAINPASS_ADMIN'")
                    End Function
        For Each p In {"users1", "users2"}
            box("UserPasswordTextBox").Text = p
            ClickAndCloseMessage(box("ChangeUserPasswordButton"))
            Assert.Equal(hash(p), sql("SELECT Value FROM Settings WHERE Label = 'MAINPASS_USERS'"))
        Next
        Assert.Equal(hash("admin1"), admin("", "admin1"))
        Assert.Equal(hash("admin1"), admin("wrong", "admin2"))
        Assert.Equal(hash("admin1"), admin("admin1", "ab"))
        Assert.Equal(hash("admin2"), admin("admin1", "admin2"))
        Assert.Equal(2L, Convert.ToInt64(sql("SELECT COUNT(*) FROM Settings")))
        f.Close()
        con.Close()
    End Sub

    ' Clicks the button and closes the message box it shows.
    Private Shared Sub ClickAndCloseMessage(b As Control)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each m In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                                   m.Close()
                               Next
                           End Sub
        t.Start()
        CType(b, Button).PerformClick()
        t.Dispose()
    End Sub
End Class
