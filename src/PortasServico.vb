Imports System.Globalization
Imports INFisi_21_bd
Imports INFisi_21_ini

''' <summary>
''' Reads the connection string named "SQL" from the INI file set in sFicheiroIni, then queries
''' isi_PortasServico for one day and returns the rows with renamed display columns.
''' </summary>
Public Class PortasServico
    ''' <summary>
    ''' Must be set before calling Lista, because Lista hands it to the INI reader that supplies the
    ''' connection string.
    ''' </summary>
    Public sFicheiroIni As String = String.Empty


    ''' <summary>
    ''' Lists the service doors for one day. Only rows stored exactly at midnight of dData match.
    ''' </summary>
    Public Function Lista(ByVal dData As Date) As DataTable
        Dim cnSql As String
        Dim dadosSql As INFisi_21_bd.AcessoDados
        Dim objIni As New INFisi_21_ini.ini

        Dim sSql As String = String.Empty

        objIni.FicheiroIni = sFicheiroIni
        cnSql = objIni.Get_ConnectionString("SQL")


        ' The invariant culture keeps the date as digits with hyphens, whatever the local culture;
        ' the time part of dData is dropped here.
        Dim sData As String = dData.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)

        ' The date text is inserted straight into the SQL, not passed as a parameter.
        sSql = String.Format("SELECT NoEnc as Encomenda, TipoSoleira as Soleira, Porta, AberV_F, LargFab, Paineis500 as [Painel 500], Paineis600 as [Painel 600], Painel, Ral, Obs as Observações FROM isi_PortasServico WHERE (Data = CONVERT(DATETIME, '{0} 00:00:00', 102))", sData)

        dadosSql = New AcessoDados With {
            .ConectionString = cnSql
         }

        Return dadosSql.DataTable_Get(sSql)
    End Function

End Class
