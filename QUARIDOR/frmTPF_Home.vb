' Drives the main window of the two-phase-flow module. It opens the child windows for data,
' experiment setup, Kr, Pc, simulation and optimisation, and lets the user choose the experiment
' type through four option buttons. The form and its children coordinate through shared state in
' Navigation: Flag_Initialization and Flag_ActualiseFrames make click handlers ignore events
' raised while a window is being opened or refreshed, Feuille_Visible records which windows are
' open, and Flag_KeyShift and Flag_KeyCode carry the keyboard state that KeyDown and KeyUp
' maintain. Load must build the OptionTPFExperiment array before anything indexes it.
' Actualise_Frames rebuilds the layout from TPF_Defaut.TPF_flow.ExperimentType whenever that value
' changes. Option Compare Text makes the string comparisons and Select Case matches here ignore
' case.
Option Compare Text
Imports System.Runtime.InteropServices
Friend Partial Class frmTPF_Home
		Inherits System.Windows.Forms.Form
		
#Region "ACCES API pour Calibration imprimantes"
		''' <summary>
		''' Standard GDI index values for GetDeviceCaps, selecting logical pixels per inch along the
		''' horizontal and vertical axes of a device context.
		''' </summary>
		Private Const LOGPIXELSX As Integer = 88
		Private Const LOGPIXELSY As Integer = 90

		''' <summary>
		''' These GDI entry points take the device-context handle as a 32-bit Integer. Any caller
		''' has to pass a handle that fits in that width.
		''' </summary>
		Private Declare Function GetMapMode Lib "gdi32" (ByVal hdc As Integer) As Integer
		Private Declare Function SetMapMode Lib "gdi32" (ByVal hdc As Integer, ByVal nMapMode As Integer) As Integer
		Private Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
