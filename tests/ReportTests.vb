' Tests the report HTML that the energy form's private GetHtmlText builds, and the preview form's
' print button. NewForm gives a form with a chosen city and a total whose text holds a '<', so the
' report's HTML escaping can be checked. GetHtmlText is reached by reflection with a two-item
' argument array, and args(0) is read back afterwards as its error text. Each test first calls
' StartGlobals for fresh settings.
Imports Aldenor.IO

Public Class ReportTests

    Private Shared Function NewForm() As frmPivEnergyModelingTool
        Dim frm As New frmPivEnergyModelingTool
        frm.Initialize(0)
        frm.cbxCity.SelectedItem = "Miami, FL"
        ' The '<' must come out as "&lt;" in the report cell, as the first test asserts.
        frm.txtTotalKwh.Text = "1<2"
        Return frm
    End Function

    <Fact>
    Public Sub ReportFillsTheTemplate()
        Dim g As DalvirixGlobals = StartGlobals()
        g.CustomerInformationField("CustomerCompany") = "Acme&Co"
        Dim frm As frmPivEnergyModelingTool = NewForm()
        ' Reflection copies ByRef results back into this array, which is why args(0) is read after
        ' the call.
        Dim args() As Object = {String.Empty, False}
        Dim strHtml As String = CStr(CallPrivate(frm, "GetHtmlText", args))

        Assert.Equal(String.Empty, CStr(args(0)))
        Assert.Contains(".scheduledata {font-family:Sans-Serif; font-size:16}", strHtml)
        Assert.Contains("background-image: url('" & g.ApplicationPath(True) & "Resources/Watermark.jpg');", strHtml)
        Assert.DoesNotContain("{Body}", strHtml)
        Assert.Contains("<table class=""scheduledata""", strHtml)
        Assert.Contains("Acme&amp;Co", strHtml)
        Assert.Contains("<td>Miami, FL</td>", strHtml)
        Assert.Contains("<td>1&lt;2</td>", strHtml)
    End Sub

    <Fact>
    Public Sub ReportWithoutTemplateGivesTheError()
        StartGlobals()
        Dim frm As frmPivEnergyModelingTool = NewForm()
        ' The application path now points at a new, empty temporary folder, so no template is
        ' found: the HTML comes back empty and the error goes to args(0).
        SwFile.ApplicationPathSet(Path.Combine(Path.GetTempPath(), "dalvirix-tests", Guid.NewGuid().ToString("N")))
        Dim args() As Object = {String.Empty, False}
        Dim strHtml As String = CStr(CallPrivate(frm, "GetHtmlText", args))

        Assert.Equal(String.Empty, strHtml)
        Assert.StartsWith("Unable to load report template: ", CStr(args(0)))
    End Sub

    <Fact>
    Public Sub PrintWithoutThePageSetupKeyCreatesIt()
        StartGlobals()
        Const PAGE_SETUP As String = "Software\Microsoft\Internet Explorer\PageSetup"
        ' The False argument means no error is raised if the key is already missing, so the test
        ' always starts without it.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(PAGE_SETUP, False)
        ' The batch file that sets Print_Background can't run here; its error is closed.
        Using frm As New frmReportPreview, answer As New ModalAnswer(Sub(f) f.Close())
            ' ModalAnswer closes any window the click opens, so the call can return.
            CallPrivate(frm, "btnPrint_Click", Nothing, EventArgs.Empty)
        End Using
        Assert.NotNull(Microsoft.Win32.Registry.CurrentUser.OpenSubKey(PAGE_SETUP))
    End Sub
End Class
