''' <summary>
''' Separator of the ATAP and LabCon rig panels: a vessel holding fluid 1 over the fraction FracFluid_1 (at the
''' bottom when vertical, at the left otherwise) and fluid 2 over the rest, with the interface drawn.
''' </summary>
Public Class Separateur
    Inherits System.Windows.Forms.UserControl

    Private mColor1 As Color
    Private mColor2 As Color
    Private mFrac As Double = 0.5
    Private mVertical As Boolean = True

    Public Sub New()
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
    End Sub

    Public Property fluidscolor_1() As Color
        Get
            Return mColor1
        End Get
        Set(ByVal Value As Color)
            mColor1 = Value : Invalidate()
        End Set
    End Property

    Public Property fluidscolor_2() As Color
        Get
            Return mColor2
        End Get
        Set(ByVal Value As Color)
            mColor2 = Value : Invalidate()
        End Set
    End Property

    Public Property FracFluid_1() As Double
        Get
            Return mFrac
        End Get
        Set(ByVal Value As Double)
            mFrac = Math.Max(0, Math.Min(1, Value)) : Invalidate()
        End Set
    End Property

    Public Property vertical() As Boolean
        Get
            Return mVertical
        End Get
        Set(ByVal Value As Boolean)
            mVertical = Value : Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
        Dim r1, r2 As Rectangle
        If mVertical Then
            Dim h1 As Integer = CInt(r.Height * mFrac)
            r1 = New Rectangle(r.X, r.Bottom - h1, r.Width, h1)
            r2 = New Rectangle(r.X, r.Y, r.Width, r.Height - h1)
        Else
            Dim w1 As Integer = CInt(r.Width * mFrac)
            r1 = New Rectangle(r.X, r.Y, w1, r.Height)
            r2 = New Rectangle(r.X + w1, r.Y, r.Width - w1, r.Height)
        End If
        Using b1 As New SolidBrush(mColor1), b2 As New SolidBrush(mColor2)
            g.FillRectangle(b1, r1)
            g.FillRectangle(b2, r2)
        End Using
        If mVertical Then g.DrawLine(Pens.Black, r.Left, r1.Top, r.Right, r1.Top) Else g.DrawLine(Pens.Black, r1.Right, r.Top, r1.Right, r.Bottom)
        g.DrawRectangle(Pens.Black, r)
    End Sub
End Class
