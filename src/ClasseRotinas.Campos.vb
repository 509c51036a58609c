' Shared helper routines that build a spreadsheet file from a query, edit and count text, format
' dates, filter key presses, check access levels, read lookup lists and matrices from the
' database, and clear or lock form controls. Every database routine follows the same order on a
' ClasseBancoDados: Abrir, then AtivaRdrRegistro with the SQL, then reading rdrRegistro row by
' row, then Fechar. Routines that return arrays first call NumeroDeRegistros with the same SQL to
' size the array, then fill it from the reader. SqlParaExcell calls DataInvertida to get today's
' date in the yyyyMMdd form that it compares against stored values.
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class ClasseRotinas

#Region "CLASSE ROTINAS - DECLARAÇÕES DE MÉTODOS "

#Region "IMPRIME EM EXCELL"
    ''' <summary>
    ''' Builds an HTML table with one header row from NomeCampo and one row per record, writes it as
    ''' planilha.xls and opens it. Columns are read by position 0 to NomeCampo.Length - 1, so the
    ''' query must return at least that many columns, in the same order as the names. Each data cell
    ''' is a text input whose value is wrapped in braces; the column name picks the input width and
    ''' the cell colour.
    ''' </summary>
    Public Sub SqlParaExcell(sql As String, NomeCampo As String())

        Dim strHtml As String = "<table>" & vbNewLine & "<tr>"
        Dim i As Integer
        Dim stValor As String = ""
        Dim stHTmlValor As String = ""

        For i = 0 To NomeCampo.Length - 1
            strHtml += "<td bgcolor = 'gray'> <font color = 'white'> " + TransformaHtml(NomeCampo(i)) + " </font></td>" + vbNewLine

        Next

        strHtml += "</tr>"
        stHTmlValor = "<td bgcolor = 'white'></td>"
        ' Abrir must come before AtivaRdrRegistro, which is what makes rdrRegistro readable.
        Dim Reg As New ClasseBancoDados("")
        Reg.Abrir()
        Reg.AtivaRdrRegistro(sql)


        While Reg.rdrRegistro.Read
            strHtml += "<tr>"
            For i = 0 To NomeCampo.Length - 1


                ' The value is fetched by index, not by name, so a column's header and its value
                ' match only if NomeCampo lists the columns in query order.
                stValor = (Reg.rdrRegistro(i)).ToString()
                stValor = TransformaHtml(stValor)

                ' This wide white cell is the fallback: any case below that assigns nothing keeps
                ' it, such as a Data of two characters or fewer, a Pg other than S or N, or an St
                ' outside 1 to 3.
                stHTmlValor = "<td bgcolor = 'white'><input type='text' name='xxx' size = 10 maxlength= 100  value = '{" + stValor + "}'></td>"

                'vacinas
                Select Case NomeCampo(i)
                    Case "Data"
                        ' Values of two characters or fewer are left as read and keep the wide
                        ' default cell.
                        If stValor.Length > 2 Then
                            stValor = DesinverteData(stValor)
                            stHTmlValor = "<td bgcolor = 'white'><input type='text' name='xxx' size = 7 maxlength=8  value = '{" + stValor + "}'></td>"
                        End If
                    Case "Hora"
                        stHTmlValor = "<td bgcolor = 'white'><input type='text' name='xxx' size = 3 maxlength= 4  value = '{" + stValor + "}'></td>"
                    Case "Data_Vac_1", "Data_Vac_2"
                        ' The length test uses the raw column value rather than stValor, which has
                        ' already been through TransformaHtml.
                        If (Reg.rdrRegistro(i)).ToString().Length > 2 Then
                            stValor = DesinverteData(stValor)
                            stHTmlValor = "<td bgcolor = 'white'><input type='text' name='xxx' size = 7 maxlength=8  value = '{" + stValor + "}'></td>"
                        End If

                    ' Exactly one of the three comparisons below holds for a value longer than two
                    ' characters. A stored value below today's eight-digit string gives a red
                    ' cell, an equal one gives yellow, and a greater one gives green.
                    Case "Data_Prox_Vac_1", "Data_Prox_Vac_2"
                        If (Reg.rdrRegistro(i)).ToString().Length > 2 Then
                            stValor = DesinverteData(stValor)
                            ' Compared in the stored yyyyMMdd form, which sorts as the dates do.
                            If (Reg.rdrRegistro(i)).ToString() < DataInvertida(Today, False) Then
                                stHTmlValor = "<td bgcolor = 'red'><font color = 'white'><input type='text' name='xxx' size = 7 maxlength=8  value = '{" + stValor + "}'></font></td>"
                            End If
                            If (Reg.rdrRegistro(i)).ToString() = DataInvertida(Today, False) Then
                                stHTmlValor = "<td bgcolor = 'yellow'><font color = 'white'><input type='text' name='xxx' size = 7 maxlength=8  value = '{" + stValor + "}'></font></td>"
                            End If
                            If (Reg.rdrRegistro(i)).ToString() > DataInvertida(Today, False) Then
                                stHTmlValor = "<td bgcolor = 'green'><font color = 'white'><input type='text' name='xxx' size = 7 maxlength=8  value = '{" + stValor + "}'></font></td>"
                            End If
                        End If

                    Case "Pg"
                        stValor = (Reg.rdrRegistro(i)).ToString()
                        If stValor = "S" Then
                            stHTmlValor = "<td bgcolor = 'blue'><input type='text' name='xxx' size = 1 maxlength= 1  value = '{" + stValor + "}'></td>"
                        End If
                        If stValor = "N" Then
                            stHTmlValor = "<td bgcolor = 'red'><input type='text' name='xxx' size = 1 maxlength= 1  value = '{" + stValor + "}'></td>"
                        End If
                    Case "Tp"
                        stValor = (Reg.rdrRegistro(i)).ToString()
                        ' Tp shows S on yellow and every other value, empty included, on white,
                        ' always one character wide.
                        If stValor = "S" Then
                            stHTmlValor = "<td bgcolor = 'yellow'><input type='text' name='xxx' size = 1 maxlength= 1  value = '{" + stValor + "}'></td>"
                        Else
                            stHTmlValor = "<td bgcolor = 'white'><input type='text' name='xxx' size = 1 maxlength= 1  value = '{" + stValor + "}'></td>"
                        End If
                    Case "Pr"
                        stValor = (Reg.rdrRegistro(i)).ToString()
                        stHTmlValor = "<td bgcolor = 'white'><input type='text' name='xxx' size = 1 maxlength= 1  value = '{" + stValor + "}'></td>"

                    Case "St"
                        ' St maps 1 to red, 2 to yellow and 3 to green.
                        stValor = (Reg.rdrRegistro(i)).ToString()
                        If stValor = "1" Then
                            stHTmlValor = "<td bgcolor = 'red'><input type='text' name='xxx' size = 1 maxlength = 1  value = '{" + stValor + "}'></td>"
                        End If
                        If stValor = "2" Then
                            stHTmlValor = "<td bgcolor = 'yellow'><input type='text' name='xxx' size = 1 maxlength = 1  value = '{" + stValor + "}'></td>"
                        End If
                        If stValor = "3" Then
                            stHTmlValor = "<td bgcolor = 'green'><input type='text' name='xxx' size = 1 maxlength = 1  value = '{" + stValor + "}'></td>"
                        End If

                    Case Else
                        stHTmlValor = "<td bgcolor = 'white'><input type='text' name='xxx' size = 10 maxlength= 100  value = '{" + stValor + "}'></td>"
                End Select

                strHtml += stHTmlValor
            Next
            strHtml += "</tr>"
        End While

        strHtml += "</table>"
        ' The reader is only done with once the loop ends, so Fechar comes after the table is
        ' complete.
        Reg.Fechar()

        ' The path is built from the application folder, and the Arquivos\Impressos folder must
        ' already exist. Each call overwrites the same file with HTML content under an .xls name.
        Dim Arquivo As New StreamWriter(My.Application.Info.DirectoryPath + "\Arquivos\Impressos\planilha.xls")
        Arquivo.Write(strHtml)
        Arquivo.Close()
        ' The file is opened only after Close, so all written text is flushed before another
        ' program reads it.
        ExecutarArquivo(My.Application.Info.DirectoryPath + "\Arquivos\Impressos\planilha.xls")

    End Sub

#End Region

#Region "TOTAL DE UMA LETRA EM UMA STRING"

    ''' <summary>
    ''' Counts how often Caractere appears in Texto using repeated InStr calls. Example: searching
    ''' "aa" in "aaa" finds position 1, then position 2 when the search starts at 2, then nothing
    ''' from 3, giving 2.
    ''' </summary>
    Public Function TotalNaString(ByVal Caractere As String, ByVal Texto As String) As Integer
        ' Starting at 1 rather than 0 makes the loop run at least once.
        Dim Numero As Integer = 1
        Dim Contador As Integer = 0
        Try
            While Numero > 0
                ' The first search starts at position 1 and each later one one past the previous
                ' match, so overlapping occurrences are counted; an exception returns the count
                ' reached so far.
                Numero = InStr(If(Contador = 0, 1, Numero + 1), Texto, Caractere)
                If Numero > 0 Then Contador = Contador + 1
            End While
        Catch ex As Exception
        End Try
        Return Contador
    End Function


