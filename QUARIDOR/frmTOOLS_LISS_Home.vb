' Hosts the smoothing tool window: the user loads or edits data points, picks a fit type, runs a
' fit, and gets analytical curves and moments of the fitted function sampled across an X range.
' The global Indice selects which data and graph slot a routine works on. Calls that lower down
' always use slot 1 force Indice to 1, so routines save it first and restore it on each exit.
' Navigation flags raised around Show and refresh calls make event handlers skip, so code-driven
' control changes are not read back as user input. LISS_Moteur drives a full run: fit, X range,
' variance, then LISS_lance_Graph_XY for every slot, which calls LISS_Calcul_Graphdata_XY. Option
' Compare Text makes string comparisons case-insensitive, for example "Dirac", "linear" and Select
' Case labels.
Option Compare Text

Friend Class frmTOOLS_LISS_Home
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Standard GetDeviceCaps indexes for logical pixels per inch, horizontally and vertically.
	''' </summary>
	Private Const LOGPIXELSX As Integer = 88
	Private Const LOGPIXELSY As Integer = 90
	
	Private Declare Function GetMapMode Lib "gdi32"  (ByVal hdc As Integer) As Integer
	Private Declare Function SetMapMode Lib "gdi32"  (ByVal hdc As Integer, ByVal nMapMode As Integer) As Integer
    Private Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
	
	
	''' <summary>
	''' Records the pressed key and its modifiers in shared Navigation fields so other code can poll
	''' them. Dividing KeyData by &amp;H10000 drops the key-code bits and turns Shift, Control and
	''' Alt into 1, 2 and 4. For example, Ctrl+Shift gives 3, and And 7 keeps only those three bits.
	''' </summary>
	Private Sub frmTOOLS_LISS_Home_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = Shift And 7
	End Sub
	
	''' <summary>
	''' Clears both fields on any key release, whichever key it was.
	''' </summary>
	Private Sub frmTOOLS_LISS_Home_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
	
    ''' <summary>
    ''' KeyPreview lets this form see key events before its child controls do, which feeds the
    ''' KeyDown and KeyUp handlers. The saved position is read with defaults 20 and 0.
    ''' </summary>
    Private Sub frmTOOLS_LISS_Home_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        KeyPreview = True

        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "LISS_HomeLeft", 20)))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "LISS_HomeTop", 0)))
        ' Pulls the window back on screen. If Top plus 166.67 exceeds the main height, Top becomes
        ' 20. If Left plus 66.67 exceeds the main width, Left becomes 67.
        If Me.Top + 2500 / 15 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 1000 / 15 > GEN_Info.Main_Width Then Me.Left = 67

        ' The fixed size is applied after positioning, so the designer size is always overridden.
        Me.Width = 179
        Me.Height = 418

        UpdateFrameFont(Me)
        FrameDate.BackColor = Color_Home
        FrameFit.BackColor = Color_Home
        Me.BackColor = Color_Home
        Label8.BackColor = Color_Home
        Label2.BackColor = Color_Home
        ' Registers the form as visible so other routines can test its state.
        Navigation.Feuille_Visible(FORM_TOOLS_LISS_HOME) = True
    End Sub

    ''' <summary>
    ''' The close request is passed back unchanged, so this handler never cancels closing.
    ''' </summary>
    Private Sub frmTOOLS_LISS_Home_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Saves the position only in the normal window state, so the next Load restores a normal-state
    ''' position rather than a minimized or maximized one.
    ''' </summary>
    Private Sub frmTOOLS_LISS_Home_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If (Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized) And (Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "LISS_HomeLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "LISS_HomeTop", CStr(Me.Top))
        End If
    End Sub

    ' ----------------------------------------------------------------------------------
    ' Nom ...........: cboFit_Type_SelectedIndexChanged
    ' Objet .........: type de fit
    ' ----------------------------------------------------------------------------------
    Private Sub cboFit_Type_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFit_Type.SelectedIndexChanged
        ' Skips while code is populating or refreshing controls. Otherwise Actualise_Frames
        ' setting cboFit_Type.Text would write straight back into the fit type.
        If Navigation.Flag_Initialization Then Exit Sub ' INITIALISATION EN COURS
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        ' The chosen fit type is always stored in slot 1, whatever Indice holds.
        VAR_InfoProperties(1).Analytical_Type = cboFit_Type.Text

    End Sub


    ' ----------------------------------------------------------------------------------
    ' Nom ...........: cmdEdit_Points_Click
    ' Objet .........: affiche le TeeChart
    ' ----------------------------------------------------------------------------------
    Private Sub cmdEditPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditPoints.Click
        ' Works on slot 1 only and refuses with a message when no data points have been loaded.
        Cursor.Current = System.Windows.Forms.Cursors.Default

        Navigation.Flag_ModifGraph_TeeChart = False

        Indice = 1
        If VAR_DataPoints(Indice).NbPoints = 0 Then
            MsgBox(" error : no point to edit, load data points first")
            Exit Sub
        End If

        ' Closes the editor first so the following Show starts from a fresh state. The
        ' Initialization flag around Show keeps the editor's handlers from reacting while it
        ' loads.
        frmGEN_EditPoints.Close()

        Navigation.Flag_Initialization = True
        frmGEN_EditPoints.Show()
        Navigation.Flag_Initialization = False

        frmGEN_EditPoints.Activate()
        frmGEN_EditPoints.Actualise_Frames()

        ' The graph is marked visible before GEN_Lance_Graph_EditPoints runs.
        VAR_DisplayGraph_EditPoints(Indice).Visible = True

        GEN_Lance_Graph_EditPoints()

    End Sub

    ' ----------------------------------------------------------------------------------
    ' Nom ...........: cmdFit_Click
    ' Objet .........: lance le FIT
    ' ----------------------------------------------------------------------------------
    Private Sub cmdFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFit.Click
        ' Leaves edit-points chart mode before validating the fit for slot 1.
        Navigation.Flag_ModifGraph_TeeChart = False

        Indice = 1
        GEN_Validate_Fit()
    End Sub

    ' ----------------------------------------------------------------------------------
    ' Nom ...........: cmdInfos_Click
    ' Objet .........: affiche l'onglet infos
    ' ----------------------------------------------------------------------------------
    Private Sub cmdInfos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInfos.Click

        ' Shows the info form with its handlers suppressed, then refreshes this form's own
        ' controls afterwards.
        Navigation.Flag_Initialization = True
        frmGEN_Infos.Show()
        Navigation.Flag_Initialization = False

        ' Refreshed before it is activated (Mono validates the activated child's first box).
        frmGEN_Infos.Actualise_Frames()
        frmGEN_Infos.Activate()

        Actualise_Frames()

    End Sub

    ' ----------------------------------------------------------------------------------
    ' Nom ...........: cmdLoadData_Click
    ' Objet .........: charge les data
    ' ----------------------------------------------------------------------------------
    Private Sub cmdLoadData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadData.Click
        ' Any runtime error during loading jumps to L0, which just leaves the sub. Failures are
        ' therefore swallowed silently.
        On Error GoTo L0

        Cursor.Current = System.Windows.Forms.Cursors.Default

        Indice = 1
        ' Flag_ModifyData False marks a fresh load. cmdModifyPoints makes the same
        ' GEN_Lance_LoadData call with the flag set True.
        Navigation.Flag_ModifyData = False
        GEN_Lance_LoadData()

        Exit Sub
