' Stand-in for System.Windows.Forms.DataVisualization.Charting.DataPoint and DataPointCollection.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
        Public Property Color As Color
        ''' <summary>The series this point was added to.</summary>
        Friend Property Series As Series

        Public Sub New(ByVal xValue As Double, ByVal yValue As Double)
            Me.XValue = xValue
            Me.YValues = New Double() {yValue}
        End Sub

        ''' <summary>
        ''' Sets the Y value from any number (the program passes Decimal) and repaints the chart.
        ''' </summary>
        Public Sub SetValueY(ByVal yValue As Object)
            YValues = New Double() {Convert.ToDouble(yValue)}
            If Series IsNot Nothing AndAlso Series.Chart IsNot Nothing Then Series.Chart.Invalidate()
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits Collections.ObjectModel.Collection(Of DataPoint)

        Private ReadOnly owner As Series

        Friend Sub New(ByVal owner As Series)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
            item.Series = owner
            MyBase.InsertItem(index, item)
            If owner.Chart IsNot Nothing Then owner.Chart.Invalidate()
        End Sub
    End Class

End Namespace
