' Brings forward the DarcyCap form chosen by the navigation focus number, but only when that
' form's visibility flag is set; other focus numbers do nothing.
Option Strict Off
Option Explicit On

Public Module DarcyCap_Functions

    Private Sub DarcyCap_Focus()

        With Navigation
            Select Case .Feuille_Focus

                Case 60
                    If .Feuille_Visible(60) Then
                        ' Flag_Initialization is true only while Show runs and is cleared before
                        ' Activate.
                        .Flag_Initialization = True
                        frmDarcyCap_DAQhome.Show()
                        .Flag_Initialization = False
                        frmDarcyCap_DAQhome.Activate()
                    End If

                Case 103
                    If .Feuille_Visible(103) Then
                        .Flag_Initialization = True
                        frmDarcyCap_Home.Show()
                        .Flag_Initialization = False
                        frmDarcyCap_Home.Activate()
                    End If

            End Select
        End With

    End Sub

End Module
