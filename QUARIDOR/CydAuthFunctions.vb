Option Compare Text
Imports System.IO
Imports System.Management
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports CalreVex
Imports Newtonsoft.Json

''' <summary>
''' The logged-in user of the licence server and the saved login (also called LicMgmt_Functions by
''' frmGEN_Main and frmGEN_About, now pointed here).
''' </summary>
Public Module CydAuthFunctions

    ' The user logged in through frmLicMgmt_Login; no user (DtoUser Nothing) until a login succeeds.
    Public CurrentUserDTO As UserDTO = New UserDTO With {.AdditionalString = "", .OtherString = ""}

    ' The saved login lies beside quaridor.conf, protected for the current user as the saved
    ' password is (ProtectedData, CurrentUser).
    Private Function LicenseFilePath() As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "TALRIVIK", "QUARIDOR", "quaridor.lic")
    End Function

    ''' <summary>
    ''' Reads the saved login into UserDTO. Without a saved login, or with a file that was not
    ''' written by SetUserSavedInfo for this user, UserDTO is left as it is.
    ''' </summary>
    Public Sub GetUserSavedInfo(ByRef UserDTO As UserDTO)
        Try
            If Not File.Exists(LicenseFilePath()) Then Exit Sub
            Dim data As Byte() = ProtectedData.Unprotect(File.ReadAllBytes(LicenseFilePath()), Nothing, DataProtectionScope.CurrentUser)
            Dim saved = JsonConvert.DeserializeObject(Of UserDTO)(System.Text.Encoding.UTF8.GetString(data))
            If saved IsNot Nothing AndAlso saved.DtoUser IsNot Nothing Then UserDTO = saved
        Catch ex As Exception
        End Try
        If UserDTO Is Nothing Then UserDTO = New UserDTO With {.AdditionalString = "", .OtherString = ""}
    End Sub

    ''' <summary>
    ''' Saves the login of a successful server login.
    ''' </summary>
    Public Sub SetUserSavedInfo(ByVal UserDTO As UserDTO)
        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(UserDTO))
        Directory.CreateDirectory(Path.GetDirectoryName(LicenseFilePath()))
        File.WriteAllBytes(LicenseFilePath(), ProtectedData.Protect(data, Nothing, DataProtectionScope.CurrentUser))
    End Sub

    ''' <summary>
    ''' Deletes the saved login, so the next start asks for a login again.
    ''' </summary>
    Public Sub DeleteLicenseFile(ByRef success As Boolean)
        Try
            File.Delete(LicenseFilePath())
            success = Not File.Exists(LicenseFilePath())
        Catch ex As Exception
            success = False
        End Try
    End Sub

    ''' <summary>
    ''' This computer's code for the licence server: its processor id, or its name where the
    ''' processor id can't be read.
    ''' </summary>
    Public Function GetComputerCode() As String
        Try
            For Each mo As ManagementObject In New ManagementObjectSearcher("SELECT ProcessorId FROM Win32_Processor").Get()
                If Not IsNothing(mo("ProcessorId")) Then Return mo("ProcessorId").ToString()
            Next
        Catch ex As Exception
        End Try
        Return Environment.MachineName
    End Function

    ''' <summary>
    ''' Reads the server's "not authorized" reply: its first number is the computers bought, its
    ''' second the computers already registered.
    ''' </summary>
    Public Sub GetNumberofCPU(ByVal reply As String, ByRef bought As Integer, ByRef registered As Integer)
        Dim numbers = Regex.Matches(reply, "\d+")
        If numbers.Count > 0 Then bought = CInt(numbers(0).Value)
        If numbers.Count > 1 Then registered = CInt(numbers(1).Value)
    End Sub

    ''' <summary>
    ''' Makes the user read from the server the logged-in user, its modules joined in
    ''' AdditionalString, where the callers look for each module's name.
    ''' </summary>
    Public Sub TransferInfo(ByVal UserDTO As UserDTO, ByVal Modules As List(Of String))
        If Modules Is Nothing Then Modules = New List(Of String)
        UserDTO.AdditionalString = String.Join(" - ", Modules)
        CurrentUserDTO = UserDTO
    End Sub

End Module