#End Region

#Region "DIA DA SEMANA - DomingoAsabado"

    ''' <summary>
    ''' Gives the Portuguese weekday name from the DayOfWeek enum, so the result does not depend on
    ''' the current culture.
    ''' </summary>
    Function DiaDaSemana(ByVal xData As Date) As String
        Dim DIASEMANA As String = ""
        Try
            Select Case xData.DayOfWeek
                Case DayOfWeek.Sunday
                    DIASEMANA = "Domingo"
                Case DayOfWeek.Monday
                    DIASEMANA = "Segunda Feira"
                Case DayOfWeek.Tuesday
                    DIASEMANA = "Terça Feira"
                Case DayOfWeek.Wednesday
                    DIASEMANA = "Quarta Feira"
                Case DayOfWeek.Thursday
                    DIASEMANA = "Quinta Feira"
                Case DayOfWeek.Friday
                    DIASEMANA = "Sexta Feira"
                Case DayOfWeek.Saturday
                    DIASEMANA = "Sábado"
            End Select
        Catch ex As Exception

        End Try
        Return DIASEMANA
    End Function
#End Region

#Region "DA UM TEMPO DE NA X segundos "

    ''' <summary>
    ''' Blocks the calling thread by polling Now until segundos have passed, with no sleep in
    ''' between. comparador starts at the default Date, so the loop always checks at least once, and
    ''' zero or negative seconds return almost at once.
    ''' </summary>
    Sub DaUmTempo(ByVal segundos As Integer)
        Dim comparador As Date
        Dim horario_termino As Date = Now
        horario_termino = horario_termino.AddSeconds(segundos)
        While comparador < horario_termino
            comparador = Now()
        End While


    End Sub

#End Region

#Region "CRIAR A LISTA DO CAMPOS DE UMA PASTA"
    ''' <summary>
    ''' Only the exact, case-sensitive name "animais" has a field list. Any other name gets a
    ''' zero-length array, so a caller can loop to Length without a null check.
    ''' </summary>
    Public Function ListaDeCampos(ByVal Pasta As String) As String()
        Select Case Pasta
            Case "animais"
                Return {"Codigo_Proprietario", "NOMECOMPLETO", "NOMEANIMAL", "SEXO", "NASCDIA", "NASCMES", "NASCANO", "ESPECIE", "RACA", "PESO", "PELAGEM", "IDENTIFICACAO", "DataAlteracao", "RelatorioClinico", "DataRetorno", "RETORNOPARA", "UltimaVacina1", "ProximaVacina1", "DataDaUltimaVacina1", "DataDaProximaVacina1", "UltimaVacina2", "ProximaVacina2", "DataDaUltimaVacina2", "DataDaProximaVacina2", "RelatorioDevacinas", "RelatorioBanhoTosa", "RelatorioHospedagem", "HospedagemEntrada", "HospedagemSaida", "VacinaAplicadaDomicilio", "OBITO", "FotoAnimal"}
            Case Else
                Return New String(-1) {}
        End Select
    End Function
#End Region

#Region "LIBERA RESTRIÇÃO PARA MODO DEMO"

    ''' <summary>
    ''' In demo mode only the level limit of 5 applies, and the user's own level is ignored.
    ''' Otherwise access needs the user's level to be at least Permissao. Example: level "3" with
    ''' Permissao 5 is refused, and the message title shows "3 / 5".
    ''' </summary>
    Public Function PodeEntrar(ByVal Permissao As Integer, ByVal Aviso As Boolean) As Boolean
        If EDemo() = True Then
            If Permissao > 5 Then
                MsgBox("Acesso restrito", MsgBoxStyle.OkOnly, "Demonstrativo")
                Return False
            Else
                Return True
            End If
        Else

            ' Val turns a non-numeric level string into 0, which fails every Permissao above 0.
            If Val(VG.strUsuarioNivelAcesso) < Permissao Then
                ' The function name is used as the result variable, and it is tested again before
                ' the message.
                PodeEntrar = False
            Else
                PodeEntrar = True
            End If
            If PodeEntrar = False Then
                MsgBox("Verifique nível de acesso ao usuário", MsgBoxStyle.OkOnly, "Acesso Restrito - " & VG.strUsuarioNivelAcesso & " / " & Permissao.ToString)
            End If
            Return PodeEntrar
        End If
    End Function

