''' <summary>
''' Windows Forms editor for one cash-book entry of the current subscriber, opened with an entry id
''' and a client code. On load it fills the vet combo, then either reads the stored entry (joined to
''' its client record) or starts a blank form prefilled with the client's name and city.
''' SalvarAlteracoes writes an UPDATE when id is positive and an INSERT otherwise. After an insert
''' it adopts the new id, so later saves edit that row. The Acao field tells FormClosing whether to
''' ask, save silently or discard, and each closing button sets it before calling Close.
''' </summary>
Public Class FormCadastroLivroCaixa

    ''' <summary>
    ''' Entry id as text; "0" means a new entry, and Val(id) &gt; 0 selects edit mode both in Load
    ''' and in SalvarAlteracoes.
    ''' </summary>
    Private id As String = "0"
    ''' <summary>
    ''' Client code; "0" means none chosen. It is set by the constructor or by btnCliente, and reset
    ''' by btnAdicionar.
    ''' </summary>
    Private id_Cliente As String = "0"
    ''' <summary>
    ''' Close mode read by FormClosing: "Pergunta" asks, "SalvarESair" saves without asking,
    ''' "NaoGravar" discards, and any other value blocks closing.
    ''' </summary>
    Private Acao As String = "Pergunta"
    Dim r As New ClasseRotinas

    Sub New(ByVal xId As String, ByVal id_Prop As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Both values are stored before Load runs, because Load and LimparCampos read them.
        id = xId
        id_Cliente = id_Prop
    End Sub

    Private Sub FormlivrocaixaCadastro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PreencherCombos()
        ' For example, "15" loads entry 15; "0" or non-numeric text gives Val 0 and a blank form.
        If Val(id) > 0 Then
            PreencherCampos()
        Else
            LimparCampos()
        End If
    End Sub


    ''' <summary>
    ''' Resets every control through r.LimparCampos, then puts in the defaults: today's date and
    ''' zero amounts in the comma-decimal form the save expects.
    ''' </summary>
    Private Sub LimparCampos()
        r.LimparCampos(Me)
        DataTextBox.Text = Today.ToShortDateString
        EntradaTextBox.Text = "0,00"
        SaidaTextBox.Text = "0,00"
        ' When the form is opened for a known client (say code 42), name and city come from that
        ' client record; with "0" they stay empty.
        If Val(id_Cliente) > 0 Then

        Dim cliente As New ClasseClientes(id_Cliente)

        ClienteTextBox.Text = cliente.nomecompleto
        CidadeTextBox.Text = cliente.cidade

        cliente = Nothing


        End If

    End Sub

    Private Sub PreencherCampos()
        Dim BD As New ClasseBancoDados("")
        Try
            Dim SQL As String
            'Criar um comando join para puxar os dados do cliente no cadastro do cliente 
            'tomar cuidado para não fazer isso ou bloqueio no caso de alteração do cadastro do cliente.
            SQL = "SELECT l.data, l.cliente, l.cidade, l.referente, l.veterinario, l.entrada, l.saida, " &
                  "l.haver, l.formadepgto, c.NomeCompleto, c.Cidade " &
                  "FROM livrocaixa As l LEFT JOIN clientes AS c " &
                  "ON ( l.Codigo_Proprietario = c.Codigo_Proprietario) " &
                  "WHERE l.id_assinante = " & VG.Id_do_Assinante &
                  " AND Codigo_Referente = " & id


            BD.Abrir()
            BD.AtivaRdrRegistro(SQL)
            BD.rdrRegistro.Read() 'Ler primeira linha

            ' The date is written with r.DataInvertida on save, and the matching r.DesinverteData
            ' turns it back for display.
            DataTextBox.Text = r.DesinverteData(BD.rdrRegistro(0).ToString)
            'Vou usar o nome do cliente no cadastro primeiro para depois
            'usar o que foi salvo no Livro Caixa
            'Cliente
            If BD.rdrRegistro(9).ToString.Length > 0 Then
                ClienteTextBox.Text = BD.rdrRegistro(9).ToString
            Else
                ClienteTextBox.Text = BD.rdrRegistro(1).ToString
            End If
            'Cidade
            If BD.rdrRegistro(10).ToString.Length > 0 Then
                CidadeTextBox.Text = BD.rdrRegistro(10).ToString
            Else
                CidadeTextBox.Text = BD.rdrRegistro(2).ToString
            End If

            ReferenteTextBox.Text = BD.rdrRegistro(3).ToString
            VeterinarioComboBox.Text = BD.rdrRegistro(4).ToString
            ' If an amount does not convert, the box keeps its previous text and the load goes on.
            ' With comma decimals, 1234.5 is shown as 1.234,50.
            Try
                EntradaTextBox.Text = Format(CDbl(BD.rdrRegistro(5).ToString), "##,##0.00")
            Catch ex As Exception
            End Try
            Try
                SaidaTextBox.Text = Format(CDbl(BD.rdrRegistro(6).ToString), "##,##0.00")
            Catch ex As Exception
            End Try
            ' Column 7 is selected but not shown on the form.
            FORMADEPAGTOComboBox.Text = BD.rdrRegistro(8).ToString

        Catch ex As Exception
            MsgBox(ex.ToString, , "Erro ao carregar campos")
        Finally
            ' Runs after success or error, so the connection is closed either way.
            BD.Fechar()
        End Try
    End Sub

    Private Sub PreencherCombos()
        ' Only users of the current subscriber are offered as vets.
        r.CarregaCombo(VeterinarioComboBox, "Select usuario, cod_usuario FROM usuarios WHERE id_assinante = " & VG.Id_do_Assinante)
    End Sub

    ''' <summary>
    ''' Returns True only when ExecutaSQL reports success. The aviso flag turns on only the success
    ''' messages; failures are always shown.
    ''' </summary>
    Private Function SalvarAlteracoes(aviso As Boolean) As Boolean
        'aviso quando verdadeiro mostra avisos de sucesso no salvamento
        Dim SQL As String
        Dim Entrada As String = "0,00"
        Dim Saida As String = "0,00"

        Dim salvou As Boolean = False
        ' An empty amount box is saved as "0,00" rather than an empty string.
        If EntradaTextBox.Text.Length > 0 Then Entrada = EntradaTextBox.Text
        If SaidaTextBox.Text.Length > 0 Then Saida = SaidaTextBox.Text

        Dim BD As New ClasseBancoDados("")

        BD.Abrir()
        Dim Operacao As String = "ADICIONAR"
        If Val(id) > 0 Then Operacao = "EDITAR"
        Try

            If Operacao = "EDITAR" Then
                SQL = "UPDATE livrocaixa SET "
                ' The client link is written only when a client code is set, so editing without
                ' choosing a client keeps the stored link.
                If Val(id_Cliente) > 0 Then SQL += "Codigo_Proprietario = @Codigo_Proprietario, " 'a client picked with btnCliente
                ' CDate throws on text that is not a date; the Catch below shows the error and the
                ' method returns False.
                SQL += "Data = '" & r.SanitizaCampo(r.DataInvertida(CDate(DataTextBox.Text), False)) & "', "
                SQL += "Cliente = '" & r.SanitizaCampo(ClienteTextBox.Text) & "', "
                SQL += "Cidade = '" & r.SanitizaCampo(CidadeTextBox.Text) & "', "
                SQL += "Referente = '" & r.SanitizaCampo(ReferenteTextBox.Text) & "', "
                SQL += "Veterinario = '" & r.SanitizaCampo(VeterinarioComboBox.Text) & "', "
                SQL += "Entrada = '" & r.SanitizaCampo(Entrada) & "', "
                SQL += "Saida = '" & r.SanitizaCampo(Saida) & "', "
                SQL += "FormaDePgto = '" & r.SanitizaCampo(FORMADEPAGTOComboBox.Text) & "' "
                ' Scoped to both subscriber and entry, so one subscriber's id never updates
                ' another's row.
                SQL += " WHERE id_assinante = " & VG.Id_do_Assinante & " AND Codigo_Referente = " & id
            Else

                SQL = "INSERT INTO livrocaixa ("
                SQL &= "id_assinante, CODIGO_PROPRIETARIO, DATA, CLIENTE, CIDADE, REFERENTE, VETERINARIO, ENTRADA, SAIDA, FORMADEPGTO "
                SQL &= ") VALUES ("
                SQL += VG.Id_do_Assinante & ", "
                ' Written as it stands, so an entry saved without a chosen client gets code 0.
                SQL += id_Cliente & ", "
                SQL += "'" & r.SanitizaCampo(r.DataInvertida(CDate(DataTextBox.Text), False)) & "', "
                SQL += "'" & r.SanitizaCampo(ClienteTextBox.Text) & "', "
                SQL += "'" & r.SanitizaCampo(CidadeTextBox.Text) & "', "
                SQL += "'" & r.SanitizaCampo(ReferenteTextBox.Text) & "', "
                SQL += "'" & r.SanitizaCampo(VeterinarioComboBox.Text) & "', "
                SQL += "'" & r.SanitizaCampo(Entrada) & "', "
                SQL += "'" & r.SanitizaCampo(Saida) & "', "
                SQL += "'" & r.SanitizaCampo(FORMADEPAGTOComboBox.Text) & "' "
                SQL += ")"
            End If
            BD.ComandoSQL = SQL
            BD.CriaComandoSQL()
            ' Added for both statements, although only the UPDATE text refers to it.
            BD.AdicionaParametros("@Codigo_Proprietario", id_Cliente)
            If BD.ExecutaSQL() Then
                If Operacao = "ADICIONAR" Then
                    If aviso Then MsgBox("Registro adicionado com sucesso", , "Livro Caixa - Cadastro")
                ElseIf Operacao = "EDITAR" Then
                    If aviso Then MsgBox("Registro editado com sucesso", , "Livro Caixa - Cadastro")
                End If

                salvou = True
            Else
                MsgBox("Falha ao executar comando.")
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        'Pegar codigo gerado para usar o lançamento financeiro adicionado
        ' (on the connection that did the insert, so another user's newer entry is not taken)
        If salvou And Operacao = "ADICIONAR" Then
            ' With id now positive, the next save on this form updates the new row instead of
            ' inserting a duplicate.
            id = BD.UltimoId()
        End If

        BD.Fechar()

        Return salvou

    End Function

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        SalvarAlteracoes(True)
    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        ' A False result from r.PodeCadastrar stops before anything is saved.
        If Not r.PodeCadastrar("livrocaixa") Then Exit Sub
        ' Saves quietly, then zeroes id and client so the cleared form starts a new entry.
        If SalvarAlteracoes(False) Then
            id = "0"
            id_Cliente = "0"
            LimparCampos()
            DataTextBox.Focus()
            DataTextBox.Select()
        Else
            MsgBox("Erro ao salvar o registro atual.")
        End If
    End Sub

    Private Sub btnFechar_Click(sender As Object, e As EventArgs) Handles btnFechar.Click
        ' FormClosing saves without asking; if the save fails, closing is cancelled and the form
        ' stays open with Acao unchanged.
        Acao = "SalvarESair"
        Me.Close()
    End Sub

    Private Sub TextBoxCampo_x_Enter(sender As Object, e As EventArgs) Handles VeterinarioComboBox.Enter, ClienteTextBox.Enter, ReferenteTextBox.Enter, FORMADEPAGTOComboBox.Enter, CidadeTextBox.Enter, SaidaTextBox.Enter, EntradaTextBox.Enter, DataTextBox.Enter
        r.CorEntrada(sender) 'Usando a classe de rotinas
    End Sub

    Private Sub TextBoxCampo_x_Leave(sender As Object, e As EventArgs) Handles VeterinarioComboBox.Leave, ClienteTextBox.Leave, ReferenteTextBox.Leave, FORMADEPAGTOComboBox.Leave, CidadeTextBox.Leave, SaidaTextBox.Leave, EntradaTextBox.Leave, DataTextBox.Leave
        r.CorSaida(sender) 'Usando a classe de rotinas
    End Sub


    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' FormClosing then returns without saving.
        Acao = "NaoGravar"
        Me.Close()
    End Sub

    ''' <summary>
    ''' The window's close box reaches here with Acao still "Pergunta". Answering No closes without
    ''' saving; answering Yes closes only if the save succeeds.
    ''' </summary>
    Private Sub FormBaseParaCadastro_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Perguntar se houve alteração
        If Acao = "Pergunta" Then
            If vbYes = MsgBox("Salvar alterações?", vbYesNo, "Livro Caixa - Cadastro") Then
                If Not SalvarAlteracoes(True) Then
                    e.Cancel = True
                End If
            End If
            'Salvar sem questionar
        ElseIf Acao = "SalvarESair" Then
            If Not SalvarAlteracoes(False) Then
                e.Cancel = True
            End If
            'Fechar sem salvar
        ElseIf Acao = "NaoGravar" Then
            Return
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Shortcut that puts in today's date.
    ''' </summary>
    Private Sub DataTextBox_DoubleClick(sender As Object, e As EventArgs) Handles DataTextBox.DoubleClick
        DataTextBox.Text = Today.ToShortDateString
    End Sub

    Private Sub DataTextBox_Leave(sender As Object, e As EventArgs) Handles DataTextBox.Leave
        'Validação da Data para que ela não fique com texto errado.
        If IsDate(DataTextBox.Text) = False Then
            MsgBox("A data não é válida")
            DataTextBox.Text = Today.ToShortDateString
        End If
    End Sub

    ''' <summary>
    ''' The key is replaced by the code r.NumeroEBarra returns for this keypress.
    ''' </summary>
    Private Sub DataTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataTextBox.KeyPress
        'Aceitar numeros e barra.
        e.KeyChar = Chr(r.NumeroEBarra(e))
    End Sub

    ''' <summary>
    ''' Fills the city from the subscriber's record; the existing text is overwritten.
    ''' </summary>
    Private Sub CidadeTextBox_DoubleClick(sender As Object, e As EventArgs) Handles CidadeTextBox.DoubleClick
        'insere a cidade padrão da clinica no cadastro
        Dim assinante As New ClasseAssinantes

        CidadeTextBox.Text = assinante.cidade
        assinante = Nothing
    End Sub

    ''' <summary>
    ''' Empty becomes "0,00", then the value is reformatted without thousands grouping, e.g.
    ''' "1234,5" becomes "1234,50". Text that does not convert becomes "0,00".
    ''' </summary>
    Private Sub EntradaTextBox_Leave(sender As Object, e As EventArgs) Handles EntradaTextBox.Leave
        Try

            If EntradaTextBox.Text.Length = 0 Then
                EntradaTextBox.Text = "0,00"
            End If
            EntradaTextBox.Text = Format(CDbl(EntradaTextBox.Text), "##0.00")
        Catch ex As Exception
            EntradaTextBox.Text = "0,00"
        End Try

    End Sub
    ''' <summary>
    ''' Same normalisation as the entry amount.
    ''' </summary>
    Private Sub SaidaTextBox_Leave(sender As Object, e As EventArgs) Handles SaidaTextBox.Leave
        Try

            If SaidaTextBox.Text.Length = 0 Then
                SaidaTextBox.Text = "0,00"

            End If
            SaidaTextBox.Text = Format(CDbl(SaidaTextBox.Text), "##0.00")
        Catch ex As Exception
            SaidaTextBox.Text = "0,00"
        End Try

    End Sub
    ''' <summary>
    ''' Only the entry box filters keys, through r.NumeroEVirgula; the exit box relies on its Leave
    ''' handler.
    ''' </summary>
    Private Sub EntradaTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles EntradaTextBox.KeyPress
        e.KeyChar = Chr(r.NumeroEVirgula(e))
    End Sub

    ''' <summary>
    ''' Opens the client picker modally and reads its code after it closes.
    ''' </summary>
    Private Sub btnCliente_Click(sender As Object, e As EventArgs) Handles btnCliente.Click
        Dim Codigo_Proprietario As String = "0"
        Dim formseleciona As New FormRetornaCodigo_Proprietario("0")

        formseleciona.ShowDialog()
        Codigo_Proprietario = formseleciona.Codigo_Proprietario
        formseleciona.Dispose()

        ' A zero or empty code means nothing was picked, so the current client stays. A pick
        ' replaces only the name; the city is left as it was.
        If Val(Codigo_Proprietario) > 0 Then
            id_Cliente = Codigo_Proprietario 'para uso no cadastro
            ClienteTextBox.Text = r.RetornaConteudoCampo("SELECT NomeCompleto FROM clientes WHERE Codigo_Proprietario = " & id_Cliente)

        End If
    End Sub

    ''' <summary>
    ''' Opens the help page for this screen through r.ExecutarArquivo.
    ''' </summary>
    Private Sub btnAjuda_Click(sender As Object, e As EventArgs) Handles btnAjuda.Click
        r.ExecutarArquivo("http://manual.example/tutorial/desktop/index.html?id=registros")
    End Sub
End Class
