Imports System.Reflection
Imports Aldenor.Data
Imports Aldenor.IO

' The tests share the program's global settings, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gives each test its own application-data folder, ini file and copy of the shipped database, made the way the
''' program's start-up makes them.
''' </summary>
Friend Module TestSetup
    Friend Function StartGlobals(Optional ByVal intRegion As DalvirixRegion = DalvirixRegion.AM, Optional ByVal intLanguage As DalvirixLanguage = DalvirixLanguage.EN) As DalvirixGlobals
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Path.GetTempPath(), "dalvirix-tests", Guid.NewGuid().ToString("N")))
        SwFile.ApplicationPathSet(AppDomain.CurrentDomain.BaseDirectory)
        Dim g As New DalvirixGlobals(DalvirixGlobals.ApplicationLocale.Windows, True, "Dalvirix PSST.ini")
        DalvirixGlobals.Current = g
        g.SetConnection(New SwDbConnection(g.AppDataPath(True) & "Resources\Dalvirix.mdb"))
        g.Region = intRegion
        g.Language = intLanguage
        ResynchPartsDatabase()
        ResetTexts()
        Return g
    End Function

    ''' <summary>
    ''' The texts are cached for the whole run, as until a restart; each test starts with none.
    ''' </summary>
    Friend Sub ResetTexts()
        GetType(DalvirixTextTranslations).GetField("TextDataTable", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
    End Sub

    Friend Function CallPrivate(ByVal target As Object, ByVal strMethod As String, ParamArray args() As Object) As Object
        Dim t As Type = If(TypeOf target Is Type, CType(target, Type), target.GetType)
        Dim m As MethodInfo = t.GetMethods(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static Or BindingFlags.Instance).
            First(Function(mi) mi.Name = strMethod AndAlso mi.GetParameters.Length = args.Length)
        Return m.Invoke(If(TypeOf target Is Type, Nothing, target), args)
    End Function
    ''' <summary>
    ''' The text of a message box (Mono's message box window keeps it in a field), or the window's caption.
    ''' </summary>
    Friend Function MessageText(ByVal f As Form) As String
        Dim fi As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(fi Is Nothing, f.Text, CStr(fi.GetValue(f)))
    End Function

    ''' <summary>
    ''' Answers an open or save file dialog with the path; any other window (a message box) is closed.
    ''' </summary>
    Friend Function AnswerFileDialog(ByVal strPath As String) As Action(Of Form)
        Return Sub(f)
                   Dim controls As List(Of Control) = Aldenor.Windows.Forms.SwForm.GetAllControls(f)
                   Dim cbxFileName As ComboBox = controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If cbxFileName Is Nothing Then
                       f.Close()
                       Return
                   End If
                   cbxFileName.Text = strPath
                   controls.OfType(Of Button).First(Function(b) {"Open", "Save"}.Contains(b.Text.Replace("&", ""))).PerformClick()
               End Sub
    End Function
End Module

''' <summary>
''' Answers the modal windows that a call opens: each window that appears while it is in use is handed to the answer,
''' which clicks or closes it, and its text is kept in Seen.
''' </summary>
Friend Class ModalAnswer
    Implements IDisposable
    Private WithEvents tmrPoll As New Timer With {.Interval = 50}
    Private ReadOnly answer As Action(Of Form)
    Private ReadOnly known As New HashSet(Of Form)
    Public ReadOnly Seen As New List(Of Form)

    Public Sub New(ByVal answer As Action(Of Form))
        For Each f As Form In Application.OpenForms
            known.Add(f)
        Next
        Me.answer = answer
        tmrPoll.Start()
    End Sub

    Private Sub tmrPoll_Tick(sender As Object, e As EventArgs) Handles tmrPoll.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.Visible AndAlso known.Add(f) Then
                Seen.Add(f)
                answer(f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrPoll.Stop()
        tmrPoll.Dispose()
    End Sub
End Class
