Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports System.Xml.Linq
Imports System.Xml.Schema
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Globalization
Imports OfficeOpenXml
Public Class ExcelToXmlForm
    Private openFileDialog1 As New OpenFileDialog()
    Private saveFileDialog1 As New SaveFileDialog()
    Private configPath As String
    Private filters As New List(Of String)

    Public Sub New()
        InitializeComponent()
        ' Must run before CreateOrUpdateConfigFile and LoadConfigurations. The first reads
        ' SelectedItem, and the second looks values up in the combo items.
        InitializeComboBoxes()

        ' Initialize configPath before using it
        InitializeConfigPath()

        SetVersionLabel()

        ' Check if the config file exists, if not, create it
        If Not File.Exists(configPath) Then
            CreateOrUpdateConfigFile()
        End If

        ' Load configurations 
        LoadConfigurations()

        ' Configure OpenFileDialog to allow only Excel files
        openFileDialog1.Filter = "Excel Files|*.xls;*.xlsx"

        ' Configure event handlers for buttons
        AddHandler btnImport.Click, AddressOf btnImport_Click
        ' Wired here rather than with Handles, and adding Handles as well would make each click
        ' run twice.
        AddHandler btnExport.Click, AddressOf btnExport_Click

        ' Set filters for the SaveFileDialog
        saveFileDialog1.Filter = "XML-File | *.xml"
    End Sub

    Private Sub InitializeConfigPath()
        ' Define the configuration folder path
        Dim configFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "AlreVo", "Modelo11")
        Dim configSubFolder As String = Path.Combine(configFolder, "config")

        ' Create the folder if it doesn't exist
        If Not Directory.Exists(configFolder) Then
            Directory.CreateDirectory(configFolder)
        End If

        If Not Directory.Exists(configSubFolder) Then
            Directory.CreateDirectory(configSubFolder)
        End If

        ' Set the configPath to the "config" subfolder
        configPath = Path.Combine(configSubFolder, "config.txt")
    End Sub

    Private Sub CreateOrUpdateConfigFile()
        ' Default content for the config file
        Dim defaultContent As New System.Text.StringBuilder()

        ' Defaults written only when no config file exists. Ano and Mes take the current combo
        ' selection.
        defaultContent.AppendLine("NifDeclarante=123456789")
        defaultContent.AppendLine("TipoEntidade=03")
        defaultContent.AppendLine($"Ano={cmbAno.SelectedItem.ToString()}") ' Use selected value from ComboBox
        defaultContent.AppendLine($"Mes={cmbMes.SelectedItem.ToString()}") ' Use selected value from ComboBox
        defaultContent.AppendLine("CodSF=1502")
        defaultContent.AppendLine("CodActo=302")
        defaultContent.AppendLine("Tipo=1")
        defaultContent.AppendLine("filtro1=Mandatário")
        For i As Integer = 4 To 10
            defaultContent.AppendLine($"filtro{i}=")
        Next

        ' Write the default content to the config file
        File.WriteAllText(configPath, defaultContent.ToString())
    End Sub

    ''' <summary>
    ''' Keys missing from the file leave the current field values in place.
    ''' </summary>
    Private Sub LoadConfigurations()
        filters.Clear() ' Clear existing filters before loading new ones

        If File.Exists(configPath) Then
            Dim lines As String() = File.ReadAllLines(configPath)
            For Each line As String In lines
                Dim parts As String() = line.Split("="c)
                ' A line without "=", or with more than one "=", is ignored, so a value cannot
                ' contain "=".
                If parts.Length = 2 Then
                    Dim key As String = parts(0).Trim()
                    Select Case key
                        Case "NifDeclarante"
                            txtNifDeclarante.Text = parts(1)
                        Case "TipoEntidade"
                            txtTipoEntidade.Text = parts(1)
                        Case "Ano"
                            ' Handle year from the comboBox
                            Dim yearIndex As Integer = cmbAno.Items.IndexOf(parts(1).Trim())
                            If yearIndex <> -1 Then
                                cmbAno.SelectedIndex = yearIndex
                            End If
                        Case "Mes"
                            ' Convert the month value to a two-digit format
                            Dim monthValue As String = Integer.Parse(parts(1)).ToString("00")
                            Dim monthIndex As Integer = cmbMes.Items.IndexOf(monthValue)
                            If monthIndex <> -1 Then
                                cmbMes.SelectedIndex = monthIndex
                            End If
                        Case "CodSF"
                            txtCodSF.Text = parts(1)
                        Case "CodActo"
                            txtCodActo.Text = parts(1)
                        Case "Tipo"
                            txtTipo.Text = parts(1)
                        Case Else
                            ' Load filters
                            If key.StartsWith("filtro") Then
                                filters.Add(parts(1).Trim())
                            End If
                    End Select
                End If
            Next
        End If
    End Sub

    Private Sub SaveConfigurations()
        ' Format the content to write to the config file
        Dim configContent As New System.Text.StringBuilder()
        configContent.AppendLine($"NifDeclarante={txtNifDeclarante.Text}")
        configContent.AppendLine($"TipoEntidade={txtTipoEntidade.Text}")

        ' Get the selected values from the ComboBoxes, or use default values if not selected
        Dim selectedYear As String = If(cmbAno.SelectedItem IsNot Nothing, cmbAno.SelectedItem.ToString(), "Not Selected")
        Dim selectedMonth As String = If(cmbMes.SelectedItem IsNot Nothing, cmbMes.SelectedItem.ToString(), "Not Selected")

        configContent.AppendLine($"Ano={selectedYear}")
        configContent.AppendLine($"Mes={selectedMonth}")

        configContent.AppendLine($"CodSF={txtCodSF.Text}")
        configContent.AppendLine($"CodActo={txtCodActo.Text}")
        configContent.AppendLine($"Tipo={txtTipo.Text}")

        If filters IsNot Nothing Then
            ' Filters are renumbered filtro1..N without gaps, then padded with blank entries up to
            ' filtro10. More than ten are all written.
            For i As Integer = 1 To filters.Count
                configContent.AppendLine($"filtro{i}={filters(i - 1)}")
            Next
            For i As Integer = filters.Count + 1 To 10
                configContent.AppendLine($"filtro{i}=")
            Next
        End If

        ' Attempt to write the content to the config file
        Try
            File.WriteAllText(configPath, configContent.ToString())
        Catch ex As Exception
            MessageBox.Show($"Failed to save configurations: {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As EventArgs)
        ImportExcelFile()
    End Sub

    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As EventArgs)
        ExportToXml()
        SaveConfigurations() ' Save configurations after exporting
    End Sub
    Private Sub ImportExcelFile()
        ' Reloads the file, so the text boxes are reset to the saved values and the filters are
        ' rebuilt before rows are matched.
        LoadConfigurations() ' Update filters before importing

        openFileDialog1.Multiselect = True ' Enabling multiple file selection

        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            ' True when the grid already holds a table. Its columns are kept and new rows
            ' are appended, so every later file is read by position against the first file's
            ' header layout.
            Dim hasColumns As Boolean = DataGridView.DataSource IsNot Nothing
            Dim importTable As DataTable = If(hasColumns, TryCast(DataGridView.DataSource, DataTable), New DataTable())

            For Each excelFile As String In openFileDialog1.FileNames
                Try
                    Using package As New ExcelPackage(New FileInfo(excelFile))
                        ' Only the first worksheet is read. Row 1 holds the headers and data
                        ' starts at row 2.
                        Dim worksheet As ExcelWorksheet = package.Workbook.Worksheets.First()

                        ' Add columns to the DataTable if it has none yet
                        If Not hasColumns Then
                            For col As Integer = 1 To worksheet.Dimension.End.Column
                                importTable.Columns.Add(worksheet.Cells(1, col).Text)
                            Next
                            hasColumns = True ' Update to avoid re-adding columns for subsequent files
                        End If

                        ' Find the index of the "Designação Interveniente" column
                        Dim outorgantesColumnIndex As Integer = importTable.Columns.IndexOf("Designação Interveniente")

                        ' Adding rows to the DataTable
                        For row As Integer = 2 To worksheet.Dimension.End.Row
                            Dim newRow As DataRow = importTable.NewRow()

                            ' Check if the value in the "Designação Interveniente" column matches any string in the filters list
                            Dim cellValue As String = worksheet.Cells(row, outorgantesColumnIndex + 1).Text.Trim()

                            ' An exact, case-insensitive match against the trimmed cell. Filter
                            ' values are trimmed when loaded.
                            If filters.Any(Function(f) cellValue.Equals(f, StringComparison.OrdinalIgnoreCase)) Then
                                ' Copying values to the new row
                                For col As Integer = 1 To worksheet.Dimension.End.Column
                                    ' Cell Text is the value as Excel displays it, so numbers and
                                    ' dates are stored as formatted strings. A failure partway
                                    ' through a file keeps the rows already added from that file.
                                    newRow(col - 1) = worksheet.Cells(row, col).Text
                                Next

                                ' Adding the new row to the DataTable
                                importTable.Rows.Add(newRow)
                            End If
                        Next
                    End Using
                Catch ex As Exception
                    ' An error in one file is reported and the remaining selected files are still
                    ' read.
                    MessageBox.Show($"Error reading the Excel file: {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Next

            ' Assign the DataTable to the DataGridView
            DataGridView.DataSource = importTable

            ' Update total rows labels after importing
            UpdateTotalRowsLabels()
        End If
    End Sub

    Private Function GetConnectionString(ByVal filePath As String) As String
        Dim extension As String = Path.GetExtension(filePath)
        Dim connectionString As String = ""
        Select Case extension
            Case ".xls"
                connectionString = $"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={filePath};Extended Properties='Excel 8.0;HDR=YES;IMEX=1;'"
            Case ".xlsx"
                connectionString = $"Provider=Microsoft.ACE.OLEDB.16.0;Data Source={filePath};Extended Properties='Excel 12.0 Xml;HDR=YES;IMEX=1;'"
        End Select

        Return connectionString
    End Function

    Private Sub ExportToXml()
        ' Define the XML output folder
        Dim xmlFolderPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "AlreVo", "Modelo11", "XML")

        ' Create the XML folder path if it does not exist
        If Not Directory.Exists(xmlFolderPath) Then
            Directory.CreateDirectory(xmlFolderPath)
        End If

        ' Create the DataTables that store the non-exported and the exported values
        Dim nonExportedTable As New DataTable()
        Dim exportedTable As New DataTable()
        For Each column As DataGridViewColumn In DataGridView.Columns
            nonExportedTable.Columns.Add(column.HeaderText)
            exportedTable.Columns.Add(column.HeaderText)
        Next

        ' Create a dictionary to store tax payer entries by act number
        Dim actNumberToTaxPayerEntries As New Dictionary(Of String, HashSet(Of String))
        ' The rows chosen for export, which alone go into the XML
        Dim exportedRows As New List(Of DataGridViewRow)

        ' Iterate over each row in the DataGridView
        For Each dgRow As DataGridViewRow In DataGridView.Rows
            If Not dgRow.IsNewRow Then
                Dim shouldExport As Boolean = False
                ' Cells by name throws if the grid lacks this column, or any of the other columns
                ' named below, and the whole export stops.
                Dim taxPayerNif As String = dgRow.Cells("NIF Interveniente").Value?.ToString().Trim()

                ' Ensure the tax payer NIF is a 9-digit number and not just whitespace or empty
                If Regex.IsMatch(taxPayerNif, "^\d{9}$") Then
                    ' Removes non-breaking and plain spaces and turns a comma into a dot. Example:
                    ' "1 234,56" becomes "1234.56" and parses as 1234.56, while "1.234,56" becomes
                    ' "1.234.56", fails to parse, and sends the row to the non-exported table. A
                    ' missing value counts as 0.
                    Dim taxPayerValueText As String = If(dgRow.Cells("Valor Acção").Value IsNot Nothing, dgRow.Cells("Valor Acção").Value.ToString(), "0").Replace(ChrW(160), "").Replace(" ", "").Replace(",", ".")

                    Dim actNumber As String = dgRow.Cells("Número Processo").Value?.ToString()

                    Dim taxPayerValue As Decimal
                    If Decimal.TryParse(taxPayerValueText, NumberStyles.Any, CultureInfo.InvariantCulture, taxPayerValue) AndAlso taxPayerValue >= 0 AndAlso Not String.IsNullOrWhiteSpace(actNumber) Then
                        ' Initialize dictionary entry for the act number if it doesn't exist
                        If Not actNumberToTaxPayerEntries.ContainsKey(actNumber) Then
                            actNumberToTaxPayerEntries(actNumber) = New HashSet(Of String)()
                        End If

                        ' Check if the tax payer NIF is not already added for this act
                        If Not actNumberToTaxPayerEntries(actNumber).Contains(taxPayerNif) AndAlso filters.Any(Function(f) String.Equals(f, dgRow.Cells("Designação Interveniente").Value?.ToString().Trim(), StringComparison.OrdinalIgnoreCase)) Then
                            shouldExport = True

                            actNumberToTaxPayerEntries(actNumber).Add(taxPayerNif)
                            exportedRows.Add(dgRow)
                        End If
                    End If
                End If

                ' Create a new row for the DataTable
                Dim newRow As DataRow
                If shouldExport Then
                    newRow = exportedTable.NewRow()
                Else
                    newRow = nonExportedTable.NewRow()
                End If

                For Each column As DataColumn In newRow.Table.Columns
                    ' Null cells become empty strings.
                    newRow(column.ColumnName) = If(dgRow.Cells(column.ColumnName).Value IsNot Nothing, dgRow.Cells(column.ColumnName).Value.ToString(), "")
                Next

                ' Add the new row to the appropriate DataTable
                If shouldExport Then
                    exportedTable.Rows.Add(newRow)
                Else
                    nonExportedTable.Rows.Add(newRow)
                End If
            End If
        Next

        ' Generate XML content from the exported rows of the DataGridView
        Dim xmlContent As String = GetXmlFromDataGridView(exportedRows)

        ' Validate the XML content against the XSD schema
        If Not ValidateXml(xmlContent) Then
            MessageBox.Show("The XML content is not valid according to the XSD schema.", "Validation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Save the XML file
        Try
            ' Example: NIF 123456789, month 03 and year 2024 give
            ' "Modelo11_NIF-123456789_03-2024.xml". A second export for the same values overwrites
            ' the file.
            Dim fileName As String = $"Modelo11_NIF-{txtNifDeclarante.Text}_{cmbMes.SelectedItem}-{cmbAno.SelectedItem}.xml"
            Dim filePath As String = Path.Combine(xmlFolderPath, fileName)

            File.WriteAllText(filePath, xmlContent, Encoding.GetEncoding("ISO-8859-1"))
            If MessageBox.Show($"Ficheiro XML guardado com sucesso em: {filePath}. Deseja abrir a localização do arquivo?", "Sucesso", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                ' Open the folder containing the saved file
                Dim folderPath As String = Path.GetDirectoryName(filePath)
                Process.Start("explorer.exe", folderPath)
            End If
        Catch ex As Exception
            MessageBox.Show($"An error occurred while saving the XML file: {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The grids are updated even when writing the file failed.
        DataGridView2.DataSource = nonExportedTable
        DataGridView3.DataSource = exportedTable
        SaveConfigurations() ' Save configurations after exporting
        UpdateTotalRowsLabels() ' Update total rows labels
    End Sub


    Private Function GetXmlFromDataGridView(ByVal exportedRows As List(Of DataGridViewRow)) As String
        ' Create a root element for the XML
        Dim root As New XElement("Modelo11",
        New XElement("NifDeclarante", txtNifDeclarante.Text),
        New XElement("TipoEntidade", txtTipoEntidade.Text),
        New XElement("Ano", cmbAno.SelectedItem.ToString()),
        New XElement("Mes", $"--{cmbMes.SelectedItem}"),
        New XElement("CodSF", txtCodSF.Text)
    )

        ' Dictionary to group elements from DataGridView by "Número Processo" (Act number)
        Dim escrituraDict As New Dictionary(Of String, XElement)

        ' Iterate over each exported row of the DataGridView
        For Each dgRow As DataGridViewRow In exportedRows
            If Not dgRow.IsNewRow Then
                ' Extract relevant values from the current row
                Dim numeroProcesso As String = dgRow.Cells("Número Processo").Value?.ToString()
                Dim dataDecisaoFinal As String = dgRow.Cells("Data Decisão Final").Value?.ToString()
                Dim valorAcoesText As String = If(dgRow.Cells("Valor Acção").Value IsNot Nothing, dgRow.Cells("Valor Acção").Value.ToString(), "").Replace(ChrW(160), "").Replace(" ", "").Replace(",", ".")
                Dim valorAcoes As Decimal = 0
                Dim nifInterveniente As String = dgRow.Cells("NIF Interveniente").Value?.ToString().Trim()

                ' Ensure the value is valid, non-negative
                If Decimal.TryParse(valorAcoesText, NumberStyles.Any, CultureInfo.InvariantCulture, valorAcoes) AndAlso valorAcoes >= 0 Then
                    ' Parse the date
                    Dim dataDecisao As DateTime
                    ' Uses the current culture. A row whose date cannot be parsed is left out of
                    ' the XML without any message.
                    If DateTime.TryParse(dataDecisaoFinal, dataDecisao) Then
                        ' Ensure nifInterveniente is not empty
                        If Not String.IsNullOrWhiteSpace(nifInterveniente) Then
                            ' Create a new <Escritura> element if it doesn't already exist
                            If Not escrituraDict.ContainsKey(numeroProcesso) Then
                                Dim escritura As New XElement("Escritura",
                                New XElement("Numero", numeroProcesso),
                                New XElement("Ano", dataDecisao.Year.ToString()),
                                New XElement("Data", dataDecisao.ToString("yyyy-MM-dd")),
                                New XElement("Acto",
                                    New XElement("CodActo", txtCodActo.Text),
                                    New XElement("Importancia",
                                        New XElement("Tipo", txtTipo.Text),
                                        New XElement("Valor", valorAcoes.ToString("F2", CultureInfo.InvariantCulture))
                                    )
                                )
                            )
                                escrituraDict.Add(numeroProcesso, escritura)
                                root.Add(escritura)
                            End If
                            ' Add a new <Outorgante> element to the existing <Escritura>
                            escrituraDict(numeroProcesso).Element("Acto").Add(New XElement("Outorgante1", New XElement("Nif", nifInterveniente)))
                        End If
                    End If
                End If
            End If
        Next

        ' Return the XML document as a string. ToString leaves out the declaration, which names the
        ' file's encoding, so it is written first.
        Dim document As New XDocument(New XDeclaration("1.0", "ISO-8859-1", "yes"), root)
        Return document.Declaration.ToString() & Environment.NewLine & document.ToString()
    End Function
    Private Function ValidateXml(ByVal xmlContent As String) As Boolean
        Dim xsdPath As String = Path.Combine(Application.StartupPath, "Modelo11.xsd")

        If Not File.Exists(xsdPath) Then
            MessageBox.Show("XSD file not found: " & xsdPath)
            Return False
        End If

        Dim schemas As New XmlSchemaSet()
        ' The elements carry no namespace, so the schema is registered for the empty namespace.
        schemas.Add("", XmlReader.Create(New StringReader(File.ReadAllText(xsdPath))))

        Dim settings As New XmlReaderSettings() With {
        .ValidationType = ValidationType.Schema,
        .Schemas = schemas
    }
        AddHandler settings.ValidationEventHandler, AddressOf ValidationCallBack

        Dim hasError As Boolean = False
        Using reader As XmlReader = XmlReader.Create(New StringReader(xmlContent), settings)
            Try
                ' Reading to the end is what drives the validation.
                While reader.Read()
                End While
            Catch ex As XmlException
                MessageBox.Show("XML Validation Error: " & ex.Message)
                LogError($"XML Validation Error: {ex.Message}")
                hasError = True
            Catch ex As Exception
                ' Validation failure already reported by the callback
                hasError = True
            End Try
        End Using

        Return Not hasError
    End Function

    Private Sub ValidationCallBack(ByVal sender As Object, ByVal e As ValidationEventArgs)
        Dim message As String = If(e.Severity = XmlSeverityType.Warning, "Warning: ", "Error: ") & e.Message
        MessageBox.Show(message)
        LogError(message)

        ' Throw an exception to stop processing on validation failure
        If e.Severity = XmlSeverityType.Error Then
            ' Throwing from the callback ends reader.Read at the first error, which the generic
            ' Catch in ValidateXml turns into a False result.
            Throw New Exception("Erro de Validação: " & e.Message)
        End If
    End Sub

    Private Sub LogError(ByVal errorMessage As String)
        Dim logFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "AlreVo", "Modelo11")
        If Not Directory.Exists(logFolder) Then
            Directory.CreateDirectory(logFolder)
        End If

        ' Each message gets its own file named to the second. Two messages in the same second
        ' share a name, and the later one replaces the earlier.
        Dim logFile As String = Path.Combine(logFolder, $"error_{DateTime.Now:yyyyMMddHHmmss}.txt")
        File.WriteAllText(logFile, errorMessage)
    End Sub

    ''' <summary>
    ''' Windows Forms dialogs need a single-threaded apartment.
    ''' </summary>
    <STAThread>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Application.Run(New ExcelToXmlForm())
    End Sub
    Private Sub ExportDataGridViewToExcel(ByVal dgv As DataGridView, ByVal defaultFileName As String)
        Using saveDialog As New SaveFileDialog()
            saveDialog.Title = "Salvar Como"
            saveDialog.Filter = "Excel Files (*.xlsx)|*.xlsx"
            saveDialog.FileName = defaultFileName

            If saveDialog.ShowDialog() = DialogResult.OK Then
                Using package As New ExcelPackage()
                    Dim worksheet As ExcelWorksheet = package.Workbook.Worksheets.Add("Sheet1")

                    ' Adiciona os cabeçalhos à primeira linha
                    For h As Integer = 0 To dgv.Columns.Count - 1
                        worksheet.Cells(1, h + 1).Value = dgv.Columns(h).HeaderText
                    Next

                    ' Adiciona os dados das células
                    For i As Integer = 0 To dgv.Rows.Count - 1
                        For j As Integer = 0 To dgv.Columns.Count - 1
                            worksheet.Cells(i + 2, j + 1).Value = dgv.Rows(i).Cells(j).Value?.ToString()
                        Next
                    Next

                    Try
                        package.SaveAs(New FileInfo(saveDialog.FileName))
                        MessageBox.Show($"Dados exportados com sucesso: {saveDialog.FileName}", "Sucesso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show($"Erro ao salvar o arquivo: {ex.Message}", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End Using
            End If
        End Using
    End Sub

    Private Sub btnExportNonExported_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles btnExportNonExported.Click
        ExportDataGridViewToExcel(DataGridView2, "Modelo 11- Não Exportados")
    End Sub

    Private Sub btnExportExported_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles btnExportExported.Click
        ExportDataGridViewToExcel(DataGridView3, "Modelo 11-Exportados")
    End Sub
    Private Sub SetVersionLabel()
        ' Get the current version of the assembly
        Dim appVersion As Version = Assembly.GetExecutingAssembly().GetName().Version

        ' Update the LblVersion label with the assembly version
        LblVersion.Text = $"V.: {appVersion.Major}.{appVersion.Minor}.{appVersion.Build}.{appVersion.Revision}"
    End Sub
    Private Sub UpdateTotalRowsLabels()
        ' Update the label for DataGridView with the total number of rows
        lblTotalRowsDataGridView.Text = $"VALORES IMPORTADOS: {DataGridView.RowCount - If(DataGridView.AllowUserToAddRows, 1, 0)}"

        ' Update the label for DataGridView2 with the total number of rows
        lblTotalRowsDataGridView1.Text = $"VALORES NÃO EXPORTADOS: {DataGridView2.RowCount - If(DataGridView2.AllowUserToAddRows, 1, 0)}"

        ' Update the label for DataGridView3 with the total number of rows
        lblTotalRowsDataGridView2.Text = $"VALORES EXPORTADOS: {DataGridView3.RowCount - If(DataGridView3.AllowUserToAddRows, 1, 0)}"
    End Sub
    Private Sub ReprocessAllRows()
        ' Clear current rows in DataGridView
        If TypeOf DataGridView.DataSource Is DataTable Then
            ' The cleared table is the same object reused as mergedTable below, so its columns are
            ' kept.
            DirectCast(DataGridView.DataSource, DataTable).Rows.Clear()
        End If

        ' Get or create the DataTable in DataGridView
        Dim mergedTable As DataTable = DirectCast(If(DataGridView.DataSource, New DataTable()), DataTable)

        ' Add rows from both DataGridView2 and DataGridView3 to mergedTable
        AddRowsToDataTable(DataGridView2, mergedTable)
        AddRowsToDataTable(DataGridView3, mergedTable)

        ' Clear the data sources in DataGridView2 and DataGridView3
        If TypeOf DataGridView2.DataSource Is DataTable Then
            DirectCast(DataGridView2.DataSource, DataTable).Rows.Clear()
        End If
        If TypeOf DataGridView3.DataSource Is DataTable Then
            DirectCast(DataGridView3.DataSource, DataTable).Rows.Clear()
        End If

        ' Set the updated DataTable as the data source for DataGridView
        DataGridView.DataSource = mergedTable

        ' Update the total rows labels
        UpdateTotalRowsLabels()
    End Sub

    ''' <summary>
    ''' Copies by column position, so the target needs the same columns in the same order. The split
    ''' tables meet this because they are built from the import grid's columns.
    ''' </summary>
    Private Sub AddRowsToDataTable(ByVal sourceDgv As DataGridView, ByVal targetTable As DataTable)
        For Each row As DataGridViewRow In sourceDgv.Rows
            If Not row.IsNewRow Then
                Dim newRow As DataRow = targetTable.NewRow()
                For i As Integer = 0 To sourceDgv.Columns.Count - 1
                    newRow(i) = row.Cells(i).Value
                Next
                targetTable.Rows.Add(newRow)
            End If
        Next
    End Sub
    Private Sub btnReprocessAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReprocessAll.Click
        ReprocessAllRows()
        ' The merged table lists the previously non-exported rows ahead of the exported ones. On
        ' re-export, the first row of each process and the first occurrence of a duplicate NIF may
        ' therefore come from a different row than in the last run.
        ExportToXml()
    End Sub
    Private Sub InitializeComboBoxes()
        ' Populate the months combo box with numbers 01 to 12
        cmbMes.Items.Clear()
        For monthNumber As Integer = 1 To 12
            cmbMes.Items.Add(monthNumber.ToString("00"))
        Next
        ' A selection is always present afterwards, which the SelectedItem.ToString calls in
        ' CreateOrUpdateConfigFile and GetXmlFromDataGridView rely on.
        cmbMes.SelectedIndex = 0

        ' Populate the years combo box with years from 2024 to 2050
        cmbAno.Items.Clear()
        ' A saved Ano outside 2024–2050 cannot be selected on load.
        For yearNumber As Integer = 2024 To 2050
            cmbAno.Items.Add(yearNumber.ToString())
        Next
        cmbAno.SelectedIndex = 0
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SaveConfigurations()
    End Sub
End Class
