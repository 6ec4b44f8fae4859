' Draws a small framed legend beside a chart axis, showing the line style and point marker of one
' series. The caller sets Serie, Axis and Parent, then calls DrawLegend, which puts the PictureBox
' on Parent and places it left of the axis near the chart's top margin. The Paint handler draws
' the frame, a line sample in the series colour and dash style, and a marker glyph picked from the
' pointer style and brush. Dispose takes the box off Parent and clears the references.
Imports Steema.TeeChart.Styles
Imports System.Drawing
Imports System.Windows.Forms

Public Class MultiAxesLegend
    Implements IDisposable

    ''' <summary>
    ''' WithEvents lets _legend_Paint attach through Handles.
    ''' </summary>
    Private WithEvents _legend As PictureBox

    Public Property Serie As Series = Nothing
    Public Property Axis As Steema.TeeChart.Axis
    Public Property Parent As Windows.Forms.Control

    Public ReadOnly Property Legend() As PictureBox
        Get
            Return _legend
        End Get
    End Property

    Public Sub New()
        _legend = New PictureBox
        ' The 35 by 25 box fits the line sample drawn from x 3 to 32 at y 12.
        _legend.Width = 35
        _legend.Height = 25
    End Sub

    Public Sub DrawLegend()
        ' Any statement that raises an error is skipped and the rest still run, for example the
        ' cast to frmGEN_Graph_XY when Parent is another control type.
        On Error Resume Next
        If Not Parent.Controls.Contains(_legend) Then
            Parent.Controls.Add(_legend)
        End If
        Dim i = Parent.Controls.GetChildIndex(_legend)
        ' Brought to the front so the box paints above the chart.
        Parent.Controls(i).BringToFront()
        ' The right edge sits 3 px left of the axis: Axis.Position 100 gives Left = 100 - 35 - 3 =
        ' 62.
        _legend.Left = Axis.Position - _legend.Width - 3
        ' Margin.Top is taken as a percentage of the parent height: 10 on a 400 px form gives 40 -
        ' 10 = 30.
        _legend.Top = (CType(Parent, frmGEN_Graph_XY).TChart.Margin.Top * Parent.Height) / 100 - 10
    End Sub

    Private Sub _legend_Paint(sender As Object, e As PaintEventArgs) Handles _legend.Paint
        Dim serieLine As Line
        Dim g As Graphics
        Dim charEmployedSize As Integer
        Dim myFont As Font
        Dim myFontFamily As FontFamily
        Dim InCodeChar As String
        Dim AddLeft As Integer
        Dim AddTop As Integer
        Dim AddWidth As Integer
        Dim AddHeight As Integer
        Dim MyRect As RectangleF
        Dim myBrushPoint As Brush
        Dim myPen As Pen

        Try
            ' For a series that is not a Line the cast throws and is swallowed, serieLine stays
            ' Nothing, and only the frame is drawn.
            serieLine = CType(Serie, Line)
        Catch ex As Exception

        End Try

        g = e.Graphics
        InCodeChar = ""
        AddLeft = 0
        AddTop = 0
        AddWidth = 0
        AddHeight = 0

        ' Glyphs are placed from an origin of 8,8, shifted by AddLeft and AddTop; AddWidth and
        ' AddHeight stay 0.
        MyRect = New RectangleF(8, 8, _legend.Width, _legend.Height)

        myPen = New Pen(Brushes.Black, 2)
        ' When the axis is hidden the box is hidden instead of painted.
        If Axis.Visible() = False Then
            _legend.Visible = False
            myPen.Dispose()
            Exit Sub
        Else
            g.DrawRectangle(myPen, New Rectangle(0, 0, _legend.Width, _legend.Height))
            myPen.Dispose()
            If IsNothing(serieLine) Then Exit Sub

            If serieLine.LinePen.Visible = True Then
                myPen = New Pen(Serie.Color, 2)
                myPen.DashStyle = serieLine.LinePen.Style
                g.DrawLine(myPen, New Point(3, 12), New Point(32, 12))
                myPen.Dispose()
            End If
            ' Reached only when Serie is a Line, so the cast to its CustomPoint base holds.
            If CType(Serie, CustomPoint).Pointer.Visible = True Then
                ' Default glyph size 15; each style below sets its own size and offsets so the
                ' glyph sits on the line sample at y 12.
                charEmployedSize = 15
                myFontFamily = FontFamily.GenericSansSerif
                Select Case CType(Serie, CustomPoint).Pointer.Style
                    Case PointerStyles.Rectangle
                        If CType(Serie, CustomPoint).Pointer.Brush.Visible = True Then
                            InCodeChar = Convert.ToChar(Convert.ToUInt32("25A0", 16)).ToString  ' carré plein 25A0
                            charEmployedSize = 8
                            AddLeft = 1
                            AddTop = -1
                        Else
                            InCodeChar = Convert.ToChar(Convert.ToUInt32("25A1", 16)).ToString  ' carré vide 25A1
                            AddTop = -10
                        End If

                    Case PointerStyles.Circle
                        If CType(Serie, CustomPoint).Pointer.Brush.Visible = True Then
                            InCodeChar = Convert.ToChar(Convert.ToUInt32("25CF", 16)).ToString  ' rond plein 25CF
                            AddLeft = -1
                            AddTop = -10
                        Else
                            InCodeChar = Convert.ToChar(Convert.ToUInt32("25CB", 16)).ToString  ' rond vide 25CB
                            charEmployedSize = 8
                            AddLeft = 1
                            AddTop = -1
                        End If

                    Case PointerStyles.Triangle
                        If CType(Serie, CustomPoint).Pointer.Brush.Visible = True Then
                            InCodeChar = Convert.ToChar(Convert.ToUInt32("25B2", 16)).ToString  ' triangle plein 25B2
                            charEmployedSize = 8
                            AddLeft = 1
                            AddTop = -1
                        Else
                            InCodeChar = Convert.ToChar(Convert.ToUInt32("25B3", 16)).ToString  ' triangle vide 25B3
                            charEmployedSize = 8
                            AddLeft = 1
                            AddTop = -2
                        End If
                    Case PointerStyles.DownTriangle
                        If CType(Serie, CustomPoint).Pointer.Brush.Visible = True Then
                            InCodeChar = Convert.ToChar(Convert.ToUInt32("25BC", 16)).ToString  ' triangle inversé plein 25BC
                            charEmployedSize = 8
                            AddLeft = 1
                            AddTop = -1
                        Else
                            InCodeChar = Convert.ToChar(Convert.ToUInt32("25BD", 16)).ToString  ' triangle inversé vide 25BD
                            charEmployedSize = 8
                            AddLeft = 1
                        End If

                    Case PointerStyles.Cross
                        InCodeChar = "+"
                        charEmployedSize = 18
                        AddLeft = -2
                        AddTop = -10

                    Case PointerStyles.DiagCross
                        InCodeChar = "x"
                        charEmployedSize = 16
                        AddTop = -11
                        AddLeft = -1

                    Case PointerStyles.Star
                        InCodeChar = "*"
                        charEmployedSize = 30
                        AddLeft = -6
                        AddTop = -11

                    ' Unlisted pointer styles draw "E" at size 15 with no offset.
                    Case Else
                        InCodeChar = "E"
                End Select

                myBrushPoint = New SolidBrush(CType(Serie, CustomPoint).Pointer.Color)
                myFont = New Font(myFontFamily, charEmployedSize, FontStyle.Bold)
                g.DrawString(InCodeChar, myFont, myBrushPoint, New RectangleF(MyRect.X + AddLeft, MyRect.Y + AddTop, MyRect.Width + AddWidth, MyRect.Height + AddHeight))
                myFont.Dispose()
                myBrushPoint.Dispose()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Set after the first Dispose so later calls do nothing.
    ''' </summary>
    Private _disposedValue As Boolean                        ' Pour détecter les appels redondants

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me._disposedValue Then
            If disposing Then
                ' The box is removed from the parent before being disposed, then the series, axis
                ' and form references are cleared.
                Me.Parent.Controls.Remove(Me._legend)
                Me._legend.Dispose()
                Me.Serie = Nothing
                Me.Axis = Nothing
                Me.Parent = Nothing
            End If
        End If
        ' Marked disposed whether or not disposing is True.
        Me._disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Ce code a été ajouté par Visual Basic pour la bonne implémentation du modèle Disposable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ne modifiez pas ce code. Insérez le code de nettoyage dans Dispose(disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
