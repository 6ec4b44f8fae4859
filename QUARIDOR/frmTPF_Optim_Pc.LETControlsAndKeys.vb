' Declares the controls of the LET pressure group and turns keyboard events on the form into
' shared navigation flags that other code reads. There are nine parameter rows (Pmax, Pt, Pmin,
' LForced, EForced, TForced, LSpon, ESpon, TSpon), each with a checkbox, initial and final text
' boxes, and a numbered low/up value pair. KeyDown records the key and its modifiers in
' GEN_Defaut.Navigation, and KeyUp clears them. Both handlers do nothing while the initialization
' flag is set.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTPF_Optim_Pc
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' The numbered _TextLETLowValue_n/_TextLETUpValue_n pairs run from 0 to 8 and are declared
    ''' beside the rows in the order Pmax, Pt, Pmin, LForced, EForced, TForced, LSpon, ESpon, TSpon.
    ''' </summary>
    Public WithEvents FramePcLET As System.Windows.Forms.GroupBox
	Public WithEvents cboPcLET_Pressure_U As System.Windows.Forms.ComboBox
	Public WithEvents FramePcLET_LForced As System.Windows.Forms.Panel
	Public WithEvents _TextLETUpValue_3 As System.Windows.Forms.TextBox
	Public WithEvents _TextLETLowValue_3 As System.Windows.Forms.TextBox
	Public WithEvents txtPcLET_LForced_Final As System.Windows.Forms.TextBox
	Public WithEvents checkPcLET_Lforced As System.Windows.Forms.CheckBox
	Public WithEvents txtPcLET_LForced_Initial As System.Windows.Forms.TextBox
	Public WithEvents FramePcLET_Pmin As System.Windows.Forms.Panel
	Public WithEvents _TextLETUpValue_2 As System.Windows.Forms.TextBox
	Public WithEvents _TextLETLowValue_2 As System.Windows.Forms.TextBox
	Public WithEvents txtPcLET_Pmin_Final As System.Windows.Forms.TextBox
	Public WithEvents txtPcLET_Pmin_Initial As System.Windows.Forms.TextBox
	Public WithEvents checkPcLET_Pmin As System.Windows.Forms.CheckBox
	Public WithEvents FramePcLET_Pt As System.Windows.Forms.Panel
	Public WithEvents _TextLETUpValue_1 As System.Windows.Forms.TextBox
	Public WithEvents _TextLETLowValue_1 As System.Windows.Forms.TextBox
	Public WithEvents txtPcLET_Pt_Final As System.Windows.Forms.TextBox
	Public WithEvents checkPcLET_Pt As System.Windows.Forms.CheckBox
	Public WithEvents txtPcLET_Pt_Initial As System.Windows.Forms.TextBox
	Public WithEvents FramePcLET_Pmax As System.Windows.Forms.Panel
	Public WithEvents txtPcLET_Pmax_Initial As System.Windows.Forms.TextBox
	Public WithEvents checkPcLET_Pmax As System.Windows.Forms.CheckBox
	Public WithEvents txtPcLET_Pmax_Final As System.Windows.Forms.TextBox
	Public WithEvents _TextLETLowValue_0 As System.Windows.Forms.TextBox
	Public WithEvents _TextLETUpValue_0 As System.Windows.Forms.TextBox
	Public WithEvents lblUnitLET As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents FramePcLET_LSpon As System.Windows.Forms.Panel
	Public WithEvents _TextLETUpValue_6 As System.Windows.Forms.TextBox
	Public WithEvents _TextLETLowValue_6 As System.Windows.Forms.TextBox
	Public WithEvents txtPcLET_LSpon_Final As System.Windows.Forms.TextBox
	Public WithEvents checkPcLET_Lspon As System.Windows.Forms.CheckBox
	Public WithEvents txtPcLET_LSpon_Initial As System.Windows.Forms.TextBox
	Public WithEvents FramePcLET_TForced As System.Windows.Forms.Panel
	Public WithEvents _TextLETUpValue_5 As System.Windows.Forms.TextBox
	Public WithEvents _TextLETLowValue_5 As System.Windows.Forms.TextBox
	Public WithEvents txtPcLET_TForced_Final As System.Windows.Forms.TextBox
	Public WithEvents checkPcLET_Tforced As System.Windows.Forms.CheckBox
	Public WithEvents txtPcLET_TForced_Initial As System.Windows.Forms.TextBox
	Public WithEvents FramePcLET_ESpon As System.Windows.Forms.Panel
	Public WithEvents _TextLETUpValue_7 As System.Windows.Forms.TextBox
	Public WithEvents _TextLETLowValue_7 As System.Windows.Forms.TextBox
	Public WithEvents txtPcLET_ESpon_Final As System.Windows.Forms.TextBox
	Public WithEvents checkPcLET_Espon As System.Windows.Forms.CheckBox
	Public WithEvents txtPcLET_ESpon_Initial As System.Windows.Forms.TextBox
	Public WithEvents FramePcLET_TSpon As System.Windows.Forms.Panel
	Public WithEvents _TextLETUpValue_8 As System.Windows.Forms.TextBox
	Public WithEvents _TextLETLowValue_8 As System.Windows.Forms.TextBox
	Public WithEvents txtPcLET_TSpon_Final As System.Windows.Forms.TextBox
	Public WithEvents checkPcLET_Tspon As System.Windows.Forms.CheckBox
	Public WithEvents txtPcLET_TSpon_Initial As System.Windows.Forms.TextBox
	Public WithEvents FramePcLET_EForced As System.Windows.Forms.Panel
	Public WithEvents _TextLETUpValue_4 As System.Windows.Forms.TextBox
	Public WithEvents _TextLETLowValue_4 As System.Windows.Forms.TextBox
	Public WithEvents txtPcLET_EForced_Final As System.Windows.Forms.TextBox
	Public WithEvents checkPcLET_Eforced As System.Windows.Forms.CheckBox
	Public WithEvents txtPcLET_EForced_Initial As System.Windows.Forms.TextBox
#End Region 

    Private Sub frmTPF_Optim_Pc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' While initialization is flagged, key presses leave every navigation flag untouched.
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division moves the modifier bits of KeyData down to the low bits. For example,
        ' Ctrl+Shift+A gives &H30041 \ &H10000 = 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' The last pressed key is kept here until KeyUp resets it to 0.
        GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
        ' Escape only sets the stop request. Neither handler clears it, so it stays set until
        ' other code resets it.
        If KeyCode = System.Windows.Forms.Keys.Escape Then GEN_Defaut.Navigation.Flag_Simul_Stop = True
        ' Masking with 7 keeps only Shift (1), Control (2) and Alt (4), so Ctrl+Shift stores 3.
        GEN_Defaut.Navigation.Flag_KeyShift = Shift And 7
    End Sub

    Private Sub frmTPF_Optim_Pc_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' The same guard applies here, so a key released during initialization leaves the values
        ' recorded before it in place.
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Any key release clears both flags, even if another key or modifier is still held down.
        GEN_Defaut.Navigation.Flag_KeyCode = 0
        GEN_Defaut.Navigation.Flag_KeyShift = 0
    End Sub

End Class
