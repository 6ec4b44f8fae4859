Partial Class frmPERM_Home
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public WithEvents _lblPressure_1 As System.Windows.Forms.Label
    Public WithEvents _FramePressure_1 As System.Windows.Forms.GroupBox
    Public WithEvents _txtPressure_3 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnitPressure_3 As System.Windows.Forms.ComboBox
    Public WithEvents _txtPressure_4 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnitPressure_4 As System.Windows.Forms.ComboBox
    Public WithEvents _lblFramePressure_0 As System.Windows.Forms.Label
    Public WithEvents _lblPressure_3 As System.Windows.Forms.Label
    Public WithEvents _lblPressure_4 As System.Windows.Forms.Label
    Public WithEvents _FramePressure_0 As System.Windows.Forms.GroupBox
    Public WithEvents _OptionSampleGeometry_2 As System.Windows.Forms.RadioButton
    Public WithEvents _cboUnitSampleGeometry_2 As System.Windows.Forms.ComboBox
    Public WithEvents _txtSampleGeometry_2 As System.Windows.Forms.TextBox
    Public WithEvents _OptionSampleGeometry_1 As System.Windows.Forms.RadioButton
    Public WithEvents _cboUnitSampleGeometry_1 As System.Windows.Forms.ComboBox
    Public WithEvents _txtSampleGeometry_1 As System.Windows.Forms.TextBox
    Public WithEvents _OptionSampleGeometry_0 As System.Windows.Forms.RadioButton
    Public WithEvents cboUnitSamplePorosity As System.Windows.Forms.ComboBox
    Public WithEvents cboUnitSampleLength As System.Windows.Forms.ComboBox
    Public WithEvents _cboUnitSampleGeometry_0 As System.Windows.Forms.ComboBox
    Public WithEvents txtSampleLength As System.Windows.Forms.TextBox
    Public WithEvents _txtSampleGeometry_0 As System.Windows.Forms.TextBox
    Public WithEvents txtSamplePorosity As System.Windows.Forms.TextBox
    Public WithEvents txtSample_Name As System.Windows.Forms.TextBox
    Public WithEvents Check_Database As System.Windows.Forms.CheckBox
    Public WithEvents lblLength As System.Windows.Forms.Label
    Public WithEvents lblPorosity As System.Windows.Forms.Label
    Public WithEvents FrameSample As System.Windows.Forms.GroupBox
    Public WithEvents cmdModelFile As System.Windows.Forms.Button
    Public WithEvents cmdLoadModel As System.Windows.Forms.Button
    Public WithEvents lblModelFile_Name As System.Windows.Forms.Label
    Public WithEvents FrameModelFile As System.Windows.Forms.GroupBox
    Public WithEvents FrameDarcyPressPanel As System.Windows.Forms.GroupBox
    Public WithEvents PictureLogo_Licenced_Client As System.Windows.Forms.PictureBox
    Public WithEvents _optionExperiment_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optionExperiment_1 As System.Windows.Forms.RadioButton
    Public WithEvents optionGas As System.Windows.Forms.RadioButton
    Public WithEvents optionLiquid As System.Windows.Forms.RadioButton
    Public WithEvents FrameFluid As System.Windows.Forms.Panel
    Public WithEvents _optionExperiment_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optionExperiment_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optionExperiment_4 As System.Windows.Forms.RadioButton
    Public WithEvents FrameExperiment As System.Windows.Forms.GroupBox
    Public WithEvents cboUnit_DisplayTemperature As System.Windows.Forms.ComboBox
    Public WithEvents txtDisplayTemperature As System.Windows.Forms.TextBox
    Public WithEvents FrameTemperature As System.Windows.Forms.GroupBox
    Public WithEvents cmdPressure_Offset As System.Windows.Forms.Button
#End Region
End Class
