Partial Class frmGEN_Fit_PcLET
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

        'Set the parent form of this window
        Me.MdiParent = frmGEN_Main
        'Show the parent form
        frmGEN_Main.Show()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents cmdReset As System.Windows.Forms.Button
    Public WithEvents cmddefault As System.Windows.Forms.Button
    Public WithEvents CheckAll As System.Windows.Forms.CheckBox
    Public WithEvents CheckPcLET_Smax_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtPcLET_Smax_Final As System.Windows.Forms.TextBox
    Public WithEvents txtPcLET_Smax_Initial As System.Windows.Forms.TextBox
    Public WithEvents LabelPcLET_Smax_Unit As System.Windows.Forms.Label
    Public WithEvents LabelPcLET_Smax As System.Windows.Forms.Label
    Public WithEvents FramePcLET_Smax As System.Windows.Forms.Panel
    Public WithEvents txtPcLET_Smin_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtPcLET_Smin_Final As System.Windows.Forms.TextBox
    Public WithEvents CheckPcLET_Smin_Fit As System.Windows.Forms.CheckBox
    Public WithEvents LabelPcLET_Xmin As System.Windows.Forms.Label
    Public WithEvents LabelPcLET_Smin_Unit As System.Windows.Forms.Label
    Public WithEvents FramePcLET_Smin As System.Windows.Forms.Panel
    Public WithEvents PictureXadim As System.Windows.Forms.PictureBox
    Public WithEvents cmdCalculate As System.Windows.Forms.Button
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents CheckPcLET_TForced_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtPcLET_TForced_Final As System.Windows.Forms.TextBox
    Public WithEvents txtPcLET_TForced_Initial As System.Windows.Forms.TextBox
    Public WithEvents LabelPcLET_TForced_Unit As System.Windows.Forms.Label
    Public WithEvents FramePcLET_TForced As System.Windows.Forms.Panel
    Public WithEvents CheckPcLET_PMax_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtPcLET_PMax_Final As System.Windows.Forms.TextBox
    Public WithEvents txtPcLET_PMax_Initial As System.Windows.Forms.TextBox
    Public WithEvents LabelPcLET_PMax_Unit As System.Windows.Forms.Label
    Public WithEvents LabelPcLET_PMax As System.Windows.Forms.Label
    Public WithEvents FramePcLET_PMax As System.Windows.Forms.Panel
    Public WithEvents CheckPcLET_EForced_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtPcLET_EForced_Final As System.Windows.Forms.TextBox
    Public WithEvents txtPcLET_EForced_Initial As System.Windows.Forms.TextBox
    Public WithEvents LabelPcLET_EForced As System.Windows.Forms.Label
    Public WithEvents FramePcLET_EForced As System.Windows.Forms.Panel
    Public WithEvents CheckPcLET_LForced_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtPcLET_Lforced_Final As System.Windows.Forms.TextBox
    Public WithEvents txtPcLET_Lforced_Initial As System.Windows.Forms.TextBox
    Public WithEvents LabelPcLET_LForced_Unit As System.Windows.Forms.Label
    Public WithEvents LabelPcLET_LForced As System.Windows.Forms.Label
    Public WithEvents FramePcLET_LForced As System.Windows.Forms.Panel
    Public WithEvents optionLET_SecondaryDrainage As System.Windows.Forms.RadioButton
    Public WithEvents optionLET_Imbibition As System.Windows.Forms.RadioButton
    Public WithEvents optionLET_PrimaryDrainage As System.Windows.Forms.RadioButton
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents _OptionWeigth_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionWeigth_0 As System.Windows.Forms.RadioButton
    Public WithEvents FrameWeigth As System.Windows.Forms.GroupBox
    Public WithEvents ImagePrimaryDrainage As System.Windows.Forms.PictureBox
    Public WithEvents ImageImbibition As System.Windows.Forms.PictureBox
    Public WithEvents Label_Details_Cste_a As System.Windows.Forms.Label
End Class
