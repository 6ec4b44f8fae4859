' Declares the controls of a home form: data-loading and type-selection inputs, report-option
' check boxes, a total-volume entry with its unit, and the standard open, save, font and print
' dialogs. The constructor builds the controls, then makes the form an MDI child of frmGEN_Main
' and shows that parent. Dispose releases the component container.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPUR_Home
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents PictureLogo_Licenced_Client As System.Windows.Forms.PictureBox
    Public WithEvents CheckReport_Extrusion As System.Windows.Forms.CheckBox
    Public WithEvents CheckReport_Perm As System.Windows.Forms.CheckBox
    Public WithEvents CheckReport_Intrusion As System.Windows.Forms.CheckBox
    Public WithEvents CheckReport_Pc_Res As System.Windows.Forms.CheckBox
    Public WithEvents cmdReport As System.Windows.Forms.Button
    Public WithEvents _lblAscii_3 As System.Windows.Forms.Label
    Public WithEvents _lblAscii_2 As System.Windows.Forms.Label
    Public WithEvents _lblAscii_1 As System.Windows.Forms.Label
    Public WithEvents _lblAscii_0 As System.Windows.Forms.Label
    Public WithEvents frameReport As System.Windows.Forms.GroupBox
    Public WithEvents cmdCurve_Type As System.Windows.Forms.Button
    Public WithEvents cmdLoadData As System.Windows.Forms.Button
    Public WithEvents cboType_RawData As System.Windows.Forms.ComboBox
    Public WithEvents cmdInfos As System.Windows.Forms.Button
    Public WithEvents FrameData As System.Windows.Forms.GroupBox
    Public WithEvents cboUnit_TotalVolume As System.Windows.Forms.ComboBox
    Public WithEvents txttotalVolume As System.Windows.Forms.TextBox
    Public CommonDialogOpen As System.Windows.Forms.OpenFileDialog
    Public CommonDialogSave As System.Windows.Forms.SaveFileDialog
    Public CommonDialogFont As System.Windows.Forms.FontDialog
    Public CommonDialogPrint As System.Windows.Forms.PrintDialog

    ''' <summary>
    ''' Index passed to GetDeviceCaps to get the device's horizontal logical pixels per inch.
    ''' </summary>
    Const LOGPIXELSX As Integer = 88

    Public Flag_modif_Porosity As Boolean
    Public Porosity_Hold As Double

    ' label array
    Public lblAscii() As Label
    Public lblParameters() As Label
    Public lblResults() As Label

    ''' <summary>
    ''' Win32 entry points declared with handles as 32-bit Integer; the spooler call binds to the
    ''' ANSI SetDefaultPrinterA export, so the printer name is marshaled as an ANSI string.
    ''' </summary>
    Private Declare Function GetMapMode Lib "gdi32" (ByVal hdc As Integer) As Integer
    Private Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
    Private Declare Function SetDefaultPrinter2KAndLater Lib "winspool.drv" Alias "SetDefaultPrinterA" (ByVal pszPrinter As String) As Integer

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent so the controls exist before the form is attached;
        ' WinForms throws ArgumentException here unless frmGEN_Main has IsMdiContainer set.
        Me.MdiParent = frmGEN_Main
        frmGEN_Main.Show()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, not from the
        ' finalizer, and the Nothing check covers a form whose container was never created.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
End Class
