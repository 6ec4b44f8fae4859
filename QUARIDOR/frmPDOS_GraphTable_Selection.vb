' Lets the user pick which XY-graph traces and which channel LEDs are shown, in a child window of
' frmGEN_Main. On load it gathers its checkbox arrays, restores its saved position, and then
' builds checkboxes for each DAQ channel: one display box, one record box, one LED box, plus two
' control-panel boxes. Each checkbox change writes the Visible flag of the matching
' VAR_DisplayGraph_XY or VAR_DisplayLED entry, sets Navigation.Modif and calls
' frmPDOS_Home.PDOS_Moteur. Graph changes then call Actualise_Frames, which rewrites every
' checkbox from those flags while Navigation.Flag_ActualiseFrames keeps the handlers from
' reacting.
Option Strict Off
Option Explicit On

Friend Class frmPDOS_GraphTable_Selection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Graph-trace checkboxes 0 to 5; index 0..4 maps to VAR_DisplayGraph_XY 1..5 and index 5 maps
    ''' to 8.
    ''' </summary>
    Public CheckGraph() As CheckBox
    ''' <summary>
    ''' Channel checkboxes: 1..N are display boxes and N+1..2N are record boxes for channel i-N.
    ''' 2N+1 and 2N+2 are the control-panel display and record boxes, with N =
    ''' DAQ.Total_NumberChannels. Entries past the designer ones are created in Load_Controls_DAQ.
    ''' </summary>
    Public checkChannel() As CheckBox
    ''' <summary>
    ''' LED checkboxes indexed by channel number 1..N, matching VAR_DisplayLED(i).
    ''' </summary>
    Public checkChannel_LED() As CheckBox

    '--------------------------------------------------------------------------------
    '     FORM LOADING ROUTINES
    '--------------------------------------------------------------------------------
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmGEN_Main
        frmGEN_Main.Show()
    End Sub
    Private Sub frmPDOS_GraphTable_Selection_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier keys sit above bit 16 of KeyData, so dividing by &H10000 leaves Shift=1,
        ' Control=2, Alt=4.
        Dim KeyShift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        ' Kept so FormClosing can tell whether Control was held when the user closed the window.
        Navigation.Flag_KeyShift = CShort(KeyShift And 7)
    End Sub
    Private Sub frmPDOS_GraphTable_Selection_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim KeyShift As Short = eventArgs.KeyData \ &H10000
        ' Clearing on key release means a later close without modifiers takes the plain path.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
    Private Sub frmPDOS_GraphTable_Selection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Lets the form see key events first even when a checkbox has focus, so the modifier flags
        ' stay current.
        Me.KeyPreview = True

        Dim a() As Object
        ' Each array is sized to what InitArray returns for its name prefix and filled in that
        ' order. The code below relies on checkChannel(1) and checkChannel_LED(1) existing.
        a = GEN_Fonctions.InitArray(Me, "_CheckGraph_")
        ReDim CheckGraph(a.Length - 1)
        Array.Copy(a, CheckGraph, CheckGraph.Length)

        a = GEN_Fonctions.InitArray(Me, "_checkChannel_")
        ReDim checkChannel(a.Length - 1)
        Array.Copy(a, checkChannel, checkChannel.Length)

        a = GEN_Fonctions.InitArray(Me, "_checkChannel_LED_")
        ReDim checkChannel_LED(a.Length - 1)
        Array.Copy(a, checkChannel_LED, checkChannel_LED.Length)

        '---- Position de la fenêtre ----
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PDOS_Graphtable_SelectLeft", CStr(714.0))))
        ' Defaults are 714 and 0 when no saved setting exists.
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PDOS_Graphtable_SelectTop", CStr(0))))
        Me.Width = 246
        Me.Height = 394
        ' If the saved spot would put the window too near or past the bottom or right edge of the
        ' main area, it falls back to a fixed corner offset. For example, Top = Main_Height - 100
        ' fails the first test, since 2500/15 is about 167.
        If Me.Top + 2500 / 15 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 1000 / 15 > GEN_Info.Main_Width Then Me.Left = 67
        BackColor = Color_Graph_XY
        GEN_Fonctions.modifyFieldForAllControls(Me, "BackColor", Color_Graph_XY, New String() {"GroupBox", "CheckBox"})
        'Charge la configuration GRAPH_TABLE
        Load_Controls_DAQ()
        Navigation.Feuille_Visible(FORM_PERM_PDOS_GRAPHTABLE_SELECTION) = True
    End Sub
    Private Sub frmPDOS_GraphTable_Selection_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            ' A value of 2 means only Control was held, which triggers GEN_Nettoyage_Ecran_Perm;
            ' any other combination closes normally.
            Select Case Navigation.Flag_KeyShift
                Case 2
                    GEN_Fonctions.GEN_Nettoyage_Ecran_Perm()
                Case Else
            End Select
            Navigation.Flag_KeyShift = 0
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub frmPDOS_GraphTable_Selection_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The position is saved only from a normal window state, so a minimized or maximized
        ' position never becomes the next restore point.
        If Me.WindowState <> FormWindowState.Minimized And Me.WindowState <> FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PDOS_Graphtable_SelectLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PDOS_Graphtable_SelectTop", CStr(Me.Top))
        End If
        Navigation.Feuille_Visible(FORM_PERM_PDOS_GRAPHTABLE_SELECTION) = False
    End Sub
    '--------------------------------------------------------------------------------

    '-------------------------------------------------------------------------------
    Private Sub CheckChannel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkChannel_1.CheckStateChanged
        ' Both flags suppress reactions while Actualise_Frames or initialization sets check states
        ' in code.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Dim Index As Short
        Index = 0
        ' Linear search for the sender's position in checkChannel.
        Do Until CType(eventSender, CheckBox).Equals(checkChannel(Index)) Or Index >= checkChannel.Length
            Index = Index + 1
        Loop
        Select Case Index
            ' Cases are tested in order. With N = 4, index 3 reads Channel(3).I_Data_Display,
            ' index 6 reads Channel(2).I_Data_Record, index 9 reads DAQ.iDisplay_CP and index 10
            ' reads DAQ.iRecord_CP.
            Case Is <= DAQ.Total_NumberChannels
                Indice = Channel(Index).I_Data_Display
            Case Is <= 2 * DAQ.Total_NumberChannels
                Indice = Channel(Index - DAQ.Total_NumberChannels).I_Data_Record
            Case 2 * DAQ.Total_NumberChannels + 1
                Indice = DAQ.iDisplay_CP
            Case 2 * DAQ.Total_NumberChannels + 2
                Indice = DAQ.iRecord_CP
        End Select

        ' Checked (1) negates to -1, which is True in VB; Unchecked gives 0, which is False.
        VAR_DisplayGraph_XY(Indice).Visible = -checkChannel(Index).CheckState
        ' Re-runs the display and then resynchronises every checkbox.
        Affiche_Graph_XY()
    End Sub
    '--------------------------------------------------------------------------------
    Private Sub checkchannel_LED_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _checkChannel_LED_1.CheckStateChanged
        Dim Index As Short
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub


        Index = 0
        Do Until CType(eventSender, CheckBox).Equals(checkChannel_LED(Index)) Or Index >= checkChannel_LED.Length
            Index = Index + 1
        Loop
        ' LED boxes map one-to-one onto VAR_DisplayLED by their array index.
        Indice = Index

        VAR_DisplayLED(Indice).Visible = -checkChannel_LED(Index).CheckState
        Navigation.Modif = True
        ' Unlike the graph boxes, this does not call Actualise_Frames, so other checkboxes are not
        ' rewritten.
        frmPDOS_Home.PDOS_Moteur()

    End Sub
    '---------------------------------------------------------------------------------
    Private Sub CheckGraph_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _CheckGraph_0.CheckStateChanged, _CheckGraph_1.CheckStateChanged, _CheckGraph_2.CheckStateChanged, _CheckGraph_5.CheckStateChanged, _CheckGraph_3.CheckStateChanged, _CheckGraph_4.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim Index As Short = CShort(GEN_Fonctions.getIndex(eventSender))
        ' A True comparison is -1 in VB, so each term acts as a 0/1 selector. Index 2 gives
        ' -(-1*3) - 0 = 3, and index 5 gives 0 - (-1*8) = 8.
        Indice = (-(Index < 5) * (Index + 1)) - ((Index = 5) * (Index + 3))
        VAR_DisplayGraph_XY(Indice).Visible = -CheckGraph(Index).CheckState
        Affiche_Graph_XY()
    End Sub
    '---------------------------------------------------------------------------------
    Public Sub Actualise_Frames() ' Chargement et actualisation des checkBox
        ' While set, every CheckStateChanged handler exits early, so writing CheckState below does
        ' not loop back into PDOS_Moteur.
        Navigation.Flag_ActualiseFrames = True
        Dim i As Integer
        For i = 0 To 4
            CheckGraph(i).CheckState = -VAR_DisplayGraph_XY(i + 1).Visible
        Next i
        ' After the loop i is 5, so this links CheckGraph(5) with entry 8, the same mapping
        ' CheckGraph_CheckStateChanged uses.
        CheckGraph(i).CheckState = -VAR_DisplayGraph_XY(i + 3).Visible


        For i = 1 To DAQ.Total_NumberChannels
            With Channel(i)
                checkChannel(i).Text = .Name
                checkChannel(i).CheckState = -VAR_DisplayGraph_XY(.I_Data_Display).Visible
                ' Inactive channels keep their state shown but cannot be toggled.
                checkChannel(i).Enabled = .Actif
                checkChannel(i + DAQ.Total_NumberChannels).CheckState = -VAR_DisplayGraph_XY(.I_Data_Record).Visible
                checkChannel(i + DAQ.Total_NumberChannels).Enabled = .Actif
                checkChannel_LED(i).CheckState = -VAR_DisplayLED(i).Visible
                checkChannel_LED(i).Enabled = .Actif

            End With
        Next i
        With checkChannel(2 * DAQ.Total_NumberChannels + 1)
            .CheckState = -VAR_DisplayGraph_XY(DAQ.iDisplay_CP).Visible
        End With
        With checkChannel(2 * DAQ.Total_NumberChannels + 2)
            .CheckState = -VAR_DisplayGraph_XY(DAQ.iRecord_CP).Visible
        End With
        Navigation.Flag_ActualiseFrames = False
    End Sub

    ''' <summary>
    ''' Order matters: mark the configuration modified, redraw through PDOS_Moteur, and then refresh
    ''' the checkboxes from the resulting flags.
    ''' </summary>
    Private Sub Affiche_Graph_XY()
        Navigation.Modif = True
        frmPDOS_Home.PDOS_Moteur()
        Actualise_Frames()
    End Sub
    '--------------------------------------------------------------------------------
    Private Sub Load_Controls_DAQ()
        Dim i As Short
        Dim T, H, W, L As Single 'Top,height,width et left
        ' checkChannel(1) is the layout template; T starts one row below it, with a gap of 50/15
        ' (about 3.3).
        With checkChannel(1)
            W = .Width
            H = .Height
            L = .Left
            T = .Top + H + 50 / 15
        End With
        ' Fills indices 2..2N+2, so N = 4 gives 10 boxes in total. ReDim Preserve to the current
        ' Length grows the array by one slot, which a new checkbox then fills and which is wired
        ' to the shared handler.
        For i = 2 To 2 * DAQ.Total_NumberChannels + 2 'Chargement des controls
            If i >= checkChannel.Length Then
                ReDim Preserve checkChannel(checkChannel.Length)
                checkChannel(i) = New System.Windows.Forms.CheckBox()
                AddHandler checkChannel(i).CheckStateChanged, AddressOf CheckChannel_CheckStateChanged
                FrameData_Acquisition.Controls.Add(checkChannel(i))
            End If
            With checkChannel(i)
                Select Case i
                    Case Is <= DAQ.Total_NumberChannels
                        ' Chr(64 + i) gives the letter for the channel number, so i = 2 is
                        ' labelled "channel B".
                        .Text = "channel " & Chr(64 + i)
                        W = checkChannel(1).Width
                        .CheckAlign = ContentAlignment.MiddleRight
                        .BackColor = checkChannel(1).BackColor
                    Case DAQ.Total_NumberChannels + 1
                        .Text = ""
                        W = 13
                        ' The record column restarts at the first row's top and is centred under
                        ' lblRecordColonne with width 13. Later record boxes keep that L and W
                        ' while T advances.
                        T = checkChannel(1).Top
                        L = lblRecordColonne.Left + (0.5 * lblRecordColonne.Width) - (0.5 * W)
                    Case Is < 2 * DAQ.Total_NumberChannels + 1
                        .Text = ""
                    Case 2 * DAQ.Total_NumberChannels + 1
                        .Text = "control panel"
                        W = checkChannel(DAQ.Total_NumberChannels).Width
                        ' The control-panel display box goes one row below the last channel's
                        ' display box, whatever T has reached.
                        T = checkChannel(DAQ.Total_NumberChannels).Top + H + 50 / 15
                        L = checkChannel(DAQ.Total_NumberChannels).Left
                        .CheckAlign = ContentAlignment.MiddleRight
                        .BackColor = checkChannel(1).BackColor
                    Case 2 * DAQ.Total_NumberChannels + 2
                        .Text = ""
                        W = 13
                        ' The control-panel record box goes one row below the last record box, in
                        ' the record column.
                        T = checkChannel(2 * DAQ.Total_NumberChannels).Top + H + 50 / 15
                        L = checkChannel(2 * DAQ.Total_NumberChannels).Left
                    Case Else
                End Select
                .Visible = True
                .SetBounds(L, T, W, H)
            End With
            ' LED boxes only exist for channels 1..N. Each sits on its channel's row at the left
            ' of _checkChannel_LED_1.
            If i <= DAQ.Total_NumberChannels Then

                If i >= checkChannel_LED.Length Then
                    ReDim Preserve checkChannel_LED(checkChannel_LED.Length)
                    checkChannel_LED(i) = New System.Windows.Forms.CheckBox
                    AddHandler checkChannel_LED(i).CheckStateChanged, AddressOf checkchannel_LED_CheckStateChanged
                    FrameData_Acquisition.Controls.Add(checkChannel_LED(i))
                End If
                With checkChannel_LED(i)
                    .Text = ""
                    .Visible = True
                    ' This changes W for the next pass too, but the next channel row resets W from
                    ' checkChannel(1).
                    W = 13
                    .SetBounds(_checkChannel_LED_1.Left, T, W, _checkChannel_LED_1.Height)
                End With
            End If
            ' Advances one row height plus the gap.
            T = H + T + 50 / 15
        Next i
        'Agrandie la frame
        With checkChannel(2 * DAQ.Total_NumberChannels + 1)
            ' The frame ends 100/15 below the control-panel display box, and the form is then
            ' sized around the frame.
            FrameData_Acquisition.Height = .Top + .Height + 100 / 15
        End With
        With FrameData_Acquisition
            Me.SetBounds(Me.Left, Me.Top, .Width + 33, .Top + .Height + 45)
        End With
    End Sub
End Class
