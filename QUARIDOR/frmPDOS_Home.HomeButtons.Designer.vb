Partial Class frmPDOS_Home
    Inherits System.Windows.Forms.Form

    Public WithEvents cmdPDOS_Fluid As System.Windows.Forms.Button
    Public WithEvents cmdData_Acquisition As System.Windows.Forms.Button
    Public WithEvents cmdReport As System.Windows.Forms.Button
    Public WithEvents cmdInfos As System.Windows.Forms.Button
    Public WithEvents cmdEdit_RawData As System.Windows.Forms.Button
    Public WithEvents FrameHome As System.Windows.Forms.Panel
    Public WithEvents lblDisplay_Memory As System.Windows.Forms.Label
    Public WithEvents LblTotalPorosity As System.Windows.Forms.Label
    Public WithEvents lblOvervoltage As System.Windows.Forms.Label
    Public WithEvents LabelLengthRectangular As System.Windows.Forms.Label
    Public WithEvents LabelSpherical As System.Windows.Forms.Label
    Public WithEvents LabelOther As System.Windows.Forms.Label
    Public WithEvents LblPressSat As System.Windows.Forms.Label
    Public WithEvents lblRecord_Memory As System.Windows.Forms.Label
End Class
