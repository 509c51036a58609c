' Loads one client of the current subscriber into public string fields, given the client code at
' construction. The constructor stores the code and calls CarregarVariaveis. That method opens a
' ClasseBancoDados connection, selects the clientes row matching both that code and
' VG.Id_do_Assinante, copies its 22 columns by position and closes the connection in Finally.
#Region " Imports "

#End Region

#Region " Classe Cliente "

Public Class ClasseClientes

    Public codigo_proprietario As String
    Public nomecompleto As String
    Public categoria As String
    Public dataalteracao As String
    Public cpf As String
    Public cidade As String
    Public estado As String
    Public endereco As String
    Public endcomercial As String
    Public bairro As String
    Public cep As String
    Public fone As String
    Public email As String
    Public veterinario As String
    Public credito As String
    Public relatfinanceiro As String
    Public devedor As String
    Public clientebanhotosa As String
    Public datadivida As String
    Public saldodevedor As String
    Public lembrete As String
    Public convenio As String
    Public formapag As String

    ''' <summary>
    ''' id must parse as a whole number. A non-numeric value, Nothing or a value outside the Long
    ''' range makes the constructor throw, since CarregarVariaveis has no Catch.
    ''' </summary>
    Public Sub New(ByVal id As String)
        Me.codigo_proprietario = id
        CarregarVariaveis()
    End Sub

    Private Sub CarregarVariaveis()
        ' define SQL


        Dim conn As New ClasseBancoDados("")
        ' Abrir is called before the Try, so an exception from it reaches the caller without
        ' Fechar being called.
        conn.Abrir()
        Try
            ' Round-tripping the code through Long with the invariant culture writes a canonical
            ' integer into the SQL: " +007 " becomes 7 and "-5" stays -5. The subscriber filter
            ' means that a code belonging to another subscriber finds no row.
            Dim strsql3 As String = "SELECT nomecompleto, categoria, dataalteracao, cpf, cidade, estado, endereco, endcomercial, bairro, cep, fone, email, veterinario, credito, relatfinanceiro, devedor, clientebanhotosa, datadivida, saldodevedor, lembrete, convenio, " _
                                    & " formapag FROM clientes WHERE codigo_proprietario = " _
                                    & Long.Parse(codigo_proprietario, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture) _
                                    & " AND id_assinante = " & VG.Id_do_Assinante
            conn.AtivaRdrRegistro(strsql3)

            ' No row for this subscriber leaves the fields other than codigo_proprietario as Nothing.
            If Not conn.rdrRegistro.Read() Then Return

            ' Ordinals 0 to 21 follow the SELECT list, which does not include codigo_proprietario.
            ' NULL columns become empty strings.
            Me.nomecompleto = conn.rdrRegistro(0).ToString
            Me.categoria = conn.rdrRegistro(1).ToString
            Me.dataalteracao = conn.rdrRegistro(2).ToString
            Me.cpf = conn.rdrRegistro(3).ToString
            Me.cidade = conn.rdrRegistro(4).ToString
            Me.estado = conn.rdrRegistro(5).ToString
            Me.endereco = conn.rdrRegistro(6).ToString
            Me.endcomercial = conn.rdrRegistro(7).ToString
            Me.bairro = conn.rdrRegistro(8).ToString
            Me.cep = conn.rdrRegistro(9).ToString
            Me.fone = conn.rdrRegistro(10).ToString
            Me.email = conn.rdrRegistro(11).ToString
            Me.veterinario = conn.rdrRegistro(12).ToString
            Me.credito = conn.rdrRegistro(13).ToString
            Me.relatfinanceiro = conn.rdrRegistro(14).ToString
            Me.devedor = conn.rdrRegistro(15).ToString
            Me.clientebanhotosa = conn.rdrRegistro(16).ToString
            Me.datadivida = conn.rdrRegistro(17).ToString
            Me.saldodevedor = conn.rdrRegistro(18).ToString
            Me.lembrete = conn.rdrRegistro(19).ToString
            Me.convenio = conn.rdrRegistro(20).ToString
            Me.formapag = conn.rdrRegistro(21).ToString
        Finally
            ' Fechar also runs on the early Return, so the connection is closed whether or not a
            ' row was found.
            conn.Fechar()
        End Try

    End Sub

End Class

#End Region
