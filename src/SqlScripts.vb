''' <summary>
''' Holds SQL command text as string constants whose {0}, {1} placeholders are filled by composite
''' formatting before execution. The door templates revolve around isi_PrepararPortas: a row is
''' reserved for a workstation by writing its code into CodigoPosto, listed while free or held by
''' that station, and released or moved to another phase by clearing CodigoPosto. Placeholders are
''' pasted in as raw text, so quoted slots take plain text, unquoted slots must already be valid SQL
''' literals, and dates must be text that SQL Server accepts under CONVERT style 102. LerOf keeps
''' only orders that have a quote line of Tipo 0, because that filter on a left-joined table drops
''' unmatched orders.
''' </summary>
Module SqlScripts

    '---PORTAS
    Public Const Ordens_Lista As String = "SELECT cast(P.AnoOF as nvarchar(4)) +'/' + cast(P.NoOF as nvarchar(8)) as [Of],
                                          P.Artigo as Código, 
                                          A.NOME as Descrição, 
                                          p.Quant as Quantidade, 
                                          cast(p.AnoPP as nvarchar(4)) +'/'+ cast(P.PP as nvarchar(8)) as PP, 
                                          p.IdDoc as Documentos,cast(0 as bit) as Selecionado,
                                          SerieOF,NoOF,AnoOF
                                          FROM isi_PrepararPortas As P INNER JOIN ARTIGOS As A On P.Artigo = A.CODIGO
                                          WHERE (p.Fase = {0}) And (p.DataInicio <= CONVERT(DATETIME, '{1}', 102)) AND (p.LinhaProd = {2}) AND (P.CodigoPosto IS NULL)"
    ''' <summary>
    ''' Reserving an order here makes it drop out of Ordens_Lista, which lists only rows with
    ''' CodigoPosto IS NULL. The key is SerieOF, NoOF and AnoOF, unlike the Fabricar templates,
    ''' which use AnoPP, PP and NoOF.
    ''' </summary>
    Public Const Ordens_Update As String = "UPDATE isi_PrepararPortas SET CodigoPosto = N'{0}' WHERE (SerieOF = {1}) AND (NoOF = {2}) AND (AnoOF = {3}) "

    ''' <summary>
    ''' The right outer join keeps door rows that have no load-map entry, leaving Data Carga and
    ''' Carga null. QF is the days from a fixed reference to the load date plus one, minus the week
    ''' boundaries crossed plus one: ten days with one boundary gives (10+1)-(1+1) = 9. {1} gets a
    ''' time appended, so pass only the date.
    ''' </summary>
    Public Const Fabricar_Lista As String = "SELECT CAST(P.AnoOF AS nvarchar(4)) + '/' + CAST(P.NoOF AS nvarchar(8)) AS [Of], P.Artigo AS Código, A.NOME AS Descrição, P.Quant AS Qtd, CAST(P.AnoPP AS nvarchar(4)) + '/' + CAST(P.PP AS nvarchar(8)) AS PP, P.PP AS PPNumero, P.AnoPP AS PPAno, P.NoOF AS NumeroOf,P.AnoOF as AnoOF,
     isi_MapaCarga_Cab.DataCarga as [Data Carga], isi_MapaCarga_Cab.Descr AS Carga, o.Urgente,
(DATEDIFF(day,CONVERT(DATETIME, '2024-03-26 00:00:00', 102), isi_MapaCarga_Cab.DataCarga)+1)-(DATEDIFF(Week, CONVERT(DATETIME, '2024-03-26 00:00:00', 102), isi_MapaCarga_Cab.DataCarga) + 1) as QF 

     from isi_MapaCarga_Cab INNER JOIN
                         isi_MapaCarga_Lin ON isi_MapaCarga_Cab.Id_Cab = isi_MapaCarga_Lin.Id_Cab RIGHT OUTER JOIN
                         isi_PrepararPortas AS P INNER JOIN
                         ARTIGOS AS A ON P.Artigo = A.CODIGO LEFT OUTER JOIN
                         isi_OrdensFabrico AS o ON o.AnoOF = P.AnoOF AND o.Serie = P.SerieOF AND o.NoOf = P.NoOF ON isi_MapaCarga_Lin.AnoDoc = YEAR(o.DataEnc) AND isi_MapaCarga_Lin.TpDoc = o.TpDocEnc AND 
                         isi_MapaCarga_Lin.SerieDoc = o.SerieEnc AND isi_MapaCarga_Lin.NoDoc = o.NoDocEnc AND isi_MapaCarga_Lin.NoLinha = o.LinComercial
                         WHERE (P.Fase = {0}) AND (P.DataInicio <= CONVERT(DATETIME, '{1} 00:00:00', 102)) and  (CodigoPosto IS NULL or CodigoPosto='{2}') 
                        order by isi_MapaCarga_Cab.DataCarga, P.NoOF "
    ''' <summary>
    ''' Changing the phase and clearing CodigoPosto in one statement frees the row for the next
    ''' phase's list.
    ''' </summary>
    Public Const Fabricar_Update As String = "UPDATE isi_PrepararPortas SET Fase = {0}, CodigoPosto = NULL WHERE (AnoPP = {1}) AND (PP = {2}) AND (NoOF = {3})"
    Public Const Fabricar_Remover As String = "UPDATE isi_PrepararPortas SET CodigoPosto = NULL WHERE (AnoPP = {0}) AND (PP = {1}) AND (NoOF = {2})"
    Public Const Fabricar_PortaPintada As String = "UPDATE isi_PrepararPortas SET JaFoiPintada =1 WHERE (AnoPP = {0}) AND (PP = {1}) and (NoOF = {2})"
    Public Const Fabricar_Fim As String = "SELECT MAX(Seq) AS maximo FROM isi_PostosTrabalho WHERE (SetorProd = N'{0}')"
    ''' <summary>
    ''' Same text as Fabricar_UpdateFim.
    ''' </summary>
    Public Const Fabricar_Fim2 As String = "UPDATE isi_ProdPSecc SET Painel =1 WHERE (AnoOF = {0}) AND (NoOF = {1})"
    Public Const Fabricar_UpdateFim As String = "UPDATE isi_ProdPSecc SET Painel = 1 WHERE (AnoOF = {0}) AND (NoOF = {1})"
    ''' <summary>
    ''' Placeholder {3} is the station code. The count is zero when another station holds the row or
    ''' no row matches.
    ''' </summary>
    Public Const Fabricar_EstaMarcado As String = "SELECT COUNT(NoOF) AS Quantos  FROM isi_PrepararPortas WHERE (CodigoPosto IS NULL or CodigoPosto='{3}') AND (AnoPP = {0}) AND (PP = {1}) AND (NoOF = {2})"
    Public Const Fabricar_Marcar As String = "UPDATE isi_PrepararPortas Set CodigoPosto = {0} WHERE  (AnoPP = {1}) AND (PP = {2}) AND (NoOF = {3})"
    ''' <summary>
    ''' Placeholder order here is NoOF, AnoPP, PP, unlike the update templates.
    ''' </summary>
    Public Const Fabricar_TipoPorta As String = "SELECT PortaSer, Pintada,JaFoiPintada FROM isi_PrepararPortas WHERE (NoOF = {0}) AND (AnoPP = {1}) AND (PP = {2})"
    ''' <summary>
    ''' An empty result means no attachment.
    ''' </summary>
    Public Const Fabricar_TemAnexo As String = "SELECT NoOF FROM isi_PrepararPortas WHERE (NoOF = {0}) AND (Anexo IS not NULL) AND (AnoPP = {1}) AND (PP = {2})"
    '--PADEIRAS E TUBOS
    Public Const PT_Lista As String = "SELECT Id, Carga, NoEnc as Encomenda, Tipo, Descr as Descrição, Painel, Cliente, CASE WHEN Enviado = 1 THEN CAST(1 AS bit) ELSE CAST(0 AS Bit) END AS Enviado FROM isi_Padieiras_Tubos WHERE (Data = CONVERT(DATETIME, '{0} 00:00:00', 102))"
    ''' <summary>
    ''' Marks one row as sent. PT_Lista maps Enviado to a bit, where anything other than 1, null
    ''' included, reads as 0.
    ''' </summary>
    Public Const PT_Update As String = "UPDATE isi_Padieiras_Tubos SET Enviado = 1 WHERE (Id = {0})"
    '---PORTAS DE SERVIÇO
    Public Const Ps_Lista As String = "SELECT NoEnc as Encomenda, TipoSoleira as Soleira, Porta, AberV_F, LargFab, Paineis500 as [Painel 500], Paineis600 as [Painel 600], Painel, Ral, Obs as Observações FROM isi_PortasServico WHERE (Data = CONVERT(DATETIME, '{0} 00:00:00', 102))"

    '--GERAL
    Public Const LerOf As String = "SELECT o.Serie, o.NoOf, o.AnoOF, o.Artigo, ARTIGOS_1.NOME, o.Qtd, isi_OrcPtLin.Altura, isi_OrcPtLin.Largura, ARTIGOS_1.GRUPO, o.Cliente, PAISES.DESCR AS Pais, o.TpDocEnc, o.SerieEnc, o.NoDocEnc, o.DataEnc, 
                         ARTIGOS_1.CODREF AS CodigoPai, ARTIGOS.NOME AS NomePai, c.LOCAL AS Localidade, c.CODIGO AS CodCliente
