''' <summary>
''' Wraps one database connection that is either OleDb (local Access files or any connection string
''' containing "OLEDB") or MySQL (cloud), and gives callers readers, commands with parameters, data
''' tables and id lookups over it. The constructor calls Definir, which picks the provider and sets
''' the mode flags; AtivaRdrRegistro, AdicionaParametros and ExecutaSQL then branch on those flags
''' and on VG.BancoDadosLocal, while CriaComandoSQL and CriaDataAdapter branch on the connection's
''' actual type. Comandos, DataAdapter and rdrRegistro are shared, public and replaced by each call,
''' so every query overwrites the previous command and reader. A typical write sets ComandoSQL,
''' calls CriaComandoSQL, adds parameters, opens with Abrir, runs ExecutaSQL and ends with Fechar.
''' </summary>
Public Class ClasseBancoDados

    ''' <summary>
    ''' Typed as Object so one field can hold an OleDb or a MySQL instance.
    ''' </summary>
    Private ConexaoBD As Object
    ''' <summary>
    ''' Holds the command built most recently by CriaComandoSQL, AtivaRdrRegistro or RetornaTable;
    ''' parameters and execution always act on this one object.
    ''' </summary>
    Public Comandos As Object
    Public DataAdapter As Object
    ''' <summary>
    ''' Reader left by the latest AtivaRdrRegistro call; callers read it directly and must close or
    ''' dispose it themselves.
    ''' </summary>
    Public rdrRegistro As Object

    Private strConexao As String
    Private strComandoSQL As String
    Private strChavePesquisa As String

    ''' <summary>
    ''' Mode flags, set only inside Definir during construction and never reset, so an instance
    ''' keeps its provider choice for its whole life.
    ''' </summary>
    Private CEP_Cloud As Boolean = False
    Private CEP_Local As Boolean = False
    Private OLEDB_Externo As Boolean = False
    Private CloudTemp As Boolean = False

    ''' <summary>
    ''' Table names; Campos(Integer) uses the same index order, e.g. index 9 is clientes and Campos9
    ''' begins with codigo_proprietario.
    ''' </summary>
    Public Pastas() As String = {"acessos", "agendadecompromissos", "agendatelefonica", "animais",
                                 "assinantes", "bthorarios", "btlembretes", "btprecos", "btprocedimentos",
                                 "clientes", "clin_horarios", "contaspagar", "contasreceber",
                                 "convenios", "esp_med", "espfarm", "estudos", "ex_laboratorio",
                                 "formularios", "fornecedores", "honorarios", "Hotel", "impressos",
                                 "linksinternet", "livrocaixa", "medicamentos", "petshop", "receitas",
                                 "relat_receitas", "relat_vendas", "tosadores", "usuarios", "vacinas",
                                 "vacinasaplicadas", "vendedores"}

    Public ids() As String = {"Codigo_Acesso", "Codigo_Compromisso", "Codigo_Nome", "Cod_Alimento",
            "Codigo_Animal", "Codigo_Horarios", "Codigo_Lembrete", "Codigo_Precos", "Codigo_Procedimento",
            "Codigo_Proprietario", "Codigo_Horarios", "Codigo_ContasPagar", "Codigo_ContasReceber",
            "Codigo_Convenio", "Codigo_EspFarm", "Codigo_Estudo", "Codigo_exame", "Codigo_Formulario",
            "Codigo_Fornecedor", "Código", "id_impresso", "Codigo_Link", "Codigo_Referente",
            "Codigo_Medicamento", "Codigo_Item", "Codigo_Raca", "Codigo_Receita",
            "Codigo_Relat_Rec", "Codigo_Relat_venda", "Codigo_Tosador", "Cod_Usuario", "Codigo_Vacina",
            "Codigo_VacinaAplicada", "Codigo_Vendedor"}

    ''' <summary>
    ''' Unlike most lists here, this holds all its column names as one comma-separated element, so
    ''' Campos(0) returns a one-element array.
    ''' </summary>
    Public Campos0() As String = {"acao,Cod_Usuario,Codigo_Acesso,Codigo_Formulario,CodigoDoRegistro,data_hora"}
    Public Campos1() As String = {"codigo_compromisso", "data", "compromissos"}
    Public Campos2() As String = {"codigo_nome", "nome", "fone", "endereco", "bairro", "cidade", "estado", "cep", "email"}
    Public Campos3() As String = {"codigo_animal", "codigo_proprietario", "nomecompleto", "nomeanimal", "sexo",
                                  "nascdia", "nascmes", "nascano", "especie", "raca", "peso", "pelagem",
                                  "identificacao", "dataalteracao", "relatorioclinico", "dataretorno",
                                  "retornopara", "ultimavacina1", "proximavacina1", "datadaultimavacina1",
                                  "datadaproximavacina1", "ultimavacina2", "proximavacina2", "datadaultimavacina2",
                                  "datadaproximavacina2", "relatoriodevacinas", "relatoriobanhotosa",
                                  "relatoriohospedagem", "hospedagementrada", "hospedagemsaida",
                                  "vacinaaplicadadomicilio", "obito", "fotoanimal"}
    ''' <summary>
    ''' Also a single comma-joined element, so Campos(4).Length is 1, not the number of columns.
    ''' </summary>
    Public Campos4() As String = {"id_assinante,aviso,bairro,celular,cep,cidade,clinica,cnpj,cpf,crmv1,crmv2,crmv3," &
                                  "data_assinatura,data_venc_assinatura,direitos,email,endereco,estado,fone," &
                                  "gmail_email,gmail_senha,id_cidade,observacoes,proprietario,senha,vet1,vet2,vet3"}
    Public Campos5() As String = {"codigo_horarios", "data", "hora", "codigo_tosador", "promocao",
                                  "codigo_animal", "procedimento", "codigo_proprietario", "credito",
                                  "pago", "transporte", "status"}
    Public Campos6() As String = {"codigo_lembrete", "lembrete", "data", "despesa"}
    Public Campos7() As String = {"codigo_precos", "codigo_raca", "codigo_procedimento", "valor"}
    Public Campos8() As String = {"codigo_procedimento", "procedimento"}
    Public Campos9() As String = {"codigo_proprietario", "nomecompleto", "categoria", "dataalteracao", "cpf",
                                  "cidade", "estado", "endereco", "endcomercial", "bairro", "cep", "fone",
                                  "email", "veterinario", "credito", "relatfinanceiro", "devedor",
                                  "clientebanhotosa", "datadivida", "saldodevedor", "lembrete",
                                  "convenio", "formapag"}
    Public Campos10() As String = {"codigo_horarios", "data", "horario", "veterinario", "codigo_animal",
                                  "procedimento", "codigo_proprietario", "valor", "pago", "domic"}
    Public Campos11() As String = {"Codigo_ContasPagar", "DtParaPgto", "ValorCompra", "RelCompra",
                                   "ValorDespesas", "RelDespesas", "PagoCompra", "PagoDespesas", "Referente"}
    Public Campos12() As String = {"Codigo_ContasReceber", "Codigo_Proprietario", "Data", "Valor",
                                   "ParcelaNumero", "Documento"}
    Public Campos13() As String = {"codigo_convenio", "convenio", "beneficio"}
    Public Campos14() As String = {"Codigo_Esp_Med", "Descritivo"}
    Public Campos15() As String = {"Codigo_EspFarm", "Descritivo"}
    Public Campos16() As String = {"codigo_estudo", "especialidade", "titulo", "estudo"}
    Public Campos17() As String = {"codigo_exame", "especie", "tipo", "nome", "minimo", "maximo"}
    Public Campos18() As String = {"Codigo_Formulario", "Formulario"}
    Public Campos19() As String = {"Codigo_Fornecedor", "Fornecedor", "Endereco", "Bairro", "CEP",
                                   "Cidade", "Telefone", "Email", "Observacoes"}
    Public Campos20() As String = {"Código", "Categoria", "Procedimento", "Valor"}
    Public Campos21() As String = {"Codigo_Animal", "Codigo_Hotel", "Entrada", "Pago", "Saida"}
    Public Campos22() As String = {"id_impresso", "nome", "rtf"}
    Public Campos23() As String = {"codigo_link", "titulo", "link"}
    Public Campos24() As String = {"codigo_referente", "data", "cliente", "cidade", "referente",
                                   "veterinario", "entrada", "saida", "haver", "formadepgto", "Codigo_Proprietario"}
    Public Campos25() As String = {"Codigo_Medicamento", "ESPFARM", "NOME", "PRINCATIVO", "DOSEVALOR",
                                   "DOSEEM", "APRESENTAC", "UNIDADE_CONTEM", "UNIDADE_EM", "ADMINISTRAR_CADA",
                                   "MEDIDA_TEMPO", "PERIODO", "DOSEPRINC", "DOSEAPRES", "USO", "INDICACAO",
                                   "OBSERVACAO", "LABORATORI", "LINHA"}
    Public Campos26() As String = {"codigo_item", "produto", "codigodebarra", "data", "preco_compra",
                                   "codigo_fornecedor", "preco_venda", "estoque", "lucro", "calculo", "fornecedor"}
    Public Campos27() As String = {"codigo_receita", "nome", "receita"}
    Public Campos28() As String = {"Codigo_Animal", "Codigo_Medicamento", "Codigo_Relat_Rec", "Data"}
    Public Campos29() As String = {"Codigo_Item", "Codigo_Proprietario", "Codigo_Relat_Venda", "Data", "Unidades"}
    Public Campos30() As String = {"codigo_tosador", "tosador"}
    Public Campos31() As String = {"cod_usuario", "usuario", "nivelacesso", "profissao", "senha"}
    Public Campos32() As String = {"codigo_vacina", "vacina"}
    Public Campos33() As String = {"Codigo_VacinaAplicada", "Codigo_Animal", "VacinaAplicada", "Data"}
    Public Campos34() As String = {"codigo_vendedor", "vendedor"}

    ''' <summary>
    ''' Returns the stored column list for a table index; because the shared array itself is
    ''' returned, a caller that changes an element changes it for every later call.
    ''' </summary>
    Public Function Campos(pasta As Integer) As String()
        Select Case pasta
            Case = 0
                Campos = Campos0
            Case = 1
                Campos = Campos1
            Case = 2
                Campos = Campos2
            Case = 3
                Campos = Campos3
            Case = 4
                Campos = Campos4
            Case = 5
                Campos = Campos5
            Case = 6
                Campos = Campos6
            Case = 7
                Campos = Campos7
            Case = 8
                Campos = Campos8
            Case = 9
                Campos = Campos9
            Case = 10
                Campos = Campos10
            Case = 11
                Campos = Campos11
            Case = 12
                Campos = Campos12
            Case = 13
                Campos = Campos13
            Case = 14
                Campos = Campos14
            Case = 15
                Campos = Campos15
            Case = 16
                Campos = Campos16
            Case = 17
                Campos = Campos17
            Case = 18
                Campos = Campos18
            Case = 19
                Campos = Campos19
            Case = 20
                Campos = Campos20
            Case = 21
                Campos = Campos21
            Case = 22
                Campos = Campos22
            Case = 23
                Campos = Campos23
            Case = 24
                Campos = Campos24
            Case = 25
                Campos = Campos25
            Case = 26
                Campos = Campos26
            Case = 27
                Campos = Campos27
            Case = 28
                Campos = Campos28
            Case = 29
                Campos = Campos29
            Case = 30
                Campos = Campos30
            Case = 31
                Campos = Campos31
            Case = 32
                Campos = Campos32
            Case = 33
                Campos = Campos33
            Case = 34
                Campos = Campos34
            ' Any index outside 0 to 34, including negatives, yields an empty array instead of an
            ' error.
            Case Else
                Campos = New String() {}
        End Select

        Return Campos
    End Function

    Public Function Campos(pasta As String) As String()
        ' Filters by table name in the connection's own database, and returns names
        ' alphabetically rather than in table order. Single quotes are doubled to keep the name
        ' inside the literal.
        Dim sqlCamposDaTabela As String =
            "Select column_name FROM information_schema.columns WHERE table_schema = DATABASE() AND table_name = '" _
            & Replace(pasta, "'", "''") & "' ORDER BY column_name;"
        AtivaRdrRegistro(sqlCamposDaTabela)

        ' Fixed buffer of 101 slots (indices 0 to 100); a table with more columns overflows it.
        Dim listaCampos() As String = New String(100) {}
        ' n counts rows read and is both the next free slot and the final length.
        Dim n = 0

        Do While (rdrRegistro.Read())
            listaCampos(n) = rdrRegistro(0).ToString
            n += 1
        Loop
        rdrRegistro.Close()

        ' With no rows n is 0 and ReDim to -1 leaves a zero-length array; with 3 rows the array is
        ' cut to indices 0 to 2.
        ReDim Preserve listaCampos(n - 1)

        Return listaCampos
    End Function

    ''' <summary>
    ''' Lists the distinct table names found in every schema whose name matches the LIKE pattern,
    ''' unlike Campos(String), which is limited to the connection's current database.
    ''' </summary>
    Public Function CarregaPastas() As Array
        Dim sqlCamposDaTabela As String =
            "Select distinct table_name FROM information_schema.columns WHERE TABLE_SCHEMA LIKE '%ralsanex%' ORDER BY table_name;"

        Dim listaCampos(100) As String
        Dim n As Integer = 0

        AtivaRdrRegistro(sqlCamposDaTabela)

        Do While (rdrRegistro.Read())
            listaCampos(n) = rdrRegistro(0).ToString
            n += 1
        Loop
        rdrRegistro.Close()

        ' Same trimming as in Campos(String): the 101-slot buffer is cut to the n names actually
        ' read, or to an empty array when none are found.
        ReDim Preserve listaCampos(n - 1)

        Return listaCampos
    End Function

    ''' <summary>
    ''' Passing Nothing instead of omitting the argument throws at Length, since only an empty
    ''' string falls through to the default.
    ''' </summary>
    Sub New(Optional ByVal NovaConexao As String = "")

        ' An empty string keeps the app-wide default (see Definir).
        If NovaConexao.Length > 0 Then
            strConexao = NovaConexao
        End If

        ' Definir must run here because every other member relies on ConexaoBD and the flags it
        ' sets.
        Definir()

    End Sub

    ''' <summary>
    ''' Chooses the provider from strConexao: text containing "OLEDB" (any case) gives OleDb; "CEP"
    ''' gives the postal-code database; empty gives the app-wide connection; anything else gives
    ''' MySQL.
    ''' </summary>
    Private Sub Definir()

        ' The OLEDB check runs first, so a string such as "Provider=Microsoft.Jet.OLEDB.4.0;..."
        ' is never tested against "CEP" or treated as MySQL.
        If InStr(strConexao, "OLEDB", CompareMethod.Text) > 0 Then
            OLEDB_Externo = True
            ConexaoBD = New OleDb.OleDbConnection(strConexao)
        Else

            If strConexao = "CEP" Then

                ' The local postal-code file wins when it exists; only when it is absent is the
                ' cloud postal-code connection used.
                If FileIO.FileSystem.FileExists("C:\Ralsanex Local Plus\Arquivos\BancoDados\EndCep.mdb") Then

                    strConexao = "Provider=Microsoft.Jet.OLEDB.4.0; " &
                   "Data Source=C:\Ralsanex Local Plus\Arquivos\BancoDados\EndCep.mdb; " &
                    "Jet OLEDB:Database Password = <senha_do_banco>;"
                    CEP_Local = True
                    ConexaoBD = New OleDb.OleDbConnection(strConexao)

                Else

                    ' CEP_Cloud is set before the connection is built, so if construction fails
                    ' ConexaoBD stays Nothing while later calls still take the MySQL path.
                    CEP_Cloud = True
                    strConexao = VG.strConexaoCEP
                    Try
                        ConexaoBD = New MySql.Data.MySqlClient.MySqlConnection(strConexao)
                    Catch exc As Exception
                        MsgBox("Falha ao localizar MySQLData.dll")
                    End Try

                End If

            Else
                ' Empty input means the app-wide database, whose provider follows
                ' VG.BancoDadosLocal at construction time.
                If strConexao = "" Then

                    If VG.BancoDadosLocal Then
                        strConexao = VG.strConexaoLocal
                        ConexaoBD = New OleDb.OleDbConnection(strConexao)

                    Else
                        strConexao = VG.strConexaoCloud
                        ConexaoBD = New MySql.Data.MySqlClient.MySqlConnection(strConexao)

                    End If

                Else
                    ' Any other non-empty string is taken as a MySQL connection. CloudTemp marks
                    ' that case while the app runs in local mode, so AtivaRdrRegistro,
                    ' AdicionaParametros and ExecutaSQL take their MySQL path instead of the OleDb
                    ' one.
                    If VG.BancoDadosLocal And OLEDB_Externo = False Then CloudTemp = True
                    ConexaoBD = New MySql.Data.MySqlClient.MySqlConnection(strConexao)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each call creates a new command on the shared connection and stores it in Comandos,
    ''' replacing any command a caller built with CriaComandoSQL and any parameters on it.
    ''' </summary>
    Public Sub AtivaRdrRegistro(str As String)
        ' The flags are tested in a fixed order: postal-code cloud, postal-code local, external
        ' OleDb, then the app-wide mode. On failure a message is shown and rdrRegistro keeps
        ' whatever reader it held before. ExecuteReader needs the connection opened with Abrir
        ' first.
        If CEP_Cloud Then

            Try
                Comandos = New MySql.Data.MySqlClient.MySqlCommand(str, ConexaoAtiva())
                Dim rdr As MySql.Data.MySqlClient.MySqlDataReader = Comandos.ExecuteReader
                rdrRegistro = rdr
            Catch exc As Exception
                MsgBox(exc.ToString)

            End Try

        Else
            If CEP_Local Then

                Try
                    Comandos = New OleDb.OleDbCommand(str, ConexaoAtiva())
                    Dim rdr As OleDb.OleDbDataReader = Comandos.ExecuteReader
                    rdrRegistro = rdr
                Catch exc As Exception
                    MsgBox("Erro ao ativar rdrRegistro para CEP Local")
                    MsgBox(exc.ToString)
                End Try

            Else

                If OLEDB_Externo Then

                    Try
                        Comandos = New OleDb.OleDbCommand(str, ConexaoAtiva())
                        Dim rdr As OleDb.OleDbDataReader = Comandos.ExecuteReader
                        rdrRegistro = rdr
                    Catch exc As Exception
                        MsgBox("Erro ao ativar rdrRegistro banco local externo")
                        MsgBox(exc.ToString)
                    End Try

                Else

                    If VG.BancoDadosLocal = False Then

                        Try
                            Comandos = New MySql.Data.MySqlClient.MySqlCommand(str, ConexaoAtiva())
                            Dim rdr As MySql.Data.MySqlClient.MySqlDataReader = Comandos.ExecuteReader
                            rdrRegistro = rdr
                        Catch exc As Exception
                            MsgBox("Verifique conexão com internet", MsgBoxStyle.OkOnly, "Erro")
                        End Try

                    Else
                        If VG.BancoDadosLocal And CloudTemp = False Then

                            Try
                                Comandos = New OleDb.OleDbCommand(str, ConexaoAtiva())
                                Dim rdr As OleDb.OleDbDataReader = Comandos.ExecuteReader
                                rdrRegistro = rdr
                            Catch exc As Exception
                                MsgBox(exc.ToString)
                            End Try

                        Else
                            Try
                                Comandos = New MySql.Data.MySqlClient.MySqlCommand(str, ConexaoAtiva())
                                Dim rdr As MySql.Data.MySqlClient.MySqlDataReader = Comandos.ExecuteReader
                                rdrRegistro = rdr
                            Catch exc As Exception
                                MsgBox("Verifique conexão com internet", MsgBoxStyle.OkOnly, "Erro")
                            End Try

                        End If

                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns True only when Open succeeds; MySQL failures show a message and return False, but an
    ''' OleDb failure is not caught here and reaches the caller.
    ''' </summary>
    Public Function Abrir() As Boolean
        Dim resultadoDoServidorLocal As Boolean = False
        Try
            ConexaoBD.Open()
            resultadoDoServidorLocal = True
        Catch exec As MySql.Data.MySqlClient.MySqlException
            MsgBox("Erro em tempo de execução: " & exec.Message)
        End Try

        Return resultadoDoServidorLocal

    End Function

    ''' <summary>
    ''' Closes the shared connection; readers still open on it can no longer be read afterwards.
    ''' </summary>
    Public Sub Fechar()
        ConexaoBD.Close()
    End Sub

    ''' <summary>
    ''' Only stores the text; the command object picks it up when CriaComandoSQL runs.
    ''' </summary>
    Public Property ComandoSQL As String
        Set(ByVal comando As String)
            strComandoSQL = comando
        End Set
        Get
            Return strComandoSQL
        End Get
    End Property

    ''' <summary>
    ''' The command type follows the type of this instance's connection.
    ''' </summary>
    Public Sub CriaComandoSQL()

        If TypeOf ConexaoBD Is OleDb.OleDbConnection Then

            ' Reads strComandoSQL, so ComandoSQL must be set before this call and parameters added
            ' after it, since a new command starts with none.
            Comandos = New OleDb.OleDbCommand(strComandoSQL, ConexaoBD)

        Else
            Comandos = New MySql.Data.MySqlClient.MySqlCommand(strComandoSQL, ConexaoBD)
        End If
    End Sub

    ''' <summary>
    ''' Exceptions are swallowed, so calling this before any command exists does nothing instead of
    ''' failing.
    ''' </summary>
    Public Sub LimparParametros()
        Try
            Comandos.Parameters.Clear()
        Catch exc As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Every call adds the parameter; the two branches differ only in which exception type is
    ''' caught and reported, OleDbException in plain local mode and MySqlException otherwise.
    ''' </summary>
    Public Sub AdicionaParametros(strNomeParametro As String, strValor As String)

        ' With OleDb, parameters are matched by position rather than by name, so they must be
        ' added in the order their placeholders appear in the SQL.
        If VG.BancoDadosLocal And CloudTemp = False Then

            Try
                Comandos.Parameters.AddWithValue(strNomeParametro, strValor)
            Catch exc As OleDb.OleDbException
                MsgBox("Erro em tempo de execução: " & exc.Message)
            End Try

        Else

            If CEP_Cloud Or VG.BancoDadosLocal = False Or CloudTemp Then

                Try
                    Comandos.Parameters.AddWithValue(strNomeParametro, strValor)
                Catch exc As MySql.Data.MySqlClient.MySqlException
                    MsgBox("Erro em tempo de execução: " & exc.Message)
                End Try

            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs the current command, ignoring OleDb errors, and disposes it whether or not execution
    ''' succeeded.
    ''' </summary>
    Public Sub ExecutaSQLRecupVersaoAnt()
        Try
            Comandos.ExecuteNonQuery()
        Catch exc As OleDb.OleDbException

        End Try
        ' Any exception other than OleDbException leaves this method before Dispose is reached.
        Comandos.Dispose()
    End Sub

    Public Function ExecutaSQL() As Boolean
        Dim ret As Boolean = False
        ' This reads (local mode And Not CloudTemp) Or OLEDB_Externo. The command is disposed
        ' only when execution succeeds.
        If VG.BancoDadosLocal And CloudTemp = False Or OLEDB_Externo Then
            Try
                Comandos.ExecuteNonQuery()
                ret = True
                Comandos.Dispose()
            Catch exc As OleDb.OleDbException
            End Try
        Else
            Try
                Comandos.ExecuteNonQuery()
                ret = True
                Comandos.Dispose()
            Catch exc As MySql.Data.MySqlClient.MySqlException
            End Try
        End If

        ' False also covers the case where an exception of the other provider's type escapes,
        ' since only one exception type is caught per branch.
        Return ret
    End Function

    ''' <summary>
    ''' Returns the live shared connection, not a copy, so closing it through this value closes it
    ''' for the whole instance.
    ''' </summary>
    Public Function ConexaoAtiva() As Object
        Return ConexaoBD
    End Function

    ''' <summary>
    ''' Picks the adapter by the connection's real type, so it matches the command type made by
    ''' CriaComandoSQL even when the mode flags would point elsewhere.
    ''' </summary>
    Public Sub CriaDataAdapter()
        If TypeOf ConexaoBD Is OleDb.OleDbConnection Then
            DataAdapter = New OleDb.OleDbDataAdapter
        Else
            DataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
        End If
    End Sub

    ''' <summary>
    ''' Must follow both CriaDataAdapter and CriaComandoSQL; otherwise the adapter is Nothing or
    ''' gets a stale command.
    ''' </summary>
    Public Sub DataAdapterComando()
        DataAdapter.SelectCommand = Comandos
    End Sub

    ''' <summary>
    ''' LAST_INSERT_ID is a MySQL function that reports the id generated on this same connection, so
    ''' it must run on the connection that did the insert, after that insert and before closing it.
    ''' </summary>
    Public Function UltimoId() As String
        AtivaRdrRegistro("SELECT LAST_INSERT_ID()")
        rdrRegistro.Read()
        Dim uid As String = rdrRegistro(0).ToString
        rdrRegistro.Dispose()

        Return uid
    End Function

    ''' <summary>
    ''' The table and column names are concatenated into the SQL rather than passed as parameters,
    ''' so they must be plain valid identifiers.
    ''' </summary>
    Public Function Proximo_Maior_Id(tabela As String, id As String) As String
        Dim prox_id As Integer

        AtivaRdrRegistro("SELECT MAX(" & id & ") FROM " & tabela)
        rdrRegistro.Read()
        ' MAX over an empty table returns NULL, read as 0, so the first id is "1". Example: a MAX
        ' of 41 returns "42".
        prox_id = Val(rdrRegistro(0).ToString)
        rdrRegistro.Dispose()
        prox_id += 1

        Return prox_id.ToString
    End Function

    ''' <summary>
    ''' Same query as Proximo_Maior_Id without the increment: a MAX of 41 returns "41" and an empty
    ''' table returns "0".
    ''' </summary>
    Public Function Maior_Id(tabela As String, id As String) As String

        Dim maior As Integer

        AtivaRdrRegistro("SELECT MAX(" & id & ") FROM " & tabela)
        rdrRegistro.Read()
        maior = Val(rdrRegistro(0).ToString)
        rdrRegistro.Dispose()

        Return maior.ToString
    End Function

    ''' <summary>
    ''' Fill errors are shown and swallowed, so the caller gets whatever rows were loaded before the
    ''' failure, often none.
    ''' </summary>
    Public Sub PreencherDataSet(MeuDataSet As DataTable)
        Try
            DataAdapter.Fill(MeuDataSet)
        Catch exc As Exception
            MsgBox(exc.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' DataAdapter.Fill opens a closed connection itself and closes it again, so Abrir is not
    ''' needed before this call.
    ''' </summary>
    Public Function RetornaTable(sql) As DataTable
        Dim MeuDataTable As New DataTable
        MeuDataTable.Clear()
        CriaDataAdapter()
        strComandoSQL = sql
        CriaComandoSQL()
        DataAdapter.SelectCommand = Comandos
        Try
            DataAdapter.Fill(MeuDataTable)
            Return MeuDataTable
        Catch exc As Exception
            ' A failed query returns Nothing rather than an empty table, so callers must test for
            ' Nothing before using Rows.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' RetornaTable with the values as parameters: @id_assinante is the current subscriber, and
    ''' NomesEValores holds further pairs of name and value.
    ''' </summary>
    Public Function RetornaTableDoAssinante(sql As String, ParamArray NomesEValores() As String) As DataTable
        Dim MeuDataTable As New DataTable
        strComandoSQL = sql
        CriaComandoSQL()
        AdicionaParametros("@id_assinante", VG.Id_do_Assinante)
        ' Pairs are read as name then value; with an odd count the last name is skipped, e.g.
        ' ("@a","1","@b") adds only @a with value 1.
        For i As Integer = 0 To NomesEValores.Length - 2 Step 2
            AdicionaParametros(NomesEValores(i), NomesEValores(i + 1))
        Next
        CriaDataAdapter()
        DataAdapterComando()
        ' Errors are reported inside PreencherDataSet, so unlike RetornaTable this returns an
        ' empty table instead of Nothing on failure.
        PreencherDataSet(MeuDataTable)
        Return MeuDataTable
    End Function

    ''' <summary>
    ''' Counts only the current subscriber's rows, so a table holding other subscribers' rows can
    ''' still report 0.
    ''' </summary>
    Public Function TotalDeRegistros(Tabela As String) As Integer

        Dim ret As Integer = 0
        AtivaRdrRegistro("SELECT COUNT(*) FROM " & Tabela & " WHERE id_assinante = " & VG.Id_do_Assinante)

        ' Copies the query text to the clipboard, replacing whatever the user had there.
        Clipboard.SetText("SELECT COUNT(*) FROM " & Tabela & " WHERE id_assinante = " & VG.Id_do_Assinante)

        Try
            rdrRegistro.Read()
            ' The count text is implicitly converted to Integer; if Read finds no row or the read
            ' fails, a message is shown and 0 is returned.
            ret = rdrRegistro(0).ToString
        Catch exc As Exception
            MsgBox(exc.ToString, , "Função TotalDeRegistros")
        End Try

        rdrRegistro.Dispose()
        Return ret
    End Function

    ''' <summary>
    ''' A failed query makes RetornaTable return Nothing; the resulting exception on Rows is caught
    ''' here, so failures and empty results both give 0.
    ''' </summary>
    Public Function NumeroDeRegistros(sql As String) As Integer
        Dim MeuDataTable As New DataTable
        Dim ret As Integer = 0

        Try
            MeuDataTable = RetornaTable(sql)
            ret = MeuDataTable.Rows.Count
        Catch exc As Exception

        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Resets an auto-number column with OleDb table-alteration syntax, and refuses when the
    ''' subscriber still has rows in that table.
    ''' </summary>
    Private Sub ZerarId(Pasta As String, id As String, ProxValId As String)

        Dim res As String

        ' The check goes through TotalDeRegistros, so "empty" means empty for the current
        ' subscriber only.
        If TotalDeRegistros(Pasta) > 0 Then
            MsgBox("A pasta " & Pasta & " não está vazia.", , "Ação não permitida")
            Exit Sub
        End If

        ' Example: Pasta "vacinas", id "Codigo_Vacina" and ProxValId "1" build ALTER TABLE
        ' [vacinas] ALTER COLUMN [Codigo_Vacina] COUNTER(1, 1); so the next new row gets 1 and
        ' later ones count up by 1.
        res = "ALTER TABLE [" & Pasta & "] ALTER COLUMN [" & id & "] COUNTER(" & ProxValId & ", 1);"
        ComandoSQL = res
        CriaComandoSQL()

        If ExecutaSQL() = False Then
            MsgBox("Falha ao zerar id de " & Pasta)
        Else
            MsgBox("Zerado id de " & Pasta)
        End If

    End Sub

End Class
