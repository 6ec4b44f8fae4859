' Edits a power-law fit for the data set chosen by a shared index. It shows the initial and fitted
' exponent and maximum, converting the maximum between SI and display units using the unit factor
' and shift of the edit-points graph. The form captures the shared Indice at load, restores it on
' focus, and most routines exit unless Indice equals that captured value. Validate_Renamed stores
' the text-box values in the shared power-fit record and refreshes the display; Calculate
' validates first and then runs the fitting engine; Accept turns the fitted values into the new
' initial values.
Option Strict Off
Option Explicit On
Friend Class frmGEN_Fit_Power
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Index of the data set this form instance edits, copied from GEN_Definitions.Indice at load;
   ''' routines compare it with the shared Indice so they act only on their own record.
   ''' </summary>
   Dim frmIndex As Integer

   Private Sub frmGEN_Fit_Power_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

         '
         Navigation.Flag_ActualiseFrames = True
         ' Sets the radio button from the stored Complementary value on each activation, with
         ' Flag_ActualiseFrames held true only for this assignment.
         optionComplementary.Checked = VAR_PowerFit(frmIndex).Complementary
         Navigation.Flag_ActualiseFrames = False
         '

   End Sub

   Private Sub frmGEN_Fit_Power_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.GotFocus, Me.Activated

      ' Because this handles both GotFocus and Activated, returning to this window points the
      ' shared index back at this form's data set before any button uses it.
      GEN_Definitions.Indice = frmIndex

   End Sub

   Private Sub frmGEN_Fit_Power_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

      Dim KeyCode As Short = eventArgs.KeyCode
      ' Modifier bits sit above bit 16 of KeyData, so integer division by &H10000 moves them down.
      ' With Shift, Control and Alt giving 1, 2 and 4, Ctrl+Shift gives 3; the And 7 keeps only
      ' those three bits.
      Dim Shift As Short = eventArgs.KeyData \ &H10000

         '
         Navigation.Flag_KeyCode = KeyCode
         Navigation.Flag_KeyShift = (Shift And 7)
         '

   End Sub

   Private Sub frmGEN_Fit_Power_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

      Dim KeyCode As Short = eventArgs.KeyCode
      Dim Shift As Short = eventArgs.KeyData \ &H10000
      '
         Navigation.Flag_KeyCode = 0
         Navigation.Flag_KeyShift = 0
      '
   End Sub

   Private Sub frmGEN_Fit_Power_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

      ' Lets the form's KeyDown and KeyUp handlers see keys typed into child controls.
      Me.KeyPreview = True
      '
      frmIndex = GEN_Definitions.Indice
      '
      ' ajuster la position de la fenetre
      Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "Gen_CoreyfitLeft", CStr(135))))
      ' Saved positions are read as text; if none exist, the defaults are 135 and 0.
      Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "Gen_CoreyfitTop", CStr(0))))
      Me.Width = 232
      Me.Height = 402
      ' Pulls a stored position back into view. For example, with a main height of 600 and a
      ' stored top of 500, 500 + 166 exceeds 600, so the top becomes 20.
      If Me.Top + 166 > GEN_Defaut.GEN_Info.Main_Height Then
         Me.Top = 20
      End If
      If Me.Left + 66 > GEN_Defaut.GEN_Info.Main_Width Then
         Me.Left = 66
      End If
      '
      ' donner la tonalite
      '
      Me.BackColor = GEN_Definitions.Color_EditFit
      '
      FrameHome.BackColor = GEN_Definitions.Color_EditFit
      optionDirect.BackColor = GEN_Definitions.Color_EditFit
      optionComplementary.BackColor = GEN_Definitions.Color_EditFit
      '
      pictDirect.BackColor = GEN_Definitions.Color_EditFit
      pictComplementary.BackColor = GEN_Definitions.Color_EditFit
      pictX.BackColor = GEN_Definitions.Color_EditFit
      '
      checkAlpha_Fit.BackColor = GEN_Definitions.Color_EditFit
      checkYMax_Fit.BackColor = GEN_Definitions.Color_EditFit
      '
      cmdCalculate.BackColor = GEN_Definitions.Color_Calculate
      cmdAccept.BackColor = GEN_Definitions.Color_Accept
      '
      txtAlpha_Final.BackColor = GEN_Definitions.Color_Read_Only
      txtYMax_Final.BackColor = GEN_Definitions.Color_Read_Only
      '
      Me.Text = GEN_Defaut.VAR_InfoProperties(Indice).Name
      '
      GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_POWER) = True
      '
   End Sub

   Private Sub frmGEN_Fit_Power_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

      ' The position is saved only in the normal window state, so minimized or maximized
      ' coordinates are never stored.
      If Not Me.WindowState = System.Windows.Forms.FormWindowState.Minimized _
      And Not Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
         SaveSetting(My.Application.Info.Title, "Settings_v8", "Gen_CoreyfitLeft", CStr(Me.Left))
         SaveSetting(My.Application.Info.Title, "Settings_v8", "Gen_CoreyfitTop", CStr(Me.Top))
      End If
      '
      GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_POWER) = False
      '
      If Not GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
            ' If the edit-points form is not open, hides the edit-points graph for this data set.
            If VAR_DisplayGraph_EditPoints(Indice).Visible Then
               VAR_DisplayGraph_EditPoints(Indice).Visible = False
               Dim OldIndice As Integer = Indice
               ' Indice is set to -1 only for the erase call and then restored, so the shared
               ' index is unchanged when this handler returns.
               Indice = -1
               Call GEN_Efface_GraphEditPoints()
               Indice = OldIndice
            End If
      End If
      '
   End Sub

   Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
      '
      Indice = frmIndex
      ' Copies the fitted values into the initial values; the refresh then shows both as equal.
      With GEN_Defaut.VAR_PowerFit(Indice)
         .Alpha_Initial_SI = .Alpha_SI
         .YMax_Initial_SI = .YMax_SI
      End With
      '
      Call Actualise_Frames()
      '
   End Sub

   Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click

      Indice = frmIndex
      ' Validation stores the text-box values in the record before the fit reads them.
      Call Validate_Renamed()
      Call CYD_Calculate()

   End Sub

   Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
      '
      Call Validate_Renamed()
      '
   End Sub

   ''' <summary>
   ''' Format strings travel in each text box's AccessibleDescription. Actualise_Frames writes them
   ''' there, and this routine copies them back into the record.
   ''' </summary>
   Public Sub Actualise_Format()
      '
      If Indice <> frmIndex Then Exit Sub
      '
      With GEN_Defaut.VAR_PowerFit(Indice)
         .Alpha_Initial_F = txtAlpha_Initial.AccessibleDescription
         .YMax_Initial_F = txtYMax_Initial.AccessibleDescription
         .Alpha_F = txtAlpha_Final.AccessibleDescription
         .YMax_F = txtYMax_Final.AccessibleDescription
      End With
      '
   End Sub

   ''' <summary>
   ''' Shows the maximum as SI / factor − shift, the inverse of the conversion in Validate_Renamed.
   ''' With factor 1000, shift 0 and SI 2000, the box shows 2. A factor not above 1e-30 triggers a
   ''' warning and is replaced by 1.
   ''' </summary>
   Public Sub Actualise_Frames()

      ' attention, cette sous programme ne peut etre lancee que dans le programme Validate_Renamed
      '  car les donnees d'entree ynit,ymul,yshift,xnit,xmul,yshift
      '  sont disponibles seulement dans la forme initiale (non variable)
      '  pour eviter un bcp. trop grand de manipulation
      '  tandis que toutes celles marquees SI sont automatiquement modifiees dans
      ' le sous programme de mise a jour des zones
      '
      Dim YMul As Double, YShift As Double
      Dim Test As String = "", Nb As Double
      '

      If Indice = 0 Then Exit Sub
      '
      If Indice <> frmIndex Then Exit Sub
      '
      Test = "error in unit factor, will continue with 1 check the definition of units"
      '
      With GEN_Defaut.VAR_InfoGraph_EditPoints(Indice)
         If .UnitYFactor > 1.0E-30 Then YMul = .UnitYFactor Else MsgBox(Test) : YMul = 1
         YShift = .UnitYshift
      End With
      '
      With GEN_Defaut.VAR_PowerFit(Indice)
         If .Complementary Then optionComplementary.Checked = True Else optionComplementary.Checked = False
         ' A True Boolean is -1, so -CInt gives 1 (Checked) and False gives 0 (Unchecked).
         checkAlpha_Fit.CheckState = -CInt(.Alpha_Fit)
         checkYMax_Fit.CheckState = -CInt(.YMax_Fit)
         '
         Nb = .Alpha_Initial_SI
         txtAlpha_Initial.Text = Format(Nb, .Alpha_Initial_F)
         txtAlpha_Initial.AccessibleDescription = .Alpha_Initial_F
         '
         Nb = .Alpha_SI
         txtAlpha_Final.Text = Format(Nb, .Alpha_F)
         txtAlpha_Final.AccessibleDescription = .Alpha_F
         '
         If Math.Abs(.YMax_Initial_SI) < 1.0E-30 Then .YMax_Initial_SI = 1
         Nb = .YMax_Initial_SI / YMul - YShift
         txtYMax_Initial.Text = Format(Nb, .YMax_Initial_F)
         txtYMax_Initial.AccessibleDescription = .YMax_Initial_F
         '
         Nb = .YMax_SI / YMul - YShift
         txtYMax_Final.Text = Format(Nb, .YMax_F)
         txtYMax_Final.AccessibleDescription = .YMax_F

      End With
      '
   End Sub

   ''' <summary>
   ''' Marks the fit type as power and copies the x limits of the edit points into the properties
   ''' record and into power-fit entries 2 and 3. It stops if the initial maximum is zero, then
   ''' calls Select_Moteur with Fit_Asked true only during that call.
   ''' </summary>
   Private Sub CYD_Calculate()
      '

      If Indice = 0 Then Exit Sub
      '
      If Indice <> frmIndex Then Exit Sub
      '
      GEN_Defaut.Navigation.Feuille_Nb = 15
      '
      GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = "power"
      '
      With GEN_Defaut.VAR_EditPoints(Indice)
         GEN_Defaut.VAR_InfoProperties(Indice).LowerX_Values_SI = .LowerX_Values_SI
         GEN_Defaut.VAR_InfoProperties(Indice).LargerX_Values_SI = .LargerX_Values_SI
      End With
      ' verifie que les valeurs sont differents de 0
      With GEN_Defaut.VAR_PowerFit(Indice)
         If Math.Abs(.YMax_Initial_SI) < 1.0E-30 Then
            MsgBox("error : a cannot be zero")
            Exit Sub
         End If
      End With
      ' recopier les limites
      GEN_Defaut.VAR_PowerFit(2).SatMin_SI = GEN_Defaut.VAR_EditPoints(Indice).LowerX_Values_SI
      GEN_Defaut.VAR_PowerFit(2).SatMax_SI = GEN_Defaut.VAR_EditPoints(Indice).LargerX_Values_SI
      GEN_Defaut.VAR_PowerFit(3).SatMin_SI = GEN_Defaut.VAR_EditPoints(Indice).LowerX_Values_SI
      GEN_Defaut.VAR_PowerFit(3).SatMax_SI = GEN_Defaut.VAR_EditPoints(Indice).LargerX_Values_SI
      '
      GEN_Defaut.Navigation.Fit_Asked = True
      Call GEN_Selection_FULL.Select_Moteur()
      GEN_Defaut.Navigation.Fit_Asked = False

   End Sub

   Public Sub Validate_Renamed()
      '
      Dim YMul As Double, YShift As Double, Test As String
      '
      ' chercher le facteur multiplicatif des valeurs
      Dim flag As Boolean = False
      Test = "" 'recherche erreur format
      ' Any failed CDbl conversion jumps to scanerror. Fields assigned before the failure keep
      ' their new values; for example, if the exponent text is not numeric, Complementary and the
      ' fit flags are already stored.
      On Error GoTo scanerror
      '
      If Indice = 0 Then Exit Sub
      '
      If Indice <> frmIndex Then Exit Sub
      '
      GEN_Defaut.Navigation.Modif = True
      '
      Test = "error in unit factor, will continue with 1 check the definition of units"
      '
      With GEN_Defaut.VAR_InfoGraph_EditPoints(Indice)
         If .UnitYFactor > 1.0E-30 Then YMul = .UnitYFactor Else MsgBox(Test) : YMul = 1
         YShift = .UnitYshift
      End With
      '
      With GEN_Defaut.VAR_PowerFit(Indice)
         '
         If optionComplementary.Checked Then
            .Complementary = True
         Else
            .Complementary = False
         End If
         '
         .Alpha_Fit = CBool(-checkAlpha_Fit.CheckState)
         .YMax_Fit = CBool(-checkYMax_Fit.CheckState)
         '
         .Alpha_Initial_SI = CDbl(txtAlpha_Initial.Text)
         ' Converts the entered a from display units to SI as (text + shift) × factor. For example,
         ' factor 1000, shift 0 and text 2 give 2000.
         .YMax_Initial_SI = (CDbl(txtYMax_Initial.Text) + YShift) * YMul
         '
         ' par defaut la valeur de fit = valeur initiale pour rester avec cette valeur
         ' si on valide meme sans faire le fit
         .Alpha_SI = .Alpha_Initial_SI
         .YMax_SI = .YMax_Initial_SI
         '
         Call Actualise_Format()
         ' Actualise_Format runs first so that the formats currently held by the text boxes are
         ' kept in the record, and Actualise_Frames then reformats with them.
         Call Actualise_Frames()
         '
      End With
      '
      Exit Sub
scanerror:
      MsgBox("error: missing or nonnumeric data")
      '
   End Sub

   Private Sub txtAlpha_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAlpha_Initial.Enter
      '
      GEN_Fonctions.SelectAllText(Me.ActiveControl)
      '
   End Sub

   Private Sub txtYMax_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYMax_Initial.Enter
      '
      GEN_Fonctions.SelectAllText(Me.ActiveControl)
      '
   End Sub

End Class
