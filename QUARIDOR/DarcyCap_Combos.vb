' Fills a combo box with the fixed choices for one serial-balance setting, picked by a key string
' such as "RS232_Baud" or "RS232_Parity". The box becomes a drop-down list, so only the listed
' texts can be chosen, and its items are rebuilt on every call.
Option Compare Text
Option Strict On
Option Explicit On

Imports System.Windows.Forms

Public Module DarcyCap_Combos


    '1) RS232_Balance
    Public Sub RS232_Combo_Unit(ByRef cboUnit As ComboBox, ByRef unit_type As String)

        cboUnit.DropDownStyle = ComboBoxStyle.DropDownList
        ' Clearing first means repeated calls never stack items, and a key that matches no case
        ' leaves the box empty.
        cboUnit.Items.Clear()

        ' Option Compare Text makes these key matches ignore case, so "rs232_baud" also selects
        ' the baud list.
        Select Case unit_type

            Case "none"
                cboUnit.Items.Insert(0, "none")

            Case "RS232_BalanceType"
                cboUnit.Items.Insert(0, "kern 440")
                cboUnit.Items.Insert(1, "kern EW")
                cboUnit.Items.Insert(2, "Metler")
                cboUnit.Items.Insert(3, "other")

            Case "RS232_Baud"
                cboUnit.Items.Insert(0, "1200")
                cboUnit.Items.Insert(1, "2400")
                cboUnit.Items.Insert(2, "4800")
                cboUnit.Items.Insert(3, "9600")
                cboUnit.Items.Insert(4, "38400")
                cboUnit.Items.Insert(5, "57600")

            Case "RS232_DataBits"
                cboUnit.Items.Insert(0, "7")
                cboUnit.Items.Insert(1, "8")

            Case "RS232_Parity"
                cboUnit.Items.Insert(0, "odd")
                cboUnit.Items.Insert(1, "even")
                cboUnit.Items.Insert(2, "none")

            Case "RS232_StopBits"
                cboUnit.Items.Insert(0, "1")
                cboUnit.Items.Insert(1, "1.5")
                cboUnit.Items.Insert(2, "2")

            Case "RS232_Rts"
                cboUnit.Items.Insert(0, "true")
                cboUnit.Items.Insert(1, "false")

            Case "RS232_Dtr"
                cboUnit.Items.Insert(0, "true")
                cboUnit.Items.Insert(1, "false")

        End Select

    End Sub


End Module
