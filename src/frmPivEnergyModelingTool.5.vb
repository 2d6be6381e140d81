Imports System.Text

Imports Aldenor.Types
Imports Aldenor.Windows.Forms

Partial Public Class frmPivEnergyModelingTool
    Inherits System.Windows.Forms.Form

#Region "calculation"
    ''' <summary>
    ''' The calculation of shared/piv-calculation.md: fills dtCalculations (24 hourly rows),
    ''' dtCoolingBins (one row per weather bin) and every result box.
    ''' </summary>
    Friend Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click
        Dim strError As String = String.Empty
        Dim dtSchedule As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable("SELECT * FROM Schedules WHERE BuildingType = @BuildingType ORDER BY Hour", "Schedules", strError, New SwParameter("@BuildingType", cbxBuildingType.Text))
        Dim dtChiller As DataTable = Nothing
        If strError = String.Empty Then dtChiller = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable("SELECT KwPerTon FROM ChillerTypes WHERE ChillerType = @ChillerType", "ChillerTypes", strError, New SwParameter("@ChillerType", cbxTypeOfChillers.Text))
        If strError = String.Empty AndAlso dtSchedule.Rows.Count = 0 Then strError = "No schedule found for building type " & cbxBuildingType.Text
        If strError = String.Empty AndAlso dtChiller.Rows.Count = 0 Then strError = "No kW per ton found for chiller type " & cbxTypeOfChillers.Text
        If strError <> String.Empty Then
            SwMessageBox.ShowError(strError)
            Exit Sub
        End If

        ' Share slots: 0 OutsideAir, 1 Skin, 2 Plug, 3 People, 4 Lighting.
        Const kOA As Integer = 0, kSkin As Integer = 1, kPlug As Integer = 2, kPeople As Integer = 3, kLighting As Integer = 4
        ' Pump kW per GPM at 100 ft head, 70 % efficiency: 100 / (3960 × 0.7) × 0.746.
        Const kWPerGpm As Double = 0.0269

        ' Inputs; index 0 is Cooling, 1 is Heating.
        Dim modes() As String = {"Cooling", "Heating"}
        Dim Q() As Double = {CDbl(nudCoolingGPM.Value), CDbl(nudHeatingGPM.Value)}
        Dim SAS() As Double = {CDbl(nudSasCooling.Value), CDbl(nudSasHeating.Value)}
        Dim IAS() As Double = {CDbl(nudIasCooling.Value), CDbl(nudIasHeating.Value)}
        Dim dT() As Double = {CDbl(nudDeltaTCooling.Value), CDbl(nudDeltaTHeating.Value)}
        Dim designLoad() As Double = {500 * Q(0) * dT(0), 500 * Q(1) * dT(1)} ' design load D = 500 × Q × ΔT (BTUh)
        Dim p()() As Double = {PercentsCooling.Select(Function(x) CDbl(x) / 100).ToArray, PercentsHeating.Select(Function(x) CDbl(x) / 100).ToArray}
        Dim boolOAVariable As Boolean = optVariableOA.Checked
        Dim N As Integer = CInt(nudQuantityOfChillers.Value)
        Dim tons As Double = CDbl(nudTotalSizeOfChillers.Value)
        Dim kwt As Double = CDbl(dtChiller.Rows(0)("KwPerTon"))
        Dim costPD As Double = CDbl(nudPdCost.Value), costPI As Double = CDbl(nudPiCost.Value)
        Dim rate As Double = CDbl(nudUtility.Value)
        Dim i As Double = CDbl(nudInflation.Value) / 100
        Dim annual As Double = CDbl(nudAnnualKwh.Value)

        ' Schedules per day slot d and hour h; plug loads follow lighting; oa = people when OA is variable, else 1.
        Dim days() As String = {"Weekday", "Saturday", "Sunday"}
        Dim w() As Double = {5 / 7, 1 / 7, 1 / 7} ' day weights
        Dim nHours As Integer = dtSchedule.Rows.Count
        Dim people(2, nHours - 1), lighting(2, nHours - 1), onv(2, nHours - 1), oa(2, nHours - 1) As Double
        For h = 0 To nHours - 1
            For di = 0 To 2
                people(di, h) = CDbl(dtSchedule.Rows(h)(days(di) & "People"))
                lighting(di, h) = CDbl(dtSchedule.Rows(h)(days(di) & "Lighting"))
                onv(di, h) = If(String.Equals(CStr(dtSchedule.Rows(h)(days(di) & "Hvac")), "On", StringComparison.OrdinalIgnoreCase), 1, 0)
                oa(di, h) = If(boolOAVariable, people(di, h), 1)
            Next
        Next

        ' dtCalculations: the hourly loads.
        Dim dtCalc As New DataTable("Calculations")
        dtCalc.Columns.Add("Hour", GetType(Integer))
        For Each strDay In days
            dtCalc.Columns.Add(strDay & "People", GetType(Decimal))
            dtCalc.Columns.Add(strDay & "Lighting", GetType(Decimal))
            dtCalc.Columns.Add(strDay & "Hvac", GetType(String))
        Next
        For Each m In modes
            dtCalc.Columns.Add("BTUhSkinLoad" & m, GetType(Double))
            For Each part In {"OutsideAir", "Lighting", "People", "Plug"}
                For Each strDay In days
                    dtCalc.Columns.Add("BTUh" & strDay & part & "Actual" & m, GetType(Double))
                Next
            Next
            For Each prefix In {"HourlyLoads", "PercentLoad"}
                For Each strDay In days
                    dtCalc.Columns.Add(prefix & strDay & m, GetType(Double))
                Next
            Next
        Next
        For h = 0 To nHours - 1
            Dim r As DataRow = dtCalc.NewRow
            r("Hour") = dtSchedule.Rows(h)("Hour")
            For Each strDay In days
                r(strDay & "People") = dtSchedule.Rows(h)(strDay & "People")
                r(strDay & "Lighting") = dtSchedule.Rows(h)(strDay & "Lighting")
                r(strDay & "Hvac") = dtSchedule.Rows(h)(strDay & "Hvac")
            Next
            For mi = 0 To 1
                Dim m As String = modes(mi)
                Dim skin As Double = p(mi)(kSkin) * designLoad(mi) ' BTUhSkinLoad = p(Skin) × D
                r("BTUhSkinLoad" & m) = skin
                For di = 0 To 2
                    Dim strDay As String = days(di)
                    Dim oaLoad As Double = onv(di, h) * p(mi)(kOA) * designLoad(mi) * oa(di, h)                 ' on × p(OA) × D × oa
                    Dim lightingLoad As Double = onv(di, h) * p(mi)(kLighting) * designLoad(mi) * lighting(di, h) ' on × p(Lighting) × D × Lighting
                    Dim peopleLoad As Double = onv(di, h) * p(mi)(kPeople) * designLoad(mi) * people(di, h)      ' on × p(People) × D × People
                    Dim plugLoad As Double = onv(di, h) * p(mi)(kPlug) * designLoad(mi) * lighting(di, h)        ' on × p(Plug) × D × Lighting
                    Dim hourly As Double = onv(di, h) * (skin + oaLoad + lightingLoad + peopleLoad + plugLoad)
                    r("BTUh" & strDay & "OutsideAirActual" & m) = oaLoad
                    r("BTUh" & strDay & "LightingActual" & m) = lightingLoad
                    r("BTUh" & strDay & "PeopleActual" & m) = peopleLoad
                    r("BTUh" & strDay & "PlugActual" & m) = plugLoad
                    r("HourlyLoads" & strDay & m) = hourly
                    r("PercentLoad" & strDay & m) = hourly / designLoad(mi) * 100 ' HourlyLoads / D × 100
                Next
            Next
            dtCalc.Rows.Add(r)
        Next

        ' dtCoolingBins: one row per weather bin.
        Dim dtBins As New DataTable("CoolingBins")
        dtBins.Columns.Add("Temperature", GetType(Double))
        dtBins.Columns.Add("Hours", GetType(Double))
        For Each m In modes
            dtBins.Columns.Add(m & "Hours", GetType(Double))
            dtBins.Columns.Add(m & "PercentLoad", GetType(Double))
            dtBins.Columns.Add("Pd" & m & "Gpm", GetType(Double))
            dtBins.Columns.Add("Pi" & m & "Gpm", GetType(Double))
        Next
        Dim Tmax As Double = Double.MinValue, Tmin As Double = Double.MaxValue
        For Each wrow As DataRow In dtWeatherData.Rows
            Tmax = Math.Max(Tmax, CDbl(wrow("Temperature")))
            Tmin = Math.Min(Tmin, CDbl(wrow("Temperature")))
        Next
        ' A factor is 0 where its denominator is not positive, and is held between 0 and 1.
        Dim factor = Function(num As Double, den As Double) If(den <= 0, 0, Math.Max(0, Math.Min(1, num / den)))

        ' Sums over every bin, hour and day slot that runs, weighted by its hours.
        Dim sumHrs(1), sumLF(1), sumPD(1), sumPI(1), pumpKwh(1) As Double
        Dim condenserKwh, chillerKwh As Double
        Dim kWcond As Double = kWPerGpm * 3 * tons / N ' one condenser pump per running chiller, 3 GPM per ton of one chiller
        For Each wrow As DataRow In dtWeatherData.Rows
            Dim T As Double = CDbl(wrow("Temperature"))
            Dim binHours As Double = CDbl(wrow("Hours"))
            Dim fSkin() As Double = {factor(T - IAS(0), Tmax - IAS(0)), factor(IAS(1) - T, IAS(1) - Tmin)}
            Dim fOA() As Double = {factor(T - SAS(0), Tmax - SAS(0)), factor(SAS(1) - T, SAS(1) - Tmin)}
            Dim runs() As Boolean = {T > SAS(0), T < IAS(1)} ' cooling above the supply air set point, heating below the indoor set point
            Dim brow As DataRow = dtBins.NewRow
            brow("Temperature") = T
            brow("Hours") = binHours
            For mi = 0 To 1
                Dim binHrs As Double = 0, binLF As Double = 0, binPD As Double = 0, binPI As Double = 0
                For di = 0 To 2
                    For h = 0 To nHours - 1
                        If Not runs(mi) OrElse onv(di, h) = 0 Then Continue For
                        ' LF = min(1, p(Skin) × fSkin + p(OA) × fOA × oa + (p(Lighting) + p(Plug)) × Lighting + p(People) × People)
                        Dim LF As Double = Math.Min(1, p(mi)(kSkin) * fSkin(mi) + p(mi)(kOA) * fOA(mi) * oa(di, h) + (p(mi)(kLighting) + p(mi)(kPlug)) * lighting(di, h) + p(mi)(kPeople) * people(di, h))
                        If LF <= 0 Then Continue For
                        Dim hrs As Double = binHours * w(di) / 24
                        Dim fPI As Double = LF            ' a PIV holds the design ΔT
                        Dim fPD As Double = Math.Sqrt(LF) ' a PDV overflows at part load
                        binHrs += hrs
                        binLF += hrs * LF
                        binPD += hrs * fPD
                        binPI += hrs * fPI
                        pumpKwh(mi) += hrs * kWPerGpm * Q(mi) * (fPD ^ 3 - fPI ^ 3) ' pump kW follows flow cubed
                        If mi = 0 Then
                            ' Chillers stage on flow: running = Ceiling(N × f), at least 1.
                            condenserKwh += hrs * kWcond * (Math.Max(1, Math.Ceiling(N * fPD)) - Math.Max(1, Math.Ceiling(N * fPI)))
                            ' 1 % more chiller energy for each °F the water ΔT falls below design.
                            chillerKwh += hrs * tons * LF * kwt * 0.01 * (dT(0) - dT(0) * LF / fPD)
                        End If
                    Next
                Next
                sumHrs(mi) += binHrs
                sumLF(mi) += binLF
                sumPD(mi) += binPD
                sumPI(mi) += binPI
                brow(modes(mi) & "Hours") = binHrs
                brow(modes(mi) & "PercentLoad") = If(binHrs > 0, binLF / binHrs * 100, 0)
                brow("Pd" & modes(mi) & "Gpm") = If(binHrs > 0, Q(mi) * binPD / binHrs, 0)
                brow("Pi" & modes(mi) & "Gpm") = If(binHrs > 0, Q(mi) * binPI / binHrs, 0)
            Next
            dtBins.Rows.Add(brow)
        Next

        ' Results.
        Dim pdGpm(1), piGpm(1) As Double
        For mi = 0 To 1
            pdGpm(mi) = If(sumHrs(mi) > 0, Q(mi) * sumPD(mi) / sumHrs(mi), 0) ' mean Q × fPD
            piGpm(mi) = If(sumHrs(mi) > 0, Q(mi) * sumPI(mi) / sumHrs(mi), 0) ' mean Q × fPI
        Next
        Dim pdDegrees As Double = If(sumPD(0) > 0, dT(0) * sumLF(0) / sumPD(0), 0) ' ΔT × Σ(LF × hrs) / Σ(fPD × hrs)
        Dim coolingKwh As Double = chillerKwh + pumpKwh(0) + condenserKwh
        Dim totalKwh As Double = coolingKwh + pumpKwh(1)
        Dim totalDollars As Double = totalKwh * rate
        Dim totalPercent As Double = If(annual > 0, totalKwh / annual * 100, 0)
        ' Years until the savings, growing by i a year, pay back costPI − costPD.
        Dim roiYears As Double = 0
        If costPI - costPD > 0 Then roiYears = If(i = 0, (costPI - costPD) / totalDollars, Math.Log(1 + (costPI - costPD) * i / totalDollars) / Math.Log(1 + i))
        ' Ten years of savings growing by i a year.
        Dim inflationValue As Double = If(i = 0, 10 * totalDollars, totalDollars * ((1 + i) ^ 10 - 1) / i)
        ' LEED v4 points: one per energy cost improvement threshold reached.
        Dim leedThresholds() As Double = {6, 8, 10, 12, 14, 16, 18, 20, 22, 24, 26, 29, 32, 35, 38, 42, 46, 50}
        Dim leed As Integer = leedThresholds.Where(Function(x) totalPercent >= x).Count

        txtPdCoolingGpm.Text = pdGpm(0).ToString("N1")
        txtPiCoolingGpm.Text = piGpm(0).ToString("N1")
        txtSavingsCoolingGpm.Text = (pdGpm(0) - piGpm(0)).ToString("N1")
        txtPdHeatingGpm.Text = pdGpm(1).ToString("N1")
        txtPiHeatingGpm.Text = piGpm(1).ToString("N1")
        txtSavingsHeatingGpm.Text = (pdGpm(1) - piGpm(1)).ToString("N1")
        txtPdCoolingDegrees.Text = pdDegrees.ToString("N1")
        Dim kwh() As Double = {chillerKwh, pumpKwh(0), condenserKwh, coolingKwh, pumpKwh(1), totalKwh}
        Dim kwhBoxes() As TextBox = {txtChillerKwh, txtChwKwh, txtCondenserKwh, txtCoolingKwh, txtHeatingKwh, txtTotalKwh}
        Dim btuhBoxes() As TextBox = {txtChillerBtuh, txtChwBtuh, txtCondenserBtuh, txtCoolingBtuh, txtHeatingBtuh, txtTotalBtuh}
        Dim dollarBoxes() As TextBox = {txtChillerDollars, txtChwDollars, txtCondenserDollars, txtCoolingDollars, txtHeatingDollars, txtTotalDollars}
        For k = 0 To kwh.Length - 1
            kwhBoxes(k).Text = kwh(k).ToString("N0")
            btuhBoxes(k).Text = (kwh(k) * 3412).ToString("N0") ' kWh × 3412
            dollarBoxes(k).Text = (kwh(k) * rate).ToString("N0") ' kWh × rate
        Next
        txtTotalPercent.Text = totalPercent.ToString("N1")
        txtRoiYears.Text = roiYears.ToString("N1")
        txtInflationValue.Text = inflationValue.ToString("N0")
        txtLeed.Text = leed.ToString

        dtCalculations = dtCalc
        dtCoolingBins = dtBins

        If DalvirixGlobals.Current.DeveloperMode Then
            Dim frm As New frmPivEnergyModelingDiagnostic
            frm.Initialize(dtCalculations, dtCoolingBins)
            frm.Show()
        End If
    End Sub
