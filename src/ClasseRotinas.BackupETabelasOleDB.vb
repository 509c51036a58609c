' Gathers maintenance routines around the database wrapper ClasseBancoDados: each routine creates
' its own wrapper, opens it with Abrir, runs SQL through AtivaRdrRegistro, RetornaTable or
' ExecutaSQL, and closes it with Fechar. Backup_Plus reads the schema catalogue and writes
' per-table INSERT scripts that hold only the current subscriber's rows. Backup sends a fixed list
' of tables through a DataGridView into DataGridParaExcel. CriarTabelasOleDB builds the table set
' from embedded CREATE statements, and ExisteTabela checks for a table by querying it. The rest
' are standalone helpers: an NTP clock query with its byte-swap helper, space and digit clean-up
' for strings, and filling a ComboBox from a two-column query.
Partial Public Class ClasseRotinas

    ''' <summary>
    ''' Writes one .sql file per exported table into a dated folder under ARQUIVOS\BACKUP, with one
    ''' INSERT per row whose id_assinante equals Id_do_Assinante. Table names come from
    ''' information_schema for DataBaseAtiva, and each table's column names and types come from the
    ''' same catalogue. A table is exported only if it has an id_assinante column and its name does
    ''' not contain "assinante". Subscriber kinds 0 and 2 return before any prompt.
    ''' </summary>
    Sub Backup_Plus()
        '
        'Gerar scripts em UTF-8 (sem BOM) - com dados só do banco deste assinante
        '
        Dim Sql As String
        Dim SqlVlr As String = ""
        Dim DestinoBkp As String

        ' Localhost quando Debogando, ralsanex_com_br_3 na nuvem
        Const DataBaseAtiva As String = "ralsanex_com_br_3"


        '0=Profissional, 1=Desktop, 2=Day Use 3=Profissional Plus
        If Id_do_Assinante = 0 Or Id_do_Assinante = 2 Then
            Exit Sub
        End If

        ' This second ClasseRotinas instance is used only for DataInvertida, which supplies the
        ' date part of the folder name.
        Dim Cr As New ClasseRotinas
        If MsgBox("Criar Script do banco de dados?", vbYesNo, "Backup Geral") = vbNo Then
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        ' The folder sits beside the executable and is named from today's date, so each day gets
        ' one folder and a second run on the same day lands in it again.
        DestinoBkp = My.Application.Info.DirectoryPath & "\ARQUIVOS\BACKUP\" & Cr.DataInvertida(Today.ToShortDateString, False)
        ' An existing folder needs confirmation because the script files below are opened in
        ' append mode, so a second run would add a second copy of every INSERT to that day's
        ' files.
        If Not System.IO.Directory.Exists(DestinoBkp) Then
            MkDir(DestinoBkp)
        Else
            ' Pasta já existe, perguntar se continua
            If MsgBox("Já existe pasta de backup para a data de hoje. Continuar?", vbYesNo, "Backup Geral") = vbNo Then
                MsgBox("Operação cancelada")
                Exit Sub
            End If
        End If

        ' The trailing backslash lets the file names be concatenated directly onto the folder.
        DestinoBkp = DestinoBkp & "\"

        ' Obtém a lista de nomes de todas as tabelas do banco
        Dim Tabela As String = ""
        Dim Sql_Bd As String = ""

        Dim CB As New ClasseBancoDados

        Sql = ""
        ' DISTINCT over the columns catalogue gives each table of DataBaseAtiva once, in name
        ' order; the schema name is the fixed constant and is not read from the connection.
        Sql = "Select distinct table_name FROM information_schema.columns WHERE TABLE_SCHEMA = '" & DataBaseAtiva & "' ORDER BY table_name;"
        If CB.Abrir Then
            CB.AtivaRdrRegistro(Sql)

            ' The first row seeds the list and later rows append ",name", so tables a, b and c
            ' give "a,b,c", which the Split below turns back into an array.
            CB.rdrRegistro.Read()
            Tabela = CB.rdrRegistro(0)

            While CB.rdrRegistro.Read()
                Tabela += "," & CB.rdrRegistro(0)
            End While
            CB.Fechar()
        Else
            MsgBox("Erro ao abrir banco de dados Ralsanex")
        End If

        Dim TabelaSplit() As String = Split(Tabela, ",")
        Dim SplitColunas() As String
        Dim SplitTipos() As String

        Dim Colunas As String = ""
        Dim Tipos As String = ""
        Dim ValoresCampos As String = ""

        ' Decides per table whether its rows can be filtered by subscriber; it is set after each
        ' column query.
        Dim TemIdAssinante As Boolean = False

        '
        'Passa por todas as tabelas
        For Ti As Integer = 0 To TabelaSplit.Length - 1

            ' Provisório - Colunas e tipos
            If Not TabelaSplit(Ti) Like "*assinante*" Then

                ' Columns come back in column_name order, and that same order is reused both for
                ' the SELECT list and the INSERT column list, which keeps every value next to its
                ' own column name.
                Sql = "Select column_name AS coluna, data_type  FROM information_schema.columns WHERE table_name = '" & TabelaSplit(Ti) & "' ORDER BY column_name;"

                ' Obtém a lista de colunas de cada tabela do banco
                Dim Coluna As String = ""
                Dim Tipo As String = ""

                If CB.Abrir Then
                    CB.AtivaRdrRegistro(Sql)

                    ' Coluna and Tipo are seeded and extended in step, so the nth type always
                    ' belongs to the nth column.
                    CB.rdrRegistro.Read()
                    Coluna = CB.rdrRegistro(0)
                    Tipo = CB.rdrRegistro(1)

                    While CB.rdrRegistro.Read()
                        Coluna += "," & CB.rdrRegistro(0)
                        Tipo += "," & CB.rdrRegistro(1)
                    End While

                    ' Descobrindo se tem coluna id_assinante
                    If InStr(Coluna, "id_assinante") > 0 Then
                        ' InStr searches the joined list, so any column whose name contains
                        ' id_assinante sets the flag.
                        TemIdAssinante = True
                    Else
                        TemIdAssinante = False
                    End If

                    CB.Fechar()
                Else
                    MsgBox("Erro ao abrir a pasta " & TabelaSplit(Ti))
                End If
                SplitColunas = Split(Coluna, ",")
                ' SplitTipos is used only for its length, which equals the column count and bounds
                ' the per-row value loop; the types do not change how values are written.
                SplitTipos = Split(Tipo, ",")


                If TemIdAssinante Then
                    ' The file name is year_month_day_table.sql with month and day not
                    ' zero-padded; True opens it for append and creates it if absent, and Using
                    ' closes it even if reading the table fails.
                    Using comando As System.IO.StreamWriter = New System.IO.StreamWriter(DestinoBkp &
                                                                    Today.Year.ToString &
                                                                    "_" & Today.Month.ToString &
                                                                    "_" & Today.Day.ToString &
                                                                    "_" & TabelaSplit(Ti) & ".sql", True)


                    ' Obtém os dados de cada tabela do banco
                    Sql_Bd = "SELECT " & Coluna & " FROM " & TabelaSplit(Ti) & " WHERE id_assinante = " & Id_do_Assinante & " ORDER BY id_assinante"

                    ' The SELECT names the columns in Coluna's order, so reader index C matches
                    ' the INSERT column list; only rows of Id_do_Assinante are read.
                    If CB.Abrir Then

                        CB.AtivaRdrRegistro(Sql_Bd)

                        While CB.rdrRegistro.Read

                            ' Every value, numbers included, is written as a quoted string.
                            ' Apostrophes become backticks so they cannot end the quote, and an
                            ' empty field, including a NULL whose ToString is empty, becomes ''.
                            If CB.rdrRegistro(0).ToString.Length > 0 Then
                                SqlVlr = Replace(CB.rdrRegistro(0).ToString, "'", "`")
                            Else
                                SqlVlr = ""
                            End If

                            ' Column 0 opens the VALUES list without a comma and the loop adds
                            ' ",'value'" for columns 1 to n-1; columns a,b,c with a row 1, x, NULL
                            ' give INSERT INTO t(a,b,c) VALUES ('1','x','');
                            Sql = "INSERT INTO " & TabelaSplit(Ti) & "(" & Coluna & ") VALUES ('" & SqlVlr & "'"
                            For C As Integer = 1 To SplitTipos.Length - 1
                                If CB.rdrRegistro(C).ToString.Length > 0 Then
                                    SqlVlr = Replace(CB.rdrRegistro(C).ToString, "'", "`")
                                Else
                                    SqlVlr = ""
                                End If
                                Sql = Sql & ",'" & SqlVlr & "'"
                            Next C
                            Sql = Sql & ");"
                            ' Each row becomes exactly one line of the script.
                            comando.WriteLine(Sql)
                        End While
                        CB.Fechar()
                    Else
                        MsgBox("Erro ao abrir a pasta " & TabelaSplit(Ti))
                    End If
                    End Using
                End If
            End If
        Next Ti
        Cursor.Current = Cursors.Default
        MsgBox("Criados arquivos de backup em " & DestinoBkp)

    End Sub

    ''' <summary>
    ''' Exports each listed table's subscriber rows to Excel, one table at a time, by binding the
    ''' query result to xDataGrid and handing the grid to DataGridParaExcel. Each table is offered
    ''' with Yes/No/Cancel: Yes exports it, No skips to the next table, and Cancel stops with the
    ''' remaining tables never offered. Every export replaces the grid's DataSource, so the grid
    ''' ends up showing the last exported table.
    ''' </summary>
    Public Sub Backup(ByVal xDataGrid As DataGridView)
        '
        'OBS - Precisa retirar a coluna com a chave primaria id no Excel
        '

        'nomedatabela.xlsx(2007) ou nomedatabela.xls(97-2003)
        'nome excel + nome tabela - NomeTabela
        'nome tabela e criar, se existir, perguntar se "Quer substituir?"

        Dim Tabelas() As String = {"agendadecompromissos", "agendatelefonica", "animais", "bthorarios", "btlembretes", "btprecos", "btprocedimentos", "clientes", "clin_horarios", "contasreceber", "contaspagar", "convenios", "estudos", "ex_laboratorio", "fornecedores", "honorarios", "linksinternet", "livrocaixa", "medicamentos", "petshop", "tosadores", "usuarios", "vacinas", "vendedores"}

        ' One wrapper serves every RetornaTable call in the loop.
        Dim CB As New ClasseBancoDados

        Dim opcao

        '
        'Exportar os datagrids para o Excel
        'Passa pelas tabelas
        For T As Integer = 0 To Tabelas.Count - 1

            opcao = MsgBox($"Fazer Cópia de Segurança da tabela de {Tabelas(T)}?", MsgBoxStyle.YesNoCancel, "Backup")
            Select Case opcao
                Case MsgBoxResult.Cancel
                    Exit Sub
                Case MsgBoxResult.Yes
                    '
                    Dim Sql = "Select * FROM " & Tabelas(T) & " WHERE id_assinante = " & Id_do_Assinante
                    ' The grid is bound before DataGridParaExcel runs, since the grid is the only
                    ' thing passed to it.
                    xDataGrid.DataSource = CB.RetornaTable(Sql)
                    DataGridParaExcel(xDataGrid)
            End Select

        Next T


        ' Any exception from the final Fechar is swallowed, so closing never ends the routine with
        ' an error.
        Try
            CB.Fechar()
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Reports a table as present when a SELECT * on it can be opened and read without an
    ''' exception, and returns False if opening, querying or reading fails. An existing but empty
    ''' table still returns True, because Read returning no row does not throw. Fechar sits in
    ''' Finally, so a close is attempted on both paths.
    ''' </summary>
    Public Function ExisteTabela(ByVal tabela As String)
        Dim Retorno As Boolean = True
        Dim c As New ClasseBancoDados

        Try
            c.Abrir()
            Dim Sql = "Select * FROM " & tabela
            c.AtivaRdrRegistro(Sql)
            c.rdrRegistro.Read()


        Catch ex As Exception
            Retorno = False
        Finally
            c.Fechar()
        End Try
        Return Retorno
    End Function


    ''' <summary>
    ''' Asks the NTP server for the time over UDP port 123 and returns it in the local time zone.
    ''' Any failure, such as name resolution, connect, a reply not arriving within 3 seconds or
    ''' parsing, is caught and returns Nothing, which for a DateTime is DateTime.MinValue.
    ''' </summary>
    Public Function GetNetworkTime() As DateTime

        Try
            'Servidor de hora
            Dim ntpServer As String = "a.ntp.br"

            ' NTP message size - 16 bytes of the digest (RFC 2030)
            Dim ntpData = New Byte(47) {}

            'Setting the Leap Indicator, Version Number and Mode values
            ntpData(0) = &H1B

            'Resolve server address
            Dim addresses As System.Net.IPAddress()
            ' The socket below is IPv4 and only the first resolved address is used; a resolution
            ' error falls through to the Catch.
            addresses = System.Net.Dns.GetHostEntry(ntpServer).AddressList

            'The UDP port number assigned to NTP is 123
            Dim ipEndPoint = New System.Net.IPEndPoint(addresses(0), 123)

            'NTP uses UDP
            Using socket = New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork,
                                                       System.Net.Sockets.SocketType.Dgram,
                                                       System.Net.Sockets.ProtocolType.Udp)

            ' Connect on a UDP socket only fixes the remote end for Send and Receive; no handshake
            ' takes place.
            socket.Connect(ipEndPoint)

            'Stops code hang if NTP is blocked
            socket.ReceiveTimeout = 3000

            ' ReceiveTimeout is set before Receive, so a silent server raises a SocketException
            ' after 3000 ms, which the Catch turns into Nothing. The reply overwrites the same
            ' 48-byte buffer.
            socket.Send(ntpData)
            socket.Receive(ntpData)
            End Using

            'Offset to get to the "Transmit Timestamp" field (time at which the reply 
            'departed the server for the client, in 64-bit timestamp format."
            Const serverReplyTime As Byte = 40

            'Get the seconds and fraction parts
            Dim intPart As ULong = System.BitConverter.ToUInt32(ntpData, serverReplyTime)
            ' Bytes 40-43 are whole seconds since 1900 and bytes 44-47 the binary fraction, both
            ' big-endian; BitConverter reads them in machine byte order, so little-endian machines
            ' need the swap below.
            Dim fractPart As ULong = System.BitConverter.ToUInt32(ntpData, serverReplyTime + 4)

            'Byte swap seconds and fraction parts
            intPart = SwapEndianness(intPart)
            ' The total adds seconds*1000 and fraction*1000/2^32, so a fraction of 0x80000000 adds
            ' 500 ms; Convert.ToInt64 then rounds the Decimal to a whole millisecond.
            fractPart = SwapEndianness(fractPart)

            'Convert fraction part to millsecs
            Dim millisecs = (intPart * CDec(1000)) + ((fractPart * CDec(1000)) / CDec(&H100000000UL))

            'Create UTC date for 1st January 1900
            Dim date1900 = New System.DateTime(1900, 1, 1, 0, 0, 0, System.DateTimeKind.Utc)

            'Add millisecs to 1900 data to give current time in UTC
            Dim networkDateTime As DateTime = date1900.AddMilliseconds(System.Convert.ToInt64(millisecs))

            'Convert UTC to current time zone
            Return networkDateTime.ToLocalTime()
        Catch
            'Connection Problems
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Reverses the four low bytes of x and masks all higher bits away. For example, 0x11223344
    ''' gives 0x44000000 + 0x330000 + 0x2200 + 0x11 = 0x44332211. The sum always fits in 32 bits, so
    ''' ToUInt32 cannot overflow.
    ''' </summary>
    Private Function SwapEndianness(ByVal x As UInt64) As UInt32

        'Reverse byte order of x:
        Return System.Convert.ToUInt32(
                                          ((x And &HFF) << 24) +
                                          ((x And &HFF00) << 8) +
                                          ((x And &HFF0000) >> 8) +
                                          ((x And &HFF000000UL) >> 24)
                                      )

    End Function

    ''' <summary>
    ''' Shrinks runs of spaces to one by replacing double spaces again and again. Each pass roughly
    ''' halves a run, so length+1 passes are always enough: four spaces become two after one pass
    ''' and one after the next. Tabs are left alone, and single leading or trailing spaces stay.
    ''' </summary>
    Public Function LimparEspacos(ByVal str As String) As String

        Dim indice As Integer
        Dim tamstr As Integer
        '
        tamstr = str.Length()
        '
        For indice = 0 To tamstr
            str = Replace(str, "  ", " ")
        Next
        Return str
    End Function

    ''' <summary>
    ''' Keeps, in their original order, the characters that Integer.TryParse accepts on their own,
    ''' which are the digits 0-9: "A1-b2 3" returns "123", and text without digits returns an empty
    ''' string.
    ''' </summary>
    Public Function SoNumero(ByVal S As String) As String
        Dim Ret As String = String.Empty
        Dim Number As Integer
        For Each c As Char In S
            If Integer.TryParse(c, Number) Then Ret &= c
        Next
        Return Ret
    End Function

    ''' <summary>
    ''' Fills combo from a query whose first column is the shown text and whose second is the value;
    ''' any further columns are ignored. The value column is a String only for the control named
    ''' ProcedHonorComboBox and an Int32 for every other control, so for those the second column's
    ''' text must convert to an integer or Rows.Add throws.
    ''' </summary>
    Public Sub CarregaCombo(ByVal combo As ComboBox, ByVal Sql As String)

        ' DisplayMember and ValueMember name the DataTable columns created below, and the table is
        ' bound only after it has been filled.
        combo.DisplayMember = "Text"
        combo.ValueMember = "Value"


        Dim items As New DataTable
        items.Columns.Add("Text", GetType(String))

        If combo.Name = "ProcedHonorComboBox" Then
            items.Columns.Add("Value", GetType(String))
        Else
            items.Columns.Add("Value", GetType(Int32))
        End If


        Dim CB As New ClasseBancoDados

        CB.Abrir()
        CB.AtivaRdrRegistro(Sql)

        While CB.rdrRegistro.Read
            items.Rows.Add(CB.rdrRegistro(0).ToString, CB.rdrRegistro(1).ToString)
        End While

        CB.Fechar()
        combo.DataSource = items


    End Sub

    ''' <summary>
    ''' Runs each embedded MySQL-style CREATE TABLE with IF NOT EXISTS. On a new database this
    ''' builds the whole table set, and on an existing one it leaves current tables and their data
    ''' unchanged. A message box follows every statement, whether it succeeds or fails, and an
    ''' exception in one statement is shown before the loop moves on to the next.
    ''' </summary>
    Public Sub CriarTabelasOleDB()
        '
        ' Rotina usada apenas para acessar direto a Nuvem e reconstituir tabelas certas em imagens novas

        Dim CrBD As New ClasseBancoDados
        CrBD.Abrir()
        '
        Dim Tabela(36) As String

        ' Each table keys on an AUTO_INCREMENT integer primary key, and most of them carry
        ' id_assinante, the column Backup_Plus filters on when exporting.
        Tabela(0) = "CREATE TABLE acessos (Codigo_Acesso  int AUTO_INCREMENT Not NULL PRIMARY KEY," &
        "id_assinante int," &
        "Codigo_Formulario int," &
        "data_hora varchar(30)," &
        "Cod_Usuario int," &
        "acao varchar(1)," &
        "CodigoDoRegistro int)"

        Tabela(1) = "CREATE TABLE agendadecompromissos (Codigo_Compromisso int AUTO_INCREMENT Not NULL PRIMARY KEY," &
              "id_assinante int," &
              "Data varchar(10)," &
              "Compromissos text);"

        Tabela(2) = "CREATE TABLE agendatelefonica (Codigo_Nome  int AUTO_INCREMENT Not NULL PRIMARY KEY," &
              "id_assinante int," &
              "Nome varchar(50)," &
              "Fone varchar(50)," &
              "Endereco varchar(50)," &
              "Bairro varchar(40)," &
              "Cidade varchar(40)," &
              "Estado varchar(2)," &
              "CEP varchar(10)," &
              "Email varchar(60));"

        ' alimentos has no id_assinante column, so Backup_Plus writes no script for it.
        Tabela(3) = "CREATE TABLE alimentos (Cod_Alimento int AUTO_INCREMENT Not NULL PRIMARY KEY," &
              "Alimento varchar(20)," &
              "MatSeca varchar(16)," &
              "ProtBruta varchar(16)," &
              "ProtDigest varchar(16)," &
              "Fibra varchar(16)," &
              "NDT varchar(16)," &
              "Tipo varchar(10)," &
              "LMax varchar(4)," &
              "PMax varchar(4));"

        Tabela(4) = "CREATE TABLE animais (Codigo_Animal int AUTO_INCREMENT Not NULL PRIMARY KEY," &
        "id_assinante int," &
        "Codigo_Proprietario int," &
        "Codigo_Raca int," &
        "NomeCompleto varchar(50)," &
              "NomeAnimal varchar(25)," &
              "Sexo varchar(1)," &
              "NascDia varchar(2)," &
              "NascMes varchar(2)," &
              "NascAno varchar(4)," &
              "Especie varchar(10)," &
              "Raca varchar(25)," &
              "Peso varchar(10)," &
              "Pelagem varchar(25)," &
              "Identificacao varchar(15)," &
              "DataAlteracao varchar(10)," &
              "RelatorioClinico text," &
              "DataRetorno varchar(10)," &
              "RetornoPara varchar(75)," &
              "UltimaVacina1 varchar(50)," &
              "ProximaVacina1 varchar(50)," &
              "DataDaUltimaVacina1 varchar(10)," &
              "DataDaProximaVacina1 varchar(10)," &
              "UltimaVacina2 varchar(50)," &
              "ProximaVacina2 varchar(50)," &
              "DataDaUltimaVacina2 varchar(10)," &
              "DataDaProximaVacina2 varchar(10)," &
              "RelatorioDeVacinas text," &
              "RelatorioBanhoTosa text," &
              "RelatorioHospedagem text," &
              "HospedagemEntrada varchar(10)," &
              "HospedagemSaida varchar(10)," &
              "VacinaAplicadaDomicilio varchar(1)," &
              "Obito varchar(1)," &
              "FotoAnimal varchar(50)," &
              "Inativo varchar(1));"

        ' assinantes is keyed by id_assinante itself; Backup_Plus skips it because its name
        ' contains "assinante".
        Tabela(5) = "CREATE TABLE assinantes (id_assinante int AUTO_INCREMENT Not NULL PRIMARY KEY," &
              "vet1 varchar(50)," &
              "vet2 varchar(50)," &
              "vet3 varchar(50)," &
              "crmv1 varchar(13)," &
              "crmv2 varchar(13)," &
              "crmv3 varchar(13)," &
              "endereco varchar(36)," &
              "bairro varchar(15)," &
              "cidade varchar(18)," &
              "id_cidade int," &
              "estado varchar(2)," &
              "cep varchar(10)," &
              "fone varchar(15)," &
              "clinica varchar(35)," &
              "cpf varchar(14)," &
              "cnpj varchar(14)," &
              "proprietario varchar(50)," &
              "data_assinatura varchar(12)," &
              "email varchar(60)," &
              "observacoes text," &
              "senha varchar(8)," &
              "aviso varchar(60)," &
              "gmail_email varchar(60)," &
              "gmail_senha varchar(15)," &
              "direitos varchar(1)," &
              "data_venc_assinatura varchar(12));"

        Tabela(6) = "CREATE TABLE bthorarios (Codigo_Horarios int AUTO_INCREMENT Not NULL PRIMARY KEY," &
              "id_assinante int," &
              "Data varchar(10)," &
              "Hora varchar(5)," &
              "Codigo_Tosador int," &
              "Promocao varchar(1)," &
              "Codigo_Animal int," &
              "Procedimento varchar(25)," &
              "Codigo_Proprietario VARCHAR(10)," &
              "Credito varchar(15)," &
              "Pago varchar(1)," &
              "Transporte varchar(1)," &
              "Status varchar(1)," &
              "Codigo_Procedimento VARCHAR(10));"

        Tabela(7) = "CREATE TABLE btlembretes (Codigo_Lembrete int AUTO_INCREMENT Not NULL PRIMARY KEY," &
              "id_assinante int," &
              "LEMBRETE text," &
              "Data varchar(10)," &
              "Despesa varchar(15));"

        Tabela(8) = "CREATE TABLE btprecos (Codigo_Precos int AUTO_INCREMENT Not NULL PRIMARY KEY," &
              "id_assinante int," &
              "Codigo_Raca int," &
              "Codigo_Procedimento int," &
              "Valor varchar(15));"

        Tabela(9) = "CREATE TABLE btprocedimentos (Codigo_Procedimento int AUTO_INCREMENT Not NULL PRIMARY KEY," &
        "Antigo_Codigo_Procedimento int," &
        "id_assinante int," &
        "Procedimento varchar(25));"

        Tabela(10) = "CREATE TABLE clientes (Codigo_Proprietario int AUTO_INCREMENT Not NULL PRIMARY KEY," &
        "Antigo_Codigo_Proprietario int," &
        "id_assinante int," &
        "NomeCompleto varchar(50)," &
        "Categoria varchar(1) Default 'B'," &
        "DataAlteracao varchar(10)," &
        "CPF varchar(14)," &
        "Cidade varchar(30)," &
        "Estado varchar(2)," &
        "Endereco varchar(50)," &
        "EndComercial varchar(50)," &
        "Bairro varchar(40)," &
        "CEP varchar(10)," &
        "Fone varchar(50)," &
        "Email varchar(60)," &
        "Veterinario varchar(30)," &
        "Credito varchar(15)," &
        "RelatFinanceiro text," &
        "Devedor varchar(1)," &
        "ClienteBanhoTosa varchar(1)," &
        "DataDivida varchar(10)," &
        "SaldoDevedor varchar(15)," &
        "Lembrete varchar(100)," &
        "Convenio varchar(50)," &
        "FormaPag varchar(30));"

        Tabela(11) = "CREATE TABLE clin_horarios (Codigo_Horarios int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
        "id_assinante int," &
        "Data varchar(10)," &
        "Horario varchar(5)," &
        "Veterinario varchar(30)," &
        "Codigo_Animal int," &
        "Procedimento varchar(50)," &
        "Codigo_Proprietario int," &
        "Valor varchar(15)," &
        "Pago varchar(1)," &
        "Domic varchar(1));"

        Tabela(12) = "CREATE TABLE contaspagar (Codigo_ContasPagar int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "DtParaPgto varchar(8)," &
          "ValorCompra varchar(11)," &
          "RelCompra text," &
          "ValorDespesas varchar(11)," &
          "RelDespesas text," &
          "PagoCompra varchar(1)," &
          "PagoDespesas varchar(1)," &
          "Referente text);"


        Tabela(13) = "CREATE TABLE convenios (Codigo_Convenio int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "Convenio varchar(30)," &
          "Beneficio varchar(50));"

        Tabela(14) = "CREATE TABLE espfarm (Codigo_EspFarm int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "Descritivo varchar(50)," &
          "id_assinante int);"

        Tabela(15) = "CREATE TABLE estudos (Codigo_Estudo int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "Especialidade varchar(15)," &
          "Titulo varchar(20)," &
          "Estudo text);"

        Tabela(16) = "CREATE TABLE ex_laboratorio (Codigo_exame int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "Especie varchar(10)," &
          "Tipo varchar(50)," &
          "Nome varchar(50)," &
          "Minimo double," &
          "Maximo double);"

        ' Like alimentos, formularios has no id_assinante column and is not exported by
        ' Backup_Plus.
        Tabela(17) = "CREATE TABLE formularios (Codigo_Formulario int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "Formulario varchar(25));"

        Tabela(18) = "CREATE TABLE fornecedores (Codigo_Fornecedor int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "Antigo_Codigo_Fornecedor int," &
          "id_assinante int," &
          "Fornecedor varchar(50)," &
          "Endereco varchar(50)," &
          "Bairro varchar(50)," &
          "CEP varchar(10)," &
          "Cidade varchar(50)," &
          "Telefone varchar(50)," &
          "Email varchar(50)," &
          "Observacoes text);"

        Tabela(19) = "CREATE TABLE honorarios (Código int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "Categoria int," &
          "Procedimento varchar(50)," &
          "Valor varchar(10));"

        Tabela(20) = "CREATE TABLE impressos (id_impresso int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "nome varchar(50)," &
          "rtf text);"


        Tabela(21) = "CREATE TABLE linksinternet (Codigo_Link int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "Titulo varchar(50)," &
          "Link varchar(150));"

        Tabela(22) = "CREATE TABLE livrocaixa (Codigo_Referente int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "Codigo_Proprietario int," &
          "Data varchar(10)," &
          "Cliente varchar(50)," &
          "Cidade varchar(40)," &
          "Referente varchar(50)," &
          "Veterinario varchar(25)," &
          "Entrada varchar(12)," &
          "Saida varchar(12)," &
          "Haver varchar(12)," &
          "FormaDePgto varchar(30));"

        Tabela(23) = "CREATE TABLE medicamentos (Codigo_Medicamento int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "ESPFARM varchar(50)," &
          "NOME varchar(100)," &
          "PRINCATIVO varchar(100)," &
          "DOSEVALOR varchar(7)," &
          "DOSEEM varchar(15)," &
          "APRESENTAC varchar(50)," &
          "UNIDADE_CONTEM varchar(7)," &
          "UNIDADE_EM varchar(15)," &
          "ADMINISTRAR_CADA varchar(5)," &
          "MEDIDA_TEMPO varchar(15)," &
          "PERIODO varchar(100)," &
          "DOSEPRINC varchar(50)," &
          "DOSEAPRES varchar(200)," &
          "USO varchar(35)," &
          "INDICACAO varchar(150)," &
          "OBSERVACAO varchar(150)," &
          "LABORATORI varchar(35)," &
          "LINHA varchar(15)," &
          "Codigo_EspFarm int);"

        Tabela(24) = "CREATE TABLE petshop (Codigo_Item int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "Produto varchar(30)," &
          "CodigoDeBarra varchar(20)," &
          "Data varchar(8)," &
          "Preco_Compra varchar(11)," &
          "Codigo_Fornecedor VARCHAR(10)," &
          "Preco_Venda varchar(11)," &
          "Estoque varchar(11)," &
          "Lucro varchar(10)," &
          "Calculo varchar(6)," &
          "Fornecedor varchar(50));"

        Tabela(25) = "CREATE TABLE racas (Codigo_Raca int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "Especie varchar(15)," &
          "Raca varchar(50));"

        Tabela(26) = "CREATE TABLE receitas (Codigo_Receita int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "Nome varchar(50)," &
          "Receita text);"

        Tabela(27) = "CREATE TABLE relat_receitas (Codigo_Relat_Rec int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "Codigo_Medicamento int," &
          "Codigo_Animal int," &
          "id_assinante int," &
          "Data varchar(10));"

        Tabela(28) = "CREATE TABLE relat_vendas (Codigo_Relat_Venda int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "Codigo_Proprietario int," &
          "Codigo_Item int," &
          "Unidades int," &
          "Data varchar(10));"

        Tabela(29) = "CREATE TABLE tosadores (Codigo_Tosador int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "Tosador varchar(30));"

        Tabela(30) = "CREATE TABLE usuarios (Cod_Usuario int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "Usuario varchar(50)," &
          "NivelAcesso varchar(1)," &
          "Profissao varchar(25)," &
          "Senha varchar(6));"

        Tabela(31) = "CREATE TABLE vacinas (Codigo_Vacina int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "Vacina varchar(50));"

        Tabela(32) = "CREATE TABLE vacinasaplicadas (Codigo_VacinaAplicada int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "Codigo_Animal int," &
          "VacinaAplicada varchar(50)," &
          "Data varchar(10));"

        Tabela(33) = "CREATE TABLE vendedores (Codigo_Vendedor int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
          "id_assinante int," &
          "Vendedor varchar(25));"

        Tabela(34) = "CREATE TABLE castracoes (Codigo_Castracao int AUTO_INCREMENT NOT NULL PRIMARY KEY," &
        "id_assinante int," &
        "DataCastracao varchar(10)," &
        "DataPrevista varchar(10)," &
        "DataCadastro varchar(10)," &
        "Obs varchar(255));"

        ' The bound 34 is the last filled index; the array has room up to index 36, so a new
        ' statement needs its own index and a matching raise of this bound.
        For T As Integer = 0 To 34
            Try
                ' A table that already exists is left as it is.
                Dim Sql As String = Replace(Tabela(T), "CREATE TABLE ", "CREATE TABLE IF NOT EXISTS ")
                CrBD.ComandoSQL = Sql
                CrBD.CriaComandoSQL()

                ' ExecutaSQL's Boolean result picks the message. The name is taken from Tabela(T)
                ' rather than Sql because in the rewritten text the third word is IF.
                If Not CrBD.ExecutaSQL() Then
                    ' Messages name the table from its own statement, the third word of Tabela(T).
                    MsgBox("Falha ao criar tabela " & Split(Tabela(T))(2))
                Else
                    MsgBox("Criada a tabela " & Split(Tabela(T))(2))
                End If
            Catch ex As Exception
                ' The exception text is shown and the loop continues with the next statement, so
                ' one failure does not stop the rest.
                MsgBox(ex.Message)
            End Try
        Next T

        CrBD.Fechar()

    End Sub

End Class
