''' <summary>
''' Writes a known ini (Sequencia 4, Imprime "2") at the main form's own ini path, then presses its
''' Configuração button. It checks that the opened Configuracao form receives that same path in Tag
''' and shows the ini's values, with Imprime 2 shown as the Sempre option.
''' </summary>
Public Class ArranqueTests

    <Fact>
    Public Sub ConfiguracaoAbreComOIniDoPrograma()
        Dim principal As New FrmPrincipal
        TesteBD.EscreveIni(principal.sFicheiroIni, 4, "2")
        principal.Show()
        principal.Controls.Cast(Of Button)().Single(Function(b) b.Text = "Configuração").PerformClick()

        Dim frm As Configuracao = Application.OpenForms.OfType(Of Configuracao)().Single()
        Assert.Equal(principal.sFicheiroIni, frm.Tag)
        Assert.Equal("albevik_test", frm.Tb_Basedados.Text)
        Assert.Equal("albevik", frm.tb_Password.Text)
        Assert.Equal("4", frm.tb_Sequencia.Text)
        Assert.True(frm.rbSempre.Checked)
        frm.Close()
        principal.Close()
    End Sub

End Class
