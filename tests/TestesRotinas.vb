''' <summary>
''' Unit tests of the helpers in ClasseRotinas and of the data access class ClasseBancoDados. They
''' call the helpers directly with fixed inputs and check the strings, counts and files written
''' beside the assembly. The database tests follow the class's call order: Abrir, set ComandoSQL,
''' CriaComandoSQL, add parameters, ExecutaSQL, then Fechar. Two tests change global values in VG
''' and put them back in Finally blocks, since other tests read the same values.
''' </summary>
Public Class TestesRotinas

    ''' <summary>
    ''' xUnit builds a new instance per test, so this helper and the constructor's Banco.Preparar
    ''' are fresh for each test.
    ''' </summary>
    Private ReadOnly r As New ClasseRotinas

    Public Sub New()
        Banco.Preparar()
    End Sub

    <Fact>
    Public Sub DatasSaoInvertidasEDesinvertidas()
        ' False gives yyyyMMdd and True gives yyyy-MM-dd. DesinverteData turns the compact form
        ' into dd/MM/yyyy, passes an already formatted date through and maps Nothing to an empty
        ' string.
        Assert.Equal("20240307", r.DataInvertida(New Date(2024, 3, 7), False))
        Assert.Equal("2024-03-07", r.DataInvertida(New Date(2024, 3, 7), True))
        Assert.Equal("07/03/2024", r.DesinverteData("20240307"))
        Assert.Equal("07/03/2024", r.DesinverteData("07/03/2024"))
        Assert.Equal("", r.DesinverteData(Nothing))
    End Sub

    <Fact>
    Public Sub TamanhoFixoCentraAlinhaECorta()
        ' Centring 3 characters in 10 leaves 7 fill characters: 3 on the left and the odd one
        ' extra on the right. D pads on the left, E pads on the right, and text longer than the
        ' size is cut from the end.
        Assert.Equal("***abc****", r.TamanhoFixo("abc", "*", 10, "C"))
        Assert.Equal("00abc", r.TamanhoFixo("abc", "0", 5, "D"))
        Assert.Equal("abc  ", r.TamanhoFixo("abc", " ", 5, "E"))
        Assert.Equal("abc", r.TamanhoFixo("abcdef", "0", 3, "E"))
    End Sub

    <Fact>
    Public Sub LocalizarSubstituirTrocaNoInicioMeioEFim()
        Assert.Equal("/a/b/", r.LocalizarSubstituir("-a-b-", "-", "/"))
        Assert.Equal("xxcxx", r.LocalizarSubstituir("xxabxx", "ab", "c"))
        ' Replacing a text with itself leaves the string unchanged.
        Assert.Equal("abab", r.LocalizarSubstituir("abab", "ab", "ab"))
        ' A replacement holding the searched text (run apart, so a hang fails instead of stopping the run).
        Dim dobra = Threading.Tasks.Task.Run(Function() r.LocalizarSubstituir("a-b-c", "-", "--"))
        Assert.True(dobra.Wait(5000))
        ' Each of the two dashes is doubled exactly once.
        Assert.Equal("a--b--c", dobra.Result)
    End Sub

    <Fact>
    Public Sub TotalNaStringContaTambemOPrimeiroCaractere()
        ' "abca a" has an a at index 0, 3 and 5, so the count is 3, including the one at the
        ' start.
        Assert.Equal(3, r.TotalNaString("a", "abca a"))
        Assert.Equal(1, r.TotalNaString("b", "abc"))
        Assert.Equal(0, r.TotalNaString("z", "abc"))
    End Sub

    <Fact>
    Public Sub SqlParaExcellPintaAProximaVacinaVencidaDeHojeEFutura()
        ' One date per case: past (last December 31), today, and future (next January 1).
        Dim datas = {New Date(Today.Year - 1, 12, 31), Today, New Date(Today.Year + 1, 1, 1)}
        Dim ids = datas.Select(Function(d) Banco.Executar("INSERT INTO animais (id_assinante, NomeAnimal, DataDaProximaVacina1) VALUES (1, 'REX', @p0)", d.ToString("yyyyMMdd"))).ToArray
        r.SqlParaExcell("SELECT DataDaProximaVacina1 FROM animais WHERE Codigo_Animal IN (" & String.Join(",", ids) & ") ORDER BY Codigo_Animal", {"Data_Prox_Vac_1"})
        ' The sheet is HTML written to Arquivos/Impressos under the assembly folder; the regex
        ' takes each row's first cell colour.
        Dim html = File.ReadAllText(Path.Combine(Path.GetDirectoryName(GetType(ClasseRotinas).Assembly.Location), "Arquivos", "Impressos", "planilha.xls"))
        Dim cores = Regex.Matches(html, "<tr><td bgcolor = '(\w+)'").Cast(Of Match).Select(Function(m) m.Groups(1).Value)
        ' The heading row is gray, then one colour per date in code order: past red, today yellow,
        ' future green.
        Assert.Equal({"gray", "red", "yellow", "green"}, cores)
    End Sub

    <Fact>
    Public Sub RdrParaXMLEscapaOsValores()
        Banco.Executar("INSERT INTO tosadores (id_assinante, Tosador) VALUES (1, 'Ana & <Bia>')")
        ' Parsing succeeds only if &, < and > were escaped, and the parsed value must match the
        ' raw text.
        Dim xml = XDocument.Parse(r.RdrParaXML("tosadores"))
        Assert.Contains("Ana & <Bia>", xml.Descendants("Tosador").Select(Function(e) e.Value))
    End Sub

    <Fact>
    Public Sub GradeComCelulaVaziaExportadaParaXMLEExcel()
        Using g As New DataGridView
            g.Columns.Add("Nome", "Nome")
            g.Columns.Add("Obs", "Obs")
            g.Rows.Add("Ana & <Bia>", Nothing)
            g.Rows.Add("Caio", "ok")
            Dim xml = XDocument.Parse(r.DataGridParaXML(g, "linha"))
            ' Each grid row becomes a linha element with one child per column, and the Nothing
            ' cell becomes an empty value. The grid's blank new-row line adds no element.
            Assert.Equal({"Ana & <Bia>", "", "Caio", "ok"}, xml.Root.Elements("linha").Elements.Select(Function(e) e.Value))
            ' Deleted first so the lines read below come from this export.
            File.Delete(Microsoft.Office.Interop.Excel.Application.Arquivo)
            Assert.Empty(Modais.Executar(Sub() r.DataGridParaExcel(g)))
            ' Semicolon-separated, with every value in double quotes: the header, then one line
            ' per row, and the empty cell as two quotes.
            Assert.Equal({"""Nome"";""Obs""", """Ana & <Bia>"";""""", """Caio"";""ok"""}, File.ReadAllLines(Microsoft.Office.Interop.Excel.Application.Arquivo))
        End Using
    End Sub

    <Fact>
    Public Sub ExtensoEscreveValoresPorClasse()
        ' Reais first, then centavos; thousands and millions take their own class word, and 2
        ' million takes the plural MILHOES.
        Assert.Equal("( UM REAL   E ZERO CENTAVOS )", r.Extenso(1))
        Assert.Equal("( CENTO E UM REAIS  E CINCO CENTAVOS )", r.Extenso(101.05))
        Assert.Equal("( UM MIL E DUZENTOS E TRINTA E QUATRO REAIS  E CINQUENTA CENTAVOS )", r.Extenso(1234.5))
        Assert.Equal("( VINTE E UM MIL REAIS  E ZERO CENTAVOS )", r.Extenso(21000))
        Assert.Equal("( UM MILHAO E QUINHENTOS MIL REAIS  E NOVENTA E NOVE CENTAVOS )", r.Extenso(1500000.99))
        Assert.Equal("( DOIS MILHOES REAIS  E ZERO CENTAVOS )", r.Extenso(2000000))
    End Sub

    <Fact>
    Public Sub SuperficieCorporeaPorEspecie()
        Assert.Equal(0.4685, CDbl(r.SuperficeCorporea("CANINA", 10)), 4)
        ' An AVE gives 0 whatever its weight.
        Assert.Equal(0.0, CDbl(r.SuperficeCorporea("AVE", 1)))
    End Sub

    <Fact>
    Public Sub BancoDeDadosGravaComParametrosELe()
        Dim bd As New ClasseBancoDados
        bd.Abrir()
        bd.ComandoSQL = "INSERT INTO tosadores (id_assinante, Tosador) VALUES (@id, @nome)"
        bd.CriaComandoSQL()
        ' Order used here: command text, then CriaComandoSQL, then the parameters.
        bd.AdicionaParametros("@id", VG.Id_do_Assinante)
        ' The apostrophe goes in as a parameter and must be read back unchanged.
        bd.AdicionaParametros("@nome", "O'Hara")
        Assert.True(bd.ExecutaSQL())
        ' UltimoId gives the key of the row just inserted, as a string joined into the queries
        ' below.
        Dim id As String = bd.UltimoId()
        Dim t As DataTable = bd.RetornaTable("SELECT Tosador FROM tosadores WHERE Codigo_Tosador = " & id)
        Assert.Equal("O'Hara", t.Rows(0)(0))
        Assert.Equal(1, bd.NumeroDeRegistros("SELECT * FROM tosadores WHERE Codigo_Tosador = " & id))
        bd.ComandoSQL = "INSERT INTO tabela_que_nao_existe VALUES (1)"
        bd.CriaComandoSQL()
        ' A failing command makes ExecutaSQL return False and RetornaTable return Nothing, without
        ' throwing.
        Assert.False(bd.ExecutaSQL())
        Assert.Null(bd.RetornaTable("SELECT * FROM tabela_que_nao_existe"))
        bd.Fechar()
    End Sub

    <Fact>
    Public Sub ListasDeCamposEPastasLiberamAConexao()
        Dim bd As New ClasseBancoDados
        bd.Abrir()
        ' Column names in table order.
        Assert.Equal({"Codigo_Tosador", "id_assinante", "Tosador"}, bd.Campos("tosadores"))
        Assert.NotNull(bd.RetornaTable("SELECT 1"))
        bd.CarregaPastas()
        ' The queries after Campos and after CarregaPastas show the connection is still usable
        ' after each.
        Assert.NotNull(bd.RetornaTable("SELECT 1"))
        bd.Fechar()
    End Sub

    <Fact>
    Public Sub ProximoIdDeTabelaVazia()
        Dim bd As New ClasseBancoDados
        bd.Abrir()
        ' On an empty table the next id is 1 and the greatest is 0.
        Assert.Equal("1", bd.Proximo_Maior_Id("vendedores", "Codigo_Vendedor"))
        Assert.Equal("0", bd.Maior_Id("vendedores", "Codigo_Vendedor"))
        bd.Fechar()
    End Sub

    <Fact>
    Public Sub ComandosSeguemOTipoDaConexao()
        ' Saved here and restored in Finally, since this flag is global.
        Dim modo As Boolean = VG.BancoDadosLocal
        VG.BancoDadosLocal = True
        Try
            ' Local mode, postal-code database in the cloud: MySQL.
            Dim cep As New ClasseBancoDados("CEP")
            ' The CEP connection answers SELECT 1 even in local mode.
            Assert.Equal(1, cep.RetornaTable("SELECT 1").Rows.Count)
            ' Local mode, a MySQL connection of its own: the parameters reach the command.
            Dim bd As New ClasseBancoDados(VG.strConexaoCloud)
            bd.Abrir()
            bd.ComandoSQL = "INSERT INTO tosadores (id_assinante, Tosador) VALUES (@id, @nome)"
            bd.CriaComandoSQL()
            bd.AdicionaParametros("@id", VG.Id_do_Assinante)
            bd.AdicionaParametros("@nome", "Modo local")
            Assert.True(bd.ExecutaSQL())
            bd.Fechar()
            ' Exactly one such row shows the insert ran with its parameters bound.
            Assert.Equal(1L, Convert.ToInt64(Banco.Valor("SELECT COUNT(*) FROM tosadores WHERE Tosador = 'Modo local'")))
        Finally
            VG.BancoDadosLocal = modo
        End Try
    End Sub

    <Fact>
    Public Sub CriarTabelasOleDBCriaCadaTabelaNaNuvem()
        ' The routine runs on an empty database of its own; each table's message names that table.
        Dim nuvem As String = VG.strConexaoCloud
        Dim atual As String = CStr(Banco.Valor("SELECT DATABASE()"))
        Dim nome As String = atual & "_oledb"
        ' A fresh utf8 database named after the current one plus _oledb, dropped first in case an
        ' earlier run left it.
        Banco.Executar("DROP DATABASE IF EXISTS " & nome & "; CREATE DATABASE " & nome & " CHARACTER SET utf8")
        Try
            ' Replace is case-sensitive, so it redirects only when the string holds "database="
            ' followed by the exact current name.
            VG.strConexaoCloud = nuvem.Replace("database=" & atual, "database=" & nome)
            Dim msgs = Modais.Executar(Sub() r.CriarTabelasOleDB())
            ' 35 messages, one for each table created, the last one for castracoes.
            Assert.Equal(35, msgs.Count)
            Assert.All(msgs, Sub(m) Assert.Contains(": Criada a tabela ", m))
            Assert.EndsWith(": Criada a tabela castracoes", msgs(34))
        Finally
            ' Restored even if an assertion above fails.
            VG.strConexaoCloud = nuvem
        End Try
        ' The new database holds exactly 35 tables, matching the messages.
        Assert.Equal(35L, Banco.Valor("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = @p0", nome))
        Banco.Executar("DROP DATABASE " & nome)
    End Sub

End Class
