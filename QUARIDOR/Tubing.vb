''' <summary>
''' Tube of the ATAP and LabCon rig panels. FluidsNb says what flows in it: 0 nothing, 1 fluid 1, 2 fluid 2, above
''' 2 both (the panels add the fluid numbers of the paths that reach the tube). The tube rectangle follows the
''' control and is filled with FluidsColor_1 or FluidsColor_2, or with dashes of TireLength of both colours.
''' </summary>
Public Class Tubing
    Inherits System.Windows.Forms.UserControl

    Private mFluidsNb As Single
    Private mColor1 As Color = Color.Blue
    Private mColor2 As Color = Color.Red
    Private mTireLength As Double = 10
    Private mLocation As Point
    Private mSize As Point

    Public Property nbFluids_1 As Integer
    Public Property nbFluids_2 As Integer
    Public Property TubingHeight As Double
    Public Property TubingWidth As Double

    Public Sub New()
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
    End Sub

    Public Property FluidsNb() As Single
        Get
            Return mFluidsNb
        End Get
        Set(ByVal Value As Single)
            mFluidsNb = Value
            nbFluids_1 = If(Value = 1 Or Value > 2, 1, 0)
            nbFluids_2 = If(Value >= 2, 1, 0)
            Invalidate()
        End Set
    End Property

    Public Property FluidsColor_1() As Color
        Get
            Return mColor1
        End Get
        Set(ByVal Value As Color)
            mColor1 = Value : Invalidate()
        End Set
    End Property

    Public Property FluidsColor_2() As Color
        Get
            Return mColor2
        End Get
        Set(ByVal Value As Color)
            mColor2 = Value : Invalidate()
        End Set
    End Property

    Public Property TireLength() As Double
        Get
            Return mTireLength
        End Get
        Set(ByVal Value As Double)
            mTireLength = Value : Invalidate()
        End Set
    End Property

    Public Property RectangleShapeLocation() As Point
        Get
            Return mLocation
        End Get
        Set(ByVal Value As Point)
            mLocation = Value : Invalidate()
        End Set
    End Property

    Public Property RectangleShapeSize() As Point
        Get
            Return mSize
        End Get
        Set(ByVal Value As Point)
            mSize = Value : Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        mSize = New Point(Width, Height)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Dim r As New Rectangle(mLocation.X, mLocation.Y, mSize.X - 1, mSize.Y - 1)
        If r.Width < 1 Or r.Height < 1 Then Exit Sub
        Dim tire As Integer = Math.Max(1, CInt(mTireLength))
        Dim alongX As Boolean = r.Width >= r.Height
        Dim lengthAlong As Integer = If(alongX, r.Width, r.Height)
        Using b1 As New SolidBrush(mColor1), b2 As New SolidBrush(mColor2)
            If nbFluids_1 > 0 And nbFluids_2 > 0 Then
                For k As Integer = 0 To lengthAlong Step tire
                    Dim n As Integer = Math.Min(tire, lengthAlong - k)
                    Dim b As Brush = If((k \ tire) Mod 2 = 0, b1, b2)
                    If alongX Then g.FillRectangle(b, r.X + k, r.Y, n, r.Height) Else g.FillRectangle(b, r.X, r.Y + k, r.Width, n)
                Next
            ElseIf nbFluids_1 > 0 Then
                g.FillRectangle(b1, r)
            ElseIf nbFluids_2 > 0 Then
                g.FillRectangle(b2, r)
            Else
                g.FillRectangle(Brushes.White, r)
            End If
        End Using
        g.DrawRectangle(Pens.Black, r)
    End Sub
End Class
