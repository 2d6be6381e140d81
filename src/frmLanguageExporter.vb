' Lets the user pick a region and a language, export the English base texts for that region with
' any existing translations to a CSV file, and import an edited worksheet back into the
' TextTranslations table. Initialize fills the region box and restores the current region and
' language, and PopulateLanguages refills the language box whenever the region changes. Export and
' import both build a "LANG-REGION" key from the names of the selected enum values, so an import
' writes to whichever pair is selected when the button is clicked. Import reads the first
' worksheet through OLE DB, checks its columns, then inserts or updates one database row per sheet
' row.
Imports Aldenor.Windows.Forms
Imports Aldenor.Data
Imports Aldenor.Office
Imports Aldenor.IO
Imports Aldenor.Types

Public Class frmLanguageExporter

    Public Sub Initialize()
        ' Each item carries its enum value as an integer, which the Get/Select helpers read back
        ' and cast to the enums.
        cbxRegion.Items.Add(New SwListBoxItem("Americas", DalvirixRegion.AM))
        cbxRegion.Items.Add(New SwListBoxItem("Asia Pacific", DalvirixRegion.AP))

        ' An undefined current region falls back to the first item, Americas.
        Select Case DalvirixGlobals.Current.Region
            Case DalvirixRegion.NotDefined
                cbxRegion.SelectedIndex = 0
            Case Else
                SwComboBox.SelectSwListBoxItemIntegerValue(cbxRegion, DalvirixGlobals.Current.Region)
        End Select

        ' Runs after the region is chosen so the language list matches it; selecting a region may
        ' already have refilled the list through the change handler, and refilling again only
        ' rebuilds the same items.
        PopulateLanguages()

        Select Case DalvirixGlobals.Current.Language
            Case DalvirixLanguage.NotDefined
                cbxLanguage.SelectedIndex = 0
            Case Else
                SwComboBox.SelectSwListBoxItemIntegerValue(cbxLanguage, DalvirixGlobals.Current.Language)
        End Select
    End Sub

    Private Sub PopulateLanguages()
        ' Clearing first keeps entries from the previous region from piling up.
        cbxLanguage.Items.Clear()
        Dim region As DalvirixRegion = SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxRegion)
        Select Case region
            Case DalvirixRegion.AM
                cbxLanguage.Items.Add(New SwListBoxItem("English", DalvirixLanguage.EN))
                cbxLanguage.Items.Add(New SwListBoxItem("Espanol", DalvirixLanguage.ES))
                cbxLanguage.Items.Add(New SwListBoxItem("Française", DalvirixLanguage.FR))
                cbxLanguage.Items.Add(New SwListBoxItem("Development", DalvirixLanguage.DEV))
            Case DalvirixRegion.AP
                cbxLanguage.Items.Add(New SwListBoxItem("English", DalvirixLanguage.EN))
                cbxLanguage.Items.Add(New SwListBoxItem("Simplified Chinese", DalvirixLanguage.CN))
                cbxLanguage.Items.Add(New SwListBoxItem("Traditional Chinese", DalvirixLanguage.TW))
        End Select
        ' Any region change resets the language to the first entry, English.
        cbxLanguage.SelectedIndex = 0
    End Sub

    Private Sub cbxRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxRegion.SelectedIndexChanged
        PopulateLanguages()
    End Sub

    Private Sub btnExportLanguage_Click(sender As Object, e As EventArgs) Handles btnExportLanguage.Click
        Dim region As DalvirixRegion = SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxRegion)
        Dim lang As DalvirixLanguage = SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxLanguage)
        ' For example, Espanol under Americas gives "ES-AM", while defaultRegion becomes "EN-AM".
        Dim languageRegion As String = lang.ToString() & "-" & region.ToString()
        Dim defaultRegion As String = "EN-" & region.ToString()

        ' The left join keeps every English row of the region; TranslatedText is null where the
        ' chosen language has no row with that TextId.
        Dim qry As String = "SELECT " &
        "TT2.LanguageTextId, " &
        "TextTranslations.TextId," &
        "TextTranslations.Text, " &
        "TT2.Text as TranslatedText " &
        "FROM TextTranslations " &
        "LEFT JOIN TextTranslations as TT2 ON (TextTranslations.TextId = TT2.TextId AND TT2.LanguageRegion = '" & languageRegion & "') " &
        "WHERE TextTranslations.LanguageRegion = '" & defaultRegion & "' " &
        "ORDER BY TextTranslations.LanguageTextId"


        Dim msg As String = String.Empty
        ' Failures come back as text in msg, and an empty msg means success; every database call
        ' below follows this pattern.
        Dim dt As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(qry, msg)
        If msg <> String.Empty Then
            DalvirixMessageBox.ShowError(msg)
            Return
        End If

        Dim data As String = SwDataTable.ToCsvString(dt, Nothing, False, 0, -1)

        ' The Temp folder is created if needed so it can serve as the starting folder of the save
        ' dialog.
        Dim tempFolder As String = DalvirixGlobals.Current.AppDataPath(True) & "Temp\"
        SwDirectory.DirectoryEnsureExists(tempFolder)
        Dim path As String = SwFile.GetFileSave(tempFolder, "Languages.csv", "Language Export", "CSV Files (*.csv)|*.csv", ".*")
        ' An empty path means the dialog was cancelled, so nothing is written.
        If path = String.Empty Then Return

        msg = SwFile.FileWriteAll(path, data)
        If msg <> String.Empty Then
            DalvirixMessageBox.ShowError(msg)
            Return
        End If

        ' Opens the saved CSV in whatever program the system associates with it.
        SwFile.FileLaunch(path, "")
    End Sub

    Private Sub btnImportLanguage_Click(sender As Object, e As EventArgs) Handles btnImportLanguage.Click
        Dim msg As String = String.Empty
        Dim path As String = fnbImportFile.FileName

        If path = String.Empty Then
            msg = "Please select the file to import from."
            DalvirixMessageBox.ShowError(msg)
            Return
        End If

        ' The warning names the pair selected now, which is the pair the import will write to.
        Dim result As DialogResult = DalvirixMessageBox.ShowConfirmMessage("You have selected " & vbCrLf & vbCrLf &
                                                                         "Region: " & cbxRegion.Text & vbCrLf &
                                                                         "Language: " & cbxLanguage.Text & vbCrLf & vbCrLf &
                                                                         "The import will overwrite all of the entries for this Region-Language, do you want to continue?",
                                                                         MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        ' Only an explicit No aborts the import.
        If result = DialogResult.No Then Return

        ' The button stays disabled while the import runs, and every exit path below turns it back
        ' on.
        btnImportLanguage.Enabled = False
        ' Excel is used only to learn the worksheet names; the workbook is closed and leftover
        ' Excel instances are ended before the file is read again through OLE DB.
        Dim xlsBook As Microsoft.Office.Interop.Excel.Workbook = SwExcel.Application.OpenWorkbook(path, True, msg)
        If msg <> String.Empty Then
            DalvirixMessageBox.ShowError(msg)
            btnImportLanguage.Enabled = True
            Return
        End If
        Dim worksheets = SwExcel.Workbook.GetWorksheetList(xlsBook)
        xlsBook.Close()
        SwExcel.Application.KillAllDeadInstances()

        'Create a new database connection to the tempDb to check the values
        Dim tempDb As New SwDbConnection(path)
        tempDb.NetProvider = SwDbNetProvider.SwOleDb
        ' Only the first worksheet is read, addressed in the OLE DB form [SheetName$].
        Dim qry As String = "SELECT * FROM [" & worksheets(0) & "$]"
        Dim dt As DataTable = tempDb.ExecuteDataTable(qry, "Language", msg)

        If msg <> String.Empty Then
            DalvirixMessageBox.ShowError(msg)
            btnImportLanguage.Enabled = True
            Return
        End If

        ' All four columns must be present, though the loop below reads only TextId and
        ' TranslatedText.
        Dim requiredColumns() As String = {"LanguageTextId", "TextId", "Text", "TranslatedText"}
        Dim strColumns As String = "LanguageTextId, TextId, Text, TranslatedText"

        For Each column As String In requiredColumns
            If Not dt.Columns.Contains(column) Then
                msg = "You are missing some of the required columns. The required columns for import are: " & strColumns
                DalvirixMessageBox.ShowError(msg)
                btnImportLanguage.Enabled = True
                Return
            End If
        Next

        Dim region As DalvirixRegion = SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxRegion)
        Dim lang As DalvirixLanguage = SwComboBox.GetSelectedSwListBoxItemIntegerValue(cbxLanguage)
        Dim languageRegion As String = lang.ToString() & "-" & region.ToString()

        Dim db As SwDbConnection = DalvirixGlobals.Current.DalvirixConnection
        ' Existing rows for the target pair are fetched once and used below to choose between
        ' insert and update.
        Dim compareTable As DataTable = db.ExecuteDataTable("SELECT * FROM TextTranslations WHERE LanguageRegion = '" & languageRegion & "'", msg)
        If msg <> String.Empty Then
            DalvirixMessageBox.ShowError(msg)
            btnImportLanguage.Enabled = True
            Return
        End If

        pbImport.Maximum = dt.Rows.Count
        pbImport.Value = 0

        ' Clears the database file's read-only flag before any write.
        SwFile.FileSetReadOnly(db.FileName, False)

        For Each dr As DataRow In dt.Rows
            SwProgressBar.IncrementValue(pbImport, 1)

            Dim langId As Integer = SwDataRow.GetIntegerValue(dr, "LanguageTextId", 0, 0)
            Dim textId As String = SwDataRow.GetStringValue(dr, "TextId", "", "")
            Dim translatedText As String = SwDataRow.GetStringValue(dr, "TranslatedText", "", "")

            ' Single quotes are doubled for the DataTable filter syntax, so a TextId of Don't is
            ' matched as 'Don''t'. With no matching row an INSERT is built, otherwise an UPDATE
            ' that replaces Text.
            If compareTable.Select("TextId = '" & Replace(textId, "'", "''") & "'").Length = 0 Then
                'NEED TO ADD RECORD
                qry = String.Format("INSERT INTO TextTranslations (TextId, LanguageRegion, [Text]) VALUES ({0}, {1}, {2})",
                                    SwString.StrSql(textId),
                                    SwString.StrSql(languageRegion),
                                    SwString.StrSql(translatedText))
            Else
                'NEED TO UPDATE RECORD
                qry = String.Format("UPDATE TextTranslations SET [Text] = {2} WHERE TextId = {0} AND LanguageRegion = {1}",
                                    SwString.StrSql(textId),
                                    SwString.StrSql(languageRegion),
                                    SwString.StrSql(translatedText))
            End If

            ' The loop stops at the first failed statement and leaves msg set, so the summary
            ' below shows that error instead of "Import Complete".
            db.ExecuteNonQuery(qry, msg)
            If msg <> String.Empty Then
                'ERROR EXECUTING QUERY
                Exit For
            End If
        Next
        If msg <> String.Empty Then
            DalvirixMessageBox.ShowError(msg)
        Else
            DalvirixMessageBox.ShowMessage("Import Complete")
        End If
        ' Re-enabled whether the import succeeded or stopped on an error.
        btnImportLanguage.Enabled = True
    End Sub


End Class
