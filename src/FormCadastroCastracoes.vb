''' <summary>
''' Adds or edits one castration record for an animal. The constructor fixes the record id, the
''' animal id and whether the form starts by inserting or updating. SalvarAlteracoes checks the two
''' optional dates and sends a parameterised INSERT or UPDATE through ClasseBancoDados. After a
''' first successful insert, it switches to editing the new id, so later saves update that same row.
''' Every way of closing passes through FormClosing, where Acao (set by the buttons) decides between
''' asking, saving silently or discarding. A failed save keeps the form open.
''' </summary>
Public Class FormCadastroCastracoes

    Private id As String = "0"
    Private id_Animal As String = "0"
    Private Operacao As String = "ADICIONAR"
    Private Acao As String = "Pergunta"
    Dim r As New ClasseRotinas

    Sub New(ByVal xId As String, ByVal xId_Animal As String, ByVal xOperacao As String)
        ' This call is required by the designer.
        InitializeComponent()
        id = xId
        id_Animal = xId_Animal
        Operacao = xOperacao
    End Sub

    Private Function DataParaGravar(texto As String) As String
        'Data vazia fica vazia; as demais são gravadas invertidas.
        If texto.Length = 0 Then Return ""
        Return r.DataInvertida(CDate(texto), False)
    End Function

    Private Function SalvarAlteracoes(aviso As Boolean) As Boolean
        'aviso quando verdadeiro mostra avisos de sucesso no salvamento
        If (DataCastracaoTextBox.Text.Length > 0 And Not IsDate(DataCastracaoTextBox.Text)) Or
           (DataPrevistaTextBox.Text.Length > 0 And Not IsDate(DataPrevistaTextBox.Text)) Then
            MsgBox("A data não é válida", , "Castrações - Cadastro")
            Return False
        End If

        Dim salvou As Boolean = False
        Dim BD As New ClasseBancoDados("")
        BD.Abrir()
        If Operacao = "EDITAR" Then
            BD.ComandoSQL = "UPDATE castracoes SET DataCastracao = @DataCastracao, DataPrevista = @DataPrevista, Obs = @Obs WHERE id_assinante = @id_assinante AND Codigo_Castracao = @id"
        Else
            BD.ComandoSQL = "INSERT INTO castracoes (id_assinante, Codigo_Animal, DataCastracao, DataPrevista, DataCadastro, Obs) VALUES (@id_assinante, @Codigo_Animal, @DataCastracao, @DataPrevista, @DataCadastro, @Obs)"
        End If
        BD.CriaComandoSQL()
        BD.AdicionaParametros("@id_assinante", VG.Id_do_Assinante)
        BD.AdicionaParametros("@Codigo_Animal", id_Animal)
        BD.AdicionaParametros("@DataCastracao", DataParaGravar(DataCastracaoTextBox.Text))
        BD.AdicionaParametros("@DataPrevista", DataParaGravar(DataPrevistaTextBox.Text))
        BD.AdicionaParametros("@DataCadastro", r.DataInvertida(Today, False))
        BD.AdicionaParametros("@Obs", ObsTextBox.Text)
        BD.AdicionaParametros("@id", id)
        If BD.ExecutaSQL() Then
            If Operacao = "ADICIONAR" Then
                'Pegar codigo gerado para que um novo salvamento edite o mesmo registro
                id = BD.UltimoId()
                Operacao = "EDITAR"
            End If
            If aviso Then MsgBox("Registro salvo com sucesso", , "Castrações - Cadastro")
            salvou = True
        Else
            MsgBox("Falha ao executar comando.")
        End If
        BD.Fechar()

        Return salvou
    End Function

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        SalvarAlteracoes(True)
    End Sub

    Private Sub btnFechar_Click(sender As Object, e As EventArgs) Handles btnFechar.Click
        Acao = "SalvarESair"
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Acao = "NaoGravar"
        Me.Close()
    End Sub

    Private Sub FormCadastroCastracoes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Perguntar se houve alteração
        If Acao = "Pergunta" Then
            If vbYes = MsgBox("Salvar alterações?", vbYesNo, "Castrações - Cadastro") Then
                If Not SalvarAlteracoes(True) Then
                    e.Cancel = True
                End If
            End If
            'Salvar sem questionar
        ElseIf Acao = "SalvarESair" Then
            If Not SalvarAlteracoes(False) Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub DataTextBox_DoubleClick(sender As Object, e As EventArgs) Handles DataCastracaoTextBox.DoubleClick, DataPrevistaTextBox.DoubleClick
        CType(sender, TextBox).Text = Today.ToShortDateString
    End Sub

    Private Sub DataTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataCastracaoTextBox.KeyPress, DataPrevistaTextBox.KeyPress
        'Aceitar numeros e barra.
        e.KeyChar = Chr(r.NumeroEBarra(e))
    End Sub

End Class
