Imports System.Net.Mail
Imports System.Net.WebClient
Imports System.IO
Imports MySql.Data.MySqlClient
Imports Microsoft.Win32
Imports System.Drawing.Imaging


Partial Public Class ClasseRotinas

    ''' <summary>
    ''' Checks the server for a newer executable. If the user agrees, it backs up the running exe,
    ''' downloads the new one as Velneza.ex_, writes a batch file and runs it, then ends this
    ''' process. Informa only controls the "already updated" message.
    ''' </summary>
    Public Sub AtualizaAplicativo(Informa As Boolean)
        Dim cr As New ClasseRotinas
        Dim VersaoOL As String
        Dim RvsAtual As String
        Dim UsaBcdLocal_INICIAL As Boolean

        'DLL MysqlData é atualizada apenas quando é feita atualização do sistema
        If Val(Mid(cr.Versao(My.Application.Info.DirectoryPath & "\MySql.Data.dll"), 1, 1)) < 8 Then
            ' Reached when the first character of the local MySql.Data.dll version string is below
            ' 8.
            If MsgBoxResult.Yes = MsgBox("Atualizar?", MsgBoxStyle.YesNo, "Versão da MySql.Data.dll desatualizada") Then
                BaixarArquivoDLL()
            End If
        End If

        ' The starting value is saved so that each exit path below, including both early Exit Sub
        ' branches, can restore it after it is forced to False for the online query.
        UsaBcdLocal_INICIAL = VG.BancoDadosLocal
        'se estiver online
        If cr.OnLine = True Then
            VG.BancoDadosLocal = False

            Dim vrs_sv() As String = Split(My.Application.Info.Version.ToString, ".")
            ' Joins the major part with the other three parts, each passed through TamanhoFixo
            ' with width 3 and fill "0". The result is compared numerically with Val against the
            ' server's version built the same way.
            RvsAtual = vrs_sv(0) & cr.TamanhoFixo(vrs_sv(1), "0", 3, "D") & cr.TamanhoFixo(vrs_sv(2), "0", 3, "D") & cr.TamanhoFixo(vrs_sv(3), "0", 3, "D")
            Dim CaminhoExecutavel As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"
            Dim UltimaAtualizaçãoExecutável As String = FileDateTime(CaminhoExecutavel).ToShortDateString
            UltimaAtualizaçãoExecutável = cr.DataInvertida(UltimaAtualizaçãoExecutável, False)

            'Consulta
            Dim bd As New ClasseBancoDados

            bd.Abrir()

            Dim SQL As String = "SELECT Data, versao, Descritivo FROM versoes ORDER BY Data DESC"
            bd.AtivaRdrRegistro(SQL)

            ' Only the first row is read, which is the newest by Data.
            bd.rdrRegistro.Read()

            VersaoOL = bd.rdrRegistro(1).ToString
            Dim DescritivoOL As String = bd.rdrRegistro(2).ToString
            ' Two gates must both pass. The row date must be later than the exe's file date,
            ' converted with DataInvertida, and the server version must exceed the running one.
            ' Otherwise control falls through to Fechar and the optional message.
            If Val(bd.rdrRegistro(0).ToString) > Val(UltimaAtualizaçãoExecutável) Then
                Dim vrs_ol() As String = Split(bd.rdrRegistro(1).ToString, ".")
                Dim RvsOnline As String = vrs_ol(0) & cr.TamanhoFixo(vrs_ol(1), "0", 3, "D") & cr.TamanhoFixo(vrs_ol(2), "0", 3, "D") & cr.TamanhoFixo(vrs_ol(3), "0", 3, "D")
                If Val(RvsOnline) > Val(RvsAtual) Then
                    If MsgBoxResult.Yes = MsgBox("Versão: " & VersaoOL & vbNewLine & "Descritivo: " & DescritivoOL & vbNewLine & vbNewLine & "Baixar agora?", MsgBoxStyle.YesNo, "Nova versão disponível") Then

                        ' Clears any Velneza.ex_ left by an earlier download before fetching a new
                        ' one.
                        If File.Exists(My.Application.Info.DirectoryPath & "\Velneza.ex_") Then Kill(My.Application.Info.DirectoryPath & "\Velneza.ex_")

                        Try
                            ' The copy goes to VERSOES\<RvsAtual>. CopyFile without overwrite
                            ' throws if that copy already exists, and the empty Catch lets the
                            ' download go ahead anyway.
                            Dim eBckpSistemas As String = (My.Application.Info.DirectoryPath & "\VERSOES\" & RvsAtual)
                            If Directory.Exists(eBckpSistemas) = False Then MkDir(eBckpSistemas)
                            My.Computer.FileSystem.CopyFile((My.Application.Info.DirectoryPath & "\Velneza.exe"), eBckpSistemas & "\Velneza.exe")
                        Catch ex As Exception

                        End Try

                        BaixarArquivoExe()
                        ' Cancelling here keeps the downloaded Velneza.ex_ but still closes the
                        ' connection and restores the flag.
                        If MsgBox("Será aberto um arquivo de comandos.", MsgBoxStyle.OkCancel, "Atualização do Executável") = MsgBoxResult.Cancel Then
                            bd.Fechar()
                            VG.BancoDadosLocal = UsaBcdLocal_INICIAL
                            Exit Sub
                        End If
                        ' End stops this process right after the batch is launched. The batch
                        ' pauses before its copy step.
                        CriarArquivoDeLote()
                        cr.ExecutarArquivo(My.Application.Info.DirectoryPath & "\AtualizaExecutavel.bat")
                        End
                    Else
                        bd.Fechar()
                        VG.BancoDadosLocal = UsaBcdLocal_INICIAL
                        Exit Sub
                    End If
                End If
            End If
            bd.Fechar()

            ' Declining the offer exits earlier, so this message appears only when no newer
            ' version qualified.
            If Informa = True Then
                MsgBox("A versão em uso já está atualizada.")
            End If

        End If
        ' When offline, nothing is checked and no message is shown, even with Informa True.
        VG.BancoDadosLocal = UsaBcdLocal_INICIAL

    End Sub

    ''' <summary>
    ''' The batch copies Velneza.ex_ over Velneza.exe and starts it. It uses bare file names, so it
    ''' depends on its working directory.
    ''' </summary>
    Private Sub CriarArquivoDeLote()
        Dim txt As String
        txt = "echo off " & vbNewLine & " cls " & vbNewLine & " echo 'SCRIPT .BAT para substituir o arquivo executavel' " & vbNewLine & " pause " & vbNewLine & " copy Velneza.ex_ Velneza.exe " & vbNewLine & " pause" & vbNewLine & "Velneza.exe"
        If File.Exists(My.Application.Info.DirectoryPath & "\AtualizaExecutavel.bat") Then Kill(My.Application.Info.DirectoryPath & "\AtualizaExecutavel.bat")
        Dim sw As New StreamWriter(My.Application.Info.DirectoryPath & "\AtualizaExecutavel.bat")
        sw.Write(txt)
        sw.Close()
    End Sub

    ''' <summary>
    ''' The target is a relative path, so the file lands in the process's current directory.
    ''' </summary>
    Sub BaixarArquivoExe()
        Dim login As String = "<FTP_USUARIO>"
        Dim senha As String = "<FTP_SENHA>"
        Dim cred As New Net.NetworkCredential()
        cred.UserName = login
        cred.Password = senha
        Dim wb As New Net.WebClient
        wb.Credentials = cred
        wb.DownloadFile("ftp://" & My.Settings.ServidorFTP & "/html/Velneza.exe", "Velneza.ex_")
        cred = Nothing
        wb.Dispose()
    End Sub
    ''' <summary>
    ''' Like BaixarArquivoExe, this saves under a bare name relative to the current directory.
    ''' </summary>
    Sub BaixarArquivoDLL()
        Dim login As String = "<FTP_USUARIO>"
        Dim senha As String = "<FTP_SENHA>"
        Dim cred As New Net.NetworkCredential()
        cred.UserName = login
        cred.Password = senha
        Dim wb As New Net.WebClient
        wb.Credentials = cred
        wb.DownloadFile("ftp://" & My.Settings.ServidorFTP & "/html/MySql.Data.dll", "MySql.Data.dll")
        cred = Nothing
        wb.Dispose()
    End Sub

    ''' <summary>
    ''' Cancelling the dialog does nothing. A second run into the same day's folder fails in
    ''' CopyFile, which does not overwrite, and the error text is shown.
    ''' </summary>
    Public Sub Backup_Copia()
        Dim cr As New ClasseRotinas
        Dim dtTest As String = ""
        Dim dtHj As String = cr.DataInvertida(Today.ToShortDateString, False)
        Dim fl As New FolderBrowserDialog

        Try
            With fl
                If .ShowDialog = DialogResult.Cancel Then

                Else
                    dtTest = .SelectedPath & "\Ralsanex_Backup\" & dtHj
                    If Directory.Exists(dtTest) = False Then MkDir(dtTest)
                    My.Computer.FileSystem.CopyFile(VG.LocalENomeBcoDados, dtTest & "\bdRalsanex_plus.mdb")
                    MsgBox(dtTest, MsgBoxStyle.OkOnly, "Backup - OK")
                End If
            End With
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Both parts are percent-encoded, so a line break in mensagem becomes %0A and "a b" becomes
    ''' "a%20b". ExecutarArquivo then opens the link.
    ''' </summary>
    Public Sub WhatsApp(celular As String, mensagem As String)
        'https://api.whatsapp.com/send?phone=<celular>&text=Mensagem 1 linha%0AMensagem 2 linha 
        Dim LinkEnviaWhats As String = "https://api.whatsapp.com/send?phone=" & TextoParaUrl(celular) & "&text=" & TextoParaUrl(mensagem)
        ExecutarArquivo(LinkEnviaWhats)

    End Sub

    ''' <summary>
    ''' With no As clause the return type is Object. Uri.EscapeDataString throws on Nothing.
    ''' </summary>
    Public Function TextoParaUrl(texto As String)
        Dim txtretorno = Uri.EscapeDataString(texto)
        Return txtretorno
    End Function

End Class
