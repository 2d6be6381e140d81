' Starts the application. Main registers the thread exception handler, builds the shared
' DalvirixGlobals.Current object, then runs the start-up checks in a fixed order before the main
' form's message loop. The order is the region and language prompt and, for the Americas, the
' EULA, then the update check, a refresh of the working parts database, and PDF setup. Declining
' the EULA or accepting an update ends the process outright. Unhandled UI thread exceptions go
' through UnhandledThreadException to HandleException.
Imports System.Windows.Forms
Imports Aldenor.IO

Module modMain
    Private mvarSplash As Form

    Private Property Splash As Form
        Get
            Return mvarSplash
        End Get
        Set(value As Form)
            mvarSplash = value
        End Set
    End Property

    <STAThread>
    Public Sub Main(ByVal args() As String)
        Dim strError As String = ""
        ' Registered before any other step, so exceptions on the Windows Forms thread during
        ' start-up dialogs and the main loop reach HandleException.
        AddHandler Application.ThreadException, AddressOf UnhandledThreadException

        ' Everything after this reads DalvirixGlobals.Current, so this must run first.
        SetupApplication()

        ' CheckForRegionLanguage runs first as the argument. It returns True only when the EULA
        ' was accepted during this run.
        CheckToDownloadUpdates(CheckForRegionLanguage())
        ResynchPartsDatabase()

        CheckToDownloadPDFs(strError)

        OpenPivModelingForm(args)

    End Sub

