''' <summary>
''' Valve of the ATAP and LabCon rig panels: a ring of ContourWidth with a bar of LineWidth, the bar along the
''' line when open and across it when closed. A click turns the valve and raises VanneClicked.
''' </summary>
Public Class Vanne
    Inherits System.Windows.Forms.UserControl

    Public Event VanneClicked(ByVal sender As Object, ByVal e As EventArgs)

    Private mClosed As Boolean
    Private mContourWidth As Integer = 1
    Private mLineWidth As Integer = 5

    Public Sub New()
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        Me.Size = New Size(27, 27)
    End Sub

    Public Property Closed() As Boolean
        Get
            Return mClosed
        End Get
        Set(ByVal Value As Boolean)
            mClosed = Value : Invalidate()
        End Set
    End Property

    Public Property ContourWidth() As Integer
        Get
            Return mContourWidth
        End Get
        Set(ByVal Value As Integer)
            mContourWidth = Value : Invalidate()
        End Set
    End Property

    Public Property LineWidth() As Integer
        Get
            Return mLineWidth
        End Get
        Set(ByVal Value As Integer)
            mLineWidth = Value : Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        Closed = Not Closed
        RaiseEvent VanneClicked(Me, e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Dim c As Integer = Math.Max(1, mContourWidth)
        Dim r As New Rectangle(c \ 2, c \ 2, Width - c - 1, Height - c - 1)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Using b As New SolidBrush(If(mClosed, Color.Red, Color.Lime))
            g.FillEllipse(b, r)
        End Using
        Using p As New Pen(Color.Black, c)
            g.DrawEllipse(p, r)
        End Using
        Using p As New Pen(Color.Black, Math.Max(1, mLineWidth))
            If mClosed Then
                g.DrawLine(p, Width \ 2, r.Top, Width \ 2, r.Bottom)
            Else
                g.DrawLine(p, r.Left, Height \ 2, r.Right, Height \ 2)
            End If
        End Using
    End Sub
End Class
