Option Compare Text
' Stand-in for the local licence check. Its key derivation (Verify_Password, Verify_Expiration,
' CheckPasswordDemo, EncriptPasswordGeneral) is not in the first commit and is not invented here:
' these checks always refuse, and no password a user can type ever matches. Load_Logo,
' Control_version and the logo picture box do their ordinary work.
Friend Class frmCLIENT_gestion

    Private Const Message_Refused As String = "Invalid login or password: this licence can't be checked here."

    ''' <summary>
    ''' Refuses any login and password: Company.Message_Password is never "".
    ''' </summary>
    Public Sub Verify_Password()
        Company.Message_Password = Message_Refused
    End Sub

    ''' <summary>
    ''' Refuses: the licence counts as expired (no "warning:"), and the program is to stop.
    ''' </summary>
    Public Sub Verify_Expiration()
        Company.Expiration = Date.MinValue
        Company.Message_Expiration = "License expired: " & Message_Refused
        Company.Program_Stop = True
    End Sub

    ''' <summary>
    ''' Refuses any demo password.
    ''' </summary>
    Public Sub CheckPasswordDemo(ByRef res As Boolean)
        res = False
    End Sub

    ''' <summary>
    ''' The offline password is a new random value at each call, so no typed password matches it.
    ''' </summary>
    Public Shared Function EncriptPasswordGeneral(ByVal login As String) As String
        Return vbNullChar & Guid.NewGuid().ToString("N")
    End Function

    ''' <summary>
    ''' The licensee's logo, read by the home forms: the logo of this form.
    ''' </summary>
    Public Sub Load_Logo()
        Company.Logo_Licenced = PictureLogo_Licenced_TALRIVIK
        Company.Logo_Width = PictureLogo_Licenced_TALRIVIK.Width
        Company.Logo_Height = PictureLogo_Licenced_TALRIVIK.Height
    End Sub

    ''' <summary>
    ''' Light version for any software type but "Full"; a version not yet set by the licence is
    ''' this release's, the newest of the licence admin's list.
    ''' </summary>
    Public Sub Control_version()
        GEN_Info.VersionLight = (GEN_Info.Type_Software <> "Full")
        If GEN_Info.Control_version = 0 Then GEN_Info.Control_version = 2024
    End Sub
End Class
