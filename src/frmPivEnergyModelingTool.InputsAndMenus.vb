Imports Aldenor.Data
Imports Aldenor.IO
Imports Aldenor.Types
Imports Aldenor.Windows.Forms

Partial Public Class frmPivEnergyModelingTool
    Inherits System.Windows.Forms.Form

    ' Set while UpdatePercentages runs, so its own change of cbxZone does not start it again.
    Private _UpdatingInputs As Boolean

#Region "Properties"
    ''' <summary>
    ''' Five load shares in slot order 0 OutsideAir, 1 Skin, 2 Plug, 3 People, 4 Lighting.
    ''' UpdatePercentages fills them, the modify link edits them, and Save and Open write and read
    ''' them by index.
    ''' </summary>
    Friend Property PercentsCooling As Decimal()
        Get
            Return _PercentsCooling
        End Get
        Set(value As Decimal())
            _PercentsCooling = value
        End Set
    End Property

    ''' <summary>
    ''' Same five-slot layout as PercentsCooling, holding the heating shares.
    ''' </summary>
    Friend Property PercentsHeating As Decimal()
        Get
            Return _PercentsHeating
        End Get
        Set(value As Decimal())
            _PercentsHeating = value
        End Set
    End Property

    ''' <summary>
    ''' The weather bins: Temperature (°F) and Hours a year, one row per bin.
    ''' </summary>
    Friend Property dtWeatherData As DataTable
        Get
            Return _dtWeatherData
        End Get
        Set(value As DataTable)
            _dtWeatherData = value
        End Set
    End Property

    ''' <summary>
    ''' Set to Nothing whenever an input changes. View Details then recalculates instead of showing
    ''' results from older inputs.
    ''' </summary>
    Friend Property dtCalculations As DataTable
        Get
            Return _dtCalculations
        End Get
        Set(value As DataTable)
            _dtCalculations = value
        End Set
    End Property

    ''' <summary>
    ''' Exported by View Details as the "Bins" sheet next to the calculations.
    ''' </summary>
    Friend Property dtCoolingBins As DataTable
        Get
            Return _dtCoolingBins
        End Get
        Set(value As DataTable)
            _dtCoolingBins = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Must run before the form is used. New Decimal(4) {} allocates indexes 0 to 4, which is the
    ''' five slots UpdatePieCharts and Save index. "Custom Data" is added after the database cities,
    ''' so it is the last item. Calculate starts disabled because no weather data is loaded yet.
    ''' </summary>
    Public Sub Initialize(ByVal intMode As Integer)
        _CurrentProject = New DalvirixProject
        PercentsCooling = New Decimal(4) {}
        PercentsHeating = New Decimal(4) {}
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "frmPivEnergyModelingTool")

        FillComboBox(cbxCity, "SELECT Location FROM WeatherLocations ORDER BY Location")
        cbxCity.Items.Add("Custom Data")
        FillComboBox(cbxBuildingType, "SELECT DISTINCT BuildingType FROM BuildingZoneData ORDER BY BuildingType")
        FillComboBox(cbxZone, "SELECT DISTINCT ClimateZone FROM BuildingZoneData ORDER BY ClimateZone")
        FillComboBox(cbxTypeOfChillers, "SELECT ChillerType FROM ChillerTypes ORDER BY ChillerType")
        EnableCalculate()
    End Sub

    ''' <summary>
    ''' Each row's first column is appended as text. Items are never cleared, so filling the same
    ''' box twice would list every entry twice. On a query error the box is left as it was.
    ''' </summary>
    Private Sub FillComboBox(ByVal cbx As ComboBox, ByVal strSql As String)
        Dim strError As String = String.Empty
        Dim dt As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, strError)
        If strError <> String.Empty Then
            SwMessageBox.ShowError(strError)
            Return
        End If
        For Each dr As DataRow In dt.Rows
            cbx.Items.Add(dr(0).ToString)
        Next
    End Sub

    ''' <summary>
    ''' Calculate needs a city from the list, a building type, a chiller type and weather bins.
    ''' </summary>
    Friend Sub EnableCalculate()
        ' Items.Contains rejects typed text that matches no list entry. For example, "Custom Data"
        ' with no uploaded table still leaves Calculate disabled, because dtWeatherData is
        ' Nothing.
        btnCalculate.Enabled = cbxCity.Items.Contains(cbxCity.Text) AndAlso cbxBuildingType.Text <> String.Empty AndAlso
            cbxTypeOfChillers.Text <> String.Empty AndAlso dtWeatherData IsNot Nothing AndAlso dtWeatherData.Rows.Count > 0
    End Sub

