' Stand-in for Measurement Computing's .NET Universal Library board (MccDaq.MccBoard), as QUARIDOR's board scan uses it.
' A board is there when the file named by QUARIDOR_DAQ_FILE has a line for it ("<kind> <board> <input> <value>"),
' or, with no file, board 0 alone; its readings come from the cbw32 stand-in (stubs/native/cbw32.c), fed by the same file.
Public Class MccBoard
    Private ReadOnly BoardNum As Integer

    Public Sub New()
        Me.New(0)
    End Sub

    Public Sub New(ByVal BoardNum As Integer)
        Me.BoardNum = BoardNum
    End Sub

    ' "USB-1608FS" for a board that is there, "" for none
    Public ReadOnly Property BoardName As String
        Get
            Dim f As String = Environment.GetEnvironmentVariable("QUARIDOR_DAQ_FILE")
            Dim There As Boolean = If(String.IsNullOrEmpty(f) OrElse Not IO.File.Exists(f), BoardNum = 0,
                IO.File.ReadAllLines(f).Any(Function(l) l.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries).ElementAtOrDefault(1) = CStr(BoardNum)))
            Return If(There, "USB-1608FS", "")
        End Get
    End Property
End Class
