<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmTPF_Optim_Kr
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Private Flag_Bounds_Have_Been_Displayed As Boolean

    Public TextLowValue() As System.Windows.Forms.TextBox
    Public TextUpValue() As System.Windows.Forms.TextBox
    Public lblLower1() As System.Windows.Forms.Label

#End Region
End Class
