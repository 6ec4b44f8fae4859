Option Compare Text
Option Strict Off
Option Explicit On
Friend Class frmGEN_Splash

    Private Sub frmGEN_Splash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        Me.BackColor = System.Drawing.Color.White
        Me.lblCompanyProduct.BackColor = System.Drawing.Color.White
        Me.lblVersion.BackColor = System.Drawing.Color.White
        Me.lblCopyright.BackColor = System.Drawing.Color.White

        Dim My_Company_Login As String

        ' Déplacement sélon l'écran défini par l'utilisateur
        Dim ScreensList As Screen()

        ScreensList = Screen.AllScreens
        ' Saved monitor index from the application's registry settings, which is 0 (the first
        ' screen) when it has never been stored.
        Dim ScreenNumb As Integer = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "Multiscreen", 0))
        If ScreensList.Length >= 2 Then
            ' An index past the last screen leaves the form where the designer placed it.
            If ScreenNumb < ScreensList.Length Then
                ' Centres the form within the working area, offset by the screen's origin: a
                ' 1920-wide area and a 600-wide form give Left = origin + 660.
                Me.Left = ScreensList(ScreenNumb).Bounds.Left + (ScreensList(ScreenNumb).WorkingArea.Width / 2 - (Me.Width / 2))
                Me.Top = ScreensList(ScreenNumb).Bounds.Top + (ScreensList(ScreenNumb).WorkingArea.Height / 2 - (Me.Height / 2))
            End If
        Else
            Me.Left = ScreensList(0).Bounds.Left + (ScreensList(0).WorkingArea.Width / 2 - (Me.Width / 2))
            Me.Top = ScreensList(0).Bounds.Top + (ScreensList(0).WorkingArea.Height / 2 - (Me.Height / 2))
        End If


        lblVersion.Text = ("Version ") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

        lblCopyright.Text = "This program is protected by International copyright laws." & vbCrLf & "Copyright Talrivik and R. Midetor 2005 - 2025"


        ' A missing setting counts as an evaluation license.
        My_Company_Login = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_Login", "Evaluation")

        If My_Company_Login = "Evaluation" Then
            Me.Height = 310
            Me.Width = 600
            txtBox_Login.Text = "This license is for evaluation only" & vbCrLf & "QUARIDOR should not be used for profit"
        ElseIf My_Company_Login = "academic" Then
            Me.Height = 310
            Me.Width = 600
            txtBox_Login.Text = "This license is for university and academic research only" & vbCrLf & "QUARIDOR should not be used for profit"

        Else
            Me.Height = 260
            Me.Width = 600
        End If

        Me.Height = 260
        Me.Width = 600
        ' Keeps the splash above other windows while it is shown.
        Me.TopMost = True

    End Sub


End Class
