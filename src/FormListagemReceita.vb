''' <summary>
''' Lists the prescriptions recorded for the animal passed to the constructor. It joins
''' relat_receitas to medicamentos of the same subscriber to show each medicine's name and active
''' ingredient. Before the table is bound, each row's Data is rewritten in place through
''' r.DesinverteData, so the grid shows converted dates while the rows stay in the order of the
''' stored values.
''' </summary>
Public Class FormListagemReceita
    Private Id_Animal As String

    Public Sub New(ByVal xId_Animal As String)

        ' This call is required by the designer.
        InitializeComponent()
        Id_Animal = xId_Animal
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub FormListagemReceita_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim r As New ClasseRotinas
        Dim tabela As DataTable = New ClasseBancoDados("").RetornaTableDoAssinante("SELECT rr.Data, m.NOME AS Medicamento, m.PRINCATIVO AS `Princípio Ativo` FROM relat_receitas AS rr " &
                           "INNER JOIN medicamentos AS m ON m.Codigo_Medicamento = rr.Codigo_Medicamento AND m.id_assinante = rr.id_assinante " &
                           "WHERE rr.id_assinante = @id_assinante AND rr.Codigo_Animal = @Codigo_Animal ORDER BY rr.Data, m.NOME", "@Codigo_Animal", Id_Animal)
        For Each linha As DataRow In tabela.Rows
            linha("Data") = r.DesinverteData(linha("Data").ToString)
        Next
        receitasDataGridView.DataSource = tabela
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
