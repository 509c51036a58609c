-- Data a fresh installation needs: the demo subscriber of the settings (direitos 'D'), its user,
-- species and breeds, vaccines and the templates of printed documents.
INSERT INTO assinantes (id_assinante, vet1, crmv1, endereco, bairro, cidade, id_cidade, estado, cep, fone,
  clinica, proprietario, data_assinatura, email, direitos)
VALUES (1, 'Veterinário Demonstração', 'CRMV-SP 00000', 'Rua Exemplo, 100', 'Centro', 'São Paulo', 1, 'SP',
  '00000-000', '(00) 0000-0000', 'Clínica Veterinária Demonstração', 'Demonstração', '20260101',
  'clinica@example.com', 'D');

INSERT INTO usuarios (Cod_Usuario, id_assinante, Usuario, NivelAcesso, Profissao, Senha, CRMV, Cabecalho, Cab_Ind, Logotipo)
VALUES (1, 1, 'Administrador', '9', 'Veterinário', '123456', 'CRMV-SP 00000', 'S', 'N', 'N');

INSERT INTO racas (id_assinante, Especie, Raca) VALUES
  (1, 'CANINA', 'SRD'), (1, 'CANINA', 'Poodle'), (1, 'CANINA', 'Labrador'), (1, 'CANINA', 'Pastor Alemão'),
  (1, 'FELINA', 'SRD'), (1, 'FELINA', 'Siamês'), (1, 'FELINA', 'Persa');

INSERT INTO vacinas (id_assinante, Vacina) VALUES
  (1, 'Antirrábica'), (1, 'V8'), (1, 'V10'), (1, 'Giárdia'), (1, 'Gripe Canina'), (1, 'V4 Felina'), (1, 'V5 Felina');

-- Servers (issue 8, S2): the version in use, which "Atualizar Aplicativo" compares with the build.
INSERT INTO versoes (Data, versao, Descritivo) VALUES ('20260101', '1.0.0.0', 'Versão inicial');

