' Sets up and tears down a lab control panel form whose valves and tubing are drawn as controls.
' On load it gathers the numbered designer controls into typed arrays and restores the panel's
' saved bounds. It then tags each tubing control with the tab-separated valve-to-valve paths that
' run through it, wires the eight valve click events to Actualise_Tubing, and starts a one-second
' timer if the DAQ port configures. The tags are filled before the valve handlers are attached.
' Closing stores the bounds back into DAQ_Misc.VAR_DisplaySetUpPanel and clears the navigation
' visibility flag; Option Compare Text makes the Select Case on control names ignore case.
Option Compare Text

Partial Class frmLabCon_Panel
    Inherits System.Windows.Forms.Form

#Region "Contrôles groupés"

#End Region

#Region "Déclarations particulières UC"
    Public WithEvents _Shape2Pump_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _Shape2Pump_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape

#End Region

#Region "Controles"

#Region "Déclarations UCase"

    '------------------------------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------------------------------

#End Region

    Private Sub frmLabCon_Panel_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Taille_Largeur, Taille_Hauteur, Pos_Top, Pos_Left As Single
        Dim Tableau() As Object
        '------------------------------------------------------------------------------
        ' CHARGEMENT DES CONTROLES UCase
        Tableau = GEN_Fonctions.InitArray(Me, "_Line1Pump_")
        ' Each block copies InitArray's Object array into a typed array of the same length;
        ' Array.Copy casts every element, so an entry of another type raises InvalidCastException,
        ' and an empty result leaves a zero-length array.
        ReDim Line1Pump(Tableau.Length - 1)
        Array.Copy(Tableau, Line1Pump, Line1Pump.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Line2Pump_")
        ReDim Line2Pump(Tableau.Length - 1)
        Array.Copy(Tableau, Line2Pump, Line2Pump.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_LineP_")
        ReDim LineP(Tableau.Length - 1)
        Array.Copy(Tableau, LineP, LineP.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Shape2Pump_")
        ReDim Shape2Pump(Tableau.Length - 1)
        Array.Copy(Tableau, Shape2Pump, Shape2Pump.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Shape3Pump_")
        ReDim Shape3Pump(Tableau.Length - 1)
        Array.Copy(Tableau, Shape3Pump, Shape3Pump.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Shape4Pump_")
        ReDim Shape4Pump(Tableau.Length - 1)
        Array.Copy(Tableau, Shape4Pump, Shape4Pump.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Shape5Pump_")
        ReDim Shape5Pump(Tableau.Length - 1)
        Array.Copy(Tableau, Shape5Pump, Shape5Pump.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Tub_Embout_")
        ReDim Tub_Embout(Tableau.Length - 1)
        Array.Copy(Tableau, Tub_Embout, Tub_Embout.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Tub_PompeSeparateur_0_")
        ReDim Tub_PompeSeparateur_0(Tableau.Length - 1)
        Array.Copy(Tableau, Tub_PompeSeparateur_0, Tub_PompeSeparateur_0.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Tub_PompeSeparateur_1_")
        ReDim Tub_PompeSeparateur_1(Tableau.Length - 1)
        Array.Copy(Tableau, Tub_PompeSeparateur_1, Tub_PompeSeparateur_1.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Tub_Pompe_0_")
        ReDim Tub_Pompe_0(Tableau.Length - 1)
        Array.Copy(Tableau, Tub_Pompe_0, Tub_Pompe_0.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Tub_Pompe_1_")
        ReDim Tub_Pompe_1(Tableau.Length - 1)
        Array.Copy(Tableau, Tub_Pompe_1, Tub_Pompe_1.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Tub_Sep_")
        ReDim Tub_Sep(Tableau.Length - 1)
        Array.Copy(Tableau, Tub_Sep, Tub_Sep.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Tubing_")
        ' Association_Vannes_Tubings indexes Tubing up to 13, so at least 14 controls must be
        ' gathered here.
        ReDim Me.Tubing(Tableau.Length - 1)
        Array.Copy(Tableau, Me.Tubing, Me.Tubing.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Vanne_In_A_")
        ReDim Vanne_In_A(Tableau.Length - 1)
        Array.Copy(Tableau, Vanne_In_A, Vanne_In_A.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Vanne_In_B_")
        ReDim Vanne_In_B(Tableau.Length - 1)
        Array.Copy(Tableau, Vanne_In_B, Vanne_In_B.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Vanne_Out_A_")
        ReDim Vanne_Out_A(Tableau.Length - 1)
        Array.Copy(Tableau, Vanne_Out_A, Vanne_Out_A.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Vanne_Out_B_")
        ReDim Vanne_Out_B(Tableau.Length - 1)
        Array.Copy(Tableau, Vanne_Out_B, Vanne_Out_B.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_FrameP_")
        ReDim FrameP(Tableau.Length - 1)
        Array.Copy(Tableau, FrameP, FrameP.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_FramePompe_")
        ReDim FramePompe(Tableau.Length - 1)
        Array.Copy(Tableau, FramePompe, FramePompe.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_lbl_In_A_")
        ReDim lbl_In_A(Tableau.Length - 1)
        Array.Copy(Tableau, lbl_In_A, lbl_In_A.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_lbl_In_B_")
        ReDim lbl_In_B(Tableau.Length - 1)
        Array.Copy(Tableau, lbl_In_B, lbl_In_B.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_lbl_Out_A_")
        ReDim lbl_Out_A(Tableau.Length - 1)
        Array.Copy(Tableau, lbl_Out_A, lbl_Out_A.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_lbl_Out_B_")
        ReDim lbl_Out_B(Tableau.Length - 1)
        Array.Copy(Tableau, lbl_Out_B, lbl_Out_B.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_txtP_")
        ReDim txtP(Tableau.Length - 1)
        Array.Copy(Tableau, txtP, txtP.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_txtPompe_")
        ReDim txtPompe(Tableau.Length - 1)
        Array.Copy(Tableau, txtPompe, txtPompe.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_ArrowFluide_")
        ReDim ArrowFluide(Tableau.Length - 1)
        Array.Copy(Tableau, ArrowFluide, ArrowFluide.Length)


        ' These values are the ones FormClosed stores, so the panel reopens at the position and
        ' size it was closed with.
        With DAQ_Misc.VAR_DisplaySetUpPanel
            Pos_Left = .Left_Renamed
            Pos_Top = .Top
            Taille_Largeur = .Width
            Taille_Hauteur = .Height + 20 'Pour integrer les menus
            .Visible = True
        End With
        ' A panel too close to the bottom or right edge of the main window is moved back in while
        ' its size is kept: with Main_Height 3000 and a saved Top of 800, 800 + 2500 > 3000, so
        ' Top becomes 300.
        If Pos_Top + 2500 > GEN_Defaut.GEN_Info.Main_Height Then Pos_Top = 300
        If Pos_Left + 1000 > GEN_Defaut.GEN_Info.Main_Width Then Pos_Left = 1000
        ' The Single values are narrowed to Integer to fit SetBounds's parameters.
        Me.SetBounds(Pos_Left, Pos_Top, Taille_Largeur, Taille_Hauteur)
        ' Raises the two end pieces above any overlapping tubing controls in z-order.
        _Tub_Embout_0.BringToFront()
        _Tub_Embout_1.BringToFront()


        ' Association de la Tag propriete des tubes avec les vannes pour permettre de detecter le type de deplacement (1-4 ou 4-1 ou 2-3 ou 3-2)
        Association_Vannes_Tubings()

        ' Evènements des vannes
        AddHandler Me._Vanne_In_A_0.VanneClicked, New Vanne.VanneClickedEventHandler(AddressOf Me.Actualise_Tubing)
        AddHandler Me._Vanne_In_A_1.VanneClicked, New Vanne.VanneClickedEventHandler(AddressOf Me.Actualise_Tubing)
        AddHandler Me._Vanne_In_B_0.VanneClicked, New Vanne.VanneClickedEventHandler(AddressOf Me.Actualise_Tubing)
        AddHandler Me._Vanne_In_B_1.VanneClicked, New Vanne.VanneClickedEventHandler(AddressOf Me.Actualise_Tubing)
        AddHandler Me._Vanne_Out_A_0.VanneClicked, New Vanne.VanneClickedEventHandler(AddressOf Me.Actualise_Tubing)
        AddHandler Me._Vanne_Out_A_1.VanneClicked, New Vanne.VanneClickedEventHandler(AddressOf Me.Actualise_Tubing)
        AddHandler Me._Vanne_Out_B_0.VanneClicked, New Vanne.VanneClickedEventHandler(AddressOf Me.Actualise_Tubing)
        AddHandler Me._Vanne_Out_B_1.VanneClicked, New Vanne.VanneClickedEventHandler(AddressOf Me.Actualise_Tubing)
        ' As in the ATAP panel: port 1 of board 0 is set as input, then TimerLabCon reads it every second.
        Try
            ' A non-zero return, or any exception from the call, leaves the timer stopped and the
            ' form still finishes loading.
            If DAQ_Misc.cbDConfigPort(0, 1, 2) = 0 Then TimerLabCon.Interval = 1000 : TimerLabCon.Start()
        Catch ex As Exception
        End Try


        ' Marks the panel as shown; FormClosing and FormClosed both reset this flag.
        GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) = True
    End Sub
    Private Sub frmLabCon_Panel_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Bounds are saved only in the normal window state, so a minimised or maximised size never
        ' becomes the size restored at the next load; Visible is cleared below either way.
        If Me.WindowState <> FormWindowState.Minimized And Me.WindowState <> FormWindowState.Maximized Then

            With DAQ_Misc.VAR_DisplaySetUpPanel
                .Left_Renamed = Me.Left
                .Top = Me.Top
                .Width = Me.Width
                .Height = Me.Height
                .Visible = False
            End With

        End If
        DAQ_Misc.VAR_DisplaySetUpPanel.Visible = False
        GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) = False

        ' Zeroed on every close, whatever the window state.
        SaveFontSize = 0
        SaveWidth = 0
        SaveHeight = 0
    End Sub

    Private Sub frmLabCon_Panel_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged, so this handler never cancels the close. Only
        ' a user close refreshes frmDAQ_home's frames here, while FormClosed clears the visibility
        ' flag for every close reason.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) = False
            frmDAQ_home.Actualise_Frames()
        End If
        eventArgs.Cancel = Cancel
    End Sub

#End Region

#Region "Macros"
    ''' <summary>
    ''' Works from whichever control has focus, matched by name. Any other active control changes
    ''' nothing, and with no active control the .Name access throws.
    ''' </summary>
    Public Sub Actualise_Format()
        Dim Ind As Short
        With Me.ActiveControl
            Select Case .Name
                Case "_txtPompe_0", "_txtPompe_1"
                    ' Ind is the control's index in its array, so the first pump writes Channel(1)
                    ' and the txtP case starts at Channel(3). The format comes from the control's
                    ' AccessibleDescription.
                    Ind = CShort(Array.IndexOf(txtPompe, Me.ActiveControl))
                    DAQ_Misc.Channel(Ind + 1).Value_F = .AccessibleDescription
                Case "_txtP_0", "_txtP_1"
                    Ind = CShort(Array.IndexOf(txtP, Me.ActiveControl))
                    DAQ_Misc.Channel(Ind + 3).Value_F = .AccessibleDescription
                ' txtSeparateur and txtTemp are single controls, so their channels are fixed at 5
                ' and 6.
                Case "txtSeparateur"
                    DAQ_Misc.Channel(5).Value_F = .AccessibleDescription
                Case "txtTemp"
                    DAQ_Misc.Channel(6).Value_F = .AccessibleDescription

            End Select
        End With
    End Sub

    '------------------------------------------------------------------------------------------------------------
    Private Sub Association_Vannes_Tubings()
        ' Builds the 16 inlet-outlet path names and appends each, prefixed by a tab, to the Tag of
        ' every tubing control on that path. Tubes 0 to 6 belong to side 0 and tubes 7 to 13 to
        ' side 1 through the kVo * 7 offset. Tags are only appended to, never cleared by this
        ' loop.
        Dim kVo, kVi, kT As Short
        ' Index 0 is never filled; the paths use slots 1 to 16.
        Dim sMarche() As String : ReDim sMarche(16)

        ' Initialise le Tag des controles Tubing à vide.
        For Each Ctl As Control In Me.Controls
            If Ctl.Name = "Tubing" Then Ctl.Tag = ""

        Next Ctl
        '==========================================================================================================================
        'Definition de tous les types de déplacement
        kT = 0
        ' For In_B0 the slots run to Out_B0, Out_A0, Out_B1 and Out_A1, then the same four for
        ' In_B1, giving slots 1 to 8; the A inlets fill 9 to 16 the same way. For example, slot 2
        ' is "Vanne_In_B0-Vanne_Out_A0" and slot 13 is "Vanne_In_A1-Vanne_Out_B0".
        For kVi = 0 To 1
            For kVo = 0 To 1
                kT = kT + 1 : sMarche(kT) = "Vanne_In_B" & CStr(kVi) & "-Vanne_Out_B" & CStr(kVo)
                kT = kT + 1 : sMarche(kT) = "Vanne_In_B" & CStr(kVi) & "-Vanne_Out_A" & CStr(kVo)
            Next kVo
        Next kVi
        For kVi = 0 To 1
            For kVo = 0 To 1
                kT = kT + 1 : sMarche(kT) = "Vanne_In_A" & CStr(kVi) & "-Vanne_Out_B" & CStr(kVo)
                kT = kT + 1 : sMarche(kT) = "Vanne_In_A" & CStr(kVi) & "-Vanne_Out_A" & CStr(kVo)
            Next kVo
        Next kVi

        'Affecte à chaque tubing tous les déplacements fluidiques correspondant
        With Tubing(0)
            ' Each inlet's first tube gets the four paths that start at that inlet: Tubing(0) gets
            ' slots 1-4 (In_B0), Tubing(7) gets 5-8 (In_B1), Tubing(4) gets 9-12 (In_A0) and
            ' Tubing(11) gets 13-16 (In_A1).
            For kVi = 1 To 4
                .Tag = .Tag & Chr(9) & sMarche(kVi)
            Next kVi
        End With
        With Tubing(7)
            For kVi = 5 To 8
                .Tag = .Tag & Chr(9) & sMarche(kVi)
            Next kVi
        End With
        With Tubing(4)
            For kVi = 9 To 12
                .Tag = .Tag & Chr(9) & sMarche(kVi)
            Next kVi
        End With
        With Tubing(11)
            For kVi = 13 To 16
                .Tag = .Tag & Chr(9) & sMarche(kVi)
            Next kVi
        End With

        ' For each path and each side kVo, the B branch uses tubes 1 to 3 of that side and the A
        ' branch tubes 4 to 6. For example, path 2 (In_B0 to Out_A0) with kVo 0 gets tubes 2 and 3
        ' from the B inlet, then 6 and 5 from the A outlet, and nothing with kVo 1. Together with
        ' Tubing(0), its tubes are 0, 2, 3, 5 and 6.
        For kVi = 1 To 16
            For kVo = 0 To 1
                '-.Branche entrante B
                If InStr(sMarche(kVi), "Vanne_In_B" & CStr(kVo), CompareMethod.Text) > 0 _
                  And InStr(sMarche(kVi), "Vanne_Out_B" & CStr(kVo), CompareMethod.Text) = 0 Then
                    ' The inlet tubes are tagged only when the path does not also end at the same
                    ' side's Out_B; that case is handled just below.
                    For kT = 2 To 3
                        With Tubing(kT + kVo * 7) : .Tag = .Tag & Chr(9) & sMarche(kVi) : End With
                    Next kT
                End If
                ' A path ending at Out_B tags tube 1 of that side, plus tubes 2 and 3 unless it
                ' started at the same side's In_B. So path 1 (In_B0 to Out_B0) lives only on tubes
                ' 0 and 1.
                If InStr(sMarche(kVi), "Vanne_Out_B" & CStr(kVo), CompareMethod.Text) > 0 Then
                    kT = 1
                    With Tubing(kT + kVo * 7) : .Tag = .Tag & Chr(9) & sMarche(kVi) : End With
                    If InStr(sMarche(kVi), "Vanne_In_B" & CStr(kVo), CompareMethod.Text) = 0 Then
                        For kT = 2 To 3
                            With Tubing(kT + kVo * 7) : .Tag = .Tag & Chr(9) & sMarche(kVi) : End With
                        Next kT
                    End If

                End If
                '-.Branche entrante A
                If InStr(sMarche(kVi), "Vanne_In_A" & CStr(kVo), CompareMethod.Text) > 0 _
                  And InStr(sMarche(kVi), "Vanne_Out_A" & CStr(kVo), CompareMethod.Text) = 0 Then
                    ' The A branch follows the same rule with tubes 4 and 5 on the inlet side and
                    ' tube 6 at the outlet.
                    For kT = 4 To 5
                        With Tubing(kT + kVo * 7) : .Tag = .Tag & Chr(9) & sMarche(kVi) : End With
                    Next kT
                End If
                If InStr(sMarche(kVi), "Vanne_Out_A" & CStr(kVo), CompareMethod.Text) > 0 Then
                    kT = 6
                    With Tubing(kT + kVo * 7) : .Tag = .Tag & Chr(9) & sMarche(kVi) : End With
                    If InStr(sMarche(kVi), "Vanne_In_A" & CStr(kVo), CompareMethod.Text) = 0 Then
                        For kT = 5 To 6
                            With Tubing(kT + kVo * 7) : .Tag = .Tag & Chr(9) & sMarche(kVi) : End With
                        Next kT
                    End If
                End If
            Next kVo
        Next kVi

    End Sub

#End Region


End Class
