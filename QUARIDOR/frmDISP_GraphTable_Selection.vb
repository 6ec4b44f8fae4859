''' <summary>
''' Lets the user choose which XY graph series are shown. Each CheckBox inside a GroupBox carries a
''' numeric Tag that indexes VAR_DisplayGraph_XY. A click copies the box's state into that entry's
''' Visible flag and redraws the graph. Actualise_Frames copies the stored flags back into the
''' boxes, setting Navigation.Flag_ActualiseFrames so the click handler exits while it does so. The
''' form's position is saved to settings on close and restored on load.
''' </summary>
Public Class frmDISP_GraphTable_Selection

    Private Sub frmDISP_GraphTable_Selection_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Dim tKeyCode As Short = CShort(e.KeyCode)
        ' Integer division by &H10000 moves the modifier bits down (Shift gives 1, Control 2, Alt
        ' 4), and the And 7 mask keeps only those three bits, so Ctrl+Shift gives 3.
        Dim tKeyShift As Short = CShort(e.KeyData \ &H10000)
        Navigation.Flag_KeyCode = tKeyCode
        Navigation.Flag_KeyShift = tKeyShift And 7
    End Sub

    Private Sub frmDISP_GraphTable_Selection_Keyup(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        Dim tKeyCode As Short = CShort(e.KeyCode)
        Dim tKeyShift As Short = CShort(e.KeyData \ &H10000)
        ' Releasing any key clears both flags, even if another key is still held down.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmDISP_GraphTable_Selection_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_Graphtable_SelectLeft", CStr(300)))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_Graphtable_SelectTop", CStr(0)))
        ' A saved position that would push the form off the main area is replaced. For example,
        ' Top 900 with Main_Height 1000 gives 1066, which is over the limit, so Top becomes 20.
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66
        Me.Width = 352
        ' The height is taken from the bottom of FrameAdditionalData plus a 44-unit margin.
        Me.Height = FrameAdditionalData.Top + FrameAdditionalData.Height + 44

        Me.BackColor = Color_Graph_XY
        ' Only CheckBoxes that sit directly inside a GroupBox are recolored.
        For Each tCTRL As Control In Me.Controls
            If TypeOf tCTRL Is GroupBox Then
                For Each tCTRLCheck As Control In tCTRL.Controls
                    If TypeOf tCTRLCheck Is CheckBox Then
                        tCTRLCheck.BackColor = Color_Graph_XY
                    End If
                Next tCTRLCheck
            End If
        Next tCTRL

        ' Slot 75 in the Navigation tables marks this form as visible and focused; closing the
        ' form clears it.
        Navigation.Feuille_Visible(75) = True
        Navigation.Feuille_Focus = 75

    End Sub

    Private Sub frmDISP_GraphTable_Selection_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles MyBase.FormClosed

        ' Saving only in the normal window state keeps minimized or maximized coordinates out of
        ' the settings.
        If Not Me.WindowState = FormWindowState.Minimized And Not Me.WindowState = FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_Graphtable_SelectLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_Graphtable_SelectTop", CStr(Me.Top))
        End If
        Navigation.Feuille_Visible(75) = False

    End Sub

    Private Sub check_Graph_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _
    Check_Normalized_Profiles.Click, Check_Normalized_Effluent.Click, Check_Normalized_Rate.Click,
    check_Effluent.Click, check_Effluent_All_Models.Click, check_Effluent_Time_Derivatives.Click,
    check_time_profiles.Click, check_profiles.Click, check_temperature.Click, check_effluent_normalized.Click,
    check_effluent_normalized_Coats.Click, check_effluent_normalized_Koval.Click, check_profiles_normalized.Click,
    check_profiles_normalized_Coats.Click, check_profiles_normalized_Koval.Click, check_G_k.Click,
    check_profiles_from_G_k.Click, check_collapsed_profiles.Click

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If TypeOf sender Is CheckBox Then
            ' CheckBoxes without a numeric Tag are ignored.
            If loIsNumeric(sender.Tag) Then
                Indice = CInt(sender.Tag)
                VAR_DisplayGraph_XY(Indice).Visible = CBool(sender.Checked)
                Navigation.Modif = True

                DISP_Lance_Graph_XY()
                ' Activate brings focus back to this form after the graph has been redrawn.
                Me.Activate()
            End If
        End If

    End Sub

    Public Sub Actualise_Format()

    End Sub

    Public Sub Actualise_Frames()
        Navigation.Flag_ActualiseFrames = True
        Dim tIndice As Integer
        Dim tcheck As CheckBox

        For Each tCTRL As Control In Me.Controls
            If TypeOf tCTRL Is GroupBox Then
                For Each tCTRLCheck As Control In tCTRL.Controls
                    If TypeOf tCTRLCheck Is CheckBox Then
                        tcheck = CType(tCTRLCheck, CheckBox)
                        If loIsNumeric(tCTRLCheck.Tag) Then
                            tIndice = CInt(tCTRLCheck.Tag)
                            tcheck.Checked = VAR_DisplayGraph_XY(tIndice).Visible
                        End If
                    End If
                Next tCTRLCheck
            End If
        Next tCTRL
        Navigation.Flag_ActualiseFrames = False

    End Sub

End Class
