''' <summary>
''' Drives the program's form as a user would: finds its controls by name, clicks its buttons and
''' answers the modal dialogs that a click opens. Every test runs under a HOME of the test run's own.
''' </summary>
Friend Module Ui
    Public ReadOnly AppFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "AlreVo", "Modelo11")
    Public ReadOnly ConfigPath As String = Path.Combine(AppFolder, "config", "config.txt")
    Public ReadOnly Headers As String() = {"Número Processo", "Data Decisão Final", "Valor Acção", "NIF Interveniente", "Designação Interveniente"}

    ''' <summary>Starts from no saved files, or from a config.txt holding the given lines.</summary>
    Public Sub ResetHome(ParamArray configLines As String())
        If Directory.Exists(AppFolder) Then Directory.Delete(AppFolder, True)
        If configLines.Length = 0 Then Return
        Directory.CreateDirectory(Path.GetDirectoryName(ConfigPath))
        File.WriteAllLines(ConfigPath, configLines)
    End Sub

    Public Function Start() As ExcelToXmlForm
        Dim form As New ExcelToXmlForm()
        form.Show()
        Return form
    End Function

    Public Function Find(Of T As Control)(form As Form, name As String) As T
        Return DirectCast(form.Controls.Find(name, True).Single(), T)
    End Function

    Public Function Table(form As Form, grid As String) As DataTable
        Return DirectCast(Find(Of DataGridView)(form, grid).DataSource, DataTable)
    End Function

    Public Function Column(table As DataTable, name As String) As String()
        Return table.Rows.Cast(Of DataRow).Select(Function(r) r(name).ToString()).ToArray()
    End Function

    ''' <summary>
    ''' Clicks the named button and answers, in turn, each dialog that it opens: a String is typed as
    ''' the file name of a file dialog, a DialogResult presses the message box button of that name
    ''' (Mono's message box buttons do not carry it). A timer started before the click ticks inside
    ''' the dialog's modal loop. Returns the dialogs' captions.
    ''' </summary>
    Public Function Click(form As Form, button As String, ParamArray answers As Object()) As List(Of String)
        Dim pending As New Queue(Of Object)(answers)
        Dim captions As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f IsNot form AndAlso f.Visible)
                    If dialog Is Nothing OrElse pending.Count = 0 Then Return
                    captions.Add(dialog.Text)
                    Dim answer As Object = pending.Dequeue()
                    If TypeOf answer Is String Then
                        AllControls(dialog).OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = answer
                        dialog.AcceptButton.PerformClick()
                    Else
                        AllControls(dialog).OfType(Of Button).First(Function(b) b.Text = answer.ToString()).PerformClick()
                    End If
                End Sub
            timer.Start()
            Find(Of Button)(form, button).PerformClick()
        End Using
        Assert.Empty(pending)
        Return captions
    End Function

    Private Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) AllControls(c).Prepend(c))
    End Function

    ''' <summary>Writes an .xlsx in a folder of its own whose first sheet holds Headers and the rows.</summary>
    Public Function WriteXlsx(name As String, ParamArray rows As String()()) As String
        Dim filePath As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString(), name)
        Directory.CreateDirectory(Path.GetDirectoryName(filePath))
        Using package As New ExcelPackage()
            Dim sheet As ExcelWorksheet = package.Workbook.Worksheets.Add("Folha1")
            sheet.Cells(1, 1).LoadFromArrays({Headers}.Concat(rows))
            package.SaveAs(New FileInfo(filePath))
        End Using
        Return filePath
    End Function

    ''' <summary>What a file dialog takes as its file name when several files are chosen at once.</summary>
    Public Function Chosen(ParamArray files As String()) As String
        Return String.Join(" ", files.Select(Function(f) $"""{f}"""))
    End Function
End Module
