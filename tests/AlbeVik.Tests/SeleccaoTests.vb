''' <summary>
''' Seleccionar.Carrega lists doors of the ini's line whose Fase is one below the station's
''' Sequencia, that start by the date and that no station holds. Each row shows Of as "year/NoOF",
''' PP as "year/PP" and Selecionado as False. Update claims every PP of the given OF for this
''' station, including one held by P2, and leaves other OFs alone. FrmSeleccao's Processar claims
''' the ticked rows and reloads, so claimed rows leave the grid. When the reload fails because the
''' ini names a missing database, the exception leaves the click, yet the form is enabled again.
''' </summary>
Public Class SeleccaoTests
    Inherits TesteBD

    Private ReadOnly Hoje As Date = Date.Today

    <Fact>
    Public Sub CarregaListaSoAsOrdensLivresDaLinhaNaEtapaAnterior()
        Porta(100, 1, 1, Hoje)                   ' listed: Sequencia 2 looks for Fase 1
        Porta(101, 2, 2, Hoje)                   ' another stage
        Porta(102, 3, 1, Hoje.AddDays(1))        ' starts later
        Porta(103, 4, 1, Hoje, iLinha:=2)        ' another line
        Porta(104, 5, 1, Hoje, sPosto:="P2")     ' already claimed

        Dim dt As DataTable = New Seleccionar With {.sFicheiroIni = NovoIni(2)}.Carrega(Hoje)

        Assert.Equal({100}, dt.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("NoOF"))).ToArray())
        Assert.Equal("2026/100", dt.Rows(0)("Of"))
        Assert.Equal("2026/1", dt.Rows(0)("PP"))
        Assert.Equal(False, dt.Rows(0)("Selecionado"))
    End Sub

    <Fact>
    Public Sub UpdateReservaTodosOsPPDaOfESoEssa()
        Porta(100, 1, 0, Hoje)
        Porta(100, 2, 0, Hoje, sPosto:="P2")
        Porta(101, 3, 0, Hoje)

        Assert.True(New Seleccionar With {.sFicheiroIni = NovoIni(1)}.Update(1, 100, 2026))

        Assert.Equal("P1", Posto(1))
        Assert.Equal("P1", Posto(2))
        Assert.Equal(DBNull.Value, Posto(3))
    End Sub

    <Fact>
    Public Sub SelecionarReservaAsOrdensMarcadasERecarrega()
        Porta(100, 1, 0, Hoje)
        Porta(101, 2, 0, Hoje)
        Dim frm As New FrmSeleccao With {.Tag = NovoIni(1)}
        frm.Show()
        Dim linha As DataGridViewRow = frm.Grelha.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells("NoOF").Value) = 101)
        linha.Cells("Selecionado").Value = True

        frm.bt_Processar.PerformClick()

        Assert.Equal("P1", Posto(2))
        Assert.Equal(DBNull.Value, Posto(1))
        Assert.Equal(1, frm.Grelha.Rows.Count)
        ' With the database gone the reload throws, and the form is usable again.
        Dim ini As New INFisi_21_ini.ini With {.FicheiroIni = CStr(frm.Tag)}
        ini.Escrever("SQL", "Empresa", "nenhuma", False)
        Assert.Throws(Of Npgsql.PostgresException)(Sub() frm.bt_Processar.PerformClick())
        Assert.True(frm.Enabled)
        frm.Close()
    End Sub

End Class
