''' <summary>
''' Turns stored enumeration codes into readable text in DataTable rows, picks the current
''' language's part of a datasheet column value, and formats dates as SQL literals. The shared label
''' strings are read through DalvirixTextTranslations.GetText when the class is first used. Both
''' Populate methods add new "Text" columns to the caller's table and fill them from lookup tables
''' held by LookUpTableDictionary. If those tables are not loaded yet, every new column stays empty.
''' </summary>
Public Class DalvirixTable
    ''' <summary>
    ''' Shared field initializers run once, so these labels keep the language and region that were
    ''' current on first use of the class.
    ''' </summary>
    Public Shared SelectText As String = DalvirixTextTranslations.GetText("lblSelectText") & "..."
    Public Shared SelectAccessoryText As String = DalvirixTextTranslations.GetText("lblSelectAccessories") & "..."
    Public Shared ConfigureSetup As String = DalvirixTextTranslations.GetText("lblConfigureSetup")
    Public Shared ConfigurePiping As String = DalvirixTextTranslations.GetText("lblConfigurePiping")
    ''' <summary>
    ''' All Text columns are added before any row is read, so a name listed twice makes Columns.Add
    ''' fail on the second, duplicate column.
    ''' </summary>
    Public Shared Sub PopulateEnumerations(ByVal dt As DataTable, ByVal strColumns() As String)
        For Each strColumnName In strColumns
            dt.Columns.Add(strColumnName & "Text")
        Next
        For Each dr As DataRow In dt.Rows
            For Each strColumnName In strColumns
                ' A name with no source column or no lookup table still gets its Text column, which stays empty.
                If dt.Columns(strColumnName) IsNot Nothing Then
                    Dim tblEnum As Data.LookUpTable = Data.LookUpTableDictionary.FindLookUpTable(strColumnName)
                    If tblEnum Is Nothing Then Continue For
                    ' An Integer column holds one code per row; a column of any other type is read
                    ' as a string that may carry several codes.
                    If dt.Columns(strColumnName).DataType Is GetType(Integer) Then
                        Dim intSelected As Integer = 0
                        intSelected = Aldenor.Data.SwDataRow.GetIntegerValue(dr, strColumnName, 0, 0)
                        Dim v As Data.LookUpValue = tblEnum.FindByValue(intSelected)
                        If v IsNot Nothing Then
                            dr(strColumnName & "Text") = v.GetDisplayText
                        End If
                    Else
                        '*** Text Enumerations (like PossibleRegions) will use semicolon delimiters.
                        Dim strValue As String = Aldenor.Data.SwDataRow.GetStringValue(dr, strColumnName, "", "").Replace("||", ";").Replace("|", "")
                        Dim strText As String = String.Empty
                        Dim strValues() As String = strValue.Split(";"c)
                        For Each strVal As String In strValues
                            Dim intVal As Integer = 0
                            ' Parts that are not integers, and codes the table lacks, are skipped;
                            ' matched names are joined with ", ", so codes 3 and 7 give "A, B"
                            ' when those are their display texts.
                            If Integer.TryParse(strVal, intVal) Then
                                Dim v As Data.LookUpValue = tblEnum.FindByValue(intVal)
                                If v IsNot Nothing Then
                                    If strText <> String.Empty Then
                                        strText = strText & ", "
                                    End If
                                    strText = strText & v.GetDisplayText
                                End If
                            End If
                        Next
                        ' An empty value, or one with no matching code, writes an empty string
                        ' rather than leaving the cell unset.
                        dr(strColumnName & "Text") = strText
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' The lookup table is found by strEnumerationName, so the source column and the enumeration
    ''' may have different names; the target column defaults to the source name plus "Text".
    ''' </summary>
    Public Shared Sub PopulateEnumeration(ByVal dt As DataTable, ByVal strColumnName As String, ByVal strEnumerationName As String, Optional ByVal strNewColumnName As String = "")
        If strNewColumnName = String.Empty Then
            strNewColumnName = strColumnName & "Text"
        End If
        ' The column is added even when no lookup table is found, and then it stays empty in every
        ' row.
        dt.Columns.Add(strNewColumnName)
        Dim tblEnum As Data.LookUpTable = Data.LookUpTableDictionary.FindLookUpTable(strEnumerationName)
        If tblEnum IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                ' Every row is read as an integer, whatever the column's data type.
                Dim intSelected As Integer = Aldenor.Data.SwDataRow.GetIntegerValue(dr, strColumnName, 0, 0)
                Dim v As Data.LookUpValue = tblEnum.FindByValue(intSelected)
                If v IsNot Nothing Then
                    dr(strNewColumnName) = v.GetDisplayText
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' AM and AP regions get the value unchanged. Other regions split it into name=value pairs at
    ''' "|" and "=" and return the value named after the current language. For example,
    ''' "EN=a.pdf|DE=b.pdf" gives "b.pdf" when the language is DE. If no pair matches, the result is
    ''' an empty string.
    ''' </summary>
    Public Shared Function ParseDatasheetColumn(ByVal strDatasheetName As String) As String
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            Return strDatasheetName
        ElseIf DalvirixGlobals.Current.Region = DalvirixRegion.AP Then
            Return strDatasheetName
        Else
            '*** Parse the Datasheet column to pick up the name for the appropriate language.
            Dim sParameters As SwParameterCollection = SwParameterCollection.FromString(strDatasheetName, "|", "=")
            For Each p As SwParameter In sParameters
                If p.ParameterName = DalvirixGlobals.Current.Language.ToString Then
                    Return p.ParameterValue
                End If
            Next
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' An empty date becomes the unquoted keyword null. Other dates use the en-US culture, so
    ''' separators do not follow the machine's settings. The Access form is wrapped in # with the
    ''' month first; the other form is single-quoted year-month-day.
    ''' </summary>
    Public Shared Function StrSqlDate(ByVal dt As Date, ByVal boolUseMsAccessFormat As Boolean) As String
        Dim strDate As String
        If Aldenor.Types.SwDate.IsEmptyDate(dt) Then
            strDate = "null"
        Else
            Dim EnCulture As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")
            If boolUseMsAccessFormat Then
                strDate = "#" & dt.ToString("MM/dd/yyyy  HH:mm:ss", EnCulture) & "#"
            Else
                strDate = "'" & dt.ToString("yyyy-MM-dd HH:mm:ss", EnCulture) & "'"
            End If
        End If
        Return strDate
    End Function

End Class
