Imports Aldenor.Windows.Forms

Public Class LanguageTests
    ''' <summary>
    ''' The language window set to Americas / Espanol.
    ''' </summary>
    Private Shared Function NewExporter(Optional ByVal strImportFile As String = "") As frmLanguageExporter
        Dim frm As New frmLanguageExporter
        frm.Initialize()
        SwComboBox.SelectSwListBoxItemIntegerValue(frm.cbxRegion, DalvirixRegion.AM)
        SwComboBox.SelectSwListBoxItemIntegerValue(frm.cbxLanguage, DalvirixLanguage.ES)
        frm.fnbImportFile.FileName = strImportFile
        Return frm
    End Function

    ''' <summary>
    ''' Runs the import, answering the confirmation with Yes (or No) and closing the message boxes; returns the texts
    ''' of the windows that appeared.
    ''' </summary>
    Private Shared Function Import(ByVal frm As frmLanguageExporter, Optional ByVal strAnswer As String = "Yes") As List(Of String)
        Using answer As New ModalAnswer(Sub(f)
                                            Dim btnAnswer As Button = SwForm.GetAllControls(f).OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = strAnswer)
                                            If btnAnswer Is Nothing Then f.Close() Else btnAnswer.PerformClick()
                                        End Sub)
            CallPrivate(frm, "btnImportLanguage_Click", Nothing, EventArgs.Empty)
            Return answer.Seen.Select(Function(f) MessageText(f)).ToList
        End Using
    End Function

    Private Shared Function Texts(ByVal strLanguageRegion As String) As Dictionary(Of String, String)
        Dim strError As String = String.Empty
        Dim dt As DataTable = DalvirixGlobals.Current.DalvirixConnection.ExecuteDataTable("SELECT TextId, [Text] FROM TextTranslations WHERE LanguageRegion = @LanguageRegion ORDER BY LanguageTextId", strError, New Aldenor.Types.SwParameter("@LanguageRegion", strLanguageRegion))
        Return dt.Rows.Cast(Of DataRow).ToDictionary(Function(r) CStr(r("TextId")), Function(r) Convert.ToString(r("Text")))
    End Function

    <Fact>
    Public Sub ExportWritesEveryEnglishTextWithItsTranslation()
        Dim g As DalvirixGlobals = StartGlobals()
        Dim strCsv As String = g.AppDataPath(True) & "Languages.csv"
        Using answer As New ModalAnswer(AnswerFileDialog(strCsv))
            CallPrivate(NewExporter(), "btnExportLanguage_Click", Nothing, EventArgs.Empty)
        End Using

        Dim lines() As String = File.ReadAllLines(strCsv)
        Assert.Equal("LanguageTextId,TextId,Text,TranslatedText", lines(0))
        Dim english As Dictionary(Of String, String) = Texts("EN-AM")
        Assert.Equal(english.Keys.ToArray, lines.Skip(1).Select(Function(l) l.Split(","c)(1)).ToArray)
        Assert.Contains(lines, Function(l) l.EndsWith(",btnCalculate,Calculate,Calcular") AndAlso l.Split(","c)(0) <> "")
        ' No Spanish row yet: no id and no translation.
        Assert.Contains(",lblCustomerNumber,Customer Number,", lines)
    End Sub

    <Fact>
    Public Sub ImportUpdatesAndInsertsTheLanguageRegionRows()
        Dim g As DalvirixGlobals = StartGlobals()
        Dim strCsv As String = g.AppDataPath(True) & "Languages.csv"
        File.WriteAllText(strCsv, "LanguageTextId,TextId,Text,TranslatedText" & vbCrLf &
                                  "74,btnCalculate,Calculate,Calcular ahora" & vbCrLf &
                                  ",lnkViewDetails,View Details,""Ver detalles, cálculos""" & vbCrLf)
        Dim intRows As Integer = Texts("ES-AM").Count

        Assert.Empty(Import(NewExporter(strCsv), "No").Skip(1))
        Assert.Equal("Calcular", Texts("ES-AM")("btnCalculate"))

        Assert.Equal("Import Complete", Import(NewExporter(strCsv)).Last)
        Dim spanish As Dictionary(Of String, String) = Texts("ES-AM")
        Assert.Equal(intRows + 1, spanish.Count)
        Assert.Equal("Calcular ahora", spanish("btnCalculate"))
        Assert.Equal("Ver detalles, cálculos", spanish("lnkViewDetails"))

        ' After a restart in Spanish the main window shows both.
        g.Language = DalvirixLanguage.ES
        ResetTexts()
        Dim frmMain As New frmPivEnergyModelingTool
        frmMain.Initialize(0)
        Assert.Equal("Calcular ahora", frmMain.btnCalculate.Text)
        Assert.Equal("Ver detalles, cálculos", frmMain.lnkViewDetails.Text)
    End Sub

    <Fact>
    Public Sub ImportRefusesNoFileAndMissingColumns()
        Dim g As DalvirixGlobals = StartGlobals()
        Dim strCsv As String = g.AppDataPath(True) & "Languages.csv"
        File.WriteAllText(strCsv, "LanguageTextId,TextId,Text" & vbCrLf & ",lblCustomerNumber,Número de cliente" & vbCrLf)
        Dim spanish As Dictionary(Of String, String) = Texts("ES-AM")

        Assert.Equal({"Please select the file to import from."}, Import(NewExporter()))
        Dim frm As frmLanguageExporter = NewExporter(g.AppDataPath(True) & "Missing.csv")
        Assert.Equal("File not found: " & g.AppDataPath(True) & "Missing.csv", Import(frm).Last)
        Assert.True(frm.btnImportLanguage.Enabled)
        Assert.Equal("You are missing some of the required columns. The required columns for import are: LanguageTextId, TextId, Text, TranslatedText",
                     Import(NewExporter(strCsv)).Last)
        Assert.Equal(spanish, Texts("ES-AM"))
    End Sub
End Class