L0:
    End Sub

    ' ----------------------------------------------------------------------------------
    ' Nom ...........: cmdModifyPoints_Click
    ' Objet .........: affiche le TeeChart
    ' ----------------------------------------------------------------------------------
    Private Sub cmdModifyPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModifyPoints.Click
        Cursor.Current = System.Windows.Forms.Cursors.Default

        Indice = 1
        Navigation.Flag_ModifyData = True
        GEN_Lance_LoadData()

    End Sub

    ' ----------------------------------------------------------------------------------
    ' Nom ...........: Actualise_Frames
    ' Objet .........: actualise et renomme les textes
    ' ----------------------------------------------------------------------------------
    Sub Actualise_Frames()
        ' On any error, L0 resets the cursor, clears the refresh flag and falls back to showing
        ' "linear".
        On Error GoTo L0

        ' Held True while the combo is rebuilt, so cboFit_Type_SelectedIndexChanged ignores the
        ' programmatic changes.
        Navigation.Flag_ActualiseFrames = True

        ' type de fit
        If VAR_InfoProperties(1).Analytical_Type = "" Then VAR_InfoProperties(1).Analytical_Type = "linear"
        ' An empty fit type, and the "log(1-X/X)" type, are both replaced by "linear" in slot 1
        ' before the combo is filled.
        If VAR_InfoProperties(1).Analytical_Type = "log(1-X/X)" Then VAR_InfoProperties(1).Analytical_Type = "linear"
        ' The list is rebuilt before Text is assigned, so the stored type can match an entry.
        Combo_Analytical_Type(cboFit_Type)
        cboFit_Type.Text = VAR_InfoProperties(1).Analytical_Type

        Cursor.Current = System.Windows.Forms.Cursors.Default

        Navigation.Flag_ActualiseFrames = False

        Exit Sub
