' Manages a spline fit over several time blocks for one data series. A one-column grid lists each
' block's end time, and the spline settings are edited either for all blocks at once or for one
' chosen block. A separate splines form serves only as the settings panel: Actualise_Frames pushes
' a block's stored settings into VAR_splinesfit and that form, and Validate_Renamed reads them
' back into VAR_splines_Multi(series, block). CYD_Calculate first fits a straight line over the
' whole range to get the Y values at the block boundaries. It then fits each block on its own in
' slot 62 and finally runs the global engine. The shared global Indice must point at this form's
' series (frmIndex) while these routines run, so every routine that borrows it saves and restores
' it.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmGEN_Fit_Splines_Multi
	Inherits System.Windows.Forms.Form
	'TERMINÉ
    '=================================================================

    Dim frmIndex As Integer 'indice de portage du frmVAR_Graph_EditPoints associé à la feuille

    'COMMON FEUILLE "splines"
    '-------------------------------
    Dim I_Block As Integer
    ''' <summary>
    ''' I_Row is the 0-based grid row that was current at the last refresh, used in global mode;
    ''' I_Block above is the 1-based selected block, where 0 means no block is chosen.
    ''' </summary>
    Dim I_Row As Integer
    ''' <summary>
    ''' Chart bands that highlight the selected blocks; they are removed and rebuilt on every
    ''' refresh.
    ''' </summary>
    Dim ColorBands() As Steema.TeeChart.Tools.ColorBand
    ''' <summary>
    ''' Number format for the time column; it is set to "0.00" whenever it is empty at refresh.
    ''' </summary>
    Dim Format_Tps As String
    '================================================================================================================================================================

    '================================================================================================================================================================
    '   ---------------------------------------------------------------------------------------------------------
    '   BLOC LIE AU FORMFIT
    '   ---------------------------------------------------------------------------------------------------------

    Private Sub frmGEN_Fit_Splines_Multi_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.GotFocus, MyBase.Activated
        ' Indice is the global series index read by the shared fit routines, so it is put back to
        ' this form's series whenever the form regains focus.
        Indice = frmIndex
    End Sub

    Private Sub frmGEN_Fit_Splines_Multi_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The modifier flags sit above bit 16 of KeyData (Shift &H10000, Control &H20000, Alt
        ' &H40000), so integer division gives 1, 2 or 4 combined; for example Ctrl+S gives &H20053
        ' \ &H10000 = 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        ' And 7 keeps only the Shift, Control and Alt bits.
        Navigation.Flag_KeyShift = Shift And 7
    End Sub

    Private Sub frmGEN_Fit_Splines_Multi_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Releasing any key clears both flags, so they only hold a value while a key is down.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmGEN_Fit_Splines_Multi_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Cont As Control
        Dim Cont2 As Control

        ' KeyPreview lets the form's KeyDown and KeyUp handlers see keys before the focused
        ' control does.
        KeyPreview = True

        'taille et positionnement de la fenêtre
        Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "var_splines_MultiLeft", CStr(461))))
        ' The bounds are restored from the registry settings written in FormClosed, with defaults
        ' of 461, 0, 200 and 196.
        Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "var_splines_MultiTop", CStr(0))))
        Width = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "var_splines_MultiWidth", CStr(200))))
        Height = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "var_splines_MultiHeight", CStr(196))))

        ' If the saved position would put the window past the main area, it is pulled back to a
        ' fixed spot.
        If (Top + 166) > GEN_Info.Main_Height Then Top = 20
        If (Left + 66) > GEN_Info.Main_Width Then Left = 66

        ' A height below 196 is raised to 196.
        If Height < 196 Then Height = 196

        ' The current global index is captured once at load, which ties this form to one series
        ' for its whole life.
        frmIndex = Indice

        BackColor = Color_EditFit

        ' Only GroupBoxes placed directly on the form, and their direct RadioButton or CheckBox
        ' children, are recoloured; controls nested deeper keep their colour.
        For Each Cont In Controls
            If TypeOf Cont Is GroupBox Then
                Cont.BackColor = Me.BackColor
                For Each Cont2 In Cont.Controls
                    If TypeOf Cont2 Is RadioButton Or TypeOf Cont2 Is CheckBox Then
                        Cont2.BackColor = Me.BackColor
                    End If
                Next
            End If
        Next Cont
        cmdCalculate.BackColor = Color_Calculate

        UpdateFrameFont(Me)

        'Param TABLE
        'number of columns
        With flextable
            ' The single column holds the end time of each block, one row per block.
            .ColumnCount = 1
            .Columns(0).Width = 70
        End With
        '===============

        'CAPTION et TITRE FeuilleSup
        Text = "Splines Multi-Step: " & VAR_InfoProperties(frmIndex).Name

        '0920 feuille support 'splines'
        'elle ne servira que pour le cacul d'initialisation
        '======================================================
        GEN_LanceFeuille_Splines()
        ' The splines form is opened first and then stripped down to a settings panel: its own
        ' Calculate button and tables frame are hidden, and its height shrinks by the height of
        ' that frame.
        With frmGEN_Fit_Splines
            .cmdCalculate.Visible = False
            .cmdCalculate.Enabled = False
            .lblTitle.Text = "Splines Multi-step"
            .lblTitle.Width = 200
            .lblTitle.Height = 30
            .lblTitle.Left = 8
            .lblTitle.Top = 8
            .frameTables.Visible = False
            .Height = .Height - .frameTables.Height
            .Text = "Splines Multi-Step Settings"
        End With
        'splines==============================================

        'feuille appelante
        Navigation.Feuille_Visible(FORM_GEN_FIT_SPLINES_MULTI) = True 'indique si la feuille est visible au sein de l'application

        ' Sorting is turned off so that row index + 1 always equals the block number used to index
        ' VAR_splines_Multi.
        For Each uneColumn As DataGridViewColumn In flextable.Columns
            uneColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub

    ''' <summary>
    ''' Bounds are saved only in the normal window state, so a minimized or maximized size is never
    ''' stored as the normal one. Closing this form also closes the splines settings form if it is
    ''' still visible.
    ''' </summary>
    Private Sub frmGEN_Fit_Splines_Multi_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'A la fermeture de la fenêtre
        If Not (Me.WindowState = System.Windows.Forms.FormWindowState.Minimized) _
                And Not (Me.WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "var_splines_MultiLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "var_splines_MultiTop", CStr(Me.Top))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "var_splines_MultiWidth", CStr(Me.Width))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "var_splines_MultiHeight", CStr(Me.Height))
        End If


        'feuille appelante
        Navigation.Feuille_Visible(FORM_GEN_FIT_SPLINES_MULTI) = False 'indique si la feuille est visible au sein de l'application
        If VAR_DisplayGraph_EditPoints(frmIndex).Visible Then
        End If

        'fermeture de la feuille de support plus tard...
        If Navigation.Feuille_Visible(FORM_GEN_FIT_SPLINES) Then frmGEN_Fit_Splines.Close()

    End Sub
    '   ---------------------------------------------------------------------------------------------------------
    '   FIN BLOC LIE AU FORMFIT
    '   ---------------------------------------------------------------------------------------------------------
    '================================================================================================================================================================

    '================================================================================================================================================================
    '   ---------------------------------------------------------------------------------------------------------
    '   BLOC LIE AUX ACTIONS DANS LA FENETRE
    '   ---------------------------------------------------------------------------------------------------------
    Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
        ' Actualise_Frames raises this flag while it changes controls, so clicks and events
        ' arriving during a refresh are ignored.
        If Navigation.Flag_ActualiseFrames Then Exit Sub 'optionlabor est mise en visible = true par actualise frame
        'valider ce qui est actuellement affiché dans les controles
        Call Validate_Renamed()
        'Calcul sur toute la courbe
        Call CYD_Calculate()
    End Sub

    ''' <summary>
    ''' In block mode a new selection first saves the settings of the block that was selected (none
    ''' when I_Block is 0) and then loads the newly selected block into the settings form.
    ''' </summary>
    Private Sub flexTable_SelChange(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles flextable.SelectionChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub 'optionlabor est mise en visible = true par actualise frame
        ' While the flag is raised elsewhere, for example around opening table forms, selection
        ' changes do not trigger a save or a reload.
        If Navigation.Flag_Initialization Then Exit Sub

        If OptionBlockSettings.Checked Then
            With flextable
                If I_Block <> 0 Then
                    Call Validate_Renamed()
                End If
                ' Rows are 0-based and blocks are 1-based, so row 2 selects block 3.
                I_Block = .CurrentRow.Index + 1
            End With
            Call Actualise_Frames()
        End If
    End Sub

    Private Sub flextable_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles flextable.ColumnHeaderMouseClick
        Dim senderGrid As DataGridView = CType(sender, DataGridView)
        senderGrid.ClearSelection()
        ' A header click switches the grid to column selection, so the whole column gets
        ' highlighted.
        senderGrid.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        senderGrid.Columns(e.ColumnIndex).Selected = True
    End Sub

    Private Sub flextable_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles flextable.RowHeaderMouseClick
        ' Right clicks leave the selection as it is.
        If e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub

        Dim senderGrid As DataGridView = CType(sender, DataGridView)
        senderGrid.ClearSelection()
        ' A row-header click switches to row selection and selects only that row.
        senderGrid.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        senderGrid.Rows(e.RowIndex).Selected = True
    End Sub
    Private Sub flextable_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles flextable.MouseClick
        GEN_PassRowHeaderClick(sender, e, AddressOf flextable_RowHeaderMouseClick)
    End Sub
    '   ---------------------------------------------------------------------------------------------------------
    '   FIN BLOC LIE AUX ACTIONS DANS LA FENETRE
    '   ---------------------------------------------------------------------------------------------------------
    '================================================================================================================================================================

    '================================================================================================================================================================
    '   ---------------------------------------------------------------------------------------------------------
    '   BLOC LIE AUX OPTIONS ONGLET DE CHOIX D'ACTION
    '   ---------------------------------------------------------------------------------------------------------
    Private Sub OptionBlockSettings_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionBlockSettings.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub 'optionlabor est mise en visible = true par actualise frame
        If Navigation.Flag_Initialization Then Exit Sub

        ' CheckedChanged also fires on the radio button that loses its check, so only the one that
        ' became checked triggers a refresh.
        If eventSender.Checked Then
            Call Actualise_Frames()
        End If
    End Sub

    Private Sub OptionGlobalSettings_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionGlobalSettings.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub 'optionlabor est mise en visible = true par actualise frame
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            ' Global mode clears the selected block, so block-mode saving does nothing until a row
            ' is picked again.
            I_Block = 0
            Call Actualise_Frames()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid headers and cell colours. The cell colours are what Actualise_Frames later
    ''' reads to decide which blocks get a chart band: every row is blue in global mode, and only
    ''' row I_Block - 1 is blue in block mode.
    ''' </summary>
    Public Sub Actualise_Empty_Table()
        Dim I As Integer

        With flextable
            ' The current row is recorded before the selection is cleared, because global mode in
            ' Actualise_Frames reads its settings from block I_Row + 1.
            I_Row = .CurrentRow.Index
            .ClearSelection()
            For I = 0 To .Columns.Count - 1
                .Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                If I = 0 Then
                    .Columns(I).HeaderCell.Value = "t"
                    .Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                End If
            Next I
            .ForeColor = Color.Black
            .TopLeftHeaderCell.Value = "\"
            For I = 0 To .Rows.Count - 1
                .Rows(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                ' Row headers number the blocks from 1.
                .Rows(I).HeaderCell.Value = CStr(I + 1)
                If OptionGlobalSettings.Checked Then
                    .Item(0, I).Style.BackColor = Color.LightBlue
                    .Item(0, I).Style.ForeColor = Color.White
                ElseIf OptionBlockSettings.Checked Then
                    ' With I_Block = 0, no row matches I_Block - 1 = -1, so every row stays white
                    ' and no band is drawn.
                    If I <> I_Block - 1 Then
                        .Item(0, I).Style.BackColor = Color.White
                        .Item(0, I).Style.ForeColor = Color.Black
                    Else
                        .Item(0, I).Style.BackColor = Color.LightBlue
                        .Item(0, I).Style.ForeColor = Color.White
                    End If
                End If
            Next I
            .Update()
        End With
    End Sub

    Public Sub Actualise_Format_Grid()
        Dim Valeur As String
        Dim BoxMessage, Titre As String
        ' Errors are skipped so that the grid is refreshed even after a failed prompt.
        On Error Resume Next
        Valeur = Format_Tps

        '==============================================================================
        BoxMessage = " ex: 0.000 or 0.00E+00"
        Titre = "format for numbers?"
        ' InputBox returns an empty string when cancelled, and Actualise_Frames then turns it back
        ' into "0.00".
        Valeur = InputBox(BoxMessage, Titre, Valeur)
        Format_Tps = Valeur

        Call Actualise_Frames()
    End Sub

    ''' <summary>
    ''' Fills the block-time grid, loads the current block's (or, in global mode, the current row's)
    ''' settings into the settings form and redraws the yellow chart bands for the highlighted
    ''' blocks. It also marks the series as multi-step.
    ''' </summary>
    Public Sub Actualise_Frames()
        Dim NbBlock, I, J, K As Integer 'compteur
        Dim UnitX_F, UnitY_F, UnitX_Shift, UnitY_Shift As Double
        Dim Message As String = ""
        Dim X As Double

        ' Errors are skipped and execution goes on with the next statement, so the final reset of
        ' Flag_ActualiseFrames is still reached after a failing step.
        On Error Resume Next

        'controle par qui a ete lance la'actualisation
        If Indice = 0 Then Exit Sub
        ' The refresh runs only when the global index belongs to this form's series, since other
        ' code can call this public routine while another series is current.
        If Indice <> frmIndex Then Exit Sub

        ' Raised for the whole refresh so that the CheckedChanged and SelectionChanged handlers
        ' fired by the control changes below return at once.
        Navigation.Flag_ActualiseFrames = True

        '-----------------
        With VAR_InfoGraph_EditPoints(frmIndex)
            Message = "error in unit factor, will continue with 1 check the definition of units"
            ' Factors at or below 1e-30 are treated as invalid and replaced by 1, so the divisions
            ' below never use a zero or negative factor.
            If .UnitXFactor > 1.0E-30 Then
                UnitX_F = .UnitXFactor
            Else
                MsgBox(Message)
                UnitX_F = 1
            End If
            If .UnitYFactor > 1.0E-30 Then
                UnitY_F = .UnitYFactor
            Else
                MsgBox(Message)
                UnitY_F = 1
            End If
            UnitX_Shift = .UnitXshift
            UnitY_Shift = .UnitYshift

        End With
        '---------------------------------------------

        '-----------------------------------
        ' remplissage de la table
        '------------------------------------------------------------------------
        'table
        '-------------------------------------------------------
        NbBlock = GEN_Info.BlocTimes_Nb - 1
        ' N boundary times define N - 1 blocks; for example, BlocTimes_Nb = 4 gives 3 rows. With
        ' fewer than two boundaries the refresh stops here and lowers the flag itself.
        If NbBlock > 0 Then
            'nombre de row = taille maximale sur tous les step
            With flextable
                .RowCount = NbBlock
            End With
        Else
            MsgBox("Needs blocktimes")
            Navigation.Flag_ActualiseFrames = False
            Exit Sub
        End If
        ' ReDim Preserve can only change the last dimension, so the series dimension stays at
        ' GEN_IndexMax while the block count follows NbBlock.
        ReDim Preserve VAR_splines_Multi(GEN_IndexMax, NbBlock)
        Call Actualise_Empty_Table()

        'remplissage
        'Texte de la fonction
        If Format_Tps = "" Then Format_Tps = "0.00"
        ' Row K - 1 shows the end of block K, BlocTimes_T(K + 1), divided by the X unit factor.
        ' The boundary array is then trimmed to keep upper bound NbBlock + 1, that is,
        ' BlocTimes_Nb.
        For K = 1 To NbBlock
            X = GEN_Info.BlocTimes_T(K + 1) / UnitX_F
            flextable.Item(0, K - 1).Value = Format(X, Format_Tps)
        Next K

        '-----------------------
        ReDim Preserve GEN_Info.BlocTimes_T(NbBlock + 1)

        'Actualisation des frames propres à la feuille
        '==============================================================================================================
        If OptionGlobalSettings.Checked Then
            ' Indice is saved in J and restored after the settings-form refresh, so this form's
            ' series stays current whatever that refresh does to the global index.
            J = Indice
            ' In global mode the settings shown are those of the block on the row that was
            ' current, taken as representative of all blocks.
            VAR_splinesfit(Indice) = VAR_splines_Multi(frmIndex, I_Row + 1).Clone
            frmGEN_Fit_Splines.Actualise_Frames()
            frmGEN_Fit_Splines.lblTitle.Text = "All Block Times"
            Indice = J
        ElseIf OptionBlockSettings.Checked Then
            J = Indice
            ' In block mode the settings form works on a clone of the selected block's settings,
            ' and Validate_Renamed writes it back later.
            VAR_splinesfit(Indice) = VAR_splines_Multi(frmIndex, I_Block).Clone

            frmGEN_Fit_Splines.Actualise_Frames()
            frmGEN_Fit_Splines.lblTitle.Text = "Block " & I_Block.ToString
            Indice = J
            With frmVAR_Graph_EditPoints(frmIndex).TChart

            End With
        End If

        'colorbande
        '-------------------------------------
        J = 0
        ' J counts the bands created and K counts the grid rows, which matches the block number
        ' minus 1.
        K = 0
        ' Each old band is first detached from the chart's tool list and then disposed, so bands
        ' do not pile up on the chart across refreshes.
        For Each band In ColorBands
            For Each tool As Steema.TeeChart.Tools.Tool In frmVAR_Graph_EditPoints(frmIndex).TChart.Tools
                If Object.ReferenceEquals(band, tool) Then
                    frmVAR_Graph_EditPoints(frmIndex).TChart.Tools.Remove(tool)
                    Exit For
                End If
            Next

            band.Dispose()
        Next band
        ' Cleared so that ReDim Preserve below starts a new array from band 0.
        ColorBands = Nothing
        For Each row As DataGridViewRow In flextable.Rows
            ' Any non-white row is a highlighted block, following the colours set in
            ' Actualise_Empty_Table.
            If row.Cells(0).Style.BackColor <> Color.White Then
                ReDim Preserve ColorBands(J)
                ' Each band is tied to the chart of this series' point-editing form.
                ColorBands(J) = New Steema.TeeChart.Tools.ColorBand(frmVAR_Graph_EditPoints(frmIndex).TChart.Chart)
                ColorBands(J).Axis = frmVAR_Graph_EditPoints(frmIndex).TChart.Axes.Bottom
                ColorBands(J).Brush.Color = Color.Yellow
                ' The fill is half transparent and the outline fully transparent, so the data
                ' stays visible under the band.
                ColorBands(J).Brush.Transparency = 50
                ColorBands(J).Pen.Transparency = 100
                ColorBands(J).Active = True
                ' Row K covers block K + 1, from BlocTimes_T(K + 1) to BlocTimes_T(K + 2) in
                ' display units; for example, row 1 spans T(2) to T(3).
                ColorBands(J).Start = GEN_Info.BlocTimes_T(K + 1) / UnitX_F
                ColorBands(J).End = GEN_Info.BlocTimes_T(K + 2) / UnitX_F
                J = J + 1
            End If
            K = K + 1
        Next row
        '--------------------------------------------------------------------------------------------

        VAR_InfoProperties(frmIndex).Analytical_Type = "Splines Multi-Step"

        Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' Counts how many points of the current series fall in each block and returns the counts
    ''' through Step_NbPoints, 1-based. Points must be in ascending X order: a point counts for the
    ''' current block while its X is at most that block's LastX_Values_SI. For example, with LastX
    ''' values 2 and 5 and points at X = 1..6, the counts are 2 and 3, and the point at 6 is
    ''' dropped.
    ''' </summary>
    Private Sub Calcul_NbPts_par_Step(ByRef Nb_Steps As Integer, ByRef Step_NbPoints() As Integer)
        Dim NbPoints, I, step_I As Integer

        If Indice = 0 Then Exit Sub

        If Nb_Steps = 0 Then Exit Sub

        NbPoints = VAR_EditPoints(Indice).NbPoints
        If NbPoints = 0 Then Exit Sub
        ' ReDim without Preserve clears every count to zero before counting.
        ReDim Step_NbPoints(Nb_Steps)

        step_I = 1 : Step_NbPoints(1) = 0
        For I = 1 To NbPoints
            If VAR_EditPoints(Indice).Values_SI(1, I) <= VAR_splines_Multi(Indice, step_I).LastX_Values_SI Then
                Step_NbPoints(step_I) = Step_NbPoints(step_I) + 1
            Else
                ' A point past the current limit moves the count on by exactly one block and is
                ' counted there, whatever its X.
                step_I = step_I + 1
                ' Points beyond the last block stop the count; they are not assigned anywhere.
                If step_I > Nb_Steps Then Exit Sub

                Step_NbPoints(step_I) = 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Two-phase multi-block fit. A linear fit over the whole series gives the Y values at the
    ''' block boundaries. Each block is then fitted separately in slot 62, starting from its stored
    ''' spline settings, and the result is stored back per block. Finally the global engine runs. On
    ''' any error the series is returned to the multi-step type and a message is shown.
    ''' </summary>
    Private Sub CYD_Calculate()
        Dim LastY As Double
        Dim Calcul_OK As Boolean
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim Step_I As Integer

        Dim Nb_Steps As Integer
        Dim Step_NbPoints() As Integer

        Dim X_First As Double
        Dim X_Last As Double
        Dim X_Larger As Double
        Dim X_Adim As Double
        Dim X_Block As Double

        Dim Nb_NewPoints As Integer
        Dim N_K As Integer
        Dim N_JK As Integer
        Dim Str_Erreur As String = ""

        If Indice = 0 Then Exit Sub
        ' The series index is kept in Step_I because Indice is switched to slot 62 during phase 2.
        Step_I = Indice

        ' Blocks are counted the same way as in Actualise_Frames: boundary count - 1.
        Nb_Steps = GEN_Info.BlocTimes_Nb - 1
        If Nb_Steps = 0 Then
            Str_Erreur = " error: no data"
            GoTo ErrorHandler
        End If
        ReDim Step_NbPoints(Nb_Steps)

        X_First = VAR_InfoProperties(Indice).LowerX_Values_SI
        X_Last = VAR_InfoProperties(Indice).LargerX_Values_SI
        X_Larger = X_Last - X_First
        ' A range of X under 1e-10 cannot be split into blocks and aborts the calculation.
        If X_Larger < 0.0000000001 Then
            Str_Erreur = " error: variation in t variable is less than 10^-10"
            GoTo ErrorHandler
        End If

        '=============================================================
        'PHASE 1
        '=============================================================
        'fit linéaire sur tout le range entier des données
        VAR_InfoProperties(Indice).Analytical_Type = "linear"
        ' This fit runs with the type set to linear. Its evaluation at each block end then
        ' provides the Y where adjacent blocks join.
        Call GEN_CalculFit_Fit()

        'Calcul sur le premier bloc
        '-------------------------------------
        'condition remplissage fit-list(1)
        I = 1
        ' Block 1 ends at the second boundary; a boundary past the data is clamped to the last
        ' point's X.
        X_Block = GEN_Info.BlocTimes_T(I + 1)
        If X_Block > X_Last Then
            X_Block = VAR_EditPoints(Indice).Values_SI(1, VAR_EditPoints(Indice).NbPoints)
        End If
        ' The linear fit is evaluated in the dimensionless X returned by GEN_Calcul_XAdim.
        X_Adim = GEN_Calcul_XAdim(X_Block)

        Call Calcul_Analytical(X_Adim, LastY, Calcul_OK)
        If Not Calcul_OK Then
            'break avec message box
            'marche aussi s'il n'y a que deux doublets"
            Str_Erreur = "error in calculation"
            GoTo ErrorHandler
        End If
        ' Block 1 starts at the first measured point, not at the linear fit.
        VAR_splines_Multi(Indice, I).FirstPoint_Values_SI = VAR_EditPoints(Indice).Values_SI(2, 1)
        VAR_splines_Multi(Indice, I).FirstX_Values_SI = X_First

        ' Block 1 ends on the linear-fit value at its boundary.
        VAR_splines_Multi(Indice, I).LastPoint_Values_SI = LastY
        VAR_splines_Multi(Indice, I).LastX_Values_SI = X_Block

        '--------------------------------------------------

        'Calcul sur les autres blocs
        '---------------------------------
        For I = 2 To Nb_Steps

            X_Block = GEN_Info.BlocTimes_T(I + 1)
            ' When the data runs past the last boundary, the last block is stretched to the last
            ' X; for example, boundaries at 0, 10 and 20 with data up to 25 make the last block
            ' end at 25.
            If (I = Nb_Steps And X_Last > X_Block) Then
                'cas du point unique aux limites
                X_Block = X_Last
            End If
            If X_Block > X_Last Then
                X_Block = VAR_EditPoints(Indice).Values_SI(1, VAR_EditPoints(Indice).NbPoints)
            End If
            X_Adim = GEN_Calcul_XAdim(X_Block)

            Call Calcul_Analytical(X_Adim, LastY, Calcul_OK)
            If Not Calcul_OK Then
                'break avec message box
                'marche aussi s'il n'y a que deux doublets"
                Str_Erreur = "error in calculation"
                GoTo ErrorHandler
            End If

            ' Each block starts where the previous one ended, in both X and Y, so the boundary
            ' values are shared between neighbours.
            VAR_splines_Multi(Indice, I).FirstPoint_Values_SI = VAR_splines_Multi(Indice, I - 1).LastPoint_Values_SI
            VAR_splines_Multi(Indice, I).LastPoint_Values_SI = LastY
            VAR_splines_Multi(Indice, I).FirstX_Values_SI = VAR_splines_Multi(Indice, I - 1).LastX_Values_SI
            VAR_splines_Multi(Indice, I).LastX_Values_SI = X_Block

        Next I
        '=========================================================================================
        'Phase 2
        '=============================================================
        'Séparation en bloc
        '================================================================
        VAR_InfoProperties(Indice).Analytical_Type = "Splines Multi-Step"
        'remplissage step_nbpoints
        Call Calcul_NbPts_par_Step(Nb_Steps, Step_NbPoints)

        'boucle sur bloc
        '=========================================================
        N_K = 0 'sert a décompter les points du nuage global (se remet à 1 à chaque nouveau bloc)

        ' Slot 62 is a scratch series used to fit one block at a time.
        ReDim VAR_DataPoints(62).Values_SI(3, 1)

        'boucle sur NbBlocs
        For I = 1 To Nb_Steps
            ' N_JK is the point count of this block, from Calcul_NbPts_par_Step.
            N_JK = Step_NbPoints(I)

            'if cible = dataPoints
            'On fabrique les 62 DataPoints à partir de Points sur le bloc J
            '------------------------------------------------------
            J = 62
            ' Nb_NewPoints restarts at 0 for each block, so ReDim Preserve resizes slot 62 to the
            ' new block's length and later blocks overwrite earlier ones from index 1.
            Nb_NewPoints = 0
            With VAR_DataPoints(J)

                'repetition dernier point
                'marche pour tous les blocs sauf le premier
                If I > 1 Then
                    ' Every block after the first begins with the last point of the previous
                    ' block, N_K at this moment, so neighbouring fits share a point. For example,
                    ' with counts 2 and 3, block 2 gets points 2, 3, 4 and 5.
                    Nb_NewPoints = Nb_NewPoints + 1
                    ReDim Preserve .Values_SI(3, Nb_NewPoints)

                    .Values_SI(1, Nb_NewPoints) = VAR_EditPoints(Indice).Values_SI(1, N_K)
                    .Values_SI(2, Nb_NewPoints) = VAR_EditPoints(Indice).Values_SI(2, N_K)
                    .Values_SI(3, Nb_NewPoints) = 1
                End If

                'dans le bloc I
                For K = 1 To N_JK
                    ' N_K runs through the whole series in order across blocks, so the per-block
                    ' counts must add up in point order.
                    N_K = N_K + 1

                    Nb_NewPoints = Nb_NewPoints + 1
                    ReDim Preserve .Values_SI(3, Nb_NewPoints)

                    ' X and Y are copied from the series, and the third value is set to 1 for
                    ' every point.
                    .Values_SI(1, Nb_NewPoints) = VAR_EditPoints(Indice).Values_SI(1, N_K)
                    .Values_SI(2, Nb_NewPoints) = VAR_EditPoints(Indice).Values_SI(2, N_K)
                    .Values_SI(3, Nb_NewPoints) = 1
                Next K
                .NbPoints = Nb_NewPoints
                '-------------------------------------------------------------------------------


                'Copy of the 62 Datapoints on the VAR_EditPoints variables
                '-----------------------------------------------------------------
                'marche aussi sur la première feuille pour init
                Indice = 62
                ' Indice is set to 62 first, so the copy to edit points and the fit below act on
                ' the scratch slot.
                Call GEN_DataPoints_to_EditPoints()

                'calcul fit
                VAR_InfoProperties(Indice).Analytical_Type = "splines"
                ' The fit starts from the spline settings stored for this block of the real
                ' series.
                VAR_splinesfit(Indice) = VAR_splines_Multi(Step_I, I).Clone
                Call GEN_CalculFit_Fit() 'on est en variable indice=62 mais lanceFeuille est toujours en Step_I

                'copy 'splines
                VAR_splines_Multi(Step_I, I) = VAR_splinesfit(Indice).Clone
                ' The fitted spline is stored back on the real series' block and the global index
                ' is restored before the next block.
                Indice = Step_I

            End With
        Next I

        ' Both scratch counts are cleared so that slot 62 is left empty after the calculation.
        VAR_DataPoints(62).NbPoints = 0
        VAR_EditPoints(62).NbPoints = 0
        '--------------------------------------------------------------------

        'globalfit creation and optimization
        '==============================================================================================================
        Navigation.Fit_Asked = True 'Phase des calculs obligatoirement Fit
        ' Fit_Asked is raised only while the global engine runs and is lowered right after.
        Call Select_Moteur()
        Navigation.Fit_Asked = False
        '**********************************************************************************

        Call Actualise_Frames()

        'remplissage des tables optionnel
        If checkTable_Knots.CheckState = CheckState.Checked Then LanceTable_Knots()
        ' The knot and coefficient tables are refreshed only when their check boxes are ticked.
        If checkTable_Coeff.CheckState = CheckState.Checked Then LanceTable_Coeff()

        Exit Sub
' Phase 1 may have left the type as linear, so the type is reset to multi-step before the message
' is shown.
ErrorHandler:
        'calcul impossible
        VAR_InfoProperties(Indice).Analytical_Type = "Splines Multi-Step"
        '**********************************************************************************
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        MsgBox(Str_Erreur)
    End Sub
    '   ---------------------------------------------------------------------------------------------------------
    '   FIN BLOC LIE AUX OPTIONS ONGLET DE CHOIX D'ACTION
    '   ---------------------------------------------------------------------------------------------------------
    '================================================================================================================================================================

    '================================================================================================================================================================
    '   ---------------------------------------------------------------------------------------------------------
    '   BLOC LIE A LA TABLE
    '   ---------------------------------------------------------------------------------------------------------
    Private Sub LanceTable_Coeff()
        ' Opens a table with one column per block listing that block's spline coefficients,
        ' converted to display units. Any earlier table with the same caption is closed first.
        Dim I, J, K, Lg_TableauActuel As Integer
        Dim UnitX_F, UnitY_F, UnitX_Shift, UnitY_Shift As Double
        Dim Value As Double
        Dim FF1 As System.Windows.Forms.Form
        Dim FF As frmGEN_Table
        Dim FF1_Caption As String
        Dim Message As String

        If Indice = 0 Then Exit Sub

        'feuille coeff
        '--------------------
        FF1_Caption = VAR_InfoProperties(Indice).Name & " coefficients"
        ' Each pass closes at most one form with this caption, so up to 7 duplicate tables are
        ' closed.
        For J = 1 To 7

            For K = System.Windows.Forms.Application.OpenForms.Count - 1 To 0 Step -1
                FF1 = System.Windows.Forms.Application.OpenForms.Item(K)
                Select Case FF1.Text
                    Case FF1_Caption  'c'est la feuille no1
                        System.Windows.Forms.Application.OpenForms.Item(K).Close()
                        Exit For
                End Select
            Next K
        Next J
        'table
        If checkTable_Coeff.CheckState = CheckState.Unchecked Then
            ' Old tables are closed even when the box is unchecked; a new one is opened only when
            ' it is checked.
            Exit Sub
        Else
            FF = New frmGEN_Table
            FF.Text = FF1_Caption
            ' The flag is raised only while the table form is shown, then lowered again.
            Navigation.Flag_Initialization = True 'sert a ne pas masquer le graph feuille derriere
            FF.Show()
            Navigation.Flag_Initialization = False
        End If

        '-----------------------
        'Tableau de donnees
        '-----------------------
        'Facteur d'unite
        '----------------------
        With VAR_InfoGraph_EditPoints(Indice)
            Message = "error in unit factor, will continue with 1 can be corrected by redifining units on graph"
            ' Factors at or below 1e-30 fall back to 1, so the divisions below never divide by
            ' zero.
            If .UnitXFactor > 1.0E-30 Then
                UnitX_F = .UnitXFactor
            Else
                MsgBox(Message)
                UnitX_F = 1
            End If
            If .UnitYFactor > 1.0E-30 Then
                UnitY_F = .UnitYFactor
            Else
                MsgBox(Message)
                UnitY_F = 1
            End If
            UnitX_Shift = .UnitXshift
            UnitY_Shift = .UnitYshift
        End With

        With GEN_TableData
            ' One column per grid row, that is, per block.
            .NbCol = flextable.RowCount

            'find the maximum number of COEFS
            '---------------------------------------
            Lg_TableauActuel = 0
            For I = 1 To flextable.RowCount
                If VAR_splines_Multi(Indice, I).NbCoef > Lg_TableauActuel Then Lg_TableauActuel = VAR_splines_Multi(Indice, I).NbCoef
            Next I
            '----------------------
            .NbRow = Lg_TableauActuel
            ' If no block has any coefficients, no table data is filled in and the routine returns
            ' with a message.
            If Lg_TableauActuel = 0 Then
                MsgBox("error: no spline function")
                Exit Sub
            End If
            ReDim .Tableau(Lg_TableauActuel)
            ' Header slot 0 stays empty, slot 1 labels the numbering column, and slots 2 to NbCol
            ' + 1 name the blocks.
            ReDim .header(.NbCol + 1)
            .header(1) = "number"

            'remplissage du tableau
            '-------------------------
            For J = 1 To Lg_TableauActuel
                ' Every line starts with a tab and its row number; each block then appends one
                ' tab-separated value.
                .Tableau(J) = vbTab & CStr(J)
            Next J
            For I = 1 To flextable.RowCount
                For J = 1 To VAR_splines_Multi(Indice, I).NbCoef
                    ' Coefficients are converted with the Y factor and shift; blocks with fewer
                    ' coefficients leave their lines shorter.
                    Value = VAR_splines_Multi(Indice, I).Coef(J) / UnitY_F - UnitY_Shift
                    ' A block's header is set only inside this loop, so a block with no
                    ' coefficients keeps an empty header.
                    .header(I + 1) = "block " & I.ToString
                    .Tableau(J) = .Tableau(J) & vbTab & Format(Value, VAR_splines_Multi(Indice, I).TableFormat_Coeff_F)

                Next J
            Next I

            'PASSAGE DONNNEES Tableau>FlexTable
            '------------------------------------------------
            .Tableau(1) = Join(.Tableau, vbCr)
            ' The whole table is joined into element 1 with vbCr between lines. Element 0 is
            ' empty, so the joined text starts with a separator; the header is joined the same way
            ' with tabs.
            .header(1) = Join(.header, vbTab)
            ' The assembled text and header are handed to the new table form.
            FF.Actualise_Table(.NbCol, .NbRow, .Tableau, .header)
        End With
    End Sub
    ''' <summary>
    ''' Same layout as the coefficient table, but it lists each block's knot positions in display X
    ''' units.
    ''' </summary>
    Private Sub LanceTable_Knots()
        Dim I, J, K, Lg_TableauActuel As Integer
        Dim UnitX_F, UnitY_F, UnitX_Shift, UnitY_Shift As Double
        Dim X_Adim, XReal, Value As Double
        Dim FF1 As System.Windows.Forms.Form
        Dim FF As frmGEN_Table
        Dim FF1_Caption As String
        Dim Message As String

        If Indice = 0 Then Exit Sub

        'feuille coeff
        '------------------
        FF1_Caption = VAR_InfoProperties(Indice).Name & " knots"
        ' Up to 7 earlier tables with the same caption are closed, one per pass.
        For J = 1 To 7

            For K = System.Windows.Forms.Application.OpenForms.Count - 1 To 0 Step -1
                FF1 = System.Windows.Forms.Application.OpenForms.Item(K)
                Select Case FF1.Text
                    Case FF1_Caption  'c'est la feuille no1
                        System.Windows.Forms.Application.OpenForms.Item(K).Close()
                        Exit For
                End Select
            Next K
        Next J

        'table
        If checkTable_Knots.CheckState = CheckState.Unchecked Then
            Exit Sub
        Else
            FF = New frmGEN_Table
            FF.Text = FF1_Caption
            Navigation.Flag_Initialization = True 'sert a ne pas masquer le graph feuille derriere
            FF.Show()
            Navigation.Flag_Initialization = False
        End If

        '-----------------------
        'Tableau de donnees
        '-----------------------
        'Facteur d'unite
        '----------------------        
        With VAR_InfoGraph_EditPoints(Indice)
            Message = "error in unit factor, will continue with 1 can be corrected by redifining units on graph"
            If .UnitXFactor > 1.0E-30 Then
                UnitX_F = .UnitXFactor
            Else
                MsgBox(Message)
                UnitX_F = 1
            End If
            If .UnitYFactor > 1.0E-30 Then
                UnitY_F = .UnitYFactor
            Else
                MsgBox(Message)
                UnitY_F = 1
            End If
            UnitX_Shift = .UnitXshift
            UnitY_Shift = .UnitYshift
        End With
        With GEN_TableData
            ' One column per block, and as many rows as the largest knot count.
            .NbCol = flextable.RowCount

            'find the maximum number of NODES
            '--------------------------------------------
            Lg_TableauActuel = 0
            For I = 1 To flextable.RowCount
                If VAR_splines_Multi(Indice, I).NbNoeuds > Lg_TableauActuel Then Lg_TableauActuel = VAR_splines_Multi(Indice, I).NbNoeuds
            Next I
            '------------------------------------------------
            .NbRow = Lg_TableauActuel
            If Lg_TableauActuel = 0 Then
                MsgBox("error: no spline function")
                Exit Sub
            End If
            ReDim .Tableau(Lg_TableauActuel)
            ReDim .header(.NbCol + 1)
            .header(1) = "number"

            'remplissage du tableau Tableau
            '-------------------------------------------------
            For J = 1 To Lg_TableauActuel
                .Tableau(J) = vbTab & CStr(J)
            Next J
            For I = 1 To flextable.RowCount
                For J = 1 To VAR_splines_Multi(Indice, I).NbNoeuds

                    ' Knots are stored in dimensionless X; they are turned into real X with
                    ' GEN_Calcul_XReal before the unit factor and shift are applied.
                    X_Adim = VAR_splines_Multi(Indice, I).XNoeuds(J)
                    XReal = GEN_Calcul_XReal(X_Adim)
                    Value = XReal / UnitX_F - UnitX_Shift
                    .header(I + 1) = "block " & I.ToString
                    .Tableau(J) = .Tableau(J) & vbTab & Format(Value, VAR_splines_Multi(Indice, I).TableFormat_Knots_F)

                Next J
            Next I

            'PASSAGE DONNNEES Tableau>FlexTable
            '------------------------------------------------
            .Tableau(1) = Join(.Tableau, vbCr)
            ' The header and table lines are joined and passed to the table form in the same way
            ' as for coefficients.
            .header(1) = Join(.header, vbTab)
            FF.Actualise_Table(.NbCol, .NbRow, .Tableau, .header)
        End With
    End Sub
    '   ---------------------------------------------------------------------------------------------------------
    '   FIN BLOC LIE A LA TABLE
    '   ---------------------------------------------------------------------------------------------------------
    '================================================================================================================================================================

    '================================================================================================================================================================
    '   ---------------------------------------------------------------------------------------------------------
    '   BLOC LIE A LA DEFINITION DU CONTEXTE
    '   ---------------------------------------------------------------------------------------------------------

    '       -------
    'validation
    Public Sub Validate_Renamed()
        ' Reads the settings form back into VAR_splines_Multi: into every block in global mode, or
        ' only into I_Block in block mode. It also marks the series as multi-step.
        Dim I, J As Integer
        '-----------------------
        If OptionGlobalSettings.Checked Then
            ' Indice is saved and restored around the settings form's validation, keeping this
            ' form's series current.
            J = Indice
            frmGEN_Fit_Splines.Validate_Renamed()
            For I = 1 To GEN_Info.BlocTimes_Nb - 1
                ' Every block receives its own clone of the same validated settings.
                VAR_splines_Multi(frmIndex, I) = VAR_splinesfit(Indice).Clone()
            Next I
            Indice = J
            '-----------------
        ElseIf OptionBlockSettings.Checked Then
            ' With no block selected there is nowhere to store the settings, so nothing is saved.
            If I_Block = 0 Then Exit Sub
            J = Indice
            frmGEN_Fit_Splines.Validate_Renamed()
            ' Only the selected block is overwritten; the other blocks keep their settings.
            VAR_splines_Multi(frmIndex, I_Block) = VAR_splinesfit(Indice).Clone()
            Indice = J
        End If
        VAR_InfoProperties(frmIndex).Analytical_Type = "Splines Multi-Step"
    End Sub
    '   ---------------------------------------------------------------------------------------------------------
    '   FIN BLOC LIE A LA DEFINITION DU CONTEXTE
    '   ---------------------------------------------------------------------------------------------------------
    '================================================================================================================================================================

End Class
