Partial Class frmTPF_SampleFluids
    Inherits System.Windows.Forms.Form

    Public WithEvents cboUnitNonRefFluidDensity As System.Windows.Forms.ComboBox
    Public WithEvents cboUnitNonRefFluidViscosity As System.Windows.Forms.ComboBox
    Public WithEvents cboNonRefFluid As System.Windows.Forms.ComboBox
    Public WithEvents txtNonRefFluidViscosity As System.Windows.Forms.TextBox
    Public WithEvents txtNonRefFluidDensity As System.Windows.Forms.TextBox
    Public WithEvents _lblNonRef_0 As System.Windows.Forms.Label
    Public WithEvents _lblNonRef_1 As System.Windows.Forms.Label
    Public WithEvents frameNonRefFluid As System.Windows.Forms.GroupBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button

End Class
