''' <summary>
''' Opens the main screen and the about screen the way a user would and checks what they show and
''' which forms they open. The main screen test seeds one customer and animals for two subscribers.
''' It then follows its buttons in order: opening the selected animal, creating a new animal through
''' the owner search dialog, opening the cash book, and being refused the system screen. Dialogs and
''' messages raised on the way are answered and collected through Modais.Executar, and opened forms
''' are found through Application.OpenForms.
''' </summary>
Public Class TestesInicio

    Public Sub New()
        ' xUnit creates the class again for each test, so the database is prepared before every
        ' test.
        Banco.Preparar()
    End Sub

    <Fact>
    Public Sub P1_InicioListaOsAnimaisDoAssinanteENivelDoUsuario()
        Dim cliente = Banco.Executar("INSERT INTO clientes (id_assinante, NomeCompleto) VALUES (1, 'Ana Lima')")
        ' The subscriber 2 animal belongs to the same customer, which shows that the list is
        ' filtered by subscriber and not by owner.
        Banco.Executar("INSERT INTO animais (id_assinante, Codigo_Proprietario, NomeAnimal) VALUES (1, @p0, 'Bidu'), (2, @p0, 'Alheio')", cliente)
        Using f As New FormPrincipal
            f.Show()
            Dim nomes = f.ComboBoxAnimais.Items.Cast(Of DataRowView).Select(Function(l) l("Text").ToString).ToList
            Assert.Contains("Bidu", nomes)
            Assert.DoesNotContain("Alheio", nomes)
            Assert.Equal("9", VG.strUsuarioNivelAcesso)
            f.ComboBoxAnimais.SelectedIndex = nomes.IndexOf("Bidu")
            Modais.Executar(Sub() f.btnAnimal.PerformClick())
            Using a = Application.OpenForms.OfType(Of FormCadastroAnimais).Single
                Assert.Equal("Bidu", a.NomeAnimalTextBox.Text)
                Assert.Equal("Ana Lima", a.TextBoxNomeCompleto.Text)
            End Using
            Modais.Executar(Sub() f.btnNovoAnimal.PerformClick(),
                            Sub(d)
                                CType(d, FormRetornaCodigo_Proprietario).TextBoxPesquisa.Text = "Ana Lima"
                                CType(d, FormRetornaCodigo_Proprietario).btnOK.PerformClick()
                            End Sub)
            Using a = Application.OpenForms.OfType(Of FormCadastroAnimais).Single
                Assert.Equal("", a.NomeAnimalTextBox.Text)
                Assert.Equal("Ana Lima", a.TextBoxNomeCompleto.Text)
            End Using
            f.btnLivroCaixa.PerformClick()
            Assert.True(Application.OpenForms.OfType(Of FormListagemLivroCaixa).Single.Visible)
            Application.OpenForms.OfType(Of FormListagemLivroCaixa).Single.Close()
            ' The access level read above is "9", and with it the system button only shows "Acesso
            ' restrito" and opens no FormSistema.
            Assert.Equal({"Demonstrativo: Acesso restrito"}, Modais.Executar(Sub() f.btnSistema.PerformClick()))
            Assert.Empty(Application.OpenForms.OfType(Of FormSistema))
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

End Class
