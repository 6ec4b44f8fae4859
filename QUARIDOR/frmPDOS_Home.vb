Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmPDOS_Home
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Container for the non-control components the designer creates. Disposing the container
	''' disposes every component added to it.
	''' </summary>
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' These GDI calls read and change the mapping mode of a device context. A mapping mode decides
	''' how logical units turn into device pixels, so code that changes it affects every later
	''' drawing on that context.
	''' </summary>
	Private Declare Function GetMapMode Lib "gdi32" (ByVal hdc As Integer) As Integer
	Private Declare Function SetMapMode Lib "gdi32" (ByVal hdc As Integer, ByVal nMapMode As Integer) As Integer
	Private Declare Function GetDeviceCaps Lib "gdi32"(ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
	''' <summary>
	''' 88 and 90 are the GDI indexes for pixels per logical inch across and down a device context.
	''' They are passed as nIndex to GetDeviceCaps. The two values can differ on some printers, so
	''' keep them apart when scaling output.
	''' </summary>
	Const LOGPIXELSX As Integer = 88
	Const LOGPIXELSY As Integer = 90
	'default printer declaretions
	Private Declare Function SetDefaultPrinter2KAndLater Lib "winspool.drv" Alias "SetDefaultPrinterA" (ByVal pszPrinter As String) As Integer

	''' <summary>
	''' This field is Public, so any code that holds a reference to this form can read or replace
	''' it.
	''' </summary>
	Public TB As String

	Private Message As String

	'This flag is used when user click on edit/update view to pick up the new value of the pressure or ech capacity from 'frmExperimentData'
	Private Flag_Actualise_Edited_Pressure As Boolean

#Region "Widgets Declaration"

    ''' <summary>
    ''' ToolTip1 is Public and not declared WithEvents. No Handles clause can bind to its events,
    ''' and code outside the form can reach it directly.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip

#End Region

#Region "Stock the rigth geometry view"

#End Region










End Class
