' Creates the application's MySQL schema and provides small helpers that the rest of ClasseRotinas
' can call: per-subscriber record limits in demo mode, row counts, the highest id in a table, a
' single-value lookup, a body surface estimate and text escaping for SQL literals. Each database
' method creates its own ClasseBancoDados with an empty argument, calls Abrir before querying and
' Fechar afterwards, so no connection is shared between calls. Nearly every table has an
' id_assinante column, and the counting helpers filter on it so that each subscriber's rows are
' counted separately. All SQL is built by concatenating strings, so table names, column names and
' ids are inserted into the text exactly as passed.
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography


Partial Public Class ClasseRotinas

    ''' <summary>
    ''' Runs thirty-four CREATE TABLE statements, indices 0 to 33, one after another on a single
    ''' open connection. Each statement produces exactly one message box: a failure notice, a
    ''' success notice or the exception text. None of the statements declares a FOREIGN KEY, so the
    ''' order of creation carries no dependency, and a table that fails does not stop the ones after
    ''' it.
    ''' </summary>
    Public Sub CriarTabelasMySQL()
        Dim bd As New ClasseBancoDados("")

        bd.Abrir()

        ' VetSQL(34) declares indices 0 to 34. Only 0 to 33 are filled and the loop stops after
        ' 33, so the last slot stays Nothing and is never executed.
        Dim VetSQL(34) As String

        ' acessos is the only statement without an ENGINE or CHARSET clause, so it takes the
        ' server's default engine and character set. Throughout the schema, int(n) is only a MySQL
        ' display width and does not narrow the range of the column.
        VetSQL(0) = "CREATE TABLE acessos (" & _
        "Codigo_Acesso int(8) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) DEFAULT NULL," & _
        "Codigo_Formulario int(3) DEFAULT NULL," & _
        "data_hora datetime DEFAULT NULL," & _
        "Cod_Usuario int(3) DEFAULT NULL," & _
        "acao int(1) DEFAULT NULL," & _
        "CodigoDoRegistro int(8) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Acesso)" & _
        ")"

        ' Most tables follow this pattern: a composite primary key made of the table's own code
        ' and id_assinante, plus a UNIQUE key on the code alone. The UNIQUE key keeps
        ' AUTO_INCREMENT values unique across all subscribers, not just within one. Dates such as
        ' Data are stored as varchar text.
        VetSQL(1) = "CREATE TABLE agendadecompromissos (" & _
        "Codigo_Compromisso int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Data varchar(10) DEFAULT NULL," & _
        "Compromissos text," & _
        "PRIMARY KEY (Codigo_Compromisso,id_assinante)," & _
        "UNIQUE KEY Codigo_Compromisso (Codigo_Compromisso)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(2) = "CREATE TABLE agendatelefonica (" & _
        "Codigo_Nome int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Nome varchar(50) DEFAULT NULL," & _
        "Fone varchar(50) DEFAULT NULL," & _
        "Endereco varchar(50) DEFAULT NULL," & _
        "Bairro varchar(40) DEFAULT NULL," & _
        "Cidade varchar(40) DEFAULT NULL," & _
        "Estado varchar(2) DEFAULT NULL," & _
        "CEP varchar(10) DEFAULT NULL," & _
        "Email varchar(60) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Nome,id_assinante)," & _
        "UNIQUE KEY Codigo_Nome (Codigo_Nome)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        ' alimentos has no id_assinante and no AUTO_INCREMENT, so its rows are shared by every
        ' subscriber and the inserter must supply Cod_Alimento. If the code is left out, it
        ' defaults to 0, and a second such row would collide on the primary key.
        VetSQL(3) = "CREATE TABLE alimentos (" & _
        "Alimento varchar(20) DEFAULT NULL," & _
        "MatSeca varchar(16) DEFAULT NULL," & _
        "ProtBruta varchar(16) DEFAULT NULL," & _
        "ProtDigest varchar(16) DEFAULT NULL," & _
        "Fibra varchar(16) DEFAULT NULL," & _
        "NDT varchar(16) DEFAULT NULL," & _
        "Tipo varchar(10) DEFAULT NULL," & _
        "LMax varchar(4) DEFAULT NULL," & _
        "PMax varchar(4) DEFAULT NULL," & _
        "Cod_Alimento int(12) NOT NULL DEFAULT '0'," & _
        "PRIMARY KEY (Cod_Alimento)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        ' Here the primary key begins with id_assinante. MySQL requires an AUTO_INCREMENT column
        ' to be the first column of some index, and the UNIQUE key on Codigo_Animal is the index
        ' that meets that rule.
        VetSQL(4) = "CREATE TABLE animais (" & _
        "Codigo_Animal int(10) unsigned NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) unsigned NOT NULL DEFAULT '0'," & _
        "Codigo_Proprietario int(10) DEFAULT NULL," & _
        "Codigo_Raca int(10) DEFAULT '876'," & _
        "NomeCompleto varchar(50) DEFAULT NULL," & _
        "NomeAnimal varchar(25) DEFAULT NULL," & _
        "Sexo varchar(1) DEFAULT NULL," & _
        "NascDia varchar(2) DEFAULT NULL," & _
        "NascMes varchar(2) DEFAULT NULL," & _
        "NascAno varchar(4) DEFAULT NULL," & _
        "Especie varchar(10) DEFAULT NULL," & _
        "Raca varchar(25) DEFAULT NULL," & _
        "Peso varchar(10) DEFAULT NULL," & _
        "Pelagem varchar(25) DEFAULT NULL," & _
        "Identificacao varchar(15) DEFAULT NULL," & _
        "DataAlteracao varchar(10) DEFAULT NULL," & _
        "RelatorioClinico text," & _
        "DataRetorno varchar(10) DEFAULT NULL," & _
        "RetornoPara varchar(75) DEFAULT NULL," & _
        "UltimaVacina1 varchar(50) DEFAULT NULL," & _
        "ProximaVacina1 varchar(50) DEFAULT NULL," & _
        "DataDaUltimaVacina1 varchar(10) DEFAULT NULL," & _
        "DataDaProximaVacina1 varchar(10) DEFAULT NULL," & _
        "UltimaVacina2 varchar(50) DEFAULT NULL," & _
        "ProximaVacina2 varchar(50) DEFAULT NULL," & _
        "DataDaUltimaVacina2 varchar(10) DEFAULT NULL," & _
        "DataDaProximaVacina2 varchar(10) DEFAULT NULL," & _
        "RelatorioDeVacinas text," & _
        "RelatorioBanhoTosa text," & _
        "RelatorioHospedagem text," & _
        "HospedagemEntrada varchar(10) DEFAULT NULL," & _
        "HospedagemSaida varchar(10) DEFAULT NULL," & _
        "VacinaAplicadaDomicilio varchar(1) DEFAULT NULL," & _
        "Obito varchar(1) DEFAULT NULL," & _
        "FotoAnimal varchar(50) DEFAULT NULL," & _
        "Inativo varchar(1) DEFAULT NULL," & _
        "PRIMARY KEY (id_assinante,Codigo_Animal)," & _
        "UNIQUE KEY Codigo_Animal (Codigo_Animal)," & _
        "KEY AnimaisCodigo_Proprietario (Codigo_Proprietario)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        ' assinantes holds one row per subscriber. Its own AUTO_INCREMENT id_assinante is the
        ' value that the other tables store in their column of the same name.
        VetSQL(5) = "CREATE TABLE assinantes (" &
        "id_assinante int(4) NOT NULL AUTO_INCREMENT," &
        "vet1 varchar(50) CHARACTER SET utf8 DEFAULT NULL," &
        "vet2 varchar(50) CHARACTER SET utf8 DEFAULT NULL," &
        "vet3 varchar(50) CHARACTER SET utf8 DEFAULT NULL," &
        "crmv1 varchar(13) CHARACTER SET utf8 DEFAULT NULL," &
        "crmv2 varchar(13) CHARACTER SET utf8 DEFAULT NULL," &
        "crmv3 varchar(13) CHARACTER SET utf8 DEFAULT NULL," &
        "endereco varchar(36) CHARACTER SET utf8 DEFAULT NULL," &
        "bairro varchar(15) CHARACTER SET utf8 DEFAULT NULL," &
        "cidade varchar(18) CHARACTER SET utf8 DEFAULT NULL," &
        "id_cidade int(10) unsigned DEFAULT NULL," &
        "estado varchar(2) CHARACTER SET utf8 DEFAULT NULL," &
        "cep varchar(10) CHARACTER SET utf8 DEFAULT NULL," &
        "fone varchar(15) CHARACTER SET utf8 DEFAULT NULL," &
        "clinica varchar(35) CHARACTER SET utf8 DEFAULT NULL," &
        "cpf varchar(14) CHARACTER SET utf8 DEFAULT NULL," &
        "cnpj varchar(14) CHARACTER SET utf8 DEFAULT NULL," &
        "proprietario varchar(50) CHARACTER SET utf8 DEFAULT NULL," &
        "data_assinatura varchar(12) DEFAULT NULL," &
        "email varchar(60) CHARACTER SET utf8 DEFAULT NULL," &
        "observacoes text CHARACTER SET utf8," &
        "senha varchar(8) CHARACTER SET utf8 DEFAULT NULL," &
        "aviso varchar(60) CHARACTER SET utf8 DEFAULT NULL," &
        "gmail_email varchar(60) CHARACTER SET utf8 DEFAULT NULL," &
        "gmail_senha varchar(15) CHARACTER SET utf8 COLLATE utf8_persian_ci DEFAULT NULL," &
        "direitos varchar(1) DEFAULT NULL," &
        "data_venc_assinatura varchar(12) DEFAULT NULL," &
        "PRIMARY KEY (id_assinante)" &
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        ' Besides the usual keys, btHorariosData indexes the Data text column so queries that
        ' filter or sort on it can use an index.
        VetSQL(6) = "CREATE TABLE bthorarios (" & _
        "Codigo_Horarios int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Data varchar(10) DEFAULT NULL," & _
        "Hora varchar(5) DEFAULT NULL," & _
        "Codigo_Tosador int(10) DEFAULT NULL," & _
        "Promocao varchar(1) DEFAULT NULL," & _
        "Codigo_Animal int(10) DEFAULT NULL," & _
        "Procedimento varchar(25) DEFAULT NULL," & _
        "Codigo_Proprietario int(10) DEFAULT NULL," & _
        "Credito varchar(15) DEFAULT NULL," & _
        "Pago varchar(1) DEFAULT NULL," & _
        "Transporte varchar(1) DEFAULT NULL," & _
        "Status varchar(1) DEFAULT NULL," & _
        "Codigo_Procedimento int(10) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Horarios,id_assinante)," & _
        "UNIQUE KEY IndiceData (Codigo_Horarios)," & _
        "KEY btHorariosData (Data)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(7) = "CREATE TABLE btlembretes (" & _
        "Codigo_Lembrete int(10) unsigned NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL DEFAULT '0'," & _
        "LEMBRETE text," & _
        "Data varchar(10) DEFAULT NULL," & _
        "Despesa varchar(15) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Lembrete,id_assinante)," & _
        "UNIQUE KEY Codigo_Lembrete (Codigo_Lembrete)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        ' Valor is varchar, so callers have to convert prices to numbers before doing arithmetic.
        ' Codigo_Raca and Codigo_Procedimento are each indexed for lookups by either column.
        VetSQL(8) = "CREATE TABLE btprecos (" & _
        "Codigo_Precos int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Codigo_Raca smallint(5) DEFAULT NULL," & _
        "Codigo_Procedimento int(10) DEFAULT NULL," & _
        "Valor varchar(15) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Precos,id_assinante)," & _
        "UNIQUE KEY Codigo_Precos (Codigo_Precos)," & _
        "KEY COD_RACA (Codigo_Raca)," & _
        "KEY PROCEDIMENTO (Codigo_Procedimento)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"


        VetSQL(9) = "CREATE TABLE btprocedimentos (" & _
        "Codigo_Procedimento int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Procedimento varchar(25) DEFAULT NULL," & _
        "Antigo_Codigo_Procedimento int(10) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Procedimento,id_assinante)," & _
        "UNIQUE KEY Codigo_Procedimento (Codigo_Procedimento)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        ' Money fields such as Credito and SaldoDevedor are text, like every other money field in
        ' this schema. Categoria is set to 'B' when an insert omits it.
        VetSQL(10) = "CREATE TABLE clientes (" & _
        "Codigo_Proprietario int(10) NOT NULL AUTO_INCREMENT," & _
        "Antigo_Codigo_Proprietario int(10) DEFAULT NULL," & _
        "id_assinante int(4) NOT NULL," & _
        "NomeCompleto varchar(50) DEFAULT NULL," & _
        "Categoria varchar(1) DEFAULT 'B'," & _
        "DataAlteracao varchar(10) DEFAULT NULL," & _
        "CPF varchar(14) DEFAULT NULL," & _
        "Cidade varchar(30) DEFAULT NULL," & _
        "Estado varchar(2) DEFAULT NULL," & _
        "Endereco varchar(50) DEFAULT NULL," & _
        "EndComercial varchar(50) DEFAULT NULL," & _
        "Bairro varchar(40) DEFAULT NULL," & _
        "CEP varchar(10) DEFAULT NULL," & _
        "Fone varchar(50) DEFAULT NULL," & _
        "Email varchar(60) DEFAULT NULL," & _
        "Veterinario varchar(30) DEFAULT NULL," & _
        "Credito varchar(15) DEFAULT NULL," & _
        "RelatFinanceiro text," & _
        "Devedor varchar(1) DEFAULT NULL," & _
        "ClienteBanhoTosa varchar(1) DEFAULT NULL," & _
        "DataDivida varchar(10) DEFAULT NULL," & _
        "SaldoDevedor varchar(15) DEFAULT NULL," & _
        "Lembrete varchar(100) DEFAULT NULL," & _
        "Convenio varchar(50) DEFAULT NULL," & _
        "FormaPag varchar(30) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Proprietario,id_assinante)," & _
        "UNIQUE KEY Codigo_Proprietario (Codigo_Proprietario)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(11) = "CREATE TABLE clin_horarios (" & _
        "Codigo_Horarios int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Data varchar(10) DEFAULT NULL," & _
        "Horario varchar(5) DEFAULT NULL," & _
        "Veterinario varchar(30) DEFAULT NULL," & _
        "Codigo_Animal int(10) DEFAULT NULL," & _
        "Procedimento varchar(50) DEFAULT NULL," & _
        "Codigo_Proprietario int(10) DEFAULT NULL," & _
        "Valor varchar(15) DEFAULT NULL," & _
        "Pago varchar(1) DEFAULT NULL," & _
        "Domic varchar(1) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Horarios,id_assinante)," & _
        "UNIQUE KEY Codigo_Horarios (Codigo_Horarios)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        ' Unlike most tables, contaspagar has no separate UNIQUE key. Its primary key already
        ' starts with the AUTO_INCREMENT column, which is enough for MySQL.
        VetSQL(12) = "CREATE TABLE contaspagar (" & _
        "Codigo_ContasPagar int(6) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "DtParaPgto varchar(8) DEFAULT NULL," & _
        "ValorCompra varchar(11) DEFAULT NULL," & _
        "RelCompra text," & _
        "ValorDespesas varchar(11) DEFAULT NULL," & _
        "RelDespesas text," & _
        "PagoCompra varchar(1) DEFAULT NULL," & _
        "PagoDespesas varchar(1) DEFAULT NULL," & _
        "Referente text," & _
        "PRIMARY KEY (Codigo_ContasPagar,id_assinante)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"


        VetSQL(13) = "CREATE TABLE convenios (" & _
        "Codigo_Convenio int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Convenio varchar(30) DEFAULT NULL," & _
        "Beneficio varchar(50) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Convenio,id_assinante)," & _
        "UNIQUE KEY Codigo_Convenio (Codigo_Convenio)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        ' In espfarm, id_assinante is nullable and not part of the key, so its rows are identified
        ' by Codigo_EspFarm alone.
        VetSQL(14) = "CREATE TABLE espfarm (" & _
        "Codigo_EspFarm int(5) NOT NULL AUTO_INCREMENT," & _
        "Descritivo varchar(50) DEFAULT NULL," & _
        "id_assinante int(3) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_EspFarm)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(15) = "CREATE TABLE estudos (" & _
        "Codigo_Estudo int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Especialidade varchar(15) DEFAULT NULL," & _
        "Titulo varchar(20) DEFAULT NULL," & _
        "Estudo text," & _
        "PRIMARY KEY (Codigo_Estudo,id_assinante)," & _
        "UNIQUE KEY Codigo_Estudo (Codigo_Estudo)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(16) = "CREATE TABLE ex_laboratorio (" & _
        "Codigo_exame int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Especie varchar(10) DEFAULT NULL," & _
        "Tipo varchar(50) DEFAULT NULL," & _
        "Nome varchar(50) DEFAULT NULL," & _
        "Minimo double DEFAULT NULL," & _
        "Maximo double DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_exame,id_assinante)," & _
        "UNIQUE KEY Codigo_exame (Codigo_exame)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        ' formularios has no id_assinante column, so every subscriber shares one list. acessos
        ' stores a value in a column of the same name, Codigo_Formulario.
        VetSQL(17) = "CREATE TABLE formularios (" & _
        "Codigo_Formulario int(3) NOT NULL AUTO_INCREMENT," & _
        "Formulario varchar(25) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Formulario)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(18) = "CREATE TABLE fornecedores (" & _
        "Codigo_Fornecedor int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Fornecedor varchar(50) DEFAULT NULL," & _
        "Endereco varchar(50) DEFAULT NULL," & _
        "Bairro varchar(50) DEFAULT NULL," & _
        "CEP varchar(10) DEFAULT NULL," & _
        "Cidade varchar(50) DEFAULT NULL," & _
        "Telefone varchar(50) DEFAULT NULL," & _
        "Email varchar(50) DEFAULT NULL," & _
        "Observacoes text," & _
        "PRIMARY KEY (Codigo_Fornecedor,id_assinante)," & _
        "UNIQUE KEY Codigo_Fornecedor (Codigo_Fornecedor)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        ' The code column here is the accented identifier Código, so queries against honorarios
        ' must spell it with the accent.
        VetSQL(19) = "CREATE TABLE honorarios (" & _
        "Código int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Categoria smallint(5) DEFAULT NULL," & _
        "Procedimento varchar(50) DEFAULT NULL," & _
        "Valor varchar(10) DEFAULT NULL," & _
        "PRIMARY KEY (Código,id_assinante)," & _
        "UNIQUE KEY Código (Código)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(20) = "CREATE TABLE impressos (" & _
        "id_impresso int(5) unsigned NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) unsigned NOT NULL," & _
        "nome varchar(50) CHARACTER SET utf8 DEFAULT NULL," & _
        "rtf text," & _
        "PRIMARY KEY (id_impresso,id_assinante)," & _
        "UNIQUE KEY id_impresso (id_impresso)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(21) = "CREATE TABLE linksinternet (" & _
        "Codigo_Link int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Titulo varchar(50) DEFAULT NULL," & _
        "Link varchar(150) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Link,id_assinante)," & _
        "UNIQUE KEY Codigo_Link (Codigo_Link)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(22) = "CREATE TABLE livrocaixa (" & _
        "Codigo_Referente int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Data varchar(10) DEFAULT NULL," & _
        "Cliente varchar(50) DEFAULT NULL," & _
        "Cidade varchar(40) DEFAULT NULL," & _
        "Referente varchar(50) DEFAULT NULL," & _
        "Veterinario varchar(25) DEFAULT NULL," & _
        "Entrada varchar(12) DEFAULT NULL," & _
        "Saida varchar(12) DEFAULT NULL," & _
        "FormaDePgto varchar(30) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Referente,id_assinante)," & _
        "UNIQUE KEY Codigo_Referente (Codigo_Referente)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(23) = "CREATE TABLE medicamentos (" & _
        "Codigo_Medicamento int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "ESPFARM varchar(50) DEFAULT NULL," & _
        "NOME varchar(100) DEFAULT NULL," & _
        "PRINCATIVO varchar(100) DEFAULT NULL," & _
        "DOSEVALOR varchar(7) DEFAULT NULL," & _
        "DOSEEM varchar(15) DEFAULT NULL," & _
        "APRESENTAC varchar(50) DEFAULT NULL," & _
        "UNIDADE_CONTEM varchar(7) DEFAULT NULL," & _
        "UNIDADE_EM varchar(15) DEFAULT NULL," & _
        "ADMINISTRAR_CADA varchar(5) DEFAULT NULL," & _
        "MEDIDA_TEMPO varchar(15) DEFAULT NULL," & _
        "PERIODO varchar(100) DEFAULT NULL," & _
        "DOSEPRINC varchar(50) DEFAULT NULL," & _
        "DOSEAPRES varchar(200) DEFAULT NULL," & _
        "USO varchar(35) DEFAULT NULL," & _
        "INDICACAO varchar(150) DEFAULT NULL," & _
        "OBSERVACAO varchar(150) DEFAULT NULL," & _
        "LABORATORI varchar(35) DEFAULT NULL," & _
        "LINHA varchar(15) DEFAULT NULL," & _
        "Codigo_EspFarm int(2) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Medicamento,id_assinante)," & _
        "UNIQUE KEY Codigo_Medicamento (Codigo_Medicamento)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(24) = "CREATE TABLE petshop (" & _
        "Codigo_Item int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Produto varchar(30) DEFAULT NULL," & _
        "CodigoDeBarra varchar(20) DEFAULT NULL," & _
        "Data varchar(8) DEFAULT NULL," & _
        "Preco_Compra varchar(11) DEFAULT NULL," & _
        "Codigo_Fornecedor int(10) DEFAULT NULL," & _
        "Preco_Venda varchar(11) DEFAULT NULL," & _
        "Estoque varchar(11) DEFAULT NULL," & _
        "Lucro varchar(10) DEFAULT NULL," & _
        "Calculo varchar(6) DEFAULT NULL," & _
        "Fornecedor varchar(50) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Item,id_assinante)," & _
        "UNIQUE KEY Codigo_Item (Codigo_Item)," & _
        "KEY PetShopCodigo_Fornecedor (Codigo_Fornecedor)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        ' racas is keyed only by Codigo_Raca, and id_assinante may be NULL, so rows are not tied
        ' to a subscriber.
        VetSQL(25) = "CREATE TABLE racas (" & _
        "Codigo_Raca int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) DEFAULT NULL," & _
        "Especie varchar(15) DEFAULT NULL," & _
        "Raca varchar(50) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Raca)," & _
        "KEY RacasCodigo_Raca (Codigo_Raca)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(26) = "CREATE TABLE receitas (" & _
        "Codigo_Receita int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Nome varchar(50) DEFAULT NULL," & _
        "Receita text," & _
        "PRIMARY KEY (Codigo_Receita,id_assinante)," & _
        "UNIQUE KEY Codigo_Receita (Codigo_Receita)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        ' relat_receitas, relat_vendas and vacinasaplicadas use a single-column primary key with a
        ' nullable id_assinante. Each row links codes from other tables to a Data text.
        VetSQL(27) = "CREATE TABLE relat_receitas (" & _
        "Codigo_Relat_Rec int(10) NOT NULL AUTO_INCREMENT," & _
        "Codigo_Medicamento int(10) DEFAULT NULL," & _
        "Codigo_Animal int(10) DEFAULT NULL," & _
        "id_assinante int(4) DEFAULT NULL," & _
        "Data varchar(10) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Relat_Rec)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(28) = "CREATE TABLE relat_vendas (" & _
        "Codigo_Relat_Venda int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) DEFAULT NULL," & _
        "Codigo_Proprietario int(10) DEFAULT NULL," & _
        "Codigo_Item int(10) DEFAULT NULL," & _
        "Unidades int(4) DEFAULT NULL," & _
        "Data varchar(10) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Relat_Venda)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(29) = "CREATE TABLE tosadores (" & _
        "Codigo_Tosador int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Tosador varchar(30) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Tosador,id_assinante)," & _
        "UNIQUE KEY Codigo_Tosador (Codigo_Tosador)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        ' Senha is limited to six characters by varchar(6); MySQL either truncates longer values
        ' or rejects them, depending on its SQL mode.
        VetSQL(30) = "CREATE TABLE usuarios (" & _
        "Cod_Usuario int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Usuario varchar(50) DEFAULT NULL," & _
        "NivelAcesso varchar(1) DEFAULT NULL," & _
        "Profissao varchar(25) DEFAULT NULL," & _
        "Senha varchar(6) DEFAULT NULL," & _
        "PRIMARY KEY (Cod_Usuario,id_assinante)," & _
        "UNIQUE KEY Cod_Usuario (Cod_Usuario)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"


        VetSQL(31) = "CREATE TABLE vacinas (" & _
        "Codigo_Vacina int(5) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(3) NOT NULL," & _
        "Vacina varchar(50) CHARACTER SET utf8 DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Vacina,id_assinante)," & _
        "UNIQUE KEY Codigo_Vacina (Codigo_Vacina)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(32) = "CREATE TABLE vacinasaplicadas (" & _
        "Codigo_VacinaAplicada int(10) unsigned NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(10) DEFAULT NULL," & _
        "Codigo_Animal int(10) DEFAULT NULL," & _
        "VacinaAplicada varchar(50) CHARACTER SET utf8 DEFAULT NULL," & _
        "Data varchar(10) CHARACTER SET utf8 DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_VacinaAplicada)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"

        VetSQL(33) = "CREATE TABLE vendedores (" & _
        "Codigo_Vendedor int(10) NOT NULL AUTO_INCREMENT," & _
        "id_assinante int(4) NOT NULL," & _
        "Vendedor varchar(25) DEFAULT NULL," & _
        "PRIMARY KEY (Codigo_Vendedor,id_assinante)," & _
        "UNIQUE KEY Codigo_Vendedor (Codigo_Vendedor)" & _
        ") ENGINE=InnoDB DEFAULT CHARSET=utf8;"



        ' Do...Loop Until checks its condition after the body, so index 0 is always attempted. The
        ' Try around each statement lets a failing CREATE, such as one for a table that already
        ' exists, be reported while the loop moves on to the next index.
        Dim i As Integer = 0
        Do
            Try
                ' For every statement, the text is assigned first, then CriaComandoSQL is called,
                ' and then ExecutaSQL, in that order.
                bd.ComandoSQL = VetSQL(i)
                bd.CriaComandoSQL()
                If bd.ExecutaSQL = False Then
                    MsgBox("Falha ao criar tabela " & i.ToString)
                Else
                    MsgBox("Criada a tabela " & i.ToString)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            i = i + 1
        Loop Until i > 33

        ' The connection is closed only after all thirty-four statements have run. Abrir sits
        ' outside any Try, so an error while opening stops the method before the loop starts.
        bd.Fechar()

    End Sub

    ''' <summary>
    ''' Returns True immediately when EDemo() is False, with no query and no message. In demo mode
    ''' it counts the current subscriber's rows in the named table and allows a new record only
    ''' while that count is below the table's limit.
    ''' </summary>
    Public Function PodeCadastrar(ByVal pasta As String) As Boolean
        'Caso for EDemo não pode cadastrar registro acima do maximo.

        Dim res As Boolean = True

        Dim nregistros As Integer = 0
        ' This initial 10 is overwritten by the Select in demo mode, where the Case Else branch
        ' gives 20, and is not used otherwise.
        Dim nmaximo As Integer = 10
        If EDemo() Then

            ' The name is lowercased before matching, so "Clientes" also gets the limit of 50. Any
            ' name not listed falls through to 20.
            Select Case pasta.ToLower
                Case "clientes" : nmaximo = 50
                Case "animais" : nmaximo = 100
                Case "fornecedores" : nmaximo = 3
                Case "petshop" : nmaximo = 30
                Case "bthorarios" : nmaximo = 100
                Case Else : nmaximo = 20
            End Select

            Dim bd0 As New ClasseBancoDados("")
            bd0.Abrir()
            Try
                ' pasta becomes the table name and VG.Id_do_Assinante becomes the filter. If the
                ' query throws, the empty Catch leaves nregistros at 0, so the record is allowed
                ' and the message reports record 1.
                nregistros = bd0.NumeroDeRegistros("SELECT * FROM " & pasta.ToLower & " WHERE id_assinante = " & VG.Id_do_Assinante)
            Catch ex As Exception
            End Try

            ' With "clientes" and 50 existing rows, 50 >= 50 gives False. With 49 rows the record
            ' is allowed and the message reads "Cadastro n° 50 de 50".
            If nregistros >= nmaximo Then
                res = False
            End If
            ' Fechar runs before either message box, so the connection is not held open while the
            ' user reads it.
            bd0.Fechar()
            If res = False Then
                MsgBox("Atingido número máximo de registros permitidos para a pasta " & pasta, MsgBoxStyle.Information, "Ralsanex Demonstrativo")
            Else
                MsgBox("Cadastro n° " & (nregistros + 1).ToString & " de " & CStr(nmaximo) & " registros permitidos.", MsgBoxStyle.OkOnly, "Ralsanex Demonstrativo")
            End If
        End If

        Return res
    End Function

    ''' <summary>
    ''' Loads the id_assinante of every matching row into a DataTable and returns the row count. On
    ''' any error it shows the full exception text and returns 0, so a result of 0 can mean either
    ''' no rows or a failure. Fechar runs in both cases.
    ''' </summary>
    Public Function TotalDeRegistroAssinante(ByVal tabela As String, ByVal id As Integer) As Integer
        Dim sql As String = "Select id_assinante FROM " & tabela & " WHERE id_assinante = " & id.ToString
        Dim DT As New DataTable
        Dim total As Integer = 0
        Dim bd As New ClasseBancoDados("")
        bd.Abrir()
        Try
            DT = bd.RetornaTable(sql)
            total = DT.Rows.Count
        Catch ex As Exception
            MsgBox(ex.ToString, vbOKOnly, "Total de Registros")
        End Try
        bd.Fechar()
        Return total
    End Function

    ''' <summary>
    ''' Returns the highest value of the Nome_Id column in Pasta, as text, across all subscribers,
    ''' because the query has no id_assinante filter. For example, ids 3, 7 and 12 give "12". This
    ''' method has no Try, so errors from the query reach the caller.
    ''' </summary>
    Public Function RetornaUltimoId(ByVal Pasta As String, ByVal Nome_Id As String) As String

        Dim bd As New ClasseBancoDados("")
        bd.Abrir()

        Dim sql As String = "Select MAX(" & Nome_Id & ") FROM " & Pasta
        bd.AtivaRdrRegistro(sql)
        ' The return value of Read is not checked. An aggregate MAX without GROUP BY always
        ' returns exactly one row, even when the table is empty.
        bd.rdrRegistro.Read()
        ' On an empty table MAX returns NULL, which arrives as DBNull, and its ToString is the
        ' empty string. The check below turns that into "0".
        Dim UltimoId As String = bd.rdrRegistro(0).ToString
        bd.Fechar()

        If UltimoId.Length = 0 Then UltimoId = "0"

        Return UltimoId

    End Function

    ''' <summary>
    ''' Runs any SQL text and returns the first column of its first row. It returns "" when there is
    ''' no row, because Read returns False and the read that follows throws. It also returns "" when
    ''' the value is NULL, or on any other error inside the Try. AtivaRdrRegistro sits outside the
    ''' Try, so anything it throws reaches the caller.
    ''' </summary>
    Public Function RetornaConteudoCampo(ByVal sql As String) As String

        Dim RES As String = ""

        Dim bd As New ClasseBancoDados("")
        bd.Abrir()
        bd.AtivaRdrRegistro(sql)
        Try
            bd.rdrRegistro.Read()
            ' Assigning the Object to a String converts it: a number becomes its text, while a
            ' DBNull throws, and the empty Catch turns that into the empty result.
            RES = bd.rdrRegistro(0)
        Catch ex As Exception
        End Try
        bd.Fechar()

        Return RES

    End Function

    ''' <summary>
    ''' peso is taken in kilograms and converted to grams before the power. Species must match
    ''' exactly in uppercase. Any other species leaves K at 0, so the result is 0.
    ''' </summary>
    Public Function SuperficeCorporea(ByVal especie As String, ByVal peso As Double) As Object
        ' The value is K times the weight in grams raised to 0.6666, divided by 10000. Because ^
        ' binds tighter than *, the power applies only to the grams. Example: CANINA at 10 kg
        ' gives 10000 g, 10000^0.6666 ≈ 463.9, and 10.1 × 463.9 × 0.0001 ≈ 0.47. FELINA at 4 kg
        ' gives about 0.25.
        Dim smc As Double = 0 'Superficie de massa corporal
        Dim K As Double = 0
        Dim Peso_Em_Gramas As Double = peso * 1000

        Select Case especie
            Case "CANINA" : K = 10.1
            Case "FELINA" : K = 10
        End Select
        smc = K * Peso_Em_Gramas ^ 0.6666 * 0.0001

        ' The Double result is returned boxed as Object, so callers have to convert it back before
        ' using it as a number.
        Return smc


    End Function

    ''' <summary>
    ''' Rewrites text so it can sit inside a single-quoted SQL literal. Apostrophes are doubled
    ''' first; if the double-quote step ran first, its inserted '' would then be doubled again.
    ''' Example: a'b"c;d\e becomes a''b''c,d|e. Because a double quote becomes two apostrophes, it
    ''' is stored as a single apostrophe.
    ''' </summary>
    Public Function SanitizaCampo(ByVal texto As String) As String
        texto = Replace(texto, "'", "''")
        texto = Replace(texto, Chr(34), "''")
        ' Semicolons and backslashes are replaced rather than escaped, so the stored text itself
        ' changes: ; becomes a comma and \ becomes |. As a result, no backslash reaches the
        ' literal, where MySQL's default mode would treat it as an escape character.
        texto = Replace(texto, ";", ",")
        texto = Replace(texto, Chr(92), "|")

        Return texto
    End Function

End Class
