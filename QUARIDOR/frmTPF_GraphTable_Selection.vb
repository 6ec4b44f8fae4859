' Partial Windows Forms class that declares the form's designer fields, two counts, and public
' arrays of checkboxes and labels, and holds no logic of its own.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmTPF_GraphTable_Selection
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents PanelPcComposite As System.Windows.Forms.Panel
#End Region

    Dim nbOfPsensors As Integer 'number of MK3 boxes
    Dim nbOfElectrodes As Integer 'number of electrodes

    ''' <summary>
    ''' These arrays are declared without bounds, so each stays Nothing until an array is assigned,
    ''' and indexing one before then throws a NullReferenceException.
    ''' </summary>
    Public CheckPsensor_NonRef() As CheckBox
    Public CheckPsensor_Ref() As CheckBox
    Public CheckVolBal() As CheckBox
    Public CheckVolBalTubing() As CheckBox
    Public checkPcHysteresis() As CheckBox
    Public CheckElectrodes() As CheckBox
    Public CheckPcMulti() As CheckBox

    Public lblCol_Nb() As Label
    Public CheckC_EOR() As CheckBox

End Class
