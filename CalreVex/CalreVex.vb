''' <summary>
''' Users are written without $id/$ref reference metadata.
''' </summary>
<Newtonsoft.Json.JsonObject(IsReference:=False)>
Public Class User
    Public Property Id As Integer
    Public Property Email As String
    Public Property Password As String
    Public Property NbComputers As Integer
    Public Property QuaridorVersion As String
    Public Property LicenseType As LicenseType
    Public Property ReadOnlyOption As Boolean
    Public Property AssociatedComputers As List(Of Computer)
    Public Property UserModules As List(Of UserModule)
    Public Property DateUserRegistered As Date
    Public Property LicenseExpiration As Date

    ''' <summary>
    ''' never serialize user id as we just use it to find the user
    ''' </summary>
    Public Function ShouldSerializeId() As Boolean
        ' Json.NET finds ShouldSerializeId by name, so renaming either member breaks it; False
        ' only drops Id on output, and incoming JSON can still set it.
        Return False
    End Function
End Class
Public Class UserDTO
    Public DtoUser As User
    Public AdditionalString As String
    Public OtherString As String
End Class
Public Class LicenseType
    Public Property Id As Integer
    Public Property LicenseName As String
End Class
Public Class Computer
    Public Property Id As Integer
    Public Property ComputerCode As String
End Class
Public Class UserModule
End Class
''' <summary>
''' The licence admin database's password and the salt of the master passwords. Neither is held in
''' the code: both are read from the program's settings (section applicationSettings/CalreVex.My.MySettings
''' of its .config file).
''' </summary>
Public Class SecurityManager
    Public Shared Function GetPass() As String
        Return Setting("DatabasePassword")
    End Function
    Public Shared Function GetSec() As String
        Return Setting("PasswordSalt")
    End Function
    Private Shared Function Setting(ByVal name As String) As String
        Dim section = TryCast(System.Configuration.ConfigurationManager.GetSection("applicationSettings/CalreVex.My.MySettings"), System.Configuration.ClientSettingsSection)
        Dim element = If(section Is Nothing, Nothing, section.Settings.Get(name))
        Return If(element Is Nothing, "", element.Value.ValueXml.InnerText)
    End Function
End Class
