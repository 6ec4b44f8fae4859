Partial Class frmTPF_Exper_BlocTimes
    Inherits System.Windows.Forms.Form

    Public WithEvents OptionTimeCumulative As System.Windows.Forms.RadioButton
    Public WithEvents cboBlocTime_Speed_Unit As System.Windows.Forms.ComboBox
    Public WithEvents cboBlocTime_Time_Unit As System.Windows.Forms.ComboBox
    Public WithEvents cboBlocTime_Rate_unit As System.Windows.Forms.ComboBox
    Public WithEvents cboBlocTime_Pressure_Unit As System.Windows.Forms.ComboBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents lblNbBLockTimes As System.Windows.Forms.Label
    Public WithEvents lblOffset As System.Windows.Forms.Label
    Public WithEvents LblDuration As System.Windows.Forms.Label
    Public WithEvents lblSpeed As System.Windows.Forms.Label
    Public WithEvents lblrate As System.Windows.Forms.Label
    Public WithEvents lblPressure As System.Windows.Forms.Label
    Public WithEvents LblUnit As System.Windows.Forms.Label
End Class
