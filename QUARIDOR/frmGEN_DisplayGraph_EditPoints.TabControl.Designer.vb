Partial Class frmGEN_DisplayGraph_EditPoints
    Inherits System.Windows.Forms.Form

    Public WithEvents _SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
End Class
