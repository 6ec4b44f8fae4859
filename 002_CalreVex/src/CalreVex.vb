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
''' the code: both are read from the program's settings (section CalreVex.My.MySettings of its
''' .config file).
''' </summary>
Public Class SecurityManager
    Public Shared Function GetPass() As String
        Return My.MySettings.Default.DatabasePassword
    End Function
    Public Shared Function GetSec() As String
        Return My.MySettings.Default.PasswordSalt
    End Function
End Class
Namespace My
    Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        Public Shared ReadOnly [Default] As New MySettings
        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
        Public ReadOnly Property DatabasePassword As String
            Get
                Return CStr(Me("DatabasePassword"))
            End Get
        End Property
        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
        Public ReadOnly Property PasswordSalt As String
            Get
                Return CStr(Me("PasswordSalt"))
            End Get
        End Property
    End Class
End Namespace
