Partial Class frmLabCon_Panel
    Inherits System.Windows.Forms.Form

    Public WithEvents _Tubing_4 As Tubing
    Public WithEvents _Tubing_9 As Tubing
    Public WithEvents _Tubing_11 As Tubing
    Public WithEvents _Tubing_8 As Tubing
    Public WithEvents txtTemp As System.Windows.Forms.TextBox
    Public WithEvents FrameTemp As System.Windows.Forms.GroupBox
    Public WithEvents _txtPompe_1 As System.Windows.Forms.TextBox
    Public WithEvents _FramePompe_3 As System.Windows.Forms.GroupBox
    Public WithEvents _LineP_0 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents _lbl_Out_A_1 As System.Windows.Forms.Label
    Public WithEvents _lbl_Out_B_1 As System.Windows.Forms.Label
    Public WithEvents _lbl_In_B_1 As System.Windows.Forms.Label
    Public WithEvents _lbl_In_A_1 As System.Windows.Forms.Label
    Public WithEvents _lbl_Out_A_0 As System.Windows.Forms.Label
    Public WithEvents _lbl_Out_B_0 As System.Windows.Forms.Label
    Public WithEvents _lbl_In_B_0 As System.Windows.Forms.Label
    Public WithEvents _lbl_In_A_0 As System.Windows.Forms.Label
    Public WithEvents ImageTemp As System.Windows.Forms.PictureBox
    Public WithEvents ShapeSample As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _LineP_1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public Tubing() As Tubing
    Public WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Public WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
End Class
