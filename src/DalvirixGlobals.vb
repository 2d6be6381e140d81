Imports Aldenor.Data
Imports Aldenor.IO
Imports Aldenor.Types

''' <summary>
''' The settings of one run. Region, language, units, customer information, developer mode and proxy live in the ini
''' file under AppDataPath, a folder under the user's application data.
''' </summary>
Public Class DalvirixGlobals
    Public Enum ApplicationLocale
        Windows
        Web
    End Enum

    Public Enum AppInstallType
        Unknown
        Msi
    End Enum

    ''' <summary>
    ''' Shared across the program: the calculation form reads its connection and developer mode
    ''' through this property, so it must be assigned before those forms run.
    ''' </summary>
    Public Shared Property Current As DalvirixGlobals

    Public ReadOnly Property Locale As ApplicationLocale
    Public ReadOnly Property IniFile As SwIniFile
    Public ReadOnly Property DalvirixConnection As SwDbConnection
    Public ReadOnly Property Units As New DalvirixUnits
    ''' <summary>
    ''' Fixed at Msi by this initializer; nothing shown here changes it, since the property is
    ''' read-only and the constructor leaves it alone.
    ''' </summary>
    Public ReadOnly Property InstallType As AppInstallType = AppInstallType.Msi
    Public ReadOnly Property AltUI As Boolean = False
    Public Property AmUnitType As DalvirixAmUnitType
    Public Property PdfFileList As PdfFileList
    ''' <summary>
    ''' Per-object store of customer fields for the Web locale. It uses the default ordinal
    ''' comparer, so field names are case-sensitive.
    ''' </summary>
    Private ReadOnly WebUserAccountFields As New Dictionary(Of String, String)

    ''' <summary>
    ''' The order of steps matters. The folder is created before the ini file object points into it,
    ''' and LoadUnitsForWin gets Me only after Locale and IniFile are set.
    ''' </summary>
    Public Sub New(ByVal intLocale As ApplicationLocale, ByVal boolLoadUnits As Boolean, ByVal strIniFileName As String)
        Locale = intLocale
        SwDirectory.DirectoryEnsureExists(AppDataPath(False))
        IniFile = New SwIniFile(AppDataPath(True) & strIniFileName)
        If boolLoadUnits Then Units.LoadUnitsForWin(Me)
    End Sub

    ''' <summary>
    ''' Writes the backing field of the read-only DalvirixConnection, so a connection can be
    ''' attached after construction.
    ''' </summary>
    Public Sub SetConnection(ByVal conn As SwDbConnection)
        _DalvirixConnection = conn
    End Sub

#Region "Locale"
    Public Property Region As DalvirixRegion
        Get
            ' Reads Locale/Region as text and parses it back to the enum, with Undefined given as
            ' the fallback.
            Return SwEnum.Parse(Of DalvirixRegion)(IniFile.ReadEntry("Locale", "Region", "", False), DalvirixRegion.Undefined, False)
        End Get
        Set(value As DalvirixRegion)
            ' Stores the enum's name. The values 0 (Undefined/NotDefined) carry two names each,
            ' and any of those names parses back to the same value.
            IniFile.WriteEntry("Locale", "Region", value.ToString)
        End Set
    End Property

    Public Property Language As DalvirixLanguage
        Get
            Return SwEnum.Parse(Of DalvirixLanguage)(IniFile.ReadEntry("Locale", "Language", "", False), DalvirixLanguage.Undefined, False)
        End Get
        Set(value As DalvirixLanguage)
            IniFile.WriteEntry("Locale", "Language", value.ToString)
        End Set
    End Property

    ''' <summary>
    ''' The key of the texts and PDF files, e.g. "EN-AM".
    ''' </summary>
    Public ReadOnly Property RegionAndLanguage As String
        Get
            ' Example: Language EN and Region AM give "EN-AM". Enum.ToString on a value that has
            ' several names (0, or 7 for TW/ZH) returns one of them, and which one is not
            ' specified.
            Return Language.ToString & "-" & Region.ToString
        End Get
    End Property

    Public ReadOnly Property IncludeLaParts As Boolean
        Get
            Return IniFile.ReadBoolean("Locale", "IncludeLaParts", False)
        End Get
    End Property

    Public Sub SetLaParts(ByVal boolLaParts As Boolean)
        IniFile.WriteEntry("Locale", "IncludeLaParts", boolLaParts.ToString)
    End Sub
#End Region

#Region "Application"
    Public ReadOnly Property DeveloperMode As Boolean
        Get
            Return IniFile.ReadBoolean("Application", "DeveloperMode", False)
        End Get
    End Property

    Public ReadOnly Property VersionNumber As String
        Get
            Return GetType(DalvirixGlobals).Assembly.GetName().Version.ToString(3)
        End Get
    End Property

    Public ReadOnly Property ProxyHost As String
        Get
            ' The ini entry wins. The ProxyHost application setting is only the fallback used when
            ' the ini has no entry.
            Return IniFile.ReadEntry("Proxy", "ProxyHost", SwFile.AppSetting("ProxyHost", ""), False)
        End Get
    End Property

    Public ReadOnly Property ProxyPort As Integer
        Get
            ' Same precedence as ProxyHost: the ini integer first, then the ProxyPort application
            ' setting parsed with 0 as its fallback.
            Return IniFile.ReadInteger("Proxy", "ProxyPort", SwInteger.Parse(SwFile.AppSetting("ProxyPort", ""), 0, ""))
        End Get
    End Property

    ''' <summary>
    ''' Nothing when no proxy host is set, so requests go direct.
    ''' </summary>
    Public Function GetProxy() As System.Net.IWebProxy
        If ProxyHost = String.Empty Then Return Nothing
        ' WebProxy(host, port) builds the proxy address from the two ini or application-setting
        ' values read above.
        Return New System.Net.WebProxy(ProxyHost, ProxyPort)
    End Function
