''' <summary>
''' Lists the subscriber's medicines sorted by NOME and renames six columns to display headings in
''' the query itself; backquotes surround the one alias that contains a space.
''' </summary>
Public Class FormListagemMedicamentos

    Private Sub FormListagemMedicamentos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tabela As DataTable = New ClasseBancoDados("").RetornaTableDoAssinante("SELECT NOME AS Nome, PRINCATIVO AS `Princípio Ativo`, APRESENTAC AS Apresentação, USO AS Uso, INDICACAO AS Indicação, LABORATORI AS Laboratório " &
                           "FROM medicamentos WHERE id_assinante = @id_assinante ORDER BY NOME")
        medicamentosDataGridView.DataSource = tabela
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
