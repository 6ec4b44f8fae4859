Option Strict Off
Option Explicit On

''' <summary>
''' Data of the DarcyCap study: the serial balance (RS232_Balance, filled by RS232_Default_balance
''' and opened by frmDarcyCap_DAQhome.RS232_Init) and the fluid heights of the sample holder.
''' </summary>
Module DarcyCap_Definitions

    Public RS232_Balance As New DarcyCap_Balanc
    Public DarcyCap As DarcyCap_Def

    '1) DarcyCap_Balanc.cls: line settings and request of the balance
    Public Class DarcyCap_Balanc
        Public BalanceName As String 'Metler, kern 440, kern EW or other
        Public PortName As String
        Public DataBits As Integer
        Public StopBits As Integer 'value of System.IO.Ports.StopBits
        Public Parity As String 'none, even, odd, mark or space
        Public Baud As Integer
        Public RtsEnable As Boolean
        Public DtrEnable As Boolean
        Public BytesToSend() As Byte 'request sent when SendingInstruction is empty (4 bytes)
        Public BytesToReadNumber As Integer
        Public SendingInstruction As String
        Public Alpha As Double
        Public PortOpen As Boolean

        Public Sub New()
            Initialize()
        End Sub

        Public Sub Initialize()
            ReDim BytesToSend(3)
            PortName = "" : SendingInstruction = "" : Parity = "none"
            DataBits = 8 : StopBits = 1 : Baud = 9600
            PortOpen = False
        End Sub
    End Class

    '2) Fluid heights at the inlet and outlet
    Structure DarcyCap_Def
        Dim FluidHeight_Inlet_SI As Double
        Dim FluidHeight_Inlet_F As String
        Dim FluidHeight_Inlet_U As String
        Dim FluidHeight_Outlet_SI As Double
        Dim FluidHeight_Outlet_F As String
        Dim FluidHeight_Outlet_U As String
    End Structure

End Module
