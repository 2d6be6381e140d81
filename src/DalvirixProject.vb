' Builds a project's customer and company header data and renders it as an HTML table. Field
' values are looked up through GetCustomerInformationField, which prefers project-level values
' only when overrides are active and otherwise falls back to the global DalvirixGlobals store. The
' table generator walks a label/field grid from GetCompanyHeaderFields, translates each label and
' writes a two-column layout. Region (AM or not) changes both the address formatting and the extra
' discount rows at the bottom of the grid.
Imports Aldenor.Business
Imports Aldenor.Types
Imports System.Text

Public Class DalvirixProject
#Region " Properties "
    Private mvarProjectName As String
    Private mvarProjectReference As String
    Private mvarCreatedBy As String
    Public Property UserAccountNumber As Integer
    Public Property ProjectId As Integer
    Public Property ProjectStatus As DalvirixProjectStatus
    Public Property ScheduleData As String
    Public Property CreatedDate As DateTime
    Public Property LastUpdated As DateTime
    ''' <summary>
    ''' Project-level values keyed by field name; they are read only while
    ''' OverrideCustomerInformationFields or the per-call override flag is set.
    ''' </summary>
    Public CustomerInformationFields As New Dictionary(Of String, String)
    Public OverrideCustomerInformationFields As Boolean
#End Region

