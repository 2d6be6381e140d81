Public Class frmDisclaimer

    Public Sub Initialize()
        'use this for decoration/translations

    End Sub
End Class
