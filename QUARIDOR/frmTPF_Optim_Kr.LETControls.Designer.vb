Partial Class frmTPF_Optim_Kr
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmGEN_Main
        frmGEN_Main.Show()

    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents txtNonRef_LET_L_Final As System.Windows.Forms.TextBox
    Public WithEvents txtRef_LET_L_Final As System.Windows.Forms.TextBox
    Public WithEvents txtNonRef_LET_L_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtRef_LET_L_Initial As System.Windows.Forms.TextBox
    Public WithEvents checkNonRef_LET_L_Fit As System.Windows.Forms.CheckBox
    Public WithEvents checkRef_LET_L_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtRef_LET_E_Final As System.Windows.Forms.TextBox
    Public WithEvents txtRef_LET_E_Initial As System.Windows.Forms.TextBox
    Public WithEvents checkRef_LET_E_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtRef_LET_T_Final As System.Windows.Forms.TextBox
    Public WithEvents txtRef_LET_T_Initial As System.Windows.Forms.TextBox
    Public WithEvents checkRef_LET_T_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtNonRef_LET_E_Final As System.Windows.Forms.TextBox
    Public WithEvents txtNonRef_LET_E_Initial As System.Windows.Forms.TextBox
    Public WithEvents checkNonRef_LET_E_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtNonRef_LET_T_Final As System.Windows.Forms.TextBox
    Public WithEvents txtNonRef_LET_T_Initial As System.Windows.Forms.TextBox
    Public WithEvents checkNonRef_LET_T_Fit As System.Windows.Forms.CheckBox
    Public WithEvents _TextLowValue_10 As System.Windows.Forms.TextBox
    Public WithEvents _TextUpValue_10 As System.Windows.Forms.TextBox
    Public WithEvents _TextLowValue_11 As System.Windows.Forms.TextBox
    Public WithEvents _TextUpValue_11 As System.Windows.Forms.TextBox
    Public WithEvents _TextLowValue_12 As System.Windows.Forms.TextBox
    Public WithEvents _TextUpValue_12 As System.Windows.Forms.TextBox
    Public WithEvents _TextLowValue_13 As System.Windows.Forms.TextBox
    Public WithEvents _TextUpValue_13 As System.Windows.Forms.TextBox
    Public WithEvents _TextLowValue_14 As System.Windows.Forms.TextBox
    Public WithEvents _TextUpValue_14 As System.Windows.Forms.TextBox
    Public WithEvents _TextLowValue_15 As System.Windows.Forms.TextBox
    Public WithEvents _TextUpValue_15 As System.Windows.Forms.TextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblNonRef_LET As System.Windows.Forms.Label
    Public WithEvents lblRef_LET As System.Windows.Forms.Label
    Public WithEvents frameLET As System.Windows.Forms.GroupBox
    Public WithEvents checkDisplayBounds As System.Windows.Forms.CheckBox
    Public WithEvents _TextUpValue_9 As System.Windows.Forms.TextBox
    Public WithEvents _TextLowValue_9 As System.Windows.Forms.TextBox
End Class
