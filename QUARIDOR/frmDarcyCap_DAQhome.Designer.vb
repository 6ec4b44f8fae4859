Partial Class frmDarcyCap_DAQhome
    Inherits System.Windows.Forms.Form

    Public WithEvents CheckPeriodAuto As System.Windows.Forms.CheckBox
    Public WithEvents _lblDataRecord_4 As System.Windows.Forms.Label
    Public WithEvents _lblDataRecord_2 As System.Windows.Forms.Label
    Public WithEvents _lblDataRecord_1 As System.Windows.Forms.Label
    Public WithEvents _lblDataRecord_0 As System.Windows.Forms.Label
    Public WithEvents lblRecordFile_Name As System.Windows.Forms.Label
    Public WithEvents lblRecord_Warning As System.Windows.Forms.Label
    Public WithEvents _lblDataRecord_3 As System.Windows.Forms.Label
    Public WithEvents FrameRecordControls As System.Windows.Forms.Panel
    Public WithEvents FrameRecord As System.Windows.Forms.GroupBox
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents cmdBalanceConfig As System.Windows.Forms.Button
    Public WithEvents cmdConfig As System.Windows.Forms.Button
    Public WithEvents txtTimeWindow As System.Windows.Forms.TextBox
    Public WithEvents checkTimeWindow As System.Windows.Forms.CheckBox
    Public WithEvents cmdDisplayToRecord As System.Windows.Forms.Button
    Public WithEvents cmdDisplay_Run As System.Windows.Forms.Button
    Public WithEvents cmdDisplay_Pause As System.Windows.Forms.Button
    Public WithEvents txtPeriod_actual As System.Windows.Forms.TextBox
    Public WithEvents txtPeriod_asked As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Period As System.Windows.Forms.ComboBox
    Public WithEvents cmdDisplay_Reset As System.Windows.Forms.Button
    Public WithEvents lblDisplayToRecord As System.Windows.Forms.Label
    Public WithEvents _lblDataDisplay_1 As System.Windows.Forms.Label
    Public WithEvents _lblDataDisplay_0 As System.Windows.Forms.Label
    Public WithEvents _lblDataDisplay_2 As System.Windows.Forms.Label
    Public WithEvents lblDisplay_Warning As System.Windows.Forms.Label
    Public WithEvents FrameDisplay As System.Windows.Forms.GroupBox
    Public WithEvents tmrScan As System.Windows.Forms.Timer
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents CheckPeriod_Avgerage_CTR As System.Windows.Forms.CheckBox
    Public WithEvents CheckPeriod_Average As System.Windows.Forms.CheckBox
    Public WithEvents txtPeriod_Average As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Period_Average As System.Windows.Forms.ComboBox
    Public WithEvents txtDAQAverage As System.Windows.Forms.TextBox
    Public WithEvents _lblAverage_3 As System.Windows.Forms.Label
    Public WithEvents FrameAverage As System.Windows.Forms.GroupBox
End Class
