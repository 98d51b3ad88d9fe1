' Lists the isi_Padieiras_Tubos rows for one day and marks single rows as sent. Both methods read
' the connection string from the ini file named in sFicheiroIni, which must be set first, since
' the constructor takes no arguments.
Imports System.Globalization
Imports INFisi_21_bd
Imports INFisi_21_ini
Public Class PadieirasTubos
    Public sFicheiroIni As String = String.Empty

    Public Sub New()

    End Sub
    Public Function Lista(ByVal dData As Date) As DataTable
        Dim cnSql As String
        Dim dadosSql As INFisi_21_bd.AcessoDados
        Dim objIni As New INFisi_21_ini.ini

        Dim sSql As String = String.Empty

        objIni.FicheiroIni = sFicheiroIni
        cnSql = objIni.Get_ConnectionString("SQL")


        Dim sData As String = dData.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)

        ' Only rows whose Data equals midnight of the given day are matched. Enviado is turned
        ' into a bit, so NULL or any value other than 1 shows as 0.
        sSql = String.Format("SELECT Id, Carga, NoEnc as Encomenda, Tipo, Descr as Descrição, Painel, Cliente, CASE WHEN Enviado = 1 THEN CAST(1 AS bit) ELSE CAST(0 AS Bit) END AS Enviado FROM isi_Padieiras_Tubos WHERE (Data = CONVERT(DATETIME, '{0} 00:00:00', 102))", sData)

        dadosSql = New AcessoDados With {
            .ConectionString = cnSql
         }

        Return dadosSql.DataTable_Get(sSql)
    End Function

    Public Function Marca(ByVal iId As Integer) As Boolean
        Dim cnSql As String
        Dim dadosSql As INFisi_21_bd.AcessoDados
        Dim objIni As New INFisi_21_ini.ini
        Dim sSql As String = String.Empty

        objIni.FicheiroIni = sFicheiroIni
        cnSql = objIni.Get_ConnectionString("SQL")
        ' Sets only the flag for the given Id. A missing Id updates nothing and still returns
        ' True.
        sSql = String.Format("UPDATE isi_Padieiras_Tubos SET Enviado = 1 WHERE (Id = {0})", iId)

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
