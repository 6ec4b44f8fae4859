' Converts a sintered-metal permeability measurement into a value corrected for the flow
' resistance of two lengths of tubing, inside an MDI child window of frmGEN_Main. Text boxes and
' unit combos feed Validate_Renamed, which converts each entry to SI with GEN_Units.Factor_Unit
' and stores it in the shared Permeability (tubing) and Permeability_USS (sample) structures. It
' then redisplays everything through Actualise_Frames. Correction_Fritte_Perm works only on those
' stored SI values, so the calculate button validates first. Actualise_Frames raises
' Flag_ActualiseFrames while it writes controls, and the change handlers check that flag so its
' writes do not re-enter Validate_Renamed.
Option Compare Text
Option Strict Off
Option Explicit On
Friend Class frmPERM_Tubing_Correction_USS
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each instance is attached as an MDI child of frmGEN_Main, and the main form is shown so the
    ''' child has a visible container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.MdiParent = frmGEN_Main
        frmGEN_Main.Show()
    End Sub
    Private Sub frmPERM_Tubing_Correction_USS_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier bits sit above bit 16 of KeyData, so integer division by &H10000 leaves
        ' Shift=1, Control=2 and Alt=4, and Ctrl+Shift gives 3; the And &H7 below keeps only those
        ' three bits.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' The pressed key is published through the shared navigation flags for other code to read;
        ' KeyPreview, set in Load, makes the form see keys before its controls do.
        GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
        GEN_Defaut.Navigation.Flag_KeyShift = Shift And &H7S
    End Sub
    Private Sub frmPERM_Tubing_Correction_USS_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Releasing any key clears both flags, so a key combination is only visible between
        ' KeyDown and KeyUp.
        GEN_Defaut.Navigation.Flag_KeyCode = 0
        GEN_Defaut.Navigation.Flag_KeyShift = 0
    End Sub
    Private Sub frmPERM_Tubing_Correction_USS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
        Dim cpt As Short
        Dim Tableau() As Object

        ' InitArray gathers the designer controls whose names carry each prefix, and the results
        ' are copied into the form's control arrays, which every later method indexes. The tubing
        ' controls are used at indexes 1 and 2, and the sample controls at 0 to 3.
        Tableau = GEN_Fonctions.InitArray(Me, "_Label_Frittes_", Nothing)
        ReDim Label_Frittes(Tableau.Length - 1)
        Array.Copy(Tableau, Label_Frittes, Label_Frittes.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_Label_Tubing_", Nothing)
        ReDim Label_Tubing(Tableau.Length - 1)
        Array.Copy(Tableau, Label_Tubing, Label_Tubing.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_cboUnit_Frittes_", Nothing)
        ReDim cboUnit_Frittes(Tableau.Length - 1)
        Array.Copy(Tableau, cboUnit_Frittes, cboUnit_Frittes.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_txtFrittes_", Nothing)
        ReDim txtFrittes(Tableau.Length - 1)
        Array.Copy(Tableau, txtFrittes, txtFrittes.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_txtTubing_Diameter_", Nothing)
        ReDim txtTubing_Diameter(Tableau.Length - 1)
        Array.Copy(Tableau, txtTubing_Diameter, txtTubing_Diameter.Length)
        Tableau = GEN_Fonctions.InitArray(Me, "_txtTubing_Length_", Nothing)
        ReDim txtTubing_Length(Tableau.Length - 1)
        Array.Copy(Tableau, txtTubing_Length, txtTubing_Length.Length)

        ' Position is restored from the stored settings, defaulting to 0 when none were saved; the
        ' size is fixed.
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_Tubing_Correction_USSLeft", CStr(0))))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_Tubing_Correction_USSTop", CStr(0))))
        Me.Width = 313
        Me.Height = 314

        GEN_Fonctions.UpdateFrameFont(Me)
        ' If the restored position would push the window past the main window's stored height or
        ' width, it is moved back to a fixed offset.
        If Me.Top + 166 > GEN_Defaut.GEN_Info.Main_Height Then
            Me.Top = 20
        End If
        If Me.Left + 66 > GEN_Defaut.GEN_Info.Main_Width Then
            Me.Left = 66
        End If

        GEN_Combo_Unit(cboUnit_Tubing_Diameter, "length")
        GEN_Combo_Unit(cboUnit_Tubing_Length, "length")
        ' Sample combos 0 and 1 (diameter and length) take length units; combo 2 takes
        ' permeability units.
        For cpt = 1 To 2
            GEN_Combo_Unit(cboUnit_Frittes(cpt - 1), "length")
        Next cpt
        cpt = 2
        GEN_Combo_Unit(cboUnit_Frittes(cpt), "permeability")
        ' Only the darcypress category relabels the two tubing rows as down and up; other
        ' categories keep the designer text.
        Select Case GEN_Defaut.GEN_Info.Categorie
            Case "darcypress"
                Label_Tubing(1).Text = "down"
                Label_Tubing(2).Text = "up"
        End Select
        ' Box 3 shows the corrected permeability. Validate_Renamed never reads it, so anything
        ' typed there is replaced on the next redisplay.
        txtFrittes(3).BackColor = GEN_Definitions.Color_Read_Only
        cmdCalculate.BackColor = GEN_Definitions.Color_Calculate

        GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_TUBING_CORRECTION_USS) = True
    End Sub
    Private Sub frmPERM_Tubing_Correction_USS_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Values are committed and the position is saved only from the normal state, so the
        ' coordinates of a minimized or maximized window are not stored.
        If Me.WindowState <> FormWindowState.Minimized And Me.WindowState <> FormWindowState.Maximized Then
            Validate_Renamed()
            SaveSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_Tubing_Correction_USSLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_Tubing_Correction_USSTop", CStr(Me.Top))
        End If
        GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_TUBING_CORRECTION_USS) = False
    End Sub
    Private Sub cboUnit_Frittes_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Frittes_0.SelectedIndexChanged, _cboUnit_Frittes_1.SelectedIndexChanged, _cboUnit_Frittes_2.SelectedIndexChanged
        ' Both guards stop a unit change made by Actualise_Frames, or made during initialization,
        ' from triggering another validation pass.
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnit_Tubing_Diameter_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Tubing_Diameter.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnit_Tubing_Length_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Tubing_Length.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
        ' The entries are converted to SI first because Correction_Fritte_Perm reads only the
        ' stored structures, not the text boxes.
        Validate_Renamed()
        Correction_Fritte_Perm()
    End Sub
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtFrittes_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtFrittes_0.Enter, _txtFrittes_1.Enter, _txtFrittes_2.Enter, _txtFrittes_3.Enter
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        GEN_Fonctions.SelectAllText(Me.ActiveControl)
    End Sub
    ''' <summary>
    ''' Leaving any sample box re-reads the whole form, so a changed value is reflected in every box
    ''' at once.
    ''' </summary>
    Private Sub txtFrittes_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtFrittes_0.Validating, _txtFrittes_1.Validating, _txtFrittes_2.Validating, _txtFrittes_3.Validating
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtTubing_Diameter_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtTubing_Diameter_1.Enter, _txtTubing_Diameter_2.Enter
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        GEN_Fonctions.SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtTubing_Diameter_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtTubing_Diameter_1.Validating, _txtTubing_Diameter_2.Validating
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtTubing_Length_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtTubing_Length_1.Enter, _txtTubing_Length_2.Enter
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        GEN_Fonctions.SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtTubing_length_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtTubing_Length_1.Validating, _txtTubing_Length_2.Validating
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' The display format strings travel in each box's AccessibleDescription; this copies them back
    ''' into the structures so that Actualise_Frames reuses them.
    ''' </summary>
    Public Sub Actualise_Format()
        With Permeability
            .Tubing_Diameter_F = txtTubing_Diameter(1).AccessibleDescription
            .Tubing_Length_F = txtTubing_Length(1).AccessibleDescription
        End With
        With Permeability_USS
            .Fritte_Diameter_F = txtFrittes(0).AccessibleDescription
            .Fritte_Length_F = txtFrittes(1).AccessibleDescription
            .Fritte_Perm_F = txtFrittes(2).AccessibleDescription
            .Fritte_Perm_F = txtFrittes(3).AccessibleDescription
        End With
    End Sub
    ''' <summary>
    ''' On Error Resume Next lets the redisplay continue past a failing control or unit lookup, so
    ''' the flag below is still cleared at the end.
    ''' </summary>
    Public Sub Actualise_Frames()
        On Error Resume Next
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        Dim index As Short
        Dim Value As Double
        With Permeability
            cboUnit_Tubing_Diameter.Text = .Tubing_Diameter_U
            cboUnit_Tubing_Length.Text = .Tubing_Length_U
            For index = 1 To 2
                ' Stored SI values are divided by the factor of the displayed unit, the reverse of
                ' the multiplication in Validate_Renamed. For example, 0.001 m shown in a unit
                ' with factor 0.001 displays as 1.
                Value = .Tubing_Diameter_SI(index) / GEN_Units.Factor_Unit("length", .Tubing_Diameter_U)
                txtTubing_Diameter(index).Text = Format(Value, .Tubing_Diameter_F)
                txtTubing_Diameter(index).AccessibleDescription = .Tubing_Diameter_F

                Value = .Tubing_Length_SI(index) / GEN_Units.Factor_Unit("length", .Tubing_Length_U)
                txtTubing_Length(index).Text = Format(Value, .Tubing_Length_F)
                txtTubing_Length(index).AccessibleDescription = .Tubing_Length_F
            Next index
        End With
        With Permeability_USS
            index = 0
            cboUnit_Frittes(index).Text = .Fritte_Diameter_U
            Value = .Fritte_Diameter_SI / GEN_Units.Factor_Unit("length", .Fritte_Diameter_U)
            txtFrittes(index).Text = Format(Value, .Fritte_Diameter_F)
            txtFrittes(index).AccessibleDescription = .Fritte_Diameter_F

            index = 1
            cboUnit_Frittes(index).Text = .Fritte_Length_U
            Value = .Fritte_Length_SI / GEN_Units.Factor_Unit("length", .Fritte_Length_U)
            txtFrittes(index).Text = Format(Value, .Fritte_Length_F)
            txtFrittes(index).AccessibleDescription = .Fritte_Length_F

            index = 2
            cboUnit_Frittes(index).Text = .Fritte_Perm_U
            Value = .Fritte_Perm_SI / GEN_Units.Factor_Unit("permeability", .Fritte_Perm_U)
            txtFrittes(index).Text = Format(Value, .Fritte_Perm_F)
            txtFrittes(index).AccessibleDescription = .Fritte_Perm_F

            index = 3
            ' The corrected permeability has no combo of its own, so it is shown in the measured
            ' permeability's unit and format.
            Value = .Fritte_Perm_Corr_SI / GEN_Units.Factor_Unit("permeability", .Fritte_Perm_U)
            txtFrittes(index).Text = Format(Value, .Fritte_Perm_F)
            txtFrittes(index).AccessibleDescription = .Fritte_Perm_F

        End With
        GEN_Defaut.Navigation.Flag_ActualiseFrames = False
    End Sub
    ''' <summary>
    ''' Treats the tubing and the sample as flow resistances in series. The measured value gives the
    ''' total, the tubing share is subtracted, and what remains gives the sample's own permeability.
    ''' </summary>
    Private Sub Correction_Fritte_Perm()
        Dim Comment As String
        Dim Value As Double
        Dim index As Short
        Dim Surface(2) As Double
        Dim Conduct(2) As Double
        Dim Longueur(2) As Double
        Dim Perm As Double
        Dim Resistance(2) As Double
        On Error GoTo Read_Error
        Comment = ""
        With Permeability
            For index = 1 To 2
                ' d^2/32 is the permeability equivalent of a round tube under laminar Poiseuille
                ' flow, and Resistance holds the tube's conductance area*k/L. For example, d=0.001
                ' m and L=1 m give 3.125e-8, 7.854e-7 and 2.454e-14.
                Conduct(index) = .Tubing_Diameter_SI(index) ^ 2 / 32
                Surface(index) = 3.14159265358979 * .Tubing_Diameter_SI(index) ^ 2 / 4
                Longueur(index) = .Tubing_Length_SI(index)
                ' A tube with zero or negative length keeps Resistance at 0 and is skipped in the
                ' sum below, so one tube can be left out by giving it no length.
                If Longueur(index) > 0 Then
                    Resistance(index) = Surface(index) * Conduct(index) / Longueur(index)
                End If
            Next index
        End With
        With Permeability_USS
            ' The product test rejects a zero length or a zero diameter in one comparison; both
            ' are divisors further down.
            If .Fritte_Length_SI * .Fritte_Diameter_SI = 0 Then
                Comment = "please check the sintered metals dimensions."
                GoTo Read_Error
            End If
            If .Fritte_Perm_SI = 0 Then
                Comment = "please enter a measured permeability."
                GoTo Read_Error
            End If
            Surface(0) = 3.14159265358979 * .Fritte_Diameter_SI ^ 2 / 4
            ' Perm is the sample's apparent conductance area*k/L. For example, D=0.01 m, L=0.01 m
            ' and k=1e-12 m^2 give 7.854e-15, so 1/Perm is about 1.273e14.
            Perm = Surface(0) * .Fritte_Perm_SI / .Fritte_Length_SI

            Value = 0
            ' Value sums the tubing resistances 1/conductance; two tubes like the one in the
            ' example above give about 8.149e13.
            For index = 1 To 2
                If Resistance(index) > 0 Then
                    Value = Value + 1 / Resistance(index)
                End If
            Next index
            ' If the tubing alone accounts for all of the measured resistance, nothing is left for
            ' the sample and the correction is refused.
            If 1 / Perm - Value <= 0 Then
                Comment = "please check the tubing dimensions and the measured permeability."
                GoTo Read_Error
            End If
            ' The remaining resistance is turned back into a permeability with the sample's L/A.
            ' The example gives 127.3 / (1.273e14 - 8.149e13), about 2.78e-12 m^2, which is larger
            ' than the measured 1e-12 because the tubing resistance was removed.
            .Fritte_Perm_Corr_SI = .Fritte_Length_SI / Surface(0) / (1 / Perm - Value)
            ' The result is shown through the normal redisplay, in the measured permeability's
            ' unit.
            Call Actualise_Frames()
        End With
        Exit Sub
' Only the checks above set Comment. Any other runtime error leaves the sub without a message,
' and the corrected value stays unchanged.
Read_Error:
        If Comment <> "" Then MsgBox(Comment)
    End Sub
    ''' <summary>
    ''' Reads every unit combo and value box, converts each value to SI by multiplying it by its
    ''' unit factor, and stores it. Each unit is stored before its value, so the conversion uses the
    ''' unit just read.
    ''' </summary>
    Public Sub Validate_Renamed()
        On Error GoTo Read_Error
        Dim index As Short
        Dim Value As Double
        With Permeability
            .Tubing_Diameter_U = cboUnit_Tubing_Diameter.Text
            .Tubing_Length_U = cboUnit_Tubing_Length.Text
            For index = 1 To 2
                Value = CDbl(txtTubing_Diameter(index).Text)
                .Tubing_Diameter_SI(index) = Value * GEN_Units.Factor_Unit("length", .Tubing_Diameter_U)
                Value = CDbl(txtTubing_Length(index).Text)
                .Tubing_Length_SI(index) = Value * GEN_Units.Factor_Unit("length", .Tubing_Length_U)
            Next index
        End With

        With Permeability_USS
            index = 0
            .Fritte_Diameter_U = cboUnit_Frittes(index).Text
            Value = CDbl(txtFrittes(index).Text)
            .Fritte_Diameter_SI = Value * GEN_Units.Factor_Unit("length", .Fritte_Diameter_U)
            index = 1
            .Fritte_Length_U = cboUnit_Frittes(index).Text
            Value = CDbl(txtFrittes(index).Text)
            .Fritte_Length_SI = Value * GEN_Units.Factor_Unit("length", .Fritte_Length_U)
            index = 2
            .Fritte_Perm_U = cboUnit_Frittes(index).Text
            Value = CDbl(txtFrittes(index).Text)
            .Fritte_Perm_SI = Value * GEN_Units.Factor_Unit("permeability", .Fritte_Perm_U)
        End With
        ' Formats are captured before the redisplay, so when the boxes are reformatted each keeps
        ' the format it already had.
        Actualise_Format()
        Actualise_Frames()
        Exit Sub
Read_Error:
        ' Error 13 is a failed CDbl on empty or non-numeric text. After the message, Value is 0
        ' and Resume Next continues with the multiplication that follows, so that entry is stored
        ' as 0 SI. Other errors show nothing, and the next statement runs with whatever Value
        ' held.
        If Err.Number = 13 Then
            MsgBox("error: missing or non numeric data")
            Value = 0
        End If
        Resume Next
    End Sub
End Class
