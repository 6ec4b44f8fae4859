Public Class Arrow

    ' This is for determining the location of line.
    Private Ratio1 As Double = 0  ' X coordinate of the left end of the arrow shaft
    Private Ratio2 As Double = 0.3  ' X coordinate of the left end of the head arrow
    Private Ratio3 As Double = 0.7  ' X coordinate of the right end of the head arrow
    Private Ratio4 As Double = 1  ' X coordinate of the right end of the arrow shaft
    Private Ratio5 As Double = 0.2  ' Y coordinate of the upper end of the head arrow
    Private Ratio6 As Double = 0.5  ' Y coordinate of the arrow shaft
    Private Ratio7 As Double = 0.8  ' Y coordinate of the lower end of the head arrow

    ' Cases with arrow head
    Public Property Head0() As Boolean 'Head 0 property : YES=True
        Get
            ' True only when both left-end strokes are visible.
            Return (LineShape4.Visible And LineShape5.Visible)
        End Get
        Set(ByVal Value As Boolean)
            LineShape4.Visible = Value
            LineShape5.Visible = Value
            ' The getters are read after both strokes are set, so the shaft shows while at least
            ' one head is shown, and hiding both heads hides the whole arrow.
            LineShape1.Visible = Head0 Or Head1
        End Set
    End Property

    Public Property Head1() As Boolean 'Head 1 property : YES=True
        Get
            Return (LineShape3.Visible And LineShape2.Visible)
        End Get
        Set(ByVal Value As Boolean)
            LineShape3.Visible = Value
            LineShape2.Visible = Value
            LineShape1.Visible = Head0 Or Head1
        End Set
    End Property

    Public Property Color() As System.Drawing.Color ' Arrow's Color Property
        Get
            ' Only the shaft colour is read; the setter keeps all five lines the same.
            Return LineShape1.BorderColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            LineShape1.BorderColor = Value
            LineShape2.BorderColor = Value
            LineShape3.BorderColor = Value
            LineShape4.BorderColor = Value
            LineShape5.BorderColor = Value
        End Set
    End Property

    Public Property HeadSize() As Boolean ' Size of head

    Public Property LineWidth() As Integer
        Get
            ' Only the shaft width is read; the setter keeps all five lines the same.
            Return LineShape1.BorderWidth
        End Get
        Set(ByVal Value As Integer)
            LineShape1.BorderWidth = Value
            LineShape2.BorderWidth = Value
            LineShape3.BorderWidth = Value
            LineShape4.BorderWidth = Value
            LineShape5.BorderWidth = Value
        End Set
    End Property

    Private Sub Arrow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Make the appearance invisible so that you can use the shape to the back.
        Me.BackColor = Color.Transparent
        Me.ForeColor = Color.Transparent

        ShapeContainer1.BackColor = Color.Transparent
        ShapeContainer1.ForeColor = Color.Transparent

        ' Each line is brought forward in turn, so all lines draw above RectangleShape1, which was
        ' added first.
        LineShape1.BringToFront()
        LineShape2.BringToFront()
        LineShape3.BringToFront()
        LineShape4.BringToFront()
        LineShape5.BringToFront()
    End Sub

    ''' <summary>
    ''' Lines scale with the control. At 200 by 100, the shaft is at y 50, the head ends are at x 60
    ''' and 140, and the strokes reach y 20 and 80.
    ''' </summary>
    Private Sub Arrow_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        LineShape1.X1 = Me.Width * Ratio1
        LineShape1.X2 = Me.Width * Ratio4
        LineShape1.Y1 = Me.Height * Ratio6
        LineShape1.Y2 = Me.Height * Ratio6
        ' LineShape2 and LineShape3 form the right-end head controlled by Head1.
        LineShape2.X1 = Me.Width * Ratio4
        LineShape2.X2 = Me.Width * Ratio3
        LineShape2.Y1 = Me.Height * Ratio6
        LineShape2.Y2 = Me.Height * Ratio5
        LineShape3.X1 = Me.Width * Ratio4
        LineShape3.X2 = Me.Width * Ratio3
        LineShape3.Y1 = Me.Height * Ratio6
        LineShape3.Y2 = Me.Height * Ratio7
        LineShape4.X1 = Me.Width * Ratio1
        LineShape4.X2 = Me.Width * Ratio2
        LineShape4.Y1 = Me.Height * Ratio6
        LineShape4.Y2 = Me.Height * Ratio5
        LineShape5.X1 = Me.Width * Ratio1
        LineShape5.X2 = Me.Width * Ratio2
        LineShape5.Y1 = Me.Height * Ratio6
        LineShape5.Y2 = Me.Height * Ratio7
    End Sub

End Class