#Region "Inputs"
    ''' <summary>
    ''' A city from the database brings its weather bins; "Custom Data" has none until a table is uploaded.
    ''' </summary>
    Private Sub cbxCity_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxCity.SelectedIndexChanged
        ' Cleared first so that a failed query, or a switch to "Custom Data", cannot leave the
        ' previous city's bins in place.
        dtWeatherData = Nothing
        If cbxCity.SelectedIndex >= 0 AndAlso cbxCity.Text <> "Custom Data" Then
            Dim strError As String = String.Empty
            Dim dt As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable("SELECT Temperature, Hours FROM WeatherData WHERE Location = @Location ORDER BY Temperature", "WeatherData", strError, New SwParameter("@Location", cbxCity.Text))
            If strError = String.Empty Then dtWeatherData = dt Else SwMessageBox.ShowError(strError)
        End If
        ' This also recomputes the load shares, which can rewrite cbxZone for a database city.
        InputsChanged()
    End Sub

    ''' <summary>
    ''' One handler serves both building type and zone, since either one changes the
    ''' BuildingZoneData row used for the shares.
    ''' </summary>
    Private Sub cbxZone_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxBuildingType.SelectedIndexChanged, cbxZone.SelectedIndexChanged
        InputsChanged()
    End Sub

    Private Sub InputsChanged()
        If _UpdatingInputs Then Return
        _UpdatingInputs = True
        Try
            UpdatePercentages()
        Finally
            _UpdatingInputs = False
        End Try
        dtCalculations = Nothing
        EnableCalculate()
    End Sub

    Private Sub cbxTypeOfChillers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxTypeOfChillers.SelectedIndexChanged
        ' Chiller type does not enter UpdatePercentages, so only the stale results are cleared.
        dtCalculations = Nothing
        EnableCalculate()
    End Sub

    ''' <summary>
    ''' A known zip selects the nearest city; an unknown one changes nothing.
    ''' </summary>
    Private Sub txtZip_TextChanged(sender As Object, e As EventArgs) Handles txtZip.TextChanged
        ' This runs on every keystroke. A partial zip usually matches no row and returns early, so
        ' the city only changes once a full known zip is typed.
        Dim strError As String = String.Empty
        Dim conn As SwDbConnection = DalvirixGlobals.Current.DalvirixConnection
        Dim drZip As DataRow = conn.ExecuteDataRow("SELECT Latitude, Longitude FROM ZipCodes WHERE Zip = @Zip", strError, New SwParameter("@Zip", txtZip.Text.Trim))
        If drZip Is Nothing OrElse strError <> String.Empty Then Return

        Dim dtLocations As DataTable = conn.ExecuteDataTable("SELECT Location, Latitude, Longitude FROM WeatherLocations", strError)
        If strError <> String.Empty Then Return
        Dim strNearest As String = String.Empty
        Dim dblNearest As Double = Double.MaxValue
        For Each dr As DataRow In dtLocations.Rows
            ' Missing coordinates default to 0. The strict less-than keeps the first location when
            ' two are equally near.
            Dim dblDistance As Double = CalculateDistance(drZip.GetDecimalValue("Latitude", 0, 0), drZip.GetDecimalValue("Longitude", 0, 0), dr.GetDecimalValue("Latitude", 0, 0), dr.GetDecimalValue("Longitude", 0, 0))
            If dblDistance < dblNearest Then
                dblNearest = dblDistance
                strNearest = dr.GetStringValue("Location", "", "")
            End If
        Next
        ' Setting SelectedItem raises cbxCity_SelectedIndexChanged, which loads that city's
        ' weather bins and recomputes the shares.
        If strNearest <> String.Empty Then cbxCity.SelectedItem = strNearest
    End Sub

    ''' <summary>
    ''' A CSV file of Temperature,Hours rows becomes the weather data of the "Custom Data" city; rows that are not two
    ''' numbers, such as the header, are skipped. The climate zone is then picked in cbxZone.
    ''' </summary>
    Private Sub mnuUploadWeatherTable_Click(sender As Object, e As EventArgs) Handles mnuUploadWeatherTable.Click
        Dim strFileName As String = SwFile.GetFileOpen(DalvirixGlobals.Current.CurrentSchedulesFolder(False), "*.csv", mnuUploadWeatherTable.Text, "(*.csv)|*.csv", True)
        If strFileName = String.Empty Then Return
        Dim strError As String = String.Empty
        Dim strText As String = SwFile.FileReadAll(strFileName, strError)

        Dim dt As New DataTable("WeatherData")
        dt.Columns.Add("Temperature", GetType(Double))
        dt.Columns.Add("Hours", GetType(Double))
        ' Splitting on both CR and LF and dropping empty entries handles Windows and Unix line
        ' endings alike.
        For Each strLine As String In strText.Split(New String() {vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim strFields() As String = strLine.Split(","c)
            Dim dblTemperature, dblHours As Double
            ' Invariant culture makes "72.5" parse the same in any locale. For example, "72.5,120"
            ' becomes the row (72.5, 120), the header "Temperature,Hours" fails TryParse and is
            ' skipped, and fields after the second are ignored.
            If strFields.Length >= 2 AndAlso Double.TryParse(strFields(0), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, dblTemperature) AndAlso
                Double.TryParse(strFields(1), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, dblHours) Then
                dt.Rows.Add(dblTemperature, dblHours)
            End If
        Next
        If dt.Rows.Count = 0 Then
            SwMessageBox.ShowError("No Temperature,Hours rows could be read from " & strFileName & ". " & strError)
            Return
        End If

        ' This must come before the table is assigned. Selecting "Custom Data" raises
        ' cbxCity_SelectedIndexChanged, which sets dtWeatherData to Nothing and would wipe the
        ' uploaded table if the assignment came first.
        cbxCity.SelectedItem = "Custom Data"
        dtWeatherData = dt
        dtCalculations = Nothing
        EnableCalculate()
    End Sub

    Private Sub lnkModifyCooling_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkModifyCooling.LinkClicked
        ModifyPercentages(PercentsCooling)
    End Sub

    Private Sub lnkModifyHeating_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkModifyHeating.LinkClicked
        ModifyPercentages(PercentsHeating)
    End Sub

    ''' <summary>
    ''' OK writes the new shares into the array and redraws the pies; Cancel changes nothing.
    ''' </summary>
    Private Sub ModifyPercentages(ByVal decPercents() As Decimal)
        ' An array is a reference type, so the dialog receives the form's own PercentsCooling or
        ' PercentsHeating array, not a separate one.
        Dim frm As New frmLoadPercentages
        frm.Initialize(decPercents)
        If frm.ShowDialog(Me) = DialogResult.OK Then
            ' Results are cleared so the next View Details recalculates instead of reusing output
            ' from before the edit.
            dtCalculations = Nothing
            UpdatePieCharts()
        End If
    End Sub
#End Region

#Region "Menus"
    Private Sub mnuSave_Click(sender As Object, e As EventArgs) Handles mnuSave.Click
        ' Save's False result on a cancelled dialog is ignored here.
        Save()
    End Sub

    Private Sub mnuLoad_Click(sender As Object, e As EventArgs) Handles mnuLoad.Click
        Open()
    End Sub

    Private Sub mnuEditScheduleCustomerInformation_Click(sender As Object, e As EventArgs) Handles mnuEditScheduleCustomerInformation.Click
        Dim frm As New frmCustomerInformation
        frm.Initialize()
        frm.ShowDialog(Me)
    End Sub

    Private Sub mnuAbout_Click(sender As Object, e As EventArgs) Handles mnuAbout.Click
        ' The version shown is the one held by DalvirixGlobals.
        DalvirixMessageBox.ShowMessage(Me.Text & vbCrLf & "Version " & DalvirixGlobals.Current.VersionNumber)
    End Sub

    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the energy-value PDF named in the link's Tag, downloading it first when the server has a newer one.
    ''' </summary>
    Private Sub lnkEnergyValue_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkEnergyValue.LinkClicked
        ' The link's Tag supplies the value that PdfNameFromLink turns into the file name to look
        ' up.
        Dim strPdfName As String = PdfFileList.PdfNameFromLink(CStr(lnkEnergyValue.Tag))
        Dim pdf As PdfFileListEntry = Nothing
        ' A missing PDF list and a missing entry both lead to the same error below.
        If DalvirixGlobals.Current.PdfFileList IsNot Nothing Then pdf = DalvirixGlobals.Current.PdfFileList.FindByPdfFileName(strPdfName)
        If pdf Is Nothing Then
            SwMessageBox.ShowError(strPdfName & " is not available from the PDF server.")
            Return
        End If
        Dim strPath As String = pdf.EnsureLatestAndGetFullPath()
        ' An empty path launches nothing and shows no message here.
        If strPath <> String.Empty Then SwFile.FileLaunch(strPath, "")
    End Sub
#End Region
End Class
