' Builds and runs a small window of check boxes that choose which channels appear on the XY graph
' and which channel LEDs are shown. Load gathers the designer's first-row controls into arrays by
' name prefix and restores the saved position. Load_Controls then creates the remaining boxes for
' DAQ.Total_NumberChannels channels. Actualise_Frames pushes channel names, enabled states and
' visibility flags into the boxes, with Navigation.Flag_ActualiseFrames set so the change handlers
' ignore those updates. User clicks write back to VAR_DisplayGraph_XY or VAR_DisplayLED and
' trigger a redraw.
Option Strict Off
Option Explicit On
Friend Class frmDAQ_GraphTable_Selection
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' With N = DAQ.Total_NumberChannels, indexes 1..N are the first column (one per channel),
    ''' N+1..2N the second column, 2N+1 the "control panel" box and 2N+2 the box beside it.
    ''' </summary>
    Public checkChannel() As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' One LED box per channel at indexes 1..N, on the same rows as checkChannel 1..N.
    ''' </summary>
    Public checkChannel_LED() As System.Windows.Forms.CheckBox
    Public lblChannel() As System.Windows.Forms.Label

    ''' <summary>
    ''' KeyData \ &amp;H10000 shifts the modifier bits down so Shift=1, Control=2, Alt=4, and And 7
    ''' keeps only those; FormClosing reads the result. KeyPreview in Load lets the form see keys
    ''' before its child controls.
    ''' </summary>
    Private Sub frmDAQ_GraphTable_Selection_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7

    End Sub
    ''' <summary>
    ''' Clears the stored key on release, so a modifier counts only while it is held.
    ''' </summary>
    Private Sub frmDAQ_GraphTable_Selection_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0

    End Sub
    Private Sub frmDAQ_GraphTable_Selection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim tmpArray() As Object
        ' Must be set before the handlers above can receive keys that go to the check boxes.
        KeyPreview = True

        ' InitArray collects the controls whose names start with the prefix; index 1 holds the
        ' designer's first-row control, which Load_Controls copies for the rest.
        tmpArray = InitArray(Me, "_checkChannel_", Nothing)
        ReDim checkChannel(tmpArray.Length - 1)
        System.Array.Copy(tmpArray, checkChannel, tmpArray.Length)

        tmpArray = InitArray(Me, "_checkChannel_LED_", Nothing)
        ReDim checkChannel_LED(tmpArray.Length - 1)
        System.Array.Copy(tmpArray, checkChannel_LED, tmpArray.Length)

        tmpArray = InitArray(Me, "_lblChannel_", Nothing)
        ReDim lblChannel(tmpArray.Length - 1)
        System.Array.Copy(tmpArray, lblChannel, tmpArray.Length)

        ' The position is read back from the per-user settings written in FormClosed; 714 and 0
        ' are used when nothing is stored.
        Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Graphtable_SelectLeft", CStr(714.0)))
        Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Graphtable_SelectTop", CStr(0)))
        ' Pulls the window back if it would start off the main area, e.g. Top 900 with Main_Height
        ' 1000 gives 900+166.7 > 1000, so Top becomes 20.
        If Top + 1000 / 6 > GEN_Info.Main_Height Then Top = 20
        If Left + 1000 / 15 > GEN_Info.Main_Width Then Left = 67

        ' Width reaches the right edge of the LED column plus a 30 margin. Height 317 is
        ' provisional because Load_Controls sets the final height.
        Width = _checkChannel_LED_1.Left + _checkChannel_LED_1.Width + 30
        Height = 317
        Load_Controls()
        With Navigation
        .Feuille_Visible(FORM_DAQ_GRAPHTABLE) = True

        End With
    End Sub
    Private Sub frmDAQ_GraphTable_Selection_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.LostFocus
        Navigation.Feuille_Focus = FORM_DAQ_GRAPHTABLE
    End Sub
    ''' <summary>
    ''' When the user closes the window while holding Control (Flag_KeyShift = 2),
    ''' GEN_Nettoyage_Ecran_Perm also runs. The flag is then cleared so a later close does not
    ''' repeat it.
    ''' </summary>
    Private Sub frmDAQ_GraphTable_Selection_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            Select Case Navigation.Flag_KeyShift
                Case 2

                    GEN_Nettoyage_Ecran_Perm()

            End Select

            Navigation.Flag_KeyShift = 0

        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub frmDAQ_GraphTable_Selection_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saves only a normal-state position, because minimized or maximized coordinates would not
        ' restore a usable window.
        If Not (WindowState = System.Windows.Forms.FormWindowState.Minimized) And Not (WindowState = System.Windows.Forms.FormWindowState.Maximized) Then

            Call SaveSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Graphtable_SelectLeft", CStr(Left))
            Call SaveSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Graphtable_SelectTop", CStr(Top))

        End If
        Navigation.Feuille_Visible(FORM_DAQ_GRAPHTABLE) = False
    End Sub
    ''' <summary>
    ''' Handles the designer box and, through AddHandler in Load_Controls, every box created at run
    ''' time.
    ''' </summary>
    Private Sub CheckChannel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkChannel_1.CheckStateChanged
        On Error Resume Next
        ' Both flags make programmatic state changes, from Actualise_Frames or during start-up,
        ' skip the graph update.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        With Navigation
        If .Flag_Initialization Then Exit Sub

        End With
        Dim Index As Short = 0
        ' Finds the sender's index by linear search, because all boxes share this one handler.
        Do While Not CType(eventSender, System.Windows.Forms.CheckBox).Equals(checkChannel(Index)) And Index < checkChannel.Length
            Index = Index + 1
        Loop
        Indice = Index
        ' CheckState Checked (1) converts to True and Unchecked (0) to False.
        VAR_DisplayGraph_XY(Indice).Visible = checkChannel(Indice).CheckState

        Affiche_Graph_XY()

        Activate()

    End Sub
    ''' <summary>
    ''' Same lookup as for the graph boxes, but it drives LED visibility and reruns
    ''' frmDAQ_home.DAQ_Moteur instead of the graph.
    ''' </summary>
    Private Sub checkchannel_LED_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkChannel_LED_1.CheckStateChanged
        On Error Resume Next
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        With Navigation
        If .Flag_Initialization Then Exit Sub

        End With
        Dim Index As Short = 0
        Do While Not CType(eventSender, System.Windows.Forms.CheckBox).Equals(checkChannel_LED(Index)) And Index < checkChannel_LED.Length
            Index = Index + 1
        Loop
        Indice = Index
        VAR_DisplayLED(Indice).Visible = checkChannel_LED(Indice).CheckState
        Navigation.Modif = True

        frmDAQ_home.DAQ_Moteur()
    End Sub
    Public Sub Actualise_Frames()
        ' Set first and cleared last so the CheckState assignments below do not fire the handlers'
        ' update logic.
        Navigation.Flag_ActualiseFrames = True
        Dim ic_LED, Indice As Short

        For ic_LED = 1 To DAQ.Total_NumberChannels
            With checkChannel(ic_LED)
                .Text = Strings.Left(Channel(ic_LED).Name, 20)
                .Enabled = Channel(ic_LED).Actif
                ' Visible is True (-1) or False (0), so negating it gives Checked (1) or Unchecked
                ' (0).
                .CheckState = -VAR_DisplayGraph_XY(ic_LED).Visible

                lblChannel(ic_LED).Enabled = .Enabled
            End With

            ' The second-column box for the same channel sits N places after the first-column box.
            Indice = ic_LED + DAQ.Total_NumberChannels
            With checkChannel(Indice)
                .enabled = Channel(ic_LED).Actif
                .checkstate = -VAR_DisplayGraph_XY(Indice).Visible
            End With

            With checkChannel_LED(ic_LED)
                .Enabled = Channel(ic_LED).Actif
                .CheckState = -VAR_DisplayLED(ic_LED).Visible
            End With
        Next ic_LED

        ' Sets the two trailing boxes, 2N+1 and 2N+2, which have no channel of their own.
        For Indice = 1 To 2
            ic_LED = 2 * DAQ.Total_NumberChannels + Indice
            checkChannel(ic_LED).CheckState = -VAR_DisplayGraph_XY(ic_LED).Visible
        Next Indice

        If DAQ.NumberChannels = 0 Then MsgBox("no channel to display")
        Navigation.Flag_ActualiseFrames = False
    End Sub
    Private Sub Affiche_Graph_XY()
        Navigation.Modif = True

        DAQ_Lance_Graph_XY()

    End Sub
    ''' <summary>
    ''' Creates boxes 2..2N+2 and LED boxes 2..N from row 1's size and spacing, laying out two
    ''' columns. For N=4, boxes 2-4 are channels B-D, 5-8 form the second column, 9 is "control
    ''' panel" and 10 sits below box 8. The local Width and Height hide the form's own properties.
    ''' </summary>
    Private Sub Load_Controls()
        Dim ic_LED As Short
        Dim Pos_y As Single
        Dim Pos_x As Single
        Dim Width As Single
        Dim Height As Single

        With checkChannel(1)
            Width = .Width
            Height = .Height
            Pos_x = .Left
            ' Rows are spaced by the box height plus a 200/60 (about 3.3) gap.
            Pos_y = .Top + Height + 200 / 60
        End With

        For ic_LED = 2 To 2 * DAQ.Total_NumberChannels + 2
            ' Grows the array by one slot, so the assignment below lands in the new slot only
            ' while the array length equals ic_LED.
            ReDim Preserve checkChannel(checkChannel.Length)
            checkChannel(ic_LED) = New System.Windows.Forms.CheckBox
            checkChannel(ic_LED).Size = _checkChannel_1.Size
            CheckChannel(ic_LED).CheckAlign = _checkChannel_1.CheckAlign
            AddHandler checkChannel(ic_LED).CheckStateChanged, AddressOf CheckChannel_CheckStateChanged
            Controls.Add(checkChannel(ic_LED))

            ReDim Preserve lblChannel(lblChannel.Length)
            lblChannel(ic_LED) = New System.Windows.Forms.Label
            lblChannel(ic_LED).Size = _lblChannel_1.Size
            lblChannel(ic_LED).Left = _lblChannel_1.Left
            Me.Controls.Add(lblChannel(ic_LED))

            With checkChannel(ic_LED)
                ' The first matching case wins, so "Is < 2N+1" only receives N+2..2N.
                Select Case ic_LED
                    Case Is <= DAQ.Total_NumberChannels
                        ' Chr(64 + i) gives the channel letter, e.g. 2 gives "B".
                        lblChannel(ic_LED).text = Chr(64 + ic_LED)
                        lblChannel(ic_LED).top = Pos_y
                        lblChannel(ic_LED).visible = True
                        .text = "channel " & Chr(64 + ic_LED)
                        Width = CheckChannel(1).Width

                    ' Starts the second column back at row 1's top, with a 16-wide box centred
                    ' under lblRecordColonne. Pos_x then stays fixed for boxes N+2..2N.
                    Case DAQ.Total_NumberChannels + 1
                        .Text = ""
                        Width = 16
                        Pos_y = CheckChannel(1).Top
                        Pos_x = lblRecordColonne.Left + 0.5 * lblRecordColonne.Width - 0.5 * Width
                    Case Is < 2 * DAQ.Total_NumberChannels + 1
                        .text = ""

                    ' Placed one row below the last first-column box, back at the left edge.
                    Case 2 * DAQ.Total_NumberChannels + 1
                        .text = "control panel"
                        Width = _checkChannel_1.Width + 10
                        Pos_y = CheckChannel(DAQ.Total_NumberChannels).Top + Height + 200 / 60
                        Pos_x = 14
                    Case 2 * DAQ.Total_NumberChannels + 2
                        .text = ""
                        Width = 16
                        Pos_y = CheckChannel(2 * DAQ.Total_NumberChannels).Top + Height + 200 / 60
                        Pos_x = CheckChannel(2 * DAQ.Total_NumberChannels).Left
                End Select
                .Visible = True
                .SetBounds(Pos_x, Pos_y, Width, Height)

            End With

            ' LED boxes exist only for channel rows. They share that row's Pos_y before it
            ' advances.
            If ic_LED <= DAQ.Total_NumberChannels Then
                ReDim Preserve checkChannel_LED(checkChannel_LED.Length)
                checkChannel_LED(ic_LED) = New System.Windows.Forms.CheckBox
                checkChannel_LED(ic_LED).Size = _checkChannel_LED_1.Size
                checkChannel_LED(ic_LED).Left = _checkChannel_LED_1.Left
                AddHandler checkChannel_LED(ic_LED).CheckStateChanged, AddressOf checkchannel_LED_CheckStateChanged
                Controls.Add(checkChannel_LED(ic_LED))

                With checkChannel_LED(ic_LED)
                    .Text = ""
                    .Visible = True
                    Width = 13
                    .SetBounds(.Left, Pos_y, Width, .Height)
                End With
            End If

            ' Advances to the next row; cases N+1, 2N+1 and 2N+2 reset Pos_y before use.
            Pos_y = Height + Pos_y + 200 / 60

        Next ic_LED

        ' The form ends 35 below the next unused row position.
        Me.Height = Pos_y + 35

    End Sub
End Class
