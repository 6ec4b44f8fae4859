' A user control that sits in a frame and holds three curve checkboxes plus line and point
' toggles, and passes each user choice straight to handler methods on frmGEN_DisplayGraph_XY. The
' host uses NbCurve to choose which curve boxes are visible, and reads or sets their states
' through the indexed and toggle properties. A curve box change is turned into a call that carries
' the box index in a DisplayCurveClickEventArgs. The handlers and properties all index checkCurve,
' so UserControl_Initialize must fill that array before any of them runs.
Option Compare Text

''' <summary>
''' Option Compare Text makes the = string tests in this class case-insensitive, and that includes
''' the checkbox Name match in the curve handler.
''' </summary>
Friend Class CurvesDisplay
	'======================================================================
    ' 
    '   CURVES DISPLAY
    '
    '   >>Description:
    '   Library of routine to clear, display, customize user graph
    '
    '   MODULE       : CurvesDisplay
    '   FILENAME     : CurvesDisplay_VB6.ctl
    '   DATE         : Sep/2000
    '   DEPARTMENT   : Microelectronics
    '   PROJECT      : QUARIDOR
    '   LANGUAGE     : MS Visual Basic 6.3
    '
	'======================================================================
    
    ' PRIVATE VARIABLES
    Private m_lNbCurve As Integer
    ''' <summary>
    ''' This string is kept apart from the inherited Control.Tag, which the Tag property below
    ''' hides.
    ''' </summary>
    Private m_sTag As String
    
    ''' <summary>
    ''' Slots 0 to 2 hold _checkCurve_0 to _checkCurve_2, so a slot number is the curve index that
    ''' is passed to the form.
    ''' </summary>
    Public checkCurve() As System.Windows.Forms.CheckBox ' Caracterisation, Graph Location Checkbox
    
    ' *********************************************************************************
    ' *
    ' *      PUBLIC METHODS
    ' *
    ' *********************************************************************************
    
    ' *********************************************************************************
    ' *      select/unselect
    ' *********************************************************************************
    Private Sub checkCurve_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkCurve_0.CheckStateChanged, _checkCurve_2.CheckStateChanged, _checkCurve_1.CheckStateChanged
        ' Index starts at 0. If no array name matches the sender, the form is told about curve 0.
        Dim Index As Short ' specifie le numero de boutons sur lequel l'evenement CheckStateChanged est declenche
        Dim i As Integer
            
        Dim buttonSender As System.Windows.Forms.CheckBox = CType(eventSender, System.Windows.Forms.CheckBox)
        For i = 0 To UBound(checkCurve)
            ' The Name comparison works out which array slot raised the event, because .NET events
            ' have no built-in control-array index.
            If checkCurve(i).Name = buttonSender.Name Then ' Ces events ont ete concus comme un tableau de control. dans le vb.net, on doit le passer dans les arguments
                Index = CShort(i) ' On doit passer le numero du checkbox dans les arguments
            End If
        Next
        
        ' The form's handler is called directly rather than through an event, so it runs before
        ' this handler returns.
        frmGEN_DisplayGraph_XY.CurvesDisplay_DisplayCurveClick(Me, New DisplayCurveClickEventArgs(Index))

    End Sub
    
    ' *********************************************************************************
    ' *      check line
    ' *********************************************************************************
    Private Sub checkLine_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkLine.CheckStateChanged
        Dim i As Integer
        Dim iTest_line As Boolean = False
        
        ' This only acts when the box is being checked. Unchecking goes straight to the redraw
        ' call.
        If checkLine.Checked Then
            For i = 0 To UBound(checkCurve)
                ' Here the code looks for at least one curve that is both visible and checked. The
                ' first match is enough, so the loop exits.
                If (checkCurve(i).Visible) And (checkCurve(i).Checked) Then
                    iTest_line = True
                    Exit For
                End If
            Next

            ' some are visible but none are checked => check them all
            If Not iTest_line Then
                ' check visible ones
                For i = 0 To UBound(checkCurve)
                    If checkCurve(i).Visible Then
                        ' Visible is True inside this If, so the box gets checked. Setting Checked
                        ' raises CheckStateChanged, and the curve handler then calls the form once
                        ' for each box that changes.
                        checkCurve(i).Checked = checkCurve(i).Visible
                    End If
                Next
            End If
        End If

        ' Need to redraw that curve
        frmGEN_DisplayGraph_XY.CurvesDisplay_DisplayLineClick(Me, Nothing)
    End Sub
    
    ' *********************************************************************************
    ' *      check points
    ' *********************************************************************************
    Private Sub checkpoints_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPoints.CheckStateChanged
        Dim i As Integer
        Dim iTest_points As Boolean = False
        
        ' This follows the same rule as the line toggle. Turning points on while every visible
        ' curve is unchecked checks all the visible curves first.
        If checkPoints.Checked Then
            For i = 0 To UBound(checkCurve)
                If (checkCurve(i).Visible) And (checkCurve(i).Checked) Then
                    iTest_points = True
                    Exit For
                End If
            Next

            ' some are visible but none are checked => check them all
            If Not iTest_points Then
                ' check visible ones
                For i = 0 To UBound(checkCurve)
                    If checkCurve(i).Visible Then
                        checkCurve(i).Checked = checkCurve(i).Visible
                    End If
                Next
            End If
        End If
        
        ' ReDraw that curve
        frmGEN_DisplayGraph_XY.CurvesDisplay_DisplayPtsClick(Me, Nothing)
    End Sub
    
    ' *********************************************************************************
    ' *      caption
    ' *********************************************************************************
    Public Property Caption() As String
        Get
            ' The caption is the frame's text, not the control's own Text.
            Caption = FrameCurvesDisplay.Text
        End Get
        Set(ByVal Value As String)
            FrameCurvesDisplay.Text = Value
        End Set
    End Property
    
    ' *********************************************************************************
    ' *      diplay/hide trace
    ' *********************************************************************************
    Default Public Property DisplayCurve(ByVal Index As Short) As Short
        Get
            ' The CheckState enum is returned as a number: 0 for unchecked, 1 for checked, 2 for
            ' indeterminate. Because this is the Default property, a host can write ctl(i).
            DisplayCurve = CShort(checkCurve(Index).CheckState)
        End Get
        Set(ByVal Value As Short)
            ' Values 0 to 2 map back to CheckState. An index outside 0 to 2 fails on the array
            ' access.
            checkCurve(Index).CheckState = CType(CInt(Value), System.Windows.Forms.CheckState)
        End Set
    End Property
    
    ' *********************************************************************************
    ' *      diplay/hide lines between points of  cureve (no smooth filter)
    ' *********************************************************************************
    Public Property DisplayLine() As Integer
        Get
            ' The CheckState enum converts implicitly to Integer, using the same 0, 1 and 2
            ' mapping as DisplayCurve.
            DisplayLine = checkLine.CheckState
        End Get
        Set(ByVal Value As Integer)
            ' Setting a new state raises CheckStateChanged, which runs checkLine_CheckStateChanged
            ' and its redraw call.
            checkLine.CheckState = CType(Value, System.Windows.Forms.CheckState)
        End Set
    End Property
    
    ' *********************************************************************************
    ' *      hide/display points of  cureve (no smooth filter)
    ' *********************************************************************************
    Public Property DisplayPts() As Integer
        Get
            DisplayPts = checkPoints.CheckState
        End Get
        Set(ByVal Value As Integer)
            ' As with DisplayLine, a change made here runs the points handler.
            checkPoints.CheckState = CType(Value, System.Windows.Forms.CheckState)
        End Set
    End Property
    
    ' *********************************************************************************
    ' *      number of displayable curve
    ' *********************************************************************************
    Public Property NbCurve() As Integer
        Get
            NbCurve = m_lNbCurve
        End Get
        Set(ByVal Value As Integer)
            m_lNbCurve = Value
            ' For example, 1 shows only box 0, 2 shows boxes 1 and 2, and 3 shows all three. Zero
            ' or a negative value shows only box 0.
            checkCurve(0).Visible = Not (Value = 2)
            checkCurve(1).Visible = Value >= 2
            checkCurve(2).Visible = Value >= 2
        End Set
    End Property
    
    ' *********************************************************************************
    ' *      Tag
    ' *********************************************************************************
    Public Shadows Property Tag() As String
        Get
            ' The value is kept only in m_sTag, so code that reaches the base Control.Tag does not
            ' see it.
            Tag = m_sTag
        End Get
        Set(ByVal Value As String)
            m_sTag = Value
        End Set
    End Property
    
    ' *********************************************************************************
    ' *      click (else event does not work)
    ' *********************************************************************************
    Private Sub CurvesDisplay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Click
        m_lNbCurve = m_lNbCurve
    End Sub

    ' *********************************************************************************
    ' *      initialize
    ' *********************************************************************************
    Private Sub UserControl_Initialize()
        ' ReDim with an upper bound of 2 creates the three slots that UBound loops over in the
        ' handlers.
        ReDim checkCurve(2)
        checkCurve(0) = _checkCurve_0
        checkCurve(1) = _checkCurve_1
        checkCurve(2) = _checkCurve_2
    End Sub

    ' *********************************************************************************
    ' *      resize
    ' *********************************************************************************
    Private Sub CurvesDisplay_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        Dim ctrlObj As Object ' control contained might be

        With FrameCurvesDisplay
            ' The frame keeps its position and is sized to the control's width and height minus
            ' one pixel.
            .SetBounds(.Left, .Top, Me.Width - 1, Me.Height - 1)
        End With
        
        ' scroll contained control included
        For Each ctrlObj In Me.Controls
            If TypeOf ctrlObj Is CheckBox Then
                ' Each checkbox is centred vertically and moved 3 pixels down. For example, a
                ' height of 40 with a 17-pixel box gives 23/2+3 = 14.5, and the late-bound Integer
                ' assignment rounds this to 14.
                ctrlObj.Top = (Me.Height - ctrlObj.Height) / 2 + 3
            End If
        Next ctrlObj

    End Sub
    
    Private Sub FrameCurvesDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrameCurvesDisplay.Click
        ' A click on the frame is forwarded to the form with no event arguments.
        frmGEN_DisplayGraph_XY.CurvesDisplay_FrameClick(Me, Nothing)
    End Sub

    ''' <summary>
    ''' The ProgId attribute gives the class a COM ProgId.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("DisplayCurveClickEventArgs_NET.DisplayCurveClickEventArgs")> _
    Public NotInheritable Class DisplayCurveClickEventArgs
        Inherits System.EventArgs

        Public CurveIndex As Short

        ''' <summary>
        ''' Although CurveIndex is passed ByRef, it is only read and copied into the field, so the
        ''' caller's variable is left unchanged.
        ''' </summary>
        Public Sub New(ByRef CurveIndex As Short)
            Me.CurveIndex = CurveIndex
        End Sub
    End Class

End Class
