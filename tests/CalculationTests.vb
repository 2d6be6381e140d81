Imports Aldenor.Types

''' <summary>
''' The calculation of shared/piv-calculation.md on small fixed data, against values worked out by hand.
''' Data: a flat schedule (people and lighting 0.62 every hour, HVAC always on, constant outside air), two weather bins
''' (65 °F for 2000 h, 95 °F for 1000 h), SASc 55, IASc 75, IASh 70, SASh 90, Qc 1000 GPM, Qh 500 GPM, ΔTc 10, ΔTh 20,
''' 2 chillers of 500 tons in all at 0.6 kW/ton, cooling shares OA 20 Skin 30 Plug 10 People 20 Lighting 20, heating
''' shares OA 25 Skin 25 Plug 10 People 20 Lighting 20.
''' Load fractions: cooling at 95 (Tmax): 0.3 + 0.2 + (0.2 + 0.1 + 0.2) × 0.62 = 0.81, fPD 0.9; cooling at 65:
''' fSkin = 0, fOA = (65 − 55) / (95 − 55) = 0.25, 0.2 × 0.25 + 0.31 = 0.36, fPD 0.6; heating only at 65 (Tmin):
''' 0.25 + 0.25 + 0.31 = 0.81, fPD 0.9.
''' </summary>
Public Class CalculationTests

    Private Shared Function Calculate(Optional ByVal configure As Action(Of frmPivEnergyModelingTool) = Nothing) As frmPivEnergyModelingTool
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Dim g As DalvirixGlobals = StartGlobals()
        Dim strError As String = String.Empty
        For intHour = 1 To 24
            g.DalvirixConnection.ExecuteNonQuery("INSERT INTO Schedules VALUES ('Flat Test', @Hour, 0.62, 0.62, 'On', 0.62, 0.62, 'On', 0.62, 0.62, 'On')", strError, New SwParameter("@Hour", intHour))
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
        frm.nudQuantityOfChillers.Value = 2
        frm.nudTotalSizeOfChillers.Value = 500
        frm.nudUtility.Value = 0.1D
        frm.nudPdCost.Value = 50000
        frm.nudPiCost.Value = 100000
        frm.nudInflation.Value = 3
        frm.nudAnnualKwh.Value = 1000000
        ' Slots: OutsideAir, Skin, Plug, People, Lighting.
        frm.PercentsCooling = {20D, 30D, 10D, 20D, 20D}
        frm.PercentsHeating = {25D, 25D, 10D, 20D, 20D}
        Dim dt As New DataTable("WeatherData")
        dt.Columns.Add("Temperature", GetType(Double))
        dt.Columns.Add("Hours", GetType(Double))
        dt.Rows.Add(65.0, 2000.0)
        dt.Rows.Add(95.0, 1000.0)
        frm.dtWeatherData = dt
        If configure IsNot Nothing Then configure(frm)
        frm.btnCalculate_Click(Nothing, Nothing)
        Return frm
    End Function

    <Fact>
    Public Sub PdvFlowAndDeltaT()
        Dim frm As frmPivEnergyModelingTool = Calculate()

        ' Cooling: PDV (1000 × 0.9 + 2000 × 0.6) / 3000 × 1000 = 700, PIV (1000 × 0.81 + 2000 × 0.36) / 3000 × 1000 = 510.
        Assert.Equal("700.0", frm.txtPdCoolingGpm.Text)
        Assert.Equal("510.0", frm.txtPiCoolingGpm.Text)
        Assert.Equal("190.0", frm.txtSavingsCoolingGpm.Text)
        ' Heating: 500 × 0.9 = 450, 500 × 0.81 = 405.
        Assert.Equal("450.0", frm.txtPdHeatingGpm.Text)
        Assert.Equal("405.0", frm.txtPiHeatingGpm.Text)
        Assert.Equal("45.0", frm.txtSavingsHeatingGpm.Text)
        ' ΔT with PDVs: 10 × 1530 / 2100 = 7.29.
        Assert.Equal("7.3", frm.txtPdCoolingDegrees.Text)

        ' Hourly table: D = 500 × 1000 × 10 = 5,000,000 BTUh for cooling, 500 × 500 × 20 = 5,000,000 for heating.
        Assert.Equal(24, frm.dtCalculations.Rows.Count)
        Dim r As DataRow = frm.dtCalculations.Rows(0)
        Assert.Equal(1500000, CDbl(r("BTUhSkinLoadCooling")), 6)
        Assert.Equal(1000000, CDbl(r("BTUhWeekdayOutsideAirActualCooling")), 6)
        Assert.Equal(620000, CDbl(r("BTUhSundayPlugActualCooling")), 6)
        Assert.Equal(4050000, CDbl(r("HourlyLoadsSaturdayHeating")), 6)
        Assert.Equal(81, CDbl(r("PercentLoadWeekdayCooling")), 6)
        Assert.Equal("On", r("SundayHvac"))

        ' Bins: 95 °F cools 1000 h at 81 %; 65 °F cools 2000 h at 36 % (600 / 360 GPM) and heats 2000 h at 81 %.
        Assert.Equal(2, frm.dtCoolingBins.Rows.Count)
        Dim b95 As DataRow = frm.dtCoolingBins.Select("Temperature = 95")(0)
        Assert.Equal(1000, CDbl(b95("CoolingHours")), 6)
        Assert.Equal(81, CDbl(b95("CoolingPercentLoad")), 6)
        Assert.Equal(0, CDbl(b95("HeatingHours")), 6)
        Dim b65 As DataRow = frm.dtCoolingBins.Select("Temperature = 65")(0)
        Assert.Equal(600, CDbl(b65("PdCoolingGpm")), 6)
        Assert.Equal(360, CDbl(b65("PiCoolingGpm")), 6)
        Assert.Equal(2000, CDbl(b65("HeatingHours")), 6)
        Assert.Equal(450, CDbl(b65("PdHeatingGpm")), 6)
    End Sub

    <Fact>
    Public Sub PumpCondenserAndChillerKwh()
        Dim frm As frmPivEnergyModelingTool = Calculate()

        ' CHW pumps: 1000 × 0.0269 × 1000 × (0.9³ − 0.81³) + 2000 × 0.0269 × 1000 × (0.6³ − 0.36³) = 5314.34 + 9110.71.
        Assert.Equal("14,425", frm.txtChwKwh.Text)
        ' Heating pumps: 2000 × 0.0269 × 500 × (0.9³ − 0.81³) = 5314.34.
        Assert.Equal("5,314", frm.txtHeatingKwh.Text)
        ' Condenser: 0.0269 × 3 × 500 / 2 = 20.175 kW a pump; at 95 both run 2 chillers, at 65 PDV 2 and PIV 1: 2000 × 20.175.
        Assert.Equal("40,350", frm.txtCondenserKwh.Text)
        ' Chillers: 1000 × 500 × 0.81 × 0.6 × 0.01 × (10 − 9) + 2000 × 500 × 0.36 × 0.6 × 0.01 × (10 − 6) = 2430 + 8640.
        Assert.Equal("11,070", frm.txtChillerKwh.Text)
        Assert.Equal("65,845", frm.txtCoolingKwh.Text)
        Assert.Equal("71,159", frm.txtTotalKwh.Text)
        ' BTU = kWh × 3412, dollars = kWh × 0.1.
        Assert.Equal("242,795,809", frm.txtTotalBtuh.Text)
        Assert.Equal("1,443", frm.txtChwDollars.Text)
        Assert.Equal("7,116", frm.txtTotalDollars.Text)
    End Sub

    <Fact>
    Public Sub RoiTenYearValueAndLeedPoints()
        ' Savings $7115.94 a year; the PIVs cost 50,000 more.
        Dim frm As frmPivEnergyModelingTool = Calculate()
        ' ln(1 + 50000 × 0.03 / 7115.94) / ln(1.03) = 6.47; 7115.94 × (1.03^10 − 1) / 0.03 = 81,576.
        Assert.Equal("6.5", frm.txtRoiYears.Text)
        Assert.Equal("81,576", frm.txtInflationValue.Text)
        ' 71,159 of 1,000,000 kWh is 7.1 %: 1 point.
        Assert.Equal("7.1", frm.txtTotalPercent.Text)
        Assert.Equal("1", frm.txtLeed.Text)

        ' No inflation: 50000 / 7115.94 = 7.03 years, ten years 71,159; 71,159 of 200,000 kWh is 35.6 %: 14 points.
        frm = Calculate(Sub(f)
                            f.nudInflation.Value = 0
                            f.nudAnnualKwh.Value = 200000
                        End Sub)
        Assert.Equal("7.0", frm.txtRoiYears.Text)
        Assert.Equal("71,159", frm.txtInflationValue.Text)
        Assert.Equal("35.6", frm.txtTotalPercent.Text)
        Assert.Equal("14", frm.txtLeed.Text)

        ' A PIV that costs no more pays back at once.
        frm = Calculate(Sub(f) f.nudPiCost.Value = 50000)
        Assert.Equal("0.0", frm.txtRoiYears.Text)
    End Sub
End Class
