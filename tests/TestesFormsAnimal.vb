''' <summary>The forms that FormCadastroAnimais opens, created as it creates them.</summary>
Public Class TestesFormsAnimal

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so Banco.Preparar runs before every
    ''' test and each test starts from the database state it sets up.
    ''' </summary>
    Public Sub New()
        Banco.Preparar()
    End Sub

    ''' <summary>
    ''' Adds a customer for subscriber 1 and returns the id that Banco.Executar gives back, which
    ''' later queries use as Codigo_Proprietario. The name and city reappear in the cash-book row
    ''' checked by the sale test.
    ''' </summary>
    Private Shared Function NovoCliente() As Long
        Return Banco.Executar("INSERT INTO clientes (id_assinante, NomeCompleto, Cidade) VALUES (1, 'RUI PRADO', 'ITU')")
    End Function

    Private Shared Function NovoAnimal() As Long
        Return Banco.Executar("INSERT INTO animais (id_assinante, Codigo_Proprietario, NomeAnimal) VALUES (1, @p0, 'Toby')", NovoCliente())
    End Function

    ''' <summary>Sells the units of the item in the dialog, opened as the animal screen opens it.</summary>
    Private Shared Function Vender(cliente As Long, item As Long, unidades As String, ByRef msgs As List(Of String)) As FormPetShopVendas
        ' The form is opened with the customer's id as text. The caller owns the returned form and
        ' disposes it; it is left undisposed here so the caller can still read f.Vendas.
        Dim f As New FormPetShopVendas(CStr(cliente))
        ' The handler works while the dialog is modal. It selects the product by id, types the
        ' units, sells, and then exits so that ShowDialog returns. The messages raised are handed
        ' back through the ByRef argument because the function's return value is the form itself.
        msgs = Modais.Executar(Sub() f.ShowDialog(), Sub(d)
                                                         f.ProdutoComboBox.SelectedValue = CInt(item)
                                                         f.UnidadesTextBox.Text = unidades
                                                         f.btnVender.PerformClick()
                                                         f.btnSair.PerformClick()
                                                     End Sub)
        Return f
    End Function

    <Fact>
    Public Sub A3_CalendarioDevolveADataEscolhidaOuVazio()
        ' A date is picked on the calendar and confirmed with OK. The value is read back from
        ' xData as dd/MM/yyyy text: #3/9/2026# (9 March) becomes "09/03/2026".
        Using f As New FormRetornaData
            Modais.Executar(Sub() f.ShowDialog(), Sub(d)
                                                      f.MonthCalendar1.SetDate(#3/9/2026#)
                                                      f.btnOK.PerformClick()
                                                  End Sub)
            Assert.Equal("09/03/2026", f.xData)
        End Using
        Using f As New FormRetornaData
            ' Closing the dialog without OK leaves xData as an empty string, so callers can tell
            ' that no date was chosen.
            Modais.Executar(Sub() f.ShowDialog(), Sub(d) d.Close())
            Assert.Equal("", f.xData)
        End Using
    End Sub

    <Fact>
    Public Sub A4_VacinaAplicadaAdicionadaEEditada()
        Dim animal = NovoAnimal()
        Dim vista As String = ""
        ' The form opens in add mode for the animal with "V10" passed in. The handler records what
        ' the form shows on opening, then closes with btnFechar, which saves the record.
        Using f As New FormCadastroVacAplic("0", CStr(animal), "ADICIONAR", "V10")
            Modais.Executar(Sub() f.ShowDialog(), Sub(d)
                                                      vista = f.DataTextBox.Text & " " & f.VacinaComboBox.Text
                                                      f.btnFechar.PerformClick()
                                                  End Sub)
        End Using
        ' The add form starts with today's date and the vaccine that was passed in.
        Assert.Equal(Today.ToShortDateString & " V10", vista)
        ' Dates are stored as yyyyMMdd text. This lookup finds the new row by animal, vaccine and
        ' today's date, and its id feeds the edit step.
        Dim id = Banco.Valor("SELECT Codigo_VacinaAplicada FROM vacinasaplicadas WHERE id_assinante = 1 AND Codigo_Animal = @p0 AND VacinaAplicada = 'V10' AND Data = @p1", animal, Today.ToString("yyyyMMdd"))
        Assert.NotNull(id)

        ' Edit mode receives only the record id, with the animal and vaccine left empty. The
        ' values shown must therefore come from the stored row.
        Using f As New FormCadastroVacAplic(id.ToString, "", "EDITAR", "")
            Modais.Executar(Sub() f.ShowDialog(), Sub(d)
                                                      vista = f.DataTextBox.Text & " " & f.VacinaComboBox.Text
                                                      f.DataTextBox.Text = "02/01/2025"
                                                      f.VacinaComboBox.Text = "Antirrábica"
                                                      f.btnFechar.PerformClick()
                                                  End Sub)
        End Using
        ' The text captured before the edits shows today and V10, which proves the edit form
        ' loaded the stored record.
        Assert.Equal(Today.ToShortDateString & " V10", vista)
        ' The typed "02/01/2025" is stored as 20250102. The animal code is kept even though the
        ' edit form was given an empty animal.
        Assert.Equal("20250102 Antirrábica " & animal, Banco.Valor("SELECT CONCAT(Data, ' ', VacinaAplicada, ' ', Codigo_Animal) FROM vacinasaplicadas WHERE Codigo_VacinaAplicada = @p0", id))
        ' One row for the animal means the edit updated the record in place instead of inserting a
        ' second one.
        Assert.Equal(1L, Banco.Valor("SELECT COUNT(*) FROM vacinasaplicadas WHERE Codigo_Animal = @p0", animal))
    End Sub

    <Fact>
    Public Sub VacinaAplicadaSemVacinaNaoGrava()
        Dim animal = NovoAnimal()
        Using f As New FormCadastroVacAplic("0", CStr(animal), "ADICIONAR", "")
            Dim msgs = Modais.Executar(Sub() f.ShowDialog(), Sub(d)
                                                                 ' btnFechar with no vaccine chosen only shows a
                                                                 ' warning and leaves the dialog open, so btnCancelar
                                                                 ' is needed to end ShowDialog.
                                                                 f.btnFechar.PerformClick()
                                                                 f.btnCancelar.PerformClick()
                                                             End Sub)
            Assert.Equal({"Vacinas Aplicadas - Cadastro: Selecione a vacina aplicada."}, msgs)
        End Using
        Assert.Equal(0L, Banco.Valor("SELECT COUNT(*) FROM vacinasaplicadas WHERE Codigo_Animal = @p0", animal))
    End Sub

    <Fact>
    Public Sub A6_CastracaoGravadaParaOAnimal()
        Dim animal = NovoAnimal()
        Using f As New FormCadastroCastracoes("0", CStr(animal), "ADICIONAR")
            ' The form is shown modelessly so its fields can be set directly. Only the message
            ' boxes go through Modais.
            f.Show()
            f.DataCastracaoTextBox.Text = "10/02/2026"
            f.ObsTextBox.Text = "Sem intercorrências"
            Assert.Equal({"Castrações - Cadastro: Registro salvo com sucesso"}, Modais.Executar(Sub() f.btnSalvar.PerformClick()))
            ' The forecast date is changed after the first save and the form is closed with
            ' btnFechar. The GROUP_CONCAT below holds a single row with both dates, so the close
            ' updated the same castration instead of adding another.
            f.DataPrevistaTextBox.Text = "20/02/2026"
            f.btnFechar.PerformClick()
        End Using
        Assert.Equal("20260210 20260220 " & Today.ToString("yyyyMMdd") & " Sem intercorrências",
                     Banco.Valor("SELECT GROUP_CONCAT(CONCAT(DataCastracao, ' ', DataPrevista, ' ', DataCadastro, ' ', Obs)) FROM castracoes WHERE id_assinante = 1 AND Codigo_Animal = @p0", animal))
    End Sub

    <Fact>
    Public Sub CastracaoComDataInvalidaNaoGrava()
        Dim animal = NovoAnimal()
        Using f As New FormCadastroCastracoes("0", CStr(animal), "ADICIONAR")
            f.Show()
            ' 31 February does not exist, so saving stops with a message and nothing is written.
            f.DataCastracaoTextBox.Text = "31/02/2026"
            Assert.Equal({"Castrações - Cadastro: A data não é válida"}, Modais.Executar(Sub() f.btnSalvar.PerformClick()))
            f.btnCancelar.PerformClick()
        End Using
        Assert.Equal(0L, Banco.Valor("SELECT COUNT(*) FROM castracoes WHERE Codigo_Animal = @p0", animal))
    End Sub

    <Fact>
    Public Sub A11_VendaRegistradaBaixaEstoqueELancaNoCaixa()
        Dim cliente = NovoCliente()
        ' Price and stock are stored as text with a decimal comma. The value returned is the item
        ' id that the sale selects.
        Dim item = Banco.Executar("INSERT INTO petshop (id_assinante, Produto, Preco_Venda, Estoque) VALUES (1, 'Ração Gold', '25,50', '10')")
        Dim msgs As List(Of String) = Nothing
        Using f = Vender(cliente, item, "2", msgs)
            Assert.Empty(msgs)
            ' 2 units × 25,50 = 51,00. The form's Vendas summary lists the date, the quantity, the
            ' product and the total.
            Assert.Equal(Today.ToShortDateString & " - 2 x Ração Gold - R$ 51,00", f.Vendas)
        End Using
        Dim hoje = Today.ToString("yyyyMMdd")
        Assert.Equal(hoje & " 2", Banco.Valor("SELECT CONCAT(Data, ' ', Unidades) FROM relat_vendas WHERE id_assinante = 1 AND Codigo_Proprietario = @p0 AND Codigo_Item = @p1", cliente, item))
        ' The stock drops from 10 to 8, and it stays stored as text.
        Assert.Equal("8", Banco.Valor("SELECT Estoque FROM petshop WHERE Codigo_Item = @p0", item))
        ' The sale also writes a cash-book entry. It copies the customer's name and city, uses "2
        ' x product" as the reference and puts 51,00 as income.
        Assert.Equal(hoje & " RUI PRADO ITU 2 x Ração Gold 51,00", Banco.Valor("SELECT CONCAT(Data, ' ', Cliente, ' ', Cidade, ' ', Referente, ' ', Entrada) FROM livrocaixa WHERE id_assinante = 1 AND Codigo_Proprietario = @p0", cliente))
    End Sub

    <Fact>
    Public Sub VendaAlemDoEstoqueNaoGrava()
        Dim cliente = NovoCliente()
        Dim item = Banco.Executar("INSERT INTO petshop (id_assinante, Produto, Preco_Venda, Estoque) VALUES (1, 'Coleira', '12,00', '3')")
        Dim msgs As List(Of String) = Nothing
        Using f = Vender(cliente, item, "4", msgs)
            ' Asking for 4 when 3 are in stock is refused, and the message states the units
            ' available.
            Assert.Equal({"Pet Shop - Vendas: Estoque insuficiente: 3 unidade(s)."}, msgs)
            Assert.Equal("", f.Vendas)
        End Using
        Assert.Equal("3", Banco.Valor("SELECT Estoque FROM petshop WHERE Codigo_Item = @p0", item))
        ' The two counts are added so that a single zero proves neither a sales row nor a
        ' cash-book row was written.
        Assert.Equal(0L, Banco.Valor("SELECT (SELECT COUNT(*) FROM relat_vendas WHERE Codigo_Proprietario = @p0) + (SELECT COUNT(*) FROM livrocaixa WHERE Codigo_Proprietario = @p0)", cliente))
    End Sub

    <Fact>
    Public Sub A13_DoseCalculadaComESemFatorMgParaG()
        ' The tablet medicine holds 50 mg per unit and is dosed at 10 mg/kg.
        Dim comprimido = Banco.Executar("INSERT INTO medicamentos (id_assinante, NOME, DOSEVALOR, DOSEEM, UNIDADE_CONTEM, UNIDADE_EM, DOSEAPRES) VALUES (1, 'Dose Comp', '10', 'MG/KG', '50', 'MG', 'comprimido')")
        ' The solution holds 0,5 G per ml and is dosed at 25 mg/kg, which exercises the conversion
        ' from grams to milligrams.
        Dim solucao = Banco.Executar("INSERT INTO medicamentos (id_assinante, NOME, DOSEVALOR, DOSEEM, UNIDADE_CONTEM, UNIDADE_EM, DOSEAPRES) VALUES (1, 'Dose Sol', '25', 'MG/KG', '0,5', 'G', 'ml')")
        ' The default instance from My.Forms is used instead of New, so it is closed at the end
        ' instead of disposed.
        Dim f As FormCalcDose = Velneza.My.MyProject.Forms.FormCalcDose
        f.Show()
        f.MedicamentoComboBox.SelectedValue = CInt(comprimido)
        f.PesoTextBox.Text = "7,5"
        f.btnCalcular.PerformClick()
        ' 10 mg/kg × 7,5 kg = 75 mg, and 75 mg ÷ 50 mg per tablet = 1,5 tablets.
        Assert.Equal("1,5 comprimidos", f.DoseTextBox.Text)
        f.MedicamentoComboBox.SelectedValue = CInt(solucao)
        f.PesoTextBox.Text = "10"
        f.btnCalcular.PerformClick()
        ' 25 mg/kg × 10 kg = 250 mg. Since 0,5 g = 500 mg per ml, the dose is 250 ÷ 500 = 0,5 ml.
        Assert.Equal("0,5 ml", f.DoseTextBox.Text)
        f.PesoTextBox.Text = ""
        ' An empty weight is rejected with a message instead of being calculated.
        Assert.Equal({"Cálculo de Doses: Selecione o medicamento e informe o peso."}, Modais.Executar(Sub() f.btnCalcular.PerformClick()))
        f.Close()
    End Sub

    Private Shared Function Linhas(g As DataGridView) As List(Of String)
        ' Each row becomes its visible cell values joined by single spaces, so hidden columns such
        ' as ids stay out of the comparison.
        Return g.Rows.Cast(Of DataGridViewRow).Select(Function(l) String.Join(" ", l.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.Visible).Select(Function(c) c.Value.ToString))).ToList
    End Function

    <Fact>
    Public Sub A13_ListasDeHonorariosEstudosEAlimentos()
        ' The subscriber 2 rows in honorarios and estudos must not show up in subscriber 1's
        ' listings.
        Banco.Executar("INSERT INTO honorarios (id_assinante, Categoria, Procedimento, Valor) VALUES (1, 3, 'CONSULTA', '120,00'), (2, 3, 'ALHEIO', '1,00')")
        Banco.Executar("INSERT INTO estudos (id_assinante, Especialidade, Titulo, Estudo) VALUES (1, 'Cardiologia', 'Sopro', 'Ausculta em repouso.'), (2, 'Outra', 'Alheio', 'x')")
        Banco.Executar("INSERT INTO alimentos (Cod_Alimento, Alimento, MatSeca, ProtBruta, ProtDigest, Fibra, NDT, Tipo, LMax, PMax) VALUES (9901, 'Arroz', '88', '8', '6', '1', '80', 'Energ', '30', '10')")
        Using h As New FormListagemHonorarios
            h.Show()
            ' Only subscriber 1's fee is listed, showing category, procedure and value.
            Assert.Equal({"3 CONSULTA 120,00"}, Linhas(h.honorariosDataGridView))
        End Using
        Dim e As FormListagemEstudos = Velneza.My.MyProject.Forms.FormListagemEstudos
        e.Show()
        Assert.Equal({"Cardiologia Sopro"}, Linhas(e.estudosDataGridView))
        ' Moving the current cell to row 0 makes the form show that study's full text in
        ' EstudoTextBox.
        e.estudosDataGridView.CurrentCell = e.estudosDataGridView.Rows(0).Cells(1)
        Assert.Equal("Ausculta em repouso.", e.EstudoTextBox.Text)
        e.Close()
        Dim d As FormDietaEmag = Velneza.My.MyProject.Forms.FormDietaEmag
        d.Show()
        ' alimentos has no subscriber column and may already hold other foods, so the check is
        ' Contains instead of an exact list.
        Assert.Contains("Arroz 88 8 6 1 80 Energ 30 10", Linhas(d.alimentosDataGridView))
        d.Close()
    End Sub

End Class
