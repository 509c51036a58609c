Imports MySql.Data.MySqlClient

Public Class ClasseUsuarios

    Public cod_usuario As String

    Public usuario As String
    Public nivelacesso As String
    Public profissao As String
    Public senha As String

    Public CRMV As String
    Public Cabecalho As String
    Public Cab_Ind As String
    Public Logotipo As String


    ''' <summary>
    ''' Loads all fields from the database as soon as the object is built, so callers get a filled
    ''' instance or the exception from the load.
    ''' </summary>
    Public Sub New(ByVal id_usuario As String)

        cod_usuario = id_usuario
        CarregarVariaveis()

    End Sub

    ''' <summary>
    ''' Tries the full eight-column query first; if anything in the Try throws, it reruns a
    ''' four-column query and fills the other four fields with fixed defaults.
    ''' </summary>
    Private Sub CarregarVariaveis()

        Dim bd As New ClasseBancoDados

        bd.Abrir()

        Try
            ' Val turns the code text into a number, so "12abc" becomes 12 and non-numeric text
            ' becomes 0.
            Dim SQL As String = "SELECT usuario, nivelacesso, profissao, senha, CRMV, Cabecalho, Cab_Ind, Logotipo FROM usuarios " & _
                                "WHERE id_assinante = " & VG.Id_do_Assinante & " AND cod_usuario = " & Val(cod_usuario)

            bd.AtivaRdrRegistro(SQL)

            bd.rdrRegistro.Read()

            usuario = bd.rdrRegistro(0).ToString
            nivelacesso = bd.rdrRegistro(1).ToString
            profissao = bd.rdrRegistro(2).ToString
            senha = bd.rdrRegistro(3).ToString

            CRMV = bd.rdrRegistro(4).ToString
            Cabecalho = bd.rdrRegistro(5).ToString
            Cab_Ind = bd.rdrRegistro(6).ToString
            Logotipo = bd.rdrRegistro(7).ToString

        Catch ex As Exception
            ' Fallback query reads only the four basic columns, by the same subscriber and user
            ' filter.
            Dim SQL As String = "SELECT usuario, nivelacesso, profissao, senha FROM usuarios " & _
                                "WHERE id_assinante = " & VG.Id_do_Assinante & " AND cod_usuario = " & Val(cod_usuario)

            bd.AtivaRdrRegistro(SQL)

            bd.rdrRegistro.Read()

            usuario = bd.rdrRegistro(0).ToString
            nivelacesso = bd.rdrRegistro(1).ToString
            profissao = bd.rdrRegistro(2).ToString
            senha = bd.rdrRegistro(3).ToString

            ' Defaults used when the full query failed: empty CRMV, Cabecalho "S", Cab_Ind and
            ' Logotipo "N".
            CRMV = ""
            Cabecalho = "S"
            Cab_Ind = "N"
            Logotipo = "N"
        Finally
            ' Runs on both paths, including when the fallback query itself throws.
            bd.Fechar()
        End Try


    End Sub


End Class
