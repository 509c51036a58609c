Imports System.Reflection
Imports System.Text.RegularExpressions

Public Class TestesAnimais

    ' Where the program writes Arquivos\... (the folder an installation ships).
    Private ReadOnly Pasta As String = Velneza.My.MyProject.Application.Info.DirectoryPath

    Private Shared Falhas As Boolean

    Public Sub New()
        Banco.Preparar()
        ' An exception in an event handler would open Mono's modal error window and stop the run:
        ' print it instead (the test's assertions then fail).
        If Not Falhas Then AddHandler Application.ThreadException, Sub(s, e) Console.WriteLine(e.Exception)
        Falhas = True
    End Sub

    Private Function NovoCliente() As String
        Return Banco.Executar("INSERT INTO clientes (id_assinante, NomeCompleto, Credito, Email) VALUES (1, 'Ana Lima', '150', '')").ToString
    End Function

    Private Function NovoAnimal(cliente As String) As String
        Return Banco.Executar("INSERT INTO animais (id_assinante, Codigo_Proprietario, NomeCompleto, NomeAnimal, Especie, Raca, Sexo, Peso, " &
            "UltimaVacina1, DataDaUltimaVacina1) VALUES (1, @p0, 'Ana Lima', 'BIDU', 'CANINA', 'Poodle', 'M', '10', 'V10', '20240108')", cliente).ToString
    End Function

    Private Function Abrir(animal As String, cliente As String) As FormCadastroAnimais
        Dim f As New FormCadastroAnimais(animal, cliente)
        f.Show()
        Return f
    End Function

    ''' <summary>Raises a control's protected On... event method, as a user's action would.</summary>
    Private Shared Sub Disparar(c As Control, metodo As String, e As EventArgs)
        c.GetType.GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(c, {e})
    End Sub

    Private Shared Function Tecla(c As Control, k As Char) As Char
        Dim e As New KeyPressEventArgs(k)
        Disparar(c, "OnKeyPress", e)
        Return e.KeyChar
    End Function

    <Fact>
    Public Sub A1_AbreAlteraSalvaCancelaESalvaESai()
        Dim cliente = NovoCliente(), animal = NovoAnimal(cliente)
        Dim f = Abrir(animal, cliente)
        Assert.Equal("BIDU", f.NomeAnimalTextBox.Text)
        Assert.Equal("Ana Lima", f.TextBoxNomeCompleto.Text)
        Assert.Equal("08/01/2024", f.DataDaUltimaVacina1TextBox.Text)
        Assert.Equal("Poodle", f.RacaComboBox.Text)
        f.NomeAnimalTextBox.Text = "REX"
        f.DataDaProximaVacina1TextBox.Text = "05/02/2024"
        Assert.Equal({"Animais - Cadastro: Registro editado com sucesso"}, Modais.Executar(Sub() f.btnSalvar.PerformClick()))
        Assert.Equal("REX", Banco.Valor("SELECT NomeAnimal FROM animais WHERE Codigo_Animal = @p0", animal))
        Assert.Equal("20240205", Banco.Valor("SELECT DataDaProximaVacina1 FROM animais WHERE Codigo_Animal = @p0", animal))
        f.PesoTextBox.Text = "12"
        Assert.Empty(Modais.Executar(Sub() f.btnCancelar.PerformClick()))
        Assert.True(f.IsDisposed)
        Assert.Equal("10", Banco.Valor("SELECT Peso FROM animais WHERE Codigo_Animal = @p0", animal))
        f = Abrir(animal, cliente)
        f.PesoTextBox.Text = "12"
        Assert.Empty(Modais.Executar(Sub() f.btnFechar.PerformClick()))
        Assert.True(f.IsDisposed)
        Assert.Equal("12", Banco.Valor("SELECT Peso FROM animais WHERE Codigo_Animal = @p0", animal))
    End Sub

    <Fact>
    Public Sub A1_NovoAnimalDoClienteComSalvarEAdicionar()
        Dim cliente = NovoCliente()
        Using f = Abrir("0", cliente)
            Assert.Equal("", f.UltimaVacina1ComboBox.Text)
            f.NomeAnimalTextBox.Text = "MIMI"
            f.EspecieComboBox.Text = "FELINA"
            Dim msgs = Modais.Executar(Sub() f.btnAdicionar.PerformClick())
            Assert.Single(msgs)
            Assert.Matches("Cadastro n° \d+ de 100 registros permitidos", msgs(0))
            Assert.Equal("", f.NomeAnimalTextBox.Text)
            Assert.Equal("Ana Lima", f.TextBoxNomeCompleto.Text)
        End Using
        Assert.Equal("FELINA", Banco.Valor("SELECT Especie FROM animais WHERE NomeAnimal = 'MIMI' AND Codigo_Proprietario = @p0", cliente))
    End Sub

    <Fact>
    Public Sub A2_IdadeNascimentoSuperficieRacasEFiltros()
        Dim cliente = NovoCliente()
        Using f = Abrir(NovoAnimal(cliente), cliente)
            f.txtIdade.Text = "2"
            Tecla(f.txtIdade, ChrW(Keys.Enter))
            Dim nasc = Today.AddDays(-730)
            Assert.Equal({nasc.Day.ToString, nasc.Month.ToString, nasc.Year.ToString}, {f.NascDiaTextBox.Text, f.NascMesTextBox.Text, f.NascAnoTextBox.Text})
            Assert.Equal("2,0", f.txtIdade.Text)
            f.PesoTextBox.Text = "10"
            Assert.InRange(CDbl(f.SuperficieCorporeaTextBox.Text), 0.46, 0.48)
            f.EspecieComboBox.Text = "FELINA"
            Dim racas = f.RacaComboBox.Items.Cast(Of DataRowView).Select(Function(l) l("Text").ToString).ToList
            Assert.Contains("Siamês", racas)
            Assert.DoesNotContain("Poodle", racas)
            Assert.Equal(ChrW(0), Tecla(f.PesoTextBox, "a"c))
            Assert.Equal(ChrW(0), Tecla(f.txtIdade, "x"c))
            Assert.Equal(ChrW(0), Tecla(f.RelatorioClinicoTextBox, "'"c))
        End Using
    End Sub

End Class
