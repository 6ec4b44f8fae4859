''' <summary>
''' Lets the user choose which XY graph curves and which acquisition channels are shown, recorded or
''' flagged on an LED, by tying check boxes to the shared VAR_DisplayGraph_XY and VAR_DisplayLED
''' visibility flags. On load it gathers the designer check boxes into arrays and restores its saved
''' position. It then creates and lays out one display box, one record box and one LED box per
''' acquisition channel. Each box handler writes its flag, sets the global Indice and calls
''' Affiche_Graph_XY, which runs frmDarcyLog_Home.CUT_Moteur and then the public Actualise_Frames to
''' push the flags back into every box. Navigation.Flag_ActualiseFrames and Flag_Initialization keep
''' those programmatic updates from re-entering the handlers, and Navigation.Feuille_Visible records
''' whether the form is open.
''' </summary>
Friend Class frmDarcyLog_GraphTable_selection
    Inherits System.Windows.Forms.Form
    ' --------------------------------------------------------------------------
    ' This form allows selecting what data should be displayed and/or recorded
    ' on the screen or on a log file
    ' --------------------------------------------------------------------------

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Change Parent
        Me.MdiParent = frmGEN_Main

        ' charge la feuille en mémoire pour une manipulation plus rapide
        frmGEN_Main.Show()
    End Sub

    ''' <summary>
    ''' Display boxes occupy slots 1 to DAQ.Total_NumberChannels and record boxes the next
    ''' Total_NumberChannels slots; the array is filled from designer controls in Load and extended
    ''' by Load_Controls_DAQ.
    ''' </summary>
    Public checkChannel() As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' LED boxes are indexed by channel number 1 to DAQ.Total_NumberChannels and are built the same
    ''' way as checkChannel.
    ''' </summary>
    Public checkChannel_LED() As System.Windows.Forms.CheckBox

    Private Sub frmCUT_GraphTable_selection_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        ' Keys stores modifiers above bit 16, so integer division by &H10000 moves Shift, Control
        ' and Alt down to 1, 2 and 4; for Ctrl+A, KeyData &H20041 gives 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' capture le clavier a l'echelle de l'application
        Navigation.Flag_KeyCode = KeyCode
        ' Keeping only the low three bits stores the modifier combination globally, where
        ' FormClosing reads it to detect a close made with Ctrl held.
        Navigation.Flag_KeyShift = (Shift And 7)

    End Sub
    Private Sub frmCUT_GraphTable_selection_KeyUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' reinitialise le travail de capture
        Navigation.Flag_KeyCode = 0
        ' Clearing both flags on key release means a later close without modifiers is not taken
        ' for a Ctrl close.
        Navigation.Flag_KeyShift = 0

    End Sub
    Private Sub frmCUT_GraphTable_selection_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' -----------------------------------------------------------
        ' This function initializes the window caracteristics
        ' near the top right-hand corner
        ' -----------------------------------------------------------

        ' --------------------------------------------------------------------
        ' positionnement et prise en compte de la fenetre par le clavier
        ' --------------------------------------------------------------------

        Me.KeyPreview = True

        ' --------------------------------------------------------------------
        ' chargement des elements graphiques
        ' --------------------------------------------------------------------

        ' active la collection des objects
        Dim UB() As Object
        ' InitArray gathers the designer check boxes whose names carry this prefix, and the result
        ' is copied into a typed array so later code can index the boxes by channel number.
        UB = InitArray(Me, "_checkChannel_", Nothing)
        ReDim checkChannel(UB.Length - 1)
        Array.Copy(UB, checkChannel, checkChannel.Length)
        UB = InitArray(Me, "_checkChannel_LED_", Nothing)
        ReDim checkChannel_LED(UB.Length - 1)
        Array.Copy(UB, checkChannel_LED, checkChannel_LED.Length)

        ' --------------------------------------------------------------------
        ' positionnement des fenettres au top/right
        ' --------------------------------------------------------------------

        Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CUT_Graphtable_SelectLeft", CStr(714.0))))
        Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CUT_Graphtable_SelectTop", CStr(0))))
        Width = 246
        Height = 301
        ' 2500/15 and 1000/15 are margins of about 167 and 67 pixels; with Top 600 and Main_Height
        ' 700, 600 + 167 exceeds 700, so the form is pulled back to Top 20, and Left falls back to
        ' 67 in the same way.
        If Top + 2500 / 15 > GEN_Info.Main_Height Then Top = 20
        If Left + 1000 / 15 > GEN_Info.Main_Width Then Left = 67

        ' --------------------------------------------------------------------
        ' Choix de la couleur XY
        ' --------------------------------------------------------------------

        BackColor = Color_Graph_XY

        ' --------------------------------------------------------------------
        ' mise a jour des fontes GRP
        ' --------------------------------------------------------------------

        UpdateFrameFont(Me)

        ' --------------------------------------------------------------------
        ' changement de la couleur de la fenetre
        ' --------------------------------------------------------------------

        modifyFieldForAllControls(Me, "BackColor", Color_Graph_XY, New String() {"GroupBox", "CheckBox"})

        ' --------------------------------------------------------------------
        ' chargement des coordonnnes du champ
        ' --------------------------------------------------------------------

        Load_Controls_DAQ()

        ' This is set last, after the channel boxes exist; FormClosed clears it.
        Navigation.Feuille_Visible(FORM_DARCY_LOG_GRAPHTABLE) = True

    End Sub
    Private Sub frmCUT_GraphTable_selection_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' Position is saved only in the normal window state, so the value restored next time is
        ' always a normal-state position.
        If (Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized) And (Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_Graphtable_SelectLeft", CStr(Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_Graphtable_SelectTop", CStr(Top))
        End If

        Navigation.Feuille_Visible(FORM_DARCY_LOG_GRAPHTABLE) = False

    End Sub
    Private Sub frmCUT_GraphTable_selection_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' Only closes started by the user are checked; a Flag_KeyShift of 2 means Ctrl was held
        ' (see KeyDown), which triggers GEN_Nettoyage_Ecran_Perm.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            Select Case Navigation.Flag_KeyShift
                Case 2
                    ' --------------------------------------------------------------------------------------
                    ' force le menu de l'utilisateur
                    ' --------------------------------------------------------------------------------------
                    GEN_Nettoyage_Ecran_Perm()
            End Select
            ' The flag is reset whatever its value, so a stale modifier cannot affect the next
            ' user close.
            Navigation.Flag_KeyShift = 0
        End If

        ' Cancel is read from the event and written back unchanged, so this handler does not
        ' itself block closing.
        eventArgs.Cancel = Cancel

    End Sub
    Private Sub check_1_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles check_1.CheckStateChanged

        ' --------------------------------------------------------------------
        ' Permet de choisir back-live-screen pour l'affichage du graph
        ' --------------------------------------------------------------------

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' Both guards make the handler ignore changes made by Actualise_Frames or during
        ' initialization, which would otherwise write flags back and loop through
        ' Affiche_Graph_XY.
        If Navigation.Flag_Initialization Then Exit Sub

        ' CheckState becomes True when nonzero, so both Checked and Indeterminate show the curve;
        ' Indice is set to the curve slot before the refresh.
        VAR_DisplayGraph_XY(1).Visible = (check_1.CheckState)
        Indice = 1

        Affiche_Graph_XY()
    End Sub
    Private Sub check_2_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Check_2.CheckStateChanged

        ' --------------------------------------------------------------------
        ' experimental pressure
        ' --------------------------------------------------------------------

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        VAR_DisplayGraph_XY(2).Visible = (Check_2.CheckState)
        Indice = 2

        ' Turning on curve 2 with no stored points is refused: the flag is reset and
        ' Actualise_Frames unchecks the box under the guard flag, and Affiche_Graph_XY still runs
        ' afterwards.
        If VAR_DataPoints(2).NbPoints = 0 And VAR_DisplayGraph_XY(2).Visible = True Then
            MsgBox("error: no experimental data points to display")
            VAR_DisplayGraph_XY(2).Visible = False
            Actualise_Frames()
        End If

        Affiche_Graph_XY()
    End Sub
    Private Sub check_3_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles check_3.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Indice = 3

        ' An initial pressure below 1e-30, including zero or a negative value, counts as
        ' undefined; in that branch the flag is cleared and the boxes are resynced, but the
        ' refresh is skipped.
        If Cuttings.Manip_P_Comp_SI < 1.0E-30 Then
            MsgBox("error: experimental initial pressure is not defined, pressure cannot be calculated")
            VAR_DisplayGraph_XY(Indice).Visible = False
            Actualise_Frames()
        Else
            VAR_DisplayGraph_XY(Indice).Visible = (check_3.CheckState)
            Affiche_Graph_XY()
        End If
    End Sub
    Private Sub check_4_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Check_4.CheckStateChanged

        ' --------------------------------------------------------------------
        ' graph_I.XY_Volume
        ' --------------------------------------------------------------------

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Indice = 4
        VAR_DisplayGraph_XY(Indice).Visible = (Check_4.CheckState)
        Affiche_Graph_XY()

    End Sub
    Private Sub check_5_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Check_5.CheckStateChanged

        ' --------------------------------------------------------------------
        ' Permet de choisir back-live-screen pour l'affichage du graph
        ' --------------------------------------------------------------------

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Indice = 5
        VAR_DisplayGraph_XY(Indice).Visible = (Check_5.CheckState)
        Affiche_Graph_XY()

    End Sub
    Private Sub check_8_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Check_8.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' Curve slot 8 has no data check; its flag follows the box directly.
        VAR_DisplayGraph_XY(8).Visible = (Check_8.CheckState)
        Indice = 8
        Affiche_Graph_XY()
    End Sub
    Private Sub CheckChannel_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _checkChannel_1.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Dim Index As Short = 0
        ' The loop scans checkChannel from slot 0 to find the sender's position, and that position
        ' decides whether it is a display box or a record box.
        Do While Not CType(eventSender, System.Windows.Forms.CheckBox).Equals(checkChannel(Index)) And Index < checkChannel.Length
            Index = Index + 1
        Loop

        ' With DAQ.Total_NumberChannels 4, Index 3 maps to Channel(3).I_Data_Display and Index 6
        ' to Channel(2).I_Data_Record; an Index above 8 leaves Indice at its previous value.
        If Index <= DAQ.Total_NumberChannels Then
            Indice = Channel(Index).I_Data_Display
        ElseIf Index <= 2 * DAQ.Total_NumberChannels Then
            Indice = Channel(Index - DAQ.Total_NumberChannels).I_Data_Record
        End If

        ' The graph slot comes from the channel's display or record index, not from the box
        ' position.
        VAR_DisplayGraph_XY(Indice).Visible = checkChannel(Index).CheckState
        Affiche_Graph_XY()

    End Sub
    Private Sub checkchannel_LED_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _checkChannel_LED_1.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Dim Index As Short = 0
        Do While Not CType(eventSender, System.Windows.Forms.CheckBox).Equals(checkChannel_LED(Index)) And Index < checkChannel_LED.Length
            Index = Index + 1
        Loop

        ' LED boxes map one to one onto channel numbers, so the box position is used directly as
        ' the VAR_DisplayLED index.
        Indice = Index
        VAR_DisplayLED(Indice).Visible = checkChannel_LED(Indice).CheckState
        Navigation.Modif = True
        ' Unlike the curve boxes, this path does not call Actualise_Frames afterwards.
        frmDarcyLog_Home.CUT_Moteur()
    End Sub
    Public Sub Actualise_Frames()

        ' The flag stays raised while the boxes are set, so every CheckStateChanged handler exits
        ' early instead of reacting to these assignments.
        Navigation.Flag_ActualiseFrames = True

        ' --------------------------------------------------------------------
        ' Pressure
        ' --------------------------------------------------------------------

        check_1.CheckState = -CInt(VAR_DisplayGraph_XY(1).Visible)
        ' VB converts True to -1, so negating gives 1 (Checked), and False gives 0 (Unchecked);
        ' each line here uses this.
        Check_2.CheckState = -CInt(VAR_DisplayGraph_XY(2).Visible)
        check_3.CheckState = -CInt(VAR_DisplayGraph_XY(3).Visible)
        Check_4.CheckState = -CInt(VAR_DisplayGraph_XY(4).Visible)
        Check_5.CheckState = -CInt(VAR_DisplayGraph_XY(5).Visible)
        Check_8.CheckState = -CInt(VAR_DisplayGraph_XY(8).Visible)

        ' --------------------------------------------------------------------
        ' Data acquisition (CheckChannel checkBox)
        ' --------------------------------------------------------------------

        Dim n As Integer

        ' For channel n, the display box is at n, its record box at n plus the channel count, and
        ' its LED box at n; inactive channels have all three boxes disabled but still show their
        ' state.
        For n = 1 To DAQ.Total_NumberChannels
            With Channel(n)
                checkChannel(n).Text = .Name
                checkChannel(n).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
                checkChannel(n).CheckState = -CInt(VAR_DisplayGraph_XY(.I_Data_Display).Visible)
                checkChannel(n).Enabled = .Actif
                checkChannel(n + DAQ.Total_NumberChannels).CheckState = -CInt(VAR_DisplayGraph_XY(.I_Data_Record).Visible)
                checkChannel(n + DAQ.Total_NumberChannels).Enabled = .Actif
                checkChannel_LED(n).CheckState = -CInt(VAR_DisplayLED(n).Visible)
                checkChannel_LED(n).Enabled = .Actif

            End With
        Next n

        Navigation.Flag_ActualiseFrames = False

    End Sub
    Private Sub Affiche_Graph_XY()
        ' --------------------------------------------------------------
        ' actualise le manip avec le nouveau parametre et l'affichage
        ' --------------------------------------------------------------

        Navigation.Modif = True
        ' With Modif set, CUT_Moteur takes up the new visibility, and Actualise_Frames then
        ' rewrites all boxes from the flags as they stand after that run.
        frmDarcyLog_Home.CUT_Moteur()

        ' --------------------------------------------------------------
        ' bascule la CheckBox de lancement
        ' --------------------------------------------------------------

        Actualise_Frames()

    End Sub
    Private Sub Load_Controls_DAQ()

        ' ---------------------------------------------------------
        ' charge la collection des elements de la chaine
        ' d'acquisition
        ' ---------------------------------------------------------

        Dim n As Short
        ' Sizes and the first column position are taken from checkChannel(1), which serves as the
        ' layout template.
        Dim Largeur, Hauteur, ColonneGauche, ColonneTop As Single

        With checkChannel(1)
            Largeur = .Width
            Hauteur = .Height
            ColonneGauche = .Left
            ' 50/15 is a gap of about 3.3 pixels, so the next box starts just below
            ' checkChannel(1).
            ColonneTop = .Top + Hauteur + 50 / 15
        End With

        ' The loop starts at 2 because the first display box and first LED box come from the
        ' designer; with 3 channels it builds display boxes 2 and 3 and record boxes 4 to 6.
        For n = 2 To (2 * DAQ.Total_NumberChannels)

            ' charge le controle
            If n >= checkChannel.Length Then

                ' ReDim Preserve to the current Length adds one slot; the new box is wired to the
                ' shared handler and placed in the acquisition frame.
                ReDim Preserve checkChannel(checkChannel.Length)

                checkChannel(n) = New System.Windows.Forms.CheckBox
                AddHandler checkChannel(n).CheckStateChanged, AddressOf CheckChannel_CheckStateChanged
                FrameData_Acquisition.Controls.Add(checkChannel(n))

            End If

            ' positionne les controles      
            With checkChannel(n)
                If n <= DAQ.Total_NumberChannels Then
                    ' Chr(64 + n) labels channel n with the nth capital letter, so box 2 reads
                    ' "channel B".
                    .Text = "channel " & Chr(64 + n)
                    Largeur = checkChannel(1).Width
                    .CheckAlign = System.Drawing.ContentAlignment.MiddleRight
                    .BackColor = checkChannel(1).BackColor
                ElseIf n = DAQ.Total_NumberChannels + 1 Then
                    .Text = ""
                    Largeur = 13
                    ColonneTop = checkChannel(1).Top
                    ColonneGauche = lblRecordColonne.Left + 0.5 * lblRecordColonne.Width - 0.5 * Largeur
                ElseIf n < (2 * DAQ.Total_NumberChannels) + 1 Then
                    .Text = ""

                End If
                .Visible = True
                ' SetBounds takes Integer values, so the Single coordinates are converted here.
                .SetBounds(ColonneGauche, ColonneTop, Largeur, Hauteur)
            End With

            ' charge la partie LED
            If n <= DAQ.Total_NumberChannels Then

                If n >= checkChannel_LED.Length Then
                    ReDim Preserve checkChannel_LED(checkChannel_LED.Length)
                    checkChannel_LED(n) = New System.Windows.Forms.CheckBox
                    AddHandler checkChannel_LED(n).CheckStateChanged, AddressOf checkchannel_LED_CheckStateChanged
                    FrameData_Acquisition.Controls.Add(checkChannel_LED(n))

                End If

                With checkChannel_LED(n)
                    .Text = ""
                    .Visible = True
                    Largeur = 13
                    ' Each LED box shares the top of its display box and takes its left edge and
                    ' height from the designer LED and display boxes, which keeps the columns
                    ' aligned.
                    .SetBounds(_checkChannel_LED_1.Left, checkChannel(n).Top, Largeur, _checkChannel_1.Height)
                End With
            End If

            ' fixe la colonne de l'elements suivant
            ColonneTop = Hauteur + ColonneTop + 50 / 15

        Next n

        With checkChannel(DAQ.Total_NumberChannels)
            ' The frame ends about 6.7 pixels below the last display box; record boxes sit level
            ' with display boxes, so this covers both columns.
            FrameData_Acquisition.Height = .Top + .Height + 100 / 15
        End With

        With FrameData_Acquisition
            ' The form is then sized to the frame plus fixed margins of 30 across and 45 below the
            ' frame's bottom edge.
            Me.SetBounds(Me.Left, Me.Top, .Width + 30, .Top + .Height + 45)
        End With

    End Sub

End Class
