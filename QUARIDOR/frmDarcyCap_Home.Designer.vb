<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDarcyCap_Home
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        MdiParent = My.Forms.frmGEN_Main
        My.Forms.frmGEN_Main.Show()
    End Sub

    'Form overrides Dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cboPorousPlate_Length As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxPorousPlates As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxGeometry As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonValidateForm As System.Windows.Forms.Button
    Public txtPorousPlate_L As System.Windows.Forms.TextBox()
    Public txtPorousPlate_Perm As System.Windows.Forms.TextBox()
    Public cmdAffichage_Open As System.Windows.Forms.Button()
End Class
