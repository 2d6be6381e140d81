' Exports the form's calculation results to a workbook with readable column names, and turns the
' building-zone load components for the chosen city and building type into cooling and heating
' percentages shown in labels and pie charts. dtCalculations is shared form state: the export
' handler renames, adds and removes its columns in place, so a second export finds the table
' already reshaped. UpdatePercentages fills PercentsCooling and PercentsHeating, and
' UpdatePieCharts only reads them, so it must run after they are filled. Both arrays use one slot
' order: 0 outside air, 1 skin, 2 plug, 3 people, 4 lighting. CalculateDistance stands apart and
' uses no form state.
Imports System.Collections.Generic

Imports Aldenor.Data
Imports Aldenor.IO
Imports Aldenor.Types
Imports Aldenor.Windows.Forms

Partial Public Class frmPivEnergyModelingTool
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the export from dtCalculations and dtCoolingBins. Every step is guarded by a Contains
    ''' check, so the handler can run again on a table that an earlier click already reshaped
    ''' without throwing.
    ''' </summary>
    Private Sub lnkViewDetails_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) _
        Handles lnkViewDetails.LinkClicked

        ' If the table is empty then click the calculate button
        ' and see if we can get something.
        If dtCalculations Is Nothing Then
            ' The calculate handler is called directly with Nothing for sender and event args, so
            ' it must not depend on them; it runs only when its button is enabled.
            If btnCalculate.Enabled Then
                btnCalculate_Click(Nothing, Nothing)
            End If
            ' If calculating still left no table, there is nothing to export.
            If dtCalculations Is Nothing Then Exit Sub
        End If

        ' Rename the columns.
        If dtCalculations.Columns.Contains("BTUhSkinLoadCooling") Then dtCalculations.Columns("BTUhSkinLoadCooling").ColumnName = "Skin Cooling Load"
        ' A missing column name makes Columns(...) return Nothing, and setting ColumnName on that
        ' would throw, hence the Contains guard on each rename. Renaming changes the shared table
        ' itself, so any code that later reads dtCalculations sees these display names.
        If dtCalculations.Columns.Contains("BTUhWeekdayOutsideAirActualCooling") Then dtCalculations.Columns("BTUhWeekdayOutsideAirActualCooling").ColumnName = "Weekday OA Actual Cooling"
        If dtCalculations.Columns.Contains("BTUhSaturdayOutsideAirActualCooling") Then dtCalculations.Columns("BTUhSaturdayOutsideAirActualCooling").ColumnName = "Saturday OA Actual Cooling"
        If dtCalculations.Columns.Contains("BTUhSundayOutsideAirActualCooling") Then dtCalculations.Columns("BTUhSundayOutsideAirActualCooling").ColumnName = "Sunday OA Actual Cooling"

        If dtCalculations.Columns.Contains("BTUhWeekdayLightingActualCooling") Then dtCalculations.Columns("BTUhWeekdayLightingActualCooling").ColumnName = "Weekday Lighting Actual Cooling"
        If dtCalculations.Columns.Contains("BTUhSaturdayLightingActualCooling") Then dtCalculations.Columns("BTUhSaturdayLightingActualCooling").ColumnName = "Saturday Lighting Actual Cooling"
        If dtCalculations.Columns.Contains("BTUhSundayLightingActualCooling") Then dtCalculations.Columns("BTUhSundayLightingActualCooling").ColumnName = "Sunday Lighting Actual Cooling"

        If dtCalculations.Columns.Contains("BTUhWeekdayPeopleActualCooling") Then dtCalculations.Columns("BTUhWeekdayPeopleActualCooling").ColumnName = "Weekday People Actual Cooling"
        If dtCalculations.Columns.Contains("BTUhSaturdayPeopleActualCooling") Then dtCalculations.Columns("BTUhSaturdayPeopleActualCooling").ColumnName = "Saturday People Actual Cooling"
        If dtCalculations.Columns.Contains("BTUhSundayPeopleActualCooling") Then dtCalculations.Columns("BTUhSundayPeopleActualCooling").ColumnName = "Sunday People Actual Cooling"

        If dtCalculations.Columns.Contains("BTUhWeekdayPlugActualCooling") Then dtCalculations.Columns("BTUhWeekdayPlugActualCooling").ColumnName = "Weekday Plug Actual Cooling"
        If dtCalculations.Columns.Contains("BTUhSaturdayPlugActualCooling") Then dtCalculations.Columns("BTUhSaturdayPlugActualCooling").ColumnName = "Saturday Plug Actual Cooling"
        If dtCalculations.Columns.Contains("BTUhSundayPlugActualCooling") Then dtCalculations.Columns("BTUhSundayPlugActualCooling").ColumnName = "Sunday Plug Actual Cooling"

        If dtCalculations.Columns.Contains("HourlyLoadsWeekdayCooling") Then dtCalculations.Columns("HourlyLoadsWeekdayCooling").ColumnName = "Weekday Cooling Hourly Loads"
        If dtCalculations.Columns.Contains("HourlyLoadsSaturdayCooling") Then dtCalculations.Columns("HourlyLoadsSaturdayCooling").ColumnName = "Saturday Cooling Hourly Loads"
        If dtCalculations.Columns.Contains("HourlyLoadsSundayCooling") Then dtCalculations.Columns("HourlyLoadsSundayCooling").ColumnName = "Sunday Cooling Hourly Loads"

        If dtCalculations.Columns.Contains("PercentLoadWeekdayCooling") Then dtCalculations.Columns("PercentLoadWeekdayCooling").ColumnName = "Weekday Cooling Percent Loads"
        If dtCalculations.Columns.Contains("PercentLoadSaturdayCooling") Then dtCalculations.Columns("PercentLoadSaturdayCooling").ColumnName = "Saturday Cooling Percent Loads"
        If dtCalculations.Columns.Contains("PercentLoadSundayCooling") Then dtCalculations.Columns("PercentLoadSundayCooling").ColumnName = "Sunday Cooling Percent Loads"

        ' The heating renames mirror the cooling block above them, one skin column plus weekday,
        ' Saturday and Sunday columns for each source.
        If dtCalculations.Columns.Contains("BTUhSkinLoadHeating") Then dtCalculations.Columns("BTUhSkinLoadHeating").ColumnName = "Skin Heating Load"
        If dtCalculations.Columns.Contains("BTUhWeekdayOutsideAirActualHeating") Then dtCalculations.Columns("BTUhWeekdayOutsideAirActualHeating").ColumnName = "Weekday OA Actual Heating"
        If dtCalculations.Columns.Contains("BTUhSaturdayOutsideAirActualHeating") Then dtCalculations.Columns("BTUhSaturdayOutsideAirActualHeating").ColumnName = "Saturday OA Actual Heating"
        If dtCalculations.Columns.Contains("BTUhSundayOutsideAirActualHeating") Then dtCalculations.Columns("BTUhSundayOutsideAirActualHeating").ColumnName = "Sunday OA Actual Heating"

        If dtCalculations.Columns.Contains("BTUhWeekdayLightingActualHeating") Then dtCalculations.Columns("BTUhWeekdayLightingActualHeating").ColumnName = "Weekday Lighting Actual Heating"
        If dtCalculations.Columns.Contains("BTUhSaturdayLightingActualHeating") Then dtCalculations.Columns("BTUhSaturdayLightingActualHeating").ColumnName = "Saturday Lighting Actual Heating"
        If dtCalculations.Columns.Contains("BTUhSundayLightingActualHeating") Then dtCalculations.Columns("BTUhSundayLightingActualHeating").ColumnName = "Sunday Lighting Actual Heating"

        If dtCalculations.Columns.Contains("BTUhWeekdayPeopleActualHeating") Then dtCalculations.Columns("BTUhWeekdayPeopleActualHeating").ColumnName = "Weekday People Actual Heating"
        If dtCalculations.Columns.Contains("BTUhSaturdayPeopleActualHeating") Then dtCalculations.Columns("BTUhSaturdayPeopleActualHeating").ColumnName = "Saturday People Actual Heating"
        If dtCalculations.Columns.Contains("BTUhSundayPeopleActualHeating") Then dtCalculations.Columns("BTUhSundayPeopleActualHeating").ColumnName = "Sunday People Actual Heating"

        If dtCalculations.Columns.Contains("BTUhWeekdayPlugActualHeating") Then dtCalculations.Columns("BTUhWeekdayPlugActualHeating").ColumnName = "Weekday Plug Actual Heating"
        If dtCalculations.Columns.Contains("BTUhSaturdayPlugActualHeating") Then dtCalculations.Columns("BTUhSaturdayPlugActualHeating").ColumnName = "Saturday Plug Actual Heating"
        If dtCalculations.Columns.Contains("BTUhSundayPlugActualHeating") Then dtCalculations.Columns("BTUhSundayPlugActualHeating").ColumnName = "Sunday Plug Actual Heating"

        If dtCalculations.Columns.Contains("HourlyLoadsWeekdayHeating") Then dtCalculations.Columns("HourlyLoadsWeekdayHeating").ColumnName = "Weekday Heating Hourly Loads"
        If dtCalculations.Columns.Contains("HourlyLoadsSaturdayHeating") Then dtCalculations.Columns("HourlyLoadsSaturdayHeating").ColumnName = "Saturday Heating Hourly Loads"
        If dtCalculations.Columns.Contains("HourlyLoadsSundayHeating") Then dtCalculations.Columns("HourlyLoadsSundayHeating").ColumnName = "Sunday Heating Hourly Loads"

        If dtCalculations.Columns.Contains("PercentLoadWeekdayHeating") Then dtCalculations.Columns("PercentLoadWeekdayHeating").ColumnName = "Weekday Heating Percent Loads"
        If dtCalculations.Columns.Contains("PercentLoadSaturdayHeating") Then dtCalculations.Columns("PercentLoadSaturdayHeating").ColumnName = "Saturday Heating Percent Loads"
        If dtCalculations.Columns.Contains("PercentLoadSundayHeating") Then dtCalculations.Columns("PercentLoadSundayHeating").ColumnName = "Sunday Heating Percent Loads"

        ' Extra columns that they were asking for.
        If Not dtCalculations.Columns.Contains("Weekday People Load") Then dtCalculations.Columns.Add("Weekday People Load", GetType(Decimal))
        ' New columns are added only when absent, because adding a name that already exists would
        ' throw on the second click. They are appended at the end of the table, which moves the
        ' copied values after the renamed load columns.
        If Not dtCalculations.Columns.Contains("Saturday People Load") Then dtCalculations.Columns.Add("Saturday People Load", GetType(Decimal))
        If Not dtCalculations.Columns.Contains("Sunday People Load") Then dtCalculations.Columns.Add("Sunday People Load", GetType(Decimal))

        If Not dtCalculations.Columns.Contains("Weekday Lighting Load") Then dtCalculations.Columns.Add("Weekday Lighting Load", GetType(Decimal))
        If Not dtCalculations.Columns.Contains("Saturday Lighting Load") Then dtCalculations.Columns.Add("Saturday Lighting Load", GetType(Decimal))
        If Not dtCalculations.Columns.Contains("Sunday Lighting Load") Then dtCalculations.Columns.Add("Sunday Lighting Load", GetType(Decimal))

        ' The HVAC columns are typed String because their source values are read with
        ' GetStringValue, not as decimals.
        If Not dtCalculations.Columns.Contains("Weekday HVAC Load") Then dtCalculations.Columns.Add("Weekday HVAC Load", GetType(String))
        If Not dtCalculations.Columns.Contains("Saturday HVAC Load") Then dtCalculations.Columns.Add("Saturday HVAC Load", GetType(String))
        If Not dtCalculations.Columns.Contains("Sunday HVAC Load") Then dtCalculations.Columns.Add("Sunday HVAC Load", GetType(String))

        ' Data copy.
        If dtCalculations.Columns.Contains("WeekdayPeople") Then
            ' Only WeekdayPeople is checked, and the other eight source columns are read on the
            ' same assumption. After the removals below this column is gone, so on later clicks
            ' the copy is skipped and the added columns keep the values from the first copy.
            For Each orow As DataRow In dtCalculations.Rows
                orow.Item("Weekday People Load") = orow.GetDecimalValue("WeekdayPeople", 0, 0)
                orow.Item("Saturday People Load") = orow.GetDecimalValue("SaturdayPeople", 0, 0)
                orow.Item("Sunday People Load") = orow.GetDecimalValue("SundayPeople", 0, 0)

                orow.Item("Weekday Lighting Load") = orow.GetDecimalValue("WeekdayLighting", 0, 0)
                orow.Item("Saturday Lighting Load") = orow.GetDecimalValue("SaturdayLighting", 0, 0)
                orow.Item("Sunday Lighting Load") = orow.GetDecimalValue("SundayLighting", 0, 0)

                ' The string read uses the same fallback pattern as the decimal reads but with
                ' empty strings.
                orow.Item("Weekday HVAC Load") = orow.GetStringValue("WeekdayHvac", "", "")
                orow.Item("Saturday HVAC Load") = orow.GetStringValue("SaturdayHvac", "", "")
                orow.Item("Sunday HVAC Load") = orow.GetStringValue("SundayHvac", "", "")
            Next
        End If

        ' Remove the columns we copied so we don't have duplicate.
        If dtCalculations.Columns.Contains("WeekdayPeople") Then dtCalculations.Columns.Remove("WeekdayPeople")
        ' The source columns are removed only after the loop above has copied them. Doing it the
        ' other way round would leave the new columns empty.
        If dtCalculations.Columns.Contains("SaturdayPeople") Then dtCalculations.Columns.Remove("SaturdayPeople")
        If dtCalculations.Columns.Contains("SundayPeople") Then dtCalculations.Columns.Remove("SundayPeople")

        If dtCalculations.Columns.Contains("WeekdayLighting") Then dtCalculations.Columns.Remove("WeekdayLighting")
        If dtCalculations.Columns.Contains("SaturdayLighting") Then dtCalculations.Columns.Remove("SaturdayLighting")
        If dtCalculations.Columns.Contains("SundayLighting") Then dtCalculations.Columns.Remove("SundayLighting")

        If dtCalculations.Columns.Contains("WeekdayHvac") Then dtCalculations.Columns.Remove("WeekdayHvac")
        If dtCalculations.Columns.Contains("SaturdayHvac") Then dtCalculations.Columns.Remove("SaturdayHvac")
        If dtCalculations.Columns.Contains("SundayHvac") Then dtCalculations.Columns.Remove("SundayHvac")

        ' Open.
        Dim olist As New List(Of DataTable)({dtCalculations, dtCoolingBins})
        ' The temp name has no extension, and the same base name is reused below to delete the
        ' .xls and .csv variants.
        Dim filename As String = SwFile.TempFileGetName(DalvirixGlobals.Current.TempFilePath(False), "Export", "")
        ' The folder part of the temp path is created first, so the workbook export has somewhere
        ' to write.
        SwDirectory.DirectoryEnsureExists(SwFile.FileSpecPath(filename, True))
        ' Sheet names pair with the table list by position: the first table goes on "Calculations"
        ' and the second on "Bins".
        Dim sheetnames As New List(Of String)({"Calculations", "Bins"})

        Dim errormsg As String = String.Empty
        ' Any export failure text comes back through errormsg, which is then passed to the message
        ' helper.
        frmExportBuilder.OpenWorkbookFromDataTables(olist, filename, "", sheetnames, True, errormsg)
        SwMessageBox.ShowError(errormsg)

        ' Delete the temp files.
        SwFile.FileDelete(filename & ".xls", False, "")
        ' Each extension is appended to the extensionless base name to target the temp outputs the
        ' export can leave behind.
        SwFile.FileDelete(filename & ".csv", False, "")

    End Sub

    ''' <summary>
    ''' Runs only when the city text matches one of the list items and a building type is chosen.
    ''' Otherwise it does nothing, leaves the percentage arrays untouched and shows no message.
    ''' </summary>
    Public Sub UpdatePercentages()
        Dim msg As String = String.Empty

        If cbxCity.Items.Contains(cbxCity.Text) AndAlso cbxBuildingType.Text <> String.Empty Then
            Dim DalvirixSqlData As SwDbConnection = DalvirixGlobals.Current.DalvirixConnection
            Dim sSql As String = String.Empty

            ' For "Custom Data" there is no lookup, and the zone is whatever cbxZone already
            ' shows.
            If cbxCity.Text <> "Custom Data" Then
                ' Single quotes are doubled so a name such as O'Neill stays inside the SQL string
                ' literal.
                sSql = "SELECT ClimateZone FROM WeatherLocations WHERE Location = '" & cbxCity.Text.Replace("'", "''") & "'"
                ' The looked-up zone overwrites the combo text, and that text then feeds the zone
                ' data query below.
                cbxZone.Text = DalvirixSqlData.ExecuteScalarString(sSql, msg, "")
                ' A lookup failure skips the query and goes straight to the error message.
                If msg <> String.Empty Then GoTo Show_Error
            End If

            Dim ClimateZone As String = cbxZone.Text
            ' The query adds the five components for each mode into CoolingTotal and HeatingTotal.
            ' Each percentage below is one component divided by that total.
            sSql = "SELECT *, (CoolingSkin + CoolingLighting + CoolingPeople + CoolingPlug + CoolingOutsideAir) AS CoolingTotal, " &
                            "(HeatingSkin + HeatingLighting + HeatingPeople + HeatingPlug + HeatingOutsideAir) AS HeatingTotal " &
                            "FROM BuildingZoneData " &
                            "WHERE BuildingType = '" & cbxBuildingType.Text.Replace("'", "''") & "' AND ClimateZone = '" & ClimateZone.Replace("'", "''") & "'"

            ' Percentages are computed only when the query reports no error in msg.
            Dim dRow As DataRow = DalvirixSqlData.ExecuteDataRow(sSql, msg)
            If msg = String.Empty Then
                ' A zero total is replaced with 1 so the divisions below cannot divide by zero.
                ' The warning is still set, so the charts update and then the message box appears.
                If dRow.GetDecimalValue("CoolingTotal", 0, 0) = 0 Then
                    dRow.Item("CoolingTotal") = 1
                    msg = "Percentage values are unavailable."
                End If
                If dRow.GetDecimalValue("HeatingTotal", 0, 0) = 0 Then
                    dRow.Item("HeatingTotal") = 1
                    msg = "Percentage values are unavailable."
                End If
                ' Each slot is component / total * 100; for example CoolingSkin 250 with
                ' CoolingTotal 1000 gives 25 in slot 1. Slots are filled out of textual order, but
                ' the index, not the statement order, fixes the slot that UpdatePieCharts maps to
                ' its labels and chart points.
                PercentsCooling(1) = dRow.GetDecimalValue("CoolingSkin", 0, 0) / dRow.GetDecimalValue("CoolingTotal", 0, 0) * 100 '"Skin"
                PercentsCooling(4) = dRow.GetDecimalValue("CoolingLighting", 0, 0) / dRow.GetDecimalValue("CoolingTotal", 0, 0) * 100 '"Lighting"
                PercentsCooling(3) = dRow.GetDecimalValue("CoolingPeople", 0, 0) / dRow.GetDecimalValue("CoolingTotal", 0, 0) * 100 '"People"
                PercentsCooling(2) = dRow.GetDecimalValue("CoolingPlug", 0, 0) / dRow.GetDecimalValue("CoolingTotal", 0, 0) * 100 '"Plug"
                PercentsCooling(0) = dRow.GetDecimalValue("CoolingOutsideAir", 0, 0) / dRow.GetDecimalValue("CoolingTotal", 0, 0) * 100 '"OutsideAir"

                ' Heating uses the same slot order as cooling, so both charts label their points
                ' the same way.
                PercentsHeating(1) = dRow.GetDecimalValue("HeatingSkin", 0, 0) / dRow.GetDecimalValue("HeatingTotal", 0, 0) * 100 '"Skin"
                PercentsHeating(4) = dRow.GetDecimalValue("HeatingLighting", 0, 0) / dRow.GetDecimalValue("HeatingTotal", 0, 0) * 100 '"Lighting"
                PercentsHeating(3) = dRow.GetDecimalValue("HeatingPeople", 0, 0) / dRow.GetDecimalValue("HeatingTotal", 0, 0) * 100 '"People"
                PercentsHeating(2) = dRow.GetDecimalValue("HeatingPlug", 0, 0) / dRow.GetDecimalValue("HeatingTotal", 0, 0) * 100 '"Plug"
                PercentsHeating(0) = dRow.GetDecimalValue("HeatingOutsideAir", 0, 0) / dRow.GetDecimalValue("HeatingTotal", 0, 0) * 100 '"OutsideAir"

                UpdatePieCharts()
            End If

' Reached both by the GoTo after a failed zone lookup and by falling through. It shows lookup
' errors, query errors, and the zero-total warning.
Show_Error:
            If msg <> String.Empty Then MessageBox.Show(msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Labels show the rounded value from SwMath.Round with a percent sign, while the charts
    ''' receive the unrounded values, so the chart slices are not affected by label rounding.
    ''' </summary>
    Private Sub UpdatePieCharts()
        lblOutsideAirCooling.Text = SwMath.Round(PercentsCooling(0), 0.1).ToString & "%"
        lblSkinCooling.Text = SwMath.Round(PercentsCooling(1), 0.1).ToString & "%"
        lblPlugCooling.Text = SwMath.Round(PercentsCooling(2), 0.1).ToString & "%"
        lblPeopleCooling.Text = SwMath.Round(PercentsCooling(3), 0.1).ToString & "%"
        lblLightingCooling.Text = SwMath.Round(PercentsCooling(4), 0.1).ToString & "%"
        Dim iIndex As Integer = 0
        ' The For Each runs through the array in index order, so array slot n sets point n; the
        ' series must already hold at least as many points as the array has elements.
        For Each dVal As Decimal In PercentsCooling
            chtCooling.Series(0).Points(iIndex).SetValueY(dVal)
            iIndex += 1
        Next
        ' ResetAutoValues makes the chart recompute its automatically calculated values after the
        ' point values change.
        chtCooling.ResetAutoValues()

        lblOutsideAirHeating.Text = SwMath.Round(PercentsHeating(0), 0.1).ToString & "%"
        lblSkinHeating.Text = SwMath.Round(PercentsHeating(1), 0.1).ToString & "%"
        lblPlugHeating.Text = SwMath.Round(PercentsHeating(2), 0.1).ToString & "%"
        lblPeopleHeating.Text = SwMath.Round(PercentsHeating(3), 0.1).ToString & "%"
        lblLightingHeating.Text = SwMath.Round(PercentsHeating(4), 0.1).ToString & "%"
        iIndex = 0
        For Each dVal As Decimal In PercentsHeating
            chtHeating.Series(0).Points(iIndex).SetValueY(dVal)
            iIndex += 1
        Next
        chtHeating.ResetAutoValues()

    End Sub

    ''' <summary>
    ''' Estimates distance on a flat grid: the latitude and longitude differences in degrees are
    ''' each scaled by a circumference-per-360 factor and combined with Pythagoras. If the scaled
    ''' latitude difference is 3 and the scaled longitude difference is 4, the result is 5. A 1
    ''' degree latitude change alone gives 24859.82 / 360, about 69.06.
    ''' </summary>
    Public Shared Function CalculateDistance(ByVal Lat1 As Double, ByVal Lng1 As Double, ByVal Lat2 As Double, ByVal Lng2 As Double) As Double

        ' The work is done in Decimal. The value is widened to Double for Math.Sqrt, and the
        ' Decimal result is converted to the Double return type.
        Dim dLat As Decimal = (CType(Lat1, Decimal) - CType(Lat2, Decimal)) * 24859.82D / 360
        Dim dLng As Decimal = (CType(Lng1, Decimal) - CType(Lng2, Decimal)) * 24901.55D / 360
        Return CType(Math.Sqrt(dLat * dLat + dLng * dLng), Decimal)

    End Function

End Class
