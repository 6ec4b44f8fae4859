' Links this form's buttons and check box to other forms and to the shared data arrays, and
' records key presses in shared navigation state. Every click or check handler first exits while
' Navigation.Flag_ActualiseFrames or Navigation.Flag_Initialization is set. This keeps code that
' refreshes or initializes forms from triggering actions. The data-point buttons work on one fixed
' slot of the VAR_ arrays. Clearing that slot ends with a call to TPF_Moteur. KeyDown and KeyUp
' set and then clear the key code and modifier mask in Navigation.
Option Strict Off
Option Explicit On
Partial Friend Class frmTPF_Exper_Type
    Inherits System.Windows.Forms.Form

    Public WithEvents txtToolTip As System.Windows.Forms.TextBox
    Public WithEvents frameEOR As System.Windows.Forms.GroupBox
    Public WithEvents cmdEOR_parameters As System.Windows.Forms.Button
    Public WithEvents CheckEOR_enabled As System.Windows.Forms.CheckBox
    Public WithEvents FrameElectrical As System.Windows.Forms.GroupBox
    Public WithEvents cmdElectrical As System.Windows.Forms.Button
    Public WithEvents lblElectrodes As System.Windows.Forms.Label
    Private WithEvents lblAbsoluteValue As System.Windows.Forms.Label
    Public WithEvents cmdCentri_DAQ_ClearDirectory As System.Windows.Forms.Button
    Public WithEvents OptionOutlet_Hybrid As System.Windows.Forms.RadioButton
    Public WithEvents FrameExternalPressure_Hybrid As System.Windows.Forms.GroupBox
    Public WithEvents txtExternalPressure_hybrid_r As System.Windows.Forms.TextBox
    Public WithEvents cboExternalPressure_Hybrid_Unit As System.Windows.Forms.ComboBox
    Public WithEvents Label_Hybrid_n As System.Windows.Forms.Label
    Public WithEvents Label_Hybrid_r As System.Windows.Forms.Label
    Public WithEvents txtExternalPressure_hybrid_n As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Toggling the EOR check box runs Validate_Renamed, but only when the user makes the change,
    ''' not during a refresh or initialization.
    ''' </summary>
    Private Sub CheckEOR_enabled_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckEOR_enabled.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        'TPF_Parameters
        Call Validate_Renamed()

    End Sub

    Private Sub cmdEOR_parameters_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEOR_parameters.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        'Show the other form "TPF_Parameters_EOR"
        'UPGRADE_NOTE: L'objet frmTPF_Parameters_EOR ne peut pas être réinitialisé. Cliquez ici pour plus d'informations : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFD3CB-9A9E-476E-BF18-AD29AF556C76"'
        frmTPF_Parameters_EOR.Show()
        ' Actualise_Frames runs after Show on every click, so the EOR form is refilled even when
        ' it was already open.
        frmTPF_Parameters_EOR.Actualise_Frames()
        frmTPF_Parameters_EOR.Activate()

    End Sub

    Private Sub cmdElectrical_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdElectrical.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        ' The form is shown only when Navigation.Feuille_Visible(73) is False, but
        ' Actualise_Frames below runs in both cases.
        If Navigation.Feuille_Visible(73) = False Then
            ' Flag_Initialization stays True while Show runs, so handlers guarded by it, like the
            ' ones here, skip their work during loading.
            Navigation.Flag_Initialization = True
            frmTPF_Electrical_Config.Show()
            Navigation.Flag_Initialization = False
        End If

        'vider le form et proceder les axes et proprietes avant de lancer la creation de simulation et collection adress
        Call frmTPF_Electrical_Config.Actualise_Frames()

    End Sub

    ''' <summary>
    ''' One handler serves both buttons, and getIndex turns the sender into 0 (view or modify) or 1
    ''' (remove).
    ''' </summary>
    Private Sub cmdPsensors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdPsensors_1.Click, _cmdPsensors_0.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Dim Index As Short = getIndex(eventSender)

        System.Windows.Forms.Cursor.Current = Cursors.Default

        ' Indice is not declared in this method, so setting it to 114 changes shared state that
        ' outlives the handler. Every VAR_ array access below uses that slot.
        Indice = 114

        Dim MsgTitle, MsgText, Style As String
        Dim EmptyPoints As EditPoints
        Dim irep As MsgBoxResult

        ' EmptyPoints is a fresh default value, so each .Clone below resets a table from the same
        ' empty content.
        With EmptyPoints

            Select Case Index

                Case 0 'View/Modify Data Points

                    TPF_Simul.Modif = True
                    Navigation.Flag_ModifyData = True
                    Call GEN_Lance_LoadData()

                Case 1 'remove values

                    If VAR_DataPoints(Indice).NbPoints = 0 Then
                        MsgBox("Already no data available for this variable")

                    Else

                        MsgText = "This action will erease the existing points. Continue ?"
                        ' Under Option Strict Off the sum 32 + 3 + 256 = 291 is stored as the
                        ' string "291" and converted back when MsgBox is called. This gives a
                        ' question icon, Yes/No/Cancel buttons, and No as the default.
                        Style = MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton2
                        MsgTitle = "removing data points "

                        irep = MsgBox(MsgText, Style, MsgTitle)
                        ' Cancel and No both return before anything is changed, so only Yes clears
                        ' the data.
                        If irep = MsgBoxResult.Cancel Then Exit Sub
                        If irep = MsgBoxResult.No Then Exit Sub

                        'remettre à zero le nombre des donnees
                        VAR_DataPoints_Added(Indice).NbPoints = 0
                        VAR_DataPoints(Indice).NbPoints = 0

                        'copying the tab Editpoint into EditPoints_cor --> if we press cancel, we recuperate the original data
                        VAR_EditPoints(Indice) = .Clone
                        VAR_EditPoints_Cor(Indice) = .Clone
                        VAR_EditPoints_NoCor(Indice) = .Clone

                        'reinitializing the Theoretical values for the corresponding variable
                        VAR_InfoProperties(Indice).Analytical_Type = Nothing
                        VAR_InfoProperties(Indice).LargerX_Values_SI = 0
                        VAR_InfoProperties(Indice).LowerX_Values_SI = 0

                        ' These navigation flags are set before TPF_Moteur so that the engine runs
                        ' with the data-return and modification state already in place.
                        Navigation.Retour_DataPoints = True
                        Navigation.Modif = True

                        Call TPF_Moteur()

                    End If

            End Select

        End With

    End Sub

    Private Sub frmTPF_Exper_Type_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 moves the modifier bits down. For example, Ctrl+Shift+A
        ' gives KeyData &H30041, and &H30041 \ &H10000 = 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        ' And 7 keeps only Shift (1), Ctrl (2) and Alt (4), so the example above stores 3 with key
        ' code 65.
        Navigation.Flag_KeyShift = Shift And 7
    End Sub

    Private Sub frmTPF_Exper_Type_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Both values are cleared on any key release, even if another key is still held down.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub


End Class