#End Region

#Region "SUBSTITUI STRING POR OUTRA STRING"
    ''' <summary>
    ''' Replaces every occurrence of Localizar in Texto by rebuilding the string around each match.
    ''' Example: "a-b-c" with "-" replaced by "+" finds position 2 and gives "a+b-c", then finds
    ''' position 4 from position 3 and gives "a+b+c", then stops.
    ''' </summary>
    Public Function LocalizarSubstituir(ByVal Texto As String, ByVal Localizar As String, ByVal Substituta As String) As String
        Dim aux As Integer
        ' Returns early when both strings are equal, as there is nothing to change.
        If Localizar = Substituta Then Return Texto

        Try


            aux = InStr(1, Texto, Localizar)

            While aux > 0
                Select Case aux
                    Case 1
                        Texto = Substituta & Strings.Right(Texto, Len(Texto) - Len(Localizar))
                    ' A match can start at the last character only when Localizar is one character
                    ' long, so this branch handles a one-character match at the end.
                    Case Len(Texto)
                        Texto = Strings.Left(Texto, Len(Texto) - Len(Localizar)) & Substituta
                    Case Else
                        Texto = Strings.Left(Texto, aux - 1) + Substituta + Strings.Right(Texto, Len(Texto) - (aux + Len(Localizar) - 1))
                End Select
                ' The next search starts after the replacement, so a Substituta that holds
                ' Localizar is not searched again.
                aux = InStr(aux + Len(Substituta), Texto, Localizar)
            End While
        Catch ex As Exception
        End Try
        Return Texto


    End Function

#End Region

#Region "BLOQUEAR ENTRADA DE SOMENTE NÚMERO"

    ''' <summary>
    ''' Returns the key's character code when it is backspace or a digit 0 to 9, and 0 for any other
    ''' key. Example: '7' returns 55 and 'a' returns 0.
    ''' </summary>
    Public Function SoNumero(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Integer
        Dim BackSpace As Integer = 8
        Dim Zero As Integer = 48
        Dim Nove As Integer = 57
        Dim TA(11) As Integer
        Dim x As Integer
        Dim ConfirmaTecla As Integer = 0
        ' The literal replaces the earlier array with 11 entries, indexes 0 to 10, which is
        ' exactly what the loop visits.
        TA = {BackSpace, Zero, Zero + 1, Zero + 2, Zero + 3, Zero + 4, Zero + 5, Zero + 6, Zero + 7, Zero + 8, Nove}
        For x = 0 To 10 'maximo de itens que a array contem
            If e.KeyChar = Chr(TA(x)) Then
                ConfirmaTecla = TA(x)
            End If
        Next

        Return ConfirmaTecla
    End Function

#End Region

#Region "RETORNA ID DA RAÇA PELA ESPÉCIE"
    ''' <summary>
    ''' Finds the Codigo_Raca for an exact species and breed match, both trimmed and escaped. Only
    ''' the first row is read, and "876" is returned when nothing matches.
    ''' </summary>
    Public Function RetornaId_Raca(ByVal especie As String, ByVal raca As String) As String
        Dim id_raca As String = "876"
        Dim cn As New ClasseBancoDados("")
        cn.Abrir()
        Dim cm As String = "SELECT Codigo_Raca FROM racas WHERE especie = '" & MySqlHelper.EscapeString(especie.Trim) & "' AND RACA = '" & MySqlHelper.EscapeString(raca.Trim) & "'"
        cn.AtivaRdrRegistro(cm)
        If cn.rdrRegistro.Read Then
            id_raca = cn.rdrRegistro(0).ToString
        End If
        cn.Fechar()
        Return id_raca
    End Function
#End Region

#Region "RETORNA LISTA DAS RAÇAS PELO TIPO DA ESPÉCIE"
    ''' <summary>
    ''' Collects every Codigo_Raca whose species and breed match with LIKE, so callers may pass %
    ''' patterns. Appending "" turns a Nothing argument into an empty string before escaping.
    ''' </summary>
    Public Function RetornaVetorId_Raca(ByVal especie As String, ByVal raca As String) As String()
        Dim cn As New ClasseBancoDados("")
        cn.Abrir()
        Dim cm As String = "SELECT Codigo_Raca FROM racas WHERE especie like '" & MySqlHelper.EscapeString(especie & "") & "' AND raca like '" & MySqlHelper.EscapeString(raca & "") & "'"
        ' The count from the same query sets the upper bound, which gives totreg + 1 slots; when
        ' the count and the read rows agree, the last slot stays Nothing.
        Dim totreg As Integer = cn.NumeroDeRegistros(cm)
        Dim vetor(totreg) As String
        Dim i As Integer = 0

        Try
            cn.AtivaRdrRegistro(cm)
            While cn.rdrRegistro.Read
                vetor(i) = cn.rdrRegistro(0).ToString
                i += 1
            End While
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

        cn.Fechar()
        Return vetor
    End Function

#End Region

#Region "BLOQUEAR ENTRADA DE SOMENTE NÚMERO"
    ' Função que retorna 0 ou o numero passado.
    Public Function NumeroEVirgula(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Integer
        ' Works like SoNumero and also accepts the comma, code 44, so a decimal comma can be
        ' typed.
        Dim BackSpace As Integer = 8
        Dim Virgula As Integer = 44
        Dim Zero As Integer = 48
        Dim Nove As Integer = 57
        Dim TA(12) As Integer
        Dim x As Integer
        Dim ConfirmaTecla As Integer = 0

        TA = {BackSpace, Virgula, Zero, Zero + 1, Zero + 2, Zero + 3, Zero + 4, Zero + 5, Zero + 6, Zero + 7, Zero + 8, Nove}
        Try
            For x = 0 To 11 'maximo de itens que a array contem
                If e.KeyChar = Chr(TA(x)) Then
                    ConfirmaTecla = TA(x)
                End If
            Next
        Catch ex As Exception

        End Try
        Return ConfirmaTecla

    End Function

#Region "BLOQUEAR ENTRADA DE SOMENTE NÚMERO"
    ' Função que retorna 0 ou o numero passado.
    Public Function NumeroEBarra(ByVal e As System.Windows.Forms.KeyPressEventArgs) As Integer
        ' Works like SoNumero and also accepts the slash, code 47.
        Dim BackSpace As Integer = 8
        Dim Barra As Integer = 47
        Dim Zero As Integer = 48
        Dim Nove As Integer = 57
        Dim TA(12) As Integer
        Dim x As Integer
        Dim ConfirmaTecla As Integer = 0

        TA = {BackSpace, Barra, Zero, Zero + 1, Zero + 2, Zero + 3, Zero + 4, Zero + 5, Zero + 6, Zero + 7, Zero + 8, Nove}

        For x = 0 To 11 'maximo de itens que a array contem
            If e.KeyChar = Chr(TA(x)) Then
                ConfirmaTecla = TA(x)
            End If
        Next

        Return ConfirmaTecla

    End Function
#End Region

#End Region

#Region "MONTAR UM VETOR PARA COMBOBOX EM LOOKUP "
    ''' <summary>
    ''' Reads one column from a table into an array for a lookup list. Both Pasta and Campo are
    ''' placed into the SQL as given. Rows are limited to the current subscriber unless the column
    ''' is RACA or ESPECIE, which are read from every row.
    ''' </summary>
    Public Function CriaVetorCampo(ByVal Pasta As String, ByVal Campo As String, ByVal Unico As Boolean) As System.Array
        Dim ultimoValor As String = ""
        Dim Valor As String = ""
        Dim Vetor() As String

        ' ORDER BY Campo keeps equal values next to each other, which the Unico test depends on
        ' because it compares only with the previous value.
        Dim cm As String = "SELECT " & Campo & " FROM " & Pasta & " WHERE id_assinante = " & VG.Id_do_Assinante & " ORDER BY " & Campo
        If Campo.ToUpper = "RACA" Or Campo.ToUpper = "ESPECIE" Then
            cm = "SELECT " & Campo & " FROM " & Pasta & " ORDER BY " & Campo
        End If


        Dim Reg As New ClasseBancoDados("")
        Dim quanto As Integer
        Dim cont As Integer
        Reg.Abrir()
        quanto = Reg.NumeroDeRegistros(cm)
        ' The array has quanto + 1 slots. Example: values A, A, B with Unico give {A, B, Nothing,
        ' Nothing}; without Unico they give {A, A, B, Nothing}.
        ReDim Vetor(quanto)
        Reg.AtivaRdrRegistro(cm)
        While Reg.rdrRegistro.Read()
            ' The value is read by column name, so Campo must be a plain column name that the
            ' reader returns under that same name.
            Valor = Reg.rdrRegistro(Campo).ToString
            If Unico = True Then
                If Valor <> ultimoValor Then
                    Vetor(cont) = Valor
                    cont = cont + 1
                End If
            Else
                Vetor(cont) = Valor
                cont = cont + 1
            End If

            ultimoValor = Valor

        End While
        Reg.Fechar()
        Return Vetor

    End Function
