' Handles this form's averaging controls, sample loading and keyboard state. Averaging changes are
' passed to Validate_Renamed unless the shared navigation flags show the form is initializing or
' refreshing frames. The load button turns the sample number field into a clamped slot index,
' stores it in the shared DAQ data and a graph index, shows the matching edit-points display, then
' starts data loading. Key events copy the key code and modifier bits into shared navigation state
' on press and clear them on release, so other code can poll what is held.
Partial Friend Class frmCentri_DAQ_Home
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public WithEvents lbl_FrameSpeed As System.Windows.Forms.Label
    Public WithEvents cmd_Load_speed As System.Windows.Forms.Button
    Public WithEvents txtspeed As System.Windows.Forms.TextBox
    Public WithEvents FrameLabelInfo As System.Windows.Forms.Panel
    ''' <summary>
    ''' Read by cmdLoad_x_Click as a 1-based sample number and turned into a 0-based slot.
    ''' </summary>
    Public WithEvents txtDAQ_SampleNb As System.Windows.Forms.NumericUpDown
    Public WithEvents _CheckDAQ_GraphxCor_5 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckDAQ_GraphxCor_4 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckDAQ_GraphxCor_3 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckDAQ_GraphxCor_2 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckDAQ_GraphxCor_1 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckDAQ_GraphxCor_0 As System.Windows.Forms.CheckBox
    Private WithEvents shpDisplay_Run As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents shpDisplay_Reset As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents shpDisplay_Pause As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents _shpDAQ_stab_5 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents _shpDAQ_stab_4 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents _shpDAQ_stab_3 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents _shpDAQ_stab_2 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents _shpDAQ_stab_1 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents _shpDAQ_stab_0 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents ShapeContainer7 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents ShapeContainer6 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents ShapeContainer5 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents ShapeContainer4 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
#End Region

    Private Sub cboUnit_Period_Average_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Period_Average.SelectedIndexChanged
        ' Skipping while the form initializes or refreshes frames stops changes made by code from
        ' starting a validation; only user changes get through.
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub CheckPeriod_Average_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPeriod_Average.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub CheckPeriod_Avgerage_CTR_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPeriod_Avgerage_CTR.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Unlike the averaging handlers, this checks only the frame-refresh flag, so it still runs
    ''' during initialization.
    ''' </summary>
    Private Sub cmdLoad_x_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoad_x.Click

        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub

        ' Converts the 1-based field value to a 0-based slot and clamps it to 0..5; for example 3
        ' gives 2, and 9 gives 8, clamped to 5.
        Dim X As Integer = CInt(txtDAQ_SampleNb.Value - 1)
        If X > 5 Then X = 5
        If X < 0 Then X = 0
        TPF_Centri_DAQ_Misc.CentriDAQ_Data.Godet_Nb = X
        ' The slot picks one of six consecutive graph indices, 68..73; slot 2 gives 70. This index
        ' must be set before the load starts.
        GEN_Definitions.Indice = 68 + X
        GEN_Defaut.VAR_DisplayGraph_EditPoints(GEN_Definitions.Indice).Visible = True
        Call GEN_Gestion_Graphs.GEN_Lance_LoadData()

    End Sub

    Private Sub frmCentri_DAQ_Home_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        ' Integer division by &H10000 shifts the modifier bits down, so Shift becomes 1, Control 2
        ' and Alt 4.
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
        ' Masking with 7 keeps only those three modifier bits.
        GEN_Defaut.Navigation.Flag_KeyShift = CShort(Shift And 7)

    End Sub

    Private Sub frmCentri_DAQ_Home_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        ' Both values reset on any key release, even if other keys are still held.
        GEN_Defaut.Navigation.Flag_KeyCode = 0
        GEN_Defaut.Navigation.Flag_KeyShift = 0

    End Sub

End Class
