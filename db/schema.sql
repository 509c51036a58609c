CREATE TABLE acessos (
  Codigo_Acesso int(8) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) DEFAULT NULL,
  Codigo_Formulario int(3) DEFAULT NULL,
  data_hora datetime DEFAULT NULL,
  Cod_Usuario int(3) DEFAULT NULL,
  acao int(1) DEFAULT NULL,
  CodigoDoRegistro int(8) DEFAULT NULL,
  PRIMARY KEY (Codigo_Acesso)
);

CREATE TABLE agendadecompromissos (
  Codigo_Compromisso int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Data varchar(10) DEFAULT NULL,
  Compromissos text,
  PRIMARY KEY (Codigo_Compromisso,id_assinante),
  UNIQUE KEY Codigo_Compromisso (Codigo_Compromisso)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE agendatelefonica (
  Codigo_Nome int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Nome varchar(50) DEFAULT NULL,
  Fone varchar(50) DEFAULT NULL,
  Endereco varchar(50) DEFAULT NULL,
  Bairro varchar(40) DEFAULT NULL,
  Cidade varchar(40) DEFAULT NULL,
  Estado varchar(2) DEFAULT NULL,
  CEP varchar(10) DEFAULT NULL,
  Email varchar(60) DEFAULT NULL,
  PRIMARY KEY (Codigo_Nome,id_assinante),
  UNIQUE KEY Codigo_Nome (Codigo_Nome)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE alimentos (
  Alimento varchar(20) DEFAULT NULL,
  MatSeca varchar(16) DEFAULT NULL,
  ProtBruta varchar(16) DEFAULT NULL,
  ProtDigest varchar(16) DEFAULT NULL,
  Fibra varchar(16) DEFAULT NULL,
  NDT varchar(16) DEFAULT NULL,
  Tipo varchar(10) DEFAULT NULL,
  LMax varchar(4) DEFAULT NULL,
  PMax varchar(4) DEFAULT NULL,
  Cod_Alimento int(12) NOT NULL DEFAULT '0',
  PRIMARY KEY (Cod_Alimento)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE animais (
  Codigo_Animal int(10) unsigned NOT NULL AUTO_INCREMENT,
  id_assinante int(4) unsigned NOT NULL DEFAULT '0',
  Codigo_Proprietario int(10) DEFAULT NULL,
  Codigo_Raca int(10) DEFAULT '876',
  NomeCompleto varchar(50) DEFAULT NULL,
  NomeAnimal varchar(25) DEFAULT NULL,
  Sexo varchar(1) DEFAULT NULL,
  NascDia varchar(2) DEFAULT NULL,
  NascMes varchar(2) DEFAULT NULL,
  NascAno varchar(4) DEFAULT NULL,
  Especie varchar(10) DEFAULT NULL,
  Raca varchar(25) DEFAULT NULL,
  Peso varchar(10) DEFAULT NULL,
  Pelagem varchar(25) DEFAULT NULL,
  Identificacao varchar(15) DEFAULT NULL,
  DataAlteracao varchar(10) DEFAULT NULL,
  RelatorioClinico text,
  DataRetorno varchar(10) DEFAULT NULL,
  RetornoPara varchar(75) DEFAULT NULL,
  UltimaVacina1 varchar(50) DEFAULT NULL,
  ProximaVacina1 varchar(50) DEFAULT NULL,
  DataDaUltimaVacina1 varchar(10) DEFAULT NULL,
  DataDaProximaVacina1 varchar(10) DEFAULT NULL,
  UltimaVacina2 varchar(50) DEFAULT NULL,
  ProximaVacina2 varchar(50) DEFAULT NULL,
  DataDaUltimaVacina2 varchar(10) DEFAULT NULL,
  DataDaProximaVacina2 varchar(10) DEFAULT NULL,
  RelatorioDeVacinas text,
  RelatorioBanhoTosa text,
  RelatorioHospedagem text,
  HospedagemEntrada varchar(10) DEFAULT NULL,
  HospedagemSaida varchar(10) DEFAULT NULL,
  VacinaAplicadaDomicilio varchar(1) DEFAULT NULL,
  Obito varchar(1) DEFAULT NULL,
  FotoAnimal varchar(50) DEFAULT NULL,
  Inativo varchar(1) DEFAULT NULL,
  PRIMARY KEY (id_assinante,Codigo_Animal),
  UNIQUE KEY Codigo_Animal (Codigo_Animal),
  KEY AnimaisCodigo_Proprietario (Codigo_Proprietario)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE assinantes (
  id_assinante int(4) NOT NULL AUTO_INCREMENT,
  vet1 varchar(50) CHARACTER SET utf8 DEFAULT NULL,
  vet2 varchar(50) CHARACTER SET utf8 DEFAULT NULL,
  vet3 varchar(50) CHARACTER SET utf8 DEFAULT NULL,
  crmv1 varchar(13) CHARACTER SET utf8 DEFAULT NULL,
  crmv2 varchar(13) CHARACTER SET utf8 DEFAULT NULL,
  crmv3 varchar(13) CHARACTER SET utf8 DEFAULT NULL,
  endereco varchar(36) CHARACTER SET utf8 DEFAULT NULL,
  bairro varchar(15) CHARACTER SET utf8 DEFAULT NULL,
  cidade varchar(18) CHARACTER SET utf8 DEFAULT NULL,
  id_cidade int(10) unsigned DEFAULT NULL,
  estado varchar(2) CHARACTER SET utf8 DEFAULT NULL,
  cep varchar(10) CHARACTER SET utf8 DEFAULT NULL,
  fone varchar(15) CHARACTER SET utf8 DEFAULT NULL,
  clinica varchar(35) CHARACTER SET utf8 DEFAULT NULL,
  cpf varchar(14) CHARACTER SET utf8 DEFAULT NULL,
  cnpj varchar(14) CHARACTER SET utf8 DEFAULT NULL,
  proprietario varchar(50) CHARACTER SET utf8 DEFAULT NULL,
  data_assinatura varchar(12) DEFAULT NULL,
  email varchar(60) CHARACTER SET utf8 DEFAULT NULL,
  observacoes text CHARACTER SET utf8,
  senha varchar(8) CHARACTER SET utf8 DEFAULT NULL,
  aviso varchar(60) CHARACTER SET utf8 DEFAULT NULL,
  gmail_email varchar(60) CHARACTER SET utf8 DEFAULT NULL,
  gmail_senha varchar(15) CHARACTER SET utf8 COLLATE utf8_persian_ci DEFAULT NULL,
  direitos varchar(1) DEFAULT NULL,
  data_venc_assinatura varchar(12) DEFAULT NULL,
  PRIMARY KEY (id_assinante)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE bthorarios (
  Codigo_Horarios int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Data varchar(10) DEFAULT NULL,
  Hora varchar(5) DEFAULT NULL,
  Codigo_Tosador int(10) DEFAULT NULL,
  Promocao varchar(1) DEFAULT NULL,
  Codigo_Animal int(10) DEFAULT NULL,
  Procedimento varchar(25) DEFAULT NULL,
  Codigo_Proprietario int(10) DEFAULT NULL,
  Credito varchar(15) DEFAULT NULL,
  Pago varchar(1) DEFAULT NULL,
  Transporte varchar(1) DEFAULT NULL,
  Status varchar(1) DEFAULT NULL,
  Codigo_Procedimento int(10) DEFAULT NULL,
  PRIMARY KEY (Codigo_Horarios,id_assinante),
  UNIQUE KEY IndiceData (Codigo_Horarios),
  KEY btHorariosData (Data)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE btlembretes (
  Codigo_Lembrete int(10) unsigned NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL DEFAULT '0',
  LEMBRETE text,
  Data varchar(10) DEFAULT NULL,
  Despesa varchar(15) DEFAULT NULL,
  PRIMARY KEY (Codigo_Lembrete,id_assinante),
  UNIQUE KEY Codigo_Lembrete (Codigo_Lembrete)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE btprecos (
  Codigo_Precos int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Codigo_Raca smallint(5) DEFAULT NULL,
  Codigo_Procedimento int(10) DEFAULT NULL,
  Valor varchar(15) DEFAULT NULL,
  PRIMARY KEY (Codigo_Precos,id_assinante),
  UNIQUE KEY Codigo_Precos (Codigo_Precos),
  KEY COD_RACA (Codigo_Raca),
  KEY PROCEDIMENTO (Codigo_Procedimento)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE btprocedimentos (
  Codigo_Procedimento int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Procedimento varchar(25) DEFAULT NULL,
  Antigo_Codigo_Procedimento int(10) DEFAULT NULL,
  PRIMARY KEY (Codigo_Procedimento,id_assinante),
  UNIQUE KEY Codigo_Procedimento (Codigo_Procedimento)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE clientes (
  Codigo_Proprietario int(10) NOT NULL AUTO_INCREMENT,
  Antigo_Codigo_Proprietario int(10) DEFAULT NULL,
  id_assinante int(4) NOT NULL,
  NomeCompleto varchar(50) DEFAULT NULL,
  Categoria varchar(1) DEFAULT 'B',
  DataAlteracao varchar(10) DEFAULT NULL,
  CPF varchar(14) DEFAULT NULL,
  Cidade varchar(30) DEFAULT NULL,
  Estado varchar(2) DEFAULT NULL,
  Endereco varchar(50) DEFAULT NULL,
  EndComercial varchar(50) DEFAULT NULL,
  Bairro varchar(40) DEFAULT NULL,
  CEP varchar(10) DEFAULT NULL,
  Fone varchar(50) DEFAULT NULL,
  Email varchar(60) DEFAULT NULL,
  Veterinario varchar(30) DEFAULT NULL,
  Credito varchar(15) DEFAULT NULL,
  RelatFinanceiro text,
  Devedor varchar(1) DEFAULT NULL,
  ClienteBanhoTosa varchar(1) DEFAULT NULL,
  DataDivida varchar(10) DEFAULT NULL,
  SaldoDevedor varchar(15) DEFAULT NULL,
  Lembrete varchar(100) DEFAULT NULL,
  Convenio varchar(50) DEFAULT NULL,
  FormaPag varchar(30) DEFAULT NULL,
  PRIMARY KEY (Codigo_Proprietario,id_assinante),
  UNIQUE KEY Codigo_Proprietario (Codigo_Proprietario)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE clin_horarios (
  Codigo_Horarios int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Data varchar(10) DEFAULT NULL,
  Horario varchar(5) DEFAULT NULL,
  Veterinario varchar(30) DEFAULT NULL,
  Codigo_Animal int(10) DEFAULT NULL,
  Procedimento varchar(50) DEFAULT NULL,
  Codigo_Proprietario int(10) DEFAULT NULL,
  Valor varchar(15) DEFAULT NULL,
  Pago varchar(1) DEFAULT NULL,
  Domic varchar(1) DEFAULT NULL,
  PRIMARY KEY (Codigo_Horarios,id_assinante),
  UNIQUE KEY Codigo_Horarios (Codigo_Horarios)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE contaspagar (
  Codigo_ContasPagar int(6) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  DtParaPgto varchar(8) DEFAULT NULL,
  ValorCompra varchar(11) DEFAULT NULL,
  RelCompra text,
  ValorDespesas varchar(11) DEFAULT NULL,
  RelDespesas text,
  PagoCompra varchar(1) DEFAULT NULL,
  PagoDespesas varchar(1) DEFAULT NULL,
  Referente text,
  PRIMARY KEY (Codigo_ContasPagar,id_assinante)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE convenios (
  Codigo_Convenio int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Convenio varchar(30) DEFAULT NULL,
  Beneficio varchar(50) DEFAULT NULL,
  PRIMARY KEY (Codigo_Convenio,id_assinante),
  UNIQUE KEY Codigo_Convenio (Codigo_Convenio)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE espfarm (
  Codigo_EspFarm int(5) NOT NULL AUTO_INCREMENT,
  Descritivo varchar(50) DEFAULT NULL,
  id_assinante int(3) DEFAULT NULL,
  PRIMARY KEY (Codigo_EspFarm)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE estudos (
  Codigo_Estudo int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Especialidade varchar(15) DEFAULT NULL,
  Titulo varchar(20) DEFAULT NULL,
  Estudo text,
  PRIMARY KEY (Codigo_Estudo,id_assinante),
  UNIQUE KEY Codigo_Estudo (Codigo_Estudo)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE ex_laboratorio (
  Codigo_exame int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Especie varchar(10) DEFAULT NULL,
  Tipo varchar(50) DEFAULT NULL,
  Nome varchar(50) DEFAULT NULL,
  Minimo double DEFAULT NULL,
  Maximo double DEFAULT NULL,
  PRIMARY KEY (Codigo_exame,id_assinante),
  UNIQUE KEY Codigo_exame (Codigo_exame)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE formularios (
  Codigo_Formulario int(3) NOT NULL AUTO_INCREMENT,
  Formulario varchar(25) DEFAULT NULL,
  PRIMARY KEY (Codigo_Formulario)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE fornecedores (
  Codigo_Fornecedor int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Fornecedor varchar(50) DEFAULT NULL,
  Endereco varchar(50) DEFAULT NULL,
  Bairro varchar(50) DEFAULT NULL,
  CEP varchar(10) DEFAULT NULL,
  Cidade varchar(50) DEFAULT NULL,
  Telefone varchar(50) DEFAULT NULL,
  Email varchar(50) DEFAULT NULL,
  Observacoes text,
  PRIMARY KEY (Codigo_Fornecedor,id_assinante),
  UNIQUE KEY Codigo_Fornecedor (Codigo_Fornecedor)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE honorarios (
  Código int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Categoria smallint(5) DEFAULT NULL,
  Procedimento varchar(50) DEFAULT NULL,
  Valor varchar(10) DEFAULT NULL,
  PRIMARY KEY (Código,id_assinante),
  UNIQUE KEY Código (Código)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE impressos (
  id_impresso int(5) unsigned NOT NULL AUTO_INCREMENT,
  id_assinante int(4) unsigned NOT NULL,
  nome varchar(50) CHARACTER SET utf8 DEFAULT NULL,
  rtf text,
  PRIMARY KEY (id_impresso,id_assinante),
  UNIQUE KEY id_impresso (id_impresso)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE linksinternet (
  Codigo_Link int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Titulo varchar(50) DEFAULT NULL,
  Link varchar(150) DEFAULT NULL,
  PRIMARY KEY (Codigo_Link,id_assinante),
  UNIQUE KEY Codigo_Link (Codigo_Link)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE livrocaixa (
  Codigo_Referente int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Data varchar(10) DEFAULT NULL,
  Cliente varchar(50) DEFAULT NULL,
  Cidade varchar(40) DEFAULT NULL,
  Referente varchar(50) DEFAULT NULL,
  Veterinario varchar(25) DEFAULT NULL,
  Entrada varchar(12) DEFAULT NULL,
  Saida varchar(12) DEFAULT NULL,
  FormaDePgto varchar(30) DEFAULT NULL,
  PRIMARY KEY (Codigo_Referente,id_assinante),
  UNIQUE KEY Codigo_Referente (Codigo_Referente)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE medicamentos (
  Codigo_Medicamento int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  ESPFARM varchar(50) DEFAULT NULL,
  NOME varchar(100) DEFAULT NULL,
  PRINCATIVO varchar(100) DEFAULT NULL,
  DOSEVALOR varchar(7) DEFAULT NULL,
  DOSEEM varchar(15) DEFAULT NULL,
  APRESENTAC varchar(50) DEFAULT NULL,
  UNIDADE_CONTEM varchar(7) DEFAULT NULL,
  UNIDADE_EM varchar(15) DEFAULT NULL,
  ADMINISTRAR_CADA varchar(5) DEFAULT NULL,
  MEDIDA_TEMPO varchar(15) DEFAULT NULL,
  PERIODO varchar(100) DEFAULT NULL,
  DOSEPRINC varchar(50) DEFAULT NULL,
  DOSEAPRES varchar(200) DEFAULT NULL,
  USO varchar(35) DEFAULT NULL,
  INDICACAO varchar(150) DEFAULT NULL,
  OBSERVACAO varchar(150) DEFAULT NULL,
  LABORATORI varchar(35) DEFAULT NULL,
  LINHA varchar(15) DEFAULT NULL,
  Codigo_EspFarm int(2) DEFAULT NULL,
  PRIMARY KEY (Codigo_Medicamento,id_assinante),
  UNIQUE KEY Codigo_Medicamento (Codigo_Medicamento)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE petshop (
  Codigo_Item int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Produto varchar(30) DEFAULT NULL,
  CodigoDeBarra varchar(20) DEFAULT NULL,
  Data varchar(8) DEFAULT NULL,
  Preco_Compra varchar(11) DEFAULT NULL,
  Codigo_Fornecedor int(10) DEFAULT NULL,
  Preco_Venda varchar(11) DEFAULT NULL,
  Estoque varchar(11) DEFAULT NULL,
  Lucro varchar(10) DEFAULT NULL,
  Calculo varchar(6) DEFAULT NULL,
  Fornecedor varchar(50) DEFAULT NULL,
  PRIMARY KEY (Codigo_Item,id_assinante),
  UNIQUE KEY Codigo_Item (Codigo_Item),
  KEY PetShopCodigo_Fornecedor (Codigo_Fornecedor)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE racas (
  Codigo_Raca int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) DEFAULT NULL,
  Especie varchar(15) DEFAULT NULL,
  Raca varchar(50) DEFAULT NULL,
  PRIMARY KEY (Codigo_Raca),
  KEY RacasCodigo_Raca (Codigo_Raca)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE receitas (
  Codigo_Receita int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Nome varchar(50) DEFAULT NULL,
  Receita text,
  PRIMARY KEY (Codigo_Receita,id_assinante),
  UNIQUE KEY Codigo_Receita (Codigo_Receita)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE relat_receitas (
  Codigo_Relat_Rec int(10) NOT NULL AUTO_INCREMENT,
  Codigo_Medicamento int(10) DEFAULT NULL,
  Codigo_Animal int(10) DEFAULT NULL,
  id_assinante int(4) DEFAULT NULL,
  Data varchar(10) DEFAULT NULL,
  PRIMARY KEY (Codigo_Relat_Rec)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE relat_vendas (
  Codigo_Relat_Venda int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) DEFAULT NULL,
  Codigo_Proprietario int(10) DEFAULT NULL,
  Codigo_Item int(10) DEFAULT NULL,
  Unidades int(4) DEFAULT NULL,
  Data varchar(10) DEFAULT NULL,
  PRIMARY KEY (Codigo_Relat_Venda)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE tosadores (
  Codigo_Tosador int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Tosador varchar(30) DEFAULT NULL,
  PRIMARY KEY (Codigo_Tosador,id_assinante),
  UNIQUE KEY Codigo_Tosador (Codigo_Tosador)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE usuarios (
  Cod_Usuario int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Usuario varchar(50) DEFAULT NULL,
  NivelAcesso varchar(1) DEFAULT NULL,
  Profissao varchar(25) DEFAULT NULL,
  Senha varchar(6) DEFAULT NULL,
  PRIMARY KEY (Cod_Usuario,id_assinante),
  UNIQUE KEY Cod_Usuario (Cod_Usuario)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE vacinas (
  Codigo_Vacina int(5) NOT NULL AUTO_INCREMENT,
  id_assinante int(3) NOT NULL,
  Vacina varchar(50) CHARACTER SET utf8 DEFAULT NULL,
  PRIMARY KEY (Codigo_Vacina,id_assinante),
  UNIQUE KEY Codigo_Vacina (Codigo_Vacina)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE vacinasaplicadas (
  Codigo_VacinaAplicada int(10) unsigned NOT NULL AUTO_INCREMENT,
  id_assinante int(10) DEFAULT NULL,
  Codigo_Animal int(10) DEFAULT NULL,
  VacinaAplicada varchar(50) CHARACTER SET utf8 DEFAULT NULL,
  Data varchar(10) CHARACTER SET utf8 DEFAULT NULL,
  PRIMARY KEY (Codigo_VacinaAplicada)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE vendedores (
  Codigo_Vendedor int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Vendedor varchar(25) DEFAULT NULL,
  PRIMARY KEY (Codigo_Vendedor,id_assinante),
  UNIQUE KEY Codigo_Vendedor (Codigo_Vendedor)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- Read by the program and absent from CriarTabelasMySQL.
ALTER TABLE usuarios
  ADD CRMV varchar(13) DEFAULT NULL,
  ADD Cabecalho varchar(1) DEFAULT 'S',
  ADD Cab_Ind varchar(1) DEFAULT 'N',
  ADD Logotipo varchar(1) DEFAULT 'N';

CREATE TABLE atendimentos (
  Codigo_Atendimento int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Codigo_Animal int(10) DEFAULT NULL,
  Data varchar(10) DEFAULT NULL,
  Atendimento text,
  PRIMARY KEY (Codigo_Atendimento)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE castracoes (
  Codigo_Castracao int(10) NOT NULL AUTO_INCREMENT,
  id_assinante int(4) NOT NULL,
  Codigo_Animal int(10) DEFAULT NULL,
  DataCastracao varchar(10) DEFAULT NULL,
  DataPrevista varchar(10) DEFAULT NULL,
  DataCadastro varchar(10) DEFAULT NULL,
  Obs varchar(255) DEFAULT NULL,
  PRIMARY KEY (Codigo_Castracao)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

CREATE TABLE versoes (
  Data varchar(8) DEFAULT NULL,
  versao varchar(20) DEFAULT NULL,
  Descritivo text
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

-- FormPetShopVendas books each sale in livrocaixa for the client, in the column that
-- FormCadastroLivroCaixa writes (CODIGO_PROPRIETARIO).
ALTER TABLE livrocaixa ADD COLUMN IF NOT EXISTS Codigo_Proprietario int(10) DEFAULT NULL;

-- Livro Caixa: FormCadastroLivroCaixa reads Haver with the entry's client (Codigo_Proprietario).
ALTER TABLE livrocaixa ADD COLUMN IF NOT EXISTS Haver varchar(12) DEFAULT NULL;
