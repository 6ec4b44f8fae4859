' Acts as the launcher window for the dispersion tools. Its buttons open child windows inside
' frmGEN_Main, or bring an already open one to the front. It restores and saves its own position
' through the application's registry settings. It copies key presses into shared Navigation flags,
' and Escape sets the stop flag. Navigation.Feuille_Visible is set for this form on Load and
' cleared on close. Every button handler first checks Flag_Initialization and
' Flag_ActualiseFrames, and raises Flag_Initialization while a new window is being shown.
Option Compare Text

Public Class frmDISP_Home

    Private Sub frmDISP_Home_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'Sauver les réglgages de la fenêtre
        If Me.WindowState <> FormWindowState.Minimized = True And Me.WindowState <> FormWindowState.Maximized = True Then
            ' The position is stored only when the window is in its normal state, so minimized or
            ' maximized coordinates never overwrite the last usable placement read back in Load.
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_HomeLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_HomeTop", CStr(Me.Top))
        End If
        'Cacher le menu associé à la feuille de données
        Navigation.Feuille_Visible(FORM_DISP_HOME) = False
    End Sub

    Private Sub frmDISP_Home_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = e.Cancel
        Dim CloseReason As System.Windows.Forms.CloseReason = e.CloseReason
        e.Cancel = Cancel
    End Sub

    Private Sub frmDISP_Home_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode
        ' Modifier keys sit above the low 16 bits of KeyData (Shift &H10000, Control &H20000, Alt
        ' &H40000), so integer division leaves 1, 2 or 4 per modifier; for example Ctrl+Shift+A
        ' gives &H30041 \ &H10000 = 3.
        Dim shift As Short = e.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode

        If KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Escape raises the shared stop flag; nothing here clears it.
            Navigation.Flag_Simul_Stop = True
        End If

        ' Masking with 7 keeps only the Shift, Control and Alt bits.
        Navigation.Flag_KeyShift = shift And 7
    End Sub

    Private Sub frmDISP_Home_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = e.KeyCode
        Dim shift As Short = e.KeyData \ &H10000

        ' Releasing any key clears both the key code and the modifier flags, even while other keys
        ' are still held.
        Navigation.Flag_KeyCode = System.Windows.Forms.Keys.None
        Navigation.Flag_KeyShift = System.Windows.Forms.Keys.None

    End Sub

    Private Sub frmDISP_Home_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Récupération du paramétrage
        Me.Left = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_HomeLeft", CStr(0)))
        ' A missing setting falls back to "0", so the first run places the window at the top-left
        ' corner.
        Me.Top = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_HomeTop", CStr(0)))

        'Forcer les dimensions de la feuille
        Me.Width = 192
        Me.Height = 390

        'Initialisation des contraintes
        If Me.Top + Me.Height > GEN_Info.Main_Height Then Me.Top = 0
        If Me.Left + Me.Width > GEN_Info.Main_Width Then Me.Left = 0

        'Donner au formulaire l'état souhaité en fonction du format d'écran
        Call UpdateFrameFont(Me)
        Me.BackColor = Color_Home
        ' Me.Controls holds only direct children, so controls nested inside containers keep their
        ' own colour unless the container paints them.
        For Each ctrl As Control In Me.Controls
            ctrl.BackColor = Color_Home
        Next

        Dim Modules As String = Company.Modules
        ' InStr returns 0 when "Dispersion" is absent from the licensed modules (compared without
        ' case), and then the logo picture from frmCLIENT_gestion is shown instead of the
        ' company's own logo.
        If InStr(Modules, "Dispersion", CompareMethod.Text) = 0 Then
            Me.PictureLogo_Licenced_Client.Image = frmCLIENT_gestion.PictureLogo_Licenced_TALRIVIK.Image
            Me.PictureLogo_Licenced_Client.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            Me.PictureLogo_Licenced_Client.Image = Company.Logo_Licenced.Image
            Me.PictureLogo_Licenced_Client.SizeMode = PictureBoxSizeMode.StretchImage
        End If


        'Mise à jour du menu
        Navigation.Feuille_Visible(FORM_DISP_HOME) = True

    End Sub

    Private Sub cmdCoatsSmith_Click(sender As Object, e As EventArgs) Handles cmdCoatsSmith.Click

        ' Clicks are ignored while another window is being opened or while frames are refreshing,
        ' which also stops the Show call below from starting a second window.
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' When Feuille_Visible(FORM_DISP_COATS_SMITH) is True, the open instance is found by form Name and focused
        ' instead of opening a second copy.
        If Navigation.Feuille_Visible(FORM_DISP_COATS_SMITH) = False Then
            Dim Form As New frmDISP_Coats_Smith
            Form.MdiParent = frmGEN_Main
            ' The flag stays raised only during Show, so Actualise_Frames runs with it cleared.
            Navigation.Flag_Initialization = True
            Form.Show()
            Navigation.Flag_Initialization = False
            Form.Actualise_Frames()
            ' Only the local reference is dropped; the window stays open as an MDI child and can
            ' be found later through Application.OpenForms.
            Form = Nothing
        Else
            ' An open window is matched by its form Name, so a renamed form would no longer be
            ' found here.
            For Each frm As Form In Application.OpenForms
                If frm.Name = "frmDISP_Coats_Smith" Then
                    frm.Focus()
                    Exit For
                End If
            Next
        End If

    End Sub

    Private Sub cmdCorrection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrection.Click

        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Feuille_Visible(76) = False Then
            Dim Form As New frmDISP_Correction_Normalization
            Form.MdiParent = frmGEN_Main
            Navigation.Flag_Initialization = True
            Form.Show()
            Navigation.Flag_Initialization = False
            Form.Actualise_Frames()
            Form = Nothing
        Else
            For Each frm As Form In Application.OpenForms
                If frm.Name = "frmDISP_Correction_Normalization" Then
                    frm.Focus()
                End If
            Next
        End If

    End Sub

    Private Sub cmdDataPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDataPoints.Click

        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Feuille_Visible(74) = False Then
            Dim Form As New frmDISP_DataPoints
            Form.MdiParent = frmGEN_Main
            Navigation.Flag_Initialization = True
            Form.Show()
            Navigation.Flag_Initialization = False
            Form.Actualise_Frames()
            Form = Nothing
        Else
            For Each frm As Form In Application.OpenForms
                If frm.Name = "frmDISP_DataPoints" Then
                    frm.Focus()
                    Exit For
                End If
            Next
        End If

    End Sub

    Private Sub cmdFluid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFluid.Click

        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Feuille_Visible(FORM_GEN_FLUID_PROPERTIES) = False Then
            Dim Form As New frmGEN_Fluid_Properties
            Form.MdiParent = frmGEN_Main
            Navigation.Flag_Initialization = True
            Form.Show()
            Navigation.Flag_Initialization = False
            Form.Actualise_Frames()
            Form = Nothing
        Else
            For Each frm As Form In Application.OpenForms
                If frm.Name = "frmGEN_Fluid_Properties" Then
                    frm.Focus()
                    Exit For
                End If
            Next
        End If

    End Sub

    Private Sub cmdInfos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInfos.Click

        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' This uses the default instance of frmGEN_Infos and keeps the flag raised through
        ' Actualise_Frames; when that window is already visible the click does nothing.
        If Navigation.Feuille_Visible(FORM_GEN_EDITINFO) = False Then
            Navigation.Flag_Initialization = True
            frmGEN_Infos.Show()
            frmGEN_Infos.Actualise_Frames()
            Navigation.Flag_Initialization = False

        End If

    End Sub


    ''' <summary>
    ''' One handler serves both buttons; sender is read late-bound, and its Name picks the window
    ''' caption, which is the only thing that tells the two model windows apart.
    ''' </summary>
    Private Sub cmdModelClassic_Click(sender As Object, e As EventArgs) Handles cmdModelClassic.Click, cmdKoval.Click


        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim NameSelected As String
        Dim Form As frmDISP_Models

        Select Case sender.Name
            Case "cmdModelClassic"
                NameSelected = "Hydrodynamic dispersion"
            Case "cmdKoval"
                NameSelected = "Koval' s model"
        End Select


        ' Both models use frmDISP_Models, so an existing window is matched by caption, not by
        ' Name; if the classic window is open and Koval is clicked, no caption matches and a
        ' second window titled "Koval' s model" is created below.
        If Navigation.Feuille_Visible(77) Then
            For Each frm As System.Windows.Forms.Form In Application.OpenForms
                If frm.Text = NameSelected Then
                    frm.Focus()
                    Exit Sub
                End If
            Next

        End If

        Form = New frmDISP_Models
        Form.MdiParent = frmGEN_Main
        Navigation.Flag_Initialization = True
        ' The caption is set before Show so the window appears with the title the lookup above
        ' searches for.
        Form.Text = NameSelected
        Form.Show()
        Navigation.Flag_Initialization = False
        Form.Actualise_Frames()
        Form = Nothing


    End Sub


    Private Sub cmdSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSample.Click

        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Feuille_Visible(73) = False Then
            Dim Form As New frmDISP_Sample
            Form.MdiParent = frmGEN_Main
            Navigation.Flag_Initialization = True
            Form.Show()
            Navigation.Flag_Initialization = False
            Form.Actualise_Frames()
            Form = Nothing
        Else
            For Each frm As Form In Application.OpenForms
                If frm.Name = "frmDISP_Sample" Then
                    frm.Focus()
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' The handler takes no parameters, which Visual Basic accepts for event handlers when the
    ''' arguments are not needed.
    ''' </summary>
    Private Sub cmdStratified_Click() Handles cmdStratified.Click

        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Feuille_Visible(101) = False Then
            Dim Form As New frmDISP_Stratified
            Form.MdiParent = frmGEN_Main
            Navigation.Flag_Initialization = True
            Form.Show()
            Navigation.Flag_Initialization = False
            Form.Actualise_Frames()
            Form = Nothing
        Else
            For Each frm As Form In Application.OpenForms
                If frm.Name = "frmDISP_Stratified" Then
                    frm.Focus()
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' These public methods have empty bodies, so calling Actualise_Format, Actualise_Frames or
    ''' Validate_Renamed on this form changes nothing.
    ''' </summary>
    Public Sub Actualise_Format()

    End Sub

    Public Sub Actualise_Frames()

    End Sub

    Public Sub Validate_Renamed()

    End Sub

End Class
