Partial Class frmGEN_DisplayGraph_XY
    Inherits System.Windows.Forms.Form

    Public WithEvents _lblXY_0 As System.Windows.Forms.Label
    Public WithEvents _lblXY_4 As System.Windows.Forms.Label
    Public WithEvents _lblXY_3 As System.Windows.Forms.Label
    Public WithEvents _lblXY_2 As System.Windows.Forms.Label
    Public WithEvents FrameXY As System.Windows.Forms.GroupBox
    Public WithEvents txtZFormat_Table As System.Windows.Forms.TextBox
    Public WithEvents cboUnitZ As System.Windows.Forms.ComboBox
    Public WithEvents _lblZ_2 As System.Windows.Forms.Label
    Public WithEvents _lblZ_3 As System.Windows.Forms.Label
    Public WithEvents _lblZ_0 As System.Windows.Forms.Label
    Public WithEvents _lblZ_1 As System.Windows.Forms.Label
    Public WithEvents Frame_Z As System.Windows.Forms.GroupBox
    Public WithEvents LabelTable As System.Windows.Forms.Label
    Public WithEvents _SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    Public WithEvents frame_BackColor As System.Windows.Forms.Panel
End Class