#End Region

    ''' <summary>
    ''' With KeyPreview on, this fires for keys pressed anywhere on the form. It publishes the key
    ''' and modifier state so click handlers can detect Shift-clicks.
    ''' </summary>
    Private Sub frmTPF_Home_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier bits in KeyData sit at &H10000 (Shift), &H20000 (Ctrl) and &H40000 (Alt), so
        ' integer division by &H10000 turns them into 1, 2 and 4. For Ctrl+Shift+A, KeyData is
        ' &H30041, which gives 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Escape raises the same stop flag that closing the form raises, so a user can halt a
            ' run from the keyboard.
            Navigation.Flag_Simul_Stop = True
        End If
        ' Multiplication binds tighter than And, so the mask is 7 and keeps only the Shift, Ctrl
        ' and Alt bits. The Shift-only hot keys in cmdOptim_Click and cmdSimul_Click test for
        ' exactly 1, so Shift+Ctrl (value 3) does not trigger them.
        Navigation.Flag_KeyShift = Shift And 1 * 1 + 1 * 2 + 1 * 4 'SHIFT CTRL ALT
    End Sub

    ''' <summary>
    ''' Clears the published key state on any key release. A Shift-click hot key therefore only
    ''' works while the key is physically held.
    ''' </summary>
    Private Sub frmTPF_Home_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = System.Windows.Forms.Keys.None
        Navigation.Flag_KeyShift = 0
    End Sub

    Public Sub frmTPF_Home_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------------------------
        KeyPreview = True 'return the key to the form
        '--------------------------------------------------------------------------------------
        'INITIALISATION DES TABLEAUX DES CONTROLES CONTAINER
        Dim i As Short
        Dim Controls_array() As Object
        ' Gathers the option buttons whose names carry the _OptionTPFExperiment_ prefix. Later
        ' code treats entry n and the control _OptionTPFExperiment_n as the same button, so this
        ' array must keep that index order.
        Controls_array = GEN_Fonctions.InitArray(Me, "_OptionTPFExperiment_", Nothing)
        ReDim OptionTPFExperiment(Controls_array.Length - 1)
        Array.Copy(Controls_array, OptionTPFExperiment, OptionTPFExperiment.Length)

        'INDEXATION DES LABELS DES OPTIONBUTTON
        If Company.LicenseType = "free" Then
            ' Under a free licence, reporting, optimisation and the "Other" experiment type are
            ' unavailable. Option 3 is also unchecked so it cannot stay selected while disabled.
            cmdReport.Enabled = False
            cmdOptim.Enabled = False
            _OptionTPFExperiment_3.Enabled = False
            _OptionTPFExperiment_3.Checked = False
        End If

        ' Restores the last saved position from the registry, defaulting to 0 when nothing is
        ' saved. The fixed size set next is only a starting value, because Actualise_Frames
        ' recomputes Height from the frames.
        Left = GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_HomeLeft", 0)
        Top = GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_HomeTop", 0)
        Width = 192
        Height = 592
        ' Pulls a saved position back to 0 when the window would extend past the main area. For
        ' example, Top 500 with Height 592 against a Main_Height of 1000 gives 1092, so Top
        ' becomes 0.
        If Top + Height > GEN_Defaut.GEN_Info.Main_Height Then
            Top = 0
        End If
        If Left + Width > GEN_Defaut.GEN_Info.Main_Width Then
            Left = 0
        End If



        BackColor = Color_Home
        ' Recolours only group boxes that are direct children of the form, and radio buttons
        ' directly inside them. Controls nested deeper keep their own colours.
        For Each Ctrl As Control In Me.Controls
            If TypeOf Ctrl Is System.Windows.Forms.GroupBox Then
                Ctrl.BackColor = Color_Home
                For Each SCtrl As Control In Ctrl.Controls
                    If TypeOf SCtrl Is System.Windows.Forms.RadioButton Then
                        SCtrl.ForeColor = Color.White
                        SCtrl.BackColor = Color_Home
                    End If
                Next
            End If
        Next
        '-------------------------------------------------------------------------------
        UpdateFrameFont(Me)
        '------------------------------------------------------------
        cmdDataPoints.BackColor = Color_Data
        cmdSimul.BackColor = Color_Simul
        cmdOptim.BackColor = Color_Optim
        '-------------------------------------------------------------------------------
        Select Case GEN_Defaut.GEN_Info.SousCategorie
            ' KrPcCentri leaves only the centrifuge option (index 2) usable and disables the
            ' simulation, optimisation, Kr and Pc buttons. TPF_Centri disables the same options
            ' but keeps those buttons.
            Case "KrPcCentri"
                cmdSimul.Enabled = False
                cmdOptim.Enabled = False
                cmdKr.Enabled = False
                cmdPc.Enabled = False
                OptionTPFExperiment(0).Enabled = False
                OptionTPFExperiment(1).Enabled = False
                OptionTPFExperiment(3).Enabled = False
            Case "TPF_Centri"
                OptionTPFExperiment(0).Enabled = False
                OptionTPFExperiment(1).Enabled = False
                OptionTPFExperiment(3).Enabled = False
        End Select
        '-------------------------------------------------------------------------------
        If GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow EOR" Then
            Text = "TPF with EOR - Main Window"
        End If

        If GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow EOR" Then
            ' InStr returns 0 when the module list lacks "EOR". The EOR variant then shows the
            ' logo from frmCLIENT_gestion instead of the licensee's logo.
            Select Case InStr(Company.Modules, "EOR")
                Case 0
                    PictureLogo_Licenced_Client.Image = frmCLIENT_gestion.PictureLogo_Licenced_TALRIVIK.Image
                    PictureLogo_Licenced_Client.SizeMode = PictureBoxSizeMode.StretchImage
                Case Else
                    PictureLogo_Licenced_Client.Image = Company.Logo_Licenced.Image
                    PictureLogo_Licenced_Client.SizeMode = PictureBoxSizeMode.StretchImage
            End Select
        Else
            PictureLogo_Licenced_Client.Image = Company.Logo_Licenced.Image
            PictureLogo_Licenced_Client.SizeMode = PictureBoxSizeMode.StretchImage
        End If

        ' Registers this form as open. Other handlers consult these Feuille_Visible flags to
        ' decide whether a window is shown.
        Navigation.Feuille_Visible(FORM_TPF_HOME) = True
    End Sub

    Private Sub frmTPF_Home_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged, so this handler never blocks closing. It only
        ' reacts to a Windows shutdown.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        Select Case UnloadMode
            Case System.Windows.Forms.CloseReason.WindowsShutDown 'X
                ' DoEvents on both sides of raising the stop flag lets pending messages run first
                ' and then lets work that reacts to the flag see it before the session ends.
                System.Windows.Forms.Application.DoEvents()
                Navigation.Flag_Simul_Stop = True
                System.Windows.Forms.Application.DoEvents()
        End Select

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub frmTPF_Home_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Navigation.Flag_Simul_Stop = True
        System.Windows.Forms.Application.DoEvents()
        ' Saves the position only for a normal window. A minimized or maximized window reports
        ' Left and Top values that would restore the form off-screen or in the wrong place.
        If WindowState <> FormWindowState.Minimized And WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_HomeLeft", CStr(Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_HomeTop", CStr(Top))
        End If
        ' Clears the open-window flag so other windows stop treating this form as shown.
        Navigation.Feuille_Visible(FORM_TPF_HOME) = False
    End Sub

    '*****************************************************************************************
    '*****************************************************************************************
    Private Sub cmd_KrCentri_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_KrCentri.Click
        ' Every button handler starts with this pair of guards. While another window is being
        ' opened, or Actualise_Frames is rewriting controls, clicks are ignored so a window is not
        ' re-entered mid-setup.
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        ' Flag_Initialization stays raised through Show, Actualise_Frames and Activate. Events
        ' those calls raise in any window that checks the flag are then ignored until setup is
        ' finished.
        Navigation.Flag_Initialization = True
        frmCentri_Kr_Home.Show()
        frmCentri_Kr_Home.Actualise_Frames()
        frmCentri_Kr_Home.Activate()
        Navigation.Flag_Initialization = False
    End Sub
    Private Sub cmd_PcCentri_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_PcCentri.Click
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        Navigation.Flag_Initialization = True
        frmCentri_Pc_Home.Show()
        frmCentri_Pc_Home.Actualise_Frames()
        frmCentri_Pc_Home.Activate()
        Navigation.Flag_Initialization = False
    End Sub

    '*****************************************************************************************
    '*****************************************************************************************
    Private Sub cmdAnalytical_RelPerm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnalytical_RelPerm.Click
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        Dim SaveIndice As Integer

        ' Indice is shared with other code. Its value is saved here and restored at the end, so
        ' the graph slot chosen below does not outlast this handler.
        SaveIndice = Indice

        ' Marks the data as modified and the simulation as out of date before the analytical
        ' window reads it.
        Validate_New() 'vérification des données, renommage... comme le declenchemnt automatique du Validate...
        'TRAITEMENT DE LA FENETRE RELPERM
        Select Case TPF_Defaut.TPF_flow.ExperimentType
            Case "KrUSS"
                '------------------------------------------------------------
                RelPerm.Type = "JBN"
                Navigation.Flag_Initialization = True
                frmRELPERM_KrUSS_JBN.Show()
                ' In both branches the flag drops after Show and before Actualise_Frames, so only
                ' events raised while the window loads are suppressed.
                Navigation.Flag_Initialization = False
                frmRELPERM_KrUSS_JBN.Actualise_Frames()
                frmRELPERM_KrUSS_JBN.Activate()
                '------------------------------------------------------------
            Case "KrSS"
                '------------------------------------------------------------
                RelPerm.Type = "KrSS_Analytical"
                Navigation.Flag_Initialization = True
                frmRELPERM_KrSS_Analytical.Show()
                Navigation.Flag_Initialization = False
                frmRELPERM_KrSS_Analytical.Actualise_Frames()
                frmRELPERM_KrSS_Analytical.Activate()
                '------------------------------------------------------------
        End Select
        '------------------------------------------------------------------------
        Indice = 4
        ' Graph slot 4 receives a default DataPoints_CodeLP of 2 only when the code is still 0. A
        ' value the user has already chosen is kept.
        With VAR_DisplayGraph_XY(Indice)
            If .DataPoints_CodeLP = 0 Then
                .DataPoints_CodeLP = 2
            End If
        End With
        'APPEL DU GRAPHE Kr
        TPF_Lance_Graph_XY()
        Actualise_Frames()
        '-------------------------------------------------------------------------------

        Indice = SaveIndice
    End Sub
    '*****************************************************************************************
    Private Sub cmdDatapoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDataPoints.Click
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        '------------------------------------------------------------------
        Navigation.Flag_Initialization = True
        frmTPF_DataPoints.Show()
        ' Indice is set to slot 0 after the data-points window is shown but before it refreshes,
        ' so its refresh works on slot 0.
        Indice = 0
        frmTPF_DataPoints.Actualise_Frames()
        frmTPF_DataPoints.Activate()
        Navigation.Flag_Initialization = False

    End Sub
    '*****************************************************************************************
    Private Sub cmdExper_BlocTimes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExper_BlocTimes.Click
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        ' Block times depend on the experiment type, so this window refuses to open until a type
        ' has been chosen. The message points the user to the window where that is done.
        If TPF_Defaut.TPF_flow.ExperimentType = vbNullString Then
            MsgBox("error: you must define the type of experiment in window: displacement")
            Exit Sub
        End If
        '---------------------------------------------------------------------------
        Navigation.Flag_Initialization = True
        frmTPF_Exper_BlocTimes.Show()
        frmTPF_Exper_BlocTimes.Actualise_Frames()
        frmTPF_Exper_BlocTimes.Activate()
        Navigation.Flag_Initialization = False
    End Sub
    Private Sub cmdExper_Type_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExper_type.Click
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        '------------------------------------------------------------------------
        'TRAITEMENT DU DISPLACEMENT
        Navigation.Flag_Initialization = True
        frmTPF_Exper_Type.Show()
        frmTPF_Exper_Type.Actualise_Frames()
        frmTPF_Exper_Type.Activate()
        Navigation.Flag_Initialization = False
    End Sub
    '*****************************************************************************************
    Private Sub cmdInfos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInfos.Click
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        '------------------------------------------------------------------------
        Navigation.Flag_Initialization = True
        frmGEN_Infos.Show()
        frmGEN_Infos.Actualise_Frames()
        frmGEN_Infos.Activate()
        Navigation.Flag_Initialization = False
    End Sub
    '*****************************************************************************************
    Private Sub cmdKr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKr.Click
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        ' The Kr window and the optimisation window exclude each other. cmdOptim_Click makes the
        ' matching check for Kr and Pc.
        If [Navigation].Feuille_Visible(FORM_TPF_OPTIM_HOME) = True Then
            MsgBox("Please close Optimization window before modifying Kr.")
            Exit Sub
        End If

        '===========================================================================
        '----------------------1ere etape: initialisation ------------------------
        Indice = 4
        '===========================================================================
        '-------------------2eme etape: affichage de la nouvelle fenetre-------------
        Navigation.Flag_Initialization = True
        frmTPF_Kr_Home.Show()
        '--------------------------------------------------------------------------
        frmTPF_Kr_Home.Actualise_Frames()
        frmTPF_Kr_Home.Activate()
        Navigation.Flag_Initialization = False
    End Sub
    Private Sub cmdOptim_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOptim.Click
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        ' A second click on an open optimisation window only brings it forward instead of starting
        ' another run.
        If [Navigation].Feuille_Visible(FORM_TPF_OPTIM_HOME) = True Then
            frmTPF_Optim_Home.BringToFront()
            Exit Sub
        End If
        If [Navigation].Feuille_Visible(FORM_TPF_KR_HOME) = True Then
            MsgBox("Please close Kr window before starting Optimization.")
            Exit Sub
        End If
        If [Navigation].Feuille_Visible(FORM_TPF_PC_HOME) = True Then
            MsgBox("Please close Pc window before starting Optimization.")
            Exit Sub
        End If
        '-------------------2eme etape: affichage de la nouvelle fenetre-------------
        Navigation.Flag_Optim = True
        Navigation.Flag_Initialization = True
        frmTPF_Optim_Home.Show()
        '--------------------------------------------------------------------------
        Navigation.Flag_Initialization = False
        frmTPF_Optim_Home.Optim_Home() 'SIMUL

        If [Navigation].Feuille_Visible(FORM_TPF_OPTIM_HOME) Then
            frmTPF_Optim_Home.Activate()
        Else
            Navigation.Flag_Optim = False
        End If
        '=========================================================================
        '----------------------4eme etape: SHIFT hot keys-------------------------
        '=========================================================================
        If [Navigation].Flag_KeyShift = 1 Then
            'PARAMETRES
            Navigation.Flag_Initialization = True
            frmTPF_Optim_Param.Show()
            frmTPF_Optim_Param.Actualise_Frames()
            [Navigation].Flag_KeyShift = 0
            Navigation.Flag_Initialization = False
        End If

        ' Brings the optimisation window to the front after the optional parameter window may have
        ' covered it.
        frmTPF_Optim_Home.BringToFront()
    End Sub
    '*****************************************************************************************
    Private Sub cmdPc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPc.Click
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        If [Navigation].Feuille_Visible(FORM_TPF_OPTIM_HOME) = True Then
            MsgBox("Please close Optimization window before modifying Pc.")
            Exit Sub
        End If

        '===========================================================================
        '----------------------1ere etape: initialisation ------------------------
        Indice = 1
        '===========================================================================
        '-------------------2eme etape: affichage de la nouvelle fenetre-------------
        Navigation.Flag_Initialization = True
        frmTPF_Pc_Home.Show()
        '--------------------------------------------------------------------------
        frmTPF_Pc_Home.Actualise_Frames()
        frmTPF_Pc_Home.Activate()
        Navigation.Flag_Initialization = False
    End Sub
    '*****************************************************************************************
    Private Sub cmdReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReport.Click
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        ' The report dialog is handed a string that starts as "Save".
        Dim Path_File As String = "Save"
        DialogAscii(Path_File)
    End Sub
    '*****************************************************************************************
    Private Sub cmdSampleFluids_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSampleFluids.Click
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        '------------------------------------------------------------------------
        Navigation.Flag_Initialization = True
        frmTPF_SampleFluids.Show()
        frmTPF_SampleFluids.Actualise_Frames()
        frmTPF_SampleFluids.Activate()
        Navigation.Flag_Initialization = False
    End Sub
    '*****************************************************************************************
    Private Sub cmdSimul_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSimul.Click
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        Navigation.Flag_Initialization = True
        frmTPF_Simulation.Show()
        frmTPF_Simulation.Actualise_Frames()
        frmTPF_Simulation.Activate()
        Navigation.Flag_Initialization = False
        '=========================================================================
        '----------------------4eme etape: SHIFT hot keys-------------------------
        '=========================================================================
        If [Navigation].Flag_KeyShift = 1 Then
            'PARAMETRES
            Navigation.Flag_Initialization = True
            frmTPF_Numerical_Expert.Show()
            frmTPF_Numerical_Expert.Actualise_Frames()

            [Navigation].Flag_KeyShift = 0
            Navigation.Flag_Initialization = False
        End If
        '=================================================================

    End Sub

    '*****************************************************************************************
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        ' Marks the data modified and re-runs the layout for the current experiment type.
        Validate_Renamed()
    End Sub
    '*****************************************************************************************
    Private Sub OptionTPFExperiment_MouseClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionTPFExperiment_0.MouseClick, _OptionTPFExperiment_1.MouseClick, _OptionTPFExperiment_2.MouseClick, _OptionTPFExperiment_3.MouseClick
        '-------------------------------------------------------------------------------
        ': description: modifie le type d'essai realisé type=0 à 3
        '   ou le type d'analyse Kr type=4 à 8 utilies pour Choper
        '   les donnees initiales pour les courbes Kr, Pc...
        '
        '- 21 Nov. 00
        '-------------------------------------------------------------------------------

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        If Navigation.Flag_Initialization = True Then
            Exit Sub
        End If

        Dim Visible_ExperimentFrame As Boolean
        '-------------------------------------------------------------------------------
        'EFFACE LES FENETRES EVENTUELLES
        '-------------------------------------------------------------------------------
        Visible_ExperimentFrame = [Navigation].Feuille_Visible(FORM_TPF_Exper_Type)
        [Navigation].Feuille_Visible(FORM_TPF_Exper_Type) = False
        GEN_Efface_Feuilles()
        TPF_Efface_Feuilles()
        RelPerm_Efface_Feuilles()
        Centri_Efface_Feuilles()
        [Navigation].Feuille_Visible(FORM_TPF_Exper_Type) = Visible_ExperimentFrame

        '-------------------------------------------------------------------------------
        'OPTIONBUTTON TYPE D'ESSAI
        '-------------------------------------------------------------------------------
        If _OptionTPFExperiment_0.Checked = True Then
            ' Each standard option maps to its fixed type name. Centrifuge is stored as lower-case
            ' "centri", which Actualise_Frames still matches as "Centri" under Option Compare
            ' Text.
            TPF_Defaut.TPF_flow.ExperimentType = "KrUSS"
        End If
        If _OptionTPFExperiment_1.Checked = True Then
            TPF_Defaut.TPF_flow.ExperimentType = "KrSS"
        End If
        If _OptionTPFExperiment_2.Checked = True Then
            TPF_Defaut.TPF_flow.ExperimentType = "centri"
        End If
        If _OptionTPFExperiment_3.Checked = True Then
            ' "Other" only replaces a standard type, so KrSS becomes "customized". A custom name
            ' already in place, such as one containing "_Pos", is kept so its detailed label
            ' survives.
            Select Case TPF_Defaut.TPF_flow.ExperimentType
                Case "KrUSS", "KrSS", "centri"
                    TPF_Defaut.TPF_flow.ExperimentType = "customized"
                Case Else
                    'do nothing
            End Select
        End If
        '-------------------------------------------------------------------------------
        Actualise_Frames()
        '-------------------------------------------------------------------------------
        If [Navigation].Feuille_Visible(FORM_TPF_Exper_Type) = True Then
            frmTPF_Exper_Type.Actualise_Frames()
        End If
        If [Navigation].Feuille_Visible(FORM_TPF_Exper_BlocTimes) = True Then
            frmTPF_Exper_BlocTimes.Actualise_Frames()
        End If
    End Sub

    '*****************************************************************************************
    Public Sub Actualise_Format()
        '-------------------------------------------------------------------------------
        ': description: actualisation automatique de la visibilite des
        '   boutons
        '
        '- 29 Nov. 00
        '-------------------------------------------------------------------------------
    End Sub
    '*****************************************************************************************
    Public Sub Actualise_Frames()
        '-------------------------------------------------------------------------------
        ': description: actualisation automatique de la visibilite des boutons, frames ou formes
        '
        '- 29 Nov. 00
        '- 15 mar. 02
        '-------------------------------------------------------------------------------
        Dim Top_Valeur As Single
        Dim ExperimentType As String

        ' Raised for the whole refresh because setting Checked on the option buttons below can
        ' raise click events. Every handler here exits while the flag is up.
        Navigation.Flag_ActualiseFrames = True
        '-------------------------------------------------------------------------------
        'CalCulation
        'analytical_RelPerm=============================================================================================================================================
        cmdAnalytical_RelPerm.Visible = False
        cmd_KrCentri.Visible = False
        cmd_PcCentri.Visible = False
        OptionTPFExperiment(3).Text = "Other"

        Select Case TPF_Defaut.TPF_flow.ExperimentType
            Case "KrUSS"
                With cmdAnalytical_RelPerm
                    .Visible = True
                    .Text = "analytical JBN"
                    ' Top_Valeur marks where the simulation button goes: 8 pixels under the bottom
                    ' of the button just revealed. With Top 20 and Height 25, it is 53.
                    Top_Valeur = .Top + .Height + 8
                End With
                ' Switching to KrUSS closes the steady-state analytical window if it is open. The
                ' KrSS branch closes the JBN window the same way, so only the matching analytical
                ' window stays open.
                If [Navigation].Feuille_Visible(FORM_RELPERM_KRSS_ANALYTICAL) Then
                    frmRELPERM_KrSS_Analytical.Close()
                    [Navigation].Feuille_Visible(FORM_RELPERM_KRSS_ANALYTICAL) = False
                End If
                OptionTPFExperiment(0).Checked = True
            Case "KrSS"
                With cmdAnalytical_RelPerm
                    .Visible = True
                    .Text = "analytical steady-state"
                    Top_Valeur = .Top + .Height + 8
                End With
                If [Navigation].Feuille_Visible(FORM_RELPERM_KRUSS_JBN) Then
                    frmRELPERM_KrUSS_JBN.Close()
                    [Navigation].Feuille_Visible(FORM_RELPERM_KRUSS_JBN) = False
                End If
                OptionTPFExperiment(1).Checked = True
            Case "Centri"
                With cmd_KrCentri
                    .Visible = True
                    Top_Valeur = .Top + .Height + 8
                End With
                ' Turns a missing licence type into an empty string before it is compared with
                ' "free".
                If IsNothing(Company.LicenseType) Then
                    Company.LicenseType = ""
                End If
                cmd_PcCentri.Visible = True
                If Company.LicenseType = "free" Then
                    cmd_PcCentri.Enabled = False
                Else
                    cmd_PcCentri.Enabled = True
                End If
                OptionTPFExperiment(2).Checked = True
            Case Else
                ' No type-specific button is shown for other types, so the simulation button goes
                ' to the fixed position 20.
                Top_Valeur = 20
                OptionTPFExperiment(3).Checked = True
                ' "_Pos" is tested first, so a name containing both markers is labelled "SDM
                ' Pc>0". A name with neither, such as "customized", is shown as it is, giving
                ' "Other: customized".
                Select Case InStr(TPF_Defaut.TPF_flow.ExperimentType, "_Pos")
                    Case 0
                        Select Case InStr(TPF_Defaut.TPF_flow.ExperimentType, "_Neg")
                            Case 0
                                ExperimentType = TPF_Defaut.TPF_flow.ExperimentType
                            Case Else
                                ExperimentType = "SDM Pc<0"
                        End Select
                    Case Else
                        ExperimentType = "SDM Pc>0"
                End Select
                OptionTPFExperiment(3).Text = "Other: " & ExperimentType
        End Select

        ' These module restrictions apply only when the licence lacks "Core Analysis". TPF_Centri
        ' takes priority over KrPcCentri. They are re-applied on every refresh, unlike the
        ' SousCategorie rules in Load.
        If Not (InStr(Company.Modules, "Core Analysis") > 0) Then
            If InStr(Company.Modules, "TPF_Centri") > 0 Then
                OptionTPFExperiment(0).Enabled = False
                OptionTPFExperiment(1).Enabled = False
                OptionTPFExperiment(3).Enabled = False
            Else
                If InStr(Company.Modules, "KrPcCentri") > 0 Then
                    cmdSimul.Enabled = False
                    cmdOptim.Enabled = False
                    cmdKr.Enabled = False
                    cmdPc.Enabled = False
                    OptionTPFExperiment(0).Enabled = False
                    OptionTPFExperiment(1).Enabled = False
                    OptionTPFExperiment(3).Enabled = False
                End If
            End If
        End If
        '-------------------------------------------------------------------------------
        'simulation=========================================================================================================================================
        cmdSimul.Top = CInt(Top_Valeur)

        'optimsiation=============================================================================================================================================
        cmdOptim.Top = cmdSimul.Top + cmdSimul.Height + 8
        FrameCalculation.Height = cmdOptim.Top + cmdOptim.Height + 8

        'frame report
        '-------------------------------------------------------------------------------
        frameReport.Top = FrameCalculation.Top + FrameCalculation.Height + 8
        Height = frameReport.Top + frameReport.Height + 8 * 5

        ' Lowers the guard only at the end, so the Checked changes made above never reach the
        ' click handlers.
        Navigation.Flag_ActualiseFrames = False
    End Sub
    '*****************************************************************************************
    Public Sub Validate_Renamed()
        Dim FindName As Boolean = False
        '-------------------------------------------------------------------------------
        ': description: validation du contenu de l'objet
        ': entree: indice: numero du contenu
        ': sortie: [True] actualisation des data sous le claque
        '- 23 Jan. 97
        '- 4 Apr. 97
        '-------------------------------------------------------------------------------

        Navigation.Modif = True
        Actualise_Format()
        Actualise_Frames()

    End Sub
    '*****************************************************************************************
    Private Sub Validate_New()
        Dim FindName As Boolean = False
        '-------------------------------------------------------------------------------
        ': description: validation du contenu de l'objet
        ': entree: indice: numero du contenu
        ': sortie: [True] actualisation des data sous le claque
        '- 23 Jan. 97
        '- 4 Apr. 97
        '-------------------------------------------------------------------------------

        Navigation.Modif = True
        Navigation.Moteur = False
        TPF_Simul.Modif = True

    End Sub

End Class
