''' <summary>
''' Lets the user pick a client and hands the choice back in the public Codigo_Proprietario field.
''' That field keeps the constructor's value unless OK or a double-click runs while the grid has a
''' current row. The grid reloads on every keystroke in the search box and matches names that
''' contain the typed text anywhere. The key is taken from the hidden third column.
''' </summary>
Public Class FormRetornaCodigo_Proprietario

    Public Codigo_Proprietario As String = "0"

    Sub New(ByVal xCodigo_Proprietario As String)
        ' Esta chamada é exigida pelo designer.
        InitializeComponent()
        Codigo_Proprietario = xCodigo_Proprietario
    End Sub

    Private Sub FormRetornaCodigo_Proprietario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregaClientes()
    End Sub

    Private Sub CarregaClientes()
        'Clientes do assinante cujo nome contém o texto da pesquisa
        Dim tabela As DataTable = New ClasseBancoDados("").RetornaTableDoAssinante("SELECT NomeCompleto AS Nome, Cidade, Codigo_Proprietario FROM clientes " &
                        "WHERE id_assinante = @id_assinante AND NomeCompleto LIKE @nome ORDER BY NomeCompleto", "@nome", "%" & TextBoxPesquisa.Text & "%")
        ClientesDataGridView.DataSource = tabela
        ClientesDataGridView.Columns(2).Visible = False
    End Sub

    Private Sub TextBoxPesquisa_TextChanged(sender As Object, e As EventArgs) Handles TextBoxPesquisa.TextChanged
        CarregaClientes()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click, ClientesDataGridView.CellDoubleClick
        If ClientesDataGridView.CurrentRow IsNot Nothing Then Codigo_Proprietario = ClientesDataGridView.CurrentRow.Cells(2).Value.ToString
        Me.Close()
    End Sub

End Class
