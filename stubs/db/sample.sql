-- A few rows for the stand-in database, so that each screen lists something on the day it starts
-- (station P1, line 1, Sequencia 1, as in src/AlbeVik.ini).
INSERT INTO ARTIGOS VALUES ('PS80', 'Porta seccional 80x210'), ('PS90', 'Porta seccional 90x210'), ('PC70', 'Porta corta-fogo 70x200');

INSERT INTO isi_MapaCarga_Cab VALUES (1, '2024-03-25', 'Carga Porto'), (2, '2024-03-27', 'Carga Braga'), (3, CURRENT_DATE + 7, 'Carga Lisboa');
INSERT INTO isi_MapaCarga_Lin VALUES (1, 2026, 'ENC', 'A', 11, 1), (2, 2026, 'ENC', 'A', 12, 1), (3, 2026, 'ENC', 'A', 13, 1), (3, 2026, 'ENC', 'A', 14, 1);

INSERT INTO isi_OrdensFabrico VALUES
  (1, 101, 2026, 0, '2026-01-10', 'ENC', 'A', 11, 1),
  (1, 102, 2026, 0, '2026-01-12', 'ENC', 'A', 12, 1),
  (1, 103, 2026, 0, '2026-01-13', 'ENC', 'A', 13, 1),
  (1, 104, 2026, 1, '2026-01-14', 'ENC', 'A', 14, 1);

INSERT INTO isi_PrepararPortas (SerieOF, NoOF, AnoOF, AnoPP, PP, Artigo, Quant, IdDoc, Fase, DataInicio, LinhaProd, CodigoPosto, PortaSer, Pintada, JaFoiPintada, Anexo) VALUES
  (1, 101, 2026, 2026, 1, 'PS80', 1, 'ENC A/11', 0, CURRENT_DATE - 2, 1, NULL, 0, 0, 0, NULL),
  (1, 102, 2026, 2026, 2, 'PS90', 2, 'ENC A/12', 0, CURRENT_DATE - 1, 1, NULL, 0, 1, 0, NULL),
  (1, 102, 2026, 2026, 3, 'PS90', 1, 'ENC A/12', 0, CURRENT_DATE - 1, 1, NULL, 0, 1, 0, NULL),
  (1, 103, 2026, 2026, 4, 'PC70', 1, 'ENC A/13', 0, CURRENT_DATE, 1, 'P1', 1, 0, 0, convert_to('%PDF-1.4 anexo de exemplo', 'UTF8')),
  (1, 104, 2026, 2026, 5, 'PS80', 3, 'ENC A/14', 0, CURRENT_DATE, 1, NULL, 0, 0, 0, NULL),
  (1, 105, 2026, 2026, 6, 'PS80', 1, 'ENC A/15', 0, CURRENT_DATE + 5, 1, NULL, 0, 0, 0, NULL);

INSERT INTO isi_PostosTrabalho VALUES ('Paineis', 1), ('Paineis', 2), ('Paineis', 3), ('Paineis', 4), ('Paineis', 5);
INSERT INTO isi_ProdPSecc VALUES (2026, 101, 0), (2026, 102, 0), (2026, 103, 0), (2026, 104, 0);

INSERT INTO isi_Padieiras_Tubos (Data, Carga, NoEnc, Tipo, Descr, Painel, Cliente, Enviado) VALUES
  (CURRENT_DATE, 'Carga Lisboa', '13', 'Padieira', 'Padieira 90', 'P500', 'Construções Lda', 0),
  (CURRENT_DATE, 'Carga Lisboa', '14', 'Tubo', 'Tubo 60x40', 'P600', 'Obras SA', 1),
  (CURRENT_DATE - 1, 'Carga Braga', '12', 'Tubo', 'Tubo 40x40', 'P500', 'Obras SA', NULL);

INSERT INTO isi_PortasServico VALUES
  (CURRENT_DATE, '21', 'Alumínio', 'PS 90', 'V', 900, 2, 1, 'P500', '9010', 'Fechadura dupla'),
  (CURRENT_DATE, '22', 'Inox', 'PS 80', 'F', 800, 1, 2, 'P600', '7016', ''),
  (CURRENT_DATE + 1, '23', 'Alumínio', 'PS 70', 'V', 700, 2, 0, 'P500', '9016', 'Para amanhã');
