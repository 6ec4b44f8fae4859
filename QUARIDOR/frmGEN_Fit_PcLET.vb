' Declares part of a designer-generated Windows Forms form: a tooltip and a picture box field that
' the designer code creates and places.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmGEN_Fit_PcLET
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets methods with a Handles clause naming this field receive the picture box's
    ''' events.
    ''' </summary>
    Friend WithEvents ImageSecondaryDrainage As System.Windows.Forms.PictureBox

    ' *** Variables privées
    '_____________________________________________________________

End Class