#End Region

#Region "report"
    ''' <summary>
    ''' The report body: customer information, inputs, load shares and results.
    ''' </summary>
    Private Function GenerateHtmlReportPage(ByRef strError As String) As String
        Dim sb As New StringBuilder
        sb.Append("<h2>" & System.Net.WebUtility.HtmlEncode(Me.Text) & "</h2>")
        sb.Append(_CurrentProject.GenerateHtmlCustomerInformationTable())

        AppendHtmlTable(sb, {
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

        Dim shareNames() As String = {"Outside air", "Skin", "Plug", "People", "Lighting"}
        Dim shares(shareNames.Length, 2) As String
        shares(0, 0) = "Load share"
        shares(0, 1) = "Cooling (%)"
        shares(0, 2) = "Heating (%)"
        For k = 0 To shareNames.Length - 1
            shares(k + 1, 0) = shareNames(k)
            shares(k + 1, 1) = PercentsCooling(k).ToString("N1")
            shares(k + 1, 2) = PercentsHeating(k).ToString("N1")
        Next
        AppendHtmlTable(sb, shares)

        AppendHtmlTable(sb, {
            {"Flow", "PDV (GPM)", "PIV (GPM)", "Savings (GPM)"},
            {"Cooling", txtPdCoolingGpm.Text, txtPiCoolingGpm.Text, txtSavingsCoolingGpm.Text},
            {"Heating", txtPdHeatingGpm.Text, txtPiHeatingGpm.Text, txtSavingsHeatingGpm.Text}})

        AppendHtmlTable(sb, {
            {"Energy savings", "kWh", "BTU", "$"},
            {"Chiller", txtChillerKwh.Text, txtChillerBtuh.Text, txtChillerDollars.Text},
            {"Chilled water pumps", txtChwKwh.Text, txtChwBtuh.Text, txtChwDollars.Text},
            {"Condenser pumps", txtCondenserKwh.Text, txtCondenserBtuh.Text, txtCondenserDollars.Text},
            {"Cooling", txtCoolingKwh.Text, txtCoolingBtuh.Text, txtCoolingDollars.Text},
            {"Heating", txtHeatingKwh.Text, txtHeatingBtuh.Text, txtHeatingDollars.Text},
            {"Total", txtTotalKwh.Text, txtTotalBtuh.Text, txtTotalDollars.Text}})

        AppendHtmlTable(sb, {
            {"Result", "Value"},
            {"Mean cooling water ΔT with PDVs (°F)", txtPdCoolingDegrees.Text},
            {"Savings of annual electricity (%)", txtTotalPercent.Text},
            {"Return on investment (years)", txtRoiYears.Text},
            {"Ten-year value with inflation ($)", txtInflationValue.Text},
            {"LEED points", txtLeed.Text}})
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Appends one scheduledata table; row 0 is the header.
    ''' </summary>
    Private Sub AppendHtmlTable(sb As StringBuilder, cells(,) As String)
        sb.Append("<table class=""scheduledata"" cellpadding=""2"">")
        For intRow = 0 To cells.GetUpperBound(0)
            sb.Append("<tr>")
            For intColumn = 0 To cells.GetUpperBound(1)
                Dim strTag As String = If(intRow = 0, "th", "td")
                sb.Append("<" & strTag & ">" & System.Net.WebUtility.HtmlEncode(cells(intRow, intColumn)) & "</" & strTag & ">")
            Next
            sb.Append("</tr>")
        Next
        sb.Append("</table><br/>")
    End Sub

    Private Sub mnuPrint_Click(sender As Object, e As EventArgs) Handles mnuPrint.Click
        Dim strError As String = String.Empty
        Dim html As String = GetHtmlText(strError)
        If strError <> String.Empty Then
            SwMessageBox.ShowError(strError)
            Exit Sub
        End If
        Dim frm As New frmReportPreview
        frm.Initialize(_CurrentProject)
        frm.WebBrowser1.DocumentText = html
        frm.ShowDialog()
    End Sub
#End Region

End Class
