''' <summary>
''' PadieirasTubos.Lista returns the rows dated on the chosen day, including one eight hours into
''' it, and excludes the day before. Enviado maps to True only for 1, and to False for 2 and for
''' null. Marca sets Enviado to 1 on the one given Id. FrmTubos's Processar marks the ticked rows;
''' an empty tick cell throws InvalidCastException out of the click, and the form is still enabled
''' afterwards. FrmPortas lists the service doors of the chosen date and reloads when mData changes.
''' It shows only entries with no time part: the 09:00 entry of tomorrow stays out, unlike the
''' eight-hour entry in the padieiras list.
''' </summary>
Public Class TubosPortasTests
    Inherits TesteBD

    Private ReadOnly Hoje As Date = Date.Today

    Private Shared Sub Tubo(ByVal dData As Date, ByVal oEnviado As Object)
        Sql("INSERT INTO isi_Padieiras_Tubos (Data, Carga, NoEnc, Tipo, Descr, Painel, Cliente, Enviado) VALUES (@p0, 'C', '1', 'Tubo', 'T', 'P', 'Cl', @p1)", dData, oEnviado)
    End Sub

    <Fact>
    Public Sub ListaDePadieirasSoDoDiaEEnviadoSoPara1()
        Tubo(Hoje, CShort(1))
        Tubo(Hoje, CShort(2))
        Tubo(Hoje, Nothing)
        Tubo(Hoje.AddHours(8), CShort(1))
        Tubo(Hoje.AddDays(-1), CShort(1))

        Dim dt As DataTable = New PadieirasTubos With {.sFicheiroIni = TesteBD.NovoIni(1)}.Lista(Hoje)

        Assert.Equal({1, 2, 3}, dt.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("Id"))).OrderBy(Function(n) n).ToArray())
        Assert.Equal({True, False, False}, dt.Select("", "Id").Select(Function(r) CBool(r("Enviado"))).ToArray())
    End Sub

    <Fact>
    Public Sub MarcaSoOSeuId()
        Tubo(Hoje, CShort(0))
        Tubo(Hoje, CShort(0))

        Assert.True(New PadieirasTubos With {.sFicheiroIni = TesteBD.NovoIni(1)}.Marca(2))

        Assert.Equal("0,1", Sql("SELECT string_agg(Enviado::text, ',' ORDER BY Id) FROM isi_Padieiras_Tubos"))
    End Sub

    <Fact>
    Public Sub TerminarMarcaComoEnviadasAsLinhasMarcadas()
        Tubo(Hoje, CShort(0))
        Tubo(Hoje, CShort(0))
        Dim frm As New FrmTubos With {.Tag = TesteBD.NovoIni(1)}
        frm.Show()
        frm.Grelha.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells("Id").Value) = 2).Cells("Enviado").Value = True

        frm.bt_Processar.PerformClick()

        Assert.Equal("0,1", Sql("SELECT string_agg(Enviado::text, ',' ORDER BY Id) FROM isi_Padieiras_Tubos"))
        ' A tick cell with no value stops the loop, and the form is usable again.
        frm.Grelha.Rows(0).Cells("Enviado").Value = DBNull.Value
        Assert.Throws(Of InvalidCastException)(Sub() frm.bt_Processar.PerformClick())
        Assert.True(frm.Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub PortasDeServicoListaAsDoDiaEscolhido()
        Sql("INSERT INTO isi_PortasServico (Data, NoEnc, Obs) VALUES (@p0, '1', 'hoje'), (@p1, '2', 'amanhã'), (@p2, '3', 'hora')", Hoje, Hoje.AddDays(1), Hoje.AddDays(1).AddHours(9))
        Dim frm As New FrmPortas With {.Tag = TesteBD.NovoIni(1)}
        frm.Show()
        Dim Encomendas As Func(Of String()) = Function() CType(frm.Grelha.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Encomenda"))).ToArray()
        Assert.Equal({"1"}, Encomendas())

        frm.mData.Value = Hoje.AddDays(1)

        Assert.Equal({"2"}, Encomendas())
        Assert.Equal("amanhã", CType(frm.Grelha.DataSource, DataTable).Rows(0)("Observações"))
        frm.Close()
    End Sub

End Class
