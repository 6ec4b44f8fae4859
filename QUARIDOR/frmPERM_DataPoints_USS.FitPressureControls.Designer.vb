Partial Class frmPERM_DataPoints_USS
    Inherits System.Windows.Forms.Form

    Public WithEvents cboRawData_Channel As System.Windows.Forms.ComboBox
    Public WithEvents cmdremove As System.Windows.Forms.Button
    Public WithEvents cmdFit As System.Windows.Forms.Button
    Public WithEvents cboFit_Type As System.Windows.Forms.ComboBox
    Public WithEvents cmdEditPoints As System.Windows.Forms.Button
    Public WithEvents cmdLoadData As System.Windows.Forms.Button
    Public WithEvents cmdModifyPoints As System.Windows.Forms.Button
    Public WithEvents FrameFit_Edit As System.Windows.Forms.GroupBox
    Public WithEvents cmdpressure_Edit As System.Windows.Forms.Button
    Public WithEvents _optionPressures_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optionPressures_4 As System.Windows.Forms.RadioButton
    Public WithEvents _optionPressures_5 As System.Windows.Forms.RadioButton
    Public WithEvents _optionPressures_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optionPressures_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optionPressures_1 As System.Windows.Forms.RadioButton
    Public WithEvents LabelCorrectedPressures As System.Windows.Forms.Label
    Public WithEvents LabelRawData As System.Windows.Forms.Label
    Public WithEvents lblWarningPressure As System.Windows.Forms.Label
    Public WithEvents FramePressures As System.Windows.Forms.GroupBox
    Public WithEvents _txtVol_USS_2 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_Vol_USS_2 As System.Windows.Forms.ComboBox
    Public WithEvents _cboUnit_Vol_USS_1 As System.Windows.Forms.ComboBox
    Public WithEvents _txtVol_USS_1 As System.Windows.Forms.TextBox
    Public WithEvents _LabelVol_2 As System.Windows.Forms.Label
    Public WithEvents _LabelVol_1 As System.Windows.Forms.Label
    Public WithEvents FrameReservoirVolumes As System.Windows.Forms.GroupBox
    Public WithEvents LabelSampleName As System.Windows.Forms.Label
End Class
