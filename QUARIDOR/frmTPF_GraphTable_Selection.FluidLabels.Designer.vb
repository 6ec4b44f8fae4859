Partial Class frmTPF_GraphTable_Selection
	Inherits System.Windows.Forms.Form

	Public WithEvents lblNonRefFluid_Psensor As System.Windows.Forms.Label
	Public WithEvents _lblCol_Nb_3 As System.Windows.Forms.Label
	Public WithEvents lblLiquidFluid_Sat As System.Windows.Forms.Label
	Public WithEvents lblNonRefFluid_Sat As System.Windows.Forms.Label
	Public WithEvents lblRefFluid_Sat As System.Windows.Forms.Label
	Public WithEvents lblTotalFluid As System.Windows.Forms.Label
	Public WithEvents _lblCol_Nb_0 As System.Windows.Forms.Label
	Public WithEvents lblNonRefFluid As System.Windows.Forms.Label
	Public WithEvents lblRefFluid As System.Windows.Forms.Label
End Class
