' Loads the current subscriber's record into public string fields as soon as an instance is
' created. The constructor calls CarregarVariaveis, which opens a ClasseBancoDados connection,
' selects one row from assinantes by VG.Id_do_Assinante, copies its columns by position and closes
' the connection. Callers read the fields afterwards; nothing here writes them back to the table.
#Region " Imports "

#End Region

#Region " Classe Assinantes "

Public Class ClasseAssinantes

    Public vet1 As String
    Public vet2 As String
    Public vet3 As String
    Public crmv1 As String
    Public crmv2 As String
    Public crmv3 As String
    Public endereco As String
    Public bairro As String
    Public cidade As String
    Public id_cidade As String
    Public estado As String
    Public cep As String
    Public fone As String
    Public clinica As String
    Public cpf As String
    Public cnpj As String
    Public proprietario As String
    Public data_assinatura As String
    Public email As String
    Public observacoes As String
    Public senha As String
    Public aviso As String
    Public gmail_email As String
    Public gmail_senha As String
    Public direitos As String
    Public data_venc_assinatura As String
    Public verificador As String

    Public Sub New()
        CarregarVariaveis()
    End Sub

    ''' <summary>
    ''' Every failure, including failure to open the connection, is caught and shown in a message
    ''' box instead of reaching the constructor's caller. A created instance may therefore hold only
    ''' some fields or none, and Fechar runs in Finally either way.
    ''' </summary>
    Private Sub CarregarVariaveis()
        ' define SQL
        Dim conn As New ClasseBancoDados("")
        Try


            conn.Abrir()
            Dim strsql3 As String = "SELECT vet1, vet2, vet3, crmv1, crmv2, crmv3, endereco, bairro, cidade," _
                                    & " id_cidade, estado, cep, fone, clinica, cpf, cnpj, proprietario," _
                                    & " data_assinatura, email, observacoes, senha, aviso, gmail_email," _
                                    & " gmail_senha, direitos, data_venc_assinatura FROM assinantes WHERE id_assinante = " & VG.Id_do_Assinante

            conn.AtivaRdrRegistro(strsql3)

            ' The Read result is not tested: when no row matches, reading a column has no current
            ' row, and the resulting exception lands in the Catch. Each field is taken by ordinal,
            ' so positions must follow the SELECT list. A NULL column becomes an empty string
            ' through DBNull.ToString.
            conn.rdrRegistro.Read()
            vet1 = conn.rdrRegistro(0).ToString
            vet2 = conn.rdrRegistro(1).ToString
            vet3 = conn.rdrRegistro(2).ToString
            crmv1 = conn.rdrRegistro(3).ToString
            crmv2 = conn.rdrRegistro(4).ToString
            crmv3 = conn.rdrRegistro(5).ToString
            endereco = conn.rdrRegistro(6).ToString
            bairro = conn.rdrRegistro(7).ToString
            cidade = conn.rdrRegistro(8).ToString
            id_cidade = conn.rdrRegistro(9).ToString
            estado = conn.rdrRegistro(10).ToString
            cep = conn.rdrRegistro(11).ToString
            fone = conn.rdrRegistro(12).ToString
            clinica = conn.rdrRegistro(13).ToString
            cpf = conn.rdrRegistro(14).ToString
            cnpj = conn.rdrRegistro(15).ToString
            proprietario = conn.rdrRegistro(16).ToString
            data_assinatura = conn.rdrRegistro(17).ToString
            email = conn.rdrRegistro(18).ToString
            observacoes = conn.rdrRegistro(19).ToString
            senha = conn.rdrRegistro(20).ToString
            aviso = conn.rdrRegistro(21).ToString
            gmail_email = conn.rdrRegistro(22).ToString
            gmail_senha = conn.rdrRegistro(23).ToString
            direitos = conn.rdrRegistro(24).ToString
            data_venc_assinatura = conn.rdrRegistro(25).ToString

        Catch ex As Exception

            MsgBox(ex.ToString)
        Finally
            conn.Fechar()
        End Try
    End Sub

End Class

#End Region
