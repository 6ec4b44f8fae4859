Partial Friend Class frmATAP_Panel
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents txtTemp As System.Windows.Forms.TextBox
    Public WithEvents FrameTemp As System.Windows.Forms.GroupBox
    Public WithEvents _Tub_CO2_Pompe_0 As Tubing
    Public WithEvents _Tub_CO2_Pompe_2 As Tubing
    Public WithEvents _Tub_CO2_Pompe_1 As Tubing
    Public WithEvents _Tub_CO2_Pompe_3 As Tubing
    Public WithEvents _Tub_Sep_13 As Tubing
    Public WithEvents _Tub_CO2_Gasometr_0 As Tubing
    Public WithEvents _Tub_CO2_Gasometr_1 As Tubing
    Public WithEvents txtGasometr As System.Windows.Forms.TextBox
    Public WithEvents FrameGasometr As System.Windows.Forms.GroupBox
    Public WithEvents _Tub_CO2_Gasometr_2 As Tubing
    Public WithEvents _Label_P_2 As System.Windows.Forms.Label
    Public WithEvents _Label_P_0 As System.Windows.Forms.Label
    Public WithEvents LabelBP As System.Windows.Forms.Label
    Public WithEvents _LabelCO2_1 As System.Windows.Forms.Label
    Public WithEvents _LineP_2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents _LineP_3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents _LineGasometr_1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents _LineGasometr_0 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents _lblGasometr_0 As System.Windows.Forms.Label
    Public WithEvents ShapeGasometr As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents ShapeBP As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _LabelCO2_0 As System.Windows.Forms.Label
    Public WithEvents ShapeCO2 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents _LabelIscoPump_1 As System.Windows.Forms.Label
    Public WithEvents _ShapeIscoPump2_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ShapeIscoPump0_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ShapeIscoPump1_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _LabelIscoPump_0 As System.Windows.Forms.Label
    Public WithEvents _ShapeIscoPump2_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ShapeIscoPump0_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents _ShapeIscoPump1_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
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
    Public WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
#End Region
End Class