L0:
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Navigation.Flag_ActualiseFrames = False
        cboFit_Type.Text = "linear"
    End Sub

    ' ----------------------------------------------------------------------------------
    ' Nom ...........: LISS_Calcul_Graphdata_XY
    ' Objet .........: calcule la droite
    ' ----------------------------------------------------------------------------------
    Sub LISS_Calcul_Graphdata_XY()

        ' Builds the plot data for the slot held in Indice. Edit points are copied first, clipped
        ' to the X range for slot 1 only. Then evenly spaced X samples are mapped to adimensional
        ' values, evaluated, and turned into a slot-specific Y. Samples whose adimensional value
        ' falls outside 0 to 1, or whose evaluation fails, are skipped rather than extrapolated.
        Dim Analytical_Y As Double
        Dim Last_Analytical_Yp As Double
        Dim Analytical_Yp As Double
        Dim Analytical_Deriv_1 As Double
        Dim Analytical_deriv_n As Double
        Dim Analytical_Yi As Double
        Dim i As Integer
        Dim n As Integer
        Dim Deriv_Order As Integer
        Dim x As Double
        Dim Xmin As Double
        Dim Xmax As Double
        Dim Ymax As Double
        Dim Err_Message As String
        Dim Err_Numeric As Integer
        Dim Integration As Double
        Dim Err_AnalyticalDeriv As Boolean
        Dim Err_Analytical As Boolean
        Dim Old_x As Double
        Dim Integration_n_m1 As Double

        Err_Message = ""

        ' Indice 0 means no slot is selected. The method returns before touching any data.
        If Indice = 0 Then Exit Sub

        ' ON GERE L'ERREURE
        On Error GoTo L0


        ' Err_Numeric keeps the requested slot, because Indice is forced to 1 inside the loop.
        ' Every exit path, including L0, restores Indice from it.
        Err_Analytical = True
        Err_Numeric = Indice

        ' A PARTIR DES INFO X, Y, XADIM
        LISS_Calcul_XMinMax()
        ' The reticle bounds come from LISS_Calcul_XMinMax. When that routine rejects the range,
        ' it leaves the previous reticle values here.
        Xmin = TOOLS_Misc.Lissage.Reticule_XMin
        Xmax = TOOLS_Misc.Lissage.Reticule_XMax

        ' Ymax is the span of the X data, not a Y value. Derivatives are divided by it; for
        ' example, a span of 10 and a derivative of 2 give 0.2.
        Ymax = VAR_InfoProperties(1).LargerX_Values_SI - VAR_InfoProperties(1).LowerX_Values_SI
        ' **************************************************************************
        With VAR_GraphData(Err_Numeric)
            ' efface
            GEN_Efface_GraphData()

            '-----------------------------------------------
            i = VAR_EditPoints(Err_Numeric).NbPoints
            ' With no edit points, nothing is copied into EditPoints_Value.
            If i = 0 Then ' ON CHERCHE ET CALCULE LES POINTS EXPERIMENTAUX
            Else
                ' AFIN DE POUVOIR EVENTUELLEMENT REMETTRE LE NUMERIQUE A JOUR
                .EditPoints_NbPoints = 0
                ' Starts from a minimal array so each kept point can be appended with ReDim
                ' Preserve. VB only allows the last dimension to grow while preserving, hence the
                ' layout (row, point).
                ReDim .EditPoints_Value(3, 1)

                For n = 1 To i
                    x = VAR_EditPoints(Err_Numeric).Values_SI(1, n)
                    Analytical_Y = VAR_EditPoints(Err_Numeric).Values_SI(2, n)
                    If Err_Numeric = 1 Then ' POUR X Y UNIQUEMENT
                        ' Only slot 1 clips edit points to the X range. Other slots keep every
                        ' point.
                        If (x < Xmin) Or (x > Xmax) Then Continue For
                    End If
                    .EditPoints_NbPoints = .EditPoints_NbPoints + 1
                    ReDim Preserve .EditPoints_Value(3, .EditPoints_NbPoints)
                    .EditPoints_Value(1, .EditPoints_NbPoints) = VAR_EditPoints(Err_Numeric).Values_SI(1, n)
                    .EditPoints_Value(2, .EditPoints_NbPoints) = VAR_EditPoints(Err_Numeric).Values_SI(2, n)
                    .EditPoints_Value(3, .EditPoints_NbPoints) = 1
                Next
            End If

            '-----------------------------------------------
            ' ON CALCULE LES POINTS ANALYTIQUES
            i = VAR_DisplayGraph_XY(Err_Numeric).Analytical_NbPoints
            ' A sample count of 0 defaults to 99 points.
            If i = 0 Then i = 99
            ReDim .Analytical_Value(3, 1)
            .Analytical_NbPoints = 0

            Err_Analytical = True

            ' The samples include both ends. For example, with 99 points, Xmin 0 and Xmax 98, x
            ' runs 0, 1, … 98.
            For n = 1 To i
                '---- CALCULS GRAPH ----
                x = Xmin + (Xmax - Xmin) * (n - 1) / (i - 1)

                ' RECHERCHE DE LA VALEUR ADIMENSIONNEE DE X
                Indice = 1 ' UNIQUE INVARIANT
                ' GEN_Calcul_XAdim is always called with Indice set to 1, whichever slot is being
                ' built.
                Analytical_Yi = GEN_Calcul_XAdim(x)

                ' VERIFIE SI LE XADIM EST DANS LES LIMITES 0-1, SINON ON N'EXTRAPOLE PAS
                If (Analytical_Yi < 0) Or (Analytical_Yi > 1) Then Continue For

                ' CALCUL LE Y ANALYTIQUE
                Calcul_Analytical(Analytical_Yi, Analytical_Y, Err_AnalyticalDeriv)
                ' The returned flag is True on success, so False skips this sample. The same
                ' convention applies to the derivative call below.
                If Not Err_AnalyticalDeriv Then Continue For

                ' calcul la derivee
                Calcul_Analytical_Deriv(1, Analytical_Yi, Analytical_Deriv_1, Err_AnalyticalDeriv)
                If Not Err_AnalyticalDeriv Then Continue For

                ' Chooses the stored Y by slot. Slot 1 is the fitted value, 2 is exp(-x)·y'/Ymax,
                ' 3 is the nth derivative, 4 is x·y'/Ymax, 5 is y'/(y·Ymax), 6 is x·y'/(y·Ymax), 7
                ' is y + y'/Ymax, and 8 is the integral.
                Select Case Err_Numeric
                    Case 1
                        Analytical_Yp = Analytical_Y
                    Case 2
                        Analytical_Yp = Math.Exp(-x) * Analytical_Deriv_1 / Ymax ' la deriv est en 1/Y

                    Case 3 ' derivee n eme
                        Deriv_Order = TOOLS_Misc.Lissage.Deriv_n
                        ' An order below 1 aborts the whole build with Indice restored. Points
                        ' stored so far stay in GraphData, but the Ref and NonRef copies at the
                        ' end are not made.
                        If (Deriv_Order < 1) Then
                            MsgBox("error: the order of derivative mustbe >0")
                            Indice = Err_Numeric
                            Exit Sub
                        End If
                        Indice = 1 ' UNIQUE INVARIANT
                        Analytical_Yi = GEN_Calcul_XAdim(x)

                        ' calcul la derivee n
                        Calcul_Analytical_Deriv(Deriv_Order, Analytical_Yi, Analytical_deriv_n, Err_AnalyticalDeriv)
                        If Err_AnalyticalDeriv = True Then
                            ' The nth derivative is scaled by Ymax to the power of the order. For
                            ' example, order 2 with a span of 10 divides by 100.
                            Analytical_Yp = Analytical_deriv_n / Ymax ^ Deriv_Order
                        Else
                            MsgBox("error: this order of derivative cannot be calculated with this function")
                            Indice = Err_Numeric
                            Exit Sub
                        End If
                    Case 4
                        Analytical_Yp = x * Analytical_Deriv_1 / Ymax
                    Case 5
                        ' Samples where |y| is at most 1e-30 are skipped instead of dividing by
                        ' almost zero. Slot 6 does the same.
                        If Math.Abs(Analytical_Y) > 1.0E-30 Then
                            Analytical_Yp = Analytical_Deriv_1 / (Analytical_Y * Ymax)
                        Else
                            Continue For
                        End If

                    Case 6
                        If Math.Abs(Analytical_Y) > 1.0E-30 Then
                            Analytical_Yp = x * Analytical_Deriv_1 / (Analytical_Y * Ymax)
                        Else
                            Continue For
                        End If

                    Case 7
                        Analytical_Yp = Analytical_Y + Analytical_Deriv_1 / Ymax

                    Case 8 ' integration

                        ' When the slot 8 graph is hidden, no integral is computed, and
                        ' Analytical_Yp keeps its value from the previous sample (0 at first).
                        If VAR_DisplayGraph_XY(8).Visible Then
                            Indice = 1
                            Err_Message = ""
                            Analytical_Yi = GEN_Calcul_XAdim(x)
                            Integration = 0
                            ' Int_Num False uses the analytical integral. Any returned message
                            ' aborts the build with Indice restored.
                            If TOOLS_Misc.Lissage.Int_Num = False Then
                                Calcul_Analytical_Integration(Integration, Analytical_Yi, Analytical_Y, Err_Message)
                                If Err_Message = "" Then
                                    Analytical_Yp = Analytical_Y * Ymax
                                Else
                                    MsgBox(Err_Message)
                                    Indice = Err_Numeric
                                    Exit Sub
                                End If
                            Else
                                ' On the first stored sample the step has zero width, so nothing is
                                ' added.
                                If .Analytical_NbPoints = 0 Then
                                    Old_x = x
                                    Integration_n_m1 = Analytical_Y
                                End If
                                ' Trapezoid rule accumulated in Analytical_Yp across samples. For
                                ' example, y = 2 at x = 0 and y = 4 at x = 1 add 3. A skipped
                                ' sample does not move Old_x, so the next step spans the gap.
                                Analytical_Yp = Analytical_Yp + 0.5 * (x - Old_x) * (Analytical_Y + Integration_n_m1)
                                Old_x = x
                                Integration_n_m1 = Analytical_Y
                            End If
                        End If
                        ' Keeps the final running value for the summary boxes after the loop.
                        Last_Analytical_Yp = Analytical_Yp

                End Select

                ' LE POINT EST BON
                ' ON L'ENREGISTRE
                Err_Analytical = False

                .Analytical_NbPoints = .Analytical_NbPoints + 1
                ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)
                .Analytical_Value(1, .Analytical_NbPoints) = x
                .Analytical_Value(2, .Analytical_NbPoints) = Analytical_Yp
                .Analytical_Value(3, .Analytical_NbPoints) = 1
                '---- CALCULS GRAPH ----

            Next n

            Integration = 0
            ' Both summary boxes show only for slot 8. In other slots txt_Int_Xmax shows 0.000 and
            ' txt_Intmax is left unchanged.
            txt_Int_Xmax.Text = Format(Integration, "0.000")

            If Err_Numeric = 8 Then
                ' x is the last sampled X, which is Xmax once the loop completes. For example,
                ' Xmax 5 and a final integral of 3.2 show 1.800 and 3.200.
                Integration = x - Last_Analytical_Yp
                txt_Int_Xmax.Text = Format(Integration, "0.000")

                Integration = Last_Analytical_Yp
                txt_Intmax.Text = Format(Integration, "0.000")
            End If

            ' Reports when not a single sample was stored.
            If Err_Analytical Then
                MsgBox("curves are not defined in the given interval")
            End If

            ' Both copies are taken only on the normal path, after all samples are done.
            VAR_GraphData_Ref(Err_Numeric) = VAR_GraphData(Err_Numeric).Clone
            VAR_GraphData_NonRef(Err_Numeric) = VAR_GraphData(Err_Numeric).Clone

            Indice = Err_Numeric
        End With

        Exit Sub
