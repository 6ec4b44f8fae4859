' Reads a weight from a serial balance whenever data arrives and writes it into the acquisition
' channels. The configured balance name picks a parsing branch, and each branch reads lines until
' one holds its marker. The weight, times each channel's unit factor, goes into display slot 0
' and, while recording, into slot 1, but only for channels whose ConfigIndex is 9. Every path ends
' at the label that empties the input buffer.
Option Compare Text

Imports System.IO.Ports
Imports MccDaq
Imports Microsoft.Win32
Imports System.Net.Sockets

Partial Friend Class frmDarcyCap_DAQhome
    Inherits System.Windows.Forms.Form

    Private Sub SerialPortRS232_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPortRS232.DataReceived
        On Error GoTo ErrorHandler
        Dim Sp As SerialPort = CType(sender, SerialPort)
        Dim data As String = ""
        Dim data_end As String = ""
        Dim data_weight As String = ""
        Dim weight As Double = 0
        Dim i As Integer

        ' Returns early if the port was closed before the handler ran, so no read is attempted.
        If Not (SerialPortRS232.IsOpen = True) Then Exit Sub

        Dim k As Object = 0
        i = 0
        Select Case DarcyCap_Definitions.RS232_Balance.BalanceName
            Case "kern EW"
                ' k caps the search at six passes, ending when k reaches 6. Each pass joins two
                ' lines and looks for '+' first, then '-'.
                Do While i <= 0
                    data = SerialPortRS232.ReadLine
                    data = data & SerialPortRS232.ReadLine
                    i = InStr(data, "+", CompareMethod.Text)
                    If i = 0 Then
                        i = InStr(data, "-", CompareMethod.Text)
                    End If
                    k = k + 1
                    If k > 5 Then Exit Do
                Loop
                If i > 0 Then
                    ' InStr is 1-based, so i - 1 is the sign's index. For example, "ST,+0012.34 g"
                    ' gives "+0012.34 g", whose first whitespace-separated word converts to 12.34.
                    data_weight = data.Substring(i - 1)
                    data_weight = data_weight.Replace("/", "")
                    i = InStr(data_weight, "G", CompareMethod.Text)
                    Dim words As String() = data_weight.Split(New Char() {})
                    weight = CDbl(words(0))
                Else
                    GoTo ErrorHandler
                End If
            Case "kern 440"
                ' Uses the same six-pass cap and accepts the first line containing 'G' in either
                ' case. The first token that IsNumeric accepts becomes the weight.
                Do While i <= 0
                    data = SerialPortRS232.ReadLine
                    i = InStr(data, "G", CompareMethod.Text)
                    k = k + 1
                    If k > 5 Then Exit Do
                Loop
                If i > 0 Then
                    Dim words As String() = data.Split(New Char() {})
                    Dim nb As Integer
                    For nb = 0 To words.Length - 1
                        If IsNumeric(words(nb)) Then
                            weight = CDbl(words(nb))
                            Exit For
                        End If
                    Next nb
                Else
                    GoTo ErrorHandler
                End If
            ' Parsed exactly like "kern 440". A name that matches no case leaves weight at 0, and
            ' the channel updates below still run with that 0.
            Case "Metler"
                Do While i <= 0
                    data = SerialPortRS232.ReadLine
                    i = InStr(data, "G", CompareMethod.Text)
                    k = k + 1
                    If k > 5 Then Exit Do
                Loop
                If i > 0 Then
                    Dim words As String() = data.Split(New Char() {})
                    Dim nb As Integer
                    For nb = 0 To words.Length - 1
                        If IsNumeric(words(nb)) Then
                            weight = CDbl(words(nb))
                            Exit For
                        End If
                    Next nb
                Else
                    GoTo ErrorHandler
                End If
        End Select

        ' Here i is reused as the channel index, and NbMeasures counts each reading added to slot
        ' 0.
        If Not IsNothing(DAQ.iDisplay_Array) Then
            For Each i In DAQ.iDisplay_Array
                With DAQ_Misc.Channel(i)
                    If .ConfigIndex = 9 Then
                        DAQ_DAQ.Var_loop(0).Voltage(i) = weight * .Value_UnitFactor
                        DAQ_DAQ.Var_loop(0).NbMeasures(i) = DAQ_DAQ.Var_loop(0).NbMeasures(i) + 1
                        .Value_SI = weight * .Value_UnitFactor
                        .Value_U = "g"
                    End If
                End With
            Next i
        End If

        ' RecordScale_Nb grows once per matching channel, so two such channels add 2 per reading.
        If DAQ.Record_Record = True Then
            If Not IsNothing(DAQ.iRecord_Array) Then
                For Each i In DAQ.iRecord_Array
                    With DAQ_Misc.Channel(i)
                        If .ConfigIndex = 9 Then
                            DAQ_DAQ.Var_loop(1).Voltage(i) = weight * .Value_UnitFactor
                            DAQ_DAQ.Var_loop(1).NbMeasures(i) = DAQ_DAQ.Var_loop(1).NbMeasures(i) + 1
                            .Value_SI = weight * .Value_UnitFactor
                            .Value_U = "g"
                            DAQ.RecordScale_Nb = DAQ.RecordScale_Nb + 1
                        End If
                    End With
                Next i
            End If
        End If

' Reached after every read, not only on error, so the input buffer is always discarded. Any
' exception from ReadLine or CDbl jumps here and skips storing the weight.
ErrorHandler:
        ' The IsOpen check skips the discard if the port has been closed in the meantime.
        If SerialPortRS232.IsOpen Then SerialPortRS232.DiscardInBuffer()
    End Sub
End Class
