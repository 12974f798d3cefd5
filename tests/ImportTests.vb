''' <summary>
''' Import reads each of several chosen workbooks and keeps only the rows whose fifth column matches
''' a saved filter, ignoring case and surrounding spaces. So " mandatário " and "ADVOGADO" are kept
''' and "Réu" is dropped, leaving two of three rows. The imported table's columns equal Headers, and
''' the label counts the rows kept. A plain text file named broken.xlsx brings up an "Error" box,
''' answered with OK, while the row from b.xlsx is still loaded.
''' </summary>
Public Class ImportTests
    <Fact>
    Public Sub ImportReadsEveryChosenFileAndKeepsTheRowsThatMatchAFilter()
        ResetHome("filtro1=Mandatário", "filtro2=Advogado")
        Dim first As String = WriteXlsx("a.xlsx", {"1/24", "2024-03-15", "100", "111111111", " mandatário "}, {"1/24", "2024-03-15", "100", "999999999", "Réu"})
        Dim second As String = WriteXlsx("b.xlsx", {"2/24", "2024-03-16", "50", "222222222", "ADVOGADO"})
        Using form As ExcelToXmlForm = Start()
            Click(form, "btnImport", Chosen(first, second))
            Assert.Equal(Headers, Table(form, "DataGridView").Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
            Assert.Equal({"111111111", "222222222"}, Column(Table(form, "DataGridView"), "NIF Interveniente"))
            Assert.Equal("VALORES IMPORTADOS: 2", Find(Of Label)(form, "lblTotalRowsDataGridView").Text)
        End Using
    End Sub

    <Fact>
    Public Sub AFileThatCannotBeReadIsReportedAndTheOtherFileIsStillRead()
        ResetHome("filtro1=Mandatário")
        Dim broken As String = Path.Combine(Path.GetDirectoryName(WriteXlsx("a.xlsx")), "broken.xlsx")
        File.WriteAllText(broken, "not a workbook")
        Dim good As String = WriteXlsx("b.xlsx", {"2/24", "2024-03-16", "50", "222222222", "Mandatário"})
        Using form As ExcelToXmlForm = Start()
            Dim captions As List(Of String) = Click(form, "btnImport", Chosen(broken, good), DialogResult.OK)
            Assert.Equal("Error", captions.Last())
            Assert.Equal({"222222222"}, Column(Table(form, "DataGridView"), "NIF Interveniente"))
        End Using
    End Sub
End Class
