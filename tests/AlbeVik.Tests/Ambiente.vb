Imports System.IO
Imports Npgsql

''' <summary>
''' Each test starts on empty tables of the test database (albevik_test, made by build.sh) and
''' writes its own station ini, which points at it.
''' </summary>
Public MustInherit Class TesteBD
    Public Const Ligacao As String = "Host=localhost;Database=albevik_test;Username=albevik;Password=albevik;Pooling=false"

    Protected Sub New()
        Sql("TRUNCATE ARTIGOS, isi_PrepararPortas, isi_OrdensFabrico, isi_MapaCarga_Cab, isi_MapaCarga_Lin, isi_PostosTrabalho, isi_ProdPSecc, isi_Padieiras_Tubos, isi_PortasServico RESTART IDENTITY")
    End Sub

    ''' <summary>
    ''' A new ini for station P1 of line 1, sector Paineis, at the given Sequencia.
    ''' </summary>
    Public Shared Function NovoIni(ByVal iSequencia As Integer, Optional ByVal sImprime As String = "0") As String
        Dim sFicheiro As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ini")
        EscreveIni(sFicheiro, iSequencia, sImprime)
        Return sFicheiro
    End Function

    Public Shared Sub EscreveIni(ByVal sFicheiro As String, ByVal iSequencia As Integer, ByVal sImprime As String)
        File.Delete(sFicheiro)
        Dim ini As New INFisi_21_ini.ini With {.FicheiroIni = sFicheiro}
        ini.Escrever("SQL", "Servidor", "localhost", False)
        ini.Escrever("SQL", "Username", "albevik", False)
        ini.Escrever("SQL", "Password", "albevik", True)
        ini.Escrever("SQL", "Empresa", "albevik_test", False)
        ini.Escrever("Posto", "Posto", "P1", False)
        ini.Escrever("Posto", "linha", "1", False)
        ini.Escrever("Posto", "Sector", "Paineis", False)
        ini.Escrever("Posto", "Sequencia", iSequencia.ToString(), False)
        If sImprime IsNot Nothing Then ini.Escrever("Etiquetas", "Imprime", sImprime, False)
        ini.Escrever("Etiquetas", "Impressora", "Zebra", False)
    End Sub

    ''' <summary>
    ''' Runs sSql with @p0, @p1, ... bound to the values, and gives the first column of the first row.
    ''' </summary>
    Public Shared Function Sql(ByVal sSql As String, ParamArray valores As Object()) As Object
        Using cn As New NpgsqlConnection(Ligacao), cmd As New NpgsqlCommand(sSql, cn)
            cn.Open()
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(valores(i), DBNull.Value))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' A door of OF iNoOF (series 1, year 2026), PP 2026/iPP, with its article.
    ''' </summary>
    Public Shared Sub Porta(ByVal iNoOF As Integer, ByVal iPP As Integer, ByVal iFase As Integer, ByVal dInicio As Date,
                            Optional ByVal iLinha As Integer = 1, Optional ByVal sPosto As String = Nothing,
                            Optional ByVal iPortaSer As Integer = 0, Optional ByVal iPintada As Integer = 0,
                            Optional ByVal iJaFoiPintada As Integer = 0, Optional ByVal bAnexo As Byte() = Nothing)
        Sql("INSERT INTO ARTIGOS VALUES (@p0, @p1) ON CONFLICT DO NOTHING", "A" & iNoOF, "Porta " & iNoOF)
        Sql("INSERT INTO isi_PrepararPortas VALUES (1, @p0, 2026, 2026, @p1, @p2, 1, 'D', @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10)",
            iNoOF, iPP, "A" & iNoOF, iFase, dInicio, iLinha, sPosto, CShort(iPortaSer), CShort(iPintada), CShort(iJaFoiPintada), bAnexo)
    End Sub

    Public Shared Function Fase(ByVal iPP As Integer) As Object
        Return Sql("SELECT Fase FROM isi_PrepararPortas WHERE PP = @p0", iPP)
    End Function

    Public Shared Function Posto(ByVal iPP As Integer) As Object
        Return Sql("SELECT CodigoPosto FROM isi_PrepararPortas WHERE PP = @p0", iPP)
    End Function
End Class
