Option Strict Off
Option Explicit On

Imports System.Data.OleDb


''' <summary>
''' One balance reading: its time, the raw reply text and the parsed mass.
''' </summary>
Public Class DataRS232Balance_def
    Public Acq_DateTime As Date
    Public Acq_Mass_str As String
    Public Acq_Mass_num As Double

    Public Sub New(ByVal dateTime As Date, ByVal mass As String)
        Acq_DateTime = dateTime
        Acq_Mass_str = mass

        mass.Replace("/", "")
        ' Mass is the first space-separated token without its first character and slashes, e.g.
        ' "+12.5 g" gives 12.5; any failure gives NaN, so it is not taken for a true zero.
        Try
            Dim s_Mass_str = mass.Split(" ")
            Dim s_Acq_Mass_num = s_Mass_str(0).Remove(0, 1)
            Dim s_Acq_Mass_num_1 = s_Acq_Mass_num.Replace("/", "")
            Acq_Mass_num = CDbl(s_Acq_Mass_num_1)
        Catch ex As Exception
            Acq_Mass_num = Double.NaN
        End Try

    End Sub

End Class
