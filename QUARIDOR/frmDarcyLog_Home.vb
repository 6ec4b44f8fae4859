' Designer half of a form shown as a child window inside frmGEN_Main, holding its controls, common
' dialogs and Win32 GDI and print-spooler declarations. The constructor builds the controls, then
' attaches the form to frmGEN_Main and shows that parent; Dispose releases the designer's
' component container.
Option Strict Off
Imports Microsoft.Win32
Imports System.Drawing.Printing


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmDarcyLog_Home
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtDuration As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Duration As System.Windows.Forms.ComboBox
    Public WithEvents txtRemove_n As System.Windows.Forms.TextBox
    Public WithEvents PictureLogo_Licenced_Client As System.Windows.Forms.PictureBox
    Public WithEvents cmdReport_Print As System.Windows.Forms.Button
    Public CommonDialogOpen As System.Windows.Forms.OpenFileDialog
    Public CommonDialogSave As System.Windows.Forms.SaveFileDialog
    Public CommonDialogFont As System.Windows.Forms.FontDialog
    Public CommonDialogPrint As System.Windows.Forms.PrintDialog

    Private Declare Function GetMapMode Lib "gdi32" (ByVal hdc As Integer) As Integer
    Private Declare Function SetMapMode Lib "gdi32" (ByVal hdc As Integer, ByVal nMapMode As Integer) As Integer
    Private Const LOGPIXELSX = 88    '  Logical pixels/inch in X
    Private Const LOGPIXELSY = 90    '  Logical pixels/inch in Y
    ''' <summary>
    ''' GetDeviceCaps takes one of the LOGPIXELS constants above as nIndex to read a device
    ''' context's dots per inch.
    ''' </summary>
    Private Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer

    Public TB As String

    ''' <summary>
    ''' Aliased to the ANSI SetDefaultPrinterA export, which takes a printer name and returns
    ''' nonzero on success.
    ''' </summary>
    Private Declare Function SetDefaultPrinter2KAndLater Lib "winspool.drv" Alias "SetDefaultPrinterA" (ByVal pszPrinter As String) As Integer
    Dim Message As String = ""


    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'InitForm
        Me.MdiParent = frmGEN_Main
        ' The parent is set only after InitializeComponent, so the link applies to a fully built
        ' form, and frmGEN_Main must be an MDI container.
        frmGEN_Main.Show()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, so managed components are released
        ' only then.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
End Class
