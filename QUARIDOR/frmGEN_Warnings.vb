' Closes the warning dialog; for the endpoints warning, a checked box stores False under
' Warning_RescaleEndPoints first.
Option Compare Text

Public Class frmGEN_Warnings
   
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOKorCancel.Click

        If Me.Text = "EndPoints Warning" Then
            If Me.chkDoNotShow.Checked = True Then SaveSetting(My.Application.Info.Title, "Settings_v8", "Warning_RescaleEndPoints", "False")
        End If

        Me.Close()


    End Sub

    
End Class
