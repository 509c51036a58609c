-- Stand-in for the CEP (postal code) database that ClasseRotinas.NomeCidade reads through
-- VG.strConexaoCEP: one table per state, named by its code, with id_cidade and CIDADE. Only the
-- city of the shipped subscriber (SP, id_cidade 1) and a few neighbours are here.
CREATE TABLE SP (
  id_cidade int(10) NOT NULL,
  CIDADE varchar(60) DEFAULT NULL,
  PRIMARY KEY (id_cidade)
) ENGINE=InnoDB DEFAULT CHARSET=utf8;

INSERT INTO SP (id_cidade, CIDADE) VALUES (1, 'São Paulo'), (2, 'S. José dos Campos'), (3, 'Sta Bárbara d''Oeste');
