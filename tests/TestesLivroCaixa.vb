''' <summary>
''' Drives the cash-book listing and entry forms through their controls and checks both the grids
''' and the livrocaixa rows they leave behind. Tests seed entries with Lancar, then open
''' FormListagemLivroCaixa directly or through Listagem, which types a dd/MM/yyyy period, picks a
''' report kind (0 detailed, 1 daily, 2 monthly, 3 yearly totals) and presses fill; Linhas turns the
''' grid into comparable strings. Message boxes and the period, customer and entry dialogs are
''' answered through Modais.Executar, and its list of "title: text" messages is asserted. Dates are
''' stored as yyyyMMdd text and amounts as decimal-comma text.
''' </summary>
Public Class TestesLivroCaixa

    Public Sub New()
        ' xUnit makes a new instance for each test, so Banco.Preparar runs before every test.
        Banco.Preparar()
    End Sub

    ''' <summary>
    ''' Inserts one subscriber 1 entry with a fixed city and vet, with values passed as parameters.
    ''' Data must be yyyyMMdd text and amounts decimal-comma text, as the listings display them.
    ''' </summary>
    Private Shared Function Lancar(data As String, entrada As String, saida As String, referente As String, Optional cliente As String = "", Optional forma As String = "Dinheiro") As Long
        Return Banco.Executar("INSERT INTO livrocaixa (id_assinante, Data, Cliente, Cidade, Referente, Veterinario, Entrada, Saida, FormaDePgto) " &
                              "VALUES (1, @p0, @p1, 'CAMPINAS', @p2, 'Administrador', @p3, @p4, @p5)", data, cliente, referente, entrada, saida, forma)
    End Function

    Private Shared Function Botao(f As Form, nome As String) As Button
        ' Searches nested controls too and takes the first match. A missing name throws on index
        ' 0.
        Return CType(f.Controls.Find(nome, True)(0), Button)
    End Function

    ''' <summary>The shown rows of the grid, each as its visible formatted cells joined by "|".</summary>
    Private Shared Function Linhas(g As DataGridView) As String()
        ' The placeholder new row is skipped, and cells are read as FormattedValue so the strings
        ' show dates and amounts as the grid displays them.
        Return g.Rows.Cast(Of DataGridViewRow).Where(Function(l) Not l.IsNewRow).Select(
            Function(l) String.Join("|", l.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.Visible).Select(Function(c) CStr(c.FormattedValue)))).ToArray
    End Function

    ''' <summary>Answers FormRetornaPeriodo with the given period.</summary>
    Private Shared Function Periodo(de As Date, ate As Date) As Action(Of Form)
        ' Returns a handler for Modais.Executar. It sets both pickers and confirms with OK.
        Return Sub(f)
                   Dim p = CType(f, FormRetornaPeriodo)
                   p.DateTimePickerData1.Value = de
                   p.DateTimePickerData2.Value = ate
                   p.btnOK.PerformClick()
               End Sub
    End Function

    ''' <summary>Opens the listing and lists the given report kind for the period typed in its boxes.</summary>
    Private Shared Function Listagem(de As String, ate As String, Optional tipo As Integer = 0) As FormListagemLivroCaixa
        Dim f As New FormListagemLivroCaixa
        f.Show()
        f.ToolStripTextBoxData1.Text = de
        f.ToolStripTextBoxData2.Text = ate
        f.ToolStripComboBoxRelatorioTipo.SelectedIndex = tipo
        ' Fill is pressed last so that it reads the period and report kind already set.
        f.FillToolStripButton.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub L1_ListaOPeriodoEscolhidoComESemFiltro()
        Lancar("20010305", "150,00", "0,00", "CONSULTA", "ANA LIMA")
        Lancar("20010320", "0,00", "40,00", "RAÇÃO", "BRUNO REIS", "Cartão - débito")
        Lancar("20010415", "90,00", "0,00", "VACINA", "ANA LIMA")
        Using f As New FormListagemLivroCaixa
            f.Show()
            Dim inicio As String = ""
            Modais.Executar(Sub() f.ToolStripButtonPeriodo.PerformClick(),
                            Sub(d)
                                ' The picker's start date is captured before answering, to check
                                ' the default period.
                                inicio = CType(d, FormRetornaPeriodo).DateTimePickerData1.Value.ToShortDateString
                                Periodo(#3/1/2001#, #3/31/2001#)(d)
                            End Sub)
            ' The period dialog opens with a start date 15 months before today.
            Assert.Equal(Today.AddMonths(-15).ToShortDateString, inicio)
            ' Confirming the dialog fills the two period boxes as dd/MM/yyyy, but the grid is
            ' refreshed only by the fill button below.
            Assert.Equal({"01/03/2001", "31/03/2001"}, {f.ToolStripTextBoxData1.Text, f.ToolStripTextBoxData2.Text})
            f.FillToolStripButton.PerformClick()
            ' The April entry falls outside the chosen period and is left out.
            Assert.Equal({"05/03/2001|150,00|0,00|CONSULTA|Dinheiro|ANA LIMA|Administrador|CAMPINAS",
                          "20/03/2001|0,00|40,00|RAÇÃO|Cartão - débito|BRUNO REIS|Administrador|CAMPINAS"}, Linhas(f.livrocaixaDataGridView))
            ' Field 3 is the customer, and the lower-case "bruno" still matches BRUNO REIS.
            f.ToolStripComboBoxCampoPesquisa.SelectedIndex = 3
            f.ToolStripTextBox3.Text = "bruno"
            f.FillToolStripButton.PerformClick()
            Assert.Equal({"20/03/2001|0,00|40,00|RAÇÃO|Cartão - débito|BRUNO REIS|Administrador|CAMPINAS"}, Linhas(f.livrocaixaDataGridView))
        End Using
    End Sub

    <Fact>
    Public Sub L2_TotaisDiariosMensaisEAnuais()
        Lancar("20020110", "100,00", "0,00", "CONSULTA")
        Lancar("20020110", "1.234,56", "0,00", "CIRURGIA")
        Lancar("20020201", "10,50", "5,25", "RAÇÃO")
        Lancar("20030101", "7,00", "0,00", "FORA DO PERÍODO")
        Using f = Listagem("01/01/2002", "31/12/2002", 1)
            ' Daily totals: on 10/01, 100,00 + 1.234,56 = 1.334,56. The 2003 entry is outside the
            ' period.
            Assert.Equal({"10/01/2002|R$ 1.334,56|R$ 0,00", "01/02/2002|R$ 10,50|R$ 5,25"}, Linhas(f.livrocaixaDataGridView))
            f.ToolStripComboBoxRelatorioTipo.SelectedIndex = 2
            f.FillToolStripButton.PerformClick()
            Assert.Equal({"2002|1|R$ 1.334,56|R$ 0,00", "2002|2|R$ 10,50|R$ 5,25"}, Linhas(f.livrocaixaDataGridView))
            f.ToolStripComboBoxRelatorioTipo.SelectedIndex = 3
            f.FillToolStripButton.PerformClick()
            ' Yearly income is 1.334,56 + 10,50 = 1.345,06, and outgoings are the single 5,25.
            Assert.Equal({"2002|R$ 1.345,06|R$ 5,25"}, Linhas(f.livrocaixaDataGridView))
        End Using
    End Sub

    <Fact>
    Public Sub L3_AdicionaComClienteEscolhidoEEditaPelaListagem()
        Banco.Executar("DELETE FROM livrocaixa WHERE id_assinante = 1") ' under the demo cap
        Dim cliente = Banco.Executar("INSERT INTO clientes (id_assinante, NomeCompleto, Cidade) VALUES (1, 'CARLOS SOUZA', 'JUNDIAÍ'), (1, 'DORA MELO', 'ITU')")
        Using f As New FormListagemLivroCaixa
            f.Show()
            Botao(f, "btnAdicionar").PerformClick()
            ' The entry form is opened modelessly by the listing, so it is fetched from OpenForms.
            ' Last picks the newest one.
            Dim c = Application.OpenForms.OfType(Of FormCadastroLivroCaixa).Last
            Dim nomes As String() = Nothing
            Modais.Executar(Sub() c.btnCliente.PerformClick(),
                            Sub(d)
                                Dim p = CType(d, FormRetornaCodigo_Proprietario)
                                p.TextBoxPesquisa.Text = "carlos"
                                ' The lower-case partial search leaves only CARLOS SOUZA, with his
                                ' city, in the dialog's grid. DORA MELO is filtered out.
                                nomes = Linhas(p.ClientesDataGridView)
                                p.btnOK.PerformClick()
                            End Sub)
            Assert.Equal({"CARLOS SOUZA|JUNDIAÍ"}, nomes)
            Assert.Equal("CARLOS SOUZA", c.ClienteTextBox.Text)
            c.DataTextBox.Text = "15/06/2004"
            c.EntradaTextBox.Text = "80,00"
            c.ReferenteTextBox.Text = "VACINA L3"
            Dim msgs = Modais.Executar(Sub() Botao(c, "btnAdicionar").PerformClick())
            ' Adding reports the record number against the limit of 20 records.
            Assert.Matches("Cadastro n° \d+ de 20 registros permitidos", msgs.Single)
            ' After adding, the form clears itself for the next entry, so the customer box is
            ' empty again.
            Assert.Equal("", c.ClienteTextBox.Text)
            Botao(c, "btnCancelar").PerformClick()
            ' Codigo_Proprietario is expected to equal the id Banco.Executar returned for the
            ' two-row insert. The date is saved as 20040615.
            Assert.Equal(cliente.ToString & "|20040615|CARLOS SOUZA|80,00",
                         Banco.Valor("SELECT CONCAT_WS('|', Codigo_Proprietario, Data, Cliente, Entrada) FROM livrocaixa WHERE Referente = 'VACINA L3'"))

            f.ToolStripTextBoxData1.Text = "01/06/2004"
            f.ToolStripTextBoxData2.Text = "30/06/2004"
            f.FillToolStripButton.PerformClick()
            Dim editado As String = ""
            ' Editing acts on the listing's current row, the only one in June 2004. btnFechar
            ' saves the changed reference.
            Modais.Executar(Sub() Botao(f, "btnEditar").PerformClick(),
                            Sub(d)
                                Dim e = CType(d, FormCadastroLivroCaixa)
                                editado = e.ClienteTextBox.Text & "|" & e.DataTextBox.Text & "|" & e.EntradaTextBox.Text
                                e.ReferenteTextBox.Text = "VACINA V10"
                                e.btnFechar.PerformClick()
                            End Sub)
            Assert.Equal("CARLOS SOUZA|15/06/2004|80,00", editado)
            ' There is still one row on that date, now with the new reference, so the edit updated
            ' the entry instead of adding one.
            Assert.Equal(1L, Banco.Valor("SELECT COUNT(*) FROM livrocaixa WHERE Referente = 'VACINA V10' AND Data = '20040615'"))
        End Using
    End Sub

    <Fact>
    Public Sub L3_OMesmoFuncionarioEscolhidoDepoisDeSalvarEAdicionar()
        Banco.Executar("DELETE FROM livrocaixa WHERE id_assinante = 1") ' under the demo cap
        Using f As New FormListagemLivroCaixa
            f.Show()
            Botao(f, "btnAdicionar").PerformClick()
            Dim c = Application.OpenForms.OfType(Of FormCadastroLivroCaixa).Last
            For Each referente In {"FUNCIONÁRIO 1", "FUNCIONÁRIO 2"}
                ' The first employee is chosen before each save-and-add. Both rows must keep
                ' Administrador even though the form is reset between adds.
                c.VeterinarioComboBox.SelectedIndex = 0
                c.ReferenteTextBox.Text = referente
                Modais.Executar(Sub() Botao(c, "btnAdicionar").PerformClick())
            Next
            Botao(c, "btnCancelar").PerformClick()
        End Using
        Assert.Equal("Administrador|Administrador", Banco.Valor("SELECT GROUP_CONCAT(Veterinario ORDER BY Referente SEPARATOR '|') FROM livrocaixa WHERE Referente LIKE 'FUNCIONÁRIO _'"))
    End Sub

    <Fact>
    Public Sub L3_RecusaDataQueNaoEData()
        ' The id "0" opens the form for a new entry.
        Dim c As New FormCadastroLivroCaixa("0", "0")
        c.Show()
        c.DataTextBox.Focus()
        c.DataTextBox.Text = "31/02/2004"
        ' The date is checked when focus leaves its box. An impossible date gives a message and
        ' the box returns to today.
        Dim msgs = Modais.Executar(Sub() c.EntradaTextBox.Focus())
        Assert.Equal({"Velneza: A data não é válida"}, msgs)
        Assert.Equal(Today.ToShortDateString, c.DataTextBox.Text)
        Botao(c, "btnCancelar").PerformClick()
    End Sub

    <Fact>
    Public Sub L4_ExcluiLancamento()
        Lancar("20050707", "33,00", "0,00", "EXCLUIR")
        Using f = Listagem("07/07/2005", "07/07/2005")
            ' Responder(DialogResult.Yes) answers the confirmation box, so the deletion goes
            ' ahead.
            Dim msgs = Modais.Executar(Sub() Botao(f, "btnExcluir").PerformClick(), Modais.Responder(DialogResult.Yes))
            ' The confirmation names the entry by its date and amount, and success is reported
            ' afterwards.
            Assert.Equal({"Exclusão de Registros: Excluir o registro = 07/07/2005 - 33,00?", "Velneza: Excluido registro com sucesso."}, msgs)
            Assert.Equal(0L, Banco.Valor("SELECT COUNT(*) FROM livrocaixa WHERE Referente = 'EXCLUIR'"))
            Assert.Empty(Linhas(f.livrocaixaDataGridView))
        End Using
    End Sub

    <Fact>
    Public Sub L1_L2_UmCliqueNaLinhaVaziaNaoTiraALinhaDasListagensSeguintes()
        Lancar("20090101", "10,00", "0,00", "PRIMEIRO")
        Lancar("20090102", "5,00", "0,00", "ÚLTIMO")
        Using f = Listagem("01/01/2009", "31/01/2009")
            Dim g = f.livrocaixaDataGridView
            ' The current cell is put on the empty new row before listing again. Both seeded rows
            ' must still appear afterwards.
            g.CurrentCell = g.Rows(g.NewRowIndex).Cells(0)
            f.FillToolStripButton.PerformClick()
            ' Cell 3 is Referente, as in the column order that Linhas shows.
            Assert.Equal({"PRIMEIRO", "ÚLTIMO"}, g.Rows.Cast(Of DataGridViewRow).Where(Function(l) Not l.IsNewRow).Select(Function(l) CStr(l.Cells(3).Value)))
            f.ToolStripComboBoxRelatorioTipo.SelectedIndex = 3
            f.FillToolStripButton.PerformClick()
            ' The yearly total still counts both entries: 10,00 + 5,00 = 15,00.
            Assert.Equal({"2009|R$ 15,00|R$ 0,00"}, Linhas(g))
        End Using
    End Sub

    <Fact>
    Public Sub L5_ExportaAGradeListadaParaPlanilha()
        Lancar("20060101", "12,00", "0,00", "BANHO", "ANA LIMA")
        Lancar("20060102", "0,00", "3,50", "TOSA", "BRUNO REIS")
        Using f = Listagem("01/01/2006", "31/01/2006")
            ' The export file is deleted first, so reading it afterwards proves the button wrote
            ' it.
            File.Delete(Microsoft.Office.Interop.Excel.Application.Arquivo)
            Botao(f, "btnExcel").PerformClick()
            Dim linhas = File.ReadAllLines(Microsoft.Office.Interop.Excel.Application.Arquivo)
            ' The file holds a header line plus one line per listed entry.
            Assert.Equal(3, linhas.Length)
            ' Fields are quoted and separated by semicolons. The header also carries
            ' Codigo_Referente, which the grid does not show.
            Assert.StartsWith("""Data"";""Entrada"";""Saída"";""Referente"";""Forma"";""Cliente"";""Veterinario"";""Cidade"";""Codigo_Referente""", linhas(0))
            Assert.StartsWith("""01/01/2006"";""12,00"";""0,00"";""BANHO"";""Dinheiro"";""ANA LIMA""", linhas(1))
            Assert.StartsWith("""02/01/2006"";""0,00"";""3,50"";""TOSA""", linhas(2))
        End Using
    End Sub

    <Fact>
    Public Sub FiltroPorCampoNaListagemENosTotais()
        Lancar("20070303", "20,00", "0,00", "CONSULTA", "JOÃO D'ÁVILA", "Cheque")
        Lancar("20070303", "30,00", "0,00", "CONSULTA", "LIA D'ÁVILA", "Dinheiro")
        Lancar("20070303", "50,00", "0,00", "EXAME", "JOÃO D'ÁVILA", "Dinheiro")
        Using f = Listagem("01/03/2007", "31/03/2007")
            Assert.Equal(100, f.ToolStripTextBox3.TextBox.Width) 'a caixa de pesquisa vazia tem largura para digitar
            f.ToolStripComboBoxCampoPesquisa.SelectedIndex = 3
            ' The typed filter contains an apostrophe and is matched case-insensitively.
            f.ToolStripTextBox3.Text = "joão d'á"
            f.FillToolStripButton.PerformClick()
            ' LIA D'ÁVILA's entry is excluded, and both of JOÃO D'ÁVILA's entries remain.
            Assert.Equal({"CONSULTA", "EXAME"}, f.livrocaixaDataGridView.Rows.Cast(Of DataGridViewRow).Where(Function(l) Not l.IsNewRow).Select(Function(l) CStr(l.Cells(3).Value)))
            f.ToolStripComboBoxCampoPesquisa.SelectedIndex = 2
            f.ToolStripTextBox3.Text = "dinheiro"
            f.ToolStripComboBoxRelatorioTipo.SelectedIndex = 1
            f.FillToolStripButton.PerformClick()
            ' The daily total with the Dinheiro filter counts 30,00 + 50,00 = 80,00 and leaves out
            ' the cheque. The filtered field is shown as an extra column.
            Assert.Equal({"03/03/2007|R$ 80,00|R$ 0,00|Dinheiro"}, Linhas(f.livrocaixaDataGridView))
            Dim msgs = Modais.Executar(Sub() Botao(f, "btnExcluir").PerformClick())
            ' Deleting is allowed only in the detailed listing, so the daily view just shows a
            ' message.
            Assert.Equal({"Velneza: Função válida apenas para listagem detalhada"}, msgs)
        End Using
    End Sub

    <Fact>
    Public Sub AcaoAoFecharOCadastro()
        ' Opens a new entry form modelessly with only the reference typed, leaving unsaved
        ' changes.
        Dim abrir = Function(referente As String)
                        Dim c As New FormCadastroLivroCaixa("0", "0")
                        c.Show()
                        c.ReferenteTextBox.Text = referente
                        Return c
                    End Function
        Dim c1 = abrir("FECHAR SEM SALVAR")
        ' Closing with unsaved changes asks whether to save, and answering No discards the entry.
        Assert.Equal({"Livro Caixa - Cadastro: Salvar alterações?"}, Modais.Executar(Sub() c1.Close(), Modais.Responder(DialogResult.No)))
        Dim c2 = abrir("CANCELADO")
        ' Cancelling discards the entry without asking anything.
        Assert.Empty(Modais.Executar(Sub() Botao(c2, "btnCancelar").PerformClick()))
        Dim c3 = abrir("FECHAR SALVANDO")
        ' Answering Yes saves the entry before closing and reports that it was added.
        Assert.Equal({"Livro Caixa - Cadastro: Salvar alterações?", "Livro Caixa - Cadastro: Registro adicionado com sucesso"},
                     Modais.Executar(Sub() c3.Close(), Modais.Responder(DialogResult.Yes)))
        Dim c4 = abrir("SALVAR E SAIR")
        ' btnFechar saves without asking and without a message, and it disposes the form.
        Assert.Empty(Modais.Executar(Sub() c4.btnFechar.PerformClick()))
        ' Only the two entries that were saved reach the table.
        Assert.Equal("FECHAR SALVANDO,SALVAR E SAIR", Banco.Valor("SELECT GROUP_CONCAT(Referente ORDER BY Referente) FROM livrocaixa WHERE Referente IN ('FECHAR SEM SALVAR', 'CANCELADO', 'FECHAR SALVANDO', 'SALVAR E SAIR')"))
        Assert.True(c4.IsDisposed)
    End Sub

    <Fact>
    Public Sub ValoresComVirgulaDecimalNoCadastroENaEdicao()
        Dim c As New FormCadastroLivroCaixa("0", "0")
        c.Show()
        c.DataTextBox.Text = "08/08/2008"
        c.EntradaTextBox.Focus()
        c.EntradaTextBox.Text = "1234,5"
        c.SaidaTextBox.Focus()
        ' Leaving the income box formats the value with two decimals.
        Assert.Equal("1234,50", c.EntradaTextBox.Text)
        c.SaidaTextBox.Text = "abc"
        c.ReferenteTextBox.Focus()
        ' Text that is not a number becomes 0,00 when focus leaves the box.
        Assert.Equal("0,00", c.SaidaTextBox.Text)
        Modais.Executar(Sub() c.btnFechar.PerformClick())
        Dim id = Banco.Valor("SELECT Codigo_Referente FROM livrocaixa WHERE Data = '20080808'").ToString
        Dim e As New FormCadastroLivroCaixa(id, "0")
        e.Show()
        ' When the entry is reopened, the amount is shown with a thousands separator.
        Assert.Equal("1.234,50", e.EntradaTextBox.Text)
        Modais.Executar(Sub() e.btnFechar.PerformClick())
        ' The edited amount is stored as the same text that is displayed.
        Assert.Equal("1.234,50", Banco.Valor("SELECT Entrada FROM livrocaixa WHERE Codigo_Referente = @p0", id))
    End Sub

    <Fact>
    Public Sub SalvarDeNovoEditaOProprioLancamentoComOutroSalvoNoMeioTempo()
        Dim c As New FormCadastroLivroCaixa("0", "0")
        c.Show()
        c.DataTextBox.Text = "09/09/2009"
        c.ReferenteTextBox.Text = "PRIMEIRO SALVAR"
        ' While the success message is open, another subscriber's entry is saved.
        Modais.Executar(Sub() c.btnSalvar.PerformClick(),
                        Sub(d)
                            Banco.Executar("INSERT INTO livrocaixa (id_assinante, Data, Referente) VALUES (2, '20090909', 'DE OUTRO')")
                            ' Setting DialogResult closes the success message so that the save can
                            ' finish.
                            d.DialogResult = DialogResult.OK
                        End Sub)
        c.ReferenteTextBox.Text = "SEGUNDO SALVAR"
        ' The second save must update the entry created by the first one, even though another row
        ' was inserted between them.
        Modais.Executar(Sub() c.btnSalvar.PerformClick())
        Botao(c, "btnCancelar").PerformClick()
        ' Subscriber 1 has a single entry on that date, carrying the second reference.
        Assert.Equal("SEGUNDO SALVAR", Banco.Valor("SELECT GROUP_CONCAT(Referente) FROM livrocaixa WHERE id_assinante = 1 AND Data = '20090909'"))
        ' The other subscriber's row on the same date is left untouched.
        Assert.Equal("DE OUTRO", Banco.Valor("SELECT GROUP_CONCAT(Referente) FROM livrocaixa WHERE id_assinante = 2 AND Data = '20090909'"))
    End Sub

    <Fact>
    Public Sub ClienteEscolhidoNaEdicaoFicaNoLancamento()
        Dim antigo = Banco.Executar("INSERT INTO clientes (id_assinante, NomeCompleto, Cidade) VALUES (1, 'ELISA ANTIGA', 'ITU')")
        Dim novo = Banco.Executar("INSERT INTO clientes (id_assinante, NomeCompleto, Cidade) VALUES (1, 'FABIO NOVO', 'SALTO')")
        Dim id = Banco.Executar("INSERT INTO livrocaixa (id_assinante, Codigo_Proprietario, Data, Cliente, Referente, Entrada, Saida) VALUES (1, @p0, '20100101', 'ELISA ANTIGA', 'TROCA', '1,00', '0,00')", antigo).ToString
        Dim e As New FormCadastroLivroCaixa(id, "0")
        e.Show()
        ' Choosing a different customer while editing replaces the customer on the entry.
        Modais.Executar(Sub() e.btnCliente.PerformClick(),
                        Sub(d)
                            Dim p = CType(d, FormRetornaCodigo_Proprietario)
                            p.TextBoxPesquisa.Text = "fabio novo"
                            p.btnOK.PerformClick()
                        End Sub)
        Modais.Executar(Sub() e.btnFechar.PerformClick())
        Dim r As New FormCadastroLivroCaixa(id, "0")
        r.Show()
        Dim nome = r.ClienteTextBox.Text
        Botao(r, "btnCancelar").PerformClick()
        Assert.Equal("FABIO NOVO", nome)
        ' Besides the name, the entry's Codigo_Proprietario now holds the new customer's id.
        Assert.Equal(novo.ToString, Banco.Valor("SELECT Codigo_Proprietario FROM livrocaixa WHERE Codigo_Referente = @p0", id).ToString)
    End Sub

End Class
