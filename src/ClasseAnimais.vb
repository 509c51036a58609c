''' <summary>
''' Loads one animal record into public string fields as soon as the object is built. The
''' constructor stores the id and calls CarregarVariaveis. That method opens a ClasseBancoDados
''' connection and runs a SELECT filtered by the numeric id and VG.Id_do_Assinante. It then copies
''' each column of the first row, as text, into the matching field. The connection is closed in a
''' Finally, whether the row is found, missing or the read throws.
''' </summary>
Public Class ClasseAnimais

    ''' <summary>
    ''' Holds the id string exactly as passed, even when it is not numeric; the query uses the
    ''' parsed number instead.
    ''' </summary>
    Public codigo_animal As String
    Public codigo_proprietario As String
    Public nomecompleto As String
    Public nomeanimal As String
    Public sexo As String
    Public nascdia As String
    Public nascmes As String
    Public nascano As String
    Public especie As String
    Public raca As String
    Public codigo_raca As String
    Public peso As String
    Public pelagem As String
    Public identificacao As String
    Public dataalteracao As String
    Public relatorioclinico As String
    Public dataretorno As String
    Public retornopara As String
    Public ultimavacina1 As String
    Public proximavacina1 As String
    Public datadaultimavacina1 As String
    Public datadaproximavacina1 As String
    Public ultimavacina2 As String
    Public proximavacina2 As String
    Public datadaultimavacina2 As String
    Public datadaproximavacina2 As String
    Public relatoriodevacinas As String
    Public relatoriobanhotosa As String
    Public relatoriohospedagem As String
    Public hospedagementrada As String
    Public hospedagemsaida As String
    Public vacinaaplicadadomicilio As String
    Public obito As String
    Public fotoanimal As String

    ''' <summary>
    ''' The fields are filled before New returns; CarregarVariaveis is private and called only here,
    ''' so they show the row as it was at construction.
    ''' </summary>
    Public Sub New(id As String)
        codigo_animal = id
        CarregarVariaveis()
    End Sub

    Private Sub CarregarVariaveis()
        ' Abrir runs before the Try, so if opening fails this method never reaches Fechar.
        Dim conn As New ClasseBancoDados("")
        conn.Abrir()
        Try
            Dim codigoNumerico As Long
            ' The TryParse result is ignored: an id such as "12a" leaves codigoNumerico at 0, so
            ' the query looks for codigo_animal = 0; only the parsed number, not the caller's
            ' text, is put into the SQL.
            Long.TryParse(codigo_animal, codigoNumerico)
            ' For id "57" this gives "... WHERE codigo_animal = 57 AND id_assinante = " plus the
            ' concatenated VG.Id_do_Assinante, so a record with the same number under another
            ' subscriber is not returned.
            Dim codigoSelect = "SELECT codigo_proprietario, nomecompleto, nomeanimal, sexo, nascdia, nascmes, nascano, especie, raca, codigo_raca, peso, pelagem, identificacao, dataalteracao, relatorioclinico, dataretorno, retornopara, ultimavacina1, proximavacina1, datadaultimavacina1, datadaproximavacina1, ultimavacina2, proximavacina2, datadaultimavacina2, datadaproximavacina2, relatoriodevacinas, relatoriobanhotosa, relatoriohospedagem, hospedagementrada, hospedagemsaida, vacinaaplicadadomicilio, obito, fotoanimal FROM animais WHERE codigo_animal = " & codigoNumerico & " AND id_assinante = " & VG.Id_do_Assinante
            conn.AtivaRdrRegistro(codigoSelect)
            ' No row (an id that is not numeric, was deleted or is another subscriber's) leaves the
            ' fields other than codigo_animal as Nothing.
            If Not conn.rdrRegistro.Read() Then Return
            ' Indexes 0 to 32 follow the SELECT list, so adding or moving a column means renumbering.
            codigo_proprietario = conn.rdrRegistro(0).ToString
            nomecompleto = conn.rdrRegistro(1).ToString
            nomeanimal = conn.rdrRegistro(2).ToString
            sexo = conn.rdrRegistro(3).ToString
            nascdia = conn.rdrRegistro(4).ToString
            nascmes = conn.rdrRegistro(5).ToString
            nascano = conn.rdrRegistro(6).ToString
            especie = conn.rdrRegistro(7).ToString
            raca = conn.rdrRegistro(8).ToString
            codigo_raca = conn.rdrRegistro(9).ToString
            peso = conn.rdrRegistro(10).ToString
            pelagem = conn.rdrRegistro(11).ToString
            identificacao = conn.rdrRegistro(12).ToString
            dataalteracao = conn.rdrRegistro(13).ToString
            relatorioclinico = conn.rdrRegistro(14).ToString
            dataretorno = conn.rdrRegistro(15).ToString
            retornopara = conn.rdrRegistro(16).ToString
            ultimavacina1 = conn.rdrRegistro(17).ToString
            proximavacina1 = conn.rdrRegistro(18).ToString
            datadaultimavacina1 = conn.rdrRegistro(19).ToString
            datadaproximavacina1 = conn.rdrRegistro(20).ToString
            ultimavacina2 = conn.rdrRegistro(21).ToString
            proximavacina2 = conn.rdrRegistro(22).ToString
            datadaultimavacina2 = conn.rdrRegistro(23).ToString
            datadaproximavacina2 = conn.rdrRegistro(24).ToString
            relatoriodevacinas = conn.rdrRegistro(25).ToString
            relatoriobanhotosa = conn.rdrRegistro(26).ToString
            relatoriohospedagem = conn.rdrRegistro(27).ToString
            hospedagementrada = conn.rdrRegistro(28).ToString
            hospedagemsaida = conn.rdrRegistro(29).ToString
            vacinaaplicadadomicilio = conn.rdrRegistro(30).ToString
            obito = conn.rdrRegistro(31).ToString
            fotoanimal = conn.rdrRegistro(32).ToString
        Finally
            ' Also runs on the early Return when no row is found.
            conn.Fechar()
        End Try
    End Sub
End Class
