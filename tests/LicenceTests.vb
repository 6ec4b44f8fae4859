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
        Dim con As New MySqlConnection(String.Format(QUARIDOR.My.MySettings.Default.DatabaseConnectionString, SecurityManager.GetPass()))
        con.Open()
        Dim sql = Function(q As String) As Object
                      Using c = con.CreateCommand()
                          c.CommandText = q
                          Return c.ExecuteScalar()
                      End Using
                  End Function
        sql("DELETE FROM Settings")
        Ui(Sub()
               Dim f As New frmLicMgmt_MasterPass
               f.Show()
               Dim box = Function(n As String) f.Controls.Find(n, True)(0)
               Dim hash = Function(p As String) String.Concat(System.Security.Cryptography.SHA256.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(p & SecurityManager.GetSec())).Select(Function(b) b.ToString("x2")))
               Dim admin = Function(old As String, pass As String) As Object
                               box("AdminOldPasswordTextBox").Text = old
                               box("AdminNewPasswordTextBox").Text = pass
                               CType(box("ChangeAdminPasswordButton"), Button).PerformClick()
                               Return sql("SELECT Value FROM Settings WHERE Label = 'MAINPASS_ADMIN'")
                           End Function
               For Each p As String In {"users1", "users2"}
                   box("UserPasswordTextBox").Text = p
                   CType(box("ChangeUserPasswordButton"), Button).PerformClick()
                   Assert.Equal(hash(p), sql("SELECT Value FROM Settings WHERE Label = 'MAINPASS_USERS'"))
               Next
               Assert.Equal(hash("admin1"), admin("", "admin1"))
               Assert.Equal(hash("admin1"), admin("wrong", "admin2"))
               Assert.Equal(hash("admin1"), admin("admin1", "ab"))
               Assert.Equal(hash("admin2"), admin("admin1", "admin2"))
               Assert.Equal(2L, Convert.ToInt64(sql("SELECT COUNT(*) FROM Settings")))
               f.Close()
           End Sub)
        con.Close()
    End Sub

    ' Server login (Login tile): entries under 3 characters are refused by ValidateInputs; a
    ' well-formed login is refused by the licence service and the form answers Retry.
    <Fact>
    Public Sub ServerLoginRefusesShortEntriesThenRetries()
        Ui(Sub()
               Dim f As New frmLicMgmt_Login
               f.Show()
               f.UserNameTextBox.Text = "ab"
               f.PasswordTextBox.Text = "secret1"
               f.LoginTile.PerformClick()
               Assert.Equal("All entries must be at least 3 characters long", Messages.Last())
               Assert.Equal(DialogResult.None, f.DialogResult)
               f.UserNameTextBox.Text = "user@example.com"
               f.LoginTile.PerformClick()
               Assert.StartsWith("Error connecting to the server", Messages.Last())
               Assert.Equal(DialogResult.Retry, f.DialogResult)
               f.Dispose()
           End Sub)
    End Sub

    ' Licence admin: the modules and licence types come from the database named by the program's
    ' settings; creating a user, reading its modules or its computers ends in the service's refusal.
    <Fact>
    Public Sub AdminListsFromTheDatabaseAndUserCallsAreRefused()
        Ui(Sub()
               Dim f As New frmLicMgmt_Admin
               f.Show()
               Dim modules = f.CheckedListBoxModules.Items.Cast(Of DataRowView)().Select(Function(r) CStr(r("NameModule"))).ToList()
               Assert.Contains("Core Analysis", modules)
               Assert.Contains("Dispersion", modules)
               Assert.Equal("academic", f.LicenseTypeComboBox.Text)
               f.UserNameTextBox.Text = "user@example.com"
               f.PasswordTextBox.Text = "secret1"
               f.AdminPassTextBox.Text = "admin1"
               f.MaxNbComputersTextBox.Text = "2"
               ' the computer list's refusal is not the JSON the form reads
               For Each c As Tuple(Of Button, String) In {Tuple.Create(f.ButtonCreateUser, "Error connecting to the server"), Tuple.Create(f.ButtonGetModules, "Error connecting to the server"),
                              Tuple.Create(f.GetComputerList, "error retriving list of computer")}
                   Dim n = Messages.Count
                   c.Item1.PerformClick()
                   Assert.StartsWith(c.Item2, Messages(n))
               Next
               Assert.False(f.CheckedListBoxModules.CheckedItems.Count > 0 OrElse f.CheckedListBoxComputers.Visible)
               f.Dispose()
           End Sub)
    End Sub

    ' Dispersion and EOR without their module on the licence ask for a demo password, which the
    ' local check refuses: the module does not open and the stored demo password is cleared.
    <Fact>
    Public Sub DemoGateRefusesADemoPassword()
        LogIn("Core Analysis" & vbTab & "Curve Fitting")
        Ui(Sub()
               Forms.frmGEN_Home.Close()
               Forms.frmGEN_Home.Show()
               GEN_Info.Categorie = ""
               For Each b As Button In {Forms.frmGEN_Home.cmdDISP, Forms.frmGEN_Home.cmdTPF_EOR}
                   SaveSetting(QUARIDOR.My.MyProject.Application.Info.Title, "Settings_v8", "Company_Password_Demo", "demo-1234")
                   b.PerformClick()
                   Assert.Equal("", GEN_Info.Categorie)
                   Assert.Equal("", GetSetting(QUARIDOR.My.MyProject.Application.Info.Title, "Settings_v8", "Company_Password_Demo", "x"))
                   Assert.True(Forms.frmGEN_Home.Visible)
               Next
               Assert.Equal("Incorrect passwords.", Messages.Last())
           End Sub)
    End Sub

    ' The home screen switches on only the licensed modules; a free licence keeps Curve Fitting and
    ' Core Analysis' plain flow button, whatever modules the licence lists.
    <Fact>
    Public Sub HomeEnablesOnlyTheLicensedModules()
        Dim enabled = Function(modules As String, licence As String) As String()
                          LogIn(modules)
                          Company.LicenseType = licence
                          Dim names As String() = Nothing
                          Ui(Sub()
                                 Forms.frmGEN_Home.Close()
                                 Forms.frmGEN_Home.Show()
                                 names = {"cmdTPF", "cmdPERM", "cmdPDOS", "cmdLISS", "cmdDISP", "cmdTPF_EOR", "cmdPMD", "cmdDarcyCap"}.Where(Function(n) CType(Forms.frmGEN_Home.Controls.Find(n, True)(0), Button).Enabled).ToArray()
                             End Sub)
                          Return names
                      End Function
        Assert.Equal({"cmdPDOS", "cmdLISS"}, enabled("PDOS" & vbTab & "Curve Fitting", "full"))
        Assert.Equal({"cmdTPF", "cmdLISS"}, enabled(AllModules, "free"))
    End Sub
End Class
