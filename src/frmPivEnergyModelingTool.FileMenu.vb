' Saves and restores the form's project inputs as one "PIV" section of an INI-style text file, and
' builds the HTML report text. Save writes each input control's displayed text plus the five
' entries of PercentsCooling and of PercentsHeating under fixed key names. Open reads the same
' keys back, using each control's current value as the default, and then redraws the pie charts.
' Any key renamed in Save must be renamed in Open too, or saved files stop restoring that value.
' GetHtmlText puts the output of GenerateHtmlReportPage into a template file only when the locale
' is Windows.
Imports Aldenor.IO
Imports Aldenor.Windows.Forms
Imports System.Text

Partial Public Class frmPivEnergyModelingTool
    Inherits System.Windows.Forms.Form

#Region "file menu"
    ''' <summary>
    ''' Returns False only when the save dialog gives back an empty name; otherwise it writes every
    ''' entry and returns True.
    ''' </summary>
    Private Function Save() As Boolean
        Dim strFileName As String = SwFile.GetFileSave(DalvirixGlobals.Current.CurrentSchedulesFolder(False), "PIV.txt", DalvirixTextTranslations.GetText("mnuFileOpen", ""), "(*.txt)|*.txt", ".*")
        Dim inifile As SwIniFile
        ' A cancelled dialog returns here before an SwIniFile is created, so no file is touched.
        If strFileName = String.Empty Then Return False

        inifile = New SwIniFile(strFileName)

        'Project Info
        inifile.WriteEntry("PIV", "City", cbxCity.Text)
        inifile.WriteEntry("PIV", "Building Type", cbxBuildingType.Text)
        inifile.WriteEntry("PIV", "ASHRAE Climate Zone", cbxZone.Text)
        ' Numeric controls are stored by their displayed Text, and Open reads them back with
        ' ReadInteger or ReadDouble.
        inifile.WriteEntry("PIV", "Cooling GPM", nudCoolingGPM.Text)
        inifile.WriteEntry("PIV", "Heating GPM", nudHeatingGPM.Text)
        inifile.WriteEntry("PIV", "Supply Air Setpoint Cooling", nudSasCooling.Text)
        inifile.WriteEntry("PIV", "Supply Air Setpoint Heating", nudSasHeating.Text)
        ' Only the variable option is stored, as "True" or "False"; Open sets the constant option
        ' to its opposite.
        inifile.WriteEntry("PIV", "Variable Outside Air", optVariableOA.Checked.ToString)
        inifile.WriteEntry("PIV", "Indoor Ambient Setpoint Cooling", nudIasCooling.Text)
        inifile.WriteEntry("PIV", "Indoor Ambient Setpoint Heating", nudIasHeating.Text)
        inifile.WriteEntry("PIV", "Design Delta T Cooling", nudDeltaTCooling.Text)
        inifile.WriteEntry("PIV", "Design Delta T Heating", nudDeltaTHeating.Text)
        inifile.WriteEntry("PIV", "Quantity of Chillers", nudQuantityOfChillers.Text)
        inifile.WriteEntry("PIV", "Type of Chillers", cbxTypeOfChillers.Text)
        inifile.WriteEntry("PIV", "Total Size of Chillers", nudTotalSizeOfChillers.Text)
        inifile.WriteEntry("PIV", "PDV Installation Cost", nudPdCost.Text)
        inifile.WriteEntry("PIV", "PIV Installation Cost", nudPiCost.Text)
        inifile.WriteEntry("PIV", "Utility Cost", nudUtility.Text)
        inifile.WriteEntry("PIV", "Inflation Rate", nudInflation.Text)
        inifile.WriteEntry("PIV", "Annual Electricity Consumption", nudAnnualKwh.Text)
        ' Array slots 0 to 4 map to outside air, skin, plug, people and lighting, in that order;
        ' Open reads them back with the same slot-to-key mapping.
        inifile.WriteEntry("PIV", "Percent Cooling Outside Air", PercentsCooling(0).ToString)
        inifile.WriteEntry("PIV", "Percent Cooling Skin", PercentsCooling(1).ToString)
        inifile.WriteEntry("PIV", "Percent Cooling Plug", PercentsCooling(2).ToString)
        inifile.WriteEntry("PIV", "Percent Cooling People", PercentsCooling(3).ToString)
        inifile.WriteEntry("PIV", "Percent Cooling Lighting", PercentsCooling(4).ToString)
        inifile.WriteEntry("PIV", "Percent Heating Outside Air", PercentsHeating(0).ToString)
        inifile.WriteEntry("PIV", "Percent Heating Skin", PercentsHeating(1).ToString)
        inifile.WriteEntry("PIV", "Percent Heating Plug", PercentsHeating(2).ToString)
        inifile.WriteEntry("PIV", "Percent Heating People", PercentsHeating(3).ToString)
        inifile.WriteEntry("PIV", "Percent Heating Lighting", PercentsHeating(4).ToString)
        Return True
    End Function

    ''' <summary>
    ''' Loads a file written by Save. Nothing on screen changes if the dialog returns an empty name.
    ''' </summary>
    Private Sub Open()
        Dim strError As String = String.Empty
        Dim strFileName As String = SwFile.GetFileOpen(DalvirixGlobals.Current.CurrentSchedulesFolder(False), "*.txt", DalvirixTextTranslations.GetText("mnuFileOpen", ""), "(*.txt)|*.txt", True)
        Dim inifile As SwIniFile
        If strFileName <> String.Empty Then

            inifile = New SwIniFile(strFileName)

            'Project Info
            cbxCity.Text = inifile.ReadEntry("PIV", "City", cbxCity.Text, False)
            cbxBuildingType.Text = inifile.ReadEntry("PIV", "Building Type", cbxBuildingType.Text, False)
            cbxZone.Text = inifile.ReadEntry("PIV", "ASHRAE Climate Zone", cbxZone.Text, False)
            ' The result is assigned to NumericUpDown.Value, which throws
            ' ArgumentOutOfRangeException when the number lies outside the control's Minimum and
            ' Maximum.
            nudCoolingGPM.Value = inifile.ReadInteger("PIV", "Cooling GPM", CInt(nudCoolingGPM.Value))
            nudHeatingGPM.Value = inifile.ReadInteger("PIV", "Heating GPM", CInt(nudHeatingGPM.Value))
            nudSasCooling.Value = inifile.ReadInteger("PIV", "Supply Air Setpoint Cooling", CInt(nudSasCooling.Value))
            nudSasHeating.Value = inifile.ReadInteger("PIV", "Supply Air Setpoint Heating", CInt(nudSasHeating.Value))
            optVariableOA.Checked = inifile.ReadBoolean("PIV", "Variable Outside Air", optVariableOA.Checked)
            ' Keeps the two option buttons consistent with the single stored flag.
            optConstantOA.Checked = Not optVariableOA.Checked
            nudIasCooling.Value = inifile.ReadInteger("PIV", "Indoor Ambient Setpoint Cooling", CInt(nudIasCooling.Value))
            nudIasHeating.Value = inifile.ReadInteger("PIV", "Indoor Ambient Setpoint Heating", CInt(nudIasHeating.Value))
            nudDeltaTCooling.Value = inifile.ReadInteger("PIV", "Design Delta T Cooling", CInt(nudDeltaTCooling.Value))
            nudDeltaTHeating.Value = inifile.ReadInteger("PIV", "Design Delta T Heating", CInt(nudDeltaTHeating.Value))
            nudQuantityOfChillers.Value = inifile.ReadInteger("PIV", "Quantity of Chillers", CInt(nudQuantityOfChillers.Value))
            cbxTypeOfChillers.Text = inifile.ReadEntry("PIV", "Type of Chillers", cbxTypeOfChillers.Text, False)
            nudTotalSizeOfChillers.Value = inifile.ReadInteger("PIV", "Total Size of Chillers", CInt(nudTotalSizeOfChillers.Value))
            nudPdCost.Value = inifile.ReadInteger("PIV", "PDV Installation Cost", CInt(nudPdCost.Value))
            nudPiCost.Value = inifile.ReadInteger("PIV", "PIV Installation Cost", CInt(nudPiCost.Value))
            ' Utility cost is the only control read as a Double, so its fractional part survives.
            ' The other numeric fields are read as integers.
            nudUtility.Value = CDec(inifile.ReadDouble("PIV", "Utility Cost", CDbl(nudUtility.Value)))
            nudInflation.Value = inifile.ReadInteger("PIV", "Inflation Rate", CInt(nudInflation.Value))
            nudAnnualKwh.Value = inifile.ReadInteger("PIV", "Annual Electricity Consumption", CInt(nudAnnualKwh.Value))
            ' Percentages go through Double and back to Decimal because the ini reader works in
            ' Double.
            PercentsCooling(0) = CDec(inifile.ReadDouble("PIV", "Percent Cooling Outside Air", CDbl(PercentsCooling(0))))
            PercentsCooling(1) = CDec(inifile.ReadDouble("PIV", "Percent Cooling Skin", CDbl(PercentsCooling(1))))
            PercentsCooling(2) = CDec(inifile.ReadDouble("PIV", "Percent Cooling Plug", CDbl(PercentsCooling(2))))
            PercentsCooling(3) = CDec(inifile.ReadDouble("PIV", "Percent Cooling People", CDbl(PercentsCooling(3))))
            PercentsCooling(4) = CDec(inifile.ReadDouble("PIV", "Percent Cooling Lighting", CDbl(PercentsCooling(4))))
            PercentsHeating(0) = CDec(inifile.ReadDouble("PIV", "Percent Heating Outside Air", CDbl(PercentsHeating(0))))
            PercentsHeating(1) = CDec(inifile.ReadDouble("PIV", "Percent Heating Skin", CDbl(PercentsHeating(1))))
            PercentsHeating(2) = CDec(inifile.ReadDouble("PIV", "Percent Heating Plug", CDbl(PercentsHeating(2))))
            PercentsHeating(3) = CDec(inifile.ReadDouble("PIV", "Percent Heating People", CDbl(PercentsHeating(3))))
            PercentsHeating(4) = CDec(inifile.ReadDouble("PIV", "Percent Heating Lighting", CDbl(PercentsHeating(4))))

            'refresh screen
            UpdatePieCharts()

            ' "Custom Data" depends on weather data imported into dtWeatherData. If none is
            ' loaded, the city selection is cleared and the user is warned.
            If cbxCity.Text = "Custom Data" AndAlso dtWeatherData Is Nothing Then
                cbxCity.SelectedIndex = -1
                SwMessageBox.ShowWarning("Custom weather data also needs to be imported for calculations to be correct." & vbCrLf & "Otherwise, use a different city.")
            End If
        End If

        SwMessageBox.ShowError(strError)
    End Sub

#End Region

    ''' <summary>
    ''' strError is passed by reference so that errors from GenerateHtmlReportPage and from reading
    ''' the template reach the caller. An empty return value means the template could not be loaded.
    ''' </summary>
    Private Function GetHtmlText(ByRef strError As String, Optional ByVal boolIncludePipingImages As Boolean = False) As String
        Dim sb As New StringBuilder()
        sb.Append(GenerateHtmlReportPage(strError))
        ' For any locale other than Windows, the generated page is returned without the template,
        ' font change or watermark.
        If DalvirixGlobals.Current.Locale <> DalvirixGlobals.ApplicationLocale.Windows Then Return sb.ToString
        ' The template path is built from the application folder, and FileReadAll fills strError
        ' when the read fails.
        Dim strHTML As String = SwFile.FileReadAll(DalvirixGlobals.Current.ApplicationPath(True) & "Resources\Print Layout 1.htm", strError)
        ' An empty template is treated as a failure, and the read error gets a prefix before the
        ' empty result is returned.
        If strHTML = String.Empty Then
            strError = "Unable to load report template: " & strError
            Return String.Empty
        End If

        ' Raises the .scheduledata font size from 10 to 16. Replace needs an exact text match, so
        ' any difference in the template's spacing leaves the size unchanged.
        strHTML = strHTML.Replace(".scheduledata {font-family:Sans-Serif; font-size:10}", ".scheduledata {font-family:Sans-Serif; font-size:16}")
        Dim strWatermarkPath As String = DalvirixGlobals.Current.ApplicationPath(True) & "Resources/Watermark.jpg"
        ' Swaps the placeholder background image for the watermark's full path. The path is quoted
        ' so spaces in the application folder do not break the CSS url.
        strHTML = strHTML.Replace("background-image: url(image.png);", "background-image: url('" & strWatermarkPath & "');")
        ' The generated report is placed at the {Body} marker, after the style edits above.
        strHTML = strHTML.Replace("{Body}", sb.ToString)
        Return strHTML
    End Function
End Class
