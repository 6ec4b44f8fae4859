' Declares shared fields for the home form: arrays that group related controls of one kind, a
' resize flag, and Windows GDI and spooler imports for reading display resolution and mapping
' modes and for setting the default printer.
Imports Microsoft.Win32
Imports Newtonsoft.Json
Imports MySql.Data.MySqlClient
Imports NLog

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPERM_Home
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip

	' Screen resizing management.
	Dim Flag_Resize As Boolean

	''' <summary>
	''' Index passed to GetDeviceCaps to get the screen's logical pixels per inch across; 90 below
	''' gives the vertical value.
	''' </summary>
	Const LOGPIXELSX As Integer = 88
	Const LOGPIXELSY As Integer = 90

	''' <summary>
	''' Each array is declared without a size, so it stays Nothing until assigned; once filled, code
	''' can reach one control of a group by index.
	''' </summary>
	Public OptionSampleGeometry() As System.Windows.Forms.RadioButton
	Public cboUnitPressure() As System.Windows.Forms.ComboBox
	Public cboUnitSampleGeometry() As System.Windows.Forms.ComboBox
	Public cboUnit_Dead_Volume() As System.Windows.Forms.ComboBox
	Public cboUnit_Vol_USS() As System.Windows.Forms.ComboBox
	Public cboVolSaved() As System.Windows.Forms.ComboBox
	Public check_Dead_Volume_Auto() As System.Windows.Forms.CheckBox
	Public cmdAffichage_Open() As System.Windows.Forms.Button
	Public lblFramePressure() As System.Windows.Forms.Label
	Public lblVolumesWarning() As System.Windows.Forms.Label
	Public optionExperiment() As System.Windows.Forms.RadioButton
	Public txtDead_Volume() As System.Windows.Forms.TextBox
	Public txtPressure() As System.Windows.Forms.TextBox
	Public txtSampleGeometry() As System.Windows.Forms.TextBox
	Public txtVol_USS() As System.Windows.Forms.TextBox

	Private Declare Function GetMapMode Lib "gdi32" (ByVal hdc As Integer) As Integer
	Private Declare Function SetMapMode Lib "gdi32" (ByVal hdc As Integer, ByVal nMapMode As Integer) As Integer
	Private Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
	''' <summary>
	''' The Ansi alias sends the printer name as an ANSI string to SetDefaultPrinterA, which returns
	''' nonzero on success.
	''' </summary>
	Private Declare Ansi Function SetDefaultPrinter2KAndLater Lib "winspool.drv" Alias "SetDefaultPrinterA" (ByVal pszPrinter As String) As Integer
End Class
