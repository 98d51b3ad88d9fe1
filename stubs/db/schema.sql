-- Stand-in for the factory's SQL Server database, on PostgreSQL: the tables and only the columns
-- that the project's SQL names (flags as smallint), and the T-SQL helpers PostgreSQL can carry:
-- + on text, year() and datediff(unit, a, b) counting day and week (Sunday) boundaries.
CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);

CREATE FUNCTION year(timestamp) RETURNS integer
  AS $$ SELECT extract(year FROM $1)::integer $$ LANGUAGE sql IMMUTABLE;

CREATE FUNCTION datediff(unit text, a timestamp, b timestamp) RETURNS integer
  AS $$ SELECT CASE lower(unit)
         WHEN 'day' THEN b::date - a::date
         WHEN 'week' THEN ((b::date - extract(dow FROM b)::integer) - (a::date - extract(dow FROM a)::integer)) / 7
       END $$ LANGUAGE sql IMMUTABLE;

CREATE TABLE ARTIGOS (CODIGO varchar(30) PRIMARY KEY, NOME varchar(200));

CREATE TABLE isi_PrepararPortas (
  SerieOF integer, NoOF integer, AnoOF integer, AnoPP integer, PP integer,
  Artigo varchar(30), Quant numeric(18, 3), IdDoc varchar(50),
  Fase integer, DataInicio timestamp, LinhaProd integer, CodigoPosto varchar(30),
  PortaSer smallint, Pintada smallint, JaFoiPintada smallint, Anexo bytea);

CREATE TABLE isi_OrdensFabrico (
  Serie integer, NoOf integer, AnoOF integer, Urgente smallint,
  DataEnc timestamp, TpDocEnc varchar(10), SerieEnc varchar(10), NoDocEnc integer, LinComercial integer);

CREATE TABLE isi_MapaCarga_Cab (Id_Cab integer PRIMARY KEY, DataCarga timestamp, Descr varchar(100));

CREATE TABLE isi_MapaCarga_Lin (
  Id_Cab integer, AnoDoc integer, TpDoc varchar(10), SerieDoc varchar(10), NoDoc integer, NoLinha integer);

CREATE TABLE isi_PostosTrabalho (SetorProd varchar(50), Seq integer);

CREATE TABLE isi_ProdPSecc (AnoOF integer, NoOF integer, Painel smallint);

CREATE TABLE isi_Padieiras_Tubos (
  Id serial PRIMARY KEY, Data timestamp, Carga varchar(50), NoEnc varchar(30), Tipo varchar(30),
  Descr varchar(200), Painel varchar(50), Cliente varchar(100), Enviado smallint);

CREATE TABLE isi_PortasServico (
  Data timestamp, NoEnc varchar(30), TipoSoleira varchar(30), Porta varchar(50), AberV_F varchar(10),
  LargFab integer, Paineis500 integer, Paineis600 integer, Painel varchar(50), Ral varchar(20), Obs varchar(500));
