Partial Class frmPERM_Home
    Inherits System.Windows.Forms.Form

    Public WithEvents checkShowDarcyPressPanel As System.Windows.Forms.CheckBox
    Public WithEvents cmdData_Acquisition As System.Windows.Forms.Button
    Public WithEvents cmdFluid As System.Windows.Forms.Button
    Public WithEvents cmdInfos As System.Windows.Forms.Button
    Public WithEvents cmdSample As System.Windows.Forms.Button
    Public WithEvents cmdDataPoints As System.Windows.Forms.Button
    Public WithEvents cmdExperiment As System.Windows.Forms.Button
    Public WithEvents frameData As System.Windows.Forms.GroupBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents ImageLogo_Client As System.Windows.Forms.PictureBox
End Class
