Imports System.IO
Imports System.Reflection
Imports CrystalDecisions.Shared

Public Class ProducaoTests
    Inherits TesteBD

    ''' <summary>
    ''' Read once per test instance, so every door inserted and every list asked for uses the same
    ''' day, even if the test runs across midnight.
    ''' </summary>
    Private ReadOnly Hoje As Date = Date.Today

    Private Shared Function Fab(ByVal iSequencia As Integer) As Fabrico
        Return New Fabrico With {.sFicheiroIni = NovoIni(iSequencia)}
    End Function

    <Fact>
    Public Sub ListaFiltraAsPortasEDaOQFDaCarga()
        Porta(100, 1, 1, Hoje)                      ' listed, with a load on 2024-04-03
        Porta(101, 2, 1, Hoje, sPosto:="P1")        ' held by this station: listed
        Porta(102, 3, 1, Hoje, sPosto:="P2")        ' held by another
        Porta(103, 4, 0, Hoje)                      ' another stage
        Porta(104, 5, 1, Hoje.AddDays(1))           ' starts later
        ' These three inserts tie OF 100 through its order row to load 9, whose header carries the
        ' load date 2024-04-03.
        Sql("INSERT INTO isi_OrdensFabrico VALUES (1, 100, 2026, 1, @p0, 'ENC', 'A', 7, 1)", New Date(2026, 1, 5))
        Sql("INSERT INTO isi_MapaCarga_Lin VALUES (9, 2026, 'ENC', 'A', 7, 1)")
        Sql("INSERT INTO isi_MapaCarga_Cab VALUES (9, @p0, 'Carga')", New Date(2024, 4, 3))

        ' With Sequencia 2 the list keeps Fase 1 doors that start on or before the date and are
        ' free or held by P1. It drops the one held by P2, the Fase 0 one and the one starting
        ' tomorrow.
        Dim dt As DataTable = Fab(2).Fabrico_Lista(Hoje)

        Assert.Equal({1, 2}, dt.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("PPNumero"))).OrderBy(Function(n) n).ToArray())
        Dim carregada As DataRow = dt.Select("PPNumero = 1")(0)
        ' 8 days after 2024-03-26 across one Sunday: (8 + 1) - (1 + 1).
        Assert.Equal(7, CInt(carregada("QF")))
        Assert.Equal(1, CInt(carregada("Urgente")))
        Assert.Equal(New Date(2024, 4, 3), carregada("Data Carga"))
    End Sub

    ''' <summary>
    ''' isItFree is true for a door nobody holds or one held by this station. It is false for a door
    ''' held by another station and for a PP that has no row (4).
    ''' </summary>
    <Fact>
    Public Sub IsItFreeSoParaUmaPortaLivreOuDestePosto()
        Porta(100, 1, 1, Hoje)
        Porta(100, 2, 1, Hoje, sPosto:="P1")
        Porta(100, 3, 1, Hoje, sPosto:="P2")
        Dim fabrico As Fabrico = Fab(2)

        Assert.True(fabrico.Fabrico_isItFree(1, 2026, 100))
        Assert.True(fabrico.Fabrico_isItFree(2, 2026, 100))
        Assert.False(fabrico.Fabrico_isItFree(3, 2026, 100))
        Assert.False(fabrico.Fabrico_isItFree(4, 2026, 100))
    End Sub

    ''' <summary>
    ''' The columns are Sequencia, PortaSer, Pintada, JaFoiPintada and the expected Fase after the
    ''' update. The door starts at Fase Sequencia-1, held by P1.
    ''' </summary>
    <Theory>
    <InlineData(1, 0, 0, 0, 1)>
    <InlineData(2, 0, 0, 0, 3)>
    <InlineData(2, 0, 1, 0, 2)>
    <InlineData(2, 1, 0, 0, 4)>
    <InlineData(3, 0, 0, 0, 3)>
    <InlineData(3, 1, 0, 0, 4)>
    <InlineData(4, 0, 0, 0, 5)>
    <InlineData(4, 1, 0, 0, 0)>
    <InlineData(5, 1, 0, 1, 5)>
    <InlineData(5, 1, 0, 0, 2)>
    <InlineData(5, 0, 0, 0, 5)>
    <InlineData(5, 0, 1, 1, 5)>
    <InlineData(5, 0, 1, 0, 2)>
    Public Sub UpdatePassaAPortaAEtapaSeguinteELiberta(ByVal iSequencia As Integer, ByVal iPortaSer As Integer, ByVal iPintada As Integer, ByVal iJaFoiPintada As Integer, ByVal iFase As Integer)
        Porta(100, 1, iSequencia - 1, Hoje, sPosto:="P1", iPortaSer:=iPortaSer, iPintada:=iPintada, iJaFoiPintada:=iJaFoiPintada)

        ' The traced rows show the routing. At Sequencia 2 a plain door goes to 3, a painted one
        ' to 2 and a service door to 4. At Sequencia 4 a service door goes to 0. At Sequencia 5 a
        ' door goes to 2 only when it is a service door or painted and has not yet been painted,
        ' and otherwise to 5.
        Assert.True(Fab(iSequencia).Fabrico_Update(1, 2026, 100))

        Assert.Equal(iFase, Fase(1))
        Assert.Equal(DBNull.Value, Posto(1))
        ' The painting stage marks the door as painted.
        Assert.Equal(If(iSequencia = 3, 1, iJaFoiPintada), CInt(Sql("SELECT JaFoiPintada FROM isi_PrepararPortas")))
    End Sub

    <Fact>
    Public Sub TipoDePortaSemPortaDaMenos1()
        Dim tipo As MethodInfo = GetType(Fabrico).GetMethod("TipoDePorta", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' TipoDePorta is private, so it is reached by reflection. With no door inserted for PP 1
        ' of OF 100 it gives -1.
        Assert.Equal(-1, tipo.Invoke(Fab(2), New Object() {1, 2026, 100, 2}))
    End Sub

    ''' <summary>
    ''' Paineis has stations at Sequencia 1 and 3. Both calls return True, but only the station at
    ''' the sector's highest Sequencia (3) sets Painel, on every row of OF 100 and on no other OF.
    ''' </summary>
    <Fact>
    Public Sub UltimaEtapaSoNoUltimoPostoDoSectorMarcaOPainel()
        Sql("INSERT INTO isi_PostosTrabalho VALUES ('Paineis', 1), ('Paineis', 3), ('Outro', 9)")
        Sql("INSERT INTO isi_ProdPSecc VALUES (2026, 100, 0), (2026, 100, 0), (2026, 101, 0)")
        ' string_agg ordered by NoOF gives, for example, "100:0,100:0,101:0".
        Dim Paineis As Func(Of Object) = Function() Sql("SELECT string_agg(NoOF || ':' || Painel, ',' ORDER BY NoOF) FROM isi_ProdPSecc")

        Assert.True(Fab(1).Fabrico_UltimaEtapa(100, 2026))
        Assert.Equal("100:0,100:0,101:0", Paineis())

        Assert.True(Fab(3).Fabrico_UltimaEtapa(100, 2026))
        Assert.Equal("100:1,100:1,101:0", Paineis())
    End Sub

    <Fact>
    Public Sub MarcarEmUsoReservaEDizSeTemAnexo()
        Porta(100, 1, 1, Hoje, bAnexo:={1, 2, 3})
        Porta(100, 2, 1, Hoje)
        Dim fabrico As Fabrico = Fab(2)

        ' MarcarEmUso puts this station on the door and sets TemAnexo from whether that door has
        ' stored attachment bytes. PP 1 has them and PP 2 doesn't.
        Assert.True(fabrico.MarcarEmUso(1, 2026, 100))
        Assert.True(fabrico.TemAnexo)
        Assert.Equal("P1", Posto(1))

        Assert.True(fabrico.MarcarEmUso(2, 2026, 100))
        Assert.False(fabrico.TemAnexo)
        Assert.Equal("P1", Posto(2))
    End Sub

    <Fact>
    Public Sub MostraAnexoEscreveOFicheiroGuardado()
        Dim bytes As Byte() = {37, 80, 68, 70, 0, 255}
        Porta(100, 1, 1, Hoje, bAnexo:=bytes)

        ' MostraAnexo writes the stored attachment to a file and returns its path. The test
        ' compares the file byte for byte.
        Dim sFicheiro As String = New Anexos With {.sFicheiroIni = NovoIni(2)}.MostraAnexo(2026, 100, 1)

        Assert.Equal(bytes, File.ReadAllBytes(sFicheiro))
    End Sub

    <Fact>
    Public Sub MapaLigaABaseEPreencheOsParametros()
        Dim oMapa As New Mapa(NovoIni(2))

        ' Refresh with PP 5, year 2026 and OF 100 fills the four named report parameters, with
        ' 04ImprimeKit False. It also points the report's connection at the ini's database.
        Assert.True(oMapa.Refresh(5, 2026, 100))

        Dim valores = oMapa.ReportDocument.ParameterFields.ToDictionary(Function(p) p.Name, Function(p) p.CurrentValues.Single())
        Assert.Equal(New Dictionary(Of String, Object) From {{"01PP", 5}, {"02AnoPP", 2026}, {"03NoOf", 100}, {"04ImprimeKit", False}}, valores)
        Dim ligacao As ConnectionInfo = CType(oMapa.ReportDocument.DataSourceConnections.Single(), ConnectionInfo)
        Assert.Equal("albevik_test", ligacao.DatabaseName)
    End Sub

    ''' <summary>
    ''' The grid's double-click on its first row.
    ''' </summary>
    Private Shared Sub AbrePrimeira(ByVal frm As FrmProducao)
        ' The current cell is set first so that both the grid's current row and the event's
        ' indices point at row 0. The protected OnCellDoubleClick is invoked to raise
        ' CellDoubleClick as a user's double-click would.
        frm.Grelha.CurrentCell = frm.Grelha.Rows(0).Cells("Of")
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm.Grelha, {New DataGridViewCellEventArgs(0, 0)})
    End Sub

    <Fact>
    Public Sub AbrirUmaPortaETerminarPassaAEtapaSeguinte()
        Porta(100, 1, 0, Hoje.AddDays(-1))
        Porta(101, 2, 0, Hoje)
        Porta(102, 3, 0, Hoje)
        ' Labels are written to Console, so its output is captured here. It is restored in Finally
        ' so a failing assert can't leave it redirected.
        Dim saida As TextWriter = Console.Out
        Dim etiquetas As New StringWriter
        Console.SetOut(etiquetas)
        Try
            ' Imprime 2: a label for each door finished.
            Dim frm As New FrmProducao With {.Tag = NovoIni(1, "2")}
            frm.Show()
            frm.btLista.PerformClick()
            ' A date change reloads the list: door 1 started yesterday.
            frm.mData.Value = Hoje.AddDays(-1)
            ' Sequencia 1 lists Fase 0 doors, and at yesterday's date only door 1 has started.
            Assert.Equal(1, frm.Grelha.Rows.Count)
            AbrePrimeira(frm)
            Assert.Equal("P1", Posto(1))
            Assert.Contains("03NoOf = 100", frm.Visu.Text)

            frm.bt_Terminar.PerformClick()

            ' Finishing moves the door from Fase 0 to 1 and clears its station.
            Assert.Equal(1, Fase(1))
            Assert.Equal(DBNull.Value, Posto(1))

            ' A second press with no new pick records nothing, now that the next station has it.
            Sql("UPDATE isi_PrepararPortas SET Fase = 2, CodigoPosto = 'P2' WHERE PP = 1")
            frm.bt_Terminar.PerformClick()
            Assert.Equal(2, Fase(1))
            Assert.Equal("P2", Posto(1))

            frm.mData.Value = Hoje
            ' Door 1 is now at Fase 2, so the first row at today's date is door 2. Door 1 keeps
            ' P2.
            AbrePrimeira(frm)
            Assert.Equal("P2", Posto(1))
            frm.bt_Terminar.PerformClick()
            Assert.Equal(1, Fase(2))
            ' There are exactly two labels, one per door finished: the second press on door 1
            ' printed none.
            Assert.Equal({"Etiqueta: OF 100 PP 2026/1 -> impressora 'Zebra'", "Etiqueta: OF 101 PP 2026/2 -> impressora 'Zebra'"},
                         etiquetas.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries))

            ' Closing the form releases the door in use.
            frm.btLista.PerformClick()
            AbrePrimeira(frm)
            ' While door 3 is open it is held by P1. Closing the form clears it.
            Assert.Equal("P1", Posto(3))
            Assert.Contains("03NoOf = 102", frm.Visu.Text)
            frm.Close()
            Assert.Equal(DBNull.Value, Posto(3))
        Finally
            Console.SetOut(saida)
        End Try
    End Sub

End Class