#End Region

#Region "Customer information"
    Public Property CustomerInformationField(ByVal strFieldName As String) As String
        Get
            If Locale = ApplicationLocale.Web Then
                Dim strValue As String = String.Empty
                ' When the field is missing, TryGetValue overwrites the initial String.Empty with
                ' the type's default, so the getter returns Nothing.
                WebUserAccountFields.TryGetValue(strFieldName, strValue)
                Return strValue
            End If
            Return IniFile.ReadEntry("CustomerInformation", strFieldName, "", False)
        End Get
        Set(value As String)
            If Locale = ApplicationLocale.Web Then
                ' In the Web locale values stay in memory on this object and are never written to
                ' the ini file.
                SetWebUserAccountDatabaseField(strFieldName, value)
            Else
                IniFile.WriteEntry("CustomerInformation", strFieldName, value)
            End If
        End Set
    End Property

    Public Sub SetWebUserAccountDatabaseField(ByVal strFieldName As String, ByVal strValue As String)
        ' The indexer adds the field or replaces it, so a repeated name keeps its last value.
        WebUserAccountFields(strFieldName) = strValue
    End Sub
#End Region

#Region "Paths"
    Private Shared Function WithTrailingSlash(ByVal strPath As String, ByVal boolTrailingSlash As Boolean) As String
        ' TrimEnd removes every trailing separator. With the flag set exactly one is added back,
        ' e.g. "Data\\" becomes "Data" or "Data\".
        strPath = strPath.TrimEnd(System.IO.Path.DirectorySeparatorChar)
        Return If(boolTrailingSlash, strPath & System.IO.Path.DirectorySeparatorChar, strPath)
    End Function

    Public Function ApplicationPath(ByVal boolTrailingSlash As Boolean) As String
        Return WithTrailingSlash(SwFile.ApplicationPath(2), boolTrailingSlash)
    End Function

    Public Function AppDataPath(ByVal boolTrailingSlash As Boolean) As String
        ' The per-user roaming application data folder plus "Dalvirix\PIV Modeling Tool". The ini
        ' file, Resources, Temp, Schedules and the default PDF folder all sit under it.
        Return WithTrailingSlash(System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Dalvirix", "PIV Modeling Tool"), boolTrailingSlash)
    End Function

    Public Function ResourcesFolder(ByVal boolTrailingSlash As Boolean) As String
        Return WithTrailingSlash(AppDataPath(True) & "Resources", boolTrailingSlash)
    End Function

    Public Function TempFilePath(ByVal boolTrailingSlash As Boolean) As String
        Return WithTrailingSlash(AppDataPath(True) & "Temp", boolTrailingSlash)
    End Function

    Public Function CurrentSchedulesFolder(ByVal boolTrailingSlash As Boolean) As String
        Return WithTrailingSlash(AppDataPath(True) & "Schedules", boolTrailingSlash)
    End Function

    Public ReadOnly Property PdfFilesFolder As String
        Get
            ' Paths/PdfFiles in the ini file overrides the default AppData PDF folder. The default
            ' carries no trailing separator.
            Return IniFile.ReadEntry("Paths", "PdfFiles", AppDataPath(True) & "PDF", False)
        End Get
    End Property
#End Region
End Class
