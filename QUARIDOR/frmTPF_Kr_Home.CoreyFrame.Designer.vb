Partial Class frmTPF_Kr_Home
    Inherits System.Windows.Forms.Form

    Public WithEvents lblCorey As System.Windows.Forms.Label
    Public WithEvents frameCorey As System.Windows.Forms.GroupBox
End Class
