' Stand-in for System.Windows.Forms.DataVisualization.Charting.Series, SeriesCollection and SeriesChartType.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Pie
    End Enum

    Public Class Series
        Public Property Name As String
        ''' <summary>
        ''' Pie is the only member and so the default; the library has many, defaulting to Column.
        ''' </summary>
        Public Property ChartType As SeriesChartType
        Public ReadOnly Property Points As DataPointCollection
        ''' <summary>The chart this series was added to, repainted when a point changes.</summary>
        Friend Property Chart As Chart

        Public Sub New(ByVal name As String)
            Me.Name = name
            Points = New DataPointCollection(Me)
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits Collections.ObjectModel.Collection(Of Series)

        Private ReadOnly owner As Chart

        Friend Sub New(ByVal owner As Chart)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            item.Chart = owner
            MyBase.InsertItem(index, item)
            owner.Invalidate()
        End Sub
    End Class

End Namespace