L0:
        ' An error keeps any partially built data and only restores Indice.
        Indice = Err_Numeric

    End Sub


    ' ----------------------------------------------------------------------------------
    ' Nom ...........: LISS_Calcul_Variance
    ' Objet .........: calcule la variance
    ' ----------------------------------------------------------------------------------
    Private Sub LISS_Calcul_Variance()
        ' Samples the fitted function across the reticle range and keeps usable points. It then
        ' integrates with the trapezoid and midpoint rules: Moment0 is ∫f dx, Average is ∫x·f dx /
        ' Moment0, and variance is ∫(x − Average)²·f dx / Moment0. f is y for "Dirac" and y'/Ymax
        ' for "Heaviside".
        Dim V_x() As Double
        Dim V_y() As Double
        Dim Dirac_Average As Double
        Dim Dirac_Temp As Double
        Dim x As Double
        Dim y As Double
        Dim V As Integer
        Dim V_NbPoints As Integer
        Dim Max_Points As Integer
        Dim x_Deriv As Double
        Dim Xmin As Double
        Dim Xmax As Double
        Dim Ymax As Double
        Dim Err_Analytical As Boolean
        Dim Analytical_Yi As Double
        Dim y_Deriv As Double

        Xmin = TOOLS_Misc.Lissage.Reticule_XMin
        Xmax = TOOLS_Misc.Lissage.Reticule_XMax
        Ymax = VAR_InfoProperties(1).LargerX_Values_SI - VAR_InfoProperties(1).LowerX_Values_SI

        ' -----------------
        ' traitement de la distribution de dirac
        ' On calcule les points dans la base du reticule.
        V = 0
        Max_Points = TOOLS_Misc.Lissage.Variance_NbPoints
        For V_NbPoints = 1 To TOOLS_Misc.Lissage.Variance_NbPoints
            ' For example, 11 points with Xmin 0 and Xmax 10 give x = 0, 1, … 10. The first sample
            ' sits exactly at Xmin.
            x = Xmin + (Xmax - Xmin) * (V_NbPoints - 1) / (Max_Points - 1) ' car on part a 0

            Indice = 1 ' UNIQUE INVARIANT
            Analytical_Yi = GEN_Calcul_XAdim(x) ' CALCUL DEPUIS Y VERS X ADIM

            ' ON VA JUSQUE L'ON EST CAPABLE DE CALCULER Y EN FCT DE XADIM
            ' ON EXTRAPOLE PAS POUR CALCULER LA VARIANCE
            If (Analytical_Yi < 0) Or (Analytical_Yi > 1) Then Continue For
            Calcul_Analytical(Analytical_Yi, y, Err_Analytical)
            ' Here, too, a False flag means failure, and the sample is dropped.
            If Err_Analytical = False Then Continue For

            Calcul_Analytical_Deriv(1, Analytical_Yi, y_Deriv, Err_Analytical)
            If Err_Analytical = False Then Continue For

            ' The arrays are used from index 1 up; ReDim Preserve grows them one point at a time.
            V = V + 1
            ReDim Preserve V_x(V)
            ReDim Preserve V_y(V)
            V_x(V) = x

            ' Any other option leaves the entry at 0, which can drive Moment0 to 0. LISS_Moteur
            ' only calls this method for the two handled options.
            Select Case TOOLS_Misc.Lissage.OptionVariance

                Case "Dirac"
                    V_y(V) = y ' variance pour la distribution de dirac

                Case "Heaviside"
                    V_y(V) = y_Deriv / Ymax  ' variance pour la distribution de Heaviside

            End Select
        Next V_NbPoints

        ' -----------------
        ' CALCUL DU MOMENT 0
        TOOLS_Misc.Lissage.Moment0 = 0
        ' Runs over V − 1 intervals. With fewer than 2 kept points the loop does not run, Moment0
        ' stays 0, and the check below fires.
        For V_NbPoints = 1 To V - 1

            ' Average of the two ends times the width. For example, values 2 and 4 over a width of
            ' 0.5 add 1.5.
            Dirac_Temp = 0.5 * (V_y(V_NbPoints + 1) + V_y(V_NbPoints))
            TOOLS_Misc.Lissage.Moment0 = TOOLS_Misc.Lissage.Moment0 + Dirac_Temp * (V_x(V_NbPoints + 1) - V_x(V_NbPoints))
        Next
        ' Stops before dividing by Moment0. Average and variance keep their previous values.
        If Math.Abs(TOOLS_Misc.Lissage.Moment0) < 1.0E-30 Then
            MsgBox("error: 0th moment is =0")
            Exit Sub
        End If

        ' -----------------
        ' CALCUL DE LA MOYENNE
        TOOLS_Misc.Lissage.Average = 0
        For V_NbPoints = 1 To V - 1

            Dirac_Temp = 0.5 * (V_y(V_NbPoints + 1) + V_y(V_NbPoints))
            ' x is taken at the interval midpoint.
            x_Deriv = 0.5 * (V_x(V_NbPoints + 1) + V_x(V_NbPoints))

            TOOLS_Misc.Lissage.Average = TOOLS_Misc.Lissage.Average + Dirac_Temp * x_Deriv * (V_x(V_NbPoints + 1) - V_x(V_NbPoints))
        Next
        TOOLS_Misc.Lissage.Average = TOOLS_Misc.Lissage.Average / TOOLS_Misc.Lissage.Moment0

        ' -----------------
        ' calcul de la variance
        Dirac_Average = TOOLS_Misc.Lissage.Average
        TOOLS_Misc.Lissage.variance = 0
        For V_NbPoints = 1 To V - 1 ' attention a l'integration sans autre forme de proces

            Dirac_Temp = 0.5 * (V_y(V_NbPoints + 1) + V_y(V_NbPoints))
            x_Deriv = 0.5 * (V_x(V_NbPoints + 1) + V_x(V_NbPoints))

            ' Each interval adds its mean f times the squared distance of its midpoint from
            ' Average, times its width.
            TOOLS_Misc.Lissage.variance = TOOLS_Misc.Lissage.variance + Dirac_Temp * (x_Deriv - Dirac_Average) * (x_Deriv - Dirac_Average) * (V_x(V_NbPoints + 1) - V_x(V_NbPoints))
        Next
        TOOLS_Misc.Lissage.variance = TOOLS_Misc.Lissage.variance / TOOLS_Misc.Lissage.Moment0
        'fin traitement de la distribution de dirac
    End Sub

    ' ----------------------------------------------------------------------------------
    ' Nom ...........: LISS_Calcul_Xmin_Xmax
    ' Objet .........: calcule les xmin et xmax
    ' ----------------------------------------------------------------------------------
    Public Sub LISS_Calcul_XMinMax()
        Dim X As Double
        ' In automatic mode the range is copied from the data bounds; otherwise the user-entered
        ' Xmin_SI and Xmax_SI are used. A span below 1e-30, including min greater than max, shows
        ' a message and returns. The reticle bounds then keep their previous values.
        If TOOLS_Misc.Lissage.Xauto Then
            TOOLS_Misc.Lissage.Xmin_SI = VAR_InfoProperties(1).LowerX_Values_SI
            TOOLS_Misc.Lissage.Xmax_SI = VAR_InfoProperties(1).LargerX_Values_SI
            X = TOOLS_Misc.Lissage.Xmax_SI - TOOLS_Misc.Lissage.Xmin_SI
            If X < 1.0E-30 Then
                MsgBox("error : X min and max are not defined try to fit or reload the data ")
                Exit Sub
            End If
        Else
            X = TOOLS_Misc.Lissage.Xmax_SI - TOOLS_Misc.Lissage.Xmin_SI
            If X < 1.0E-30 Then
                MsgBox("error : X min and max are not defined fil the corresponding boxes or  use automatic values (validate autoX")
                Exit Sub
            End If
        End If

        ' ves pb d'effacementd des dates experimentales si l'on souhaite l'intetrvalle reticule
        ' alors on conserve les experiementales.
        TOOLS_Misc.Lissage.Reticule_XMin = TOOLS_Misc.Lissage.Xmin_SI
        ' Only an accepted range is copied into the reticle bounds that the sampling routines
        ' read.
        TOOLS_Misc.Lissage.Reticule_XMax = TOOLS_Misc.Lissage.Xmax_SI

    End Sub

    ' ----------------------------------------------------------------------------------
    ' Nom ...........: LISS_Impression
    ' Objet .........: imprime la courbe
    ' ---------------------------------------------------------------------------------
    Public Sub LISS_Impression()
        MsgBox("not working")
    End Sub

    ' ----------------------------------------------------------------------------------
    ' Nom ...........: LISS_lance_Graph_XY
    ' Objet .........: affichage d'un graphique synchronized_Param en X,Y
    ' ----------------------------------------------------------------------------------
    Sub LISS_lance_Graph_XY()
        '---- CONDITIONS DE SORTIE ----
        If Indice = 0 Then Exit Sub

        ' ON DOIT METTRE UN PLOT A JOUR ?
        If VAR_DisplayGraph_XY(Indice).Visible = False Then
            ' A hidden slot just has its graph cleared. No data is computed for it.
            Call TPF_Efface_Graph_XY()
            Exit Sub
        End If

        VAR_InfoGraph_XY(Indice).GraphDefault = False

        ' AFIN DE CALCULER EN FONCTION DU RETICULE MODIFIER DEPUIS LISSAGE
        LISS_Calcul_Graphdata_XY()

        '---- CREER UN NOUVEAU PLOT ? ----
        If Not Navigation.Flag_DisplayGraph Then

            ' ON EFFACE SI IL EN EXISTE UN DEJA
            If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then
                ' Outside display-graph mode, an open display-graph form is hidden. Its default
                ' instance is then set to Nothing, so the next access to My.Forms creates a new
                ' one.
                If Not My.Forms.m_frmGEN_DisplayGraph_XY Is Nothing Then
                    My.Forms.frmGEN_DisplayGraph_XY.Visible = False
                    My.Forms.frmGEN_DisplayGraph_XY = Nothing
                End If
                Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = False

            End If
        End If
        ' ON NE REDIMENTIONNE PLUS LE PLOT
        Navigation.Flag_DisplayGraph = False

        VAR_DisplayGraph_XY(Indice).Visible = True
        If frmVAR_Graph_XY(Indice) Is Nothing Then _
           frmVAR_Graph_XY(Indice) = New frmGEN_Graph_XY

        ' Shown with handlers suppressed, then redrawn from the freshly computed GraphData.
        Navigation.Flag_Initialization = True
        frmVAR_Graph_XY(Indice).Show()
        Navigation.Flag_Initialization = False

        frmVAR_Graph_XY(Indice).Activate()
        frmVAR_Graph_XY(Indice).Actualise_Graph(False)

        ' ACTUALISE LE TABLEAU DE DONNEES
        GEN_Calcul_TableData_XY_EditPoints()
        GEN_Calcul_TableData_XY_Analytical()
        GEN_Calcul_TableData_XY_Simulation()
        GEN_Calcul_TableData_XY_Optimized()

    End Sub

    ' ----------------------------------------------------------------------------------
    ' Nom ...........: LISS_Moteur
    ' Objet .........: sous-programme principal
    ' ----------------------------------------------------------------------------------
    Sub LISS_Moteur()
        ' Full recalculation driver. Indice is saved on entry and restored before refreshing, and
        ' Navigation.Moteur stays True until each return path clears it.
        Dim Temp_Indice As Integer
        Dim Temp_Indice_I As Integer

        Temp_Indice = Indice
        Navigation.Moteur = True

        ' In TeeChart editing mode, only the edit-points graph is redrawn.
        If Navigation.Flag_ModifGraph_TeeChart Then

            GEN_Lance_Graph_EditPoints()
            Navigation.Moteur = False
            Exit Sub
        End If

        Indice = Temp_Indice

        ' MODIFIE LES CONDITIONS
        If VAR_DataPoints(1).NbPoints < 1 Then GoTo L0
        ' Both the loaded data and the edit points of slot 1 must be non-empty. Otherwise only
        ' this form's controls are refreshed.
        If VAR_EditPoints(1).NbPoints < 1 Then GoTo L0

        '-----------------------------------------------
        ' CALCULE LA COURBE DE LISSAGE
        '-----------------------------------------------
        Call GEN_CalculFit_Fit()

        ' CALCUL LES EXRTRAEMA
        Call LISS_Calcul_XMinMax()

        ' The variance, and the selection form that shows it, are computed only for these two
        ' options.
        Select Case TOOLS_Misc.Lissage.OptionVariance

            Case "Dirac", "Heaviside"
                ' CALCUL LA VARIANCE
                Call LISS_Calcul_Variance()
                frmTOOLS_LISS_GraphTable_Selection.Actualise_Frames()

        End Select
        '-----------------------------------------------

        ' ON MET LE POINTEUR A 1
        Indice = 1

        '-----------------------------------------------
        ' ON MET A JOUR LES DEUX GRAPHES, SI ILS SONT OUVERTS
        Call GEN_Lance_Graph_EditPoints()

        ' Every slot is visited. LISS_lance_Graph_XY computes and shows the visible ones and
        ' clears the hidden ones.
        For Temp_Indice_I = 1 To GEN_IndexMax
            Indice = Temp_Indice_I
            Call LISS_lance_Graph_XY()
        Next Temp_Indice_I
        '-----------------------------------------------

        Indice = Temp_Indice
        '-----------------------------------------------
        ' INFO
        If Navigation.Feuille_Visible(FORM_GEN_EDITINFO) Then
            Navigation.Flag_Initialization = True
            frmGEN_Infos.Show()
            Navigation.Flag_Initialization = False
            frmGEN_Infos.Actualise_Frames()
        End If

        '-----------------------------------------------
        ' GRAPH XY
        '------------------------------------------------
        Indice = Temp_Indice
        ' An open display form is closed and shown again, with handlers suppressed during Show and
        ' notFirstTime, and then refreshed.
        If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = True Then
            frmGEN_DisplayGraph_XY.Close()
            frmGEN_DisplayGraph_XY.Visible = True
            Navigation.Flag_Initialization = True
            frmGEN_DisplayGraph_XY.Show()
            frmGEN_DisplayGraph_XY.notFirstTime()
            Navigation.Flag_Initialization = False
            frmGEN_DisplayGraph_XY.Activate()
            frmGEN_DisplayGraph_XY.Actualise_Frames()
        End If

        '-----------------------------------------------
        ' GRAPH EDITPOINTS
        '------------------------------------------------
        If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_EditPoints) Then
            frmGEN_DisplayGraph_EditPoints.Close()
            frmGEN_DisplayGraph_EditPoints.Visible = True
            Navigation.Flag_Initialization = True
            frmGEN_DisplayGraph_EditPoints.Show()
            frmGEN_DisplayGraph_EditPoints.notFirstTime()
            Navigation.Flag_Initialization = False
            frmGEN_DisplayGraph_EditPoints.Activate()
            frmGEN_DisplayGraph_EditPoints.Actualise_Frames()
        End If

        '-----------------------------------------------
        ' ACTUALISE
        Indice = Temp_Indice
        GEN_Actualisation_Feuilles()
        Actualise_Frames()

        Navigation.Moteur = False

        ' ON REGENERE LA TOOL-BARRE
        Indice = Temp_Indice

        ' Once the run is done, the XY graph of the saved slot is brought forward, unless the
        ' edit-points graph is visible.
        If Indice > 0 Then
            If VAR_DisplayGraph_EditPoints(Indice).Visible Then
            Else
                ' MONTRE LE GRAPHE
                If VAR_DisplayGraph_XY(Indice).Visible Then frmVAR_Graph_XY(Indice).Activate()
            End If
        End If

        Exit Sub

        '-----------------------------------------------
        ' PAS DE POINTS : ON ACTUALISE SEULEMENT
