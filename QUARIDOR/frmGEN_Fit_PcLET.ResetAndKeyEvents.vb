' Handles the Default and Reset buttons, form activation and key tracking for a per-index fitting
' record. Both buttons copy starting values (forced and spontaneous parameters, Pmax, Pmin, Pt and
' saturation bounds) into VAR_Pc_LETFit(frmIndex). They then set the X range in VAR_InfoProperties
' and call Actualise_Frames. Activation re-checks the option button matching LET_Type while
' Navigation.Flag_ActualiseFrames is raised. Key events store the current key and modifier state
' in Navigation fields and clear them on release.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmGEN_Fit_PcLET
    Inherits System.Windows.Forms.Form
    Private WithEvents lblInitial As System.Windows.Forms.Label
    Public WithEvents LabelPcLET_TForced As System.Windows.Forms.Label
    Public WithEvents LabelPcLET_EForced_Unit As System.Windows.Forms.Label
    Public WithEvents FramePcLET_TSpontaneous As System.Windows.Forms.Panel

    Public WithEvents LabelPcLET_TSpontaneous_Unit As System.Windows.Forms.Label
    Public WithEvents LabelPcLET_TSpontaneous As System.Windows.Forms.Label
    Public WithEvents FramePcLET_ESpontaneous As System.Windows.Forms.Panel
    Public WithEvents LabelPcLET_ESpontaneous_Unit As System.Windows.Forms.Label
    Public WithEvents LabelPcLET_ESpontaneous As System.Windows.Forms.Label
    Public WithEvents FramePcLET_LSpontaneous As System.Windows.Forms.Panel
    Public WithEvents LabelPcLET_LSpontaneous_Unit As System.Windows.Forms.Label
    Public WithEvents LabelPcLET_LSpontaneous As System.Windows.Forms.Label
    Public WithEvents FramePcLET_PMin As System.Windows.Forms.Panel
    Public WithEvents LabelPcLET_PMin_Unit As System.Windows.Forms.Label
    Public WithEvents LabelPcLET_PMin As System.Windows.Forms.Label
    Public WithEvents FramePcLET_PThreshold As System.Windows.Forms.Panel
    Public WithEvents LabelPcLET_PThreshold_Unit As System.Windows.Forms.Label
    Public WithEvents LabelPcLET_PThreshold As System.Windows.Forms.Label
    Public WithEvents Pict_Equ_SI As System.Windows.Forms.PictureBox

    Public WithEvents Pict_Equ_SD As System.Windows.Forms.PictureBox
    Public WithEvents Pict_Equ_PD As System.Windows.Forms.PictureBox
    Public WithEvents Pict_Equ_FuncLeg As System.Windows.Forms.PictureBox
    Public WithEvents Pict_Equ_Func As System.Windows.Forms.PictureBox
    Public WithEvents FramePcLET_Sws As System.Windows.Forms.Panel
    Public WithEvents LabelPcLET_Sws_Unit As System.Windows.Forms.Label
    Public WithEvents LabelPcLET_Sws As System.Windows.Forms.Label

    ''' <summary>
    ''' Copies the stored defaults from GEN_Defaut.GEN_Pc_LET_Default into the selected record. Only
    ''' the *_Initial_SI fields are assigned here; other fields of the record keep their values.
    ''' </summary>
    Private Sub cmddefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmddefault.Click
        With VAR_Pc_LETFit(frmIndex)
            .Forced_L_Initial_SI = GEN_Defaut.GEN_Pc_LET_Default.Forced_L_Initial_SI
            .Forced_E_Initial_SI = GEN_Defaut.GEN_Pc_LET_Default.Forced_E_Initial_SI
            .Forced_T_Initial_SI = GEN_Defaut.GEN_Pc_LET_Default.Forced_T_Initial_SI

            .Spontaneous_L_Initial_SI = GEN_Defaut.GEN_Pc_LET_Default.Spontaneous_L_Initial_SI
            .Spontaneous_E_Initial_SI = GEN_Defaut.GEN_Pc_LET_Default.Spontaneous_E_Initial_SI
            .Spontaneous_T_Initial_SI = GEN_Defaut.GEN_Pc_LET_Default.Spontaneous_T_Initial_SI

            .Pmax_Initial_SI = GEN_Defaut.GEN_Pc_LET_Default.Pmax_Initial_SI

            .Pmin_Initial_SI = GEN_Defaut.GEN_Pc_LET_Default.Pmin_Initial_SI

            .Pt_Initial_SI = GEN_Defaut.GEN_Pc_LET_Default.Pt_Initial_SI

            ' The saturation bounds are read from the default's Satmin_SI and Satmax_SI fields,
            ' not from *_Initial_SI fields.
            .Satmin_Initial_SI = GEN_Defaut.GEN_Pc_LET_Default.Satmin_SI
            .Satmax_Initial_SI = GEN_Defaut.GEN_Pc_LET_Default.Satmax_SI

            ' The X range is taken from the record's Satmin_SI and Satmax_SI. This block does not
            ' assign those fields, so the range follows their current values.
            VAR_InfoProperties(frmIndex).LowerX_Values_SI = .Satmin_SI
            VAR_InfoProperties(frmIndex).LargerX_Values_SI = .Satmax_SI
        End With

        ' Called only after every field has been written, so it sees the complete new set.
        Actualise_Frames()

    End Sub

    ''' <summary>
    ''' Same steps as cmddefault_Click, but the source is Pc_LETFit_Reset instead of the stored
    ''' defaults.
    ''' </summary>
    Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click

        With VAR_Pc_LETFit(frmIndex)
            .Forced_L_Initial_SI = Pc_LETFit_Reset.Forced_L_Initial_SI
            .Forced_E_Initial_SI = Pc_LETFit_Reset.Forced_E_Initial_SI
            .Forced_T_Initial_SI = Pc_LETFit_Reset.Forced_T_Initial_SI

            .Spontaneous_L_Initial_SI = Pc_LETFit_Reset.Spontaneous_L_Initial_SI
            .Spontaneous_E_Initial_SI = Pc_LETFit_Reset.Spontaneous_E_Initial_SI
            .Spontaneous_T_Initial_SI = Pc_LETFit_Reset.Spontaneous_T_Initial_SI

            .Pmax_Initial_SI = Pc_LETFit_Reset.Pmax_Initial_SI

            .Pmin_Initial_SI = Pc_LETFit_Reset.Pmin_Initial_SI

            .Pt_Initial_SI = Pc_LETFit_Reset.Pt_Initial_SI

            .Satmin_Initial_SI = Pc_LETFit_Reset.Satmin_SI
            .Satmax_Initial_SI = Pc_LETFit_Reset.Satmax_SI

            VAR_InfoProperties(frmIndex).LowerX_Values_SI = .Satmin_SI
            VAR_InfoProperties(frmIndex).LargerX_Values_SI = .Satmax_SI

        End With

        Actualise_Frames()

    End Sub

    ''' <summary>
    ''' Setting Checked can raise CheckedChanged on the option buttons, so the flag stays True for
    ''' the whole Select Case. Because of Option Compare Text, the string cases match regardless of
    ''' letter case. If LET_Type matches none of the three strings, no option is changed.
    ''' </summary>
    Private Sub frmGEN_Fit_Pc_LET_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Navigation.Flag_ActualiseFrames = True

        Select Case VAR_Pc_LETFit(frmIndex).LET_Type
            Case "primary_drainage"
                optionLET_PrimaryDrainage.Checked = True
            Case "imbibition"
                optionLET_Imbibition.Checked = True
            Case "secondary_drainage"
                optionLET_SecondaryDrainage.Checked = True
        End Select

        Navigation.Flag_ActualiseFrames = False
    End Sub

    Private Sub frmGEN_Fit_Pc_LET_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier bits sit above the key code: Shift &H10000, Control &H20000, Alt &H40000.
        ' Integer division by &H10000 yields 1, 2 and 4, and And 7 keeps just those three. For
        ' example, Ctrl+Shift+A gives KeyData &H30041, which divides to 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = (Shift And 7)
    End Sub

    ''' <summary>
    ''' Any key release clears both flags to 0, even if another key is still held.
    ''' </summary>
    Private Sub frmGEN_Fit_Pc_LET_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
End Class
