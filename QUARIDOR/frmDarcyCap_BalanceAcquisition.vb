Option Compare Text
Option Strict Off
Option Explicit On

''' <summary>
''' Settings of the DarcyCap serial balance, opened by frmDarcyCap_DAQhome.cmdBalanceConfig. The
''' listed models fix their own line settings (RS232_Default_balance); "other" takes the ones set
''' here. OK stores them under the DarcyCap_Balance* keys, sets RS232_Balance from them and opens
''' the port again when the acquisition window is shown.
''' </summary>
Partial Friend Class frmDarcyCap_BalanceAcquisition

    Private Sub frmDarcyCap_BalanceAcquisition_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        RS232_Combo_Unit(cboBalanceType, "RS232_BalanceType")
        RS232_Combo_Unit(cboBaud, "RS232_Baud")
        RS232_Combo_Unit(cboDataBits, "RS232_DataBits")
        RS232_Combo_Unit(cboParity, "RS232_Parity")
        RS232_Combo_Unit(cboStopBits, "RS232_StopBits")
        RS232_Combo_Unit(cboRts, "RS232_Rts")
        RS232_Combo_Unit(cboDtr, "RS232_Dtr")
        cboPortName.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        Actualise_Frames()
    End Sub

    Public Sub Actualise_Frames()
        Dim i As Integer
        Dim Bytes(3) As String

        With RS232_Balance
            cboBalanceType.Text = .BalanceName
            cboPortName.Text = .PortName
            cboBaud.Text = CStr(.Baud)
            cboDataBits.Text = CStr(.DataBits)
            cboParity.Text = .Parity
            ' StopBits holds System.IO.Ports.StopBits: One = 1, Two = 2, OnePointFive = 3.
            cboStopBits.Text = Choose(.StopBits + 1, "", "1", "2", "1.5")
            cboRts.Text = LCase(CStr(.RtsEnable))
            cboDtr.Text = LCase(CStr(.DtrEnable))
            txtBytesToRead.Text = CStr(.BytesToReadNumber)
            txtSendingInstruction.Text = .SendingInstruction
            For i = 0 To 3
                Bytes(i) = CStr(.BytesToSend(i))
            Next
            txtBytesToSend.Text = Join(Bytes, " ")
        End With
        cboBalanceType_SelectedIndexChanged(cboBalanceType, New System.EventArgs())
    End Sub

    ' Only "other" takes its line settings from this window.
    Private Sub cboBalanceType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBalanceType.SelectedIndexChanged
        Dim Ctrl As Control
        For Each Ctrl In New Control() {cboBaud, cboDataBits, cboParity, cboStopBits, cboRts, cboDtr, txtBytesToRead, txtSendingInstruction, txtBytesToSend}
            Ctrl.Enabled = (cboBalanceType.Text = "other")
        Next
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim i As Integer
        Dim Bytes() As String
        Dim loSucces As Boolean
        Dim App As String = My.Application.Info.Title

        On Error GoTo L1

        If cboBalanceType.Text = "other" Then
            Bytes = Split(Trim(txtBytesToSend.Text), " ")
            If UBound(Bytes) <> 3 Then GoTo L1
            For i = 0 To 3
                SaveSetting(App, "Settings_v8", "DarcyCap_BalanceBytesToSend_" & i, CStr(CByte(Bytes(i))))
            Next
            SaveSetting(App, "Settings_v8", "DarcyCap_BalanceBaud", CStr(CInt(cboBaud.Text)))
            SaveSetting(App, "Settings_v8", "DarcyCap_BalanceDataBits", CStr(CInt(cboDataBits.Text)))
            SaveSetting(App, "Settings_v8", "DarcyCap_BalanceParity", cboParity.Text)
            SaveSetting(App, "Settings_v8", "DarcyCap_BalanceStopBits", If(cboStopBits.Text = "1.5", "3", CStr(CInt(cboStopBits.Text))))
            SaveSetting(App, "Settings_v8", "DarcyCap_BalanceRtsEnable", CStr(CBool(cboRts.Text)))
            SaveSetting(App, "Settings_v8", "DarcyCap_BalanceDtrEnable", CStr(CBool(cboDtr.Text)))
            SaveSetting(App, "Settings_v8", "DarcyCap_BalanceBytesToRead", CStr(CInt(txtBytesToRead.Text)))
            SaveSetting(App, "Settings_v8", "DarcyCap_BalanceSendingInstruction", txtSendingInstruction.Text)
        End If
        SaveSetting(App, "Settings_v8", "DarcyCap_BalanceName", cboBalanceType.Text)
        SaveSetting(App, "Settings_v8", "DarcyCap_BalancePortName", cboPortName.Text)

        RS232_Balance.BalanceName = cboBalanceType.Text
        RS232_Default_balance()

        If Navigation.Feuille_Visible(107) Then
            frmDarcyCap_DAQhome.RS232_Init(loSucces)
            If Not loSucces Then MsgBox("check balance connection: port " & RS232_Balance.PortName & " could not be opened")
        End If
        Me.Close()
        Exit Sub

L1:
        MsgBox("wrong balance settings: numbers are expected, and 4 bytes to send (e.g. 79 56 13 10)")
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
