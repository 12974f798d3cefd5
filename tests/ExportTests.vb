Imports System.Text
Imports System.Xml.Linq

''' <summary>
''' Each test starts from the five rows imported by StartWithImportedRows and then follows one path:
''' export to XML, rejection by the schema, saving a grid to Excel, or reprocessing.
''' </summary>
Public Class ExportTests
    ''' <summary>
    ''' Export writes its XML file into this folder, and the rejection test expects the folder to
    ''' hold no file afterwards.
    ''' </summary>
    Private ReadOnly XmlFolder As String = Path.Combine(AppFolder, "XML")

    ''' <summary>
    ''' Process "Nº 1/24" holds a NIF twice, "Nº 2/24" a negative value: the second 111111111 and the
    ''' negative row are not exported.
    ''' </summary>
    Private Function StartWithImportedRows() As ExcelToXmlForm
        ' Mes is stored as 3 without padding, yet the export is expected to write "--03" and a
        ' file name ending in 03-2025. The one filter matches the fifth column of every row below,
        ' so all five rows are imported.
        ResetHome("NifDeclarante=500000000", "TipoEntidade=03", "Ano=2025", "Mes=3", "CodSF=1502", "CodActo=302", "Tipo=1", "filtro1=Mandatário")
        Dim form As ExcelToXmlForm = Start()
        ' Amounts use a decimal comma and a space as the thousands separator. The export is
        ' expected to turn "100,50" into 100.50 and "1 234,56" into 1234.56.
        Click(form, "btnImport", Chosen(WriteXlsx("tribunal.xlsx",
            {"Nº 1/24", "2024-03-15", "100,50", "111111111", "Mandatário"},
            {"Nº 1/24", "2024-03-15", "20", "222222222", "Mandatário"},
            {"Nº 1/24", "2024-03-15", "30", "111111111", "Mandatário"},
            {"Nº 2/24", "2024-03-20", "-5", "333333333", "Mandatário"},
            {"Nº 3/24", "2024-03-21", "1 234,56", "444444444", "Mandatário"})))
        Return form
    End Function

    <Fact>
    Public Sub ExportXmlSplitsTheRowsAndWritesTheModelo11File()
        Using form As ExcelToXmlForm = StartWithImportedRows()
            ' The export itself is expected to save this edited code to config.txt, as the last
            ' assertion of the test checks.
            Find(Of TextBox)(form, "txtCodSF").Text = "1503"
            ' Exactly one dialog opens, captioned "Sucesso", and it is dismissed with its No
            ' button.
            Assert.Equal({"Sucesso"}, Click(form, "btnExport", DialogResult.No))

            ' The exported grid gets rows one, two and five. The other grid gets the repeated
            ' 111111111 and the -5 row, so the labels read 5 imported, 2 not exported and 3
            ' exported, and 2 + 3 = 5.
            Assert.Equal({"111111111", "222222222", "444444444"}, Column(Table(form, "DataGridView3"), "NIF Interveniente"))
            Assert.Equal({"111111111", "333333333"}, Column(Table(form, "DataGridView2"), "NIF Interveniente"))
            Assert.Equal({"VALORES IMPORTADOS: 5", "VALORES NÃO EXPORTADOS: 2", "VALORES EXPORTADOS: 3"},
                         {"lblTotalRowsDataGridView", "lblTotalRowsDataGridView1", "lblTotalRowsDataGridView2"}.Select(Function(n) Find(Of Label)(form, n).Text))
        End Using

        ' The file name is built from the declarant NIF, the two-digit month and the year.
        Dim xmlPath As String = Path.Combine(XmlFolder, "Modelo11_NIF-500000000_03-2025.xml")
        Dim bytes As Byte() = File.ReadAllBytes(xmlPath)
        Assert.Contains(CByte(&HBA), bytes) ' "º" in ISO-8859-1, one byte
        Dim xml As XElement = XElement.Parse(Encoding.GetEncoding("ISO-8859-1").GetString(bytes))
        Assert.Equal("--03", xml.Element("Mes").Value)
        ' Rows are grouped by process number. "Nº 1/24" yields one Escritura holding two Nif
        ' elements, and "Nº 2/24" is absent because its only row was rejected.
        Assert.Equal({"Nº 1/24", "Nº 3/24"}, xml.Elements("Escritura").Select(Function(e) e.Element("Numero").Value))
        ' Each Escritura carries one Valor written with a decimal point and two places. Only
        ' 100.50 appears for "Nº 1/24", and the 20 of its second row does not.
        Assert.Equal({"100.50", "1234.56"}, xml.Descendants("Valor").Select(Function(e) e.Value))
        Assert.Equal({"111111111", "222222222", "444444444"}, xml.Descendants("Nif").Select(Function(e) e.Value))
        Assert.Contains("CodSF=1503", File.ReadAllLines(ConfigPath))
    End Sub

    <Fact>
    Public Sub XmlThatTheSchemaRejectsIsReportedAndLoggedAndNoFileIsWritten()
        Using form As ExcelToXmlForm = StartWithImportedRows()
            ' A five-digit NIF makes the generated XML fail schema validation.
            Find(Of TextBox)(form, "txtNifDeclarante").Text = "12345"
            ' Two boxes are answered with OK, and the last of them must be captioned "Validation
            ' Error".
            Assert.Equal("Validation Error", Click(form, "btnExport", DialogResult.OK, DialogResult.OK).Last())
        End Using
        ' Exactly one error_*.txt file is written to AppFolder, and it names the failing element.
        Assert.Contains("NifDeclarante", File.ReadAllText(Directory.GetFiles(AppFolder, "error_*.txt").Single()))
        Assert.Empty(Directory.GetFiles(XmlFolder))
    End Sub

    <Fact>
    Public Sub EachExportToExcelButtonSavesItsGrid()
        Using form As ExcelToXmlForm = StartWithImportedRows()
            ' Exporting first fills the two result grids that the buttons save.
            Click(form, "btnExport", DialogResult.No)
            For Each grid In {("btnExportNonExported", "DataGridView2"), ("btnExportExported", "DataGridView3")}
                Dim saved As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xlsx")
                ' Each button opens a save dialog, which is given a fresh temporary path, followed
                ' by a success box.
                Assert.Equal({"Salvar Como", "Sucesso"}, Click(form, grid.Item1, saved, DialogResult.OK))
                Using package As New ExcelPackage(New FileInfo(saved))
                    Dim sheet As ExcelWorksheet = package.Workbook.Worksheets.First()
                    Dim rows As DataTable = Table(form, grid.Item2)
                    ' Row 1 holds Headers, and from row 2 on, column 4 lists the grid's NIFs in
                    ' the grid's order.
                    Assert.Equal(Headers, Enumerable.Range(1, Headers.Length).Select(Function(c) sheet.Cells(1, c).Text))
                    Assert.Equal(Column(rows, "NIF Interveniente"), Enumerable.Range(2, rows.Rows.Count).Select(Function(r) sheet.Cells(r, 4).Text))
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ReprocessBringsEveryRowBackAndExportsAgain()
        Using form As ExcelToXmlForm = StartWithImportedRows()
            ' Export first, so that both result grids hold rows to bring back.
            Click(form, "btnExport", DialogResult.No)
            Dim nonExported As DataTable = Table(form, "DataGridView2")
            Dim exported As DataTable = Table(form, "DataGridView3")
            ' The expected order after reprocessing is the rejected NIFs first, then the exported
            ' ones: 111111111, 333333333, 111111111, 222222222, 444444444.
            Dim nifs As String() = Column(nonExported, "NIF Interveniente").Concat(Column(exported, "NIF Interveniente")).ToArray()

            ' Reprocessing opens one box captioned "Sucesso", answered with No.
            Assert.Equal({"Sucesso"}, Click(form, "btnReprocessAll", DialogResult.No))
            ' Under Mono the imported grid leaves out the last row added after its table was cleared,
            ' so only the table behind it is checked (see README).
            Assert.Equal(nifs, Column(Table(form, "DataGridView"), "NIF Interveniente"))
            ' The tables captured before reprocessing end up empty, and the grids are then bound
            ' to new DataTable instances.
            Assert.Empty(nonExported.Rows)
            Assert.Empty(exported.Rows)
            Assert.NotSame(nonExported, Table(form, "DataGridView2"))
            Assert.NotSame(exported, Table(form, "DataGridView3"))
        End Using
    End Sub
End Class
