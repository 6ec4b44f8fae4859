' Builds a grid of check boxes that choose, for each acquisition channel, whether it is drawn on
' the XY graph, recorded and shown as an LED, plus a display and record pair for each board. Load
' gathers the designer's first-row controls into arrays, restores the saved position and calls
' Load_Controls to clone one row per extra channel and per board. Every box is tagged with the
' index of the flag it drives. The check box handlers read that Tag to update VAR_DisplayGraph_XY
' or VAR_DisplayLED, while Actualise_Frames pushes those flags back into the boxes under
' Flag_ActualiseFrames so the handlers ignore the echo. Option Compare Text makes string
' comparisons such as the PMD_Multi test case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Friend Class frmDAQ_GraphTable_Selection_Multi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parallel arrays indexed by row: 1 to Total_NumberChannels are channel rows and the next
    ''' NumberBoards entries are board rows, but the LED array gets channel rows only.
    ''' </summary>
    Public checkChannel_Display() As CheckBox
    Public checkChannel_LED() As CheckBox
    Public checkChannel_Record() As CheckBox

    ''' <summary>
    ''' Row captions, indexed like the check box arrays, with board rows labelled by board number.
    ''' </summary>
    Public lblChannel() As Label

    Private Sub frmDAQ_GraphTable_Selection_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Keys.Shift, Control and Alt sit in bits 16 to 18 of KeyData, so dividing by &H10000
        ' turns them into 1, 2 and 4.
        Dim KeyShift As Short = eventArgs.KeyData \ &H10000
        ' -----------------------------------------
        ' j'initialise les variables : start
        ' -----------------------------------------
        Navigation.Flag_KeyCode = KeyCode
        ' Masking with 7 keeps only those three modifier bits, so Ctrl alone gives 2, the value
        ' FormClosing tests.
        Navigation.Flag_KeyShift = KeyShift And CShort(7)

    End Sub
    Private Sub frmDAQ_GraphTable_Selection_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim KeyShift As Short = eventArgs.KeyData \ &H10000

        ' Clearing on every key release means FormClosing sees Ctrl only while it is still held
        ' down.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmDAQ_GraphTable_Selection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

       ' Lets the form receive key events before the focused check box does, so modifier tracking
       ' works whichever control has focus.
       Me.KeyPreview = True

        Dim NumElements() As Object

        ' Checkboxes
        NumElements = InitArray(Me, "_checkChannel_Display_", Nothing) : ReDim checkChannel_Display(NumElements.Length - 1)
        ' InitArray returns Object elements, so they are copied into the typed array; the same
        ' pattern repeats for each control group below, and Load_Controls later grows these
        ' arrays.
        Array.Copy(NumElements, checkChannel_Display, NumElements.Length)

        'Checkboxes
        NumElements = InitArray(Me, "_checkChannel_Record_", Nothing) : ReDim checkChannel_Record(NumElements.Length - 1)
        Array.Copy(NumElements, checkChannel_Record, NumElements.Length)

        'Checkboxes
        NumElements = InitArray(Me, "_checkChannel_LED_", Nothing) : ReDim checkChannel_LED(NumElements.Length - 1)
        Array.Copy(NumElements, checkChannel_LED, NumElements.Length)

        'Labels
        NumElements = InitArray(Me, "_lblChannel_", Nothing) : ReDim lblChannel(NumElements.Length - 1)
        Array.Copy(NumElements, lblChannel, NumElements.Length)

        ' Restores the last saved position, falling back to 715,0 when nothing is stored; the keys
        ' match those written in FormClosed.
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Graphtable_SelectLeft", CStr(715))))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Graphtable_SelectTop", CStr(0))))

        ' If the saved position would put the form past the main window's bottom or right edge, it
        ' is pulled back to a fixed spot.
        If Me.Top + 167 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 67 > GEN_Info.Main_Width Then Me.Left = 67

        ' Width ends 30 pixels past the LED column; the height is provisional because
        ' Load_Controls resizes the form to the row count.
        Me.Width = _checkChannel_LED_1.Left + _checkChannel_LED_1.Width + 30
        Me.Height = 317
        ' Load_Controls needs the arrays filled above, since it reads row 1 and appends new rows
        ' after it.
        Load_Controls()

        ' Marks this window as open in the shared Navigation table; FormClosed clears the same
        ' slot.
        Navigation.Feuille_Visible(104) = True

    End Sub
    Private Sub frmDAQ_GraphTable_Selection_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.LostFocus
        Navigation.Feuille_Focus = 104
    End Sub

    Private Sub frmDAQ_GraphTable_Selection_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then

            ' Closing with Ctrl held and no Shift or Alt also calls GEN_Nettoyage_Ecran_Perm;
            ' clearing the flag afterwards stops a stale Ctrl from affecting a later close.
            Select Case Navigation.Flag_KeyShift
                Case 2 '  Ctrl est enfoncé
                    GEN_Nettoyage_Ecran_Perm()
            End Select
            Navigation.Flag_KeyShift = 0

        End If
        ' Cancel is written back unchanged, so the close always proceeds.
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub frmDAQ_GraphTable_Selection_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Position is saved only in the normal window state, because Left and Top of a minimized
        ' or maximized form do not describe its restored placement.
        If Not WindowState = System.Windows.Forms.FormWindowState.Minimized And Not WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Graphtable_SelectLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DAQ_Graphtable_SelectTop", CStr(Me.Top))
        End If
        Navigation.Feuille_Visible(104) = False
    End Sub
    Private Sub CheckChannel_Display_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkChannel_Display_1.CheckStateChanged

        On Error Resume Next

        ' Changes made by Actualise_Frames or during initialization are ignored so that syncing
        ' the boxes does not redraw the graph once per box.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Dim Index As Short = 0
        ' Linear search for the sender's row, needed because all the dynamically added boxes share
        ' this one handler.
        Do While Not (eventSender.Equals(checkChannel_Display(Index))) And Index < checkChannel_Display.Length  ' boucle pour avoir quel checkbox est appuyé
            Index = Index + 1
        Loop

        ' Tag holds the VAR_DisplayGraph_XY index set by Load_Controls, for example 1 for the
        ' first channel row or 2*Total_NumberChannels+1 for the first board.
        Indice = checkChannel_Display(Index).Tag
        ' Checked is 1 and Unchecked is 0, which convert to True and False under Option Strict
        ' Off.
        VAR_DisplayGraph_XY(Indice).Visible = checkChannel_Display(Index).CheckState

        Affiche_Graph_XY()

        ' Brings this form back to the front after the redraw.
        Me.Activate()

    End Sub

    Private Sub CheckChannel_Record_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _checkChannel_Record_1.CheckStateChanged

        On Error Resume Next

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Dim Index As Short = 0
        Do While Not (sender.Equals(checkChannel_Record(Index))) And Index < checkChannel_Record.Length  ' boucle pour avoir quel checkbox est appuyé
            Index = Index + 1
        Loop
        ' Record boxes carry their own Tag, I_Data_Record for channels, and toggle that slot of
        ' VAR_DisplayGraph_XY the same way the display boxes do.
        Indice = checkChannel_Record(Index).Tag
        VAR_DisplayGraph_XY(Indice).Visible = checkChannel_Record(Index).CheckState

        Affiche_Graph_XY()
        Me.Activate()

    End Sub

    Private Sub checkchannel_LED_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkChannel_LED_1.CheckStateChanged

        On Error Resume Next

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Dim Index As Short = 0
        Do While Not (eventSender.Equals(checkChannel_LED(Index))) And Index < checkChannel_LED.Length  ' boucle pour avoir quel checkbox est appuyé
            Index = Index + 1
        Loop

        Indice = checkChannel_LED(Index).Tag
        ' LED boxes are tagged with their row number, so this writes VAR_DisplayLED at the channel
        ' index; Indeterminate also counts as visible.
        VAR_DisplayLED(Indice).Visible = (checkChannel_LED(Index).CheckState <> System.Windows.Forms.CheckState.Unchecked)

        Navigation.Modif = True
        ' Unlike the graph boxes, an LED change marks the data modified and reruns DAQ_Moteur on
        ' the home form instead of redrawing the XY graph.
        frmDAQ_home_multi.DAQ_Moteur()

    End Sub
    Sub Actualise_Frames()
        Dim Index_VAR_DisplayDevice As Short

        ' Stays set for the whole sync so the handlers skip every change made here; if it were
        ' left set, every later click would be ignored.
        Navigation.Flag_ActualiseFrames = True

        For i As Short = 1 To DAQ.Total_NumberChannels
            With checkChannel_Display(i)
                ' Inactive channels have their boxes and caption greyed out, but their state is
                ' still loaded.
                .Enabled = Channel(i).Actif
                Index_VAR_DisplayDevice = CShort(checkChannel_Display(i).Tag)
                ' A VB True is -1, so negating the flag gives 1 (Checked) for True and 0
                ' (Unchecked) for False.
                .CheckState = -VAR_DisplayGraph_XY(Index_VAR_DisplayDevice).Visible
                lblChannel(i).Enabled = .Enabled
            End With

            With checkChannel_Record(i)
                .Enabled = Channel(i).Actif
                Index_VAR_DisplayDevice = CShort(checkChannel_Record(i).Tag)
                .CheckState = -VAR_DisplayGraph_XY(Index_VAR_DisplayDevice).Visible
            End With


            With checkChannel_LED(i)
                .Enabled = Channel(i).Actif
                Index_VAR_DisplayDevice = CShort(checkChannel_LED(i).Tag)
                .CheckState = -VAR_DisplayLED(Index_VAR_DisplayDevice).Visible
            End With
        Next i

        ' Board rows follow the channel rows; with 18 channels and 2 boards they are rows 19 and
        ' 20, and they have no LED box and are never disabled here.
        Dim k As Integer = DAQ.Total_NumberChannels + 1
        For i As Short = k To k + DAQ.NumberBoards - 1
            Index_VAR_DisplayDevice = CShort(checkChannel_Display(i).Tag)
            checkChannel_Display(i).CheckState = -VAR_DisplayGraph_XY(Index_VAR_DisplayDevice).Visible

            Index_VAR_DisplayDevice = CShort(checkChannel_Record(i).Tag)
            checkChannel_Record(i).CheckState = -VAR_DisplayGraph_XY(Index_VAR_DisplayDevice).Visible
        Next i

        ' Only warns; the boxes have already been refreshed.
        If DAQ.NumberChannels = 0 Then
            MsgBox("no channel to display")
        End If

        Navigation.Flag_ActualiseFrames = False

    End Sub
    Private Sub Affiche_Graph_XY()

        Navigation.Modif = True

        ' Turns a missing subcategory into an empty string, so the test below takes the
        ' single-graph branch.
        If IsNothing(GEN_Info.SousCategorie) Then GEN_Info.SousCategorie = ""
        ' PMD_Multi, compared case-insensitively, uses the multi-graph routine; any other
        ' subcategory uses the single XY graph.
        If (GEN_Info.SousCategorie = "PMD_Multi") Then
            DAQ_Lance_Graph_Multi_XY()
        Else
            DAQ_Lance_Graph_XY()
        End If

    End Sub
    Private Sub Load_Controls()

        ' Lbls : (1)
        ' Checkboxes : (1) + (1) => (2)

        ' -----------------------------------------------------------------
        ' On charge les contrôles : start
        ' -----------------------------------------------------------------

        'Lbls
        ' ----------
        lblChannel(1).Text = Channel(1).Name
        lblChannel(1).AutoSize = True
        lblChannel(1).Visible = True
        lblChannel(1).AutoSize = True


        'CheckBoxes
        ' ----------
        Dim LargeurCheck As Integer = 15
        ' Each row is 15 pixels high plus a 3 pixel gap, so rows are 18 pixels apart.
        Dim HauteurLigne As Integer = 15
        Dim checkChannelGraph_Left As Integer
        Dim checkChannelGraph_Top As Integer
        Dim checkChannelRecord_Left As Integer

        With checkChannel_Display(1)
            checkChannelGraph_Left = .Left
            ' Row 2 starts 18 pixels below row 1; with row 1 at Top 40 it lands at 58, then 76,
            ' and so on.
            checkChannelGraph_Top = .Top + HauteurLigne + 3

            .Height = HauteurLigne
            .Width = LargeurCheck
            ' Row 1 tags are display slot 1, record slot 10 and LED slot 1; later rows take their
            ' tags from Channel(i).
            .Tag = 1
        End With

        With checkChannel_Record(1)
            checkChannelRecord_Left = .Left
            .Tag = 10
        End With

        With checkChannel_LED(1)
            .Tag = 1
        End With

        '      which displays should be loaded ?

        '      for all the voltage channels

        Dim i As Integer = 0
        ' Rows 2 onward are cloned from the row 1 designer controls, so with one channel this loop
        ' does not run.
        For i = 2 To DAQ.Total_NumberChannels

            ' ReDim Preserve to the old Length adds one slot whose index equals that old Length,
            ' so the new control lands at i only if the array held exactly i elements before.
            ReDim Preserve checkChannel_Display(checkChannel_Display.Length)
            checkChannel_Display(i) = New CheckBox
            checkChannel_Display(i).Size = _checkChannel_Display_1.Size
            checkChannel_Display(i).CheckAlign = _checkChannel_Display_1.CheckAlign
            checkChannel_Display(i).Tag = Channel(i).I_Data_Display

            ' Every clone shares the handler, which finds its row by searching the array.
            AddHandler checkChannel_Display(i).CheckStateChanged, AddressOf CheckChannel_Display_CheckStateChanged
            Me.Controls.Add(checkChannel_Display(i))

            ReDim Preserve checkChannel_Record(checkChannel_Record.Length)
            checkChannel_Record(i) = New CheckBox
            checkChannel_Record(i).Size = _checkChannel_Record_1.Size
            checkChannel_Record(i).CheckAlign = _checkChannel_Record_1.CheckAlign
            checkChannel_Record(i).Tag = Channel(i).I_Data_Record

            AddHandler checkChannel_Record(i).CheckStateChanged, AddressOf CheckChannel_Record_CheckStateChanged
            Me.Controls.Add(checkChannel_Record(i))

            ReDim Preserve checkChannel_LED(checkChannel_LED.Length)
            checkChannel_LED(i) = New CheckBox
            checkChannel_LED(i).Size = _checkChannel_LED_1.Size
            checkChannel_LED(i).Left = _checkChannel_LED_1.Left
            ' LED tags are the row number itself, not a data index.
            checkChannel_LED(i).Tag = i

            AddHandler checkChannel_LED(i).CheckStateChanged, AddressOf checkchannel_LED_CheckStateChanged
            Me.Controls.Add(checkChannel_LED(i))

            ReDim Preserve lblChannel(lblChannel.Length)
            lblChannel(i) = New Label
            lblChannel(i).Size = _lblChannel_1.Size
            lblChannel(i).Left = _lblChannel_1.Left
            lblChannel(i).AutoSize = True

            Me.Controls.Add(lblChannel(i))

            lblChannel(i).Text = Channel(i).Name
            ' A row's caption and boxes share checkChannelGraph_Top so they line up.
            lblChannel(i).Top = checkChannelGraph_Top
            lblChannel(i).Visible = True
            lblChannel(i).AutoSize = True

            ' display

            With checkChannel_Display(i)
                .Text = ""
                .Visible = True
                ' Display boxes reuse row 1's left edge, record boxes use row 1's record column,
                ' and LED boxes keep the Left copied from row 1.
                .SetBounds(checkChannelGraph_Left, checkChannelGraph_Top, LargeurCheck, .Height)
            End With

            ' record

            With checkChannel_Record(i)
                .Text = ""
                .Visible = True
                .SetBounds(checkChannelRecord_Left, checkChannelGraph_Top, LargeurCheck, .Height)
            End With


            'LED

            With checkChannel_LED(i)
                .Text = ""
                .Visible = True
                .SetBounds(.Left, checkChannelGraph_Top, LargeurCheck, .Height)
            End With

            checkChannelGraph_Top = HauteurLigne + checkChannelGraph_Top + 3

        Next i

        Dim ii As Integer = 1
        Dim iii As Integer = 1

        ' Index 0 is unused; slots 1 to NumberBoards hold the board numbers.
        Dim NumeroCarte(DAQ.NumberBoards) As Integer

        Dim j As Integer
        For j = 0 To DAQ.NumberBoards - 1
            ' Reads each board's number from channels 1, 10, 19 and so on, so it relies on the
            ' channels being grouped nine per board.
            NumeroCarte(j + 1) = Channel(1 + 9 * j).BoardNb
        Next j

        For i = DAQ.Total_NumberChannels + 1 To DAQ.Total_NumberChannels + DAQ.NumberBoards
            ReDim Preserve checkChannel_Display(checkChannel_Display.Length)
            checkChannel_Display(i) = New CheckBox
            checkChannel_Display(i).Size = _checkChannel_Display_1.Size
            checkChannel_Display(i).CheckAlign = _checkChannel_Display_1.CheckAlign
            ' Board slots come after the 2*Total_NumberChannels channel slots, display then
            ' record; with 9 channels, board 1 gets 19 and 20 and board 2 gets 21 and 22 as iii
            ' steps by 2.
            checkChannel_Display(i).Tag = iii + DAQ.Total_NumberChannels * 2  ' checkchannel_display
            AddHandler checkChannel_Display(i).CheckStateChanged, AddressOf CheckChannel_Display_CheckStateChanged
            Me.Controls.Add(checkChannel_Display(i))

            ReDim Preserve checkChannel_Record(checkChannel_Record.Length)
            checkChannel_Record(i) = New CheckBox
            checkChannel_Record(i).Size = _checkChannel_Record_1.Size
            checkChannel_Record(i).CheckAlign = _checkChannel_Record_1.CheckAlign
            checkChannel_Record(i).Tag = iii + DAQ.Total_NumberChannels * 2 + 1  ' checkchannel_record
            AddHandler checkChannel_Record(i).CheckStateChanged, AddressOf CheckChannel_Record_CheckStateChanged
            Me.Controls.Add(checkChannel_Record(i))


            iii = iii + 2

            ReDim Preserve lblChannel(lblChannel.Length)
            lblChannel(i) = New Label
            lblChannel(i).Size = _lblChannel_1.Size
            lblChannel(i).Left = _lblChannel_1.Left
            Me.Controls.Add(lblChannel(i))
            ' ii counts boards from 1 to match the NumeroCarte indexes.
            lblChannel(i).Text = "Board " & NumeroCarte(ii).ToString & " -  panel"
            lblChannel(i).Top = checkChannelGraph_Top
            lblChannel(i).Visible = True
            lblChannel(i).AutoSize = True
            ii = ii + 1

            '      display

            With checkChannel_Display(i)
                .Text = ""
                .Visible = True
                .SetBounds(checkChannelGraph_Left, checkChannelGraph_Top, LargeurCheck, .Height)
            End With

            '      Record

            With checkChannel_Record(i)
                .Text = ""
                .Visible = True
                .SetBounds(checkChannelRecord_Left, checkChannelGraph_Top, LargeurCheck, .Height)
            End With

            checkChannelGraph_Top = HauteurLigne + checkChannelGraph_Top + 3

        Next i

        ' Height is the next row's top plus 50 pixels, replacing the 317 set in Load.
        Me.Height = checkChannelGraph_Top + 50

    End Sub
End Class
