Partial Public Class ClasseRotinas
    ''' <summary>
    ''' This method writes INSERT statements for one subscriber's tables to
    ''' ARQUIVOS\BACKUP\&lt;date&gt;\backup.sql under the application folder, one section per table.
    ''' Primary keys that a restore may renumber are written into Antigo_ columns, so links between
    ''' tables can be rebuilt from the old values.
    ''' </summary>
    Public Sub backup_script(ByVal verifica As Boolean)
        ' This instance is also the one whose SanitizaCampo is called for every column of every
        ' section below. All escaping in the script therefore comes from this object rather than
        ' from Me.
        Dim vrotinas As New ClasseRotinas
        ' The demo check runs only when verifica is True. Callers passing False go straight to the
        ' export.
        If verifica = True Then
            ' EDemo is read from the new vrotinas instance, not from Me.
            If vrotinas.EDemo = True Then
                ' This return happens before the dated folder, backup.sql and the database
                ' connection exist, so a refused demo run leaves nothing on disk and nothing open.
                MsgBox("Procedimento não permitido", MsgBoxStyle.OkOnly, "Aplicativo Demonstrativo")
                Exit Sub
            End If
        End If
        ' diretorio first holds the dated folder path with no trailing separator. The existence
        ' check and MkDir use that form, and the separator is added only after the check passes.
        Dim diretorio As String
        ' The folder name is derived from today's date, so each day has exactly one backup folder,
        ' and its existence is what marks the day's backup as taken. The dated folder itself is
        ' the only daily marker; a backup.sql inside it is never checked.
        diretorio = My.Application.Info.DirectoryPath & "\ARQUIVOS\BACKUP\" & DataInvertida(Today.ToShortDateString, False)
        ' The path starts at the executable's own folder, so the same-day check sees only backups
        ' written under that folder.
        If Not System.IO.Directory.Exists(diretorio) Then
            ' The folder is created before the database is opened and before any row is read. If a
            ' later step throws, the folder still exists, and a second run the same day stops at
            ' the existence check.
            MkDir(diretorio)
        Else
            ' Both dialog buttons end the routine, because the MsgBox result is not read.
            MsgBox("Já existe backup de hoje em " & diretorio, MsgBoxStyle.OkCancel, "Backup do Banco de Dados")
            ' As on the demo path, nothing has been opened yet, so leaving here needs no cleanup
            ' of the writer or the connection.
            Exit Sub
        End If
        ' This trailing separator lets the file name be appended directly below. The same string
        ' with the separator is shown in the final message.
        diretorio = diretorio & "\"

        ' cont_linhas counts statements held in strSQLComando2 since the last write, for the
        ' sections that flush every 50 rows. It is set back to zero after each section so a count
        ' never carries into the next table.
        Dim cont_linhas As Integer
        ' Every SELECT except racas filters on this value, and every INSERT writes it back, so the
        ' script holds one subscriber's data. It is spliced into the SQL as unquoted text.
        Dim id_assinante As String = VG.Id_do_Assinante
        ' strSQLComando1 holds the current section's SELECT and strSQLComando holds one row's
        ' INSERT. strSQLComando2 holds the INSERT text gathered for the current table but not yet
        ' written to the file.
        Dim strSQLComando1, strSQLComando2, strSQLComando As String
        ' These two keys are declared at method level and shared by several sections.
        ' xCodigo_Procedimento1 is used by bthorarios, btprecos and btprocedimentos, and
        ' xCodigo_Tosador1 by bthorarios and tosadores. Each of those sections assigns them from
        ' the current row before building its INSERT, so no value from an earlier table reaches a
        ' statement.
        Dim xCodigo_Procedimento1, xCodigo_Tosador1 As String
        ' Starting the counter at zero matters for the first section that counts rows, animais.
        ' Every section before it also resets the counter after its write.
        cont_linhas = 0
        strSQLComando = ""
        ' strSQLComando2 must start empty because the first section appends to it with &. Any
        ' leftover text would be written at the head of the file.
        strSQLComando2 = ""
        ' The StreamWriter(String) constructor creates backup.sql, or overwrites a file of that
        ' name, and writes UTF-8, so accented identifiers such as Código reach the file as they
        ' are. The writer stays open across every section and is closed only at the end.
        Dim NovoArquivo2 As New System.IO.StreamWriter(diretorio & "backup.sql")
        ' A single connection serves all sections and is closed only after the last table. Each
        ' section reopens a reader on it.
        Dim vconexoes As New ClasseBancoDados("")
        ' Abrir runs only after backup.sql has been created. If opening the database throws, that
        ' file stays in the new folder with nothing written to it.
        vconexoes.Abrir()
        ' Sections run in alphabetical table order, not dependency order. For example, animais
        ' rows come before the clientes rows they point to, and the link between them is carried
        ' only by the Antigo_ columns. ORDER BY affects only the order of lines within a section.
        strSQLComando1 = "SELECT * FROM agendadecompromissos WHERE id_assinante = " & id_assinante & " ORDER BY Data"
        ' AtivaRdrRegistro receives the finished SELECT text. The loop below then reads every row
        ' through vconexoes.rdrRegistro, never through a local copy.
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        ' For an empty table the loop body never runs. strSQLComando2 stays empty and the
        ' WriteLine after the loop writes only a blank line.
        Do While vconexoes.rdrRegistro.Read()
            ' Inside the With block, each .Item(name) reads a column of the current row by name. A
            ' name missing from the result set raises an exception that ends the whole backup
            ' partway through.
            With vconexoes.rdrRegistro
                ' These locals are assigned from the row before every use. Nothing carries over
                ' from the previous row, even though Visual Basic keeps block locals alive across
                ' loop iterations.
                Dim xCodigo_Compromisso, xData, xCompromissos As String
                ' Every value read from a row passes through vrotinas.SanitizaCampo before being
                ' spliced into the statement. Any column added to a section needs the same call.
                xCodigo_Compromisso = vrotinas.SanitizaCampo(.Item("Codigo_Compromisso").ToString)
                ' As a worked case, take a sanitized key of 7, Compromissos text Vacina and
                ' id_assinante 3. The statement's values then read (7,3,'the Data text','Vacina').
                xData = vrotinas.SanitizaCampo(.Item("Data").ToString)
                xCompromissos = vrotinas.SanitizaCampo(.Item("Compromissos").ToString)
                ' Key columns are spliced without quotes and text columns inside single quotes. A
                ' NULL column becomes an empty string through DBNull.ToString. That gives '' in a
                ' quoted slot; an unquoted reference that may be NULL is written as NULL when empty.
                ' If a column is a date or number, ToString formats it with the current culture.
                strSQLComando = "INSERT INTO agendadecompromissos (Codigo_Compromisso,id_assinante,Data,Compromissos) VALUES (" & xCodigo_Compromisso & "," & id_assinante & ",'" & xData & "','" & xCompromissos & "')"
                ' Each statement ends with a semicolon and its own line break, so the file can be
                ' run as one multi-statement script.
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        ' The reader is disposed before the next AtivaRdrRegistro, so only one reader is ever open
        ' on the shared connection at a time.
        vconexoes.rdrRegistro.Dispose()
        ' WriteLine adds one more line break after the section's last statement, so sections are
        ' separated by a blank line.
        NovoArquivo2.WriteLine(strSQLComando2)
        ' This section never counts rows, so the reset only keeps the counter at zero for the next
        ' section that does.
        cont_linhas = 0
        ' The buffer is cleared for the next table. If it were not, the next WriteLine would
        ' repeat this section's statements.
        strSQLComando2 = ""
        ' Every section repeats the same steps in the same order: build the SELECT, open the
        ' reader, build one INSERT per row, dispose the reader, write the gathered text, then
        ' reset the counter and the buffer. A new table needs all of them, in that order.
        strSQLComando1 = "SELECT * FROM agendatelefonica WHERE id_assinante = " & id_assinante & " ORDER BY nome"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Nome, xNome, xFone, xEndereco, xBairro, xCidade, xEstado, xCEP, xEmail As String
                ' Codigo_Nome is written back to the same key column, so a restore reuses the
                ' original numbers for this table.
                xCodigo_Nome = vrotinas.SanitizaCampo(.Item("Codigo_Nome").ToString)
                xNome = vrotinas.SanitizaCampo(.Item("Nome").ToString)
                xFone = vrotinas.SanitizaCampo(.Item("Fone").ToString)
                xEndereco = vrotinas.SanitizaCampo(.Item("Endereco").ToString)
                xBairro = vrotinas.SanitizaCampo(.Item("Bairro").ToString)
                xCidade = vrotinas.SanitizaCampo(.Item("Cidade").ToString)
                xEstado = vrotinas.SanitizaCampo(.Item("Estado").ToString)
                xCEP = vrotinas.SanitizaCampo(.Item("CEP").ToString)
                xEmail = vrotinas.SanitizaCampo(.Item("Email").ToString)
                ' The column list and the VALUES list pair up by position, ten of each. Adding a
                ' column means adding both a name and a value at the same place in each list.
                strSQLComando = "INSERT INTO agendatelefonica (Codigo_Nome,id_assinante,Nome,Fone,Endereco,Bairro,Cidade,Estado,CEP,Email) VALUES (" & xCodigo_Nome & "," & id_assinante & ",'" & xNome & "','" & xFone & "','" & xEndereco & "','" & xBairro & "','" & xCidade & "','" & xEstado & "','" & xCEP & "','" & xEmail & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        ' agendatelefonica has no 50-row flush, so this single WriteLine writes every statement of
        ' the table at once.
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        ' Sorting by Codigo_Proprietario, then NomeAnimal, keeps each owner's animals next to each
        ' other in the file. It has no effect on how a restore links them.
        strSQLComando1 = "SELECT * FROM animais  WHERE id_assinante = " & id_assinante & " ORDER BY Codigo_Proprietario,NomeAnimal"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                ' All of these are filled from the current row before the INSERT is built, and the
                ' INSERT is the only place they are used.
                Dim xCodigo_Animal, xCodigo_Proprietario, xNomeCompleto, xNomeAnimal, xDataAlteracao, xSexo, xNascDia, xNascMes, xNascAno, xEspecie, xRaca, xPeso, xPelagem, xIdentificacao, xRelatorioClinico, xDataRetorno, xRetornoPara, xUltimaVacina1, xProximaVacina1, xDataDaUltimaVacina1, xDataDaProximaVacina1, xUltimaVacina2, xProximaVacina2, xDataDaUltimaVacina2, xDataDaProximaVacina2, xRelatorioDeVacinas, xRelatorioBanhoTosa, xRelatorioHospedagem, xHospedagemEntrada, xHospedagemSaida, xVacinaAplicadaDomicilio, xObito, xFotoAnimal As String
                ' Codigo_Animal ends up only in Antigo_Codigo_Animal. It is spliced bare with no
                ' empty check, unlike the owner key.
                xCodigo_Animal = vrotinas.SanitizaCampo(.Item("Codigo_Animal").ToString)
                ' For subscriber 3, an owner key of 12 is spliced bare, giving ,3,12,' in the
                ' statement. An empty owner gives ,3,NULL,' instead, because the INSERT tests this
                ' value for an empty string. Without that test the slot would be left empty
                ' between two commas.
                xCodigo_Proprietario = vrotinas.SanitizaCampo(.Item("Codigo_Proprietario").ToString)
                xNomeCompleto = vrotinas.SanitizaCampo(.Item("NomeCompleto").ToString)
                xNomeAnimal = vrotinas.SanitizaCampo(.Item("NomeAnimal").ToString)
                xDataAlteracao = vrotinas.SanitizaCampo(.Item("DataAlteracao").ToString)
                xSexo = vrotinas.SanitizaCampo(.Item("Sexo").ToString)
                xNascDia = vrotinas.SanitizaCampo(.Item("NascDia").ToString)
                xNascMes = vrotinas.SanitizaCampo(.Item("NascMes").ToString)
                xNascAno = vrotinas.SanitizaCampo(.Item("NascAno").ToString)
                xEspecie = vrotinas.SanitizaCampo(.Item("Especie").ToString)
                xRaca = vrotinas.SanitizaCampo(.Item("Raca").ToString)
                xPeso = vrotinas.SanitizaCampo(.Item("Peso").ToString)
                xPelagem = vrotinas.SanitizaCampo(.Item("Pelagem").ToString)
                xIdentificacao = vrotinas.SanitizaCampo(.Item("Identificacao").ToString)
                xRelatorioClinico = vrotinas.SanitizaCampo(.Item("RelatorioClinico").ToString)
                xDataRetorno = vrotinas.SanitizaCampo(.Item("DataRetorno").ToString)
                xRetornoPara = vrotinas.SanitizaCampo(.Item("RetornoPara").ToString)
                xUltimaVacina1 = vrotinas.SanitizaCampo(.Item("UltimaVacina1").ToString)
                xProximaVacina1 = vrotinas.SanitizaCampo(.Item("ProximaVacina1").ToString)
                xDataDaUltimaVacina1 = vrotinas.SanitizaCampo(.Item("DataDaUltimaVacina1").ToString)
                xDataDaProximaVacina1 = vrotinas.SanitizaCampo(.Item("DataDaProximaVacina1").ToString)
                xUltimaVacina2 = vrotinas.SanitizaCampo(.Item("UltimaVacina2").ToString)
                xProximaVacina2 = vrotinas.SanitizaCampo(.Item("ProximaVacina2").ToString)
                xDataDaUltimaVacina2 = vrotinas.SanitizaCampo(.Item("DataDaUltimaVacina2").ToString)
                xDataDaProximaVacina2 = vrotinas.SanitizaCampo(.Item("DataDaProximaVacina2").ToString)
                xRelatorioDeVacinas = vrotinas.SanitizaCampo(.Item("RelatorioDeVacinas").ToString)
                xRelatorioBanhoTosa = vrotinas.SanitizaCampo(.Item("RelatorioBanhoTosa").ToString)
                xRelatorioHospedagem = vrotinas.SanitizaCampo(.Item("RelatorioHospedagem").ToString)
                xHospedagemEntrada = vrotinas.SanitizaCampo(.Item("HospedagemEntrada").ToString)
                xHospedagemSaida = vrotinas.SanitizaCampo(.Item("HospedagemSaida").ToString)
                xVacinaAplicadaDomicilio = vrotinas.SanitizaCampo(.Item("VacinaAplicadaDomicilio").ToString)
                xObito = vrotinas.SanitizaCampo(.Item("Obito").ToString)
                xFotoAnimal = vrotinas.SanitizaCampo(.Item("FotoAnimal").ToString)
                ' The animal's own key goes into Antigo_Codigo_Animal, and Codigo_Animal itself is
                ' not inserted. The owner link goes into Antigo_Codigo_Proprietario, the same
                ' column clientes fills with its own key. The column list puts DataAlteracao after
                ' Identificacao, unlike the read order above, so names and values must be moved in
                ' pairs when editing.
                strSQLComando = "INSERT INTO animais (Antigo_Codigo_Animal,id_assinante,Antigo_Codigo_Proprietario,NomeCompleto,NomeAnimal,Sexo,NascDia,NascMes,NascAno,Especie,Raca,Peso,Pelagem,Identificacao,DataAlteracao,RelatorioClinico,DataRetorno,RetornoPara,UltimaVacina1,ProximaVacina1,DataDaUltimaVacina1,DataDaProximaVacina1,UltimaVacina2,ProximaVacina2,DataDaUltimaVacina2,DataDaProximaVacina2,RelatorioDeVacinas,RelatorioBanhoTosa,RelatorioHospedagem,HospedagemEntrada,HospedagemSaida,VacinaAplicadaDomicilio,Obito,FotoAnimal) VALUES (" & xCodigo_Animal & "," & id_assinante & "," & If(xCodigo_Proprietario = "", "NULL", xCodigo_Proprietario) & ",'" & xNomeCompleto & "','" & xNomeAnimal & "','" & xSexo & "','" & xNascDia & "','" & xNascMes & "','" & xNascAno & "','" & xEspecie & "','" & xRaca & "','" & xPeso & "','" & xPelagem & "','" & xIdentificacao & "','" & xDataAlteracao & "','" & xRelatorioClinico & "','" & xDataRetorno & "','" & xRetornoPara & "','" & xUltimaVacina1 & "','" & xProximaVacina1 & "','" & xDataDaUltimaVacina1 & "','" & xDataDaProximaVacina1 & "','" & xUltimaVacina2 & "','" & xProximaVacina2 & "','" & xDataDaUltimaVacina2 & "','" & xDataDaProximaVacina2 & "','" & xRelatorioDeVacinas & "','" & xRelatorioBanhoTosa & "','" & xRelatorioHospedagem & "','" & xHospedagemEntrada & "','" & xHospedagemSaida & "','" & xVacinaAplicadaDomicilio & "','" & xObito & "','" & xFotoAnimal & "')"
                ' This append is the only place a statement enters the buffer. The flush check
                ' below runs after it, so the 50th statement is part of the chunk it triggers.
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
            ' Every 50 rows the accumulated text is written and cleared, so the string never holds more
            ' than 50 statements. With 120 animals, writes happen at rows 50 and 100, and the last 20
            ' are written after the loop. Tables without this block hold all their statements in memory
            ' until the section ends.
            cont_linhas = cont_linhas + 1
            If cont_linhas = 50 Then
                ' Each flush uses WriteLine, so a blank line follows every 50-statement chunk, not
                ' only the end of a section. With 120 animals, the file gets a blank line after
                ' the 50th, 100th and 120th statements.
                NovoArquivo2.WriteLine(strSQLComando2)
                strSQLComando2 = ""
                ' Setting cont_linhas back to zero here, together with clearing the buffer, keeps
                ' the counter equal to the number of statements waiting in strSQLComando2.
                cont_linhas = 0
            End If
        Loop
        vconexoes.rdrRegistro.Dispose()
        ' If the row count is an exact multiple of 50, say 100, the buffer is empty here. This
        ' WriteLine then adds only a blank line, leaving two blank lines after the section.
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""

        ' Sorting by Data, then Hora, orders the bookings in the file. The order of rows within
        ' this table does not affect the key links, which travel in the Antigo_ columns.
        strSQLComando1 = "SELECT * FROM bthorarios WHERE id_assinante = " & id_assinante & " ORDER BY Data, Hora"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Horarios1 As String
                Dim xData1, xHora1, xPromocao1, xCodigo_Animal1, xProcedimento1,
                xCredito1, xPago1, xTransporte1, xStatus1 As String
                ' Codigo_Horarios is spliced bare with no empty check. Only the three Antigo_ keys
                ' in this INSERT are turned into NULL when empty.
                xCodigo_Horarios1 = vrotinas.SanitizaCampo(.Item("Codigo_Horarios").ToString)
                xData1 = vrotinas.SanitizaCampo(.Item("Data").ToString)
                xHora1 = vrotinas.SanitizaCampo(.Item("Hora").ToString)
                ' This assignment reuses the method-level xCodigo_Tosador1. The tosadores section
                ' later refills it from its own rows.
                xCodigo_Tosador1 = vrotinas.SanitizaCampo(.Item("Codigo_Tosador").ToString)
                xPromocao1 = vrotinas.SanitizaCampo(.Item("Promocao").ToString)
                ' Animal 45 here becomes 45 in Antigo_Codigo_Animal. That is the same number the
                ' animais row for that animal carries in its own Antigo_Codigo_Animal.
                xCodigo_Animal1 = vrotinas.SanitizaCampo(.Item("Codigo_Animal").ToString)
                xProcedimento1 = vrotinas.SanitizaCampo(.Item("Procedimento").ToString)
                xCredito1 = vrotinas.SanitizaCampo(.Item("Credito").ToString)
                xPago1 = vrotinas.SanitizaCampo(.Item("Pago").ToString)
                xTransporte1 = vrotinas.SanitizaCampo(.Item("Transporte").ToString)
                xStatus1 = vrotinas.SanitizaCampo(.Item("Status").ToString)
                ' This assigns the shared method-level variable, not a local. The INSERT right
                ' below uses it within the same row.
                xCodigo_Procedimento1 = vrotinas.SanitizaCampo(.Item("Codigo_Procedimento").ToString)
                ' Codigo_Horarios keeps its value. The tosador, animal and procedure keys go into
                ' Antigo_ columns, matching where tosadores, animais and btprocedimentos put their
                ' own keys.
                strSQLComando = "INSERT INTO bthorarios (id_assinante,Codigo_Horarios,Data,Hora,Antigo_Codigo_Tosador,Promocao,Antigo_Codigo_Animal,Procedimento,Credito,Pago,Transporte,Status,Antigo_Codigo_Procedimento) VALUES (" & id_assinante & "," & xCodigo_Horarios1 & ",'" & xData1 & "','" & xHora1 & "'," & If(xCodigo_Tosador1 = "", "NULL", xCodigo_Tosador1) & ",'" & xPromocao1 & "'," & If(xCodigo_Animal1 = "", "NULL", xCodigo_Animal1) & ",'" & xProcedimento1 & "','" & xCredito1 & "','" & xPago1 & "','" & xTransporte1 & "','" & xStatus1 & "'," & If(xCodigo_Procedimento1 = "", "NULL", xCodigo_Procedimento1) & ")"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
            If cont_linhas = 50 Then
                NovoArquivo2.WriteLine(strSQLComando2)
                strSQLComando2 = ""
                cont_linhas = 0
            End If
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        ' btlembretes is neither counted nor flushed, so its whole text goes out in the one
        ' WriteLine after the loop.
        strSQLComando1 = "SELECT * FROM btlembretes WHERE id_assinante = " & id_assinante & " ORDER BY Data"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Lembrete1, xData1, xLembrete1, xDespesa1 As String
                xCodigo_Lembrete1 = vrotinas.SanitizaCampo(.Item("Codigo_Lembrete").ToString)
                ' Lembrete is read before Data here, the same order the INSERT lists them, so
                ' names and values line up one to one.
                xLembrete1 = vrotinas.SanitizaCampo(.Item("Lembrete").ToString)
                xData1 = vrotinas.SanitizaCampo(.Item("Data").ToString)
                xDespesa1 = vrotinas.SanitizaCampo(.Item("Despesa").ToString)
                strSQLComando = "INSERT INTO btlembretes  (Codigo_Lembrete,id_assinante,Lembrete,Data,Despesa) VALUES (" & xCodigo_Lembrete1 & "," & id_assinante & ",'" & xLembrete1 & "','" & xData1 & "','" & xDespesa1 & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        ' Rows are sorted by Codigo_Raca, so prices for the same breed sit together in the file.
        strSQLComando1 = "SELECT * FROM btprecos WHERE id_assinante = " & id_assinante & " ORDER BY Codigo_Raca"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Precos1 As String
                Dim xCodigo_Raca1, xValor As String
                xCodigo_Precos1 = vrotinas.SanitizaCampo(.Item("Codigo_Precos").ToString)
                ' The value left in this shared variable by bthorarios is overwritten here before
                ' any btprecos statement uses it.
                xCodigo_Procedimento1 = vrotinas.SanitizaCampo(.Item("Codigo_Procedimento").ToString)
                ' Codigo_Raca is spliced bare, or as NULL when empty. Breed 5 gives ,5, in the
                ' statement, the same number the racas section writes as that breed's key.
                xCodigo_Raca1 = vrotinas.SanitizaCampo(.Item("Codigo_Raca").ToString)
                ' Valor goes into a quoted slot, so its written form is the text produced for it,
                ' not a bare number.
                xValor = vrotinas.SanitizaCampo(.Item("Valor").ToString)
                ' The procedure key goes into Antigo_Codigo_Procedimento, the column
                ' btprocedimentos fills with its own key. Codigo_Raca stays as the real key,
                ' matching racas.
                strSQLComando = "INSERT INTO btprecos (Codigo_Precos,id_assinante,Antigo_Codigo_Procedimento,Codigo_Raca,Valor) VALUES (" & xCodigo_Precos1 & "," & id_assinante & "," & If(xCodigo_Procedimento1 = "", "NULL", xCodigo_Procedimento1) & "," & If(xCodigo_Raca1 = "", "NULL", xCodigo_Raca1) & ",'" & xValor & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        strSQLComando1 = "SELECT * FROM btprocedimentos WHERE id_assinante = " & id_assinante & "  ORDER BY Procedimento"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                ' This xProcedimento1 is a block local of this loop, separate from the one
                ' declared in the bthorarios loop.
                Dim xProcedimento1 As String
                ' Each procedure key is spliced bare into Antigo_Codigo_Procedimento with no empty
                ' check, so the value written is exactly what this row holds.
                xCodigo_Procedimento1 = vrotinas.SanitizaCampo(.Item("Codigo_Procedimento").ToString)
                xProcedimento1 = vrotinas.SanitizaCampo(.Item("Procedimento").ToString)
                ' This is the Antigo_Codigo_Procedimento value that bthorarios and btprecos rows
                ' refer to.
                strSQLComando = "INSERT INTO btprocedimentos (Antigo_Codigo_Procedimento,id_assinante,Procedimento) VALUES (" & xCodigo_Procedimento1 & "," & id_assinante & ",'" & xProcedimento1 & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""

        ' Sorting by NomeCompleto puts clients in alphabetical order in the file. The owner links
        ' do not depend on this order.
        strSQLComando1 = "SELECT * FROM clientes WHERE id_assinante = " & id_assinante & " ORDER BY NomeCompleto"

        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Proprietario, xNomeCompleto, xCategoria, xDataAlteracao, xCPF, xCidade, xEstado, xEndereco, xEndComercial, xBairro, xCEP, xFone, xEmail, xVeterinario, xCredito, xRelatFinanceiro, xDevedor, xClienteBanhoTosa, xDataDivida, xSaldoDevedor, xLembrete2, xConvenio, xFormaPag As String
                ' A client with key 12 is written with Antigo_Codigo_Proprietario 12. That is the
                ' same number the animais and livrocaixa rows for that client carry in their owner
                ' column.
                xCodigo_Proprietario = vrotinas.SanitizaCampo(.Item("Codigo_Proprietario").ToString)
                xNomeCompleto = vrotinas.SanitizaCampo(.Item("NomeCompleto").ToString)
                xCategoria = vrotinas.SanitizaCampo(.Item("Categoria").ToString)
                xDataAlteracao = vrotinas.SanitizaCampo(.Item("DataAlteracao").ToString)
                xCPF = vrotinas.SanitizaCampo(.Item("CPF").ToString)
                xCidade = vrotinas.SanitizaCampo(.Item("Cidade").ToString)
                xEstado = vrotinas.SanitizaCampo(.Item("Estado").ToString)
                xEndereco = vrotinas.SanitizaCampo(.Item("Endereco").ToString)
                xEndComercial = vrotinas.SanitizaCampo(.Item("EndComercial").ToString)
                xBairro = vrotinas.SanitizaCampo(.Item("Bairro").ToString)
                xCEP = vrotinas.SanitizaCampo(.Item("CEP").ToString)
                xFone = vrotinas.SanitizaCampo(.Item("Fone").ToString)
                xEmail = vrotinas.SanitizaCampo(.Item("Email").ToString)
                xVeterinario = vrotinas.SanitizaCampo(.Item("Veterinario").ToString)
                xCredito = vrotinas.SanitizaCampo(.Item("Credito").ToString)
                xRelatFinanceiro = vrotinas.SanitizaCampo(.Item("RelatFinanceiro").ToString)
                xDevedor = vrotinas.SanitizaCampo(.Item("Devedor").ToString)
                xClienteBanhoTosa = vrotinas.SanitizaCampo(.Item("ClienteBanhoTosa").ToString)
                xDataDivida = vrotinas.SanitizaCampo(.Item("DataDivida").ToString)
                xSaldoDevedor = vrotinas.SanitizaCampo(.Item("SaldoDevedor").ToString)
                ' xLembrete2 receives the Lembrete column and goes into the Lembrete slot of the
                ' INSERT.
                xLembrete2 = vrotinas.SanitizaCampo(.Item("Lembrete").ToString)
                xConvenio = vrotinas.SanitizaCampo(.Item("Convenio").ToString)
                xFormaPag = vrotinas.SanitizaCampo(.Item("FormaPag").ToString)

                ' The client key goes into Antigo_Codigo_Proprietario, the column that animais and
                ' livrocaixa rows use to point back to their client.
                strSQLComando = "INSERT INTO clientes (Antigo_Codigo_Proprietario,id_assinante,NomeCompleto,Categoria,DataAlteracao,CPF,Cidade,Estado,Endereco,EndComercial,Bairro,CEP,Fone,Email,Veterinario,Credito,RelatFinanceiro,Devedor,ClienteBanhoTosa,DataDivida,SaldoDevedor,Lembrete,Convenio,FormaPag) VALUES (" & xCodigo_Proprietario & "," & id_assinante & ",'" & xNomeCompleto & "','" & xCategoria & "','" & xDataAlteracao & "','" & xCPF & "','" & xCidade & "','" & xEstado & "','" & xEndereco & "','" & xEndComercial & "','" & xBairro & "','" & xCEP & "','" & xFone & "','" & xEmail & "','" & xVeterinario & "','" & xCredito & "','" & xRelatFinanceiro & "','" & xDevedor & "','" & xClienteBanhoTosa & "','" & xDataDivida & "','" & xSaldoDevedor & "','" & xLembrete2 & "','" & xConvenio & "','" & xFormaPag & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
            ' clientes counts rows and flushes every 50, like animais, so its statements reach the
            ' file in chunks separated by blank lines.
            cont_linhas = cont_linhas + 1
            If cont_linhas = 50 Then
                NovoArquivo2.WriteLine(strSQLComando2)
                strSQLComando2 = ""
                cont_linhas = 0
            End If
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        ' Sorting by Data, then Horario, orders the clinic bookings in the file.
        strSQLComando1 = "SELECT * FROM clin_horarios WHERE id_assinante = " & id_assinante & " ORDER BY Data, Horario"

        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Horarios As String
                Dim xData, xHorario, xVeterinario1, xCodigo_Animal, xProcedimento, xCodigo_Horarios1, xValor, xPago, xDomic As String
                ' Codigo_Horarios is kept as the real key and spliced bare, with no empty check.
                xCodigo_Horarios = vrotinas.SanitizaCampo(.Item("Codigo_Horarios").ToString)
                xData = vrotinas.SanitizaCampo(.Item("Data").ToString)
                xHorario = vrotinas.SanitizaCampo(.Item("Horario").ToString)
                ' The vet is stored as quoted text rather than as a key, so no Antigo_ column is
                ' involved for it.
                xVeterinario1 = vrotinas.SanitizaCampo(.Item("Veterinario").ToString)
                ' The animal key is tested for an empty string and becomes NULL when the row has
                ' none. Otherwise it goes into Antigo_Codigo_Animal.
                xCodigo_Animal = vrotinas.SanitizaCampo(.Item("Codigo_Animal").ToString)
                xProcedimento = vrotinas.SanitizaCampo(.Item("Procedimento").ToString)
                ' This reads the same Codigo_Horarios column a second time.
                xCodigo_Horarios1 = vrotinas.SanitizaCampo(.Item("Codigo_Horarios").ToString)
                xValor = vrotinas.SanitizaCampo(.Item("Valor").ToString)
                xPago = vrotinas.SanitizaCampo(.Item("Pago").ToString)
                xDomic = vrotinas.SanitizaCampo(.Item("Domic").ToString)
                ' The one Codigo_Horarios value is written to both Codigo_Horarios and
                ' Antigo_Codigo_Horarios. The animal key goes into Antigo_Codigo_Animal, as in
                ' bthorarios.
                strSQLComando = "INSERT INTO clin_horarios (id_assinante,Codigo_Horarios,Data,Horario,Veterinario,Antigo_Codigo_Animal,Antigo_Codigo_Horarios,Procedimento,Valor,Pago,Domic) VALUES (" & id_assinante & "," & xCodigo_Horarios & ",'" & xData & "','" & xHorario & "','" & xVeterinario1 & "'," & If(xCodigo_Animal = "", "NULL", xCodigo_Animal) & "," & xCodigo_Horarios1 & ",'" & xProcedimento & "','" & xValor & "','" & xPago & "','" & xDomic & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
            ' clin_horarios increments before its check, so it flushes every 50 rows, like
            ' animais.
            cont_linhas = cont_linhas + 1
            If cont_linhas = 50 Then
                NovoArquivo2.WriteLine(strSQLComando2)
                strSQLComando2 = ""
                cont_linhas = 0
            End If
        Loop
        ' This reset comes before the final write and is repeated after it. The counter is not
        ' read in between, so both resets have the same effect.
        cont_linhas = 0
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        ' Bills are sorted by their payment date, DtParaPgto.
        strSQLComando1 = "SELECT * FROM contaspagar WHERE id_assinante = " & id_assinante & " ORDER BY DtParaPgto"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                ' Declared As Object, this holds whatever SanitizaCampo returns. The & operator
                ' turns it into text when the INSERT is built.
                Dim xCodigo_ContasPagar As Object
                Dim xDtParaPgto, xValorCompra, xRelCompra, xValorDespesas, xRelDespesas, xPagoCompra, xPagoDespesas, xReferente As String
                xCodigo_ContasPagar = vrotinas.SanitizaCampo(.Item("Codigo_ContasPagar").ToString)
                xDtParaPgto = vrotinas.SanitizaCampo(.Item("DtParaPgto").ToString)
                xValorCompra = vrotinas.SanitizaCampo(.Item("ValorCompra").ToString)
                xRelCompra = vrotinas.SanitizaCampo(.Item("RelCompra").ToString)
                xValorDespesas = vrotinas.SanitizaCampo(.Item("ValorDespesas").ToString)
                xRelDespesas = vrotinas.SanitizaCampo(.Item("RelDespesas").ToString)
                xPagoCompra = vrotinas.SanitizaCampo(.Item("PagoCompra").ToString)
                xPagoDespesas = vrotinas.SanitizaCampo(.Item("PagoDespesas").ToString)
                xReferente = vrotinas.SanitizaCampo(.Item("Referente").ToString)
                ' The three string pieces depend on their trailing spaces. The space after
                ' contaspagar and the one after the column list's closing parenthesis keep the
                ' words apart, so the result reads INSERT INTO contaspagar (...) VALUES (...).
                strSQLComando = "INSERT INTO contaspagar " &
                    "(Codigo_ContasPagar,id_assinante,DtParaPgto,ValorCompra,RelCompra,ValorDespesas,RelDespesas,PagoCompra,PagoDespesas,Referente) " &
                    "VALUES (" & xCodigo_ContasPagar & "," & id_assinante & ",'" & xDtParaPgto & "','" & xValorCompra & "','" & xRelCompra & "','" & xValorDespesas & "','" & xRelDespesas & "','" & xPagoCompra & "','" & xPagoDespesas & "','" & xReferente & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        strSQLComando1 = "SELECT * FROM convenios WHERE id_assinante = " & id_assinante & " ORDER BY Convenio"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                ' Codigo_Convenio is the only value spliced bare. Convenio and Beneficio go inside
                ' quotes.
                Dim xCodigo_Convenio, xConvenio, xBeneficio As String
                xCodigo_Convenio = vrotinas.SanitizaCampo(.Item("Codigo_Convenio").ToString)
                xConvenio = vrotinas.SanitizaCampo(.Item("Convenio").ToString)
                xBeneficio = vrotinas.SanitizaCampo(.Item("Beneficio").ToString)
                strSQLComando = "INSERT INTO convenios (Codigo_Convenio,id_assinante,Convenio,Beneficio) VALUES (" & xCodigo_Convenio & "," & id_assinante & ",'" & xConvenio & "','" & xBeneficio & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        strSQLComando1 = "SELECT * FROM estudos WHERE id_assinante = " & id_assinante & " ORDER BY Especialidade,Titulo"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Estudo, xEspecialidade, xTitulo, xEstudo As String
                xCodigo_Estudo = vrotinas.SanitizaCampo(.Item("Codigo_Estudo").ToString)
                xEspecialidade = vrotinas.SanitizaCampo(.Item("Especialidade").ToString)
                xTitulo = vrotinas.SanitizaCampo(.Item("Titulo").ToString)
                xEstudo = vrotinas.SanitizaCampo(.Item("Estudo").ToString)
                strSQLComando = "INSERT INTO estudos (Codigo_Estudo,id_assinante,Especialidade,Titulo,Estudo) VALUES (" & xCodigo_Estudo & "," & id_assinante & ",'" & xEspecialidade & "','" & xTitulo & "','" & xEstudo & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        ' Lab exams are ordered by Especie, Tipo and Nome, so entries for the same species and
        ' type sit together in the file.
        strSQLComando1 = "SELECT * FROM ex_laboratorio WHERE id_assinante = " & id_assinante & " ORDER BY Especie,Tipo,Nome"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                ' Minimo and Maximo go into quoted slots like the text columns, not as bare
                ' numbers.
                Dim xCodigo_exame, xEspecie, xTipo, xNome, xMinimo, xMaximo As String
                xCodigo_exame = vrotinas.SanitizaCampo(.Item("Codigo_exame").ToString)
                xEspecie = vrotinas.SanitizaCampo(.Item("Especie").ToString)
                xTipo = vrotinas.SanitizaCampo(.Item("Tipo").ToString)
                xNome = vrotinas.SanitizaCampo(.Item("Nome").ToString)
                xMinimo = vrotinas.SanitizaCampo(.Item("Minimo").ToString)
                xMaximo = vrotinas.SanitizaCampo(.Item("Maximo").ToString)
                strSQLComando = "INSERT INTO ex_laboratorio (Codigo_exame,id_assinante,Especie,Tipo,Nome,Minimo,Maximo) VALUES (" & xCodigo_exame & "," & id_assinante & ",'" & xEspecie & "','" & xTipo & "','" & xNome & "','" & xMinimo & "','" & xMaximo & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        strSQLComando1 = "SELECT * FROM fornecedores WHERE id_assinante = " & id_assinante & " ORDER BY Fornecedor"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Fornecedor, xFornecedor, xEndereco, xBairro, xCEP, xCidade, xTelefone, xEmail, xObservacoes As String

                ' A supplier with key 8 is written with Antigo_Codigo_Fornecedor 8, the number the
                ' petshop rows for that supplier carry in the same column.
                xCodigo_Fornecedor = vrotinas.SanitizaCampo(.Item("Codigo_Fornecedor").ToString)
                xFornecedor = vrotinas.SanitizaCampo(.Item("Fornecedor").ToString)
                xEndereco = vrotinas.SanitizaCampo(.Item("Endereco").ToString)
                xBairro = vrotinas.SanitizaCampo(.Item("Bairro").ToString)
                xCEP = vrotinas.SanitizaCampo(.Item("CEP").ToString)
                xCidade = vrotinas.SanitizaCampo(.Item("Cidade").ToString)
                xTelefone = vrotinas.SanitizaCampo(.Item("Telefone").ToString)
                xEmail = vrotinas.SanitizaCampo(.Item("Email").ToString)
                xObservacoes = vrotinas.SanitizaCampo(.Item("Observacoes").ToString)

                ' This Antigo_Codigo_Fornecedor value is what petshop rows refer to.
                strSQLComando = "INSERT INTO fornecedores (Antigo_Codigo_Fornecedor,id_assinante,Fornecedor,Endereco,Bairro,CEP,Cidade,Telefone,Email,Observacoes) VALUES (" & xCodigo_Fornecedor & "," & id_assinante & ",'" & xFornecedor & "','" & xEndereco & "','" & xBairro & "','" & xCEP & "','" & xCidade & "','" & xTelefone & "','" & xEmail & "','" & xObservacoes & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        ' Fees are sorted by Categoria, then Procedimento.
        strSQLComando1 = "SELECT * FROM honorarios WHERE id_assinante = " & id_assinante & " ORDER BY Categoria, Procedimento"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo, xCategoria, xProcedimento, xValor As String

                ' The column is read by its accented name Código. A different spelling here or in
                ' the INSERT below would not match the table.
                xCodigo = vrotinas.SanitizaCampo(.Item("Código").ToString)
                ' Categoria 2 is written as ,2, and an empty Categoria as ,NULL, through the empty
                ' test in the INSERT. Any other text in this column is also spliced without
                ' quotes.
                xCategoria = vrotinas.SanitizaCampo(.Item("Categoria").ToString)
                xProcedimento = vrotinas.SanitizaCampo(.Item("Procedimento").ToString)
                xValor = vrotinas.SanitizaCampo(.Item("Valor").ToString)

                ' Categoria is spliced without quotes, in the same way as the key columns.
                strSQLComando = "INSERT INTO honorarios (Código,id_assinante,Categoria,Procedimento,Valor) VALUES (" & xCodigo & "," & id_assinante & "," & If(xCategoria = "", "NULL", xCategoria) & ",'" & xProcedimento & "','" & xValor & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        strSQLComando1 = "SELECT * FROM impressos WHERE id_assinante = " & id_assinante & " ORDER BY nome"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xid_impresso, xNome1, xrtf As String

                ' id_impresso is kept as the real key and spliced bare.
                xid_impresso = vrotinas.SanitizaCampo(.Item("id_impresso").ToString)
                xNome1 = vrotinas.SanitizaCampo(.Item("nome").ToString)
                ' The whole rtf body becomes one quoted value inside a single INSERT.
                xrtf = vrotinas.SanitizaCampo(.Item("rtf").ToString)

                strSQLComando = "INSERT INTO impressos (id_impresso,id_assinante,nome,rtf) VALUES (" & xid_impresso & "," & id_assinante & ",'" & xNome1 & "','" & xrtf & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        strSQLComando1 = "SELECT * FROM linksinternet WHERE id_assinante = " & id_assinante & " ORDER BY Titulo"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Link, xTitulo1, xLink As String
                xCodigo_Link = vrotinas.SanitizaCampo(.Item("Codigo_Link").ToString)
                xTitulo1 = vrotinas.SanitizaCampo(.Item("Titulo").ToString)
                xLink = vrotinas.SanitizaCampo(.Item("Link").ToString)
                strSQLComando = "INSERT INTO linksinternet (Codigo_Link,id_assinante,Titulo,Link) VALUES (" & xCodigo_Link & "," & id_assinante & ",'" & xTitulo1 & "','" & xLink & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        ' Cash entries are sorted by Data, then Cliente.
        strSQLComando1 = "SELECT * FROM livrocaixa WHERE id_assinante = " & id_assinante & " ORDER BY Data,Cliente"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Referente, xCodigo_Proprietario, xData, xCliente, xCidade, xReferente, xVeterinario, xEntrada, xSaida, xHaver, xFormaDePgto As String
                xCodigo_Referente = vrotinas.SanitizaCampo(.Item("Codigo_Referente").ToString)
                ' An empty owner gives NULL in Antigo_Codigo_Proprietario rather than an empty
                ' slot between two commas. A client 12 gives 12, matching that client's clientes
                ' row.
                xCodigo_Proprietario = vrotinas.SanitizaCampo(.Item("Codigo_Proprietario").ToString)
                xData = vrotinas.SanitizaCampo(.Item("Data").ToString)
                xCliente = vrotinas.SanitizaCampo(.Item("Cliente").ToString)
                xCidade = vrotinas.SanitizaCampo(.Item("Cidade").ToString)
                xReferente = vrotinas.SanitizaCampo(.Item("Referente").ToString)
                xVeterinario = vrotinas.SanitizaCampo(.Item("Veterinario").ToString)
                xEntrada = vrotinas.SanitizaCampo(.Item("Entrada").ToString)
                xSaida = vrotinas.SanitizaCampo(.Item("Saida").ToString)
                xHaver = vrotinas.SanitizaCampo(.Item("Haver").ToString)
                xFormaDePgto = vrotinas.SanitizaCampo(.Item("FormaDePgto").ToString)
                ' The client link is written to Antigo_Codigo_Proprietario, matching the clientes
                ' section. The Cliente and Cidade text columns are copied alongside it.
                strSQLComando = "INSERT INTO livrocaixa " &
                "(Codigo_Referente,id_assinante,Antigo_Codigo_Proprietario, Data,Cliente,Cidade,Referente,Veterinario,Entrada,Saida,Haver,FormaDePgto) " &
                "VALUES (" & xCodigo_Referente & "," & id_assinante & "," & If(xCodigo_Proprietario = "", "NULL", xCodigo_Proprietario) & ",'" & xData & "','" & xCliente & "','" &
                    xCidade & "','" & xReferente & "','" & xVeterinario & "','" & xEntrada & "','" & xSaida & "','" & xHaver & "','" & xFormaDePgto & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
            ' livrocaixa counts rows and flushes every 50, like animais and clientes.
            cont_linhas = cont_linhas + 1
            If cont_linhas = 50 Then
                NovoArquivo2.WriteLine(strSQLComando2)
                strSQLComando2 = ""
                cont_linhas = 0
            End If
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        ' Medicines are sorted by ESPFARM, then NOME.
        strSQLComando1 = "SELECT * FROM medicamentos WHERE id_assinante = " & id_assinante & " ORDER BY ESPFARM, NOME"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Medicamento, xESPFARM, xNOME, xPRINCATIVO, xDOSEVALOR, xDOSEEM, xAPRESENTAC, xUNIDADE_CONTEM, xUNIDADE_EM, xADMINISTRAR_CADA, xMEDIDA_TEMPO, xPERIODO, xDOSEPRINC, xDOSEAPRES, xUSO, xINDICACAO, xOBSERVACAO, xLABORATORI, xLINHA As String
                ' Codigo_Medicamento is spliced bare. Every other column of this table goes inside
                ' quotes.
                xCodigo_Medicamento = vrotinas.SanitizaCampo(.Item("Codigo_Medicamento").ToString)
                xESPFARM = vrotinas.SanitizaCampo(.Item("ESPFARM").ToString)
                xNOME = vrotinas.SanitizaCampo(.Item("NOME").ToString)
                xPRINCATIVO = vrotinas.SanitizaCampo(.Item("PRINCATIVO").ToString)
                xDOSEVALOR = vrotinas.SanitizaCampo(.Item("DOSEVALOR").ToString)
                xDOSEEM = vrotinas.SanitizaCampo(.Item("DOSEEM").ToString)
                xAPRESENTAC = vrotinas.SanitizaCampo(.Item("APRESENTAC").ToString)
                xUNIDADE_CONTEM = vrotinas.SanitizaCampo(.Item("UNIDADE_CONTEM").ToString)
                xUNIDADE_EM = vrotinas.SanitizaCampo(.Item("UNIDADE_EM").ToString)
                xADMINISTRAR_CADA = vrotinas.SanitizaCampo(.Item("ADMINISTRAR_CADA").ToString)
                xMEDIDA_TEMPO = vrotinas.SanitizaCampo(.Item("MEDIDA_TEMPO").ToString)
                xPERIODO = vrotinas.SanitizaCampo(.Item("PERIODO").ToString)
                xDOSEPRINC = vrotinas.SanitizaCampo(.Item("DOSEPRINC").ToString)
                xDOSEAPRES = vrotinas.SanitizaCampo(.Item("DOSEAPRES").ToString)
                xUSO = vrotinas.SanitizaCampo(.Item("USO").ToString)
                xINDICACAO = vrotinas.SanitizaCampo(.Item("INDICACAO").ToString)
                xOBSERVACAO = vrotinas.SanitizaCampo(.Item("OBSERVACAO").ToString)
                xLABORATORI = vrotinas.SanitizaCampo(.Item("LABORATORI").ToString)
                xLINHA = vrotinas.SanitizaCampo(.Item("LINHA").ToString)
                strSQLComando = "INSERT INTO medicamentos (Codigo_Medicamento,id_assinante,ESPFARM,NOME,PRINCATIVO,DOSEVALOR,DOSEEM,APRESENTAC,UNIDADE_CONTEM,UNIDADE_EM,ADMINISTRAR_CADA,MEDIDA_TEMPO,PERIODO,DOSEPRINC,DOSEAPRES,USO,INDICACAO,OBSERVACAO,LABORATORI,LINHA) VALUES (" & xCodigo_Medicamento & "," & id_assinante & ",'" & xESPFARM & "','" & xNOME & "','" & xPRINCATIVO & "','" & xDOSEVALOR & "','" & xDOSEEM & "','" & xAPRESENTAC & "','" & xUNIDADE_CONTEM & "','" & xUNIDADE_EM & "','" & xADMINISTRAR_CADA & "','" & xMEDIDA_TEMPO & "','" & xPERIODO & "','" & xDOSEPRINC & "','" & xDOSEAPRES & "','" & xUSO & "','" & xINDICACAO & "','" & xOBSERVACAO & "','" & xLABORATORI & "','" & xLINHA & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        strSQLComando1 = "SELECT * FROM petshop WHERE id_assinante = " & id_assinante & " ORDER BY Produto"
        vconexoes.AtivaRdrRegistro(strSQLComando1)

        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Fornecedor1, xCodigo_Item, _
                    xProduto_petshop, xCodigoDeBarra, xData, xPreco_Compra, xPreco_Venda, _
                    xEstoque, xLucro, xCalculo2, xFornecedor2 As String
                ' The supplier key is read first, but the INSERT lists Codigo_Item first. Names
                ' and values are paired by position in the INSERT, not by the order they are read
                ' here.
                xCodigo_Fornecedor1 = vrotinas.SanitizaCampo(.Item("Codigo_Fornecedor").ToString)
                xCodigo_Item = vrotinas.SanitizaCampo(.Item("Codigo_Item").ToString)
                xProduto_petshop = vrotinas.SanitizaCampo(.Item("Produto").ToString)
                xCodigoDeBarra = vrotinas.SanitizaCampo(.Item("CodigoDeBarra").ToString)
                xData = vrotinas.SanitizaCampo(.Item("Data").ToString)
                xPreco_Compra = vrotinas.SanitizaCampo(.Item("Preco_Compra").ToString)
                xPreco_Venda = vrotinas.SanitizaCampo(.Item("Preco_Venda").ToString)
                xEstoque = vrotinas.SanitizaCampo(.Item("Estoque").ToString)
                xLucro = vrotinas.SanitizaCampo(.Item("Lucro").ToString)
                xCalculo2 = vrotinas.SanitizaCampo(.Item("Calculo").ToString)
                ' xFornecedor2 takes the Fornecedor text column, which is separate from the
                ' supplier key read above.
                xFornecedor2 = vrotinas.SanitizaCampo(.Item("Fornecedor").ToString)
                ' The supplier key goes into Antigo_Codigo_Fornecedor, the column the fornecedores
                ' section fills with its own key. The Fornecedor text is kept as well.
                strSQLComando = "INSERT INTO petshop " &
                    "(Codigo_Item,id_assinante,Antigo_Codigo_Fornecedor,Produto,CodigoDeBarra,Data,Preco_Compra,Preco_Venda,Estoque,Lucro,Calculo,Fornecedor) " &
                    "VALUES (" & xCodigo_Item & "," & id_assinante & "," & If(xCodigo_Fornecedor1 = "", "NULL", xCodigo_Fornecedor1) & ",'" & xProduto_petshop & "','" & xCodigoDeBarra & "','" & xData & "','" & xPreco_Compra & "','" &
                    xPreco_Venda & "','" & xEstoque & "','" & xLucro & "','" & xCalculo2 & "','" & xFornecedor2 & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
            ' petshop counts rows and flushes every 50.
            cont_linhas = cont_linhas + 1
            If cont_linhas = 50 Then
                NovoArquivo2.WriteLine(strSQLComando2)
                strSQLComando2 = ""
                cont_linhas = 0
            End If
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        ' racas is the one table read without an id_assinante filter, so every subscriber's breed
        ' rows are exported. Its INSERT has no id_assinante column either.
        strSQLComando1 = "SELECT * FROM racas ORDER BY Especie,Raca"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Raca, xEspecie, xRaca1 As String
                ' Each breed key is spliced bare with no empty check. On the btprecos side, by
                ' contrast, an empty breed becomes NULL.
                xCodigo_Raca = vrotinas.SanitizaCampo(.Item("Codigo_Raca").ToString)
                xEspecie = vrotinas.SanitizaCampo(.Item("Especie").ToString)
                xRaca1 = vrotinas.SanitizaCampo(.Item("Raca").ToString)
                ' Codigo_Raca is written as the real key, not into an Antigo_ column. btprecos
                ' rows carry the same Codigo_Raca values, so the two sections stay linked by the
                ' original numbers.
                strSQLComando = "INSERT INTO racas (Codigo_Raca,Especie,Raca) VALUES (" & xCodigo_Raca & ",'" & xEspecie & "','" & xRaca1 & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        strSQLComando1 = "SELECT * FROM receitas WHERE id_assinante = " & id_assinante & " ORDER BY nome"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Receita, xNome, xReceita As String
                xCodigo_Receita = vrotinas.SanitizaCampo(.Item("Codigo_Receita").ToString)
                xNome = vrotinas.SanitizaCampo(.Item("Nome").ToString)
                xReceita = vrotinas.SanitizaCampo(.Item("Receita").ToString)
                strSQLComando = "INSERT INTO receitas (Codigo_Receita,id_assinante,Nome,receita) VALUES (" & xCodigo_Receita & "," & id_assinante & ",'" & xNome & "','" & xReceita & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        strSQLComando1 = "SELECT * FROM tosadores WHERE id_assinante = " & id_assinante & " ORDER BY tosador"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xtosador As String
                ' This overwrites the shared variable last set by bthorarios. The tosadores INSERT
                ' uses the value from this row.
                xCodigo_Tosador1 = vrotinas.SanitizaCampo(.Item("Codigo_Tosador").ToString)
                xtosador = vrotinas.SanitizaCampo(.Item("Tosador").ToString)
                ' This is the Antigo_Codigo_Tosador value that bthorarios rows refer to.
                strSQLComando = "INSERT INTO tosadores (Antigo_Codigo_Tosador,id_assinante,tosador) VALUES (" & xCodigo_Tosador1 & "," & id_assinante & ",'" & xtosador & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        strSQLComando1 = "SELECT * FROM usuarios WHERE id_assinante = " & id_assinante & " ORDER BY Usuario"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCod_Usuario, xUsuario, xNivelAcesso, xProfissao, xSenha As String
                ' Cod_Usuario is kept as the real key and spliced bare.
                xCod_Usuario = vrotinas.SanitizaCampo(.Item("Cod_Usuario").ToString)
                xUsuario = vrotinas.SanitizaCampo(.Item("Usuario").ToString)
                xNivelAcesso = vrotinas.SanitizaCampo(.Item("NivelAcesso").ToString)
                xProfissao = vrotinas.SanitizaCampo(.Item("Profissao").ToString)
                ' The Senha column is copied into the script, so the backup file holds whatever
                ' that column stores.
                xSenha = vrotinas.SanitizaCampo(.Item("Senha").ToString)
                strSQLComando = "INSERT INTO usuarios (Cod_Usuario,id_assinante,Usuario,NivelAcesso,Profissao,Senha) VALUES (" & xCod_Usuario & "," & id_assinante & ",'" & xUsuario & "','" & xNivelAcesso & "','" & xProfissao & "','" & xSenha & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        strSQLComando1 = "SELECT * FROM vacinas WHERE id_assinante = " & id_assinante & " ORDER BY Vacina"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Vacina, xVacina As String
                xCodigo_Vacina = vrotinas.SanitizaCampo(.Item("Codigo_Vacina").ToString)
                xVacina = vrotinas.SanitizaCampo(.Item("Vacina").ToString)
                strSQLComando = "INSERT INTO vacinas (Codigo_Vacina,id_assinante,Vacina) VALUES (" & xCodigo_Vacina & "," & id_assinante & ",'" & xVacina & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        strSQLComando2 = ""
        ' vendedores is the last section. After it, the buffer is empty and the counter is zero.
        strSQLComando1 = "SELECT * FROM vendedores WHERE id_assinante = " & id_assinante & " ORDER BY vendedor"
        vconexoes.AtivaRdrRegistro(strSQLComando1)
        Do While vconexoes.rdrRegistro.Read()
            With vconexoes.rdrRegistro
                Dim xCodigo_Vendedor, xVendedor As String
                xCodigo_Vendedor = vrotinas.SanitizaCampo(.Item("Codigo_Vendedor").ToString)
                xVendedor = vrotinas.SanitizaCampo(.Item("Vendedor").ToString)
                strSQLComando = "INSERT INTO vendedores (Codigo_Vendedor,id_assinante,Vendedor) VALUES (" & xCodigo_Vendedor & "," & id_assinante & ",'" & xVendedor & "')"
                strSQLComando2 = strSQLComando2 & strSQLComando & ";" & vbNewLine
            End With
        Loop
        vconexoes.rdrRegistro.Dispose()
        NovoArquivo2.WriteLine(strSQLComando2)
        cont_linhas = 0
        ' Clearing the buffer after the last section is what leaves it empty for the Write that
        ' follows Fechar.
        strSQLComando2 = ""
        ' At this point strSQLComando2 is empty, so the Write below adds nothing to the file.
        vconexoes.Fechar()
        NovoArquivo2.Write(strSQLComando2)
        ' Close flushes whatever the writer still buffers and releases backup.sql. The final
        ' message comes after it, so the file is complete on disk when the user sees the path.
        NovoArquivo2.Close()

        ' The path shown ends with the separator added earlier.
        MsgBox("Foi criado um script do banco de dados em " & diretorio, MsgBoxStyle.OkOnly, "Backup.sql")
    End Sub
End Class
