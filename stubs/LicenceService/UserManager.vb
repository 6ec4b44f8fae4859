' Stand-in for CalreVex.UserManager, the client of the licence web service, which can't be had here.
' The service is never reached: every call answers with the refusal the client gives when the
' server can't be connected to, so login and the admin's user calls end in the callers' own refusal
' paths (no JSON is ever returned, nothing is ever "Successfuly logged in" or "Computer deleted").
Public Class UserManager
    Private Const Refusal As String = "Error connecting to the server: Unable to connect to the remote server (the licence service is not available)"

    Public Shared Function LoginUser(ByVal user As User, ByVal computerCode As String) As String
        Return Refusal
    End Function
    Public Shared Function RegisterComputer(ByVal user As User, ByVal computerCode As String) As String
        Return Refusal
    End Function
    Public Shared Function GetUserInfo(ByVal user As User, ByVal additionalString As String, ByVal otherString As String) As String
        Return Refusal
    End Function
    Public Shared Function CreateUser(ByVal user As User, ByVal adminPass As String, ByVal months As String) As String
        Return Refusal
    End Function
    Public Shared Function SetModules(ByVal email As String, ByVal adminPass As String, ByVal modules As List(Of Integer)) As String
        Return Refusal
    End Function
    Public Shared Function GetModules(ByVal email As String) As String
        Return Refusal
    End Function
    Public Shared Function DeleteComputer(ByVal email As String, ByVal computerId As Integer, ByVal adminPass As String) As String
        Return Refusal
    End Function
End Class
