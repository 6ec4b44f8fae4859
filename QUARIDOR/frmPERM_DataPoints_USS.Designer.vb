Partial Class frmPERM_DataPoints_USS
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents _cboUnit_Pressure_3 As System.Windows.Forms.ComboBox
    Public WithEvents _txt_Pressure_3 As System.Windows.Forms.TextBox
    Public WithEvents _OptionInitSampleP_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionInitSampleP_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionInitSampleP_0 As System.Windows.Forms.RadioButton
    Public WithEvents _LabelInitSampleP_1 As System.Windows.Forms.Label
    Public WithEvents _LabelInitSampleP_0 As System.Windows.Forms.Label
    Public WithEvents FrameInitSampleP As System.Windows.Forms.GroupBox
    Public WithEvents _OptionSetUp_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionSetUp_0 As System.Windows.Forms.RadioButton
    Public WithEvents FrameExpSetUp As System.Windows.Forms.GroupBox
    Public WithEvents txtComprCell As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_ComprCell As System.Windows.Forms.ComboBox
    Public WithEvents _txtComprV_2 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_ComprV_2 As System.Windows.Forms.ComboBox
    Public WithEvents _txtComprV_1 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_ComprV_1 As System.Windows.Forms.ComboBox
    Public WithEvents LabelComprCell As System.Windows.Forms.Label
    Public WithEvents _LabelComprV_2 As System.Windows.Forms.Label
    Public WithEvents _LabelComprV_1 As System.Windows.Forms.Label
    Public WithEvents FrameCompr As System.Windows.Forms.GroupBox
    Public WithEvents _txt_Pressure_0 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_Pressure_0 As System.Windows.Forms.ComboBox
    Public WithEvents _Frame_Pressure_0 As System.Windows.Forms.GroupBox
    Public WithEvents _OptionP_From_File_2 As System.Windows.Forms.RadioButton
    Public WithEvents _txt_Pressure_2 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_Pressure_2 As System.Windows.Forms.ComboBox
    Public WithEvents _OptionP_Constant_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionP_Initial_2 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame_Pressure_2 As System.Windows.Forms.GroupBox
    Public WithEvents PictureV1P2_P2 As System.Windows.Forms.PictureBox
    Public WithEvents PictureV1P2_P1 As System.Windows.Forms.PictureBox
    Public WithEvents PictureV1V2_P1 As System.Windows.Forms.PictureBox
    Public WithEvents PictureV1V2_P2 As System.Windows.Forms.PictureBox
    Public WithEvents _OptionP_Initial_1 As System.Windows.Forms.RadioButton
    Public WithEvents _cboUnit_Pressure_1 As System.Windows.Forms.ComboBox
    Public WithEvents _txt_Pressure_1 As System.Windows.Forms.TextBox
    Public WithEvents _OptionP_Constant_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionP_From_File_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame_Pressure_1 As System.Windows.Forms.GroupBox
    Public WithEvents _cboUnit_Dead_Volume_2 As System.Windows.Forms.ComboBox
    Public WithEvents _TxtDead_Volume_2 As System.Windows.Forms.TextBox
    Public WithEvents _TxtDead_Volume_1 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_Dead_Volume_1 As System.Windows.Forms.ComboBox
    Public WithEvents _LabelVd_2 As System.Windows.Forms.Label
    Public WithEvents _LabelVd_1 As System.Windows.Forms.Label
    Public WithEvents FrameDeadVolume As System.Windows.Forms.GroupBox
    Public WithEvents cmdvalidate As System.Windows.Forms.Button
#End Region
End Class