#Region " Public Methods "
    Private Function GetCalculatedCustomerInformationField(ByVal strFieldName As String) As String
        Select Case strFieldName
            Case "CustomerAddress3"
                If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
                    ' The separators keep this result non-empty even when all parts are blank, so
                    ' with overrides on, a stored CustomerAddress3 entry is never reached.
                    Return GetCustomerInformationField("CustomerCity") + ", " + GetCustomerInformationField("CustomerState") + "  " + GetCustomerInformationField("CustomerZip")
                Else
                    Return GetCustomerInformationField("CustomerCity") + " " + GetCustomerInformationField("CustomerState") + " " + GetCustomerInformationField("CustomerZip")
                End If
            Case "CustomerAddress4"
                Return GetCustomerInformationField("CustomerCountry")
            Case "DalvirixAddress3"
                If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
                    Return GetCustomerInformationField("DalvirixCity") + ", " + GetCustomerInformationField("DalvirixState") + "  " + GetCustomerInformationField("DalvirixZip")
                Else
                    Return GetCustomerInformationField("DalvirixCity") + " " + GetCustomerInformationField("DalvirixState") + " " + GetCustomerInformationField("DalvirixZip")
                End If
            Case "DalvirixAddress4"
                Return GetCustomerInformationField("DalvirixCountry")
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' Lookup order under override: computed address line, then the project dictionary, then the
    ''' global value. Without override, only the global value is used.
    ''' </summary>
    Public Function GetCustomerInformationField(ByVal strField As String, Optional ByVal boolGetOverride As Boolean = False) As String
        If OverrideCustomerInformationFields OrElse boolGetOverride Then
            Dim strCalculatedField = GetCalculatedCustomerInformationField(strField)
            ' An empty computed value (for example a blank country for Address4) falls through to
            ' the dictionary entry of the same name.
            If strCalculatedField <> String.Empty Then Return strCalculatedField
            If CustomerInformationFields.ContainsKey(strField) Then Return CustomerInformationFields(strField)
        End If
        Return DalvirixGlobals.Current.CustomerInformationField(strField)
    End Function

    ''' <summary>
    ''' Adds or replaces, so repeated calls with the same key keep the last value.
    ''' </summary>
    Public Sub SetCustomerInformationField(ByVal strField As String, ByVal strValue As String)
        If Not CustomerInformationFields.ContainsKey(strField) Then
            CustomerInformationFields.Add(strField, strValue)
        Else
            CustomerInformationFields(strField) = strValue
        End If
    End Sub
    Private Class HtmlReportPage
        Public PageNumber As Integer
        Public Application As ValveApplicationMode
        Public ScheduleName As ScheduleTableName
        Public DisplayPipingPackage As Boolean
        Public PipingPackageIndex As Integer
        Public FirstRow As Integer
        Public LastRow As Integer
        Public DisplaySubTotal As Boolean
        Public DisplayGrandTotal As Boolean
    End Class

#Region " Generate HTML Customer Information Table "
    Public Function GenerateHtmlCustomerInformationTable() As String
        Dim arrFields = GetCompanyHeaderFields()
        Dim intColumns As Integer = 2
        Dim stb As New StringBuilder
        stb.Append("<table class=""customerdata"" cellpadding=""2"" >")
        ' Includes the region-specific discount rows appended past the base rows.
        For intRow = 0 To arrFields.GetUpperBound(0)
            stb.Append("<tr>")
            For intColumn = 0 To intColumns - 1
                Dim strLabel = DalvirixTextTranslations.GetText(arrFields(intRow, intColumn, 0), "")
                ' Untranslated keys such as "Multiplier" are shown as the raw key text.
                If strLabel = String.Empty Then strLabel = arrFields(intRow, intColumn, 0)
                Dim strFieldName = arrFields(intRow, intColumn, 1)
                ' Grid cells that were never filled hold Nothing; those cells render an empty
                ' label and look up an empty field name.
                If strFieldName Is Nothing Then strFieldName = String.Empty
                ' Only non-empty labels get a colon, so address continuation rows stay unlabelled.
                If strLabel <> String.Empty Then strLabel += ":"
                Dim strValue = GetCustomerInformationField(strFieldName)
                ' Values are padded to 60 characters before HTML encoding, so the underlined cells
                ' have a uniform width.
                strValue = SwString.StrPadLeft(strValue, 60, " ")
                strValue = SwString.StrHtmlEncode(strValue, True, False)
                stb.Append("<td><b>" + strLabel + "</b></td>")
                stb.Append("<td style=""border-bottom-width:1; border-bottom-style:solid; border-bottom-color:Black"">" + strValue + "</td>")
                ' Spacer cell between the two column pairs only, not after the last.
                If intColumn < intColumns - 1 Then stb.Append("<td>&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;</td>")
            Next
            stb.Append("</tr>")
        Next
        stb.Append("</table>")
        Return stb.ToString
    End Function

    Private Function GetCompanyHeaderFields() As String(,,)
        ' Returns a list of fields: text label, field name ( eg lblCustomerCompany, CustomerCompany )
        Dim arrBaseFields(,,) As String = {
            {{"lblCustomerCompany", "CustomerCompany"}, {"grpDalvirixPartner", "DalvirixCompany"}},
            {{"lblCustomerContact", "CustomerContact"}, {"lblDalvirixContact", "DalvirixContact"}},
            {{"lblCustomerAddress", "CustomerAddress1"}, {"lblDalvirixAddress", "DalvirixAddress1"}},
            {{"", "CustomerAddress2"}, {"", "DalvirixAddress2"}},
            {{"", "CustomerAddress3"}, {"", "DalvirixAddress3"}},
            {{"", "CustomerAddress4"}, {"", "DalvirixAddress4"}},
            {{"lblCustomerPhone", "CustomerPhone"}, {"lblDalvirixPhone", "DalvirixPhone"}},
            {{"lblCustomerFax", "CustomerFax"}, {"lblDalvirixFax", "DalvirixFax"}},
            {{"lblCustomerEmail", "CustomerEmail"}, {"lblDalvirixEmail", "DalvirixEmail"}},
            {{"lblCustomerNumber", "CustomerNumber"}, {"", ""}}
        }
        ' Upper bound, not count: the ten base rows give 9 here.
        Dim intRows = arrBaseFields.GetUpperBound(0)
        ' AM adds one row (upper bound 10), other regions two (upper bound 11). The array is
        ' allocated with three slots per dimension, but only columns 0–1 and slots 0–1 are filled.
        Dim intRowsAll = intRows + If(DalvirixGlobals.Current.Region = DalvirixRegion.AM, 1, 2)
        Dim arrAllFields(intRowsAll, 2, 2) As String
        For intRow = 0 To intRows
            For intColumn = 0 To 1
                arrAllFields(intRow, intColumn, 0) = arrBaseFields(intRow, intColumn, 0)
                arrAllFields(intRow, intColumn, 1) = arrBaseFields(intRow, intColumn, 1)
            Next
        Next
        ' Extra rows fill only the left column; the right column stays Nothing and renders as an
        ' empty pair.
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            arrAllFields(intRows + 1, 0, 0) = "Multiplier"
            arrAllFields(intRows + 1, 0, 1) = "DiscountWater"
        Else
            arrAllFields(intRows + 1, 0, 0) = "lblDiscountWater"
            arrAllFields(intRows + 1, 0, 1) = "DiscountWater"
            arrAllFields(intRows + 2, 0, 0) = "lblDiscountAir"
            arrAllFields(intRows + 2, 0, 1) = "DiscountAir"
        End If
        Return arrAllFields
    End Function

#End Region
#End Region

End Class
