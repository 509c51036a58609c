Public Class FormPrincipal

    Private r As New ClasseRotinas

    Private Sub FormPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        VG.strUsuarioNivelAcesso = New ClasseUsuarios(VG.Cod_Usuario).nivelacesso
        CarregaAnimais()
    End Sub

    Public Sub CarregaAnimais()
        r.CarregaCombo(ComboBoxAnimais, "SELECT NomeAnimal, Codigo_Animal FROM animais WHERE id_assinante = " & VG.Id_do_Assinante & " ORDER BY NomeAnimal")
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
