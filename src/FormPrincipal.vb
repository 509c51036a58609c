''' <summary>
''' Main window. On load it reads the user's access level into VG.strUsuarioNivelAcesso and fills
''' the animal combo with the subscriber's animals. Opening an existing animal first looks up its
''' owner; a new animal first asks for an owner through FormRetornaCodigo_Proprietario. Both paths
''' open FormCadastroAnimais without blocking, and closing it reloads the combo. Other buttons open
''' the cash book, the system form when r.PodeEntrar allows it, and the about box.
''' </summary>
Public Class FormPrincipal

    Private r As New ClasseRotinas

    Private Sub FormPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        VG.strUsuarioNivelAcesso = New ClasseUsuarios(VG.Cod_Usuario).nivelacesso
        CarregaAnimais()
    End Sub

    Public Sub CarregaAnimais()
        r.CarregaCombo(ComboBoxAnimais, "SELECT NomeAnimal, Codigo_Animal FROM animais WHERE id_assinante = " & VG.Id_do_Assinante & " ORDER BY NomeAnimal")
    End Sub

    Private Sub btnAnimal_Click(sender As Object, e As EventArgs) Handles btnAnimal.Click
        If ComboBoxAnimais.SelectedValue Is Nothing Then Exit Sub
        Dim id_Animal As String = ComboBoxAnimais.SelectedValue.ToString
        Dim bd As New ClasseBancoDados
        bd.Abrir()
        bd.ComandoSQL = "SELECT Codigo_Proprietario FROM animais WHERE id_assinante = @id_assinante AND Codigo_Animal = @Codigo_Animal"
        bd.CriaComandoSQL()
        bd.AdicionaParametros("@id_assinante", VG.Id_do_Assinante)
        bd.AdicionaParametros("@Codigo_Animal", id_Animal)
        ' Reads the owner's key from the first column of the first row the query returns.
        Dim id_Cliente As String = bd.Comandos.ExecuteScalar().ToString
        bd.Fechar()
        AbrirAnimal(id_Animal, id_Cliente)
    End Sub

    Private Sub btnNovoAnimal_Click(sender As Object, e As EventArgs) Handles btnNovoAnimal.Click
        Dim Proprietario As New FormRetornaCodigo_Proprietario("0")
        Proprietario.ShowDialog()
        ' "0" is both the starting value and what the picker keeps when it closes without a
        ' choice, so it means no owner was chosen.
        If Proprietario.Codigo_Proprietario <> "0" Then AbrirAnimal("0", Proprietario.Codigo_Proprietario)
        Proprietario.Dispose()
    End Sub

    Private Sub AbrirAnimal(id_Animal As String, id_Cliente As String)
        Dim Animal As New FormCadastroAnimais(id_Animal, id_Cliente)
        ' Reloading on close makes a newly added or renamed animal appear in the combo.
        AddHandler Animal.FormClosed, Sub() CarregaAnimais()
        Animal.Show()
    End Sub

    Private Sub btnLivroCaixa_Click(sender As Object, e As EventArgs) Handles btnLivroCaixa.Click
        FormListagemLivroCaixa.Show()
    End Sub

    Private Sub btnSistema_Click(sender As Object, e As EventArgs) Handles btnSistema.Click
        If r.PodeEntrar(6, True) Then FormSistema.Show()
    End Sub

    Private Sub btnSobre_Click(sender As Object, e As EventArgs) Handles btnSobre.Click
        FormSobre.ShowDialog()
    End Sub

End Class