#End Region

#Region "TRANSFORMA DATA UNIVERSAL EM Br"
    ''' <summary>
    ''' Formats a date as dd/MM/yyyy. In a .NET custom format string, "/" becomes the current
    ''' culture's date separator. The Date.ToString text set first is kept if Format throws.
    ''' </summary>
    Function DataUSparaBr(ByVal xData As Date) As String
        DataUSparaBr = xData.ToString
        Try
            DataUSparaBr = Format(xData, "dd/MM/yyyy")
        Catch ex As Exception

        End Try

    End Function
#End Region

#Region "CRIAR MATRIZ "


    ''' <summary>
    ''' Builds a two-dimensional array of row by column string values from a SELECT. The column
    ''' names are taken from the SQL text itself, so the statement must start with "SELECT " and
    ''' contain " FROM ".
    ''' </summary>
    Public Function CriaMatrizCampos(ByVal Pasta As String, ByVal strCmdSql As String) As System.Array
        Dim Campos() As String
        Dim i As Integer
        Dim j As Integer
        'Este Comando extrai os campos por string
        Dim cmdVerifica As Integer

        cmdVerifica = InStr(1, strCmdSql.ToUpper, " FROM ")
        ' Position 7 is the first character after "SELECT ". Example: in "SELECT a, b FROM t" the
        ' " FROM " search returns 12, so Mid takes 5 characters, " a, b", which split and trim
        ' into "a" and "b".
        Dim Campo2 As String = Strings.Mid(strCmdSql, 7, cmdVerifica - 7)
        If InStr(1, Campo2, ",") > 0 Then
            Campos = Split(Campo2, ",")
        Else
            ReDim Campos(0)
            Campos(0) = Campo2
        End If
        'Esta parte do comando cria uma nova redimensão para uma matriz
        Dim alfa As Integer = Campos.Count
        Dim v As Integer

        Dim Reg As New ClasseBancoDados("")
        Reg.Abrir()
        v = Reg.NumeroDeRegistros(strCmdSql)

        ' The bounds v and alfa each give one extra slot, so the array holds (v + 1) by (alfa + 1)
        ' cells, and unfilled cells stay Nothing.
        Dim MatrizCampos(v, alfa) As Object

        For i = 0 To alfa - 1
            Campos(i) = Campos(i).Trim
        Next
        Try
            Reg.AtivaRdrRegistro(strCmdSql)
            i = 0


            While Reg.rdrRegistro.Read
                For j = 0 To alfa - 1
                    Try
                        ' Each value is read by its parsed name. A name the reader does not know,
                        ' such as an expression or an aliased column, raises an error that is
                        ' caught here, leaving just that cell Nothing while the row continues.
                        MatrizCampos(i, j) = Reg.rdrRegistro(Campos(j)).ToString
                    Catch ex As Exception
                    End Try
                Next
                i += 1
            End While
            Reg.rdrRegistro.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Rotina CriaMatrizCampos")
        End Try

        Reg.Fechar()

        Return MatrizCampos
    End Function


#End Region

#Region "LIMPAR TODOS OS CAMPOS DE UMA PASTA"
    ''' <summary>
    ''' Walks the control tree recursively. A control that has children is only descended into and
    ''' is not cleared itself, while a leaf TextBox, MaskedTextBox or ComboBox has its text emptied.
    ''' </summary>
    Public Sub LimparCampos(ByVal Controle As Control)
        For Each ctrl As Control In Controle.Controls

            If ctrl.Controls.Count > 0 Then
                LimparCampos(ctrl)
            Else
                ' Only the Text (and a ComboBox's selection) is cleared; ComboBox items are kept.
                If TypeOf ctrl Is TextBox Or TypeOf ctrl Is MaskedTextBox Or TypeOf ctrl Is ComboBox Then
                    ctrl.Text = ""
                End If
                If TypeOf ctrl Is ComboBox Then CType(ctrl, ComboBox).SelectedIndex = -1 ' under Mono an empty Text leaves the item selected

            End If

        Next
    End Sub

#End Region

#Region "PEGA DIRETORIO DO ARQUIVO"

    ''' <summary>
    ''' Keeps asking for a path until Dir reports it as existing or the user picks Cancel in the
    ''' retry message. On Cancel the last text typed is returned even though it was not valid, so
    ''' the caller must check it again.
    ''' </summary>
    Public Function LocalizarDiretorioArquivo(ByRef Titulo As String, ByRef xPadrao As Object) As String
        Dim Local As String = ""
        Try

            While True
                Local = InputBox("Informe a localização do arquivo", Titulo, xPadrao)
                If Len(Dir(Local, FileAttribute.Directory)) = 0 Then
                    If MsgBox("O diretório " & Local & " não é válido. Tentar novamente?", MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Mudança de Diretório") = MsgBoxResult.Cancel Then
                        Exit While
                    End If
                Else
                    Exit While
                End If
            End While
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Rotina LocalizarDiretorioArquivo")
        End Try
        Return Local
    End Function

#End Region

#Region "BLOQUEAR O CAMPO"
    ''' <summary>
    ''' Controle is late-bound. A control with a ReadOnly property is made read-only, while one
    ''' without it throws on the assignment and is disabled instead.
    ''' </summary>
    Public Sub BloquearCampo(ByVal Controle As Object)
        Try
            Controle.ReadOnly = True
        Catch ex As Exception
            Controle.Enabled = False
        End Try
    End Sub

#End Region

#Region "DESBLOQUEAR O CAMPO"
    Public Sub DesbloquearCampo(ByVal Controle As Object)

        Try
            ' Enabled is set before ReadOnly, so a control without ReadOnly is already enabled
            ' when the second assignment throws.
            Controle.Enabled = True
            Controle.ReadOnly = False


        Catch ex As Exception
            Controle.Enabled = True
        End Try

    End Sub

#End Region

#Region "INVERTE A DATA ENTRE BR E US"

    ''' <summary>
    ''' Turns a date into yyyyMMdd, or into yyyy-MM-dd when traco is True, padding day and month to
    ''' two digits. Example: day 5 and month 3 give "05" and "03", placed after the year. The
    ''' eight-digit form sorts as the dates do, which is what SqlParaExcell relies on.
    ''' </summary>
    Function DataInvertida(ByVal Data As Date, ByVal traco As Boolean) As String
        Dim Dia As String
        Dim Mes As String
        Dim Ano As String
        Dim strData As String

        ' The short date string is the result if anything in the Try block throws.
        strData = Data.ToShortDateString
        Try
            Dia = Data.Day.ToString
            If Len(Dia) = 1 Then Dia = "0" & Dia
            Mes = Data.Month.ToString
            If Len(Mes) = 1 Then Mes = "0" & Mes
            Ano = Data.Year.ToString
            If Len(Ano) = 2 Then Ano = "20" & Ano
            strData = IIf(traco = True, Ano & "-" & Mes & "-" & Dia, Ano & Mes & Dia)


        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' Without dashes, the result is cut to at most 8 characters.
        If strData.Length > 8 And traco = False Then
            strData = Mid(strData, 1, 8)
        End If
        Return strData
    End Function
#End Region

#End Region

End Class
