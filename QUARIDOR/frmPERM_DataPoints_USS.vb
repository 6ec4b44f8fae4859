' Windows Forms child window, built by the designer, that on construction creates its controls and
' attaches itself to frmGEN_Main as MDI parent, showing that parent. It declares pressure, volume,
' dead-volume and unit controls as public arrays.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPERM_DataPoints_USS
    Inherits System.Windows.Forms.Form
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents PictureV1V2_P1P2 As System.Windows.Forms.PictureBox
    Public WithEvents PictureV1P2_P1P2 As System.Windows.Forms.PictureBox
    Public WithEvents _cboUnit_Pressure_4 As System.Windows.Forms.ComboBox
    Public WithEvents _txt_Pressure_4 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Each array field stays Nothing until assigned, so indexing it earlier throws a
    ''' NullReferenceException.
    ''' </summary>
    Public Frame_Pressure() As GroupBox
    Public LabelComprV() As Label
    Public LabelInitSampleP() As Label
    Public LabelVd() As Label
    Public LabelVol() As Label
    Public OptionInitSampleP() As RadioButton
    Public OptionP_Constant() As RadioButton
    Public OptionP_From_File() As RadioButton
    Public OptionP_Initial() As RadioButton
    Public OptionSetUp() As RadioButton
    Public TxtDead_Volume() As TextBox
    Public cboUnit_ComprV() As ComboBox
    Public cboUnit_Dead_Volume() As ComboBox
    Public cboUnit_Pressure() As ComboBox
    Public cboUnit_Vol_USS() As ComboBox
    Public optionPressures() As RadioButton
    Public txtComprV() As TextBox
    Public txtVol_USS() As TextBox
    Public txt_Pressure() As TextBox

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()

        MyBase.New()

        InitializeComponent()
        'Show the MDI parent form if not visible:
        Me.MdiParent = frmGEN_Main
        frmGEN_Main.Show()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            ' The components container exists only if the designer created one, so the null check
            ' skips disposal otherwise.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form's disposal runs whether Disposing is true or false.
        MyBase.Dispose(Disposing)
    End Sub

End Class