FROM            isi_OrdensFabrico AS o LEFT OUTER JOIN
                         CLIENTES AS c ON o.Cliente = c.CODIGO LEFT OUTER JOIN
                         isi_OrcPtLin ON o.NoOrc = isi_OrcPtLin.Numero AND o.AnoOrc = isi_OrcPtLin.Ano AND o.Serie = isi_OrcPtLin.Serie AND o.GrupoPorta = isi_OrcPtLin.GrupoPorta LEFT OUTER JOIN
                         ARTIGOS AS ARTIGOS_1 ON o.Artigo = ARTIGOS_1.CODIGO LEFT OUTER JOIN
                         PAISES ON c.PAIS = PAISES.COD LEFT OUTER JOIN
                         ARTIGOS ON ARTIGOS_1.CODREF = ARTIGOS.CODIGO
WHERE        (o.NoOf = {0}) AND (isi_OrcPtLin.Tipo = 0) AND (o.Serie = N'{1}') AND (o.AnoOF = N'{2}')"

    Public Const LerEtiquetaIdioma As String = "SELECT Etiqueta,Etiqueta_Emb From isi_Etiquetas WHERE (Cliente= N'{0}' and Grupo = N'{1}')"

    ''''-----Anexos
    Public Const Anexo_Ler As String = "SELECT TOP (1) Anexo FROM isi_PrepararPortas WHERE (AnoPP = {0}) AND (NoOF = {1}) AND (PP = {2})"

End Module
