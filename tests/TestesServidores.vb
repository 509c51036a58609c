''' <summary>Jobs that talk to the FTP and SMTP stand-ins that scripts/ambiente.sh starts.</summary>
Public Class TestesServidores

    Public Sub New()
        Banco.Preparar()
    End Sub

    <Fact>
    Public Sub S2_NovaVersaoOferecidaEBaixadaDoFtp()
        Banco.Executar("INSERT INTO versoes (Data, versao, Descritivo) VALUES (@p0, '99.0.0.0', 'Correções')", Today.AddDays(1).ToString("yyyyMMdd"))
        Try
            Using f As New FormSobre
                f.Show()
                ' No at "Baixar agora?": Yes would download, write the .bat, open it and End the runner.
                Dim msgs = Modais.Executar(Sub() f.btnAtualizar.PerformClick(), Modais.Responder(DialogResult.No))
                Assert.Equal({"Nova versão disponível: Versão: 99.0.0.0" & vbNewLine & "Descritivo: Correções" & vbNewLine & vbNewLine & "Baixar agora?"}, msgs)
            End Using
            Assert.False(File.Exists("Velneza.ex_"))
            Call New ClasseRotinas().BaixarArquivoExe()
            Dim publicado = Path.Combine(Environment.GetEnvironmentVariable("VELNEZA_FTP"), "html", "Velneza.exe")
            Assert.Equal(File.ReadAllBytes(publicado), File.ReadAllBytes("Velneza.ex_"))
        Finally
            Banco.Executar("DELETE FROM versoes WHERE versao = '99.0.0.0'")
            File.Delete("Velneza.ex_")
        End Try
    End Sub

    <Fact>
    Public Sub S2_SemVersaoNovaDizQueEstaAtualizada()
        Using f As New FormSobre
            f.Show()
            Dim msgs = Modais.Executar(Sub() f.btnAtualizar.PerformClick())
            Assert.Single(msgs)
            Assert.EndsWith("A versão em uso já está atualizada.", msgs(0))
        End Using
    End Sub

End Class
