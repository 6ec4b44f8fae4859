' Mirrors the shared smoothing settings in Lissage and the eight VAR_DisplayGraph_XY visibility
' flags into this form's controls, and writes user edits back to them. Actualise_Frames fills the
' controls while Navigation.Flag_ActualiseFrames is raised, so the change handlers that fire
' meanwhile return early instead of recomputing. User edits go through Validate_Renamed or
' Affiche_Graph_XY, which set Navigation.Modif, rerun frmTOOLS_LISS_Home.LISS_Moteur and, for
' Validate_Renamed, refresh the controls. Load and FormClosed restore and save the window position
' through registry settings and keep this form's Navigation.Feuille_Visible entry current. Option
' Compare Text makes string tests case-insensitive, which the variance Select Case below relies
' on.
Option Compare Text
Partial Friend Class frmTOOLS_LISS_GraphTable_Selection
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Publishes the pressed key and its modifiers in Navigation so shared code can test them while
    ''' the key is held.
    ''' </summary>
    Private Sub frmTOOLS_LISS_GraphTable_Selection_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        ' KeyData keeps the modifiers above bit 16 (Shift &H10000, Control &H20000, Alt &H40000),
        ' so dividing by &H10000 and masking with 7 gives 1, 2 and 4 bits; for example
        ' Ctrl+Shift+A gives &H30041 \ &H10000 = 3.
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = CShort(Shift And 7)

    End Sub
    Private Sub frmTOOLS_LISS_GraphTable_Selection_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        ' Any key release clears both flags, whichever key was released.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0

    End Sub

    Private Sub frmTOOLS_LISS_GraphTable_Selection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim Objet As System.Windows.Forms.Control

        KeyPreview = True


        ' The stored position defaults to 714, 0 on first run.
        Left = CType(GetSetting(My.Application.Info.Title, "Settings_v8", "LISS_Graphtable_SelectLeft", CStr(714.0)), Single)
        Top = CType(GetSetting(My.Application.Info.Title, "Settings_v8", "LISS_Graphtable_SelectTop", CStr(0)), Single)
        ' Pulls the form back on screen when the stored spot is too low or too far right, e.g. Top
        ' 900 with Main_Height 1000 gives 900 + 166.7 > 1000, so Top becomes 20; the right edge
        ' uses 1000 / 15, about 66.7.
        If Top + 2500 / 15 > GEN_Info.Main_Height Then Top = 20
        If Left + 1000 / 15 > GEN_Info.Main_Width Then Left = 67

        UpdateFrameFont(Me)

        Me.BackColor = Color_Graph_XY
        ' Recolours only direct children and the controls one level inside each GroupBox; anything
        ' nested deeper keeps its own colour.
        For Each Objet In Me.Controls
            If TypeOf Objet Is System.Windows.Forms.CheckBox Then Objet.BackColor = Color_Graph_XY
            If TypeOf Objet Is System.Windows.Forms.GroupBox Then
                Objet.BackColor = Color_Graph_XY

                For Each Control As Control In Objet.Controls
                    If TypeOf Control Is CheckBox Or TypeOf Control Is Label Or TypeOf Control Is RadioButton Then Control.BackColor = Color_Graph_XY
                Next

            End If
        Next Objet

        ' *** WIDTH and HEIGHT MODIFIED ***
        Width = 178
        Height = 595
        ' Marks this form as open in Navigation; FormClosed clears the same entry.
        Navigation.Feuille_Visible(FORM_TOOLS_LISS_GRAPHTABLE_SELECTION) = True

    End Sub
    Private Sub frmTOOLS_LISS_GraphTable_Selection_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Bounds are saved only in the Normal state, since minimized or maximized bounds are not a
        ' position worth restoring.
        If Not (WindowState = System.Windows.Forms.FormWindowState.Minimized) And Not (WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "LISS_Graphtable_SelectLeft", CStr(Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "LISS_Graphtable_SelectTop", CStr(Top))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "LISS_Graphtable_SelectWidth", CStr(Width))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "LISS_Graphtable_SelectHeight", CStr(Height))
        End If
        Navigation.Feuille_Visible(FORM_TOOLS_LISS_GRAPHTABLE_SELECTION) = False

    End Sub

    ''' <summary>
    ''' Copies the shared state into every control; it can be called from outside, and
    ''' Validate_Renamed and checkXAuto call it after changes.
    ''' </summary>
    Public Sub Actualise_Frames()

        ' Both warnings only inform; the method goes on filling the controls either way.
        If VAR_EditPoints(1).NbPoints = 0 Then MsgBox("warning: you must load and fit data first")
        If VAR_InfoProperties(1).Analytical_Type = "" Then MsgBox("warning: you must fit data first")

        ' Setting CheckState and Checked below raises the change handlers; with this flag up they
        ' return at once, so a refresh does not trigger a chain of recomputations.
        Navigation.Flag_ActualiseFrames = True
        ' When Visible holds a Boolean, True converts to -1 in Visual Basic, so Abs turns it into
        ' 1 (Checked) and False stays 0 (Unchecked).
        check_1.CheckState = System.Math.Abs(CInt(VAR_DisplayGraph_XY(1).Visible))
        Check_2.CheckState = System.Math.Abs(CInt(VAR_DisplayGraph_XY(2).Visible))
        check_3.CheckState = System.Math.Abs(CInt(VAR_DisplayGraph_XY(3).Visible))
        check_4.CheckState = System.Math.Abs(CInt(VAR_DisplayGraph_XY(4).Visible))
        Check_5.CheckState = System.Math.Abs(CInt(VAR_DisplayGraph_XY(5).Visible))
        Check_6.CheckState = System.Math.Abs(CInt(VAR_DisplayGraph_XY(6).Visible))
        Check_7.CheckState = System.Math.Abs(CInt(VAR_DisplayGraph_XY(7).Visible))
        Check_8.CheckState = System.Math.Abs(CInt(VAR_DisplayGraph_XY(8).Visible))
        CheckIntegral_num.CheckState = System.Math.Abs(CInt(Lissage.Int_Num))

        With Lissage
            ' A zero derivative order is written back as 1 into Lissage itself, not just shown as
            ' 1.
            If .Deriv_n = 0 Then .Deriv_n = 1

            txtDeriv_n.Text = Format(.Deriv_n, "0")

            ' All three options are cleared first, so an OptionVariance value that matches no case
            ' leaves none selected.
            optionVariance_None.Checked = False
            optionVariance_Dirac.Checked = False
            OptionVariance_Heaviside.Checked = False

            ' Under Option Compare Text, the "None" stored by Validate_Renamed matches the "none"
            ' case here.
            Select Case .OptionVariance
                Case "none" : optionVariance_None.Checked = True
                Case "Dirac" : optionVariance_Dirac.Checked = True
                Case "Heaviside" : OptionVariance_Heaviside.Checked = True
            End Select

            ' Each number's format string is kept in the box's AccessibleDescription so
            ' Actualise_Format can copy it back into Lissage later.
            txtVariance.Text = Format(.variance, .Variance_F)
            txtVariance.AccessibleDescription = .Variance_F
            txtAverage.Text = Format(.Average, .Average_F)
            txtAverage.AccessibleDescription = .Average_F
            txtMoment0.Text = Format(.Moment0, .Moment0_F)
            txtMoment0.AccessibleDescription = .Moment0_F
            txtVariance_NbPoints.Text = Format(.Variance_NbPoints, "0")

            ' In auto mode the limits are recomputed before the text assignments below, so the
            ' disabled boxes show the fresh values.
            If .Xauto Then
                checkXAuto.CheckState = System.Windows.Forms.CheckState.Checked
                txtXMin.Enabled = False
                txtXMax.Enabled = False
                frmTOOLS_LISS_Home.LISS_Calcul_XMinMax()
            Else
                checkXAuto.CheckState = System.Windows.Forms.CheckState.Unchecked
                txtXMin.Enabled = True
                txtXMax.Enabled = True
            End If
            txtXMin.Text = Format(.Xmin_SI, .Xmin_F)
            txtXMin.AccessibleDescription = .Xmin_F
            txtXMax.Text = Format(Lissage.Xmax_SI, .Xmax_F)
            txtXMax.AccessibleDescription = .Xmax_F

        End With
        Navigation.Flag_ActualiseFrames = False

    End Sub

    Private Sub check_1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_1.CheckStateChanged
        ' Both guards are needed: one covers refreshes by Actualise_Frames, the other covers
        ' startup.
        If Navigation.Flag_ActualiseFrames Then Return
        If Navigation.Flag_Initialization Then Return

        VAR_DisplayGraph_XY(1).Visible = check_1.CheckState
        ' Indice is set to this graph's number before the recompute.
        Indice = 1
        Affiche_Graph_XY()

    End Sub
	
	Private Sub check_2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_2.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Return
        If Navigation.Flag_Initialization Then Return

        VAR_DisplayGraph_XY(2).Visible = Check_2.CheckState
        Indice = 2
        Affiche_Graph_XY()

    End Sub
	
	Private Sub check_3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_3.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Return
        If Navigation.Flag_Initialization Then Return

        VAR_DisplayGraph_XY(3).Visible = check_3.CheckState
        Indice = 3
        Affiche_Graph_XY()

    End Sub
	
	Private Sub check_4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_4.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Return
        If Navigation.Flag_Initialization Then Return

        VAR_DisplayGraph_XY(4).Visible = check_4.CheckState
        Indice = 4
        Affiche_Graph_XY()

    End Sub
	
	Private Sub check_5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_5.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Return
        If Navigation.Flag_Initialization Then Return

        VAR_DisplayGraph_XY(5).Visible = Check_5.CheckState
        Indice = 5
        Affiche_Graph_XY()

    End Sub
	
	Private Sub check_6_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_6.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Return
        If Navigation.Flag_Initialization Then Return

        VAR_DisplayGraph_XY(6).Visible = Check_6.CheckState
        Indice = 6
        Affiche_Graph_XY()

    End Sub
	Private Sub check_7_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_7.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Return
        If Navigation.Flag_Initialization Then Return

        VAR_DisplayGraph_XY(7).Visible = Check_7.CheckState
        Indice = 7
        Affiche_Graph_XY()

    End Sub
	Private Sub check_8_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_8.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Return
        If Navigation.Flag_Initialization Then Return

        VAR_DisplayGraph_XY(8).Visible = Check_8.CheckState
        Indice = 8
        ' Graph 8 also picks up the integral option, so its recompute uses the current state of
        ' CheckIntegral_num.
        Lissage.Int_Num = CheckIntegral_num.CheckState
        Affiche_Graph_XY()

    End Sub
	Private Sub CheckIntegral_num_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckIntegral_num.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Return
        If Navigation.Flag_Initialization Then Return
        ' The integral checkbox reuses graph number 8.
        Indice = 8
        Lissage.Int_Num = CheckIntegral_num.CheckState
        Affiche_Graph_XY()

    End Sub
    ''' <summary>
    ''' Shared recompute path for the graph checkboxes: flags the document as modified, runs the
    ''' engine, then resets the cursor.
    ''' </summary>
    Private Sub Affiche_Graph_XY()

        Navigation.Modif = True

        frmTOOLS_LISS_Home.LISS_Moteur()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Reads every field from the form into Lissage, then recomputes and refreshes the form.
    ''' </summary>
    Public Sub Validate_Renamed()
        Dim Error_B As Boolean = False

        Navigation.Modif = True
        ' A failed CInt or CDbl on empty or non-numeric text jumps to Bye and skips the recompute;
        ' fields already assigned keep their new values, e.g. Deriv_n "3" with NbPoints "abc"
        ' stores 3 and the variance option, then shows the message.
        On Error GoTo Bye
        With Lissage
            .Deriv_n = CInt(txtDeriv_n.Text)

            ' Starts from "None" and lets a checked option override it; if both were checked,
            ' Heaviside would win because it is tested last.
            .OptionVariance = "None"
            If optionVariance_Dirac.Checked Then .OptionVariance = "Dirac"
            If OptionVariance_Heaviside.Checked Then .OptionVariance = "Heaviside"
            .Variance_NbPoints = CInt(txtVariance_NbPoints.Text)

            ' In auto mode the typed limits are ignored and LISS_Calcul_XMinMax below sets them.
            If .Xauto = False Then
                .Xmin_SI = CDbl(txtXMin.Text)
                .Xmax_SI = CDbl(txtXMax.Text)

                If .Xmin_SI < 0.000000000000000000000000000001 Then
                End If
                ' Xmin 5 and Xmax 5 give a difference of 0, below 1e-30, so the message appears;
                ' the values are still kept and the recompute still runs.
                If Lissage.Xmax_SI - .Xmin_SI < 0.000000000000000000000000000001 Then
                    MsgBox("error: max X must be larger than min X")
                End If
            End If
        End With


        ' Order matters: the limits are set before the engine runs, formats are saved before
        ' Actualise_Frames rewrites the boxes from Lissage, and Activate brings the form back
        ' after any message box.
        frmTOOLS_LISS_Home.LISS_Calcul_XMinMax()
        frmTOOLS_LISS_Home.LISS_Moteur()
        Actualise_Format()
        Actualise_Frames()
        Me.Activate()
        Exit Sub
Bye:
        MsgBox("error: missing or non numeric data")
    End Sub

    ''' <summary>
    ''' Reverses the AccessibleDescription storage used by Actualise_Frames, putting each box's
    ''' format string back into Lissage.
    ''' </summary>
    Public Sub Actualise_Format()
        With Lissage
            .Xmin_F = txtXMin.AccessibleDescription
            .Xmax_F = txtXMax.AccessibleDescription
            .Variance_F = txtVariance.AccessibleDescription
            .Average_F = txtAverage.AccessibleDescription
            .Moment0_F = txtMoment0.AccessibleDescription
        End With
    End Sub
	
	Private Sub optionVariance_none_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionVariance_None.CheckedChanged
        If Navigation.Flag_Initialization Then Return
        ' CheckedChanged fires for both the button that turns off and the one that turns on; only
        ' the newly checked one validates, so a single click causes one recompute.
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Return
            Validate_Renamed()
        End If
    End Sub
	
	Private Sub optionVariance_Dirac_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionVariance_Dirac.CheckedChanged
        If Navigation.Flag_Initialization Then Return
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Return
            Validate_Renamed()
        End If
    End Sub
	Private Sub optionVariance_Heaviside_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionVariance_Heaviside.CheckedChanged
        If Navigation.Flag_Initialization Then Return
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Return
            Validate_Renamed()
        End If

    End Sub

	''' <summary>
	''' Leaving the box runs a full validation; Cancel is never set, so focus always moves on, even
	''' after an error message.
	''' </summary>
	Private Sub txtXmax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtXMax.Validating
        
        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub
	Private Sub txtVariance_NbPoints_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtVariance_NbPoints.Validating
        
        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub

	''' <summary>
	''' Only stores the auto flag and refreshes; switching auto on makes Actualise_Frames recompute
	''' and show the limits, but LISS_Moteur is not run here.
	''' </summary>
	Private Sub checkXAuto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkXAuto.CheckStateChanged
        If Navigation.Flag_Initialization Then Return
        If Navigation.Flag_ActualiseFrames Then Return

        If checkXAuto.CheckState = System.Windows.Forms.CheckState.Checked Then
            Lissage.Xauto = True
        Else
            Lissage.Xauto = False
        End If

        Actualise_Frames()

    End Sub
	''' <summary>
	''' Same as the X max box: any edit revalidates and recomputes the whole form.
	''' </summary>
	Private Sub txtXmin_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtXMin.Validating

        If Navigation.Flag_ActualiseFrames Then Return
        Validate_Renamed()

    End Sub
End Class
