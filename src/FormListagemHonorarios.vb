Public Class FormListagemHonorarios

    Private Sub FormListagemHonorarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tabela As New DataTable
        Dim banco = New ClasseBancoDados("")
        banco.ComandoSQL = "SELECT Categoria, Procedimento, Valor FROM honorarios WHERE id_assinante = @id_assinante ORDER BY Categoria, Procedimento"
        banco.CriaComandoSQL()
        banco.AdicionaParametros("@id_assinante", VG.Id_do_Assinante)
        banco.CriaDataAdapter()
        banco.DataAdapterComando()
        banco.PreencherDataSet(tabela)

        With honorariosDataGridView
            .DataSource = tabela
            .Columns(0).Width = 80
            .Columns(1).Width = 400
            .Columns(2).Width = 100
        End With
    End Sub

End Class
