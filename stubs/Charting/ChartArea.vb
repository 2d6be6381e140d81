' Stand-in for System.Windows.Forms.DataVisualization.Charting.ChartArea and ChartAreaCollection: named areas, kept only as a list.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class ChartArea
        Public Property Name As String

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits Collections.ObjectModel.Collection(Of ChartArea)
    End Class

End Namespace
