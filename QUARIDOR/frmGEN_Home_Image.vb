''' <summary>
''' Constructing an instance runs InitializeComponent, and the class adds no behavior of its own.
''' </summary>
Public Class frmGEN_Home_Image

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
