' Lets the user edit the starting values of a three-parameter fit (epsilon, a and b) for one
' indexed data set, choose which of them are fitted, and launch the fit. Values are stored in SI
' units and shown in the user's units: the X unit factor and shift apply to epsilon, and the Y
' unit factor and shift apply to a and b. The shared index GEN_Definitions.Indice selects the
' record, so Load captures it and activation puts it back. Actualise_Frames shows the stored
' record, and Validate_Renamed writes the entries back and starts the fit. Accept copies the
' fitted results into the initial values.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars

Friend Class frmGEN_Fit_LogX
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Index of the data set this form edits, captured once in Load; Actualise_Frames draws nothing
    ''' unless the shared index equals it.
    ''' </summary>
    Dim frmIndex As Integer
	
    ''' <summary>
    ''' Publishes the held key and its modifiers in the shared navigation state; KeyPreview, set in
    ''' Load, sends keys here even when a child control has focus.
    ''' </summary>
    Private Sub frmGEN_Fit_LogX_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData keeps the modifiers in its high bits, so dividing by &H10000 gives Shift=1,
        ' Control=2 and Alt=4, which the And 7 keeps. For example, Ctrl+A is &H20041, and &H20041
        ' \ &H10000 gives 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
        GEN_Defaut.Navigation.Flag_KeyShift = (Shift And 7)
    End Sub

    ''' <summary>
    ''' Clears both flags on release, so they only describe a key that is currently held down.
    ''' </summary>
    Private Sub frmGEN_Fit_LogX_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        GEN_Defaut.Navigation.Flag_KeyCode = 0
        GEN_Defaut.Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmGEN_Fit_LogX_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '------------------ 5.22d + ------------------------------

        Me.KeyPreview = True

        ' The shared index must already point at the wanted data set when the form loads.
        frmIndex = GEN_Definitions.Indice

        '-----------------quaridor 7b modif calcul------------------------
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "var_logxfit(indice)Left", "135")))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "var_logxfit(indice)Top", "0")))
        Me.Width = 210
        Me.Height = 538

        ' Keeps a restored position on screen. For example, a saved Top of 900 with a Main_Height
        ' of 800 gives 900 + 166 > 800, so Top becomes 20.
        If (Me.Top + 166) > GEN_Defaut.GEN_Info.Main_Height Then
            Me.Top = 20
        End If

        If (Me.Left + 66) > GEN_Defaut.GEN_Info.Main_Width Then
            Me.Left = 66
        End If
        
		Me.BackColor = GEN_Definitions.Color_EditFit

		Me.checkA_Fit.BackColor = GEN_Definitions.Color_EditFit
		Me.checkB_Fit.BackColor = GEN_Definitions.Color_EditFit
		Me.checkEps_Fit.BackColor = GEN_Definitions.Color_EditFit

		Me.cmdValidate.BackColor = GEN_Definitions.Color_Calculate
		Me.cmdAccept.BackColor = GEN_Definitions.Color_Accept

        Me.txtA_Final.BackColor = GEN_Definitions.Color_Read_Only
        Me.txtB_Final.BackColor = GEN_Definitions.Color_Read_Only
        Me.txtEps_Final.BackColor = GEN_Definitions.Color_Read_Only

        Me.Text = GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).Name

        ' This flag is cleared again in FormClosed and is tested there for the edit-points window.
        GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_LOG_X) = True

    End Sub

    ''' <summary>
    ''' Activating this form makes its own data set the current one again for all code that reads
    ''' the shared index.
    ''' </summary>
    Private Sub frmGEN_Fit_LogX_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.GotFocus, MyBase.Activated
        GEN_Definitions.Indice = frmIndex
    End Sub

    Private Sub frmGEN_Fit_LogX_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Saves the bounds only in the normal window state, because minimized or maximized bounds
        ' would restore badly.
        If Not Me.WindowState = FormWindowState.Minimized And Not Me.WindowState = FormWindowState.Maximized Then
            ' modif7c enregistrement de l'état
            SaveSetting(My.Application.Info.Title, "Settings_v8", "var_logxfit(indice)Left", Me.Left)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "var_logxfit(indice)Top", Me.Top)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "var_logxfit(indice)Width", Me.Width)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "var_logxfit(indice)Height", Me.Height)
        End If

        GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_LOG_X) = False
        ' The edit-points graph is hidden only when the edit-points window is closed as well.
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = False Then
            If GEN_Defaut.VAR_DisplayGraph_EditPoints(GEN_Definitions.Indice).Visible = True Then
                GEN_Defaut.VAR_DisplayGraph_EditPoints(GEN_Definitions.Indice).Visible = False
                Dim oldIndice As Integer = GEN_Definitions.Indice
                ' The erase call runs with the shared index at -1, and the previous index is put
                ' back afterwards.
                GEN_Definitions.Indice = -1
                GEN_Gestion_Graphs.GEN_Efface_GraphEditPoints()
                GEN_Definitions.Indice = oldIndice
            End If
        End If
    End Sub
	
	''' <summary>
	''' Shows the stored SI values in user units as SI / factor - shift, the inverse of
	''' Validate_Renamed. For example, an SI value of 0.5 with factor 0.1 and shift 0 displays as 5.
	''' </summary>
	Public Sub Actualise_Frames()
        Dim Unit_X_Factor As Double
        Dim Unit_Y_Factor As Double
        Dim Unit_X_Shift As Double
        Dim Unit_Y_Shift As Double

        Dim Buffer As String
        Buffer = ""

        ' An index of 0, or any index other than this form's own, leaves every control unchanged.
        If GEN_Definitions.Indice = 0 Then Exit Sub
        If GEN_Definitions.Indice <> frmIndex Then Exit Sub

        Buffer = "error in unit factor, will continue with 1 check the definition of units"

        With GEN_Defaut.VAR_InfoGraph_EditPoints(GEN_Definitions.Indice)
            ' A factor of zero or below 1e-30, including a negative one, is replaced by 1 after a
            ' message, so the division below never divides by zero.
            If .UnitXFactor > 1.0E-30 Then
                Unit_X_Factor = .UnitXFactor
            Else
                MsgBox(Buffer)
                Unit_X_Factor = 1.0
            End If

            If .UnitYFactor > 1.0E-30 Then
                Unit_Y_Factor = .UnitYFactor
            Else
                MsgBox(Buffer)
                Unit_Y_Factor = 1.0
            End If
            Unit_X_Shift = .UnitXshift
            Unit_Y_Shift = .UnitYshift
        End With


        With GEN_Defaut.VAR_LogXFit(GEN_Definitions.Indice)
            '------- Epsilon ------------------
            Me.checkEps_Fit.CheckState = CType(-.Eps_Fit, System.Windows.Forms.CheckState)
            Dim currentValue As Double = .Eps_Initial_SI / Unit_X_Factor - Unit_X_Shift
            Me.txtEps_Initial.Text = VB.Format(currentValue, .Eps_Initial_F)
            ' Each text box keeps its format string in AccessibleDescription; Actualise_Format
            ' copies it back into the record.
            Me.txtEps_Initial.AccessibleDescription = .Eps_Initial_F
            currentValue = .Eps_SI / Unit_X_Factor - Unit_X_Shift
            Me.txtEps_Final.Text = VB.Format(currentValue, .Eps_Final_F)
            Me.txtEps_Final.AccessibleDescription = .Eps_Final_F
            '------- a --------------------------
            Me.checkA_Fit.CheckState = CType(-.a_Fit, System.Windows.Forms.CheckState)
            currentValue = .a_Initial_SI / Unit_Y_Factor - Unit_Y_Shift
            Me.txtA_Initial.Text = VB.Format(currentValue, .a_Initial_F)
            Me.txtA_Initial.AccessibleDescription = .a_Initial_F
            currentValue = .a_SI / Unit_Y_Factor - Unit_Y_Shift
            Me.txtA_Final.Text = VB.Format(currentValue, .a_Final_F)
            Me.txtA_Final.AccessibleDescription = .a_Final_F
            '------- b --------------------------
            Me.checkB_Fit.CheckState = CType(-.b_Fit, System.Windows.Forms.CheckState)
            currentValue = .b_Initial_SI / Unit_Y_Factor - Unit_Y_Shift
            Me.txtB_Initial.Text = VB.Format(currentValue, .b_Initial_F)
            Me.txtB_Initial.AccessibleDescription = .b_Initial_F
            currentValue = .b_SI / Unit_Y_Factor - Unit_Y_Shift
            Me.txtB_Final.Text = VB.Format(currentValue, .b_Final_F)
            Me.txtB_Final.AccessibleDescription = .b_Final_F
        End With

    End Sub
	
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Writes the six format strings back into the record at the current shared index, not at
    ''' frmIndex.
    ''' </summary>
    Public Sub Actualise_Format()
        With GEN_Defaut.VAR_LogXFit(GEN_Definitions.Indice)
            .Eps_Initial_F = txtEps_Initial.AccessibleDescription
            .Eps_Final_F = txtEps_Final.AccessibleDescription
            .a_Initial_F = txtA_Initial.AccessibleDescription
            .a_Final_F = txtA_Final.AccessibleDescription
            .b_Initial_F = txtB_Initial.AccessibleDescription
            .b_Final_F = txtB_Final.AccessibleDescription
        End With
    End Sub

    ''' <summary>
    ''' Reads the check boxes and initial values, converts them to SI, checks epsilon, seeds the
    ''' fitted values and runs the fit engine.
    ''' </summary>
    Public Sub Validate_Renamed()
        Dim Unit_X_Factor As Double
        Dim Unit_Y_Factor As Double
        Dim Unit_X_Shift As Double
        Dim Unit_Y_Shift As Double
        Dim Buffer As String
        Dim currentValue As Double
        Dim Validate As Boolean
        Validate = False

        ' Any runtime error, such as CDbl on empty or non-numeric text, jumps to the handler,
        ' which lowers Fit_Asked and shows the error text. Navigation.Modif has already been set
        ' by then.
        On Error GoTo Error_Renamed

        GEN_Defaut.Navigation.Modif = True

        Buffer = ""

        Buffer = "error in unit factor, will continue with 1 check the definition of units"

        With GEN_Defaut.VAR_InfoGraph_EditPoints(GEN_Definitions.Indice)
            If .UnitXFactor > 1.0E-30 Then
                Unit_X_Factor = .UnitXFactor
            Else
                MsgBox(Buffer)
                Unit_X_Factor = 1.0
            End If
            If .UnitYFactor > 1.0E-30 Then
                Unit_Y_Factor = .UnitYFactor
            Else
                MsgBox(Buffer)
                Unit_Y_Factor = 1.0
            End If
            Unit_X_Shift = .UnitXshift
            Unit_Y_Shift = .UnitYshift
        End With

        With GEN_Defaut.VAR_LogXFit(GEN_Definitions.Indice)
            '------- Epsilon ---------------
            .Eps_Fit = CBool(-Me.checkEps_Fit.CheckState)
            currentValue = CDbl(Me.txtEps_Initial.Text)
            ' SI = factor * (entered + shift). For example, 5 with factor 0.1 and shift 0 stores
            ' 0.5.
            .Eps_Initial_SI = Unit_X_Factor * (currentValue + Unit_X_Shift)
            '------- a ----------------------
            .a_Fit = CBool(-Me.checkA_Fit.CheckState)
            currentValue = CDbl(Me.txtA_Initial.Text)
            .a_Initial_SI = Unit_Y_Factor * (currentValue + Unit_Y_Shift)
            '------- b ---------------------
            .b_Fit = CBool(-Me.checkB_Fit.CheckState)
            currentValue = CDbl(Me.txtB_Initial.Text)
            .b_Initial_SI = Unit_Y_Factor * (currentValue + Unit_Y_Shift)
            '-----------------
            If .Eps_Initial_SI < 0.000000000000000000000000000001 Then
                MsgBox(" epsilon  must be larger than 10-30")
                Exit Sub
            ElseIf .Eps_Initial_SI > 0.49 Then
                MsgBox(" epsilon must be lower than 0.49")
                Exit Sub
            Else
                ' SI and initials are set to same values
                .Eps_SI = .Eps_Initial_SI
                .a_SI = .a_Initial_SI
                .b_SI = .b_Initial_SI
            End If
        End With

        GEN_Defaut.Navigation.Feuille_Nb = 25
        GEN_Definitions.Indice = GEN_Definitions.Indice
        ' Tags the data set's analytical type with this fit's name.
        GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type = "log(1-X/X)"

        '------------acces paramètres globaux-----------------
        ' Validate active le bouton accept : tous les paramètres sont mis à jour, sauf les indices
        '   vers les fenêtres visibles
        Actualise_Format()

        ' Fit_Asked stays raised only while Select_Moteur runs, and both the normal path and the
        ' error path lower it afterwards.
        GEN_Defaut.Navigation.Fit_Asked = True

        GEN_Defaut.Navigation.Fit_Asked = True

        GEN_Selection_FULL.Select_Moteur()

        GEN_Defaut.Navigation.Fit_Asked = False

        Exit Sub

        '--------------------------------------------------------------------------------
        '--------------------------------------------------------------------------------
Error_Renamed:

        GEN_Defaut.Navigation.Fit_Asked = False
        MsgBox("error: " & Err.Description)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Makes the last fitted result the starting point of the next validation. The redisplay
    ''' happens only if the shared index still equals this form's index.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
        With GEN_Defaut.VAR_LogXFit(GEN_Definitions.Indice)
            .Eps_Initial_SI = .Eps_SI
            .a_Initial_SI = .a_SI
            .b_Initial_SI = .b_SI
        End With
        Actualise_Frames()
    End Sub

    ''' <summary>
    ''' Opens the bounds form, brings it to the front and refreshes its contents.
    ''' </summary>
    Private Sub cmdBounds_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBounds.Click
        frmGEN_Fit_Bounds.Visible = True
        frmGEN_Fit_Bounds.Activate()
        frmGEN_Fit_Bounds.Actualise_Frames()
    End Sub

End Class
