' Shows a report in a web browser control and opens its page setup, print preview and print
' dialogs. Before printing, the print button checks that the current user's Internet Explorer page
' setup prints backgrounds. When that setting is not already on, it imports the setting through a
' temporary batch file.
Imports Microsoft.Win32

Public Class frmReportPreview

  Private Project As DalvirixProject

  Private Sub btnPageSetup_Click(sender As Object, e As EventArgs) Handles btnPageSetup.Click
    WebBrowser1.ShowPageSetupDialog()
  End Sub

  Private Sub btnPrintPreview_Click(sender As Object, e As EventArgs) Handles btnPrintPreview.Click
    WebBrowser1.ShowPrintPreviewDialog()
  End Sub

  Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
    Dim reg As RegistryKey

    reg = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Internet Explorer\PageSetup")

    ' CStr of a missing value gives an empty string, so an absent setting also triggers the
    ' import.
    If CStr(reg.GetValue("Print_Background")) <> "yes" Then
      ' The batch writes a one-value .reg file to the temp folder, imports it silently with
      ' regedit, and deletes it.
      Dim batchText As String = "@ECHO OFF" & vbCrLf &
            "> %TEMP%.\PRINTBKGND.REG ECHO REGEDIT4" & vbCrLf &
            ">>%TEMP%.\PRINTBKGND.REG ECHO." & vbCrLf &
            ">>%TEMP%.\PRINTBKGND.REG ECHO [HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\PageSetup]" & vbCrLf &
            ">>%TEMP%.\PRINTBKGND.REG ECHO ""Print_Background""=""yes""" & vbCrLf &
            "START /WAIT REGEDIT /S %TEMP%.\PRINTBKGND.REG" & vbCrLf &
            "DEL %TEMP%.\PRINTBKGND.REG"
      Dim path As String = "C:\Print.bat"

      IO.SwFile.FileWriteAll(path, batchText)

      'Try Administrator deluxe
      Dim p As ProcessStartInfo = New ProcessStartInfo(path)
      p.Verb = "runas"
      p.UseShellExecute = False
      p.CreateNoWindow = True

      Try
        ' Waits for the import to end before the batch file is deleted. The setting is read again
        ' below, so if it has not changed the print dialog does not open.
        Process.Start(p).WaitForExit()
      Catch ex As Exception
        Windows.Forms.SwMessageBox.ShowError(ex.Message)
      End Try

      ' The batch file is deleted whether or not the import succeeded.
      IO.SwFile.FileDelete(path, False, "")
    End If

    If CStr(reg.GetValue("Print_Background")) = "yes" Then
      WebBrowser1.ShowPrintDialog()
    End If
    ' The key is closed after both branches because CreateSubKey opened it.
    reg.Close()

  End Sub

  Private Sub frmReportPreview_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
  End Sub

  Public Sub Initialize(prj As DalvirixProject)
    Project = prj
  End Sub

End Class
