Public Class TestesInicio

    Public Sub New()
        Banco.Preparar()
    End Sub

    <Fact>
    Public Sub P1_InicioListaOsAnimaisDoAssinanteENivelDoUsuario()
        Dim cliente = Banco.Executar("INSERT INTO clientes (id_assinante, NomeCompleto) VALUES (1, 'Ana Lima')")
        Banco.Executar("INSERT INTO animais (id_assinante, Codigo_Proprietario, NomeAnimal) VALUES (1, @p0, 'Bidu'), (2, @p0, 'Alheio')", cliente)
        Using f As New FormPrincipal
            f.Show()
            Dim nomes = f.ComboBoxAnimais.Items.Cast(Of DataRowView).Select(Function(l) l("Text").ToString).ToList
            Assert.Contains("Bidu", nomes)
            Assert.DoesNotContain("Alheio", nomes)
            Assert.Equal("9", VG.strUsuarioNivelAcesso)
        End Using
    End Sub

    <Fact>
    Public Sub S1_SobreMostraVersaoEDemonstracao()
        Using f As New FormSobre
            f.Show()
            Assert.Contains(GetType(FormSobre).Assembly.GetName().Version.ToString, f.LabelVersao.Text)
            Assert.Equal("Aplicativo para demonstração", f.LabelLicenca.Text)
            Assert.True(f.btnRegistrar.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub W1_RegistrarEntregaOEnderecoAoAbridor()
        Using f As New FormSobre
            f.Show()
            Assert.Empty(Modais.Executar(Sub() f.btnRegistrar.PerformClick()))
            Assert.Contains("http://www.empresa.example/formulario.php", Banco.Abertos("formulario.php"))
        End Using
    End Sub

    <Fact>
    Public Sub SistemaFicaFechadoNaDemonstracao()
        Dim r As New ClasseRotinas
        Dim msgs = Modais.Executar(Sub() Assert.False(r.PodeEntrar(6, True)))
        Assert.Equal({"Demonstrativo: Acesso restrito"}, msgs)
    End Sub

End Class
