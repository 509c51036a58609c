''' <summary>
''' About dialog that fills its labels when the form loads: the version, the last-write date of the
''' running executable, fixed contact text, and a licence line chosen by Rotinas.EDemo. In demo mode
''' the licence label reads as a demonstration and the register button is shown, which passes a web
''' form address to ExecutarArquivo. Otherwise the label shows ClasseAssinantes subscriber data and
''' the register button is hidden.
''' </summary>
Public Class FormSobre
    Private Sub FormSobre_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Rotinas As New ClasseRotinas
        Dim Assinante As New ClasseAssinantes

        Dim Versao As String = My.Application.Info.Version.ToString
        ' The date shown is this file's last-modified time, read through a path rebuilt from the
        ' install folder and the assembly name plus .exe.
        Dim Caminho As String = My.Application.Info.DirectoryPath.ToString + "\" + My.Application.Info.AssemblyName.ToString + ".exe"

        Dim DataCompilacao As String = FileDateTime(Caminho).ToShortDateString
        DataCompilacao = Rotinas.DataUSparaBr(DataCompilacao.ToString)

        LabelVersao.Text = "Versão nº " + Versao + vbCrLf + " de " + DataCompilacao

        LabelDireitos.Text = "Copyright 1997 Empresa Exemplo" + vbCrLf +
            "Rua Exemplo, 100 Centro" + vbCrLf +
            "00000-000 Cidade/SP Fone: (00) 0000-0000"

        If Rotinas.EDemo Then
            LabelLicenca.Text = "Aplicativo para demonstração"
            btnRegistrar.Visible = True
        Else
            Dim s As String = Assinante.data_assinatura
            ' If DataUSparaBr throws, the exception is ignored and the label shows data_assinatura
            ' unconverted.
            Try

                Assinante.data_assinatura = Rotinas.DataUSparaBr(Assinante.data_assinatura)
            Catch ex As Exception
            End Try
            LabelLicenca.Text = "Licenciado em " + Assinante.data_assinatura + " para:" + vbCrLf + Assinante.clinica + vbCrLf + Assinante.proprietario
            btnRegistrar.Visible = False
        End If
        Assinante = Nothing
    End Sub

    Private Sub btnRegistrar_Click(sender As Object, e As EventArgs) Handles btnRegistrar.Click
        Dim Rotinas As New ClasseRotinas
        Rotinas.ExecutarArquivo("http://www.empresa.example/formulario.php")
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs)
        Close()
    End Sub

    Private Sub BtnSair_Click(sender As Object, e As EventArgs) Handles BtnSair.Click
        Close()
    End Sub

    ''' <summary>
    ''' The label's own text is handed to ExecutarArquivo as the target to open.
    ''' </summary>
    Private Sub LabelSiteRalsanex_Click_1(sender As Object, e As EventArgs) Handles LabelSiteRalsanex.Click
        Dim Rotinas As New ClasseRotinas
        Rotinas.ExecutarArquivo(LabelSiteRalsanex.Text)
    End Sub

    Private Sub btnAtualizar_Click(sender As Object, e As EventArgs) Handles btnAtualizar.Click
        Dim Rotinas As New ClasseRotinas
        Rotinas.AtualizaAplicativo(True)
    End Sub
End Class
