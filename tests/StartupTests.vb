' Tests start-up and global-settings behaviour: saving the region and language, the licence
' prompt, copying the shipped database, text lookup, unit conversion, lookup tables, customer
' fields and column setup. Each test first calls StartGlobals for fresh globals, an ini file and a
' database copy. Private handlers and module methods are called through CallPrivate. ModalAnswer
' clicks or closes the windows they open, and the results are checked through the globals, the ini
' file or the form.
Imports Aldenor.Data
Imports Aldenor.IO
Imports Aldenor.Types

Public Class StartupTests
    ''' <summary>
    ''' modMainType is looked up by name in the assembly that holds DalvirixGlobals. Passing a Type
    ''' to CallPrivate invokes a static member with no instance.
    ''' </summary>
    Private Shared ReadOnly modMainType As Type = GetType(DalvirixGlobals).Assembly.GetType("Aldenor.Dalvirix.modMain")

    <Fact>
    Public Sub RegionAndLanguageAreSavedAndARegionChangeResetsTheUnits()
        Dim g As DalvirixGlobals = StartGlobals()
        ' With developer mode on, the dialog lists every region, so index 2 is the one the test
        ' reads back as AP.
        g.IniFile.WriteEntry("Application", "DeveloperMode", "true")
        Dim frm As New frmSelectRegionLanguage
        frm.Initialize(True)
        frm.cbxRegion.SelectedIndex = 2
        frm.cbxLanguage.SelectedIndex = 1
        ' CallPrivate finds the handler by its name and its two parameters.
        CallPrivate(frm, "btnOK_Click", Nothing, EventArgs.Empty)

        Assert.Equal(DialogResult.OK, frm.DialogResult)
        ' A second globals object that reads the same ini file shows that the choice was written
        ' to disk, not only kept in g.
        Dim reread As New DalvirixGlobals(DalvirixGlobals.ApplicationLocale.Windows, False, "Dalvirix PSST.ini")
        Assert.Equal(DalvirixRegion.AP, reread.Region)
        Assert.Equal(DalvirixLanguage.CN, reread.Language)
        ' Moving to AP replaced the flow units with "m3h" and made kPa the pressure display unit.
        Assert.Equal("m3h", g.IniFile.ReadEntry("Locale", "FlowUnits", "", False))
        Assert.Equal(PressureUnits.Units.kPa, g.Units.Pressure.DisplayUnit)

        ' A language change within the region keeps the user's units.
        g.IniFile.WriteEntry("Locale", "FlowUnits", "GPM")
        ' The region stays AP, so only the language changes, and the GPM saved just before is
        ' kept.
        frm = New frmSelectRegionLanguage
        frm.Initialize(True)
        frm.cbxLanguage.SelectedIndex = 0
        CallPrivate(frm, "btnOK_Click", Nothing, EventArgs.Empty)
        Assert.Equal(DalvirixLanguage.EN, g.Language)
        Assert.Equal("GPM", g.IniFile.ReadEntry("Locale", "FlowUnits", "", False))

        ' A saved region that only developer mode lists (Asia Pacific, Latin America), with developer mode off: Americas.
        g.IniFile.WriteEntry("Application", "DeveloperMode", "false")
        frm = New frmSelectRegionLanguage
        ' With developer mode off, the language list still shows the saved language, English.
        frm.Initialize(False)
        Assert.Equal("English", frm.cbxLanguage.Text)
        g.Region = DalvirixRegion.AM
        g.SetLaParts(True)
        frm = New frmSelectRegionLanguage
        frm.Initialize(False)
        ' Index 0 is the first region in the list.
        Assert.Equal(0, frm.cbxRegion.SelectedIndex)
    End Sub

    <Fact>
    Public Sub LicenceIsAskedUntilAccepted()
        StartGlobals()
        Dim strLicence As String = String.Empty
        ' The answer keeps the licence text and clicks Accept. Seen holding exactly one window
        ' means the licence was shown once.
        Using answer As New ModalAnswer(Sub(f)
                                            strLicence = CType(f, frmDisclaimer).RichTextBox1.Text
                                            CType(f, frmDisclaimer).btnAccept.PerformClick()
                                        End Sub)
            ' After Accept, the call returns True and EULAAccepted is written as true.
            Assert.True(CBool(CallPrivate(modMainType, "CheckForRegionLanguage")))
            Assert.Single(answer.Seen)
        End Using
        Assert.Contains("LICENSE AGREEMENT", strLicence)
        Assert.True(DalvirixGlobals.Current.IniFile.ReadBoolean("Application", "EULAAccepted", False))

        ' Once the licence is accepted, no window appears (Seen is empty) and the call returns
        ' False.
        Using answer As New ModalAnswer(Sub(f) f.Close())
            Assert.False(CBool(CallPrivate(modMainType, "CheckForRegionLanguage")))
            Assert.Empty(answer.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub DatabaseIsCopiedOnlyWhenTheShippedOneChanges()
        Dim g As DalvirixGlobals = StartGlobals()
        ' StartGlobals has already made the live copy, so it must exist here.
        Dim strLive As String = g.ResourcesFolder(True) & "Dalvirix.mdb"
        Assert.True(File.Exists(strLive))

        ' This builds an application folder with its own shipped database, so the test controls
        ' that file's last-write time.
        Dim strApp As String = g.AppDataPath(True) & "App"
        Directory.CreateDirectory(Path.Combine(strApp, "Resources"))
        Dim strShipped As String = Path.Combine(strApp, "Resources", "Dalvirix_Original.mdb")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Resources", "Dalvirix_Original.mdb"), strShipped)
        SwFile.ApplicationPathSet(strApp)
        Dim dateShipped As New Date(2026, 1, 1, 10, 0, 0)
        File.SetLastWriteTime(strShipped, dateShipped)
        ResynchPartsDatabase()
        ' The shipped file's last-write time is stored in the ini file's FileSynch section, under
        ' the file's name.
        Assert.Equal(dateShipped, g.IniFile.ReadDate("FileSynch", "Dalvirix_Original.mdb", Date.MinValue))

        File.WriteAllText(strLive, "changed")
        ' A 1.5-second change in time counts as no change: the live file keeps the "changed" text.
        File.SetLastWriteTime(strShipped, dateShipped.AddSeconds(1.5))
        ResynchPartsDatabase()
        Assert.Equal("changed", File.ReadAllText(strLive))

        ' A 5-second change counts as a new shipped file, so it is copied over the live one byte
        ' for byte.
        File.SetLastWriteTime(strShipped, dateShipped.AddSeconds(5))
        ResynchPartsDatabase()
        Assert.Equal(File.ReadAllBytes(strShipped), File.ReadAllBytes(strLive))
    End Sub

    <Fact>
    Public Sub TextLookupFallsBackToEnglish()
        Dim strError As String = String.Empty
        ' StartGlobals gives a fresh database copy each time, so these rows are inserted again
        ' after each call. Any insert error lands in strError.
        Dim addTexts As Action = Sub()
                                     For Each row As String() In {({"tstA", "ES-AM", "Hola"}), ({"tstA", "EN-AM", "Hello"}), ({"tstB", "EN-AM", "Only English"}),
                                                                  ({"tstC", "EN-AM", "American English"}), ({"tstC", "EN-AP", "Asia English"}), ({"tstD", "CN-AP", "Chinese"})}
                                         DalvirixGlobals.Current.DalvirixConnection.ExecuteNonQuery("INSERT INTO TextTranslations (TextId, FormId, LanguageRegion, [Text]) VALUES (@TextId, 'frmTest', @LanguageRegion, @Text)", strError,
                                             New SwParameter("@TextId", row(0)), New SwParameter("@LanguageRegion", row(1)), New SwParameter("@Text", row(2)))
                                     Next
                                 End Sub
        StartGlobals(DalvirixRegion.AM, DalvirixLanguage.ES)
        addTexts()
        Assert.Equal(String.Empty, strError)

        ' Spanish in the Americas finds the ES-AM row. tstB has only an EN-AM row, so it falls
        ' back to that English.
        Assert.Equal("Hola", DalvirixTextTranslations.GetText("tstA"))
        Assert.Equal("Only English", DalvirixTextTranslations.GetText("tstB"))
        ' A matching form id finds the row, a different form id gives an empty string, and an
        ' unknown id also gives an empty string.
        Assert.Equal("Hola", DalvirixTextTranslations.GetText("tstA", "frmTest"))
        Assert.Equal(String.Empty, DalvirixTextTranslations.GetText("tstA", "frmOther"))
        Assert.Equal(String.Empty, DalvirixTextTranslations.GetText("tstMissing"))

        ' In Asia Pacific the region's English comes before the Americas' English.
        StartGlobals(DalvirixRegion.AP, DalvirixLanguage.CN)
        ' This is a new database copy for AP/CN, so the rows are added again.
        addTexts()
        Assert.Equal("Chinese", DalvirixTextTranslations.GetText("tstD"))
        ' tstC has both EN-AP and EN-AM rows, and the EN-AP text wins.
        Assert.Equal("Asia English", DalvirixTextTranslations.GetText("tstC"))
    End Sub

    <Fact>
    Public Sub UnitsFollowTheRegionAndConvertBothWays()
        Dim g As DalvirixGlobals = StartGlobals()
        ' LoadUnitsForWin reads the Metric unit type from the ini file, which makes Pa the
        ' pressure display unit.
        g.IniFile.WriteEntry("Locale", "AmUnitType", "Metric")
        g.Units.LoadUnitsForWin(g)
        Assert.Equal(PressureUnits.Units.Pa, g.Units.Pressure.DisplayUnit)
        ' One internal pressure unit shows as 6894.757. The reverse call maps 6894.757 back to 1.
        Assert.Equal(6894.757, g.Units.ConvertPressureForDisplay(1), 3)
        Assert.Equal(1, g.Units.ConvertPressureForInternal(6894.757), 6)
        ' Water flow uses a factor of 0.0630902 (100 → 6.30902). Steam uses 0.45359 (1000 →
        ' 453.59), so 100 displayed is 220.46 internal.
        Assert.Equal(6.30902, g.Units.ConvertFlowForDisplay(100, ValveApplicationMode.Water), 5)
        Assert.Equal(100, g.Units.ConvertFlowForInternal(6.30902, ValveApplicationMode.Water), 5)
        Assert.Equal(453.59, g.Units.ConvertFlowForDisplay(1000, ValveApplicationMode.Steam), 2)
        Assert.Equal(220.46, g.Units.ConvertFlowForInternal(100, ValveApplicationMode.Steam), 2)

        ' Reloading after the move to AP switches the internal water-flow unit to ls and the
        ' display pressure to kPa, and the unit type reads as Metric.
        g.Region = DalvirixRegion.AP
        g.Units.LoadUnitsForWin(g)
        Assert.Equal(FlowWaterUnits.Units.ls, g.Units.FlowWater.InternalUnit)
        Assert.Equal(PressureUnits.Units.kPa, g.Units.Pressure.DisplayUnit)
        Assert.Equal(DalvirixAmUnitType.Metric, g.AmUnitType)

        ' A unit not set (Unknown) converts nothing: with no region, the saved display units meet unset internal ones.
        g.Units.SaveFlowUnits(FlowWaterUnits.Units.GPM)
        g.Units.SavePressureUnits(PressureUnits.Units.psi)
        g.Region = DalvirixRegion.Undefined
        Dim units As New DalvirixUnits
        units.LoadUnitsForWin(g)
        Assert.Equal(5.0, units.ConvertFlowForDisplay(5, ValveApplicationMode.Water))
        Assert.Equal(5.0, units.ConvertPressureForInternal(5))
        ' A single unit class with only one side set also returns its input unchanged.
        Assert.Equal(5.0, New FlowSteamUnits With {.DisplayUnit = FlowSteamUnits.Units.Kghr}.ConvertInternalToDisplay(5))
        Assert.Equal(5.0, New FlowCoefficientUnits With {.InternalUnit = FlowCoefficientUnits.Units.Cv}.ConvertDisplayToInternal(5))

        ' The web locale reads the unit type back from the account field it is saved under.
        Dim web As New DalvirixGlobals(DalvirixGlobals.ApplicationLocale.Web, False, "Dalvirix PSST.ini")
        ' Current is set to the web globals so that code reading DalvirixGlobals.Current uses
        ' them.
        DalvirixGlobals.Current = web
        web.Region = DalvirixRegion.AM
        web.Units.SetAmUnitType(DalvirixAmUnitType.Metric, DalvirixRegion.AM)
        web.Units.LoadUnitsForWeb(web)
        Assert.Equal(DalvirixAmUnitType.Metric, web.AmUnitType)
    End Sub

    <Fact>
    Public Sub EnumerationsBecomeLookupTablesAndDisplayTexts()
        Dim g As DalvirixGlobals = StartGlobals()
        ' The tables are loaded from the test's database. They are then found by the upper-case
        ' name "PROJECTSTATUS".
        Data.LookUpTableDictionary.LoadLookUpTables(g.DalvirixConnection)
        Dim tbl As Data.LookUpTable = Data.LookUpTableDictionary.FindLookUpTable("PROJECTSTATUS")
        Assert.Equal("Closed", tbl.FindByValue(1).GetDisplayText)
        ' The lower-case text "active" gives value 0 for the Americas.
        Assert.Equal(0, tbl.GetValue("active", DalvirixRegion.AM))
        ' Without a short-text translation the AmShortText column is shown.
        Assert.Equal("SI", Data.LookUpTableDictionary.FindLookUpTable("AmUnitType").FindByValue(1).GetDisplayText)

        Dim dt As New DataTable
        dt.Columns.Add("ProjectStatus", GetType(Integer))
        dt.Columns.Add("Unlisted", GetType(Integer))
        dt.Rows.Add(1, 1)
        ' A "Text" column is added for each listed column. "Unlisted" has no lookup table, so its
        ' text stays DBNull.
        DalvirixTable.PopulateEnumerations(dt, {"ProjectStatus", "Unlisted"})
        ' This form of the call writes the display text into the named column "Status".
        DalvirixTable.PopulateEnumeration(dt, "ProjectStatus", "ProjectStatus", "Status")
        Assert.Equal("Closed", dt.Rows(0)("ProjectStatusText"))
        Assert.Equal("Closed", dt.Rows(0)("Status"))
        Assert.True(IsDBNull(dt.Rows(0)("UnlistedText")))

        ' Reset empties the cache, so nothing is found until the tables are loaded again.
        Data.LookUpTableDictionary.Reset()
        Assert.Null(Data.LookUpTableDictionary.FindLookUpTable("ProjectStatus"))
    End Sub

    <Fact>
    Public Sub ProjectBuildsAddressLinesAndTheCustomerTable()
        Dim g As DalvirixGlobals = StartGlobals()
        g.CustomerInformationField("CustomerCompany") = "Acme&Co"
        g.CustomerInformationField("CustomerCity") = "Springfield"
        g.CustomerInformationField("CustomerState") = "IL"
        g.CustomerInformationField("CustomerZip") = "62701"
        Dim prj As New DalvirixProject
        Assert.Equal("Springfield, IL  62701", prj.GetCustomerInformationField("CustomerAddress3", True))
        Assert.Equal("Springfield", prj.GetCustomerInformationField("CustomerCity"))
        prj.OverrideCustomerInformationFields = True
        prj.SetCustomerInformationField("CustomerCountry", "USA")
        Assert.Equal("USA", prj.GetCustomerInformationField("CustomerAddress4"))

        ' The company's '&' is escaped. The Americas table has the multiplier row but no
        ' lblDiscountAir.
        Dim strHtml As String = prj.GenerateHtmlCustomerInformationTable()
        Assert.Contains("Acme&amp;Co", strHtml)
        Assert.Contains("<b>Multiplier:</b>", strHtml)
        Assert.DoesNotContain("lblDiscountAir", strHtml)

        g.Region = DalvirixRegion.AP
        ' In AP, the same fields are joined by single spaces with no comma, and the table gains
        ' lblDiscountAir.
        Assert.Equal("Springfield IL 62701", prj.GetCustomerInformationField("CustomerAddress3"))
        Assert.Contains("lblDiscountAir", prj.GenerateHtmlCustomerInformationTable())
    End Sub

    <Fact>
    Public Sub ConfigureColumnsOkKeepsTheNewOrderAndChecks()
        StartGlobals()
        ' H is hidden, so the list box holds A, B, C. Index 2 is C, and moving it up gives A, C,
        ' B.
        Dim list As New ExportColumnHeaderList From {
            New ExportColumnHeader With {.DisplayText = "A", .Checked = True}, New ExportColumnHeader With {.DisplayText = "B", .Checked = True},
            New ExportColumnHeader With {.DisplayText = "H", .Hidden = True}, New ExportColumnHeader With {.DisplayText = "C"}}
        Dim frm As New frmConfigureColumns
        frm.Initialize(list)
        frm.lbxColumns.SelectedIndex = 2
        CallPrivate(frm, "btnUp_Click", Nothing, EventArgs.Empty)
        ' Unchecking A leaves C unchecked and B checked, giving False, False, True. The hidden H
        ' stays last.
        frm.lbxColumns.SetItemChecked(0, False)
        CallPrivate(frm, "btnOk_Click", Nothing, EventArgs.Empty)

        Assert.Equal({"A", "C", "B", "H"}, list.Select(Function(h) h.DisplayText).ToArray)
        Assert.Equal({False, False, True}, list.Take(3).Select(Function(h) h.Checked).ToArray)

        ' Cancel puts back the names edited in the dialog.
        frm = New frmConfigureColumns
        frm.Initialize(list)
        frm.Show()
        frm.lbxColumns.SelectedIndex = 0
        frm.txtCustomName.Text = "Renamed"
        frm.chkUseCustomName.Checked = True
        ' Cancel discards the custom name typed in the dialog, so each header's ToString is its
        ' old name.
        CallPrivate(frm, "btnCancel_Click", Nothing, EventArgs.Empty)
        Assert.Equal({"A", "C", "B", "H"}, list.Select(Function(h) h.ToString).ToArray)
    End Sub
End Class
