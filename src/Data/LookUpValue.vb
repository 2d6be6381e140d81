' Holds one coded option: an integer value, its default, display and short texts, per-region
' alternate texts used to recognise imported text, and flags for the regions it belongs to.
' Entries are built either directly from a value and texts or from a data row. For a row, the
' display and short texts are replaced by translations keyed on the row's property name and value
' when such a translation exists. HasText matches incoming text against the default and alternate
' texts, and ExistsInRegion tells the table filters whether an entry applies to a region.
Namespace Data
  <System.Diagnostics.DebuggerDisplay("{DebuggerValue}")>
  Public Class LookUpValue
    ''' <summary>
    ''' Supplies the debugger's one-line view of the entry through the DebuggerDisplay attribute.
    ''' </summary>
    Public ReadOnly Property DebuggerValue As String
      Get
        Return "Value: " & Value & ", Text: " & DefaultDisplayText
      End Get
    End Property

    Public Property Value As Integer
      Get
        Return mvarValue
      End Get
      Set
        mvarValue = value
      End Set
    End Property

    Public Property DefaultDisplayText As String
      Get
        Return mvarDefaultDisplayText
      End Get
      Set
        mvarDefaultDisplayText = value
      End Set
    End Property

    Public Property DisplayText() As String
      Get
        ' VB's = treats Nothing as equal to String.Empty, so an unset display text and an empty
        ' one both fall back to the default text.
        If mvarDisplayText = String.Empty Then
          Return DefaultDisplayText
        Else
          Return mvarDisplayText
        End If
      End Get
      Set
        mvarDisplayText = value
      End Set
    End Property

    Public Property ShortText() As String
      Get
        ' Unlike DisplayText, only Nothing falls back here; an empty short text that was set
        ' explicitly is returned as empty.
        If mvarShortText Is Nothing Then
          Return DisplayText
        Else
          Return mvarShortText
        End If
      End Get
      Set
        mvarShortText = value
      End Set
    End Property

    Public Property AmAlternateImportText As String()
      Get
        Return mvarAmAlternateImportText
      End Get
      Set
        mvarAmAlternateImportText = value
      End Set
    End Property

    Public Property EuAlternateImportText As String()
      Get
        Return mvarEuAlternateImportText
      End Get
      Set
        mvarEuAlternateImportText = value
      End Set
    End Property

    Public Property ApAlternateImportText As String()
      Get
        Return mvarApAlternateImportText
      End Get
      Set
        mvarApAlternateImportText = value
      End Set
    End Property

    Private mvarValue As Integer
    Private mvarDefaultDisplayText As String
    Private mvarAmAlternateImportText() As String
    Private mvarDisplayText As String
    Private mvarShortText As String
    Private mvarEuAlternateImportText() As String
    Private mvarApAlternateImportText() As String
    Private mvarExistsInAm As Boolean
    Private mvarExistsInEu As Boolean

    Public Property ExistsInAp As Boolean
    Public Property ExistsInEu As Boolean
    Public Property ExistsInAm As Boolean

    ''' <summary>
    ''' Only AM and AP are checked; EU and any other region return False even when ExistsInEu is
    ''' set.
    ''' </summary>
    Public Function ExistsInRegion(intRegion As DalvirixRegion) As Boolean
      Select Case intRegion
        Case DalvirixRegion.AM
          Return ExistsInAm
        Case DalvirixRegion.AP
          Return ExistsInAp
      End Select
      Return False
    End Function

    ''' <summary>
    ''' Entries made by the constructors that do not take a row leave all ExistsIn flags False, so
    ''' FilterByRegion and FilterByValues drop them.
    ''' </summary>
    Public Sub New(ByVal intValue As Integer, ByVal strText As String)
      Me.Value = intValue
      Me.DefaultDisplayText = strText
    End Sub

    ''' <summary>
    ''' The alternates are stored only as AM alternate import texts.
    ''' </summary>
    Public Sub New(intId As Integer, strValue As String, strAlternates As String())
      Me.Value = intId
      Me.DefaultDisplayText = strValue
      Me.AmAlternateImportText = strAlternates
    End Sub

    Public Sub New(intId As Integer, strValue As String, strDisplayText As String)
      Me.New(intId, strValue)
      Me.DisplayText = strDisplayText
    End Sub

    Public Sub New(intId As Integer, strValue As String, strDisplayText As String, strShortText As String)
      Me.New(intId, strValue, strDisplayText)
      Me.ShortText = strShortText
    End Sub

    Public Sub New(dr As DataRow)
      Value = Aldenor.Data.SwDataRow.GetIntegerValue(dr, "Value", -1, 0)
      DefaultDisplayText = Aldenor.Data.SwDataRow.GetStringValue(dr, "DefaultDisplayText", "", "")
      Dim AlternateText As String = Aldenor.Data.SwDataRow.GetStringValue(dr, "AmAltImportText", "", "")
      ' Alternates come from one pipe-separated column, so "a|b" yields two alternates; an empty
      ' column leaves the array Nothing.
      If AlternateText <> String.Empty Then AmAlternateImportText = AlternateText.Split("|")
      Me.ShortText = Aldenor.Data.SwDataRow.GetStringValue(dr, "AmShortText", "", "")

      AlternateText = Aldenor.Data.SwDataRow.GetStringValue(dr, "EuAltImportText", "", "")
      If AlternateText <> String.Empty Then EuAlternateImportText = AlternateText.Split("|")

      AlternateText = Aldenor.Data.SwDataRow.GetStringValue(dr, "ApAltImportText", "", "")
      If AlternateText <> String.Empty Then ApAlternateImportText = AlternateText.Split("|")

      Dim DisplayText As String = String.Empty
      Dim ShortText As String = String.Empty

      Select Case DalvirixGlobals.Current.Language
        Case DalvirixLanguage.Unknown, DalvirixLanguage.EN
          If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
          End If
        Case Else
          Dim sDisplayTextField As String = DalvirixGlobals.Current.Language.ToString() & "DisplayText"
          Dim sShortTextField As String = DalvirixGlobals.Current.Language.ToString() & "ShortText"
      End Select

      ' Translation keys take the form PropertyName-Value-DisplayText; a row with property name
      ' Size and value 3 looks up "Size-3-DisplayText".
      Dim Ident As String = Aldenor.Data.SwDataRow.GetStringValue(dr, "PropertyName", "", "") & "-" & Value.ToString()
      DisplayText = DalvirixTextTranslations.GetText(Ident & "-DisplayText", "")
      If DisplayText = String.Empty Then DisplayText = Aldenor.Data.SwDataRow.GetStringValue(dr, "DefaultDisplayText", "", "")
      Me.DisplayText = DisplayText

      ' Without a translation, the short text read from the AmShortText column stays.
      ShortText = DalvirixTextTranslations.GetText(Ident & "-ShortText", "")
      If ShortText <> String.Empty Then Me.ShortText = ShortText

      ' Region membership is a case-insensitive substring test, so an ExistsIn value of "AM,AP"
      ' sets the AM and AP flags and leaves EU False.
      Dim strExistsIn As String = Aldenor.Data.SwDataRow.GetStringValue(dr, "ExistsIn", "", "").ToLower()
      ExistsInAm = strExistsIn.Contains("am")
      ExistsInEu = strExistsIn.Contains("eu")
      ExistsInAp = strExistsIn.Contains("ap")
    End Sub

    ''' <summary>
    ''' Both sides are lowered before comparing; the AM or AP alternates are consulted only for
    ''' their own region, and the EU alternates are never checked.
    ''' </summary>
    Public Function HasText(ByVal strValue As String, region As DalvirixRegion) As Boolean
      If strValue.ToLower() = DefaultDisplayText.ToLower() Then Return True

      Select Case region
        Case DalvirixRegion.AM
          If AmAlternateImportText Is Nothing Then Return False
          For Each Alternate As String In AmAlternateImportText
            If strValue.ToLower() = Alternate.ToLower() Then Return True
          Next
        Case DalvirixRegion.AP
          If ApAlternateImportText Is Nothing Then Return False
          For Each Alternate As String In ApAlternateImportText
            If strValue.ToLower() = Alternate.ToLower() Then Return True
          Next
      End Select
      Return False
    End Function

    ''' <summary>
    ''' Prefers the short text, which itself falls back to DisplayText when unset, so the long text
    ''' is used only when the short text is empty or unset.
    ''' </summary>
    Public Function GetDisplayText() As String
      Dim strPostfix As String = String.Empty
      If ShortText <> String.Empty Then Return ShortText
      Return DisplayText
    End Function

  End Class
End Namespace
