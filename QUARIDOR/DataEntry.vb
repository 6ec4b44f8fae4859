''' <summary>
''' Holds a value string together with its unit string, both given at construction.
''' </summary>
Public Class DataEntry
    Public Property Value As String
    Public Property Unit As String

    Public Sub New(ByVal value As String, ByVal unit As String)
        Me.Value = value
        Me.Unit = unit
    End Sub
End Class
