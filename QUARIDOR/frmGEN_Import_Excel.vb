' Holds the state that Excel imports share in a designer-generated partial form: file and template
' paths, sheet names, DataTables, two-dimensional string arrays and a log builder. The constructor
' only calls InitializeComponent, and Dispose releases the designer components before the base
' form.
Imports System.Text

Imports CheckBox = System.Windows.Forms.CheckBox
Imports Form = System.Windows.Forms.Form
Imports ListView = System.Windows.Forms.ListView
Imports NLog

Imports MccDaq

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGEN_Import_Excel
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' Variables publiques communes aux sub-classes importation Excel
    ' pour chaque module d'essais
    Public Path_ExcelFile As String
    Public Path_TemplateFile As String
    Public TemplateName As String

    ''' <summary>
    ''' These tables start as Nothing and must be assigned before use.
    ''' </summary>
    Public dtExcelFileData As DataTable
    Public dtExcelFileComments As DataTable
    Public dtExcelFileProfile As DataTable
    Public dtTemplateFile As DataTable
    Public SheetNameData As String
    Public SheetNameComments As String
    Public SheetNameProfile As String

    ''' <summary>
    ''' These arrays are declared without bounds, so they stay Nothing until dimensioned.
    ''' </summary>
    Public VarData(,) As String
    Public KrSS_Values(,) As String
    Public BT_Values(,) As String
    Public Profile_Values(,) As String
    Public InitialProfile_Values(,) As String
    ''' <summary>
    ''' It is not created here, so an Append before assignment throws NullReferenceException.
    ''' </summary>
    Public ImportLog As StringBuilder
    Private ListIndice As New List(Of Integer)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if components.Dispose throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
