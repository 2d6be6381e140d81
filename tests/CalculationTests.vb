Imports Aldenor.Types

''' <summary>
''' Calculate on small fixed data, against values worked out by hand, in the invariant culture.
''' Data: a flat schedule (people and lighting 0.5 every hour, HVAC always on, constant outside air), two weather bins
''' (65 °F and 95 °F, 1000 h each), SASc 55, IASc 75, IASh 70, SASh 90, Qc 1000 GPM, Qh 500 GPM, ΔTc 10, ΔTh 20,
''' 3 chillers of 600 tons in all at 0.6 kW/ton, cooling shares OA 24 Skin 38 Plug 8 People 10 Lighting 20, heating
''' shares OA 30 Skin 32 Plug 8 People 10 Lighting 20.
''' Load fractions: cooling at 95 (Tmax): 0.24 + 0.38 + (0.08 + 0.1 + 0.2) × 0.5 = 0.81, fPD 0.9; cooling at 65:
''' fSkin = 0, fOA = (65 − 55) / (95 − 55) = 0.25, 0.24 × 0.25 + 0.19 = 0.25, fPD 0.5; heating only at 65 (Tmin):
''' 0.3 + 0.32 + 0.19 = 0.81, fPD 0.9.
''' </summary>
Public Class CalculationTests
    Implements IDisposable
    Private ReadOnly cultureBefore As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = cultureBefore
    End Sub

    Private Shared Function Calculate(Optional ByVal configure As Action(Of frmPivEnergyModelingTool) = Nothing) As frmPivEnergyModelingTool
        Dim g As DalvirixGlobals = StartGlobals()
        Dim strError As String = String.Empty
        For intHour = 1 To 24
            g.DalvirixConnection.ExecuteNonQuery("INSERT INTO Schedules VALUES ('Flat Test', @Hour, 0.5, 0.5, 'On', 0.5, 0.5, 'On', 0.5, 0.5, 'On')", strError, New SwParameter("@Hour", intHour))
        Next
        Assert.Equal(String.Empty, strError)

        Dim frm As New frmPivEnergyModelingTool
        frm.Initialize(0)
        frm.cbxBuildingType.Items.Add("Flat Test")
        frm.cbxBuildingType.SelectedItem = "Flat Test"
        frm.cbxTypeOfChillers.SelectedItem = "Water-Cooled Centrifugal"
        frm.nudCoolingGPM.Value = 1000
        frm.nudHeatingGPM.Value = 500
        frm.nudSasCooling.Value = 55
        frm.nudIasCooling.Value = 75
        frm.nudSasHeating.Value = 90
        frm.nudIasHeating.Value = 70
        frm.nudDeltaTCooling.Value = 10
        frm.nudDeltaTHeating.Value = 20
        frm.optConstantOA.Checked = True
        frm.nudQuantityOfChillers.Value = 3
        frm.nudTotalSizeOfChillers.Value = 600
        frm.nudUtility.Value = 0.1D
        frm.nudPdCost.Value = 50000
        frm.nudPiCost.Value = 100000
        frm.nudInflation.Value = 3
        frm.nudAnnualKwh.Value = 1000000
        ' Slots: OutsideAir, Skin, Plug, People, Lighting.
        frm.PercentsCooling = {24D, 38D, 8D, 10D, 20D}
        frm.PercentsHeating = {30D, 32D, 8D, 10D, 20D}
        Dim dt As New DataTable("WeatherData")
        dt.Columns.Add("Temperature", GetType(Double))
        dt.Columns.Add("Hours", GetType(Double))
        dt.Rows.Add(65.0, 1000.0)
        dt.Rows.Add(95.0, 1000.0)
        frm.dtWeatherData = dt
        If configure IsNot Nothing Then configure(frm)
        frm.btnCalculate_Click(Nothing, Nothing)
        Return frm
    End Function

    <Fact>
    Public Sub PdvFlowAndDeltaT()
        Dim frm As frmPivEnergyModelingTool = Calculate(Sub(f) DalvirixGlobals.Current.IniFile.WriteEntry("Application", "DeveloperMode", "true"))

        ' Cooling: PDV (0.9 + 0.5) / 2 × 1000 = 700, PIV (0.81 + 0.25) / 2 × 1000 = 530.
        Assert.Equal("700.0", frm.txtPdCoolingGpm.Text)
        Assert.Equal("530.0", frm.txtPiCoolingGpm.Text)
        Assert.Equal("170.0", frm.txtSavingsCoolingGpm.Text)
        ' Heating: 500 × 0.9 = 450, 500 × 0.81 = 405.
        Assert.Equal("450.0", frm.txtPdHeatingGpm.Text)
        Assert.Equal("405.0", frm.txtPiHeatingGpm.Text)
        Assert.Equal("45.0", frm.txtSavingsHeatingGpm.Text)
        ' ΔT with PDVs: 10 × (810 + 250) / (900 + 500) = 7.57.
        Assert.Equal("7.6", frm.txtPdCoolingDegrees.Text)

        ' Hourly table: D = 500 × 1000 × 10 = 5,000,000 BTUh for cooling, 500 × 500 × 20 = 5,000,000 for heating.
        Assert.Equal(24, frm.dtCalculations.Rows.Count)
        Dim r As DataRow = frm.dtCalculations.Rows(0)
        Assert.Equal(1900000, CDbl(r("BTUhSkinLoadCooling")), 6)
        Assert.Equal(1200000, CDbl(r("BTUhWeekdayOutsideAirActualCooling")), 6)
        Assert.Equal(200000, CDbl(r("BTUhSundayPlugActualCooling")), 6)
        Assert.Equal(4050000, CDbl(r("HourlyLoadsSaturdayHeating")), 6)
        Assert.Equal(81, CDbl(r("PercentLoadWeekdayCooling")), 6)
        Assert.Equal("On", r("SundayHvac"))

        ' Bins: 95 °F cools 1000 h at 81 %; 65 °F cools 1000 h at 25 % (500 / 250 GPM) and heats 1000 h at 81 %.
        Assert.Equal(2, frm.dtCoolingBins.Rows.Count)
        Dim b95 As DataRow = frm.dtCoolingBins.Select("Temperature = 95")(0)
        Assert.Equal(1000, CDbl(b95("CoolingHours")), 6)
        Assert.Equal(81, CDbl(b95("CoolingPercentLoad")), 6)
        Assert.Equal(0, CDbl(b95("HeatingHours")), 6)
        Dim b65 As DataRow = frm.dtCoolingBins.Select("Temperature = 65")(0)
        Assert.Equal(500, CDbl(b65("PdCoolingGpm")), 6)
        Assert.Equal(250, CDbl(b65("PiCoolingGpm")), 6)
        Assert.Equal(1000, CDbl(b65("HeatingHours")), 6)
        Assert.Equal(450, CDbl(b65("PdHeatingGpm")), 6)

        ' In developer mode the diagnostic window shows both tables.
        Dim frmDiagnostic As frmPivEnergyModelingDiagnostic = Application.OpenForms.OfType(Of frmPivEnergyModelingDiagnostic).Single
        Assert.Same(frm.dtCalculations, frmDiagnostic.dgvCoolingCalculations.DataSource)
        Assert.Same(frm.dtCoolingBins, frmDiagnostic.dgvCoolingBins.DataSource)
        frmDiagnostic.Close()
    End Sub

    <Fact>
    Public Sub PumpCondenserAndChillerKwh()
        Dim frm As frmPivEnergyModelingTool = Calculate()

        ' CHW pumps: 1000 × 0.0269 × 1000 × (0.9³ − 0.81³) + 1000 × 0.0269 × 1000 × (0.5³ − 0.25³) = 5314.34 + 2942.19.
        Assert.Equal("8,257", frm.txtChwKwh.Text)
        ' Heating pumps: 1000 × 0.0269 × 500 × (0.9³ − 0.81³) = 2657.17.
        Assert.Equal("2,657", frm.txtHeatingKwh.Text)
        ' Condenser: 0.0269 × 3 × 600 / 3 = 16.14 kW a pump; at 95 both run 3 chillers, at 65 PDV 2 and PIV 1: 1000 × 16.14.
        Assert.Equal("16,140", frm.txtCondenserKwh.Text)
        ' Chillers: 1000 × 600 × 0.81 × 0.6 × 0.01 × (10 − 9) + 1000 × 600 × 0.25 × 0.6 × 0.01 × (10 − 5) = 2916 + 4500.
        Assert.Equal("7,416", frm.txtChillerKwh.Text)
        Assert.Equal("31,813", frm.txtCoolingKwh.Text)
        Assert.Equal("34,470", frm.txtTotalKwh.Text)
        ' BTU = kWh × 3412, dollars = kWh × 0.1.
        Assert.Equal("28,171,262", frm.txtChwBtuh.Text)
        Assert.Equal("826", frm.txtChwDollars.Text)
        Assert.Equal("3,447", frm.txtTotalDollars.Text)
    End Sub

    <Fact>
    Public Sub RoiTenYearValueAndLeedPoints()
        ' Savings $3446.97 a year; the PIVs cost 50,000 more.
        Dim frm As frmPivEnergyModelingTool = Calculate()
        ' ln(1 + 50000 × 0.03 / 3446.97) / ln(1.03) = 12.22; 3446.97 × (1.03^10 − 1) / 0.03 = 39,516.
        Assert.Equal("12.2", frm.txtRoiYears.Text)
        Assert.Equal("39,516", frm.txtInflationValue.Text)
        ' 34,470 of 1,000,000 kWh is 3.4 %: no point.
        Assert.Equal("3.4", frm.txtTotalPercent.Text)
        Assert.Equal("0", frm.txtLeed.Text)

        ' No inflation: 50000 / 3446.97 = 14.5 years, ten years 34,470; 34,470 of 100,000 kWh is 34.5 %: 13 points.
        frm = Calculate(Sub(f)
                            f.nudInflation.Value = 0
                            f.nudAnnualKwh.Value = 100000
                        End Sub)
        Assert.Equal("14.5", frm.txtRoiYears.Text)
        Assert.Equal("34,470", frm.txtInflationValue.Text)
        Assert.Equal("34.5", frm.txtTotalPercent.Text)
        Assert.Equal("13", frm.txtLeed.Text)

        ' A PIV that costs no more pays back at once.
        frm = Calculate(Sub(f) f.nudPiCost.Value = 50000)
        Assert.Equal("0.0", frm.txtRoiYears.Text)
    End Sub

    <Fact>
    Public Sub ViewDetailsWritesTheWorkbook()
        Dim frm As frmPivEnergyModelingTool = Calculate()
        CallPrivate(frm, "lnkViewDetails_LinkClicked", Nothing, Nothing)

        ' The workbook outlives the link's clean-up of the .xls and .csv files.
        Dim strWorkbook As String = Directory.GetFiles(DalvirixGlobals.Current.TempFilePath(False), "Export*.xml").Single
        Dim xml As XDocument = XDocument.Load(strWorkbook)
        Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim sheets = xml.Root.Elements(ss + "Worksheet").ToList
        Assert.Equal({"Calculations", "Bins"}, sheets.Select(Function(x) x.Attribute(ss + "Name").Value).ToArray)
        Dim headers As String() = sheets(0).Descendants(ss + "Row").First.Elements.Select(Function(c) c.Value).ToArray
        Assert.Contains("Skin Cooling Load", headers)
        Assert.Contains("Weekday HVAC Load", headers)
        Assert.DoesNotContain("WeekdayPeople", headers)
        Assert.Equal(25, sheets(0).Descendants(ss + "Row").Count)
        Assert.Equal(3, sheets(1).Descendants(ss + "Row").Count)
    End Sub
End Class
