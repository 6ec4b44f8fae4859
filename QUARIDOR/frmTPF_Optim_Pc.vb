' Declares part of a designer-generated Windows Forms form: a tooltip, a Boolean flag and four
' TextBox arrays, which stay Nothing until code elsewhere assigns them.
Imports VB = Microsoft.VisualBasic


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmTPF_Optim_Pc
    Inherits System.Windows.Forms.Form

    Public ToolTip1 As System.Windows.Forms.ToolTip


    Dim Flag_Bounds_Have_Been_Displayed As Boolean

    'Tableaux regroupant les controles utilisateurs:
    Public TextLowValue() As TextBox
    Public TextUpValue() As TextBox
    ''' <summary>
    ''' The PcLET arrays mirror TextLowValue and TextUpValue as a second low/up pair.
    ''' </summary>
    Public TextPcLETLowValue() As TextBox
    Public TextPcLETUpValue() As TextBox

End Class
