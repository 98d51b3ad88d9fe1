' Drives one workstation's handling of door rows in isi_PrepararPortas. Fabrico_Lista lists doors
' waiting in the phase before this station, and MarcarEmUso reserves one by writing the station's
' Posto into CodigoPosto. Fabrico_Update releases it and moves Fase on, using TipoDePorta from
' Sequencia 2 up, while Fabrico_Delete and DesmarcarEmUso only release it. Every method rebuilds
' the connection from the ini file named in sFicheiroIni, so that field must be set before any
' call, and most reread the station settings through Constantes each time. Apostrophes in ini text
' are doubled before quoting, while numbers go straight into the SQL.
Imports INFisi_21_bd
Imports INFisi_21_ini
Imports System.Globalization
Public Class Fabrico
    Public sFicheiroIni As String = String.Empty

    ''' <summary>
    ''' Set only by MarcarEmUso. It keeps its last value between calls, so TemAnexo is meaningful
    ''' only after a reservation.
    ''' </summary>
    Private bTemAnexo As Boolean
    Public ReadOnly Property TemAnexo() As Boolean
        Get
            Return bTemAnexo
        End Get

    End Property
    Public Function Fabrico_Lista(ByVal dData As Date) As DataTable
        Dim cnSql As String
        Dim dadosSql As INFisi_21_bd.AcessoDados
        Dim objIni As New INFisi_21_ini.ini

        Dim sSql As String = String.Empty

        objIni.FicheiroIni = sFicheiroIni
        cnSql = objIni.Get_ConnectionString("SQL")

        Dim Constante As New Constantes(Me.sFicheiroIni)
        ' Doors are listed from the phase just before this station. For example, Sequencia 3 lists
        ' rows with Fase 2.
        Dim Est As Integer = Constante.Sequencia - 1
        ' The invariant culture keeps the yyyy-MM-dd text the same on every machine locale, so SQL
        ' Server's CONVERT reads it the same way.
        Dim sData As String = dData.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)

        ' The RIGHT OUTER JOIN keeps doors with no load map, leaving their load columns NULL. QF
        ' counts days from a fixed reference date to DataCarga minus the weeks in between. Only
        ' doors that are free or already held by this Posto are returned.
        sSql = String.Format("SELECT CAST(P.AnoOF AS nvarchar(4)) + '/' + CAST(P.NoOF AS nvarchar(8)) AS [Of], P.Artigo AS Código, A.NOME AS Descrição, P.Quant AS Qtd, CAST(P.AnoPP AS nvarchar(4)) + '/' + CAST(P.PP AS nvarchar(8)) AS PP, P.PP AS PPNumero, P.AnoPP AS PPAno, P.NoOF AS NumeroOf,P.AnoOF as AnoOF,
     isi_MapaCarga_Cab.DataCarga as [Data Carga], isi_MapaCarga_Cab.Descr AS Carga, o.Urgente,
(DATEDIFF(day,CONVERT(DATETIME, '2024-03-26 00:00:00', 102), isi_MapaCarga_Cab.DataCarga)+1)-(DATEDIFF(Week, CONVERT(DATETIME, '2024-03-26 00:00:00', 102), isi_MapaCarga_Cab.DataCarga) + 1) as QF 

     from isi_MapaCarga_Cab INNER JOIN
                         isi_MapaCarga_Lin ON isi_MapaCarga_Cab.Id_Cab = isi_MapaCarga_Lin.Id_Cab RIGHT OUTER JOIN
                         isi_PrepararPortas AS P INNER JOIN
                         ARTIGOS AS A ON P.Artigo = A.CODIGO LEFT OUTER JOIN
                         isi_OrdensFabrico AS o ON o.AnoOF = P.AnoOF AND o.Serie = P.SerieOF AND o.NoOf = P.NoOF ON isi_MapaCarga_Lin.AnoDoc = YEAR(o.DataEnc) AND isi_MapaCarga_Lin.TpDoc = o.TpDocEnc AND 
                         isi_MapaCarga_Lin.SerieDoc = o.SerieEnc AND isi_MapaCarga_Lin.NoDoc = o.NoDocEnc AND isi_MapaCarga_Lin.NoLinha = o.LinComercial
                         WHERE (P.Fase = {0}) AND (P.DataInicio <= CONVERT(DATETIME, '{1} 00:00:00', 102)) and  (CodigoPosto IS NULL or CodigoPosto='{2}') 
                        order by isi_MapaCarga_Cab.DataCarga, P.NoOF ", Est, sData, Replace(Constante.Posto, "'", "''"))

        dadosSql = New AcessoDados With {
            .ConectionString = cnSql
         }

        ' There is no Try here, so a database failure reaches the caller as an exception.
        Return dadosSql.DataTable_Get(sSql)
    End Function

    Public Function Fabrico_Update(ByVal iPP As Integer, ByVal iAnoPP As Integer, ByVal iNoOf As Integer) As Boolean
        Dim cnSql As String
        Dim dadosSql As INFisi_21_bd.AcessoDados
        Dim objIni As New INFisi_21_ini.ini
        Dim sSql As String = String.Empty

        objIni.FicheiroIni = sFicheiroIni
        cnSql = objIni.Get_ConnectionString("SQL")

        Dim Constante As New Constantes(Me.sFicheiroIni)
        ' Below Sequencia 2 the station's own number is written as the new Fase. For example,
        ' Sequencia 1 writes Fase 1.
        Dim iEstado As Integer = Constante.Sequencia

        ' TipoDePorta gives -1 when the door row is missing or the read fails: nothing is written
        ' then. It gives 0 when no rule matches, and that value is written to Fase as is.
        If (Constante.Sequencia >= 2) Then
            iEstado = TipoDePorta(iPP, iAnoPP, iNoOf, iEstado)
            If iEstado = -1 Then Return False
        End If

        ' Clearing CodigoPosto in the same statement releases the reservation made by MarcarEmUso.
        sSql = String.Format("UPDATE isi_PrepararPortas SET Fase = {0}, CodigoPosto = NULL WHERE (AnoPP = {1}) AND (PP = {2}) AND (NoOF = {3})", iEstado, iAnoPP, iPP, iNoOf)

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

    Public Function Fabrico_Delete(ByVal iPP As Integer, ByVal iAnoPP As Integer, ByVal iNoOf As Integer) As Boolean
        Dim cnSql As String
        Dim dadosSql As INFisi_21_bd.AcessoDados
        Dim objIni As New INFisi_21_ini.ini
        Dim sSql As String = String.Empty

        objIni.FicheiroIni = sFicheiroIni
        cnSql = objIni.Get_ConnectionString("SQL")

        ' Only the reservation is cleared. Fase is left as it is, so the door appears again in
        ' Fabrico_Lista of the same station.
        sSql = String.Format("UPDATE isi_PrepararPortas SET CodigoPosto = NULL WHERE (AnoPP = {0}) AND (PP = {1}) AND (NoOF = {2})", iAnoPP, iPP, iNoOf)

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

    Public Function Fabrico_UltimaEtapa(ByVal iNoOf As Integer, ByVal iAnoOf As Integer) As Boolean
        Dim cnSql As String
        Dim dadosSql As INFisi_21_bd.AcessoDados


        Dim objIni As New INFisi_21_ini.ini
        objIni.FicheiroIni = sFicheiroIni
        cnSql = objIni.Get_ConnectionString("SQL")

        Dim Constante As New Constantes(Me.sFicheiroIni)
        ' MAX(Seq) over the sector's workstations gives the number of its last station.
        Dim sSql As String = String.Format("SELECT MAX(Seq) AS maximo FROM isi_PostosTrabalho WHERE (SetorProd = N'{0}')", Replace(Constante.SectorDeProducao, "'", "''"))

        dadosSql = New AcessoDados With {
            .ConectionString = cnSql
         }
        Dim tSql As DataTable

        Try
            tSql = dadosSql.DataTable_Get(sSql)
            ' Painel is set only when this station is the last of its sector. Otherwise nothing is
            ' written, but True is still returned.
            If (tSql.Rows(0)("maximo") = Constante.Sequencia) Then
                sSql = String.Format("UPDATE isi_ProdPSecc SET Painel = 1 WHERE (AnoOF = {0}) AND (NoOF = {1})", iAnoOf, iNoOf)
                dadosSql.ExecutaSql(sSql)
                sSql = String.Format("UPDATE isi_ProdPSecc SET Painel =1 WHERE (AnoOF = {0}) AND (NoOF = {1})", iAnoOf, iNoOf)
                dadosSql.ExecutaSql(sSql)

            End If

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Function Fabrico_isItFree(ByVal iPP As Integer, ByVal iAnoPP As Integer, ByVal iNoOf As Integer) As Boolean
        Dim cnSql As String
        Dim dadosSql As INFisi_21_bd.AcessoDados
        Dim objIni As New INFisi_21_ini.ini
        Dim sSql As String = String.Empty

        objIni.FicheiroIni = sFicheiroIni
        cnSql = objIni.Get_ConnectionString("SQL")

        Dim Constante As New Constantes(Me.sFicheiroIni)
        ' A door counts as free when no station holds it or when this Posto already does.
        sSql = String.Format("SELECT COUNT(NoOF) AS Quantos  FROM isi_PrepararPortas WHERE (CodigoPosto IS NULL or CodigoPosto='{3}') AND (AnoPP = {0}) AND (PP = {1}) AND (NoOF = {2})", iAnoPP, iPP, iNoOf, Replace(Constante.Posto, "'", "''"))

        dadosSql = New AcessoDados With {
            .ConectionString = cnSql
         }

        Try
            Dim Tsql As DataTable = dadosSql.DataTable_Get(sSql)

            ' COUNT always yields one row. The result is True only for exactly one match, so 0
            ' rows or duplicate rows give False.
            If Tsql.Rows(0)("Quantos") = 1 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Reads whether the door has an attachment, so TemAnexo can be checked afterwards, and
    ''' reserves the door for this workstation (CodigoPosto = its Posto).
    ''' </summary>
    Public Function MarcarEmUso(ByVal iPP As Integer, ByVal iAnoPP As Integer, ByVal iNoOf As Integer) As Boolean
        Dim cnSql As String


        Dim dadosSql As INFisi_21_bd.AcessoDados
        Dim objIni As New INFisi_21_ini.ini
        Dim sSql As String = String.Empty
        objIni.FicheiroIni = sFicheiroIni
        cnSql = objIni.Get_ConnectionString("SQL")
        Dim Constante As New Constantes(Me.sFicheiroIni)
        dadosSql = New AcessoDados With {
            .ConectionString = cnSql
         }

        sSql = String.Format("SELECT NoOF FROM isi_PrepararPortas WHERE (NoOF = {0}) AND (Anexo IS not NULL) AND (AnoPP = {1}) AND (PP = {2})", iNoOf, iAnoPP, iPP)

        Try
            Dim tdata As DataTable = dadosSql.DataTable_Get(sSql)
            ' A door has an attachment when any row for it has a non-NULL Anexo.
            If tdata.Rows.Count = 0 Then
                bTemAnexo = False
            Else
                bTemAnexo = True
            End If
        Catch ex As Exception
            bTemAnexo = False

        End Try

        ' The reservation is written even when the attachment query failed. Posto is passed
        ' already wrapped as an N'...' literal, and AnoPP, PP and NoOF follow as the other format
        ' arguments of Fabricar_Marcar.
        sSql = String.Format(Fabricar_Marcar, "N'" & Replace(Constante.Posto, "'", "''") & "'", iAnoPP, iPP, iNoOf)
        Try
            dadosSql.ExecutaSql(sSql)
            Return True
        Catch ex As Exception
            Return False
        End Try


    End Function

    Public Function DesmarcarEmUso(ByVal iPP As Integer, ByVal iAnoPP As Integer, ByVal iNoOf As Integer) As Boolean

        Dim cnSql As String
        Dim dadosSql As INFisi_21_bd.AcessoDados
        Dim objIni As New INFisi_21_ini.ini
        Dim sSql As String = String.Empty
        objIni.FicheiroIni = sFicheiroIni
        cnSql = objIni.Get_ConnectionString("SQL")
        ' NULL is passed in as text, giving the same statement as Fabrico_Delete.
        sSql = String.Format("UPDATE isi_PrepararPortas Set CodigoPosto = {0} WHERE  (AnoPP = {1}) AND (PP = {2}) AND (NoOF = {3})", " NULL ", iAnoPP, iPP, iNoOf)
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

    ''' <summary>
    ''' Maps the phase just finished (iEstado) and the PortaSer, Pintada and JaFoiPintada flags to
    ''' the next Fase. It returns -1 when the door row is missing or any step throws.
    ''' </summary>
    Private Function TipoDePorta(ByVal iPP As Integer, ByVal iAnoPP As Integer, ByVal iNoOf As Integer, Optional iEstado As Integer = 0) As Integer
        Dim cnSql As String
        Dim dadosSql As INFisi_21_bd.AcessoDados
        Dim objIni As New INFisi_21_ini.ini
        Dim sSql As String = String.Empty
        objIni.FicheiroIni = sFicheiroIni
        cnSql = objIni.Get_ConnectionString("SQL")
        sSql = String.Format("SELECT PortaSer, Pintada,JaFoiPintada FROM isi_PrepararPortas WHERE (NoOF = {0}) AND (AnoPP = {1}) AND (PP = {2})", iNoOf, iAnoPP, iPP)
        dadosSql = New AcessoDados With {
            .ConectionString = cnSql
         }
        Try
            Dim dtSql As DataTable = dadosSql.DataTable_Get(sSql)
            If dtSql.Rows.Count = 0 Then
                Return -1
            End If
            ' NULL flags read as False. IIf returns Object, which is then converted to Boolean.
            Dim bPintada As Boolean = IIf(IsDBNull(dtSql.Rows(0)("Pintada")), False, dtSql.Rows(0)("Pintada"))
            Dim bPortaSer As Boolean = IIf(IsDBNull(dtSql.Rows(0)("PortaSer")), False, dtSql.Rows(0)("PortaSer"))
            Dim bJaFoiPintada As Boolean = IIf(IsDBNull(dtSql.Rows(0)("JaFoiPintada")), False, dtSql.Rows(0)("JaFoiPintada"))

            ' For example, iEstado 2 with PortaSer False and Pintada True gives 2. With PortaSer
            ' True it gives 4 whatever Pintada holds.
            If iEstado = 2 Then 'Quer dizer que acabou de ser montada
                If Not bPortaSer And Not bPintada Then
                    TipoDePorta = 3 ' Amadeira
                ElseIf Not bPortaSer And bPintada Then
                    TipoDePorta = 2 ' Pintura
                ElseIf bPortaSer Then
                    TipoDePorta = 4 ' Embalagem
                End If
            ElseIf iEstado = 3 Then 'Quarto de Pintura ,
                'apenas carrega aqui quando é necessário voltar a enviar 
                'para pintura uma porta que já tinha saido.
                PortaJaPintada(iPP, iAnoPP, iNoOf)
                ' PortaJaPintada has already set JaFoiPintada = 1 in the database, and its result
                ' is ignored. The bJaFoiPintada read above still holds the earlier value.
                If Not bPortaSer Then
                    TipoDePorta = 3 ' Amadeira
                Else
                    TipoDePorta = 4 ' Embalagem
                End If
            ElseIf iEstado = 4 Then 'Prepara Embalagem
                ' When PortaSer is True, nothing is assigned here and the result stays 0.
                If Not bPortaSer Then
                    TipoDePorta = 5 ' Expedição
                End If
            ElseIf iEstado = 5 Then ' Expedição
                ' The checks run in order. For example, Pintada False with PortaSer True gives 2,
                ' and Pintada True with JaFoiPintada False falls to the final Else and gives 2.
                If bJaFoiPintada And bPortaSer Then
                    TipoDePorta = 5 ' Expedição
                ElseIf Not bPintada And bPortaSer Then ' Entre em Pintura
                    TipoDePorta = 2 ' Pintura
                ElseIf Not bPintada Then
                    TipoDePorta = 5 ' Fica por expedir
                ElseIf bPintada And bJaFoiPintada Then
                    TipoDePorta = 5 ' Fica por expedir
                Else
                    TipoDePorta = 2 ' Pintura
                End If
            End If
            ' Returns the function's own variable, which stays 0 when iEstado is not 2 through 5
            ' or no branch assigned it.
            Return TipoDePorta
        Catch ex As Exception
            Return -1

        End Try
    End Function

    ''' <summary>
    ''' Marks the door as painted once, so a later pass through phase 5 can send it on to dispatch.
    ''' </summary>
    Private Function PortaJaPintada(ByVal iPP As Integer, ByVal iAnoPP As Integer, ByVal iNoOf As Integer) As Boolean
        Dim cnSql As String
        Dim dadosSql As INFisi_21_bd.AcessoDados
        Dim objIni As New INFisi_21_ini.ini
        Dim sSql As String = String.Empty

        objIni.FicheiroIni = sFicheiroIni
        cnSql = objIni.Get_ConnectionString("SQL")
        sSql = String.Format("UPDATE isi_PrepararPortas SET JaFoiPintada =1 WHERE (AnoPP = {0}) AND (PP = {1}) and (NoOF = {2})", iAnoPP, iPP, iNoOf)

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
