Public Class FormListagemMedicamentos

    Private Sub FormListagemMedicamentos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim banco As New ClasseBancoDados("")
        Dim tabela As New DataTable
        banco.ComandoSQL = "SELECT NOME AS Nome, PRINCATIVO AS `Princípio Ativo`, APRESENTAC AS Apresentação, USO AS Uso, INDICACAO AS Indicação, LABORATORI AS Laboratório " &
                           "FROM medicamentos WHERE id_assinante = @id_assinante ORDER BY NOME"
        banco.CriaComandoSQL()
        banco.AdicionaParametros("@id_assinante", VG.Id_do_Assinante)
        banco.CriaDataAdapter()
        banco.DataAdapterComando()
        banco.PreencherDataSet(tabela)
        medicamentosDataGridView.DataSource = tabela
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