#Region "Common Main"

    Private Sub SetupApplication()
        Application.EnableVisualStyles()

        SwFile.ApplicationPathSet(SwFile.ApplicationPath(1))
        DalvirixGlobals.Current = New DalvirixGlobals(DalvirixGlobals.ApplicationLocale.Windows, True, "Dalvirix PSST.ini")
        DalvirixGlobals.Current.SetConnection(New Aldenor.Data.SwDbConnection(DalvirixGlobals.Current.AppDataPath(True) & "Resources\Dalvirix.mdb"))

        Windows.Forms.SwMessageBox.Title = "Dalvirix SelectPro"

        ' Runs once per installation. It associates the .bel extension with this executable and
        ' passes the opened file's path as a quoted argument, which arrives in Main's args.
        If Not DalvirixGlobals.Current.IniFile.ReadBoolean("Application", "FileTypeRegistered", False) Then
            Try
                Using reg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(".bel")
                    reg.SetValue("", "bel", Microsoft.Win32.RegistryValueKind.String)
                End Using
                Using reg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("bel\shell\open\command")
                    reg.SetValue("", """" & Application.ExecutablePath & """ ""%1"" ", Microsoft.Win32.RegistryValueKind.String)
                End Using
                DalvirixGlobals.Current.IniFile.WriteEntry("Application", "FileTypeRegistered", "true")
            Catch ex As Exception
            End Try
            ' The flag is also written after the Try, so a registry write that fails, for example
            ' without rights to ClassesRoot, is not tried again on later starts.
            DalvirixGlobals.Current.IniFile.WriteEntry("Application", "FileTypeRegistered", "true")
        End If
    End Sub

    Private Function CheckForRegionLanguage() As Boolean
        ' The dialog is shown without Cancel whenever either setting is undefined, so a choice is
        ' needed before start-up continues.
        If DalvirixGlobals.Current.Region = DalvirixRegion.Undefined OrElse DalvirixGlobals.Current.Language = DalvirixLanguage.Undefined Then
            Dim frmSelectRegionLanguage As frmSelectRegionLanguage
            frmSelectRegionLanguage = New frmSelectRegionLanguage
            frmSelectRegionLanguage.Initialize(False)
            frmSelectRegionLanguage.ShowDialog()
        End If
        Dim boolFirstTimeRunning As Boolean = False
        ' Only the Americas region asks for the EULA. Other regions return False.
        If DalvirixGlobals.Current.Region = DalvirixRegion.AM Then
            If Not DalvirixGlobals.Current.IniFile.ReadBoolean("Application", "EULAAccepted", False) Then
                'this means they didn't agree to the eula
                Dim frmDisclaimer = New frmDisclaimer
                frmDisclaimer.Initialize()
                If frmDisclaimer.ShowDialog() = DialogResult.OK Then
                    boolFirstTimeRunning = True
                    DalvirixGlobals.Current.IniFile.WriteEntry("Application", "EULAAccepted", "True")
                Else
                    ' End follows Application.Exit, so the process stops at once instead of going
                    ' on through the rest of Main.
                    Application.Exit()
                    End
                End If
            End If
        End If
        Return boolFirstTimeRunning
    End Function

    Private Sub CheckToDownloadUpdates(ByVal boolFirstTimeRunning As Boolean)
        Dim frmDownloadLatestVersion As frmDownloadLatestVersion = New frmDownloadLatestVersion
        ' If an update exists and its dialog returns OK, the process ends. UpdateUpdater runs only
        ' when no update was found.
        If frmDownloadLatestVersion.CheckForUpdates() Then
            If frmDownloadLatestVersion.ShowDialog() = DialogResult.OK Then
                Application.Exit()
                End
            End If
        Else
            frmDownloadLatestVersion.UpdateUpdater()
        End If

        Dim strVersion As String = DalvirixGlobals.Current.IniFile.ReadEntry("Application", "LastVersionRun", "", False)

        DalvirixGlobals.Current.IniFile.WriteEntry("Application", "LastVersionRun", DalvirixGlobals.Current.VersionNumber)
    End Sub
    ''' <summary>
    ''' Copies the shipped original database over the working one when the working copy is missing,
    ''' when no sync time is recorded, or when the recorded time is off by more than two seconds.
    ''' Copying overwrites the working file, replacing any changes made to it.
    ''' </summary>
    Public Sub ResynchPartsDatabase()
        Dim strMdbPathLive As String, strMdbPathTech As String, strError As String = ""

        SwDirectory.DirectoryEnsureExists(DalvirixGlobals.Current.ResourcesFolder(True))
        strMdbPathTech = DalvirixGlobals.Current.ApplicationPath(True) & "Resources\Dalvirix_Original.mdb"
        strMdbPathLive = DalvirixGlobals.Current.ResourcesFolder(True) & "Dalvirix.mdb"

        If SwFile.FileExists(strMdbPathTech) Then
            Dim dateMdbTech As DateTime = SwFile.FileGetLastWriteTime(strMdbPathTech)
            Dim blnRecopy As Boolean = False

            If Not SwFile.FileExists(strMdbPathLive) Then
                blnRecopy = True
            ElseIf Not DalvirixGlobals.Current.IniFile.EntryExists("FileSynch", "Dalvirix_Original.mdb") Then
                blnRecopy = True
            Else
                Dim dateMdbLastSavedTech As DateTime

                dateMdbLastSavedTech = DalvirixGlobals.Current.IniFile.ReadDate("FileSynch", "Dalvirix_Original.mdb", DateTime.MinValue)
                ' The tolerance absorbs the fractional seconds that ToString drops when the time
                ' is stored. Example: a recorded 10:00:00 against a file time of 10:00:00.6 gives
                ' 0.6 s, so no copy. A newer original five minutes later gives 300 s, so it is
                ' copied.
                blnRecopy = (Math.Abs(dateMdbLastSavedTech.Subtract(dateMdbTech).TotalSeconds) > 2)
            End If

            If blnRecopy Then
                SwFile.FileCopy(strMdbPathTech, strMdbPathLive, True)
                ' Storing the original's write time, not the current time, gives the comparison
                ' above its reference on the next start.
                DalvirixGlobals.Current.IniFile.WriteEntry("FileSynch", "Dalvirix_Original.mdb", dateMdbTech.ToString())
            End If
        End If
    End Sub

    Private Sub CheckToDownloadPDFs(ByVal strError As String)
        Dim strSourceFolder As String, strDestFolder As String

        ' Applies only to MSI installs with no PdfFiles path set. Once the folder has moved, the
        ' source is gone, so later starts skip the move.
        If DalvirixGlobals.Current.IniFile.ReadEntry("Paths", "PdfFiles", "", False) = String.Empty AndAlso DalvirixGlobals.Current.InstallType = DalvirixGlobals.AppInstallType.Msi Then
            'need to fix location of pdf files
            '	makes sure that updates don't loose the new (AppData) location for pdf files.
            strSourceFolder = DalvirixGlobals.Current.ApplicationPath(True) & "PDF"
            strDestFolder = DalvirixGlobals.Current.AppDataPath(True) & "PDF"
            If SwDirectory.DirectoryExists(strSourceFolder) Then SwDirectory.DirectoryMove(strSourceFolder, strDestFolder)
        End If
        ' Runs on every start, whether or not the folder was moved.
        DalvirixGlobals.Current.PdfFileList = PdfFileList.GetServerFileList()
    End Sub

    Private Sub OpenPivModelingForm(ByVal args() As String)
        Dim frmPivEnergyModelingTool As frmPivEnergyModelingTool

        frmPivEnergyModelingTool = New frmPivEnergyModelingTool
        frmPivEnergyModelingTool.Initialize(0)
        frmPivEnergyModelingTool.Show()
        ' Application.Run blocks until this form closes. After that, Main returns.
        Application.Run(frmPivEnergyModelingTool)

    End Sub

#End Region

#Region "Samples"

    ''' <summary>
    ''' Shows the exception dialog first. The rest runs only when the AdminEmailAddress setting is
    ''' non-empty: it builds a plain-text message, adding region, language and customer fields when
    ''' settings exist, writes the details to ErrDetails.txt, and exits.
    ''' </summary>
    Public Sub HandleException(ByVal ex As Exception)
        Dim frm As frmApplicationException = New frmApplicationException
        frm.ShowDialog()
        frm.Close()

        Dim strAdminEmailAddress As String
        strAdminEmailAddress = SwFile.AppSetting("AdminEmailAddress", "")

        If strAdminEmailAddress <> String.Empty Then
            Dim strMessage As String
            Dim mm As New System.Net.Mail.MailMessage

            ' Empty pieces are dropped, so a doubled or trailing semicolon adds no blank
            ' recipient.
            For Each strEmailAddress As String In strAdminEmailAddress.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
                mm.To.Add(strEmailAddress)
            Next
            mm.From = New System.Net.Mail.MailAddress("support@company.example")
            mm.Subject = "Dalvirix SelectPro Unhandled exception"

            strMessage = String.Empty
            If DalvirixGlobals.Current IsNot Nothing Then

                strMessage &= "Region = " & DalvirixGlobals.Current.Region.ToString() & vbCrLf
                strMessage &= "Language = " & DalvirixGlobals.Current.Language.ToString() & vbCrLf

                strMessage &= "Company = " & DalvirixGlobals.Current.CustomerInformationField("DalvirixCompany") & vbCrLf
                strMessage &= "Contact = " & DalvirixGlobals.Current.CustomerInformationField("DalvirixContact") & vbCrLf
                strMessage &= "Email = " & DalvirixGlobals.Current.CustomerInformationField("DalvirixEmail") & vbCrLf
            End If
            strMessage &= String.Format("An unhandled exception occurred:{0}Message: {1}{0}{0} Stack Trace:{0}{2}", Environment.NewLine, ex.Message, ex.StackTrace)

            mm.Body = strMessage
            mm.IsBodyHtml = False

            Dim strErrorFile As String = "ErrDetails.txt"
            ' Without settings, the file name stays relative and resolves against the process's
            ' current directory.
            If DalvirixGlobals.Current IsNot Nothing Then
                strErrorFile = DalvirixGlobals.Current.AppDataPath(True) & strErrorFile
            End If
            SwFile.FileWriteAll(strErrorFile, String.Format("An unhandled exception occurred:{0}Message: {1}{0}{0} Stack Trace:{0}{2}", Environment.NewLine, ex.Message, ex.StackTrace))

            Try
                Application.Exit()
            Catch ex1 As Exception
            End Try
        End If
    End Sub

#End Region

    Public Sub UnhandledThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        HandleException(e.Exception)
    End Sub
End Module
