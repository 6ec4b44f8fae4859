Partial Class frmCentri_DAQ_Home
	Inherits System.Windows.Forms.Form
	Public WithEvents _lbl_Frame_DAQ_Acquisition_7 As System.Windows.Forms.Label
	Public WithEvents _lbl_Frame_DAQ_Acquisition_6 As System.Windows.Forms.Label
	Public WithEvents _lbl_Frame_DAQ_Acquisition_5 As System.Windows.Forms.Label
	Public WithEvents _lbl_Frame_DAQ_Acquisition_4 As System.Windows.Forms.Label
	Public WithEvents _lbl_Frame_DAQ_Acquisition_3 As System.Windows.Forms.Label
	Public WithEvents _lbl_Frame_DAQ_Acquisition_0 As System.Windows.Forms.Label
	Public WithEvents _lbl_Frame_DAQ_Acquisition_1 As System.Windows.Forms.Label
	Public WithEvents _lbl_Frame_DAQ_Acquisition_10 As System.Windows.Forms.Label
	Public WithEvents _lbl_Frame_DAQ_Acquisition_2 As System.Windows.Forms.Label
	Public WithEvents Frame_DAQ_Acquisition As System.Windows.Forms.GroupBox
	Public WithEvents cmdNew_Step As System.Windows.Forms.Button
	Public WithEvents txtStab_Duree As System.Windows.Forms.TextBox
	Public WithEvents TxtStabilization As System.Windows.Forms.TextBox
	Public WithEvents _lbl_FrameStabilisation_1 As System.Windows.Forms.Label
	Public WithEvents _lbl_FrameStabilisation_0 As System.Windows.Forms.Label
	Public WithEvents FrameStabilisation As System.Windows.Forms.GroupBox
	Public WithEvents lblInfo As System.Windows.Forms.Label
	Public WithEvents lbl_Time_verif As System.Windows.Forms.Label
	Public WithEvents lbl_Time As System.Windows.Forms.Label
End Class