-- Templates of printed documents (FormCadastroAnimais, ClasseVisualizarImpPadrao): one for each name that
-- VisualizarImpresso handles. Stored as the program stores them: ~ for a backslash, ¨ for an apostrophe.
-- Cabeçalho and the documents printed without header are whole RTF documents; the others are bodies
-- that follow the header.
INSERT INTO impressos (id_assinante, nome, rtf) VALUES
  (1, 'Cabeçalho',
   '{~rtf1~ansi~ansicpg1252~deff0{~fonttbl{~f0~fmodern~fcharset0 Courier New;}}~viewkind4~uc1~pard~qc~f0~fs28~b Cl~¨ednica Veterin~¨e1ria Demonstra~¨e7~¨e3o~b0~fs20~par Veterin~¨e1rio Demonstra~¨e7~¨e3o - CRMV-SP 00000~par Rua Exemplo, 100 - Centro - S~¨e3o Paulo-SP - Fone: (00) 0000-0000~par __________________________________________________~par~pard~par }'),
  (1, 'Recibo',
   '~pard~qc~b~fs24 RECIBO~b0~fs20~par~par~pard~qj Recebi de XNOMECOMPLETO a import~¨e2ncia de R$ XVARIAVEL3 XVARIAVEL2, referente aos servi~¨e7os veterin~¨e1rios prestados ao animal XNOMEANIMAL.~par~par~pard~qr Vdados4, XVARIAVEL1~par~par~pard~qc ______________________________~par Vdados1 - Vdados9~par'),
  (1, 'Atestado de Saúde',
   '~pard~qc~b~fs24 ATESTADO DE SA~¨daDE~b0~fs20~par~par~pard~qj Atesto, para os devidos fins, que examinei o animal XNOMEANIMAL, esp~¨e9cie XESPECIE, ra~¨e7a XRACA, sexo XVARIAVEL2, pelagem XPELAGEM, peso XPESO kg, de propriedade de XNOMECOMPLETO, e que o mesmo se encontra em bom estado de sa~¨fade, sem sinais cl~¨ednicos de doen~¨e7as infectocontagiosas.~par~par~pard~qr Vdados4, XVARIAVEL1~par~par~pard~qc ______________________________~par Vdados1 - Vdados9~par'),
  (1, 'Aviso de Vencimento de Vacinas',
   '~pard~qc~b~fs24 AVISO DE VENCIMENTO DE VACINAS~b0~fs20~par~par~pard~ql Prezado(a) XVARIAVEL1,~par~par Lembramos que as vacinas abaixo vencem nas datas indicadas:~par~par~ul~b Animal               Aplicada   Vacina               Retorno    Vacina XVARIAVEL2~ulnone~b0~par~par Vdados8 - Fone: Vdados7~par'),
  (1, 'Atestado Vacinação Antirrábica',
   '~pard~qc~b~fs24 ATESTADO DE VACINA~¨c7~¨c3O ANTIRR~¨c1BICA~b0~fs20~par~par~pard~qj Atesto que o animal XNOMEANIMAL, esp~¨e9cie XESPECIE, ra~¨e7a XRACA, de propriedade de XNOMECOMPLETO, residente em XENDERECO, XCIDADE-XESTADO, foi vacinado contra a raiva em XDATADAULTIMAVACINA1 com vacina do laborat~¨f3rio XVARIAVEL1, partida XVARIAVEL2.~par~par~pard~qc ______________________________~par Vdados1 - Vdados9~par'),
  (1, 'Carteira de Vacina Descartável',
   '~pard~qc~b~fs24 CARTEIRA DE VACINA~b0~fs20~par~par~pard~ql Animal: XNOMEANIMAL    Esp~¨e9cie: XESPECIE    Ra~¨e7a: XRACA~par Propriet~¨e1rio: XNOMECOMPLETO~par~par~b Data         Vacina~b0~par XVARIAVEL1~par Vdados8 - Vdados1 - Vdados9~par'),
  (1, 'Nota Promissória',
   '~pard~qc~b~fs24 NOTA PROMISS~¨d3RIA~b0~fs20~par~par~pard~qj Valor: R$ XVARIAVEL1    Vencimento: XVARIAVEL2~par~par No vencimento pagarei por esta ~¨fanica via de nota promiss~¨f3ria a Vdados8, ou ~¨e0 sua ordem, a quantia de R$ XVARIAVEL1 em moeda corrente.~par~par Emitente: XNOMECOMPLETO~par CPF: XCPF~par Endere~¨e7o: XENDERECO, XBAIRRO, XCIDADE-XESTADO~par~par~pard~qc ______________________________~par XNOMECOMPLETO~par'),
  (1, 'Aviso de Honorários',
   '~pard~qc~b~fs24 AVISO DE HONOR~¨c1RIOS~b0~fs20~par~par~pard~qj Prezado(a) XNOMECOMPLETO,~par~par Informamos que os honor~¨e1rios referentes ao atendimento de XNOMEANIMAL somam R$ XSALDODEVEDOR.~par~par~pard~qr Vdados4, XVARIAVEL1~par~par~pard~qc ______________________________~par Vdados1 - Vdados9~par'),
  (1, 'Carta de Cobrança',
   '~pard~qr Vdados4, XVARIAVEL1~par~par~pard~qj Prezado(a) XNOMECOMPLETO,~par~par Consta em aberto em nossos registros o valor de R$ XSALDODEVEDOR, desde XDATADIVIDA. Pedimos a gentileza de entrar em contato para regularizar o d~¨e9bito.~par~par Atenciosamente,~par~par~pard~qc Vdados8~par Vdados1~par'),
  (1, 'Cobrança com Nota',
   '{~rtf1~ansi~ansicpg1252~deff0{~fonttbl{~f0~fmodern~fcharset0 Courier New;}}~viewkind4~uc1~pard~qc~f0~fs24~b COBRAN~¨c7A~b0~fs20~par~par~pard~qj Sr(a). XNOMECOMPLETO~par XENDERECO - XBAIRRO - XCIDADE-XESTADO~par~par Segue nota de cobran~¨e7a no valor de R$ XSALDODEVEDOR, com vencimento em XVARIAVEL2.~par~par Vdados8 - Fone: Vdados7~par }'),
  (1, 'Cobrança sem Nota',
   '{~rtf1~ansi~ansicpg1252~deff0{~fonttbl{~f0~fmodern~fcharset0 Courier New;}}~viewkind4~uc1~pard~qr~f0~fs20 Vdados4, XVARIAVEL1~par~par~pard~qj Sr(a). XNOMECOMPLETO,~par~par Referente ao atendimento de XNOMEANIMAL:~par XVARIAVEL2~par~par Valor em aberto: R$ XSALDODEVEDOR.~par~par Vdados8 - Fone: Vdados7 - XVARIAVEL3~par }'),
  (1, 'Termo de Responsabilidade',
   '~pard~qc~b~fs24 TERMO DE RESPONSABILIDADE~b0~fs20~par~par~pard~qj Eu, XNOMECOMPLETO, CPF XCPF, residente em XENDERECO, XCIDADE-XESTADO, respons~¨e1vel pelo animal XNOMEANIMAL, esp~¨e9cie XESPECIE, ra~¨e7a XRACA, sexo XVARIAVEL2, autorizo os procedimentos indicados por Vdados1 (Vdados9) e declaro estar ciente dos riscos envolvidos.~par~par~pard~qr Vdados4, XVARIAVEL1~par~par~pard~qc ______________________________~par XNOMECOMPLETO~par'),
  (1, 'Eutanásia',
   '~pard~qc~b~fs24 AUTORIZA~¨c7~¨c3O PARA EUTAN~¨c1SIA~b0~fs20~par~par~pard~qj Eu, XNOMECOMPLETO, CPF XCPF, propriet~¨e1rio(a) do animal XNOMEANIMAL, esp~¨e9cie XESPECIE, ra~¨e7a XRACA, sexo XVARIAVEL2, autorizo Vdados1 (Vdados9) a realizar a eutan~¨e1sia do referido animal, ciente de que o procedimento ~¨e9 irrevers~¨edvel.~par~par~pard~qr Vdados4, XVARIAVEL1~par~par~pard~qc ______________________________~par XNOMECOMPLETO~par'),
  (1, 'Endereçamento',
   '{~rtf1~ansi~ansicpg1252~deff0{~fonttbl{~f0~fmodern~fcharset0 Courier New;}}~viewkind4~uc1~pard~f0~fs24 XNOMECOMPLETO~par XENDERECO~par XBAIRRO~par XCEP  XCIDADE-XESTADO~par }'),
  (1, 'Remetente',
   '{~rtf1~ansi~ansicpg1252~deff0{~fonttbl{~f0~fmodern~fcharset0 Courier New;}}~viewkind4~uc1~pard~f0~fs20 Remetente:~par Vdados8~par Vdados2~par Vdados3~par Vdados6  Vdados4-Vdados5~par }'),
  (1, 'Ficha',
   '~pard~qc~b~fs24 FICHA CL~¨cdNICA~b0~fs20~par~par~pard~ql Data: XVARIAVEL1~par~par Propriet~¨e1rio: XNOMECOMPLETO    Fone: XFONE~par Endere~¨e7o: XENDERECO, XBAIRRO, XCIDADE-XESTADO~par~par Animal: XNOMEANIMAL    Esp~¨e9cie: XESPECIE    Ra~¨e7a: XRACA~par Sexo: XSEXO    Peso: XPESO kg    Pelagem: XPELAGEM~par Nascimento: XNASCDIA/XNASCMES/XNASCANO~par~par Relat~¨f3rio cl~¨ednico:~par XRELATORIOCLINICO~par');
