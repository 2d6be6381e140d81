Imports System.Text

Imports Aldenor.Types
Imports Aldenor.Windows.Forms

Partial Public Class frmPivEnergyModelingTool
    Inherits System.Windows.Forms.Form

#Region "calculation"
    ''' <summary>
    ''' Compares a year of PIVs with PDVs: spreads the design loads over the building type's hourly schedules
    ''' (dtCalculations, 24 rows), then over the weather bins (dtCoolingBins, one row a bin), where a PIV's flow follows
    ''' the load and a PDV's its square root, and fills every result box with the pump, condenser pump and chiller
    ''' energy saved, its cost, payback, ten-year value and LEED points.
    ''' </summary>
    Friend Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click
        ' Errors travel in strError. Each later step runs only while it is still empty, so the
        ' first failure is the one reported.
        Dim strError As String = String.Empty
        Dim dtSchedule As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable("SELECT * FROM Schedules WHERE BuildingType = @BuildingType ORDER BY Hour", "Schedules", strError, New SwParameter("@BuildingType", cbxBuildingType.Text))
        Dim dtChiller As DataTable = Nothing
        ' Skipped after a failed schedule query, which leaves dtChiller as Nothing. The strError
        ' guards below keep Rows.Count from being read on it.
        If strError = String.Empty Then dtChiller = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable("SELECT KwPerTon FROM ChillerTypes WHERE ChillerType = @ChillerType", "ChillerTypes", strError, New SwParameter("@ChillerType", cbxTypeOfChillers.Text))
        If strError = String.Empty AndAlso dtSchedule.Rows.Count = 0 Then strError = "No schedule found for building type " & cbxBuildingType.Text
        If strError = String.Empty AndAlso dtChiller.Rows.Count = 0 Then strError = "No kW per ton found for chiller type " & cbxTypeOfChillers.Text
        If strError <> String.Empty Then
            SwMessageBox.ShowError(strError)
            Exit Sub
        End If

        ' Share slots.
        Const SHARE_OUTSIDE_AIR As Integer = 0, SHARE_SKIN As Integer = 1, SHARE_PLUG As Integer = 2, SHARE_PEOPLE As Integer = 3, SHARE_LIGHTING As Integer = 4
        ' Pump kW per GPM at 100 ft head, 70 % efficiency: 100 / (3960 × 0.7) × 0.746.
        Const PUMP_KW_PER_GPM As Double = 0.0269

        ' Inputs; index 0 is Cooling, 1 is Heating.
        Dim strModes() As String = {"Cooling", "Heating"}
        ' Every pair below uses index 0 for Cooling and 1 for Heating, matching strModes.
        Dim dblFlow() As Double = {CDbl(nudCoolingGPM.Value), CDbl(nudHeatingGPM.Value)}
        Dim dblSupplyAir() As Double = {CDbl(nudSasCooling.Value), CDbl(nudSasHeating.Value)}
        Dim dblIndoorAmbient() As Double = {CDbl(nudIasCooling.Value), CDbl(nudIasHeating.Value)}
        Dim dblDeltaT() As Double = {CDbl(nudDeltaTCooling.Value), CDbl(nudDeltaTHeating.Value)}
        ' Example: 400 GPM at a 10 °F ΔT gives 500 × 400 × 10 = 2,000,000 BTUh. With zero flow or
        ' ΔT the design load is 0, and later Double divisions by it give NaN instead of throwing.
        Dim dblDesignLoad() As Double = {500 * dblFlow(0) * dblDeltaT(0), 500 * dblFlow(1) * dblDeltaT(1)} ' design load = 500 × flow × ΔT (BTUh)
        ' Percent to fraction, e.g. 30 becomes 0.3. The slot order of PercentsCooling and
        ' PercentsHeating must match the SHARE_ constants and the report's share names.
        Dim dblShares()() As Double = {PercentsCooling.Select(Function(decPercent) CDbl(decPercent) / 100).ToArray, PercentsHeating.Select(Function(decPercent) CDbl(decPercent) / 100).ToArray}
        Dim boolOAVariable As Boolean = optVariableOA.Checked
        ' Used as a divisor for the condenser pump size and as the count for chiller staging.
        Dim intChillers As Integer = CInt(nudQuantityOfChillers.Value)
        Dim dblTons As Double = CDbl(nudTotalSizeOfChillers.Value)
        ' Only the first matching row's kW per ton is used.
        Dim dblKwPerTon As Double = CDbl(dtChiller.Rows(0)("KwPerTon"))
        Dim dblPdCost As Double = CDbl(nudPdCost.Value), dblPiCost As Double = CDbl(nudPiCost.Value)
        Dim dblRate As Double = CDbl(nudUtility.Value)
        Dim dblInflation As Double = CDbl(nudInflation.Value) / 100
        Dim dblAnnualKwh As Double = CDbl(nudAnnualKwh.Value)

        ' Schedules per day slot and hour; plug loads follow lighting; outside air follows people when it is
        ' variable, else 1.
        Dim strDays() As String = {"Weekday", "Saturday", "Sunday"}
        ' The weights sum to 1, so spreading a bin's hours over the three day slots keeps its
        ' total.
        Dim dblDayWeights() As Double = {5 / 7, 1 / 7, 1 / 7}
        ' One schedule row per hour, in the query's ORDER BY Hour order. Every array below is
        ' sized from this count.
        Dim intHours As Integer = dtSchedule.Rows.Count
        Dim dblPeople(2, intHours - 1), dblLighting(2, intHours - 1), dblHvacOn(2, intHours - 1), dblOutsideAir(2, intHours - 1) As Double
        For intHour As Integer = 0 To intHours - 1
            For intDay As Integer = 0 To 2
                dblPeople(intDay, intHour) = CDbl(dtSchedule.Rows(intHour)(strDays(intDay) & "People"))
                dblLighting(intDay, intHour) = CDbl(dtSchedule.Rows(intHour)(strDays(intDay) & "Lighting"))
                ' Case-insensitive "On" gives 1; any other text gives 0 and turns that hour's
                ' loads off.
                dblHvacOn(intDay, intHour) = If(String.Equals(CStr(dtSchedule.Rows(intHour)(strDays(intDay) & "Hvac")), "On", StringComparison.OrdinalIgnoreCase), 1, 0)
                ' With constant outside air the multiplier is 1 at every hour, whatever the people
                ' schedule says.
                dblOutsideAir(intDay, intHour) = If(boolOAVariable, dblPeople(intDay, intHour), 1)
            Next
        Next

        ' dtCalculations: the hourly loads.
        Dim dtCalc As New DataTable("Calculations")
        ' The columns are built by concatenation, e.g. "BTUhWeekdayPlugActualCooling". The
        ' diagnostic form receives the table and finds columns by these names.
        dtCalc.Columns.Add("Hour", GetType(Integer))
        For Each strDay As String In strDays
            dtCalc.Columns.Add(strDay & "People", GetType(Decimal))
            dtCalc.Columns.Add(strDay & "Lighting", GetType(Decimal))
            dtCalc.Columns.Add(strDay & "Hvac", GetType(String))
        Next
        For Each strMode As String In strModes
            dtCalc.Columns.Add("BTUhSkinLoad" & strMode, GetType(Double))
            For Each strPart As String In {"OutsideAir", "Lighting", "People", "Plug"}
                For Each strDay As String In strDays
                    dtCalc.Columns.Add("BTUh" & strDay & strPart & "Actual" & strMode, GetType(Double))
                Next
            Next
            For Each strPrefix As String In {"HourlyLoads", "PercentLoad"}
                For Each strDay As String In strDays
                    dtCalc.Columns.Add(strPrefix & strDay & strMode, GetType(Double))
                Next
            Next
        Next
        For intHour As Integer = 0 To intHours - 1
            Dim drCalc As DataRow = dtCalc.NewRow
            drCalc("Hour") = dtSchedule.Rows(intHour)("Hour")
            For Each strDay As String In strDays
                drCalc(strDay & "People") = dtSchedule.Rows(intHour)(strDay & "People")
                drCalc(strDay & "Lighting") = dtSchedule.Rows(intHour)(strDay & "Lighting")
                drCalc(strDay & "Hvac") = dtSchedule.Rows(intHour)(strDay & "Hvac")
            Next
            For intMode As Integer = 0 To 1
                Dim strMode As String = strModes(intMode)
                ' Example: a skin share of 0.2 on a 2,000,000 BTUh design load gives 400,000 BTUh,
                ' the same in every hour.
                Dim dblSkinLoad As Double = dblShares(intMode)(SHARE_SKIN) * dblDesignLoad(intMode) ' BTUhSkinLoad = share(Skin) × design load
                drCalc("BTUhSkinLoad" & strMode) = dblSkinLoad
                For intDay As Integer = 0 To 2
                    Dim strDay As String = strDays(intDay)
                    Dim dblRunning As Double = dblHvacOn(intDay, intHour)
                    Dim dblOutsideAirLoad As Double = dblRunning * dblShares(intMode)(SHARE_OUTSIDE_AIR) * dblDesignLoad(intMode) * dblOutsideAir(intDay, intHour)
                    Dim dblLightingLoad As Double = dblRunning * dblShares(intMode)(SHARE_LIGHTING) * dblDesignLoad(intMode) * dblLighting(intDay, intHour)
                    Dim dblPeopleLoad As Double = dblRunning * dblShares(intMode)(SHARE_PEOPLE) * dblDesignLoad(intMode) * dblPeople(intDay, intHour)
                    ' Plug load follows the lighting schedule, since the schedules have no plug
                    ' column.
                    Dim dblPlugLoad As Double = dblRunning * dblShares(intMode)(SHARE_PLUG) * dblDesignLoad(intMode) * dblLighting(intDay, intHour)
                    Dim dblHourlyLoad As Double = dblRunning * (dblSkinLoad + dblOutsideAirLoad + dblLightingLoad + dblPeopleLoad + dblPlugLoad)
                    drCalc("BTUh" & strDay & "OutsideAirActual" & strMode) = dblOutsideAirLoad
                    drCalc("BTUh" & strDay & "LightingActual" & strMode) = dblLightingLoad
                    drCalc("BTUh" & strDay & "PeopleActual" & strMode) = dblPeopleLoad
                    drCalc("BTUh" & strDay & "PlugActual" & strMode) = dblPlugLoad
                    drCalc("HourlyLoads" & strDay & strMode) = dblHourlyLoad
                    ' Example: an hourly load of 1,500,000 BTUh on 2,000,000 BTUh design gives 75.
                    drCalc("PercentLoad" & strDay & strMode) = dblHourlyLoad / dblDesignLoad(intMode) * 100
                Next
            Next
            dtCalc.Rows.Add(drCalc)
        Next

        ' dtCoolingBins: one row per weather bin.
        Dim dtBins As New DataTable("CoolingBins")
        dtBins.Columns.Add("Temperature", GetType(Double))
        dtBins.Columns.Add("Hours", GetType(Double))
        For Each strMode As String In strModes
            dtBins.Columns.Add(strMode & "Hours", GetType(Double))
            dtBins.Columns.Add(strMode & "PercentLoad", GetType(Double))
            dtBins.Columns.Add("Pd" & strMode & "Gpm", GetType(Double))
            dtBins.Columns.Add("Pi" & strMode & "Gpm", GetType(Double))
        Next
        ' Sentinels: the first weather row replaces both. Both extremes are needed before any bin
        ' is scored.
        Dim dblMaxTemperature As Double = Double.MinValue, dblMinTemperature As Double = Double.MaxValue
        For Each drWeather As DataRow In dtWeatherData.Rows
            dblMaxTemperature = Math.Max(dblMaxTemperature, CDbl(drWeather("Temperature")))
            dblMinTemperature = Math.Min(dblMinTemperature, CDbl(drWeather("Temperature")))
        Next

        ' Sums over every bin, hour and day slot that runs, weighted by its hours.
        Dim dblSumHours(1), dblSumLoadFactor(1), dblSumPdFlow(1), dblSumPiFlow(1), dblPumpKwh(1) As Double
        Dim dblCondenserKwh, dblChillerKwh As Double
        ' Example: 600 tons over 3 chillers gives 0.0269 × 3 × 200 ≈ 16.14 kW per condenser pump.
        Dim dblCondenserPumpKw As Double = PUMP_KW_PER_GPM * 3 * dblTons / intChillers ' one condenser pump per running chiller, 3 GPM per ton of one chiller
        For Each drWeather As DataRow In dtWeatherData.Rows
            Dim dblTemperature As Double = CDbl(drWeather("Temperature"))
            Dim dblBinHours As Double = CDbl(drWeather("Hours"))
            ' Cooling example: indoor 75 °F, hottest bin 100 °F, bin 90 °F gives 15/25 = 0.6.
            ' Heating mirrors this against the coldest bin, and out-of-range values clamp to 0 or
            ' 1.
            Dim dblSkinFactor() As Double = {BoundedFactor(dblTemperature - dblIndoorAmbient(0), dblMaxTemperature - dblIndoorAmbient(0)), BoundedFactor(dblIndoorAmbient(1) - dblTemperature, dblIndoorAmbient(1) - dblMinTemperature)}
            ' Same scaling against the supply air set points, e.g. cooling supply 55 °F, max 100
            ' °F, bin 90 °F gives 35/45 ≈ 0.78.
            Dim dblOutsideAirFactor() As Double = {BoundedFactor(dblTemperature - dblSupplyAir(0), dblMaxTemperature - dblSupplyAir(0)), BoundedFactor(dblSupplyAir(1) - dblTemperature, dblSupplyAir(1) - dblMinTemperature)}
            Dim boolRuns() As Boolean = {dblTemperature > dblSupplyAir(0), dblTemperature < dblIndoorAmbient(1)} ' cooling above the supply air set point, heating below the indoor set point
            Dim drBin As DataRow = dtBins.NewRow
            drBin("Temperature") = dblTemperature
            drBin("Hours") = dblBinHours
            For intMode As Integer = 0 To 1
                Dim dblBinRunHours As Double = 0, dblBinLoadFactor As Double = 0, dblBinPdFlow As Double = 0, dblBinPiFlow As Double = 0
                Dim dblShare() As Double = dblShares(intMode)
                For intDay As Integer = 0 To 2
                    For intHour As Integer = 0 To intHours - 1
                        ' A mode that does not run in this bin, or an hour with HVAC off, adds no
                        ' hours, flow or energy.
                        If Not boolRuns(intMode) OrElse dblHvacOn(intDay, intHour) = 0 Then Continue For
                        ' Load factor = min(1, share(Skin) × skin factor + share(OA) × OA factor × outside air
                        '   + (share(Lighting) + share(Plug)) × lighting + share(People) × people)
                        Dim dblLoadFactor As Double = Math.Min(1, dblShare(SHARE_SKIN) * dblSkinFactor(intMode) + dblShare(SHARE_OUTSIDE_AIR) * dblOutsideAirFactor(intMode) * dblOutsideAir(intDay, intHour) + (dblShare(SHARE_LIGHTING) + dblShare(SHARE_PLUG)) * dblLighting(intDay, intHour) + dblShare(SHARE_PEOPLE) * dblPeople(intDay, intHour))
                        ' With shares OA 0.3, skin 0.3, lighting 0.1, plug 0.1, people 0.2,
                        ' factors 0.6 and 0.78, lighting 0.9 and people 0.8, the factor is 0.18 +
                        ' 0.233 + 0.18 + 0.16 ≈ 0.75. A factor of 0 or below is skipped.
                        If dblLoadFactor <= 0 Then Continue For
                        ' Example: a 240-hour bin gives 240 × 5/7 / 24 ≈ 7.14 hours to each
                        ' weekday hour. Summed over all hours and day slots this returns 240.
                        Dim dblHours As Double = dblBinHours * dblDayWeights(intDay) / 24
                        Dim dblPiFraction As Double = dblLoadFactor          ' a PIV holds the design ΔT
                        ' Example: a load factor of 0.25 gives a PDV flow fraction of 0.5 against
                        ' 0.25 for a PIV.
                        Dim dblPdFraction As Double = Math.Sqrt(dblLoadFactor) ' a PDV overflows at part load
                        dblBinRunHours += dblHours
                        dblBinLoadFactor += dblHours * dblLoadFactor
                        dblBinPdFlow += dblHours * dblPdFraction
                        dblBinPiFlow += dblHours * dblPiFraction
                        ' Example at 400 GPM and load factor 0.25: (0.5³ − 0.25³) = 0.109, so the
                        ' pump saves 0.0269 × 400 × 0.109 ≈ 1.18 kW for each of these hours.
                        dblPumpKwh(intMode) += dblHours * PUMP_KW_PER_GPM * dblFlow(intMode) * (dblPdFraction ^ 3 - dblPiFraction ^ 3) ' pump kW follows flow cubed
                        ' Cooling only. Example with 3 chillers at load factor 0.25: PDV runs
                        ' Ceiling(1.5) = 2 and PIV runs Ceiling(0.75) = 1, a difference of one
                        ' condenser pump. The chiller term takes the PDV ΔT 10 × 0.25 / 0.5 = 5
                        ' °F, a 5 °F shortfall, for a 5 % penalty.
                        If intMode = 0 Then
                            ' Chillers stage on flow: running = Ceiling(chillers × flow fraction), at least 1.
                            dblCondenserKwh += dblHours * dblCondenserPumpKw * (Math.Max(1, Math.Ceiling(intChillers * dblPdFraction)) - Math.Max(1, Math.Ceiling(intChillers * dblPiFraction)))
                            ' 1 % more chiller energy for each °F the water ΔT falls below design.
                            dblChillerKwh += dblHours * dblTons * dblLoadFactor * dblKwPerTon * 0.01 * (dblDeltaT(0) - dblDeltaT(0) * dblLoadFactor / dblPdFraction)
                        End If
                    Next
                Next
                ' Year totals per mode, accumulated bin by bin, feed the mean flows and mean ΔT
                ' below.
                dblSumHours(intMode) += dblBinRunHours
                dblSumLoadFactor(intMode) += dblBinLoadFactor
                dblSumPdFlow(intMode) += dblBinPdFlow
                dblSumPiFlow(intMode) += dblBinPiFlow
                drBin(strModes(intMode) & "Hours") = dblBinRunHours
                ' Hour-weighted mean load factor in this bin as a percent. It is 0 when the mode
                ' never ran, which also avoids dividing by zero.
                drBin(strModes(intMode) & "PercentLoad") = If(dblBinRunHours > 0, dblBinLoadFactor / dblBinRunHours * 100, 0)
                ' Mean PDV GPM over the bin's running hours: design flow times the hour-weighted
                ' mean flow fraction.
                drBin("Pd" & strModes(intMode) & "Gpm") = If(dblBinRunHours > 0, dblFlow(intMode) * dblBinPdFlow / dblBinRunHours, 0)
                drBin("Pi" & strModes(intMode) & "Gpm") = If(dblBinRunHours > 0, dblFlow(intMode) * dblBinPiFlow / dblBinRunHours, 0)
            Next
            dtBins.Rows.Add(drBin)
        Next

        ' Results.
        Dim dblPdGpm(1), dblPiGpm(1) As Double
        For intMode As Integer = 0 To 1
            ' Example: design 400 GPM with a year mean fraction of 0.5 gives 200.0.
            dblPdGpm(intMode) = If(dblSumHours(intMode) > 0, dblFlow(intMode) * dblSumPdFlow(intMode) / dblSumHours(intMode), 0) ' mean PDV flow
            dblPiGpm(intMode) = If(dblSumHours(intMode) > 0, dblFlow(intMode) * dblSumPiFlow(intMode) / dblSumHours(intMode), 0) ' mean PIV flow
        Next
        ' Example: a constant load factor of 0.25 gives 10 × 0.25 / 0.5 = 5 °F.
        Dim dblPdDegrees As Double = If(dblSumPdFlow(0) > 0, dblDeltaT(0) * dblSumLoadFactor(0) / dblSumPdFlow(0), 0) ' ΔT × Σ(load factor × hours) / Σ(PDV flow fraction × hours)
        ' Heating has no chiller or condenser term, so only its pump savings join the total.
        Dim dblCoolingKwh As Double = dblChillerKwh + dblPumpKwh(0) + dblCondenserKwh
        Dim dblTotalKwh As Double = dblCoolingKwh + dblPumpKwh(1)
        Dim dblTotalDollars As Double = dblTotalKwh * dblRate
        ' Share of the entered annual electricity use; 0 when none is entered.
        Dim dblTotalPercent As Double = If(dblAnnualKwh > 0, dblTotalKwh / dblAnnualKwh * 100, 0)
        ' Years until the savings, growing by the inflation rate a year, pay back the PIVs' extra cost.
        Dim dblExtraCost As Double = dblPiCost - dblPdCost
        Dim dblRoiYears As Double = 0
        ' Payback under savings that grow each year, n = ln(1 + C·i/S) / ln(1 + i). Example: C
        ' $10,000, S $2,000, i 0.03 gives ln(1.15)/ln(1.03) ≈ 4.73 years, and 5 with no inflation.
        ' An extra cost of 0 or less leaves 0.
        If dblExtraCost > 0 Then dblRoiYears = If(dblInflation = 0, dblExtraCost / dblTotalDollars, Math.Log(1 + dblExtraCost * dblInflation / dblTotalDollars) / Math.Log(1 + dblInflation))
        ' Ten years of savings growing by the inflation rate a year.
        Dim dblInflationValue As Double = If(dblInflation = 0, 10 * dblTotalDollars, dblTotalDollars * ((1 + dblInflation) ^ 10 - 1) / dblInflation)
        ' LEED v4 points: one per energy cost improvement threshold reached.
        Dim dblLeedThresholds() As Double = {6, 8, 10, 12, 14, 16, 18, 20, 22, 24, 26, 29, 32, 35, 38, 42, 46, 50}
        ' Counts the thresholds met, e.g. 13 % meets 6, 8, 10 and 12 for 4 points.
        Dim intLeed As Integer = dblLeedThresholds.Where(Function(dblThreshold) dblTotalPercent >= dblThreshold).Count

        txtPdCoolingGpm.Text = dblPdGpm(0).ToString("N1")
        txtPiCoolingGpm.Text = dblPiGpm(0).ToString("N1")
        txtSavingsCoolingGpm.Text = (dblPdGpm(0) - dblPiGpm(0)).ToString("N1")
        txtPdHeatingGpm.Text = dblPdGpm(1).ToString("N1")
        txtPiHeatingGpm.Text = dblPiGpm(1).ToString("N1")
        txtSavingsHeatingGpm.Text = (dblPdGpm(1) - dblPiGpm(1)).ToString("N1")
        txtPdCoolingDegrees.Text = dblPdDegrees.ToString("N1")
        ' These four arrays are parallel: index i of each is the same row (chiller, chilled water
        ' pump, condenser, cooling, heating, total).
        Dim dblKwh() As Double = {dblChillerKwh, dblPumpKwh(0), dblCondenserKwh, dblCoolingKwh, dblPumpKwh(1), dblTotalKwh}
        Dim txtKwh() As TextBox = {txtChillerKwh, txtChwKwh, txtCondenserKwh, txtCoolingKwh, txtHeatingKwh, txtTotalKwh}
        Dim txtBtuh() As TextBox = {txtChillerBtuh, txtChwBtuh, txtCondenserBtuh, txtCoolingBtuh, txtHeatingBtuh, txtTotalBtuh}
        Dim txtDollars() As TextBox = {txtChillerDollars, txtChwDollars, txtCondenserDollars, txtCoolingDollars, txtHeatingDollars, txtTotalDollars}
        For intIndex As Integer = 0 To dblKwh.Length - 1
            txtKwh(intIndex).Text = dblKwh(intIndex).ToString("N0")
            ' 3412 BTU per kWh.
            txtBtuh(intIndex).Text = (dblKwh(intIndex) * 3412).ToString("N0") ' kWh × 3412
            txtDollars(intIndex).Text = (dblKwh(intIndex) * dblRate).ToString("N0") ' kWh × rate
        Next
        txtTotalPercent.Text = dblTotalPercent.ToString("N1")
        txtRoiYears.Text = dblRoiYears.ToString("N1")
        txtInflationValue.Text = dblInflationValue.ToString("N0")
        txtLeed.Text = intLeed.ToString

        ' Kept in form fields so the diagnostic window and other form code can reach the last
        ' run's tables.
        dtCalculations = dtCalc
        dtCoolingBins = dtBins

        ' Read from the ini file's Application/DeveloperMode entry. The diagnostic window opens
        ' non-modally beside the form.
        If DalvirixGlobals.Current.DeveloperMode Then
            Dim frm As New frmPivEnergyModelingDiagnostic
            frm.Initialize(dtCalculations, dtCoolingBins)
            frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' A factor held between 0 and 1; 0 where its denominator is not positive.
    ''' </summary>
    Private Shared Function BoundedFactor(ByVal dblNumerator As Double, ByVal dblDenominator As Double) As Double
        ' Examples: (15, 25) gives 0.6, (−5, 25) gives 0, and (30, 25) gives 1. A denominator of 0
        ' gives 0, as when a set point equals the extreme bin temperature.
        Return If(dblDenominator <= 0, 0, Math.Max(0, Math.Min(1, dblNumerator / dblDenominator)))
    End Function
#End Region

#Region "report"
    ''' <summary>
    ''' The report body: customer information, inputs, load shares and results.
    ''' </summary>
    Private Function GenerateHtmlReportPage(ByRef strError As String) As String
        Dim sbHtml As New StringBuilder
        sbHtml.Append("<h2>" & System.Net.WebUtility.HtmlEncode(Me.Text) & "</h2>")
        ' The customer information table comes from the current project object and is placed
        ' before the inputs.
        sbHtml.Append(_CurrentProject.GenerateHtmlCustomerInformationTable())

        ' The controls' displayed Text is used, so the report shows the inputs exactly as
        ' formatted on screen.
        AppendHtmlTable(sbHtml, {
            {"Input", "Value"},
            {"City", cbxCity.Text},
            {"ASHRAE climate zone", cbxZone.Text},
            {"Building type", cbxBuildingType.Text},
            {"Cooling flow (GPM)", nudCoolingGPM.Text},
            {"Heating flow (GPM)", nudHeatingGPM.Text},
            {"Supply air set point cooling (°F)", nudSasCooling.Text},
            {"Supply air set point heating (°F)", nudSasHeating.Text},
            {"Indoor ambient set point cooling (°F)", nudIasCooling.Text},
            {"Indoor ambient set point heating (°F)", nudIasHeating.Text},
            {"Design ΔT cooling (°F)", nudDeltaTCooling.Text},
            {"Design ΔT heating (°F)", nudDeltaTHeating.Text},
            {"Outside air", If(optVariableOA.Checked, "Variable", "Constant")},
            {"Quantity of chillers", nudQuantityOfChillers.Text},
            {"Type of chillers", cbxTypeOfChillers.Text},
            {"Total size of chillers (tons)", nudTotalSizeOfChillers.Text},
            {"PDV installation cost ($)", nudPdCost.Text},
            {"PIV installation cost ($)", nudPiCost.Text},
            {"Utility cost ($/kWh)", nudUtility.Text},
            {"Inflation rate (%)", nudInflation.Text},
            {"Annual electricity consumption (kWh)", nudAnnualKwh.Text}})

        Dim strShareNames() As String = {"Outside air", "Skin", "Plug", "People", "Lighting"}
        ' VB bounds are inclusive, so this holds 6 rows by 3 columns: the header plus one row per
        ' share.
        Dim strShares(strShareNames.Length, 2) As String
        strShares(0, 0) = "Load share"
        strShares(0, 1) = "Cooling (%)"
        strShares(0, 2) = "Heating (%)"
        For intShare As Integer = 0 To strShareNames.Length - 1
            strShares(intShare + 1, 0) = strShareNames(intShare)
            ' Indexes match strShareNames and the SHARE_ slot order used by the calculation.
            strShares(intShare + 1, 1) = PercentsCooling(intShare).ToString("N1")
            strShares(intShare + 1, 2) = PercentsHeating(intShare).ToString("N1")
        Next
        AppendHtmlTable(sbHtml, strShares)

        ' The result rows copy the result text boxes, so they show the last calculation's values.
        AppendHtmlTable(sbHtml, {
            {"Flow", "PDV (GPM)", "PIV (GPM)", "Savings (GPM)"},
            {"Cooling", txtPdCoolingGpm.Text, txtPiCoolingGpm.Text, txtSavingsCoolingGpm.Text},
            {"Heating", txtPdHeatingGpm.Text, txtPiHeatingGpm.Text, txtSavingsHeatingGpm.Text}})

        AppendHtmlTable(sbHtml, {
            {"Energy savings", "kWh", "BTU", "$"},
            {"Chiller", txtChillerKwh.Text, txtChillerBtuh.Text, txtChillerDollars.Text},
            {"Chilled water pumps", txtChwKwh.Text, txtChwBtuh.Text, txtChwDollars.Text},
            {"Condenser pumps", txtCondenserKwh.Text, txtCondenserBtuh.Text, txtCondenserDollars.Text},
            {"Cooling", txtCoolingKwh.Text, txtCoolingBtuh.Text, txtCoolingDollars.Text},
            {"Heating", txtHeatingKwh.Text, txtHeatingBtuh.Text, txtHeatingDollars.Text},
            {"Total", txtTotalKwh.Text, txtTotalBtuh.Text, txtTotalDollars.Text}})

        AppendHtmlTable(sbHtml, {
            {"Result", "Value"},
            {"Mean cooling water ΔT with PDVs (°F)", txtPdCoolingDegrees.Text},
            {"Savings of annual electricity (%)", txtTotalPercent.Text},
            {"Return on investment (years)", txtRoiYears.Text},
            {"Ten-year value with inflation ($)", txtInflationValue.Text},
            {"LEED points", txtLeed.Text}})
        Return sbHtml.ToString
    End Function

    ''' <summary>
    ''' Appends one scheduledata table; row 0 is the header.
    ''' </summary>
    Private Sub AppendHtmlTable(ByVal sbHtml As StringBuilder, ByVal strCells(,) As String)
        sbHtml.Append("<table class=""scheduledata"" cellpadding=""2"">")
        ' GetUpperBound(0) is the last row index. Every cell is HTML-encoded before it is
        ' appended.
        For intRow As Integer = 0 To strCells.GetUpperBound(0)
            sbHtml.Append("<tr>")
            For intColumn As Integer = 0 To strCells.GetUpperBound(1)
                ' Row 0 becomes header cells; all other rows become data cells.
                Dim strTag As String = If(intRow = 0, "th", "td")
                sbHtml.Append("<" & strTag & ">" & System.Net.WebUtility.HtmlEncode(strCells(intRow, intColumn)) & "</" & strTag & ">")
            Next
            sbHtml.Append("</tr>")
        Next
        sbHtml.Append("</table><br/>")
    End Sub

    Private Sub mnuPrint_Click(sender As Object, e As EventArgs) Handles mnuPrint.Click
        Dim strError As String = String.Empty
        Dim strHtml As String = GetHtmlText(strError)
        ' A failure to build the HTML shows an error and stops before any preview window is
        ' created.
        If strError <> String.Empty Then
            SwMessageBox.ShowError(strError)
            Exit Sub
        End If
        Dim frm As New frmReportPreview
        frm.Initialize(_CurrentProject)
        ' The HTML is set after Initialize, and ShowDialog keeps the preview modal until it is
        ' closed.
        frm.WebBrowser1.DocumentText = strHtml
        frm.ShowDialog()
    End Sub
#End Region

End Class
