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
  (1, 'Canina', 'SRD'), (1, 'Canina', 'Poodle'), (1, 'Canina', 'Labrador'), (1, 'Canina', 'Pastor Alemão'),
  (1, 'Felina', 'SRD'), (1, 'Felina', 'Siamês'), (1, 'Felina', 'Persa');

INSERT INTO vacinas (id_assinante, Vacina) VALUES
  (1, 'Antirrábica'), (1, 'V8'), (1, 'V10'), (1, 'Giárdia'), (1, 'Gripe Canina'), (1, 'V4 Felina'), (1, 'V5 Felina');

-- Servers (issue 8, S2): the version in use, which "Atualizar Aplicativo" compares with the build.
INSERT INTO versoes (Data, versao, Descritivo) VALUES ('20260101', '1.0.0.0', 'Versão inicial');
