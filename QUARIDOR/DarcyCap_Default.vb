' Sets the serial settings of the shared balance object from its model name, and resets the fluid
' heights of the shared DarcyCap record. Three named models get fixed line settings and a fixed
' request. Any other name reads each value from the application's saved settings under
' "Settings_v8", with a default for each key. The port name is read from saved settings for every
' model, so BalanceName must be set before RS232_Default_balance runs.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Security.AccessControl
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.CodeDom.Compiler

Public Module DarcyCap_Default
    '1) DarcyCap_Balanc.cls
    Public Sub RS232_Default_balance()
        With RS232_Balance

            ' Only the PortOpen flag is cleared here; this routine touches no port object.
            .PortOpen = False

            ' Option Compare Text makes this match ignore case; "other", an empty name or any
            ' unlisted name falls to Case Else.
            Select Case .BalanceName
                Case "Metler"
                    .DataBits = 8
                    .Baud = 1200
                    .Parity = "none"
                    .StopBits = 1
                    .RtsEnable = False
                    .DtrEnable = False
                    .BytesToReadNumber = 16
                    ' Metler and kern EW leave SendingInstruction empty and fill four request
                    ' bytes ending in carriage return and line feed (13, 10). kern 440 does the
                    ' reverse: it sets the instruction "w" and zeroes the bytes.
                    .SendingInstruction = ""
                    .BytesToSend(0) = Asc("S")
                    .BytesToSend(1) = Asc("I")
                    .BytesToSend(2) = Asc(vbCr)
                    .BytesToSend(3) = Asc(vbLf)
                    .Alpha = 0

                Case "kern 440"
                    .DataBits = 8
                    .Baud = 1200
                    .Parity = "none"
                    .StopBits = 1
                    .RtsEnable = False
                    .DtrEnable = False
                    .BytesToReadNumber = 18
                    .SendingInstruction = "w"
                    .BytesToSend(0) = 0
                    .BytesToSend(1) = 0
                    .BytesToSend(2) = 0
                    .BytesToSend(3) = 0
                    .Alpha = 0

                Case "kern EW"
                    .Baud = 1200
                    .DataBits = 8
                    .Parity = "none"
                    .StopBits = 2
                    .RtsEnable = False
                    .DtrEnable = False
                    .BytesToReadNumber = 21
                    .SendingInstruction = ""
                    .BytesToSend(0) = Asc("O")
                    .BytesToSend(1) = Asc("8")
                    .BytesToSend(2) = Asc(vbCr)
                    .BytesToSend(3) = Asc(vbLf)
                    .Alpha = 0

                Case Else
                    ' With Option Strict Off the strings from GetSetting convert implicitly to the
                    ' numeric fields. A stored text that is not a number raises a conversion error
                    ' here, and CByte also fails on values above 255.
                    .Baud = GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_BalanceBaud", "9600")
                    .DataBits = GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_BalanceDataBits", "8")
                    .Parity = GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_BalanceParity", "none")
                    .StopBits = GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_BalanceStopBits", "2")
                    .RtsEnable = CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_BalanceRtsEnable", "False"))
                    .DtrEnable = CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_BalanceDtrEnable", "False"))
                    .BytesToReadNumber = GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_BalanceBytesToRead", "18")
                    .BytesToSend(0) = CByte(GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_BalanceBytesToSend_0", "79"))
                    .BytesToSend(1) = CByte(GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_BalanceBytesToSend_1", "56"))
                    .BytesToSend(2) = CByte(GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_BalanceBytesToSend_2", "13"))
                    .BytesToSend(3) = CByte(GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_BalanceBytesToSend_3", "10"))
                    .SendingInstruction = GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_BalanceSendingInstruction", "s")
                    .Alpha = 0.0

            End Select

            .PortName = GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_BalancePortName", "")

        End With

    End Sub

    Public Sub DarcyCap_Valeurs_Defaut()
        With DarcyCap

            ' DarcyCap is a structure held in a module field, so With writes into that field
            ' directly; each height keeps its SI value, display text and unit in step.
            .FluidHeight_Inlet_SI = 0
            .FluidHeight_Inlet_F = "0.000"
            .FluidHeight_Inlet_U = "cm"

            .FluidHeight_Outlet_SI = 0
            .FluidHeight_Outlet_F = "0.000"
            .FluidHeight_Outlet_U = "cm"

        End With

    End Sub


End Module
