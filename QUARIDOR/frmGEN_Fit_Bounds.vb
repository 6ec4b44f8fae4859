' Edits the lower and upper bounds of the Eps, A and B fit parameters held in VAR_LogXFit(Indice),
' with the editing frame shown only when the selected item's analytical type is "log(1-X/X)".
' Actualise_Frames writes the stored values into the text boxes and keeps each value's format
' string in the box's AccessibleDescription. Actualise_Format copies those format strings back
' into the record. Validate_Renamed parses the boxes into the record, then calls both routines to
' redisplay the values. Every entry point returns at once when Indice is 0, and
' Navigation.Flag_ActualiseFrames stops the Leave handlers from validating while a refresh is
' running.
Option Compare Text
Option Strict Off
Option Explicit On

Friend Class frmGEN_Fit_Bounds
    Inherits System.Windows.Forms.Form
    Private Sub frmGEN_Fit_Bounds_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData carries the modifier keys in its high bits, and dividing by &H10000 moves them
        ' down, so Shift becomes 1, Control 2 and Alt 4; for example, Ctrl+Shift gives 3, and the
        ' mask with 7 keeps only these three bits.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7
    End Sub
    Private Sub frmGEN_Fit_Bounds_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Any key release clears both shared flags, whichever key was released.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
    Private Sub frmGEN_Fit_Bounds_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Me.KeyPreview = True
        Dim Objets() As Object = GEN_Fonctions.InitArray(Me, "_Label4_", Nothing)
        ReDim Label4(Objets.Length - 1)
        System.Array.Copy(Objets, Label4, Label4.Length)

        ' The saved window bounds are read back, falling back to 0, 0, 230 and 598 when nothing
        ' has been saved yet.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "GEN_Fit_BoundsLeft", 0))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "GEN_Fit_BoundsTop", 0))
        Me.Width = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "GEN_Fit_BoundsWidth", 230))
        Me.Height = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "GEN_Fit_BoundsHeight", 598))

        ' Pulls a saved position back into the main window; for example, with Main_Height 800 and
        ' a saved Top of 700, 700 + 166 exceeds 800, so Top becomes 20.
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66

        Navigation.Feuille_Visible(FORM_GEN_FIT_BOUNDS) = True
    End Sub
    Private Sub frmGEN_Fit_Bounds_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Bounds are saved only in the normal window state, because minimized or maximized bounds
        ' are not the size the form should reopen at.
        If Not Me.WindowState = System.Windows.Forms.FormWindowState.Minimized And Not Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "GEN_Fit_BoundsLeft", Me.Left)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "GEN_Fit_BoundsTop", Me.Top)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "GEN_Fit_BoundsWidth", Me.Width)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "GEN_Fit_BoundsHeight", Me.Height)
        End If
    End Sub
    Private Sub frmGEN_Fit_Bounds_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' Only a close by the user clears the visibility flag; closes started by code or by
        ' application shutdown leave it set.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            Navigation.Feuille_Visible(FORM_GEN_FIT_BOUNDS) = False
        End If
        ' Cancel is written back unchanged, so this handler never stops the form from closing.
        eventArgs.Cancel = Cancel
    End Sub
    Sub Actualise_Frames()
        If Indice = 0 Then Exit Sub
        ' While this flag is set, the Leave handlers return without validating, so filling or
        ' hiding the boxes does not re-parse them.
        Navigation.Flag_ActualiseFrames = True
        ' The frame starts hidden, and only the "log(1-X/X)" case shows it again.
        frameLoxXFit.Visible = False
        With VAR_LogXFit(Indice)
            ' Because Option Compare Text is set, these string cases match without regard to
            ' letter case.
            Select Case VAR_InfoProperties(Indice).Analytical_Type
                Case "linear"
                Case "splines"
                Case "power"
                Case "modified Power"
                Case "log(1-X/X)"
                    frameLoxXFit.Visible = True
                    ' Each value is displayed with its own format string, and that same string is
                    ' parked in AccessibleDescription so Actualise_Format can read it back later.
                    txtLogX_Eps_Low.Text = Format$(.Eps_Low, .Eps_Low_F)
                    txtLogX_Eps_Up.Text = Format$(.Eps_Up, .Eps_Up_F)
                    txtLogX_A_Low.Text = Format$(.A_Low, .A_Low_F)
                    txtLogX_A_Up.Text = Format$(.A_Up, .A_Up_F)
                    txtLogX_B_Low.Text = Format$(.B_Low, .B_Low_F)
                    txtLogX_B_Up.Text = Format$(.B_Up, .B_Up_F)

                    txtLogX_Eps_Low.AccessibleDescription = .Eps_Low_F
                    txtLogX_Eps_Up.AccessibleDescription = .Eps_Up_F
                    txtLogX_A_Low.AccessibleDescription = .A_Low_F
                    txtLogX_A_Up.AccessibleDescription = .A_Up_F
                    txtLogX_B_Low.AccessibleDescription = .B_Low_F
                    txtLogX_B_Up.AccessibleDescription = .B_Up_F

                Case "bi-exponential"
            End Select
        End With
        Navigation.Flag_ActualiseFrames = False
    End Sub
    Private Sub cmdDefault_LogX_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefault_LogX.Click
        If Indice = 0 Then Exit Sub
        With VAR_LogXFit(Indice)
            Select Case VAR_InfoProperties(Indice).Analytical_Type
                Case "linear"
                Case "splines"
                Case "power"
                Case "modified Power"
                Case "log(1-X/X)"
                    ' Only the six bound values are reset; the format strings are left as they
                    ' are.
                    .Eps_Low = GEN_LogXFit_Default.Eps_Low
                    .Eps_Up = GEN_LogXFit_Default.Eps_Up
                    .A_Low = GEN_LogXFit_Default.A_Low
                    .A_Up = GEN_LogXFit_Default.A_Up
                    .B_Low = GEN_LogXFit_Default.B_Low
                    .B_Up = GEN_LogXFit_Default.B_Up

                Case "bi-exponential"
            End Select
        End With
        ' Actualise_Format runs first so that the record takes the format strings currently held
        ' by the boxes before the boxes are redrawn from it.
        Actualise_Format()
        Actualise_Frames()
    End Sub
    Sub Actualise_Format()
        If Indice = 0 Then Exit Sub
        With VAR_LogXFit(Indice)
            Select Case VAR_InfoProperties(Indice).Analytical_Type
                Case "linear"
                Case "splines"
                    Exit Sub
                Case "power"
                    Exit Sub
                Case "modified Power"
                    Exit Sub
                Case "log(1-X/X)"
                    .Eps_Low_F = txtLogX_Eps_Low.AccessibleDescription
                    .Eps_Up_F = txtLogX_Eps_Up.AccessibleDescription
                    .A_Low_F = txtLogX_A_Low.AccessibleDescription
                    .A_Up_F = txtLogX_A_Up.AccessibleDescription
                    .B_Low_F = txtLogX_B_Low.AccessibleDescription
                    .B_Up_F = txtLogX_B_Up.AccessibleDescription
                Case "bi-exponential"
            End Select
        End With
    End Sub
    Sub Validate_Renamed()
        Dim i As Short
        Dim Before As Boolean
        Before = False
        If Indice = 0 Then Exit Sub
        ' The modified flag is raised before the type check, so the data is marked as changed even
        ' for types whose values are not touched here.
        Navigation.Modif = True
        ' When a box holds text that CDbl cannot convert, the error is skipped and that field
        ' keeps its previous value while the other fields are still updated; for example, "abc" in
        ' the A_Low box leaves A_Low unchanged, and the refresh below puts the old value back into
        ' the box.
        On Error Resume Next
        With VAR_LogXFit(Indice)
            Select Case VAR_InfoProperties(Indice).Analytical_Type
                Case "linear"
                Case "splines"
                    Exit Sub
                Case "power"
                    Exit Sub
                Case "modified Power"
                    Exit Sub
                Case "log(1-X/X)"
                    .Eps_Low = CDbl(txtLogX_Eps_Low.Text)
                    .Eps_Up = CDbl(txtLogX_Eps_Up.Text)
                    .A_Low = CDbl(txtLogX_A_Low.Text)
                    .A_Up = CDbl(txtLogX_A_Up.Text)
                    .B_Low = CDbl(txtLogX_B_Low.Text)
                    .B_Up = CDbl(txtLogX_B_Up.Text)
                Case "bi-exponential"
            End Select
        End With

        ' The boxes are redrawn from the record, so every box shows the parsed value in its stored
        ' format.
        Actualise_Format()
        Actualise_Frames()
        Exit Sub
    End Sub

    Private Sub cmdValidate_LogX_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate_LogX.Click
        Validate_Renamed()
    End Sub

    Private Sub txtLogX_Eps_Low_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogX_Eps_Low.Leave
        ' This guard stops focus changes during a refresh from running Validate_Renamed again in
        ' the middle of the refresh.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtLogX_Eps_Up_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogX_Eps_Up.Leave
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtLogX_A_Low_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogX_A_Low.Leave
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtLogX_A_Up_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogX_A_Up.Leave
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtLogX_B_Low_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogX_B_Low.Leave
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtLogX_B_Up_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogX_B_Up.Leave
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

End Class
