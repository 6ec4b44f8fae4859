' Declares a partial Windows form whose fields are public arrays for the panel's PowerPacks line
' and oval shapes, Tubing and Vanne controls, group boxes, labels, text boxes and Arrow items,
' plus three saved size values and a private Win32 redraw-lock function.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLabCon_Panel
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' These arrays have no bounds here, so each stays Nothing until code allocates it, and
    ''' indexing one earlier throws a NullReferenceException.
    ''' </summary>
    Public Line1Pump() As Microsoft.VisualBasic.PowerPacks.LineShape
    Public Line2Pump() As Microsoft.VisualBasic.PowerPacks.LineShape
    Public LineP() As Microsoft.VisualBasic.PowerPacks.LineShape
    Public Tub_Embout() As Tubing
    Public Tub_PompeSeparateur_0() As Tubing
    Public Tub_PompeSeparateur_1() As Tubing
    Public Tub_Pompe_0() As Tubing
    Public Tub_Pompe_1() As Tubing
    Public Tub_Sep() As Tubing
    Public Vanne_In_A() As Vanne
    Public Vanne_In_B() As Vanne
    Public Vanne_Out_A() As Vanne
    Public Vanne_Out_B() As Vanne
    Public Shape2Pump() As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public Shape3Pump() As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public Shape4Pump() As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public Shape5Pump() As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private SaveWidth As Single
    Private SaveHeight As Single
    Private SaveFontSize As Single
    Public FrameP() As System.Windows.Forms.GroupBox
    Public FramePompe() As System.Windows.Forms.GroupBox
    Public lbl_In_A() As System.Windows.Forms.Label
    Public lbl_In_B() As System.Windows.Forms.Label
    Public lbl_Out_A() As System.Windows.Forms.Label
    Public lbl_Out_B() As System.Windows.Forms.Label
    Public txtP() As System.Windows.Forms.TextBox
    Public txtPompe() As System.Windows.Forms.TextBox
    Public ArrowFluide() As Arrow
#End Region
    ''' <summary>
    ''' LockWindowUpdate stops drawing in the window whose handle is passed, and passing 0 releases
    ''' the lock. Only one window can be locked at a time.
    ''' </summary>
    Private Declare Function LockWindowUpdate Lib "user32" (ByVal hwnd As Integer) As Integer
End Class
