''' <summary>
''' Builds and opens a printable RTF document for one animal from a named template stored in the
''' impressos table. VisualizarImpresso loads the animal and its owner and works out up to three
''' form-specific values (xVar1 to xVar3) and a header flag from the form's name. It gathers these
''' from dialogs, a local file or database reads, then passes them to MontarArqImp. MontarArqImp
''' fetches the template, decodes its stored characters and picks a header from the current user's
''' settings. It then runs PreencheCamposPasta once for the clients table and once for the animals
''' table to replace marks, writes the result to Arquivos\Impressos\&lt;name&gt;.rtf and opens it.
''' </summary>
Public Class ClasseVisualizarImpPadrao

    ''' <summary>
    ''' Animal code used to load the animal and placed unquoted in SQL text, so it must be a numeric
    ''' code.
    ''' </summary>
    Private Id_Animal As String
    ''' <summary>
    ''' Form name: it selects the branch in VisualizarImpresso, the template row in impressos and
    ''' the output file name.
    ''' </summary>
    Private NomeImpresso As String
    ''' <summary>
    ''' Shared routines helper used by VisualizarImpresso and MontarArqImp; PreencheCamposPasta
    ''' creates its own instance.
    ''' </summary>
    Private r As ClasseRotinas

    ''' <summary>
    ''' Only stores the arguments; nothing is read from the database until VisualizarImpresso runs.
    ''' </summary>
    Public Sub New(ByVal x_Id_Animal As String, ByVal x_NomeImpresso As String)

        Me.r = New ClasseRotinas
        Me.Id_Animal = x_Id_Animal
        Me.NomeImpresso = x_NomeImpresso

    End Sub

    ''' <summary>
    ''' Modulo que monta o texto para os impressos
    ''' Monta o cabeçalho, busca a informação na pasta e personaliza com nome da clinica, servidor etc
    ''' """""""""""""""""""" MARCAS ESPECIAIS """""""""""""""""""""""""""""""""""""""""""
    ''' XVARIAVEL1
    ''' XVARIAVEL2
    ''' XVARIAVEL3 Para campos especiais, com taxas tabeladas
    ''' VDADOS  Para Pega informações na pasta de assinantes/clientes
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub VisualizarImpresso()
        Dim ClasseAnimal As New ClasseAnimais(Id_Animal)
        ' The owner is found through the animal's codigo_proprietario, so a missing animal also
        ' leaves the owner empty; both are loaded whatever form is chosen.
        Dim ClasseCliente As New ClasseClientes(ClasseAnimal.codigo_proprietario)
        Dim xVar1 As String = ""
        Dim xVar2 As String = ""
        Dim xVar3 As String = ""
        ' Gives the output path ...\Arquivos\Impressos\<NomeImpresso>.rtf in MontarArqImp.
        Dim TipoArq As String = "rtf"
        Dim Cabecalho As Boolean = True
        Dim Maiusculas As Boolean = False

        ' Each form name below is tested in its own If, but the names are all distinct, so at most
        ' one branch runs. An unknown name reaches MontarArqImp with empty variables and the
        ' header on.
        If Me.NomeImpresso = "Atestado Vacinação Antirrábica" Then
            Dim Arquivo As String = My.Application.Info.DirectoryPath & "\Arquivos\svt\Lab_Part.svt"
            ' When Lab_Part.svt is absent, GravarPartidaVacRaiva is called before the read; the
            ' file's first two lines become XVARIAVEL1 and XVARIAVEL2.
            If Len(Dir(Arquivo)) = 0 Then
                r.GravarPartidaVacRaiva()
            End If
            Dim Reader As New System.IO.StreamReader(Arquivo)
            xVar1 = Reader.ReadLine
            xVar2 = Reader.ReadLine
            Reader.Close()
        End If

        If Me.NomeImpresso = "Carteira de Vacina Descartável" Then
            Dim Banco As New ClasseBancoDados("")
            Dim strSql As String


            Banco.Abrir()

            ' Results are ordered by date so the card lists vaccines chronologically; the "\par "
            ' added per row is an RTF line break.
            strSql = "SELECT v.Data, v.VacinaAplicada FROM vacinasaplicadas AS v " & "WHERE v.Codigo_Animal = " & Id_Animal & " ORDER BY v.Data "

            Try
                Banco.AtivaRdrRegistro(strSql)
                Do While Banco.rdrRegistro.Read
                    ' One line per vaccine, in date order.
                    xVar1 = xVar1 & r.DesinverteData(CStr(Banco.rdrRegistro(0))) & "         " & Banco.rdrRegistro(1) & "\par "
                Loop
            Catch ex As Exception
                ' A failed read stops here, instead of printing a card with part of the list.
                Banco.Fechar()
                MsgBox("Não foi possível ler as vacinas aplicadas: " & ex.Message, MsgBoxStyle.Exclamation, NomeImpresso)
                Exit Sub
            End Try

            Banco.Fechar()
        End If

        If Me.NomeImpresso = "Recibo" Then
            ' A long date string, escaped for RTF, for use in the receipt text.
            xVar1 = r.TransformaRtf(Today.ToLongDateString)

            Try
                ' If Extenso fails, the amount in words stays empty and the receipt is still
                ' produced.
                xVar2 = r.Extenso(ClasseCliente.credito)
            Catch ex As Exception
            End Try

            Try
                ' The format follows the current culture: under Brazilian settings 1234.5 gives
                ' "1.234,50", and 0.5 gives ",50" because # drops the leading zero. A non-numeric
                ' credit is printed as stored.
                xVar3 = Format(CDbl(ClasseCliente.credito), "##,###.00")
            Catch ex As Exception
                xVar3 = ClasseCliente.credito
            End Try
        End If

        If Me.NomeImpresso = "Nota Promissória" Then
            xVar1 = InputBox("Confirme o valor: R$ ", "Nota Promissória", "")
            ' A cancelled or blank dialog returns "", which is not numeric, so the form is
            ' abandoned; a typed 0 is abandoned as well.
            If Not IsNumeric(xVar1) OrElse xVar1 = 0 Then Exit Sub
            xVar1 = Format(CDbl(xVar1), "##,###.00")

            ' The default due date is 30 days from today; a valid date is passed on exactly as
            ' typed, without reformatting.
            xVar2 = InputBox("Data do vencimento: (dd/mm/aaaa)", "Nota Promissória", CStr(Today.AddDays(30)))
            If Not IsDate(xVar2) Then
                MsgBox("Formato incorreto da data de vencimento")
                Exit Sub
            End If

        End If

        If Me.NomeImpresso = "Aviso de Honorários" Then
            xVar1 = r.TransformaRtf(Today.ToLongDateString)
        End If

        If Me.NomeImpresso = "Cabeçalho" Then
            ' Cabecalho False makes MontarArqImp write the template alone, without the user's
            ' header or the closing brace it appends.
            Cabecalho = False
        End If

        If Me.NomeImpresso = "Carta de Cobrança" Then
            xVar1 = r.TransformaRtf(Today.ToLongDateString)
        End If

        If Me.NomeImpresso = "Cobrança com Nota" Then
            ' XVARIAVEL1 keeps the date text as typed, and XVARIAVEL2 gets the same date as a long
            ' date; an invalid date closes silently.
            xVar1 = InputBox("Vencimento", "Nota Promissória", CStr(Today))
            If Not IsDate(xVar1) Then Exit Sub
            xVar2 = r.TransformaRtf(CDate(xVar1).ToLongDateString)
            Cabecalho = False
        End If

        If Me.NomeImpresso = "Cobrança sem Nota" Then
            xVar1 = r.TransformaRtf(Today.ToLongDateString)
            ' The animal's clinical report fills XVARIAVEL2; today's date goes into both
            ' XVARIAVEL1 and XVARIAVEL3.
            xVar2 = r.TransformaRtf(ClasseAnimal.relatorioclinico)
            xVar3 = r.TransformaRtf(Today.ToLongDateString)
            Cabecalho = False
        End If

        If Me.NomeImpresso = "Termo de Responsabilidade" Then
            xVar1 = r.TransformaRtf(Today.ToLongDateString)
            ' Only "F" gives FEMININO; any other value, including an empty sex, prints MASCULINO.
            xVar2 = IIf(ClasseAnimal.sexo = "F", "FEMININO", "MASCULINO")
        End If

        If Me.NomeImpresso = "Eutanásia" Then
            xVar1 = r.TransformaRtf(Today.ToLongDateString)
            xVar2 = IIf(ClasseAnimal.sexo = "F", "FEMININO", "MASCULINO")
        End If

        If Me.NomeImpresso = "Endereçamento" Then
            Cabecalho = False
        End If

        If Me.NomeImpresso = "Remetente" Then
            Cabecalho = False
        End If

        If Me.NomeImpresso = "Ficha" Then
            xVar1 = r.TransformaRtf(Today.ToLongDateString)
        End If

        If Me.NomeImpresso = "Atestado de Saúde" Then
            xVar1 = r.TransformaRtf(Today.ToLongDateString)
            xVar2 = IIf(ClasseAnimal.sexo = "F", "FEMININO", "MASCULINO")
        End If

        If Me.NomeImpresso = "Aviso de Vencimento de Vacinas" Then
            Dim Var2, Var3, Var4, Var5, Var6, Var7, Var8, Var9, Var10 As String
            Dim reader_banco As ClasseBancoDados
            ' Reads every animal of the same owner under the current subscriber, so one notice
            ' covers all of the owner's pets.
            Dim STR_SQL As String = "SELECT  NomeCompleto, NomeAnimal, DataDaUltimaVacina1, DataDaProximaVacina1, DataDaUltimaVacina2, DataDaProximaVacina2, UltimaVacina1, ProximaVacina1, UltimaVacina2, ProximaVacina2 "

            STR_SQL = STR_SQL & "FROM animais WHERE id_assinante = " & VG.Id_do_Assinante & " AND Codigo_Proprietario = " & ClasseAnimal.codigo_proprietario

            reader_banco = New ClasseBancoDados("")
            reader_banco.Abrir()
            reader_banco.AtivaRdrRegistro(STR_SQL)

            ' XVARIAVEL1 is overwritten on each row and ends as the last row's NomeCompleto.
            ' XVARIAVEL2 accumulates one line per scheduled vaccine.
            Do While reader_banco.rdrRegistro.Read
                Try
                    xVar1 = reader_banco.rdrRegistro(0).ToString 'nome cliente
                    Var2 = reader_banco.rdrRegistro(1).ToString  'nome animal
                    Var3 = reader_banco.rdrRegistro(2).ToString  'data ultima vacina 1
                    Var4 = reader_banco.rdrRegistro(3).ToString  'data proxima vacina 1
                    Var5 = reader_banco.rdrRegistro(4).ToString  'data ultima vacina 2
                    Var6 = reader_banco.rdrRegistro(5).ToString  'data proxima vacina 2
                    Var7 = reader_banco.rdrRegistro(6).ToString  'ultima vacina 1
                    Var8 = reader_banco.rdrRegistro(7).ToString  'proxima vacina 1
                    Var9 = reader_banco.rdrRegistro(8).ToString  'ultima vacina 2
                    Var10 = reader_banco.rdrRegistro(9).ToString 'proxima vacina 2
                    Try
                        ' If any conversion or padding throws, the rest keep their raw text and
                        ' the row's lines are still added.
                        Var4 = r.DesinverteData(Var4)
                        Var3 = r.DesinverteData(Var3)
                        Var6 = r.DesinverteData(Var6)
                        Var5 = r.DesinverteData(Var5)

                        ' Pads the animal and vaccine names to 20 characters so the columns line
                        ' up on the notice.
                        Var2 = r.TamanhoFixo(Var2, " ", 20, "E")
                        Var7 = r.TamanhoFixo(Var7, " ", 20, "E")
                        Var9 = r.TamanhoFixo(Var9, " ", 20, "E")
                    Catch ex As Exception
                    End Try
                    If Var8.Trim.Length > 0 Then
                        xVar2 = xVar2 & " \ulnone\b0\par " & Var2 & " " & Var3 & " " & Var7 & " " & Var4 & " " & Var8 & "\ul\b\par"
                    End If
                    If Var10.Trim.Length > 0 Then
                        xVar2 = xVar2 & " \ulnone\b0\par " & Var2 & " " & Var5 & " " & Var9 & " " & Var6 & " " & Var10 & "\ul\b\par"
                    End If
                Catch ex As Exception
                End Try
            Loop
            reader_banco.Fechar()

        End If

        ' The last argument, Memoria, is always False here, so the generated file is opened rather
        ' than copied to the clipboard.
        MontarArqImp(Me.Id_Animal, ClasseAnimal.codigo_proprietario, NomeImpresso, Cabecalho, Maiusculas, xVar1, xVar2, xVar3, TipoArq, False)

        ClasseAnimal = Nothing
        ClasseCliente = Nothing

    End Sub

    ''' <summary>
    ''' Writes the output file first, and only then reads the template, so a locked file aborts
    ''' before any database work.
    ''' </summary>
    Private Sub MontarArqImp(Codigo_Animal As String, Codigo_Cliente As String, NomeImpresso As String, Cabecalho As Boolean, Maiusculas As Boolean,
                             xVar1 As String, xVar2 As String, xVar3 As String, TipoArq As String, Memoria As Boolean)


        Dim Str_Sql As String
        Dim Cabecalho_Rtf, Impresso_Rtf As String
        Dim reader_banco As ClasseBancoDados
        Dim ArqRtfApl As System.IO.StreamWriter
        Dim Arq_Imp As String

        ' The output name comes straight from the form name, so each form always overwrites its
        ' own previous file.
        Arq_Imp = My.Application.Info.DirectoryPath & "\Arquivos\Impressos\" & NomeImpresso & "." & TipoArq

        Dim UsuarioClasse As ClasseUsuarios = New ClasseUsuarios(VG.Cod_Usuario)

        'Abrindo arquivo RTF para aplicar
        Try
            ' StreamWriter replaces any existing file. If the file is still held open, for example
            ' by a viewer, this fails and the method stops with a message.
            ArqRtfApl = New System.IO.StreamWriter(Arq_Imp)
        Catch ex As Exception
            MsgBox("Arquivo já aberto em outro processo.")
            Exit Sub
        End Try

        Cabecalho_Rtf = ""
        Impresso_Rtf = ""

        ' Backslashes and single quotes in the form name are doubled so the name goes into the SQL
        ' as a string literal.
        Str_Sql = "SELECT rtf FROM impressos WHERE id_assinante = " & VG.Id_do_Assinante & " AND nome = '" & Replace(Replace(NomeImpresso, "\", "\\"), "'", "''") & "'"

        reader_banco = New ClasseBancoDados("")
        reader_banco.Abrir()

        Try
            reader_banco.AtivaRdrRegistro(Str_Sql)
            ' When no template row exists, reading the field throws. The message is shown and the
            ' document is still built with an empty body.
            reader_banco.rdrRegistro.Read()
            Impresso_Rtf = reader_banco.rdrRegistro(0).ToString

            ' Templates are stored with ¨ or ^ in place of ' and ~ or | in place of \; any literal
            ' ~, |, ^ or ¨ in the text is converted too.
            Impresso_Rtf = Replace(Impresso_Rtf, "¨", "'")
            Impresso_Rtf = Replace(Impresso_Rtf, "^", "'")
            Impresso_Rtf = Replace(Impresso_Rtf, "~", "\")
            Impresso_Rtf = Replace(Impresso_Rtf, "|", "\")
        Catch ex As Exception
            MsgBox("Não localizado o registro:  " & NomeImpresso, MsgBoxStyle.OkOnly, "Cadastre o Arquivo em Impressos")
        End Try

        reader_banco.Fechar()

        ' "N" gives an empty header; otherwise Cab_Ind "S" picks the individual header and
        ' anything else the standard one.
        If UsuarioClasse.Cabecalho = "N" Then
            Cabecalho_Rtf = r.CabecalhoVazioRTF(True)
        Else
            If UsuarioClasse.Cab_Ind = "S" Then
                Cabecalho_Rtf = r.CabecalhoRtfIndividualizado(True, False, True)
                ' The last character of the trimmed header is dropped, and the "}" appended after
                ' the body closes the document in its place.
                Cabecalho_Rtf = Mid(Cabecalho_Rtf.Trim, 1, Cabecalho_Rtf.Trim.Length - 1)
            Else
                Cabecalho_Rtf = r.RetornaTextoCabecalho
                Cabecalho_Rtf = Mid(Cabecalho_Rtf.Trim, 1, Cabecalho_Rtf.Trim.Length - 1)
            End If
        End If

        ' Clients run first: marks present in both lists, such as XNOMECOMPLETO, get the client's
        ' value, and the animals pass no longer finds them. All Vdados and XVARIAVEL marks are
        ' also filled in this first call.
        Impresso_Rtf = PreencheCamposPasta(Codigo_Animal, Codigo_Cliente, Impresso_Rtf, "clientes", Maiusculas, xVar1, xVar2, xVar3)
        Impresso_Rtf = PreencheCamposPasta(Codigo_Animal, Codigo_Cliente, Impresso_Rtf, "animais", Maiusculas, xVar1, xVar2, xVar3)

        'Aplicando informações no arquivo 
        If Cabecalho = True Then Impresso_Rtf = Cabecalho_Rtf & Impresso_Rtf & "}"

        Try
            ArqRtfApl.Write(Impresso_Rtf)
            ArqRtfApl.Close()
        Catch ex As Exception
            ' A write failure is reported, but the file is still passed on to be opened below.
            MsgBox(ex.ToString)
        End Try

        Try
            If Memoria = False Then
                r.ExecutarArquivo(Arq_Imp)
            Else
                ' The RichTextBox turns the RTF into plain text, so only the text is put on the
                ' clipboard, not formatting.
                Dim Txt As New RichTextBox
                Txt.Rtf = Impresso_Rtf
                Clipboard.SetText(Txt.Text)
                MsgBox("Utilize Ctrl/V para colar.", MsgBoxStyle.OkOnly, "Copiado texto para memória.")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces subscriber marks (Vdados), the three XVARIAVEL marks and "X" plus the upper-case
    ''' column name for each column of the chosen table. Unknown marks are left in the text.
    ''' </summary>
    Private Function PreencheCamposPasta(Codigo_Animal As String, Codigo_Cliente As String, Texto As String, Pasta As String, Maiusculas As Boolean,
                                         xVar1 As String, xVar2 As String, xVar3 As String) As String
        Dim campos_animais(), campos_proprietarios() As String
        Dim rotina As New ClasseRotinas
        Dim Assinante As New ClasseAssinantes()
        Dim UsuarioClasse As ClasseUsuarios = New ClasseUsuarios(VG.Cod_Usuario)

        ' Vdados1 // Forma de dar baixa nas informações nas informações do médico veterinario
        ' Vdados2 // Endereço do assinante
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados22", rotina.TransformaRtf(Assinante.proprietario))
        ' Vdados22 and Vdados10 to Vdados18 go before Vdados2 and Vdados1 because those shorter
        ' marks are the start of the longer ones. Replacing them first would corrupt the longer
        ' marks.
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados18", Assinante.crmv3)
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados17", rotina.TransformaRtf(Assinante.vet3))
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados16", rotina.TransformaRtf(Assinante.aviso))
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados14", Assinante.crmv2)
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados13", rotina.TransformaRtf(Assinante.vet2))
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados12", Assinante.id_cidade)
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados11", Assinante.cnpj)
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados10", Assinante.cpf)
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados8", rotina.TransformaRtf(Assinante.clinica))
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados7", Assinante.fone)
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados6", Assinante.cep)
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados5", Assinante.estado)
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados4", rotina.TransformaRtf(Assinante.cidade))
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados3", rotina.TransformaRtf(Assinante.bairro))
        Texto = rotina.LocalizarSubstituir(Texto, "Vdados2", rotina.TransformaRtf(Assinante.endereco))
        ' A user whose profession contains "Vet" signs with their own name and CRMV. Otherwise the
        ' subscriber's first veterinarian is used.
        If UsuarioClasse.profissao Like "*Vet*" Then
            Texto = rotina.LocalizarSubstituir(Texto, "Vdados9", UsuarioClasse.CRMV)
            Texto = rotina.LocalizarSubstituir(Texto, "Vdados1", rotina.TransformaRtf(UsuarioClasse.usuario))
        Else
            Texto = rotina.LocalizarSubstituir(Texto, "Vdados9", Assinante.crmv1)
            Texto = rotina.LocalizarSubstituir(Texto, "Vdados1", rotina.TransformaRtf(Assinante.vet1))
        End If

        Assinante = Nothing

        ' XVARIAVEL (TransformaRtf leaves values that it has already escaped as they are)
        Texto = rotina.LocalizarSubstituir(Texto, "XVARIAVEL1", rotina.TransformaRtf(xVar1))
        Texto = rotina.LocalizarSubstituir(Texto, "XVARIAVEL2", rotina.TransformaRtf(xVar2))
        Texto = rotina.LocalizarSubstituir(Texto, "XVARIAVEL3", rotina.TransformaRtf(xVar3))


        ' Variaveis para pasta animais
        campos_animais = {"Codigo_Proprietario", "NOMECOMPLETO", "NOMEANIMAL", "SEXO", "NASCDIA", "NASCMES", "NASCANO", "ESPECIE", "RACA", "PESO",
                                  "PELAGEM", "IDENTIFICACAO", "DataAlteracao", "RelatorioClinico", "DataRetorno", "RETORNOPARA", "UltimaVacina1", "ProximaVacina1",
                                  "DataDaUltimaVacina1", "DataDaProximaVacina1", "UltimaVacina2", "ProximaVacina2", "DataDaUltimaVacina2",
                                  "DataDaProximaVacina2", "RelatorioDeVacinas", "VacinaAplicadaDomicilio", "OBITO", "FotoAnimal"}

        ' Variaveis para pasta clientes
        campos_proprietarios = {"NOMECOMPLETO", "CATEGORIA", "DataAlteracao", "CPF", "CIDADE", "ESTADO", "ENDERECO", "ENDCOMERCIAL", "BAIRRO", "CEP",
                          "FONE", "Email", "VETERINARIO", "CREDITO", "FORMAPAG", "RelatFinanceiro", "Devedor", "ClienteBanhoTosa", "DATADIVIDA",
                          "SaldoDevedor", "LEMBRETE", "CONVENIO"}

        If Pasta.ToUpper = "CLIENTES" Then
            ' For the clients table the client list replaces the animal list, and rows are looked
            ' up by Codigo_Proprietario instead of Codigo_Animal.
            campos_animais = campos_proprietarios
        End If

        Dim Conta As Integer
        Dim Dados_Animal As String = ""
        Dim Resultado As String = ""


        For Conta = 0 To campos_animais.Count - 1
            ' Binary comparison makes the search case-sensitive, so marks must be upper case in
            ' the template. A column is queried only when its mark is present, one query per mark.
            If InStr(Texto, "X" & UCase(campos_animais(Conta)), CompareMethod.Binary) > 0 Then
                'localizando informação da pasta
                If Pasta.ToUpper = "CLIENTES" Then
                    Dados_Animal = rotina.RetornaConteudoCampo("SELECT " & campos_animais(Conta) & " FROM " & Pasta & " WHERE Codigo_Proprietario = " & Codigo_Cliente)
                Else
                    Dados_Animal = rotina.RetornaConteudoCampo("SELECT " & campos_animais(Conta) & " FROM " & Pasta & " WHERE Codigo_Animal = " & Codigo_Animal)
                End If

                Select Case campos_animais(Conta).ToUpper
                    Case "RELATORIOCLINICO", "RelatFinanceiro"
                        Resultado = rotina.TransformaRtf(Dados_Animal)

                    Case "RELATORIODEVACINAS"
                        Try
                            Dim Conteudo As String = "SELECT v.Data, v.VacinaAplicada FROM vacinasaplicadas AS v " & "WHERE v.Codigo_Animal = " & Codigo_Animal & " ORDER BY v.Data"
                            Dim Tabela As String = rotina.Tabela_str(Conteudo)
                            Resultado = rotina.TransformaRtf(Tabela) & "\par "
                        Catch ex As Exception
                        End Try

                    ' Date columns go through DesinverteData and skip RTF escaping.
                    Case "DATARETORNO", "DATADAULTIMAVACINA1", "DATADAPROXIMAVACINA1", "DATADAULTIMAVACINA2", "DATADAPROXIMAVACINA2", "DATAALTERACAO", "DATADIVIDA"
                        Resultado = rotina.DesinverteData(Dados_Animal)

                    Case "CPF"
                        ' Commas become periods, so "123,456,789-00" prints as "123.456.789-00";
                        ' the value is not RTF-escaped.
                        Resultado = Replace(Dados_Animal, ",", ".")

                    Case Else
                        Resultado = rotina.TransformaRtf(Dados_Animal)

                End Select

                ' Every mark found is replaced with the formatted value, which is empty when the
                ' column is empty.
                Texto = rotina.LocalizarSubstituir(Texto, "X" & UCase(campos_animais(Conta)), Resultado)

            End If
        Next

        Return Texto

    End Function

End Class
