''' <summary>
''' Loads the subscriber's fees, sorted by category and then procedure, into the grid and gives its
''' three columns fixed widths of 80, 400 and 100.
''' </summary>
Public Class FormListagemHonorarios

    Private Sub FormListagemHonorarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tabela As DataTable = New ClasseBancoDados("").RetornaTableDoAssinante("SELECT Categoria, Procedimento, Valor FROM honorarios WHERE id_assinante = @id_assinante ORDER BY Categoria, Procedimento")

        With honorariosDataGridView
            .DataSource = tabela
            .Columns(0).Width = 80
            .Columns(1).Width = 400
            .Columns(2).Width = 100
        End With
    End Sub

End Class
