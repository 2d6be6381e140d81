' Stand-in for the maker's Aldenor.Windows.Forms.SwProgressBar: progress bar steps.
Namespace Aldenor.Windows.Forms

    Public Class SwProgressBar

        ''' <summary>
        ''' Adds increment to the value, stopping at Maximum, and repaints the bar at once so it
        ''' moves while the caller's loop holds the UI thread.
        ''' </summary>
        Public Shared Sub IncrementValue(ByVal bar As ProgressBar, ByVal increment As Integer)
            bar.Value = Math.Min(bar.Value + increment, bar.Maximum)
            bar.Refresh()
        End Sub

    End Class

End Namespace
