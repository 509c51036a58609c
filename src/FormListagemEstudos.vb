''' <summary>
''' Lists the subscriber's studies by specialty and title, with the study text kept in a hidden
''' third column. Whenever the selection changes, the text of the current row is copied into
''' EstudoTextBox.
''' </summary>
Public Class FormListagemEstudos

    Private Sub FormListagemEstudos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tabela As DataTable = New ClasseBancoDados("").RetornaTableDoAssinante("SELECT Especialidade, Titulo, Estudo FROM estudos WHERE id_assinante = @id_assinante ORDER BY Especialidade, Titulo")

        With estudosDataGridView
            .DataSource = tabela
            .Columns(0).Width = 200
            .Columns(1).Width = 300
            .Columns(2).Visible = False
        End With
    End Sub

    Private Sub estudosDataGridView_SelectionChanged(sender As Object, e As EventArgs) Handles estudosDataGridView.SelectionChanged
        'O texto do estudo selecionado aparece abaixo da lista
        If estudosDataGridView.CurrentRow IsNot Nothing Then
            ' While the grid has no current row, for instance when it is empty, the text box keeps
            ' whatever it last showed.
            EstudoTextBox.Text = estudosDataGridView.CurrentRow.Cells(2).Value.ToString
        End If
    End Sub

End Class
