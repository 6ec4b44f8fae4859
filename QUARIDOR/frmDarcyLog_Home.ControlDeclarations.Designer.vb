Partial Class frmDarcyLog_Home
    Inherits System.Windows.Forms.Form

    Public WithEvents cboUnit_Sg0 As System.Windows.Forms.ComboBox
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents cmdrun As System.Windows.Forms.Button
    Public WithEvents cboUnit_Permeability As System.Windows.Forms.ComboBox
    Public WithEvents txtSg0_Final As System.Windows.Forms.TextBox
    Public WithEvents txtK_Final As System.Windows.Forms.TextBox
    Public WithEvents txtSg0_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtK_Initial As System.Windows.Forms.TextBox
    Public WithEvents checkSg0_Fit As System.Windows.Forms.CheckBox
    Public WithEvents checkK_Fit As System.Windows.Forms.CheckBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Imagelogo_Client As System.Windows.Forms.PictureBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
End Class
