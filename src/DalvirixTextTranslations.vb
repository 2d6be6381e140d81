''' <summary>
''' Looks up translated UI text by text id, optional form id, language and region from the
''' TextTranslations table, and applies it to controls, grid and list columns and menu items. The
''' region's rows are loaded into shared fields on the first lookup and are kept for the life of the
''' process. GetText picks one of two lookup routes by the AltUI flag. Each route falls back through
''' less specific language-region keys and returns an empty string when nothing matches, which the
''' Load methods treat as "keep the existing text". In developer mode, misses on the AltUI route are
''' collected in MissingTextKeys.
''' </summary>
Public Class DalvirixTextTranslations
    Private Shared TextDataTable As DataTable
    Private Shared TextDataView As DataView
    Private Shared TextLookupTable As Aldenor.Data.SwLookupTable
    ''' <summary>
    ''' Stays Nothing until the first recorded miss; each miss appends a row with no de-duplication,
    ''' so an id that is looked up repeatedly appears once per lookup.
    ''' </summary>
    Public Shared MissingTextKeys As DataTable

    ''' <summary>
    ''' Both paths fill the same cache, and whichever runs first loads it. Only the AltUI path
    ''' adds RowKey and builds the index, reloading the cache when the index is not built yet.
    ''' </summary>
    Public Shared Function GetText(ByVal strTextId As String, Optional ByVal strFormId As String = "") As String
        Dim bg As DalvirixGlobals = DalvirixGlobals.Current
        If DalvirixGlobals.Current.AltUI Then
            Return GetText(strTextId, strFormId, bg.Language, bg.Region)
        Else
            Return GetTextFromRows(strTextId, strFormId, bg.Language, bg.Region)
        End If
    End Function
    ''' <summary>
    ''' Filters the cached rows down to the requested TextId, the FormId when one is given, and
    ''' LanguageRegion values that start with the current language or EN, then picks among them by
    ''' exact key.
    ''' </summary>
    Private Shared Function GetTextFromRows(ByVal strTextId As String, ByVal strFormId As String, ByVal intLanguage As DalvirixLanguage, ByVal intRegion As DalvirixRegion) As String
        If TextDataTable Is Nothing Then
            ' Only rows whose LanguageRegion contains the region name anywhere are cached, so the
            ' later fallbacks can only find rows that also pass this test.
            Dim strSql As String = "SELECT * FROM TextTranslations WHERE LanguageRegion LIKE '%" & intRegion.ToString & "%'"
            Dim strError As String = String.Empty
            TextDataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "TextTranslations", strError)
            If strError <> String.Empty Then
                Return String.Empty
            End If
            TextDataView = New DataView(TextDataTable)
        End If
        ' After this filter only the current language's and English rows remain, and the steps
        ' below choose among them by exact LanguageRegion match.
        Dim rows() As DataRow = TextDataTable.Select("TextId ='" & strTextId & "' " & Aldenor.Types.SwString.IIf(strFormId <> String.Empty, " AND FormId ='" & strFormId & "' ", "") & " AND (LanguageRegion LIKE '" & intLanguage.ToString & "%' OR LanguageRegion LIKE '" & DalvirixLanguage.EN.ToString & "%')")
        If rows.Length = 0 Then
            Return String.Empty
        End If
        Dim str As String
        '*** Find the correct language and region   (DE-AF)
        str = GetTextForLanguageRegion(rows, intLanguage.ToString & "-" & intRegion.ToString)
        If str <> String.Empty Then
            Return str
        End If
        '*** Find the correct language (DE)
        str = GetTextForLanguageRegion(rows, intLanguage.ToString)
        If str <> String.Empty Then
            Return str
        End If
        '*** Find the correct region (EN-AF)
        str = GetTextForLanguageRegion(rows, DalvirixLanguage.EN.ToString & "-" & intRegion.ToString)
        If str <> String.Empty Then
            Return str
        End If
        '*** Find the region but in the US (EN-AM)
        str = GetTextForLanguageRegion(rows, DalvirixLanguage.EN.ToString & "-AM")
        Return str
    End Function

    ''' <summary>
    ''' The query adds RowKey = TextId-LanguageRegion and indexes it, so each lookup is one keyed
    ''' find instead of a filter; FormId is not part of the key and is only passed to the missing-id
    ''' report.
    ''' </summary>
    Private Shared Function GetText(ByVal strTextId As String, ByVal strFormId As String, ByVal intLanguage As DalvirixLanguage, ByVal intRegion As DalvirixRegion) As String
        If TextLookupTable Is Nothing Then
            Dim strSql As String = "SELECT *, TextId + '-' + LanguageRegion AS RowKey FROM TextTranslations WHERE LanguageRegion LIKE '%" & intRegion.ToString & "%'"
            Dim strError As String = String.Empty
            ' Replaces any table that GetTextFromRows loaded, because that copy has no RowKey
            ' column to index.
            TextDataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable(strSql, "TextTranslations", strError)
            If strError <> String.Empty Then
                Return String.Empty
            End If
            TextLookupTable = New Aldenor.Data.SwLookupTable(TextDataTable)
            TextLookupTable.CreateIndex("RowKey", False)
            TextDataView = New DataView(TextDataTable)
        End If
        Dim Row As DataRow = TextLookupTable.FindRow("RowKey", strTextId & "-" & intLanguage.ToString & "-" & intRegion.ToString)
        If Row IsNot Nothing Then
            Return Aldenor.Data.SwDataRow.GetStringValue(Row, "Text", "", "")
        Else
            ' Example: id btnOk, language DE, region AF tries "btnOk-DE-AF" and then
            ' "btnOk-EN-AF". Unlike the row route, there is no fallback to a bare language or to
            ' EN-AM.
            If intLanguage <> DalvirixLanguage.EN Then
                Row = TextLookupTable.FindRow("RowKey", strTextId & "-EN-" & intRegion.ToString)
                If Row IsNot Nothing Then
                    Return Aldenor.Data.SwDataRow.GetStringValue(Row, "Text", "", "")
                End If
            End If
            '*** Add missing Text Ids to a table to create a report
            If DalvirixGlobals.Current.DeveloperMode Then
                AddMissingTextId(strTextId, strFormId, intLanguage, intRegion)
            End If
            Return String.Empty
        End If
    End Function

    Private Shared Sub AddMissingTextId(ByVal strTextId As String, ByVal strFormId As String, ByVal intLanguage As DalvirixLanguage, ByVal intRegion As DalvirixRegion)
        If MissingTextKeys Is Nothing Then
            MissingTextKeys = New DataTable
            MissingTextKeys.Columns.Add("TextId")
            MissingTextKeys.Columns.Add("FormId")
            MissingTextKeys.Columns.Add("Language")
            MissingTextKeys.Columns.Add("Region")
        End If
        Dim dr As DataRow = MissingTextKeys.NewRow
        dr("TextId") = strTextId
        dr("FormId") = strFormId
        dr("Language") = intLanguage.ToString
        dr("Region") = intRegion.ToString
        MissingTextKeys.Rows.Add(dr)
    End Sub

    ''' <summary>
    ''' Compares the whole LanguageRegion string with a case-sensitive match and returns the first
    ''' matching row's text. A matching row with empty text also yields an empty string, so the
    ''' caller moves on to its next fallback.
    ''' </summary>
    Private Shared Function GetTextForLanguageRegion(ByVal rows() As DataRow, ByVal strLanguageRegion As String) As String
        For Each Row As DataRow In rows
            If Aldenor.Data.SwDataRow.GetStringValue(Row, "LanguageRegion", "", "") = strLanguageRegion Then
                Return Aldenor.Data.SwDataRow.GetStringValue(Row, "Text", "", "")
            End If
        Next
        Return String.Empty
    End Function

    ''' <summary>
    ''' Uses each control's Name as the text id and walks the whole control tree depth-first; a
    ''' control whose lookup returns an empty string keeps its current text.
    ''' </summary>
    Public Shared Sub LoadTextTranslationsForControl(ByVal ctl As Control, Optional ByVal strFormId As String = "")
        Dim str As String = GetText(ctl.Name, strFormId)
        If str <> String.Empty Then
            ctl.Text = str
        End If

        For Each ctlChild As Control In ctl.Controls
            LoadTextTranslationsForControl(ctlChild, strFormId)
        Next

        ' Grid columns, list headers and menu items are not in Controls, so they are translated
        ' here by their own names.
        If TypeOf ctl Is DataGridView Then
            Dim grd As DataGridView = CType(ctl, DataGridView)
            For Each col As DataGridViewColumn In grd.Columns
                str = GetText(col.Name, strFormId)
                If str <> String.Empty Then
                    col.HeaderText = str
                End If
            Next
        ElseIf TypeOf ctl Is ListView Then
            Dim lsv As ListView = CType(ctl, ListView)
            For Each col As ColumnHeader In lsv.Columns
                str = GetText(col.Name, strFormId)
                If str <> String.Empty Then
                    col.Text = str
                End If
            Next
        ElseIf TypeOf ctl Is MenuStrip Then
            Dim ms As MenuStrip = CType(ctl, MenuStrip)
            For Each item As ToolStripItem In ms.Items
                LoadTextTranslationsForToolStripItem(item, strFormId)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Only ToolStripMenuItem drop-downs are walked; any other item is translated, but items
    ''' beneath it are not.
    ''' </summary>
    Public Shared Sub LoadTextTranslationsForToolStripItem(ByVal item As ToolStripItem, Optional ByVal strFormId As String = "")
        Dim str As String = GetText(item.Name, strFormId)
        If str <> String.Empty Then
            item.Text = str
        End If
        If TypeOf (item) Is ToolStripMenuItem Then
            Dim ts As ToolStripMenuItem = CType(item, ToolStripMenuItem)
            For Each tsChild As ToolStripItem In ts.DropDownItems
                LoadTextTranslationsForToolStripItem(tsChild, strFormId)
            Next
        End If
    End Sub
End Class
