' Holds a time box and five parameter text boxes (Yo, Yinf, Alpha, Tau1, Tau2), each parameter
' paired with a check box, plus an extra CheckAll box. Their values reach the host as string and
' Short properties. Each text box keeps its format string in its AccessibleDescription, which the
' *_F properties reach by box and ActiveTextBoxFormat reaches for whichever box has focus. Check
' box changes and focus entries are passed to the host as events whose sender is this control and
' whose arguments are Nothing. Option Compare Text makes the InStr and Select Case name checks
' below case-insensitive.
Option Compare Text
Friend Class ControlBiExpMulti
	Inherits System.Windows.Forms.UserControl

	''' <summary>
	''' Raised whenever CheckAll's CheckState changes, including changes made in code through
	''' FitAll.
	''' </summary>
	Public Event AllClick(ByVal Sender As Object, ByVal e As System.EventArgs)
	Public Event YoClick(ByVal Sender As Object, ByVal e As System.EventArgs)
	Public Event YinfClick(ByVal Sender As Object, ByVal e As System.EventArgs)
	Public Event AlphaClick(ByVal Sender As Object, ByVal e As System.EventArgs)
	Public Event Tau1Click(ByVal Sender As Object, ByVal e As System.EventArgs)
	Public Event Tau2Click(ByVal Sender As Object, ByVal e As System.EventArgs)
	''' <summary>
	''' Raised only when TxtYo is entered, before its text is passed to SelectAllText.
	''' </summary>
	Public Event YoGotFocus(ByVal Sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised from the control's own Enter event, when focus moves into this control.
    ''' </summary>
    Public Event EnterFocus(ByVal Sender As Object, ByVal e As System.EventArgs)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Must follow InitializeComponent, because it sets a color on TxtTime, which exists only
        ' after the designer code has run.
        UserControl_Initialize()
    End Sub

    ''' <summary>
    ''' Getter: with no active control it assigns nothing, so it returns Nothing. A control whose
    ''' name contains "Txt" in any case yields its AccessibleDescription. Any other control yields
    ''' "NotNumber". For example, focus on CheckAll returns "NotNumber", while focus on TxtTau1
    ''' returns TxtTau1_F.
    ''' </summary>
    Public Property ActiveTextBoxFormat() As String
        Get
            If Me.ActiveControl Is Nothing Then
            ElseIf InStr(Me.ActiveControl.Name, "Txt") Then
                ActiveTextBoxFormat = Me.ActiveControl.AccessibleDescription
            Else
                ActiveTextBoxFormat = "NotNumber"
            End If
        End Get
        Set(ByVal Value As String)
            ' When the active control is not a TextBox, the value is silently dropped. When it is
            ' one, the format lands in that box's AccessibleDescription, the same field the
            ' matching *_F property reads.
            If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
                Me.ActiveControl.AccessibleDescription = Value
                Select Case Me.ActiveControl.Name
                    Case "TxtTime"
                        Me.TxtTime_F = Value
                    Case "TxtYo"
                        Me.TxtYo_F = Value
                    Case "TxtYinf"
                        Me.TxtYinf_F = Value
                    Case "TxtAlpha"
                        Me.TxtAlpha_F = Value
                    Case "TxtTau1"
                        Me.TxtTau1_F = Value
                    Case "TxtTau2"
                        Me.TxtTau2_F = Value
                End Select
                ' Repaints after the format change.
                Me.Refresh()
            End If
        End Set
    End Property
    Public Property Alpha() As String
        Get
            Alpha = Me.TxtAlpha.Text
        End Get
        Set(ByVal Value As String)
            Me.TxtAlpha.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' The Short values map to CheckState: 0 is Unchecked, 1 is Checked and 2 is Indeterminate. The
    ''' WinForms CheckState setter rejects other numbers with an exception. The same mapping holds
    ''' for every Fit* property.
    ''' </summary>
    Public Property FitAll() As Short
        Get
            FitAll = Me.CheckAll.CheckState
        End Get
        Set(ByVal Value As Short)
            ' A real state change raises CheckStateChanged, so AllClick fires for code-driven
            ' changes as well as clicks.
            Me.CheckAll.CheckState = Value
        End Set
    End Property
    Public Property FitAlpha() As Short
        Get
            FitAlpha = Me.CheckAlpha.CheckState
        End Get
        Set(ByVal Value As Short)
            Me.CheckAlpha.CheckState = Value
        End Set
    End Property
    Public Property FitTau1() As Short
        Get
            FitTau1 = Me.CheckTau1.CheckState
        End Get
        Set(ByVal Value As Short)
            Me.CheckTau1.CheckState = Value
        End Set
    End Property
    Public Property FitTau2() As Short
        Get
            FitTau2 = Me.CheckTau2.CheckState
        End Get
        Set(ByVal Value As Short)
            Me.CheckTau2.CheckState = Value
        End Set
    End Property
    Public Property FitYinf() As Short
        Get
            FitYinf = Me.CheckYinf.CheckState
        End Get
        Set(ByVal Value As Short)
            Me.CheckYinf.CheckState = Value
        End Set
    End Property
    Public Property FitYo() As Short
        Get
            FitYo = Me.CheckYo.CheckState
        End Get
        Set(ByVal Value As Short)
            Me.CheckYo.CheckState = Value
        End Set
    End Property
    Public Property Tau1() As String
        Get
            Tau1 = Me.TxtTau1.Text
        End Get
        Set(ByVal Value As String)
            Me.TxtTau1.Text = Value
        End Set
    End Property
    Public Property Tau2() As String
        Get
            Tau2 = Me.TxtTau2.Text
        End Get
        Set(ByVal Value As String)
            Me.TxtTau2.Text = Value
        End Set
    End Property
    Public Property time() As String
        Get
            time = Me.TxtTime.Text
        End Get
        Set(ByVal Value As String)
            Me.TxtTime.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Only Enabled is toggled; the back color set in UserControl_Initialize stays as it is.
    ''' </summary>
    Public Property time_enabled() As Boolean
        Get
            time_enabled = Me.TxtTime.Enabled
        End Get
        Set(ByVal Value As Boolean)
            Me.TxtTime.Enabled = Value
        End Set
    End Property
    ''' <summary>
    ''' The *_F properties store each box's format in AccessibleDescription rather than in a field,
    ''' so ActiveTextBoxFormat and these properties always agree.
    ''' </summary>
    Public Property TxtAlpha_F() As String
        Get
            TxtAlpha_F = TxtAlpha.AccessibleDescription
        End Get
        Set(ByVal Value As String)
            TxtAlpha.AccessibleDescription = Value
        End Set
    End Property

    Public Property TxtTau1_F() As String
        Get
            TxtTau1_F = TxtTau1.AccessibleDescription
        End Get
        Set(ByVal Value As String)
            Me.TxtTau1.AccessibleDescription = Value
        End Set
    End Property

    Public Property TxtTau2_F() As String
        Get
            TxtTau2_F = TxtTau2.AccessibleDescription
        End Get
        Set(ByVal Value As String)
            Me.TxtTau2.AccessibleDescription = Value
        End Set
    End Property

    Public Property TxtTime_F() As String
        Get
            TxtTime_F = Me.TxtTime.AccessibleDescription
        End Get
        Set(ByVal Value As String)
            Me.TxtTime.AccessibleDescription = Value
        End Set
    End Property

    Public Property TxtYinf_F() As String
        Get
            TxtYinf_F = TxtYinf.AccessibleDescription
        End Get
        Set(ByVal Value As String)
            Me.TxtYinf.AccessibleDescription = Value
        End Set
    End Property

    Public Property TxtYo_F() As String
        Get
            TxtYo_F = Me.TxtYo.AccessibleDescription
        End Get
        Set(ByVal Value As String)
            Me.TxtYo.AccessibleDescription = Value
        End Set
    End Property

    Public Property Yinf() As String
        Get
            Yinf = Me.TxtYinf.Text
        End Get
        Set(ByVal Value As String)
            Me.TxtYinf.Text = Value
        End Set
    End Property
    Public Property Yo() As String
        Get
            Yo = Me.TxtYo.Text
        End Get
        Set(ByVal Value As String)
            Me.TxtYo.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' True when any of the five parameter boxes is not Unchecked, because Checked is also True in
    ''' the Indeterminate state. CheckAll is not included. For example, with only CheckTau2
    ''' Indeterminate the result is True, and with only CheckAll checked it is False.
    ''' </summary>
    Public ReadOnly Property isOneChecked() As Boolean
        Get
            isOneChecked = (CheckYo.Checked Or CheckYinf.Checked Or CheckAlpha.Checked Or CheckTau1.Checked Or CheckTau2.Checked)
        End Get
    End Property
    ''' <summary>
    ''' Each check handler only relays the change, replacing the sender with this control and the
    ''' arguments with Nothing.
    ''' </summary>
    Private Sub CheckAll_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAll.CheckStateChanged
        RaiseEvent AllClick(Me, Nothing)
    End Sub
    Private Sub CheckAlpha_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAlpha.CheckStateChanged
        RaiseEvent AlphaClick(Me, Nothing)
    End Sub
    Private Sub Checktau1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckTau1.CheckStateChanged
        RaiseEvent Tau1Click(Me, Nothing)
    End Sub
    Private Sub CheckTau2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckTau2.CheckStateChanged
        RaiseEvent Tau2Click(Me, Nothing)
    End Sub
    Private Sub CheckyinF_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckYinf.CheckStateChanged
        RaiseEvent YinfClick(Me, Nothing)
    End Sub
    Private Sub CheckYo_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckYo.CheckStateChanged
        RaiseEvent YoClick(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Passes ActiveControl rather than eventSender, relying on the entered box already being the
    ''' active control when Enter fires.
    ''' </summary>
    Private Sub txtTime_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtTime.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub TxtYinf_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtYinf.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub TxtAlpha_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtAlpha.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub TxtTau1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtTau1.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub TxtTau2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtTau2.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' The event is raised before the selection call, so a handler runs while TxtYo is active.
    ''' </summary>
    Private Sub TxtYo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtYo.Enter
        RaiseEvent YoGotFocus(Me, Nothing)
        SelectAllText(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' Fires for the control as a whole, separate from the Enter events of its text boxes.
    ''' </summary>
    Private Sub ControlBiExpMulti_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Enter
        RaiseEvent EnterFocus(Me, Nothing) 'Strange Function Otherwise Application Error
    End Sub

    ''' <summary>
    ''' Colors TxtTime with Color_Read_Only once at construction; nothing else in this control
    ''' changes that color.
    ''' </summary>
    Private Sub UserControl_Initialize()
        TxtTime.BackColor = Color_Read_Only
    End Sub

End Class
