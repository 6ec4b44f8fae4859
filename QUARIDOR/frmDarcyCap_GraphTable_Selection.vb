' Lets the user pick which channel curves appear on the XY graph and which channel LEDs are shown,
' and stores the list of open windows under one of three save buttons. On Load the designer
' control arrays are collected, the form is placed from saved settings, and Load_Controls_DAQ
' builds the remaining channel check boxes from DAQ.Total_NumberChannels. Actualise_Frames later
' copies the shared display state into those boxes. Each check box handler writes its state into
' VAR_DisplayGraph_XY or VAR_DisplayLED through the shared Indice and asks frmDarcyCap_Home to
' redraw. Navigation.Flag_ActualiseFrames and Flag_Initialization make the handlers ignore changes
' while state is being pushed into the boxes.
Option Compare Text
Friend Class frmDarcyCap_GraphTable_Selection

    ''' <summary>
    ''' Filled in Load from the designer controls whose names contain "_Check_Graph_"; the element
    ''' index is the one GetIndex returns for a clicked box.
    ''' </summary>
    Public Check_Graph() As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Indexes 0 and 1 come from the designer; Load_Controls_DAQ grows the array to 2N+2, where N
    ''' is DAQ.Total_NumberChannels: 1..N are display boxes, N+1..2N are record boxes, 2N+1 is the
    ''' control panel display box and 2N+2 is the control panel record box.
    ''' </summary>
    Public checkChannel() As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Index i is the LED box of channel i. Index 1 comes from the designer, and 2..N are created
    ''' in Load_Controls_DAQ.
    ''' </summary>
    Public checkChannel_LED() As System.Windows.Forms.CheckBox
    Public cmdAffichage_Save() As System.Windows.Forms.Button


    '-------------------------------------------------------------------------------------------
    ' KEY PREVIEW
    '     - used here to set Flag_Ctrl & Flag_Shift (see M_Main.ShowForms)
    '-------------------------------------------------------------------------------------------
    Private Sub frmDarcyCap_GraphTable_Selection_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 moves the Shift, Control and Alt bits of KeyData down to 1,
        ' 2 and 4.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        ' The mask keeps only those three modifier bits, so Ctrl+Shift gives 3.
        Navigation.Flag_KeyShift = Shift And 7
    End Sub
    Private Sub frmDarcyCap_GraphTable_Selection_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Both flags are cleared on any key release, so a held modifier is forgotten as soon as
        ' any key comes up.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
    '-------------------------------------------------------------------------------------------
    ' LOAD
    '     - init vars
    '     - position form
    '     - mark form as loaded (Feuille_Visible)
    '-------------------------------------------------------------------------------------------
    Private Sub frmDarcyCap_GraphTable_Selection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Ctrl As System.Windows.Forms.Control
        Dim Ctrl_Frame As System.Windows.Forms.Control
        Dim Ctrl_GBox As System.Windows.Forms.Control

        Dim Tbl() As Object

        'KEY PREVIEW : used to set Flag_Ctrl & Flag_Shift (see m_Main.ShowForms)
        KeyPreview = True

        ' INIT Control Arrays
        Tbl = InitArray(Me, "_Check_Graph_", Nothing)
        ' The array is sized to the UBound of the InitArray result, and Array.Copy then casts each
        ' element to the typed control array.
        ReDim Check_Graph(UBound(Tbl))
        Array.Copy(Tbl, Check_Graph, Check_Graph.Length)

        Tbl = InitArray(Me, "_checkChannel_", Nothing)
        ReDim checkChannel(UBound(Tbl))
        Array.Copy(Tbl, checkChannel, checkChannel.Length)

        Tbl = InitArray(Me, "_checkChannel_LED_", Nothing)
        ReDim checkChannel_LED(UBound(Tbl))
        Array.Copy(Tbl, checkChannel_LED, checkChannel_LED.Length)

        Tbl = InitArray(Me, "_cmdAffichage_Save_", Nothing)
        ReDim cmdAffichage_Save(UBound(Tbl))
        Array.Copy(Tbl, cmdAffichage_Save, cmdAffichage_Save.Length)

        ' POSITION form
        Me.Left = System.Math.Round(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_Graphtable_SelectLeft", CStr(714))))
        Me.Top = System.Math.Round(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_Graphtable_SelectTop", CStr(0))))
        ' A saved position that would put the form outside the main area is replaced. For example,
        ' with Main_Width 700 and a saved Left of 714, 714+66 > 700 gives Left = 66.
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66

        ' BACKCOLOR
        BackColor = Color_Graph_XY

        ' Buttons keep their own colour. Other controls, and check boxes or group boxes up to two
        ' group-box levels deep, take Color_Graph_XY. Boxes created later by Load_Controls_DAQ are
        ' not in this walk.
        For Each Ctrl In Controls
            If TypeOf Ctrl Is System.Windows.Forms.Button Then
            Else
                Ctrl.BackColor = Color_Graph_XY
                If TypeOf Ctrl Is System.Windows.Forms.GroupBox Then
                    Ctrl.BackColor = Color_Graph_XY

                    For Each Ctrl_Frame In Ctrl.Controls
                        If TypeOf Ctrl_Frame Is System.Windows.Forms.CheckBox Then Ctrl_Frame.BackColor = Color_Graph_XY

                        If TypeOf Ctrl_Frame Is System.Windows.Forms.GroupBox Then
                            Ctrl_Frame.BackColor = Color_Graph_XY
                            For Each Ctrl_GBox In Ctrl_Frame.Controls
                                If TypeOf Ctrl_GBox Is System.Windows.Forms.CheckBox Then Ctrl_GBox.BackColor = Color_Graph_XY
                            Next
                        End If

                    Next
                End If
            End If
        Next Ctrl
        UpdateFrameFont(Me)
        ' display VALUES of controls
        Load_Controls_DAQ()

        ' Slot 105 marks this form as open and focused. FormClosed clears the same slot, and
        ' cmdAffichage_Save_Click skips the tag 105 among the excluded tags.
        Navigation.Feuille_Visible(105) = True
        Navigation.Feuille_Focus = 105

    End Sub

    ''' <summary>
    ''' The position is written only in the Normal window state, so a minimized or maximized size is
    ''' never saved as the next start position.
    ''' </summary>
    Private Sub frmDarcyCap_GraphTable_Selection_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' SAVE the position of the form 
        If Not (Me.WindowState = System.Windows.Forms.FormWindowState.Minimized) And Not (Me.WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_Graphtable_SelectLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_Graphtable_SelectTop", CStr(Me.Top))
        End If

        Navigation.Feuille_Visible(105) = False
    End Sub

    ''' <summary>
    ''' This handler is attached to Click, which programmatic changes to Checked do not raise. The
    ''' value is read from CheckState after the click has toggled it.
    ''' </summary>
    Private Sub check_Graph_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Check_Graph_9.Click, _Check_Graph_2.Click, _Check_Graph_12.Click, _Check_Graph_10.Click, _Check_Graph_8.Click, _Check_Graph_3.Click, _Check_Graph_1.Click
        Dim Index As Short

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Index = GetIndex(eventSender)
        Indice = Index
        ' Negating CheckState turns Checked (1) into -1, which is VB True, and Unchecked (0) into
        ' False.
        VAR_DisplayGraph_XY(Indice).Visible = -Check_Graph(Index).CheckState

        Affiche_Graph_XY()
    End Sub
    ''' <summary>
    ''' The designer box raises this handler through Click, and the boxes created in
    ''' Load_Controls_DAQ raise it through CheckStateChanged. For the created boxes, the
    ''' Flag_ActualiseFrames guard is therefore what stops Actualise_Frames' own assignments from
    ''' feeding back into the display state.
    ''' </summary>
    Private Sub CheckChannel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkChannel_1.Click
        Dim i As Short

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        i = 0
        ' The sender's position is found by reference, because the created boxes have no index
        ' that GetIndex could read.
        Do While i < checkChannel.Length And checkChannel(i) IsNot eventSender
            i = i + 1
        Loop

        ' This maps the box position to a display-state index. For example, with N=3, i=5 falls in
        ' the record range and gives Channel(2).I_Data_Record, i=7 gives DAQ.iDisplay_CP and i=8
        ' gives DAQ.iRecord_CP.
        Select Case i
            Case Is <= DAQ.Total_NumberChannels
                Indice = Channel(i).I_Data_Display
            Case Is <= 2 * DAQ.Total_NumberChannels
                Indice = Channel(i - DAQ.Total_NumberChannels).I_Data_Record
            Case 2 * DAQ.Total_NumberChannels + 1
                Indice = DAQ.iDisplay_CP
            Case 2 * DAQ.Total_NumberChannels + 2
                Indice = DAQ.iRecord_CP
        End Select

        VAR_DisplayGraph_XY(Indice).Visible = -checkChannel(i).CheckState

        Affiche_Graph_XY()
    End Sub
    ''' <summary>
    ''' This works like CheckChannel_CheckStateChanged, but the box position is used directly as the
    ''' VAR_DisplayLED index.
    ''' </summary>
    Private Sub checkchannel_LED_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkChannel_LED_1.Click
        Dim Index As Short

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Index = 0
        Do While Index < checkChannel_LED.Length And checkChannel_LED(Index) IsNot eventSender
            Index = Index + 1
        Loop

        Indice = Index
        VAR_DisplayLED(Indice).Visible = -checkChannel_LED(Index).CheckState
        Navigation.Modif = True

        ' LED changes go through DarcyCap_Moteur rather than the XY graph relaunch in
        ' Affiche_Graph_XY.
        frmDarcyCap_Home.DarcyCap_Moteur()

    End Sub
    ''' <summary>
    ''' Button 0, 1 or 2 chooses whether the snapshot of open windows goes into the DAQ_, INT_ or
    ''' OFF_ arrays of DAQ.
    ''' </summary>
    Private Sub cmdAffichage_Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdAffichage_Save_2.Click, _cmdAffichage_Save_0.Click, _cmdAffichage_Save_1.Click
        Dim Frame As System.Windows.Forms.Form
        Dim Index As Short
        Dim Tag_frm As Object
        Dim indice_Count() As Integer
        Dim indice_Form_Graph() As Integer
        Dim indice_Form_LED() As Integer
        Dim indice_Form() As Integer

        Index = GetIndex(eventSender)
        ' Any statement that raises an error is skipped. For example, a non-numeric Tag makes CInt
        ' fail, so that slot keeps 0 while the counter still advances.
        On Error Resume Next
        ReDim indice_Count(2)
        ' Each list starts with one element. With no matching forms, the stored array still holds
        ' a single 0.
        ReDim indice_Form_Graph(0)
        ReDim indice_Form_LED(0)
        ReDim indice_Form(0)

        For Each Frame In System.Windows.Forms.Application.OpenForms
            Tag_frm = Frame.Tag
            ' Tags are compared as strings, under Option Compare Text.
            Select Case Tag_frm
                Case CStr(38)
                    ReDim Preserve indice_Form_Graph(indice_Count(0))
                    Dim XY As frmGEN_Graph_XY
                    XY = Frame
                    indice_Form_Graph(indice_Count(0)) = XY.frmIndex
                    indice_Count(0) = indice_Count(0) + 1
                Case CStr(66)
                    ReDim Preserve indice_Form_LED(indice_Count(1))
                    Dim frmLED As frmGEN_LED
                    frmLED = Frame
                    indice_Form_LED(indice_Count(1)) = frmLED.frmIndex
                    indice_Count(1) = indice_Count(1) + 1
                    'Maximized forms
                Case CStr(105), CStr(106), CStr(107), CStr(108), CStr(109), CStr(61)
                ' Every other open form is recorded by its numeric Tag. indice_Count(2) counts
                ' these, while (0) counts XY graph forms and (1) counts LED forms.
                Case Else
                    ReDim Preserve indice_Form(indice_Count(2))
                    indice_Form(indice_Count(2)) = CInt(Frame.Tag)
                    indice_Count(2) = indice_Count(2) + 1
            End Select
        Next Frame

        ' Each destination is resized to its source's UBound and then overwritten whole, so an
        ' earlier snapshot for the same button is replaced rather than merged.
        Select Case Index
            Case 0
                ReDim DAQ.DAQ_indice_Graph(UBound(indice_Form_Graph))
                Array.Copy(indice_Form_Graph, DAQ.DAQ_indice_Graph, indice_Form_Graph.Length)
                ReDim DAQ.DAQ_indice_LED(UBound(indice_Form_LED))
                Array.Copy(indice_Form_LED, DAQ.DAQ_indice_LED, indice_Form_LED.Length)
                ReDim DAQ.DAQ_indice_Forms(UBound(indice_Form))
                Array.Copy(indice_Form, DAQ.DAQ_indice_Forms, indice_Form.Length)
            Case 1
                ReDim DAQ.INT_indice_Graph(UBound(indice_Form_Graph))
                Array.Copy(indice_Form_Graph, DAQ.INT_indice_Graph, indice_Form_Graph.Length)
                ReDim DAQ.INT_indice_LED(UBound(indice_Form_LED))
                Array.Copy(indice_Form_LED, DAQ.INT_indice_LED, indice_Form_LED.Length)
                ReDim DAQ.INT_indice_Forms(UBound(indice_Form))
                Array.Copy(indice_Form, DAQ.INT_indice_Forms, indice_Form.Length)
            Case 2
                ReDim DAQ.OFF_indice_Graph(UBound(indice_Form_Graph))
                Array.Copy(indice_Form_Graph, DAQ.OFF_indice_Graph, indice_Form_Graph.Length)
                ReDim DAQ.OFF_indice_LED(UBound(indice_Form_LED))
                Array.Copy(indice_Form_LED, DAQ.OFF_indice_LED, indice_Form_LED.Length)
                ReDim DAQ.OFF_indice_Forms(UBound(indice_Form))
                Array.Copy(indice_Form, DAQ.OFF_indice_Forms, indice_Form.Length)
        End Select
    End Sub

    Public Sub Actualise_Format()


    End Sub

    ''' <summary>
    ''' This needs Load_Controls_DAQ to have run first, because it indexes up to 2N+2 in
    ''' checkChannel and up to N in checkChannel_LED.
    ''' </summary>
    Public Sub Actualise_Frames()
        Dim i As Short
        Dim Channel_Activ As Short

        ' Setting Checked below raises CheckStateChanged on the created boxes. The flag makes
        ' those handlers return, so no redraw is triggered.
        Navigation.Flag_ActualiseFrames = True

        Channel_Activ = 0

        For i = 1 To DAQ.Total_NumberChannels
            With Channel(i)
                checkChannel(i).Text = .Name
                checkChannel(i).Checked = VAR_DisplayGraph_XY(.I_Data_Display).Visible
                checkChannel(i).Enabled = .Actif
                checkChannel(i + DAQ.Total_NumberChannels).Checked = VAR_DisplayGraph_XY(.I_Data_Record).Visible
                checkChannel(i + DAQ.Total_NumberChannels).Enabled = .Actif
                checkChannel_LED(i).Checked = VAR_DisplayLED(i).Visible
                checkChannel_LED(i).Enabled = .Actif
                ' CInt(True) is -1, so the sum counts active channels as a negative number. For
                ' example, two active channels give -2. Only the comparison with zero uses it.
                Channel_Activ = Channel_Activ + CInt(.Actif)
            End With
        Next i

        ' The two control panel boxes are enabled only when at least one channel is active.
        With checkChannel(2 * DAQ.Total_NumberChannels + 1)
            .Checked = VAR_DisplayGraph_XY(DAQ.iDisplay_CP).Visible
            .Enabled = Not (Channel_Activ = 0)
            If .Enabled = False Then ToolTip1.SetToolTip(checkChannel(2 * DAQ.Total_NumberChannels + 1), "no active channel")
        End With

        With checkChannel(2 * DAQ.Total_NumberChannels + 2)
            .Checked = VAR_DisplayGraph_XY(DAQ.iRecord_CP).Visible
            .Enabled = Not (Channel_Activ = 0)
            If .Enabled = False Then ToolTip1.SetToolTip(checkChannel(2 * DAQ.Total_NumberChannels + 2), "no active channel")
        End With

        ' The flag is cleared only at the end, after every box has been updated.
        Navigation.Flag_ActualiseFrames = False
    End Sub

    ''' <summary>
    ''' This marks the settings as modified, relaunches the XY graph, and then calls Activate so
    ''' this panel keeps focus after the graph window is redrawn.
    ''' </summary>
    Private Sub Affiche_Graph_XY()

        Navigation.Modif = True

        frmDarcyCap_Home.DarcyCap_Lance_Graph_XY()

        'Active the control panel
        Activate()

    End Sub
    ''' <summary>
    ''' Layout uses the designer box checkChannel(1) as a template. LTop advances one row (height +
    ''' 3) after each box, and some cases reset it to start a new column.
    ''' </summary>
    Private Sub Load_Controls_DAQ()

        Dim i As Short
        Dim LLeft As Single
        Dim LHeight As Single
        Dim LTop As Single
        Dim LWidth As Single

        With checkChannel(1)
            LWidth = .Width
            LHeight = .Height
            LLeft = .Left
            LTop = .Top + LHeight + 3
        End With

        ' Preserve keeps the designer boxes at indexes 0 and 1, and the loop below creates the
        ' rest.
        ReDim Preserve checkChannel(2 * DAQ.Total_NumberChannels + 2)

        For i = 2 To 2 * DAQ.Total_NumberChannels + 2

            ' creates a new check box control's instance
            checkChannel(i) = New System.Windows.Forms.CheckBox
            '' add the corresponding event handler
            AddHandler checkChannel(i).CheckStateChanged, AddressOf CheckChannel_CheckStateChanged

            ' shows the control on the screen
            FrameData_Acquisition.Controls.Add(checkChannel(i))

            ' set some properties
            With checkChannel(i)
                Select Case i
                    Case Is <= DAQ.Total_NumberChannels
                        ' Display boxes are labelled by letter: Chr(64+i) gives "channel B" for
                        ' i=2.
                        .Text = "channel " & Chr(64 + i)
                        LWidth = checkChannel(1).Width
                        .CheckAlign = System.Drawing.ContentAlignment.MiddleRight
                    ' The first record box starts a second column at the top row, centred under
                    ' lblRecordColonne. For example, label Left 200 and Width 60 give 200 + 30 -
                    ' 6.5 = 223.5.
                    Case DAQ.Total_NumberChannels + 1
                        .Text = ""
                        LWidth = 13
                        LTop = checkChannel(1 * 1).Top
                        LLeft = lblRecordColonne.Left + 0.5 * lblRecordColonne.Width - 0.5 * LWidth
                    Case Is < 2 * DAQ.Total_NumberChannels + 1
                        .Text = ""
                        LWidth = 13
                    ' The control panel display box goes one row below display box N. That box
                    ' already exists, because it was created earlier in this loop.
                    Case 2 * DAQ.Total_NumberChannels + 1
                        .Text = "control panel"
                        LWidth = checkChannel(DAQ.Total_NumberChannels).Width
                        LTop = checkChannel(DAQ.Total_NumberChannels).Top + LHeight + 3
                        LLeft = checkChannel(DAQ.Total_NumberChannels).Left
                        .CheckAlign = System.Drawing.ContentAlignment.MiddleRight
                    Case 2 * DAQ.Total_NumberChannels + 2
                        .Text = ""
                        LWidth = 13
                        LTop = checkChannel(2 * DAQ.Total_NumberChannels).Top + LHeight + 3
                        LLeft = checkChannel(2 * DAQ.Total_NumberChannels).Left
                End Select
                .Visible = True
                .SetBounds(LLeft, LTop, LWidth, LHeight)
            End With

            If i <= DAQ.Total_NumberChannels Then
                ' LED boxes grow one per display row and share that row's LTop, aligned to the
                ' left of the designer LED box.
                ReDim Preserve checkChannel_LED(i)
                checkChannel_LED(i) = New System.Windows.Forms.CheckBox
                AddHandler checkChannel_LED(i).CheckStateChanged, AddressOf checkchannel_LED_CheckStateChanged
                FrameData_Acquisition.Controls.Add(checkChannel_LED(i))
                With checkChannel_LED(i)
                    .Text = ""
                    .Visible = True
                    LWidth = 13
                    .SetBounds(.Left, LTop, LWidth, .Height)
                    .SetBounds(checkChannel_LED(1).Left, LTop, LWidth, .Height)
                End With

            End If
            ' LTop advances after every box, including the ones whose case just reset it.
            LTop = LHeight + LTop + 3

        Next

        With checkChannel(2 * DAQ.Total_NumberChannels + 1)
            ' Frame heights cascade from the control panel box down to the form.
            ' FrameSave_Windows_State is moved below the data frame, the home frame is sized to
            ' contain it, and the form gets fixed margins of 42 vertically and 24 horizontally.
            FrameData_Acquisition.Height = .Top + .Height + 6
        End With


        FrameSave_Windows_State.Top = FrameData_Acquisition.Top + FrameData_Acquisition.Height + 6

        FrameDarcyCap_Home.Height = FrameSave_Windows_State.Top + FrameSave_Windows_State.Height + 6

        Me.Height = FrameDarcyCap_Home.Top + FrameDarcyCap_Home.Height + 42
        Me.Width = FrameDarcyCap_Home.Width + 24

    End Sub

End Class
