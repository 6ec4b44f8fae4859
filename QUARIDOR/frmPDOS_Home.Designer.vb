Partial Class frmPDOS_Home
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        Message = ""
        InitializeComponent()
        MdiParent = My.Forms.frmGEN_Main
        My.Forms.frmGEN_Main.Show()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents cboUnitPorosity As System.Windows.Forms.ComboBox
    Public WithEvents txtSamplePorosity As System.Windows.Forms.TextBox
    Public WithEvents cboUnitRectangular_Volume As System.Windows.Forms.ComboBox
    Public WithEvents txtRectangular_Volume As System.Windows.Forms.TextBox
    Public WithEvents cboUnitLength_rect As System.Windows.Forms.ComboBox
    Public WithEvents txtSampleLength_z As System.Windows.Forms.TextBox
    Public WithEvents txtSampleLength_y As System.Windows.Forms.TextBox
    Public WithEvents txtSampleLength_x As System.Windows.Forms.TextBox
    Public WithEvents LabelSampleVolume As System.Windows.Forms.Label
    Public WithEvents LblLengthRectangular As System.Windows.Forms.Label
    Public WithEvents FrameLengthRectangular As System.Windows.Forms.Panel
    Public WithEvents OptionOther_Volume As System.Windows.Forms.RadioButton
    Public WithEvents OptionOther_Diameter As System.Windows.Forms.RadioButton
    Public WithEvents cboUnitOther_Volume As System.Windows.Forms.ComboBox
    Public WithEvents txtOther_Volume As System.Windows.Forms.TextBox
    Public WithEvents cboUnitOther_Diameter As System.Windows.Forms.ComboBox
    Public WithEvents txtOther_SampleDiameter As System.Windows.Forms.TextBox
    Public WithEvents cboUnitOther_Length As System.Windows.Forms.ComboBox
    Public WithEvents txtOther_SampleLength As System.Windows.Forms.TextBox
    Public WithEvents Lbllength As System.Windows.Forms.Label
    Public WithEvents frameOther As System.Windows.Forms.Panel
    Public WithEvents OptionSpherical_Volume As System.Windows.Forms.RadioButton
    Public WithEvents OptionSpherical_Diameter As System.Windows.Forms.RadioButton
    Public WithEvents cboUnitSpherical_Volume As System.Windows.Forms.ComboBox
    Public WithEvents txtSpherical_Volume As System.Windows.Forms.TextBox
    Public WithEvents cboUnitSpherical_Diameter As System.Windows.Forms.ComboBox
    Public WithEvents txtSpherical_SampleDiameter As System.Windows.Forms.TextBox
    Public WithEvents FrameSpherical As System.Windows.Forms.Panel
    Public WithEvents CheckCalibration As System.Windows.Forms.CheckBox
    Public WithEvents OptionPositive As System.Windows.Forms.RadioButton
    Public WithEvents OptionNegative As System.Windows.Forms.RadioButton
    Public WithEvents cmdExperiment_Data As System.Windows.Forms.Button
    Public WithEvents cboUnitVolumePiston As System.Windows.Forms.ComboBox
    Public WithEvents txtVolumePiston As System.Windows.Forms.TextBox
    Public WithEvents cboUnitVolumeExt As System.Windows.Forms.ComboBox
    Public WithEvents txtVolumeExt As System.Windows.Forms.TextBox
    Public WithEvents txtMass_Filling As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_MassFilling As System.Windows.Forms.ComboBox
    Public WithEvents cboPDOS_Geometry As System.Windows.Forms.ComboBox
    Public WithEvents LabelPistonVol As System.Windows.Forms.Label
    Public WithEvents LblVolumeExt As System.Windows.Forms.Label
    Public WithEvents LabelMassBeads As System.Windows.Forms.Label
    Public WithEvents LabelFlowModel As System.Windows.Forms.Label
    Public WithEvents frameSample As System.Windows.Forms.GroupBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents PictureLogo_Licenced_Client As System.Windows.Forms.PictureBox
    Public WithEvents txtPressureSat As System.Windows.Forms.TextBox

End Class
