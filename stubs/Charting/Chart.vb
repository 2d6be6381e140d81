' Stand-in for System.Windows.Forms.DataVisualization.Charting.Chart (Mono's throws NotImplementedException): paints Series(0) as a pie.
Imports System.ComponentModel

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Series As SeriesCollection

        Public Sub New()
            Series = New SeriesCollection(Me)
            ResizeRedraw = True
            DoubleBuffered = True
        End Sub

        ''' <summary>
        ''' Repaints from the current point values.
        ''' </summary>
        Public Sub ResetAutoValues()
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Draws Series(0)'s points as pie slices in their colours, proportional to their first Y
        ''' values, starting at the top and going clockwise. Nothing is drawn when the total is 0.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Series.Count = 0 Then Return
            Dim points As DataPointCollection = Series(0).Points
            Dim total As Double = 0
            For Each point As DataPoint In points
                total += point.YValues(0)
            Next
            If total <= 0 Then Return

            Dim diameter As Integer = Math.Min(ClientSize.Width, ClientSize.Height) - 8
            If diameter <= 0 Then Return
            Dim bounds As New Rectangle((ClientSize.Width - diameter) \ 2, (ClientSize.Height - diameter) \ 2, diameter, diameter)
            Dim startAngle As Single = -90
            For Each point As DataPoint In points
                Dim sweepAngle As Single = CSng(360 * point.YValues(0) / total)
                Using brush As New SolidBrush(point.Color)
                    e.Graphics.FillPie(brush, bounds, startAngle, sweepAngle)
                End Using
                startAngle += sweepAngle
            Next
        End Sub
    End Class

End Namespace
