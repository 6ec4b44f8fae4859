' Stand-in for Excel automation (Microsoft.Office.Interop.Excel) as frmGEN_Import_Excel uses it: open a workbook
' read-only, walk its sheets, read each sheet's used range cell by cell or as one array. The .xls/.xlsx file is read
' with ExcelDataReader; there is no Excel process. CreateObject("Excel.Application") finds Application by its ProgId.
Imports System.IO
Imports System.Runtime.InteropServices
Imports ExcelDataReader

<ProgId("Excel.Application")>
Public Class Application
    Public Property Visible As Boolean
    Public Property DisplayAlerts As Boolean
    Public ReadOnly Property Workbooks As New Workbooks
    Public Sub Quit()
        Workbooks.Open_Books.Clear()
    End Sub
End Class

Public Class Workbooks
    Friend ReadOnly Open_Books As New List(Of Workbook)
    Public Function Open(ByVal Filename As String, Optional ByVal UpdateLinks As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing) As Workbook
        Dim Book As New Workbook
        ' .xls needs the Windows code pages
        System.Text.Encoding.RegisterProvider(System.Text.CodePagesEncodingProvider.Instance)
        Using s As New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), r = ExcelReaderFactory.CreateReader(s)
            Do
                Dim Rows As New List(Of Object())
                While r.Read()
                    Dim Row(r.FieldCount - 1) As Object
                    For c = 0 To r.FieldCount - 1
                        Row(c) = r.GetValue(c)
                    Next
                    Rows.Add(Row)
                End While
                Book.Sheets.Add(New Worksheet(r.Name, Rows))
            Loop While r.NextResult()
        End Using
        Open_Books.Add(Book)
        Return Book
    End Function
End Class

Public Class Workbook
    Public ReadOnly Property Sheets As New List(Of Worksheet)
    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
    End Sub
End Class

Public Class Worksheet
    Public ReadOnly Property Name As String
    ' the smallest block holding every non-empty cell
    Public ReadOnly Property UsedRange As Range

    Friend Sub New(ByVal Name As String, ByVal Rows As List(Of Object()))
        Me.Name = Name
        Dim Used = Rows.SelectMany(Function(r, i) r.Select(Function(v, j) New With {i, j, v})).Where(Function(x) x.v IsNot Nothing AndAlso Not (TypeOf x.v Is String AndAlso x.v = "")).ToList()
        If Used.Count = 0 Then UsedRange = New Range(Rows, 0, 0, 1, 1) : Return
        Dim r0 = Used.Min(Function(x) x.i), c0 = Used.Min(Function(x) x.j)
        UsedRange = New Range(Rows, r0, c0, Used.Max(Function(x) x.i) - r0 + 1, Used.Max(Function(x) x.j) - c0 + 1)
    End Sub

    Public Sub Activate()
    End Sub
End Class

Public Enum XlRangeValueDataType
    xlRangeValueDefault = 10
End Enum

Public Class Range
    Private ReadOnly Data As List(Of Object()), Row0, Col0, NRows, NCols As Integer

    Friend Sub New(ByVal Data As List(Of Object()), ByVal Row0 As Integer, ByVal Col0 As Integer, ByVal NRows As Integer, ByVal NCols As Integer)
        Me.Data = Data : Me.Row0 = Row0 : Me.Col0 = Col0 : Me.NRows = NRows : Me.NCols = NCols
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return NRows * NCols
        End Get
    End Property
    Public ReadOnly Property Rows As Range
        Get
            Return New Range(Data, Row0, Col0, NRows, 1)
        End Get
    End Property
    Public ReadOnly Property Columns As Range
        Get
            Return New Range(Data, Row0, Col0, 1, NCols)
        End Get
    End Property
    ' 1-based, relative to this range
    Public ReadOnly Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
        Get
            Return New Range(Data, Row0 + RowIndex - 1, Col0 + ColumnIndex - 1, 1, 1)
        End Get
    End Property

    ' one cell: its value (Nothing when empty); more: a 1-based array (row, column)
    Public ReadOnly Property Value(Optional ByVal RangeValueDataType As Object = Nothing) As Object
        Get
            If Count = 1 Then Return Cell(Row0, Col0)
            Dim a = Array.CreateInstance(GetType(Object), {NRows, NCols}, {1, 1})
            For i = 1 To NRows
                For j = 1 To NCols
                    a.SetValue(Cell(Row0 + i - 1, Col0 + j - 1), i, j)
                Next
            Next
            Return a
        End Get
    End Property

    Private Function Cell(ByVal r As Integer, ByVal c As Integer) As Object
        If r >= Data.Count OrElse c >= Data(r).Length Then Return Nothing
        Return If(TypeOf Data(r)(c) Is DBNull, Nothing, Data(r)(c))
    End Function
End Class
