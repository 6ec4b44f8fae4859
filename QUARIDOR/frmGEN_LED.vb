' An MDI child form shows one channel's value as a large readout, with a caption and a unit
' selector. Load reads the saved position and size from VAR_DisplayLED at the slot held in Indice,
' and resets a position that falls too far right or down in the main window. Actualise_Frames
' converts the stored SI value into the chosen unit and formats it. Actualise_Size rescales the
' fonts and controls from the form width. Leaving the text box, losing focus and closing write the
' geometry back, and the shared Navigation flags stop handlers from running during load,
' initialization and refresh.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Public Class frmGEN_LED

    Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Slot in VAR_DisplayLED, Channel and frmVAR_LED that this form serves, copied from Indice at
  ''' load.
  ''' </summary>
  Public frmIndex As Integer
    ''' <summary>
    ''' Both fonts are kept so that Actualise_Size can dispose of the previous one after assigning
    ''' its replacement.
    ''' </summary>
    Private captionFont As System.Drawing.Font
    Private displayFont As System.Drawing.Font
    Private Declare Function LockWindowUpdate Lib "user32" (ByVal hwnd As Integer) As Integer
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()

        'Ceci appel est requis par le concepteur.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Me.MdiParent = frmGEN_Main
        ' Load runs here and again through the Load event when the form is first shown, so Indice
        ' must still hold this form's slot at both times.
        frmGEN_LED_Load(Nothing, Nothing)
        frmGEN_Main.Show()

    End Sub

    Private Sub frmGEN_LED_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The modifier bits of KeyData lie at &H10000 and above, so dividing by it gives Shift 1,
        ' Control 2 and Alt 4.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        ' Because \ binds tighter than And, the mask is 7, which keeps only those three modifier
        ' bits; FormClosing tests for Control alone (2).
        Navigation.Flag_KeyShift = (Shift And (System.Windows.Forms.Keys.Shift + System.Windows.Forms.Keys.Control + System.Windows.Forms.Keys.Alt) \ &H10000)
    End Sub

    Private Sub frmGEN_LED_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Releasing any key clears both flags.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmGEN_LED_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ML As Integer
        Dim MT As Integer

        Me.KeyPreview = True
        frmIndex = Indice

        Me.Text = VAR_DisplayLED(frmIndex).Title

        Navigation.Flag_Load = True

        MT = VAR_DisplayLED(frmIndex).FrmTop
        ML = VAR_DisplayLED(frmIndex).FrmLeft
        If GEN_Info.SousCategorie Is Nothing Then GEN_Info.SousCategorie = ""
        If GEN_Info.SousCategorie = "PMD_Multi" Then
            ' Under PMD_Multi, the position 312,0 is moved to 518,3.
            If ML = 312 And MT = 0 Then
                ML = 518
                MT = 3
            End If
        End If
        ' Saved sizes of 66 or less count as unset, and 200 is used instead.
        If VAR_DisplayLED(frmIndex).FrmHeight > 66 Then
            Me.Height = VAR_DisplayLED(frmIndex).FrmHeight
        Else
            Me.Height = 200
        End If
        If VAR_DisplayLED(frmIndex).FrmWidth > 66 Then
            Me.Width = VAR_DisplayLED(frmIndex).FrmWidth
        Else
            Me.Width = 200
        End If
        If GEN_Info.SousCategorie = "PMD_Multi" Then
            Me.Width = 250
            cboValue_Unit.Left = cboValue_Unit.Left + 200
            Me.Text = VAR_DisplayLED(frmIndex).Caption
        End If

        ' For example, MT 600 with Main_Height 700 gives 766 > 700, so the top resets to 20.
        If MT + 166 > GEN_Info.Main_Height Then MT = 20
        If ML + 66 > GEN_Info.Main_Width Then ML = 66

        ' While Flag_Load is True, Actualise_Size leaves the saved geometry and height alone
        ' during the size changes above.
        Navigation.Flag_Load = False
        ' Slot 66 marks this kind of form as open, and FormClosed clears it.
        Navigation.Feuille_Visible(66) = True

        Me.Top = New System.Drawing.Point(CInt(ML), CInt(MT)).Y
        Me.Left = New System.Drawing.Point(CInt(ML), CInt(MT)).X
        lblCaption.Select()

    End Sub
  
  Private Sub frmGEN_LED_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.LostFocus

      Dim I As Integer = frmIndex

      With VAR_DisplayLED(I)
          .FrmAspect_Ratio = 0.5
          .FrmLeft = Me.Left
          .FrmTop = Me.Top
          ' The stored height is derived as half the width plus 34 (width 400 gives 234), not read
          ' from the form.
          .FrmHeight = .FrmAspect_Ratio * Me.Width + 34
          .FrmWidth = Me.Width
      End With


  End Sub
    Private Sub frmGEN_LED_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancel is read and then written back unchanged, so this handler never stops a close.
        Dim Cancel As Boolean = eventArgs.Cancel

        With VAR_DisplayLED(frmIndex)
            .FrmLeft = Me.Left
            .FrmTop = Me.Top
            .FrmHeight = Me.Height
            .FrmWidth = Me.Width
        End With

        ' Only a user close of a visible display hides it and calls Select_Retour_LEDUnload, plus
        ' GEN_Nettoyage_Ecran_Perm when Control alone was held; closes driven by the program skip
        ' this.
        If eventArgs.CloseReason = System.Windows.Forms.CloseReason.UserClosing And VAR_DisplayLED(frmIndex).Visible = True Then
            VAR_DisplayLED(frmIndex).Visible = False
            Select_Retour_LEDUnload()
            Select Case Navigation.Flag_KeyShift
                Case 2
                    GEN_Nettoyage_Ecran_Perm()
            End Select

            Navigation.Flag_KeyShift = 0
        Else
            'Unload demandé par Prgm-> : rien à faire
        End If

        ' The form slot is cleared on every close path.
        frmVAR_LED(frmIndex) = Nothing
        eventArgs.Cancel = Cancel
    End Sub

  Private Sub frmGEN_LED_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
      If Navigation.Flag_Initialization Then Exit Sub
      Actualise_Size()
  End Sub

  Private Sub frmGEN_LED_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
      Navigation.Feuille_Visible(66) = False
    End Sub

    Private Sub cboValue_Unit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboValue_Unit.SelectedIndexChanged
        ' Actualise_Frames sets this flag, so its own write to cboValue_Unit.Text does not come
        ' back in here.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        With Channel(frmIndex)
            .Value_U = cboValue_Unit.Text
            ' An empty selection falls back to the first unit in the list.
            If .Value_U = "" Then .Value_U = CStr(cboValue_Unit.Items.Item(0))
            .Value_UnitFactor = Factor_Unit(.TypeMeasure, .Value_U)
            .Value_Unit_Shift = Shift_Unit(.TypeMeasure, .Value_U, 0)
        End With

        ' The unit is copied to the display record so that Actualise_Frames uses it, and the
        ' panels that are open are then refreshed.
        VAR_DisplayLED(frmIndex).Value_U = Channel(frmIndex).Value_U
        Actualise_Frames()

        If Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) Then frmLabCon_Panel.Actualise_Frames()
        If Navigation.Feuille_Visible(FORM_PERM_ATAP) Then frmATAP_Panel.Actualise_Frames()

    End Sub

    Private Sub txtDisplay_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDisplay.Leave

        Dim I As Integer = frmIndex

        With VAR_DisplayLED(I)
            .FrmAspect_Ratio = 0.5
            .FrmLeft = Me.Left
            .FrmTop = Me.Top
            .FrmHeight = .FrmAspect_Ratio * Me.Width + 34
            .FrmWidth = Me.Width
        End With
    End Sub

    ''' <summary>
    ''' Reads back the format string that Actualise_Frames stored in AccessibleDescription.
    ''' </summary>
    Public Sub Actualise_Format()
        With VAR_DisplayLED(frmIndex)
            .Value_F = txtDisplay.AccessibleDescription
        End With
    End Sub

    Public Sub Actualise_Frames()

        Dim value_user As Double
        Dim factor As Double
        Dim shift As Double

        Navigation.Flag_ActualiseFrames = True
        With VAR_DisplayLED(frmIndex)
            .Caption = Channel(frmIndex).Name
            'Estimation of user U: have to keep consistency with "user" SI- value ==> may slightly differ from Channel value
            ' 1 the case the system defined factors have changed: must be reevaluated
            If Get_UnitType(.Value_U, 0) <> Channel(frmIndex).TypeMeasure Then
                'reset
                .unit_type = Channel(frmIndex).TypeMeasure
                ' The unit is reset to the channel's unit when the saved unit no longer belongs to
                ' the channel's measure type.
                .Value_U = Channel(frmIndex).Value_U
            End If

            ' The combo is refilled with the units of unit_type on every refresh.
            Call GEN_Combo_Unit(cboValue_Unit, .unit_type)

            If .Value_U = "" Then .Value_U = CStr(cboValue_Unit.Items.Item(0))
            cboValue_Unit.Text = .Value_U

            factor = Factor_Unit(.unit_type, .Value_U)
            ' A non-positive factor is reported and replaced by 1, so the division below always
            ' runs.
            If factor <= 0 Then
                MsgBox("error in unit - frmGEN_LED", MsgBoxStyle.OkOnly)
                factor = 1
            End If
            lblCaption.Text = .Caption
            ' The displayed value is Value_SI / factor - shift; for example, SI 10, factor 2 and
            ' shift 1 show 4.
            value_user = .Value_SI / factor
            shift = Shift_Unit(.unit_type, .Value_U, 0)
            value_user = value_user - shift
            txtDisplay.Text = Format(value_user, .Value_F)
            ' The format string travels in AccessibleDescription for Actualise_Format.
            txtDisplay.AccessibleDescription = .Value_F
        End With

        Actualise_Size()
        Navigation.Flag_ActualiseFrames = False

    End Sub


    Public Sub Actualise_Size()
        Dim XX As Single
        Dim YY As Single
        Dim newFontSize As Double

        ' Minimized and maximized bounds are neither saved nor laid out.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub
        If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then Exit Sub

        Me.SuspendLayout()

        If Navigation.Flag_Load = False Then
            With VAR_DisplayLED(frmIndex)

                .FrmAspect_Ratio = 0.5
                .FrmLeft = Me.Left
                .FrmTop = Me.Top
                .FrmHeight = .FrmAspect_Ratio * Me.Width + 34
                .FrmWidth = Me.Width
                ' Outside load, the height is forced to half the width plus 34 on every resize.
                Me.SetBounds(Me.Left, Me.Top, Me.Width, .FrmHeight)
            End With
        End If
        XX = Me.Width
        ' YY leaves out the same 34 pixels that the height formula adds.
        YY = Me.Height - 34
        ' The font gets 12 points per 266.7 pixels of width; width 400 gives 18 for the caption
        ' and 72 for the display.
        newFontSize = 12 * XX / (1280 / 4.8)
        ' The caption is placed and refonted only while some width remains for it beside the
        ' combo.
        If 0.85 * XX - cboValue_Unit.Width > 0 Then
            lblCaption.SetBounds(0.05 * XX, 0.05 * YY, 0.85 * XX - cboValue_Unit.Width, 0.2 * YY)
            Dim oldCaptionFont As System.Drawing.Font = captionFont
            captionFont = New System.Drawing.Font(lblCaption.Font.FontFamily, CSng(newFontSize), lblCaption.Font.Style)
            lblCaption.Font = captionFont
            If oldCaptionFont IsNot Nothing Then oldCaptionFont.Dispose()
        End If

        Dim oldDisplayFont As System.Drawing.Font = displayFont
        displayFont = New System.Drawing.Font(txtDisplay.Font.FontFamily, CSng(4 * newFontSize), txtDisplay.Font.Style)
        txtDisplay.Font = displayFont
        If oldDisplayFont IsNot Nothing Then oldDisplayFont.Dispose()
        txtDisplay.SetBounds(0, 0.43 * YY, XX, txtDisplay.Height)

            With cboValue_Unit
                ' The combo moves only when the product of the free width and its centred top is
                ' positive; it is then set 10% in from the right and centred vertically on the
                ' caption.
                If (XX - .Width - 0.05 * XX) * (lblCaption.Top + 0.5 * lblCaption.Height - 0.5 * .Height) > 0 Then
                    .Left = CInt(XX - .Width - 0.1 * XX)
                    .Top = CInt(lblCaption.Top + 0.5 * lblCaption.Height - 0.5 * .Height)

                End If
            End With

        Me.ResumeLayout()

    End Sub
End Class
