' Lists the doors a workstation can take and reserves a whole order for it. Carrega returns
' unreserved doors on this station's production line that sit in the phase before it and have
' started by the given date. Update writes the station's Posto into CodigoPosto for every row of
' an order. Both read station settings through Constantes and the connection string from the ini
' named in sFicheiroIni, so that field must be set before either call.
Imports System.Data
Imports INFisi_21_bd
Imports INFisi_21_ini


Public Class Seleccionar
    Public sFicheiroIni As String = String.Empty

    Public Function Carrega(ByVal dData As Date) As DataTable
        Dim cnSql As String
        Dim dadosSql As INFisi_21_bd.AcessoDados
        Dim objIni As New INFisi_21_ini.ini

        Dim sSql As String = String.Empty

        objIni.FicheiroIni = sFicheiroIni
        cnSql = objIni.Get_ConnectionString("SQL")

        Dim Constante As New Constantes(Me.sFicheiroIni)

        ' This date uses the current culture, unlike the other listings. The midnight time is
        ' appended here rather than in the query.
        Dim sData As String = dData.ToString("yyyy-MM-dd") & " 00:00:00"
        ' For example, Sequencia 2 lists doors whose Fase is 1.
        Dim Est As Integer = Constante.Sequencia - 1

        ' Rows held by any station, this one included, are left out. Selecionado starts as a false
        ' bit on every row, and SerieOF, NoOF and AnoOF are returned as the keys Update needs.
        sSql = String.Format("SELECT cast(P.AnoOF as nvarchar(4)) +'/' + cast(P.NoOF as nvarchar(8)) as [Of],
                                          P.Artigo as Código, 
                                          A.NOME as Descrição, 
                                          p.Quant as Quantidade, 
                                          cast(p.AnoPP as nvarchar(4)) +'/'+ cast(P.PP as nvarchar(8)) as PP, 
                                          p.IdDoc as Documentos,cast(0 as bit) as Selecionado,
                                          SerieOF,NoOF,AnoOF
                                          FROM isi_PrepararPortas As P INNER JOIN ARTIGOS As A On P.Artigo = A.CODIGO
                                          WHERE (p.Fase = {0}) And (p.DataInicio <= CONVERT(DATETIME, '{1}', 102)) AND (p.LinhaProd = {2}) AND (P.CodigoPosto IS NULL)", Est, sData, Constante.LinhaProducao)

        dadosSql = New AcessoDados With {
            .ConectionString = cnSql
         }


        Return dadosSql.DataTable_Get(sSql)

    End Function

    Public Function Update(ByVal iSerieOf As Integer, ByVal iNoOf As Integer, iAnoOf As Integer) As Boolean
        Dim cnSql As String
        Dim dadosSql As INFisi_21_bd.AcessoDados
        Dim objIni As New INFisi_21_ini.ini
        Dim sSql As String = String.Empty

        objIni.FicheiroIni = sFicheiroIni
        cnSql = objIni.Get_ConnectionString("SQL")

        Dim Constante As New Constantes(Me.sFicheiroIni)
        ' The match is by order series, number and year only, so every PP row of that order is
        ' reserved at once.
        sSql = String.Format("UPDATE isi_PrepararPortas SET CodigoPosto = N'{0}' " &
                             "WHERE (SerieOF = {1}) AND (NoOF = {2}) AND (AnoOF = {3}) ", Replace(Constante.Posto, "'", "''"), iSerieOf, iNoOf, iAnoOf)

        dadosSql = New AcessoDados With {
            .ConectionString = cnSql
         }


        Try
            dadosSql.ExecutaSql(sSql)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
