Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmTPF_Optim_Objective
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The debugger steps over this constructor rather than into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        ' Assigning MdiParent throws unless frmGEN_Main is an MDI container, so this form can only
        ' be built once the main window is set up that way. Referencing My.Forms.frmGEN_Main
        ' creates its default instance if none exists yet.
        Me.MdiParent = My.Forms.frmGEN_Main
        ' Showing the parent here makes the main window visible whenever this child is
        ' constructed, even if nothing else has shown it yet.
        My.Forms.frmGEN_Main.Show()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is False when called from the finalizer, and managed components must not be
        ' touched then.
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' The base class is disposed on both paths, so its own handles are released even when
        ' called from the finalizer.
        MyBase.Dispose(Disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' ToolTip1 is declared without WithEvents, so no Handles clause can attach to its events.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _txtError_Data_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtError_Data_9 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Dim at class level makes this field Private, and it starts at 0 until assigned.
    ''' </summary>
    Dim FrameBlocTimeParam_Nb As Integer 'nombre max de blocs pour le calcul de temps d'après les paramétres calculés sur ceux ci

    ''' <summary>
    ''' These control arrays are Nothing until assigned, and indexing one before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Public checkData() As System.Windows.Forms.CheckBox
    'case éventuelle a cocher pour les points
    Public checkData_Points() As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The numbered error and weight boxes each end in _0 to _12, matching the suffixes of the
    ''' _check_Data and _checkData_Points boxes.
    ''' </summary>
    Public txtError_Data() As System.Windows.Forms.TextBox
    Public txtWeight_Data() As System.Windows.Forms.TextBox
    'Tableau des Case a cocher pour fit sur le Profils
    Public CheckFitOnBT() As System.Windows.Forms.CheckBox

End Class
