Partial Class frmPUR_Home
	Inherits System.Windows.Forms.Form

	Public WithEvents txtTheta As System.Windows.Forms.TextBox
	Public WithEvents txtIFT As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_IFT As System.Windows.Forms.ComboBox
	Public WithEvents cboUnit_Theta As System.Windows.Forms.ComboBox
	Public WithEvents _lblParameters_2 As System.Windows.Forms.Label
	Public WithEvents _lblParameters_1 As System.Windows.Forms.Label
	Public WithEvents _lblParameters_0 As System.Windows.Forms.Label
	Public WithEvents FrameParameters As System.Windows.Forms.GroupBox
	Public WithEvents optionDoublePorosity As System.Windows.Forms.RadioButton
	Public WithEvents optionSingleporosity As System.Windows.Forms.RadioButton
	Public WithEvents frameDataBase As System.Windows.Forms.GroupBox
	Public WithEvents cboPUR_curveType As System.Windows.Forms.ComboBox
	Public WithEvents cboFit_Type As System.Windows.Forms.ComboBox
	Public WithEvents cmdFit As System.Windows.Forms.Button
	Public WithEvents cmdEditPoints As System.Windows.Forms.Button
	Public WithEvents frameDisplacement As System.Windows.Forms.GroupBox
	Public WithEvents cmdPc As System.Windows.Forms.Button
	Public WithEvents cmdPerm As System.Windows.Forms.Button
	Public WithEvents cboUnit_Porosity As System.Windows.Forms.ComboBox
	Public WithEvents txtPorosity As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_MeanRadius As System.Windows.Forms.ComboBox
	Public WithEvents txtMeanRadius As System.Windows.Forms.TextBox
	Public WithEvents _lblResults_1 As System.Windows.Forms.Label
	Public WithEvents _lblResults_0 As System.Windows.Forms.Label
	Public WithEvents FrameResults As System.Windows.Forms.GroupBox
	Public WithEvents ImageLogo_Client As System.Windows.Forms.PictureBox
End Class
