Option Compare Text

Public Class frmDISP_Stratified

    Private Sub frmDISP_Stratified_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The bounds of a minimized or maximized window are not its normal placement, so the
        ' position is saved only in the normal state.
        If (Me.WindowState <> FormWindowState.Minimized) And (Me.WindowState <> FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_StratifiedLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_StratifiedTop", CStr(Me.Top))
        End If
        ' 101 matches this form's Tag and marks it as closed for Navigation.
        Navigation.Feuille_Visible(101) = False
    End Sub

    Private Sub frmDISP_Stratified_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode
        ' KeyData keeps the modifier keys above bit 16 (Shift &H10000, Control &H20000, Alt
        ' &H40000). Integer division by &H10000 moves them down to 1, 2 and 4, so Ctrl+Shift gives
        ' 3.
        Dim shift As Short = e.KeyData \ &H10000

        'Assign to Flag_KeyCode the code of the key pressed at anytime, and to Flag_KeyShift the modifier keys
        Navigation.Flag_KeyCode = KeyCode
        ' And 7 keeps only the Shift, Control and Alt bits.
        Navigation.Flag_KeyShift = shift And 7
    End Sub

    Private Sub frmDISP_Stratified_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = e.KeyCode
        Dim shift As Short = e.KeyData \ &H10000

        'Return Flag_Keycode to 0 when the key is released
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmDISP_Stratified_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        'Get last position of the form
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_StratifiedLeft", CStr(135)))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_StratifiedTop", CStr(0)))

        'Verify position of the form to be sure that it is visible by user
        If Me.Top + 166 > GEN_Info.Main_Height Then
            Me.Top = 20
        End If
        If Me.Left + 66 > GEN_Info.Main_Width Then
            Me.Left = 66
        End If

        'Set size of window
        Me.Width = 283
        Me.Height = 436

        'Update calculation buttons' color
        cmdCalculationProfiles.BackColor = Color_Calculate
        cmdCalculationEffluent.BackColor = Color_Calculate

        'Prepare profiles list that will be updated with visible x/tV profiles
        With ListView_Profiles
            .Items.Clear()
            For i = 1 To VAR_DataPoints(3).NbPoints
                .Items.Add(CStr(i))
                .Items(.Items.Count - 1).Checked = VAR_DataPoints(3).Values_SI(3, i) > 0
            Next i
        End With

        'Update the tag of this frame to 'visible'
        Navigation.Feuille_Visible(101) = True

    End Sub

    Private Sub cmdCalculation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdCalculationProfiles.Click, cmdCalculationEffluent.Click
        'Call sub for calculation of profiles and effluent

        'Check global variables
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        ' Beta is read from the text box into DISP before any calculation runs.
        Validate_Renamed()

        ' The Tag values 11 and 12 also index VAR_DataPoints in the edit handler, so a button's
        ' tag must match its data set.
        Select Case sender.Tag
            Case Is = "11" '11 => collapsed profiles
                DISP_Calculation_Collapsed_Profiles()
            Case Is = "12" '12 => effluent for G
                DISP_Calculation_Effluent_vs_xVt()
        End Select

        DISP_Moteur()
    End Sub

    Private Sub cmdEditCollapsedProfiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdEditCollapsedProfiles.Click, cmdEffluent_for_G.Click
        'Launch frmGEN_EditPoints in order to edit data points of collapsed profiles, or of effluent for graph of G
        Dim MyFrm As frmGEN_EditPoints
        Dim msg As String = ""


        'Get the value depending of the button used 
        ' 11 for collapsed profiles and 12 for effluent used for time evolution
        Indice = sender.tag
        With VAR_DataPoints(Indice)

            'Check if there is no data point available, return error
            If .NbPoints = 0 Then
                msg = "error : no point to edit, load data points first."
            Else
                'If frmGEN_EditPoints is not yet loaded
                If Not Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
                    'Set the form as initialized
                    Navigation.Flag_Initialization = True
                    'Get the adress of frmGEN_EditPoints and place it as child of MDI window
                    MyFrm = frmGEN_EditPoints
                    MyFrm.MdiParent = frmGEN_Main
                    'Display the form
                    MyFrm.Show()
                    'Initialization is passed
                    Navigation.Flag_Initialization = False


                    'If frmGEN_EditDataPoints is already loaded
                Else
                    'Find the frmGEN_EditPoints used to edit the data point "Indice"
                    For Each Forme As Form In Application.OpenForms
                        ' 18 is the Tag of frmGEN_EditPoints and matches Feuille_Visible(FORM_GEN_EDITPOINTS).
                        If Forme.Tag = "18" Then
                            'Get the adress of the form found
                            MyFrm = CType(Forme, frmGEN_EditPoints)
                            MyFrm.frmIndex = Indice
                            MyFrm.Focus()
                            Exit For
                        End If
                    Next

                End If


                'Refresh the edition form
                MyFrm.Actualise_Frames()

                'Set the data point graph visible
                MyFrm = Nothing
                VAR_DisplayGraph_EditPoints(Indice).Visible = True

                'Clear the graph that have been used to edit data points and plot new points
                GEN_Efface_GraphEditPoints()
                If VAR_DisplayGraph_EditPoints(Indice).Visible Then
                    GEN_Lance_Graph_EditPoints()
                End If
            End If

        End With

        'Set cursor default
        Cursor.Current = Cursors.Default

        'Prompt an error message if necessary
        If msg <> "" Then MsgBox(msg)

    End Sub

    Private Sub cmdValidate_Click() Handles cmdValidate.Click
        Validate_Renamed()
    End Sub

    Private Sub ListView_Profiles_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListView_Profiles.ItemCheck
        'Update the data point used for collapsed profile according to user decision 

        'Check global variables
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        'ii=1 to Pdp, iinb=index of datapoint in array
        Dim ii As Integer = e.Index + 1

        With VAR_DataPoints(3)
            'If the user check the profile
            If e.NewValue = CheckState.Checked Then
                ' 1 marks the profile as used and -1 as excluded. Load and Actualise_Frames treat
                ' any value above 0 as checked, so 0 also shows as unchecked.
                .Values_SI(3, ii) = 1
            Else
                .Values_SI(3, ii) = -1
            End If
        End With
    End Sub

    Private Sub txt_Enter() Handles txt_beta_Strati.Enter
        Dim Ctrl As Control

        'Set the text highlighted when the user enter in a text field
        Ctrl = Me.ActiveControl
        SelectAllText(Ctrl)
        Me.ActiveControl = Ctrl
    End Sub
    Private Sub txt_Validating() Handles txt_beta_Strati.Validating

        'validate and actualise frames when user click OUT of field

        'Introductive checks
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()

    End Sub
    Public Sub Actualise_Format()

        With DISP
            ' The display format of beta is kept in the text box's AccessibleDescription and
            ' copied back into DISP here.
            .beta_Strati_F = txt_beta_Strati.AccessibleDescription
        End With
    End Sub

    Public Sub Actualise_Frames()
        ' An error in one step moves on to the next, so the flag is still cleared at the end.
        On Error Resume Next
        Dim Ligne As Integer
        Dim i As Integer

        'Introductory check
        Navigation.Flag_ActualiseFrames = True

        'Update cell of beta
        With DISP
            txt_beta_Strati.Text = Format(.beta_Strati, .beta_Strati_F)
            txt_beta_Strati.AccessibleDescription = .beta_Strati_F
        End With

        'Set the list of profiles to 'true' depending on data available in PDp, iinb (iinb=index of datapoint in array)
        With ListView_Profiles
            ' The list is rebuilt only when the number of profiles changes, so check marks already
            ' set by the user stay as they are.
            If .Items.Count <> VAR_DataPoints(3).NbPoints Then
                .Items.Clear()
                For Ligne = 1 To VAR_DataPoints(3).NbPoints
                    .Items.Add(CStr(Ligne))
                    .Items(.Items.Count - 1).Checked = VAR_DataPoints(3).Values_SI(3, Ligne) > 0
                Next Ligne
            End If
        End With

        'valid checkbox of graph visible
        For Each MyChk As CheckBox In frameViewGraphs.Controls
            ' Each check box Tag (11, 13, 14) indexes VAR_DisplayGraph_XY. Controls without a
            ' numeric tag are skipped.
            If loIsNumeric(MyChk.Tag) Then
                i = CInt(MyChk.Tag)
                MyChk.Checked = VAR_DisplayGraph_XY(i).Visible
            End If
        Next


        'Frame update can now works
        Navigation.Flag_ActualiseFrames = False
    End Sub

    Public Sub Validate_Renamed()

        'Check the value of frame element

        'Dispersion numer parameters
        With DISP
            If IsNumeric(txt_beta_Strati.Text) Then .beta_Strati = CDbl(txt_beta_Strati.Text)
        End With


        'Set the validation flag
        Navigation.Modif = True

        'Actualise frames
        Actualise_Frames()

    End Sub

    Private Sub check_graph_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    check_graph_collapsed_profiles.CheckedChanged, check_graph_G_k.CheckedChanged, check_graph_profiles_from_G_k.CheckedChanged
        'If the check box change we validate that the graph will be or not plot
        'check global variable
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If TypeOf (sender) Is CheckBox Then
            'get index for title of graph
            If loIsNumeric(sender.Tag) Then

                Indice = sender.Tag
                VAR_DisplayGraph_XY(Indice).Visible = sender.Checked

                'Set the validation flag
                Navigation.Modif = True

                'run Graphs
                DISP_Lance_Graph_XY()

                'Activate current frmDISP_Stratified 
                Me.Activate()
            End If
        End If

    End Sub

End Class
