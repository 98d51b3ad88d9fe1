' Reads the attachment stored for a given year, order and PP from the SQL database set in the ini
' file, writes it to a file in the user's Documents folder and returns that file's path.
Imports INFisi_21_ini.ini
Imports INFisi_21_bd.AcessoDados

Public Class Anexos
    ''' <summary>
    ''' Set this before calling MostraAnexo, because the connection string is read from it.
    ''' </summary>
    Public sFicheiroIni As String

#Region "Métodos"

    Public Function MostraAnexo(iAnoPP As Integer, iNoOf As Integer, iPP As Integer) As String
        ' The file name is fixed, so each call reuses the same file.
        Dim sFicheiroPDF As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\folha.isi"

        ' faz a connection string
        Dim CfgDb As New INFisi_21_ini.ini()
        CfgDb.FicheiroIni = sFicheiroIni
        Dim sConnectionString As String = CfgDb.Get_ConnectionString("SQL")

        Dim clsSQL As New INFisi_21_bd.AcessoDados
        clsSQL.ConectionString = sConnectionString

        ' If several rows match, TOP (1) keeps only one of them.
        Dim txtTableSql As String = String.Format("SELECT TOP (1) Anexo FROM isi_PrepararPortas WHERE (AnoPP = {0}) AND (NoOF = {1}) AND (PP = {2})", iAnoPP, iNoOf, iPP)
        Call clsSQL.GetPdfFromdatabase(txtTableSql, sFicheiroPDF)

        Return sFicheiroPDF
    End Function
#End Region


End Class
