Partial Class frmTPF_Parameters_EOR
    Inherits System.Windows.Forms.Form

    Public WithEvents lblC_initial_Surfactant As System.Windows.Forms.Label
    Public WithEvents lblC_initial_Polymer As System.Windows.Forms.Label
    Public WithEvents lbl_title_initial_C As System.Windows.Forms.Label
    Public WithEvents lblPc_IFT As System.Windows.Forms.Label
    Public WithEvents lblRock_Density As System.Windows.Forms.Label
    Public WithEvents lblVolume_exclusion As System.Windows.Forms.Label
End Class
