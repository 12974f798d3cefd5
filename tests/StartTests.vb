''' <summary>
''' Starting with no config.txt shows the window with its title, two tabs and a version label of
''' four dotted numbers. It fills the month combo with 01 to 12 and the year combo with 2024 to 2050
''' (27 years), and writes fifteen default lines: filtro1=Mandatário, no filtro2 or filtro3, and
''' empty filtro4 to filtro10. Saved settings fill the text boxes and combos at start, and Mes=7
''' selects "07". Button1 writes back the edited values and packs the filters: filtro3=Advogado and
''' filtro7=" Mandatário " become filtro1=Advogado and a trimmed filtro2=Mandatário. The lines
''' filtro3 to filtro10 are then left empty.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheWindowAndWritesTheDefaultSettings()
        ResetHome()
        Using form As ExcelToXmlForm = Start()
            Assert.Equal("Tribunais Modelo 11 - AlreVo", form.Text)
            Assert.Equal({"Modelo 11", "Instruções"}, Find(Of TabControl)(form, "TabControl1").TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
            Assert.Matches("^V\.: \d+\.\d+\.\d+\.\d+$", Find(Of Label)(form, "LblVersion").Text)
            Assert.Equal(Enumerable.Range(1, 12).Select(Function(m) m.ToString("00")), Find(Of ComboBox)(form, "cmbMes").Items.Cast(Of String))
            Assert.Equal(Enumerable.Range(2024, 27).Select(Function(y) y.ToString()), Find(Of ComboBox)(form, "cmbAno").Items.Cast(Of String))
            Assert.Contains("""Importar Excel""", Find(Of Label)(form, "Label8").Text)
        End Using
        Assert.Equal({"NifDeclarante=123456789", "TipoEntidade=03", "Ano=2024", "Mes=01", "CodSF=1502", "CodActo=302", "Tipo=1", "filtro1=Mandatário",
                      "filtro4=", "filtro5=", "filtro6=", "filtro7=", "filtro8=", "filtro9=", "filtro10="}, File.ReadAllLines(ConfigPath))
    End Sub

    <Fact>
    Public Sub SettingsAreLoadedAtStartAndWrittenBackByGravarDados()
        ResetHome("NifDeclarante=500000000", "TipoEntidade=05", "Ano=2030", "Mes=7", "CodSF=0001", "CodActo=303", "Tipo=2", "filtro3=Advogado", "filtro7= Mandatário ")
        Using form As ExcelToXmlForm = Start()
            Assert.Equal({"500000000", "05", "0001", "303", "2"}, {"txtNifDeclarante", "txtTipoEntidade", "txtCodSF", "txtCodActo", "txtTipo"}.Select(Function(n) Find(Of TextBox)(form, n).Text))
            Assert.Equal("2030", Find(Of ComboBox)(form, "cmbAno").SelectedItem)
            Assert.Equal("07", Find(Of ComboBox)(form, "cmbMes").SelectedItem)

            Find(Of TextBox)(form, "txtNifDeclarante").Text = "600000000"
            Find(Of ComboBox)(form, "cmbMes").SelectedItem = "11"
            Click(form, "Button1")
        End Using
        Assert.Equal({"NifDeclarante=600000000", "TipoEntidade=05", "Ano=2030", "Mes=11", "CodSF=0001", "CodActo=303", "Tipo=2", "filtro1=Advogado", "filtro2=Mandatário",
                      "filtro3=", "filtro4=", "filtro5=", "filtro6=", "filtro7=", "filtro8=", "filtro9=", "filtro10="}, File.ReadAllLines(ConfigPath))
    End Sub
End Class
