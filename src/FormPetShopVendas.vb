''' <summary>
''' Sells pet-shop products to the client passed to the constructor and keeps a running text of this
''' session's sales in the public Vendas field. Choosing a product shows its price and stock from
''' ClassePetShop. btnVender checks the quantity against that stock and then runs three statements
''' on one open connection: a sale record in relat_vendas, the reduced stock in petshop and an
''' income entry in livrocaixa. Only when all three succeed is the sale appended to Vendas and the
''' price and stock label refreshed.
''' </summary>
Public Class FormPetShopVendas

    Public Vendas As String = ""
    Private id_Cliente As String = "0"
    Dim r As New ClasseRotinas

    Sub New(ByVal xId_Cliente As String)
        ' This call is required by the designer.
        InitializeComponent()
        id_Cliente = xId_Cliente
    End Sub

    Private Sub FormPetShopVendas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tabela As DataTable = New ClasseBancoDados("").RetornaTableDoAssinante("SELECT Produto, Codigo_Item FROM petshop WHERE id_assinante = @id_assinante ORDER BY Produto")
        ProdutoComboBox.DisplayMember = "Produto"
        ProdutoComboBox.ValueMember = "Codigo_Item"
        ProdutoComboBox.DataSource = tabela
        ClienteLabel.Text = "Cliente: " & New ClasseClientes(id_Cliente).nomecompleto
    End Sub

    Private Sub ProdutoComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ProdutoComboBox.SelectedIndexChanged
        If ProdutoComboBox.SelectedIndex < 0 Then Exit Sub
        Dim item As New ClassePetShop(ProdutoComboBox.SelectedValue.ToString)
        ' Price and stock are shown exactly as ClassePetShop returns them, without formatting.
        EstoqueLabel.Text = "Preço: R$ " & item.preco_venda & "    Estoque: " & item.estoque
    End Sub

    Private Sub btnVender_Click(sender As Object, e As EventArgs) Handles btnVender.Click
        ' Val reads only a leading number, so empty or non-numeric text gives 0 and is rejected,
        ' while "3abc" passes as 3.
        If ProdutoComboBox.SelectedIndex < 0 Or Val(UnidadesTextBox.Text) < 1 Then
            MsgBox("Selecione o produto e as unidades.", , "Pet Shop - Vendas")
            Exit Sub
        End If
        Dim item As New ClassePetShop(ProdutoComboBox.SelectedValue.ToString)
        ' Assigning Val's Double to an Integer rounds it, so "2.7" sells 3 units.
        Dim unidades As Integer = Val(UnidadesTextBox.Text)
        ' Compares against the stock read just now, e.g. a stock of "5" rejects 6 units.
        If unidades > Val(item.estoque) Then
            MsgBox("Estoque insuficiente: " & item.estoque & " unidade(s).", , "Pet Shop - Vendas")
            Exit Sub
        End If
        Dim preco As Double = 0
        ' If the price text does not parse, preco is 0 and the sale is recorded with a total of 0.
        Double.TryParse(item.preco_venda, preco)
        Dim total As Double = unidades * preco
        Dim cliente As New ClasseClientes(id_Cliente)

        Dim BD As New ClasseBancoDados("")
        BD.Abrir()
        'Registro da venda
        BD.ComandoSQL = "INSERT INTO relat_vendas (id_assinante, Codigo_Proprietario, Codigo_Item, Unidades, Data) VALUES (@id_assinante, @Codigo_Proprietario, @Codigo_Item, @Unidades, @Data)"
        BD.CriaComandoSQL()
        BD.AdicionaParametros("@id_assinante", VG.Id_do_Assinante)
        BD.AdicionaParametros("@Codigo_Proprietario", id_Cliente)
        BD.AdicionaParametros("@Codigo_Item", item.Codigo_Item)
        BD.AdicionaParametros("@Unidades", unidades)
        BD.AdicionaParametros("@Data", r.DataInvertida(Today, False))
        Dim vendeu As Boolean = BD.ExecutaSQL()
        'Baixa no estoque
        BD.ComandoSQL = "UPDATE petshop SET Estoque = @Estoque WHERE id_assinante = @id_assinante AND Codigo_Item = @Codigo_Item"
        BD.CriaComandoSQL()
        ' New stock is the value read at the start of this click minus the units sold, e.g. 5 - 2
        ' = 3.
        BD.AdicionaParametros("@Estoque", Val(item.estoque) - unidades)
        BD.AdicionaParametros("@id_assinante", VG.Id_do_Assinante)
        BD.AdicionaParametros("@Codigo_Item", item.Codigo_Item)
        ' And does not short-circuit, so each later statement still runs after an earlier one
        ' failed; vendeu records only whether all of them succeeded.
        vendeu = vendeu And BD.ExecutaSQL()
        'Lançamento no livro caixa para o cliente
        BD.ComandoSQL = "INSERT INTO livrocaixa (id_assinante, Codigo_Proprietario, Data, Cliente, Cidade, Referente, Entrada, Saida) VALUES (@id_assinante, @Codigo_Proprietario, @Data, @Cliente, @Cidade, @Referente, @Entrada, '0,00')"
        BD.CriaComandoSQL()
        BD.AdicionaParametros("@id_assinante", VG.Id_do_Assinante)
        BD.AdicionaParametros("@Codigo_Proprietario", id_Cliente)
        BD.AdicionaParametros("@Data", r.DataInvertida(Today, False))
        BD.AdicionaParametros("@Cliente", cliente.nomecompleto)
        BD.AdicionaParametros("@Cidade", cliente.cidade)
        BD.AdicionaParametros("@Referente", unidades & " x " & item.produto)
        ' "##0.00" gives two decimals in the current culture's separator and no group separators,
        ' e.g. 1234.5 becomes "1234.50" or "1234,50".
        BD.AdicionaParametros("@Entrada", Format(total, "##0.00"))
        vendeu = vendeu And BD.ExecutaSQL()
        BD.Fechar()

        If vendeu Then
            If Vendas.Length > 0 Then Vendas &= vbCrLf
            ' Here "##,##0.00" adds group separators, e.g. 1234.5 becomes "1,234.50" or "1.234,50"
            ' depending on culture.
            Vendas &= Today.ToShortDateString & " - " & unidades & " x " & item.produto & " - R$ " & Format(total, "##,##0.00")
            VendasTextBox.Text = Vendas
            ' Calling the handler directly rereads the product, so the label shows the reduced
            ' stock.
            ProdutoComboBox_SelectedIndexChanged(Nothing, Nothing)
        Else
            MsgBox("Falha ao executar comando.")
        End If
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
