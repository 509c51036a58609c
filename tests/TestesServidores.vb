''' <summary>Tests that talk to the FTP and SMTP stand-ins that scripts/ambiente.sh starts.</summary>
Public Class TestesServidores

    Public Sub New()
        ' xUnit builds a new instance per test, so Banco.Preparar runs before each test.
        Banco.Preparar()
    End Sub

    <Fact>
    Public Sub S2_NovaVersaoOferecidaEBaixadaDoFtp()
        ' A version row dated tomorrow, so the update check reports it.
        Banco.Executar("INSERT INTO versoes (Data, versao, Descritivo) VALUES (@p0, '99.0.0.0', 'Correções')", Today.AddDays(1).ToString("yyyyMMdd"))
        Try
            Using f As New FormSobre
                f.Show()
                ' No at "Baixar agora?": Yes would download, write the .bat, open it and End the runner.
                Dim msgs = Modais.Executar(Sub() f.btnAtualizar.PerformClick(), Modais.Responder(DialogResult.No))
                Assert.Equal({"Nova versão disponível: Versão: 99.0.0.0" & vbNewLine & "Descritivo: Correções" & vbNewLine & vbNewLine & "Baixar agora?"}, msgs)
            End Using
            ' The downloaded copy must not exist before BaixarArquivoExe, so the byte comparison
            ' shows this call wrote it.
            Assert.False(File.Exists("Velneza.ex_"))
            Call New ClasseRotinas().BaixarArquivoExe()
            Dim publicado = Path.Combine(Environment.GetEnvironmentVariable("VELNEZA_FTP"), "html", "Velneza.exe")
            ' Byte for byte the same as the file published under the html folder of the FTP root.
            Assert.Equal(File.ReadAllBytes(publicado), File.ReadAllBytes("Velneza.ex_"))
        Finally
            ' The row and the download are removed even on failure, since the other update test
            ' expects no newer version.
            Banco.Executar("DELETE FROM versoes WHERE versao = '99.0.0.0'")
            File.Delete("Velneza.ex_")
        End Try
    End Sub

    <Fact>
    Public Sub S2_SemVersaoNovaDizQueEstaAtualizada()
        Using f As New FormSobre
            f.Show()
            ' With no newer version, exactly one message says the version in use is current.
            Dim msgs = Modais.Executar(Sub() f.btnAtualizar.PerformClick())
            Assert.Single(msgs)
            Assert.EndsWith("A versão em uso já está atualizada.", msgs(0))
        End Using
    End Sub

    ''' <summary>The animal screen of a new animal TOBY of Ana Lima, shown.</summary>
    Private Function AbrirAnimal(email As String, proxima As String, ByRef animal As String) As FormCadastroAnimais
        ' The client gets the given e-mail; an empty one drives the missing-e-mail case.
        Dim cliente = Banco.Executar("INSERT INTO clientes (id_assinante, NomeCompleto, Email) VALUES (1, 'Ana Lima', @p0)", email).ToString
        ' Last vaccine V8 on 20240110 and the next one, given by proxima, on 20250110; an empty
        ' proxima leaves no vaccine to warn about. The new code goes back through ByRef, and the
        ' caller disposes the shown form.
        animal = Banco.Executar("INSERT INTO animais (id_assinante, Codigo_Proprietario, NomeAnimal, UltimaVacina1, DataDaUltimaVacina1, " &
            "ProximaVacina1, DataDaProximaVacina1) VALUES (1, @p0, 'TOBY', 'V8', '20240110', @p1, '20250110')", cliente, proxima).ToString
        Dim f As New FormCadastroAnimais(animal, cliente)
        f.Show()
        Return f
    End Function

    ''' <summary>Mono's file dialog: the file typed in its "File name" box, then Open.</summary>
    Private Shared Function Escolher(arquivo As String) As Action(Of Form)
        Return Sub(d)
                   ' First throws if no combo holds *.pdf, so the dialog must open with the PDF
                   ' filter in its file name box.
                   d.Controls.OfType(Of ComboBox).First(Function(c) c.Text = "*.pdf").Text = arquivo
                   d.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub A7_AnexoPdfInseridoNoFtpListadoEVisto()
        Dim pdf = Path.Combine(Path.GetTempPath(), "exame.pdf")
        File.WriteAllText(pdf, "%PDF-1.4 exame")
        Dim animal As String = ""
        Using f = AbrirAnimal("", "", animal)
            Dim pasta = Path.Combine(Environment.GetEnvironmentVariable("VELNEZA_FTP"), "html", "assinantes", "anexos", "1")
            Dim anexo = Path.Combine(pasta, animal & "_exame.pdf")
            ' The FTP folder persists between runs, so any files for this animal code are removed
            ' first.
            For Each velho In Directory.GetFiles(pasta, animal & "_*") : File.Delete(velho) : Next
            Try
                ' Selecting tab 6 loads the attachment lists.
                Modais.Executar(Sub() f.TabControlanimais.SelectedIndex = 6) ' says where it made the local folder, the first time
                Assert.Empty(f.ComboBoxAnexos.Items)
                ' Picks the file, then answers Yes to the copy prompt.
                Dim msgs = Modais.Executar(Sub() f.btnInserirAnexo.PerformClick(), Escolher(pdf), Modais.Responder(DialogResult.Yes))
                Assert.Single(msgs)
                Assert.StartsWith("Copiar arquivo: Salvar o arquivo " & pdf, msgs(0))
                ' Stored in the subscriber 1 folder as the animal code, an underscore and the
                ' original name.
                Assert.Equal("%PDF-1.4 exame", File.ReadAllText(anexo))
                Assert.Equal({animal & "_exame.pdf"}, f.ComboBoxAnexos.Items.Cast(Of String))
                f.BtnVisualizarAnexo.PerformClick()
                ' Viewing opens the attachment's web path, which must be among the recorded opened
                ' targets.
                Assert.Contains("http://clinic-files.example/assinantes/anexos/1/" & animal & "_exame.pdf", Banco.Abertos("_exame.pdf"))
            Finally
                File.Delete(anexo)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub A7_SoOsAnexosEImagensDoProprioAnimalENaoOsDeOutroComOMesmoInicio()
        ' Ids far from those that the tests' animals take: the FTP folder is shared.
        Dim animal = "86420", outro = "864201"
        ' Inserted with a fixed code so that it matches the file names below.
        Banco.Executar("INSERT INTO animais (Codigo_Animal, id_assinante, Codigo_Proprietario, NomeAnimal) VALUES (@p0, 1, 0, 'TOBY')", animal)
        Dim pasta = Path.Combine(Environment.GetEnvironmentVariable("VELNEZA_FTP"), "html", "assinantes", "anexos", "1")
        ' One attachment and one image for each of the two codes, in the FTP folder and in the
        ' local folder.
        Dim arquivos = {Path.Combine(pasta, animal & "_raiox.pdf"), Path.Combine(pasta, outro & "_raiox.pdf"),
                        Path.Combine(VG.LocalPastaAnexos, animal & "_foto.png"), Path.Combine(VG.LocalPastaAnexos, outro & "_foto.png")}
        Directory.CreateDirectory(VG.LocalPastaAnexos)
        Try
            For Each a In arquivos : File.WriteAllText(a, "") : Next
            Using f As New FormCadastroAnimais(animal, "0")
                f.Show()
                Modais.Executar(Sub() f.TabControlanimais.SelectedIndex = 6)
                ' The listing matches "86420_" with its underscore, so the files of 864201 are
                ' left out of both lists.
                Assert.Equal({animal & "_raiox.pdf"}, f.ComboBoxAnexos.Items.Cast(Of String))
                Assert.Equal({animal & "_foto.png"}, f.ComboBoxImagens.Items.Cast(Of String))
            End Using
        Finally
            ' Deleted even on failure, since both folders are shared.
            For Each a In arquivos : File.Delete(a) : Next
        End Try
    End Sub

    <Fact>
    Public Sub A7_AnexosListadosComAContaFtpDasConfiguracoes()
        ' The FTP account is read from the settings, so a changed password is the one sent.
        Dim animal = Banco.Executar("INSERT INTO animais (id_assinante, Codigo_Proprietario, NomeAnimal) VALUES (1, 0, 'TOBY')").ToString
        Dim configuracoes = Global.Velneza.My.MySettings.Default
        ' Kept so that Finally can restore it; the settings object is shared by every test.
        Dim senha = configuracoes("SenhaFTP")
        configuracoes("SenhaFTP") = "errada"
        Try
            Using f As New FormCadastroAnimais(animal, "0")
                f.Show()
                Dim msgs = Modais.Executar(Sub() f.TabControlanimais.SelectedIndex = 6)
                ' The wrong password makes the listing fail with a message titled Combo Anexos.
                Assert.Contains(msgs, Function(m) m.StartsWith("Combo Anexos: "))
            End Using
        Finally
            configuracoes("SenhaFTP") = senha
        End Try
    End Sub

    <Fact>
    Public Sub A7_PdfAcimaDe300KbRecusadoEExcluirNaoFeitoNaNuvem()
        Dim grande = Path.Combine(Path.GetTempPath(), "grande.pdf")
        ' VB array bounds are inclusive, so this is 300001 bytes, just over 300000.
        File.WriteAllBytes(grande, New Byte(300000) {})
        Dim animal As String = ""
        Using f = AbrirAnimal("", "", animal)
            Modais.Executar(Sub() f.TabControlanimais.SelectedIndex = 6)
            ' The large file is refused with exactly this one message.
            Dim msgs = Modais.Executar(Sub() f.btnInserirAnexo.PerformClick(), Escolher(grande))
            Assert.Equal({"Upload de Arquivos PDF menores de 300 Kb: Parâmetros incorretos"}, msgs)
            msgs = Modais.Executar(Sub() f.btnExcluirAnexo.PerformClick())
            Assert.Single(msgs)
            Assert.EndsWith("Está rotina necessita ainda de implementação", msgs(0))
        End Using
    End Sub

    Private Shared Function Recebidos() As String()
        Dim caixa = Path.Combine(Environment.GetEnvironmentVariable("VELNEZA_SMTP"), "new")
        ' Files in the "new" subfolder of the mail folder, or an empty array when none has arrived
        ' yet.
        Return If(Directory.Exists(caixa), Directory.GetFiles(caixa), {})
    End Function

    <Fact>
    Public Sub A8_AvisoDeVacinasChegaAoServidorSmtp()
        ' Sets subscriber 1's sender account with the password the mail server accepts.
        Banco.Executar("UPDATE assinantes SET gmail_email = 'clinica@example.com', gmail_senha = 'velneza' WHERE id_assinante = 1")
        ' A snapshot taken before sending, so Except can single out the one new message.
        Dim antes = Recebidos()
        Dim animal As String = ""
        Using f = AbrirAnimal("ana@example.org", "V10", animal)
            ' Confirms the send prompt, after which a success message follows.
            Dim msgs = Modais.Executar(Sub() f.btnEmailVac.PerformClick(), Modais.Responder(DialogResult.Yes))
            Assert.Equal(2, msgs.Count)
            Assert.Equal("Aviso venc. de vacinas: Enviar e-mail para Ana Lima", msgs(0))
            Assert.EndsWith("E-mail enviado com sucesso", msgs(1))
            ' The clinical report gains a dated line recording the warning.
            Assert.EndsWith(Today.ToShortDateString & ". ENVIADO E-MAIL DE AVISO DE VENCIMENTO DE vacinas DE TOBY", f.RelatorioClinicoTextBox.Text)
        End Using
        Dim mensagem = File.ReadAllText(Recebidos().Except(antes).Single())
        Assert.Contains("To: ana@example.org", mensagem)
        Assert.Contains("Subject: AVISO DE VENCIMENTO DE vacinas - TOBY", mensagem)
        ' The body starts after the first blank line and is base64-encoded UTF-8; FromBase64String
        ' skips the line breaks.
        Dim corpo = Text.Encoding.UTF8.GetString(Convert.FromBase64String(mensagem.Substring(mensagem.IndexOf(vbLf & vbLf))))
        ' One table row: the name, the last date 10/01/2024 from 20240110, the last vaccine, the
        ' next date and the next vaccine.
        Assert.Contains("<td><strong>TOBY </td>        <td><strong>10/01/2024 </td>        <td><strong>V8 </td>        <td><strong>10/01/2025 </td>        <td><strong>V10 </td>", corpo)
    End Sub

    <Fact>
    Public Sub A8_SemEmailDoClienteSemProximaVacinaOuLoginRecusado()
        ' A wrong password, so the login fails in the last case.
        Banco.Executar("UPDATE assinantes SET gmail_email = 'clinica@example.com', gmail_senha = 'errada' WHERE id_assinante = 1")
        Dim animal As String = ""
        Using f = AbrirAnimal("", "V10", animal)
            ' With no client e-mail there is one message and no prompt.
            Assert.Equal({"Preencha o campo Email: O campo Email está vazio"}, Modais.Executar(Sub() f.btnEmailVac.PerformClick()))
        End Using
        Using f = AbrirAnimal("ana@example.org", "", animal)
            Dim msgs = Modais.Executar(Sub() f.btnEmailVac.PerformClick())
            Assert.Single(msgs)
            Assert.EndsWith("Não há vacinas para avisar vencimento", msgs(0))
        End Using
        Dim antes = Recebidos()
        ' Both fields are present and the prompt is confirmed, but the login fails: an error
        ' message, no report line and no new mail.
        Using f = AbrirAnimal("ana@example.org", "V10", animal)
            Dim msgs = Modais.Executar(Sub() f.btnEmailVac.PerformClick(), Modais.Responder(DialogResult.Yes))
            Assert.Equal(2, msgs.Count)
            Assert.StartsWith("Erro ao enviar e-mail: Verifique: ", msgs(1))
            Assert.DoesNotContain("ENVIADO E-MAIL", f.RelatorioClinicoTextBox.Text)
        End Using
        Assert.Empty(Recebidos().Except(antes))
    End Sub

End Class