L0:
        ' Without points, no fit or graph is computed. The form is only refreshed and the run flag
        ' cleared.
        Actualise_Frames()
        Navigation.Moteur = False

    End Sub

    ' ----------------------------------------------------------------------------------
    ' Nom ...........: LISS_Reticule_Boucle
    ' Objet .........: recadre le reticule
    ' ----------------------------------------------------------------------------------
    Sub LISS_Reticule_Boucle()
        ' Copies Navigation.Reticule_Value into the data of each visible graph and redraws its
        ' reticle. It then activates either the edit-points graph or the XY graph of
        ' Reticule_Focus. Indice is left at the last value set and is not restored.
        Dim n As Integer

        ' ON RETICULE LE GRAPH EXPERIMENTAL
        Indice = 1
        ' The edit-points graph only ever uses slot 1.
        If VAR_DisplayGraph_EditPoints(1).Visible Then

            VAR_GraphData(Indice).Reticule_Value = Navigation.Reticule_Value
            Navigation.Flag_Initialization = True
            frmVAR_Graph_EditPoints(1).Show()
            Navigation.Flag_Initialization = False
            frmVAR_Graph_EditPoints(1).Actualise_Reticule()
        End If

        ' ON RETICULE LE GRAPH NUMERIQUE
        For n = 1 To GEN_IndexMax
            Indice = n
            If VAR_DisplayGraph_XY(Indice).Visible Then
                VAR_GraphData(Indice).Reticule_Value = Navigation.Reticule_Value
                Navigation.Flag_Initialization = True
                frmVAR_Graph_XY(Indice).Show()
                Navigation.Flag_Initialization = False
                frmVAR_Graph_XY(Indice).Actualise_Reticule()
            End If
        Next

        ' on montre l'un sur l'autre
        If Navigation.Reticule_GraphType = "EditPoints" Then
            frmVAR_Graph_EditPoints(1).Visible = True
            frmVAR_Graph_EditPoints(1).Activate()
        Else
            ' Reticule_Focus must name a slot whose graph form exists, because it is activated
            ' without a check.
            Indice = Navigation.Reticule_Focus
            frmVAR_Graph_XY(Indice).Visible = True
            frmVAR_Graph_XY(Indice).Activate()
        End If

    End Sub

End Class
