' Stand-in for Steema.TeeChart.ChartListBox, written from QUARIDOR's calls: a list box showing the
' titles of the series of a chart (or of one series group); the code maps SelectedIndex to its series.
Imports Steema.TeeChart.Styles

Namespace Steema.TeeChart

    Public Class ChartListBox
        Inherits ListBox
        Private _chart As TChart, _group As SeriesGroup
        Public Property ShowActiveCheck As Boolean
        Public Property ShowSeriesIcon As Boolean
        Public Property MultiSelect As Boolean
        Public Property OtherItems As ListBox
        Public Sub New()
        End Sub
        Public Sub New(container As ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property Chart As TChart
            Get
                Return _chart
            End Get
            Set(v As TChart)
                _chart = v : FillList()
            End Set
        End Property
        Public Property SeriesGroup As SeriesGroup
            Get
                Return _group
            End Get
            Set(v As SeriesGroup)
                _group = v : FillList()
            End Set
        End Property
        ''' <summary>The series listed, in their order.</summary>
        Public ReadOnly Property Series As List(Of Series)
            Get
                If _group IsNot Nothing Then Return _group.Series
                If _chart Is Nothing Then Return New List(Of Series)
                Return _chart.Series.Cast(Of Series)().ToList()
            End Get
        End Property
        Public Sub HideEditor()
        End Sub
        Public Sub FillList()
            Dim sel = SelectedIndex
            BeginUpdate()
            Items.Clear()
            For Each s In Series : Items.Add(If(s.Title <> "", s.Title, CStr(s.Tag))) : Next
            EndUpdate()
            If sel < Items.Count Then SelectedIndex = sel
        End Sub
        Public Overrides Sub Refresh()
            FillList() : MyBase.Refresh()
        End Sub
        Public Overloads Sub Update()
            FillList() : MyBase.Update()
        End Sub
    End Class

End Namespace
