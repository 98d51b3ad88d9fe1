Imports System.IO

Public Class ConfiguracaoTests

    ''' <summary>
    ''' Configuracao takes its ini path from Tag, so Tag is set before Show; the tests read the
    ''' fields right after Show.
    ''' </summary>
    Private Shared Function Abre(ByVal sIni As String) As Configuracao
        Dim frm As New Configuracao With {.Tag = sIni}
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub ConfirmarGravaOsCamposEUmNovoFormMostraOs()
        Dim sIni As String = TesteBD.NovoIni(1)
        Dim frm As Configuracao = Abre(sIni)
        ' The sector list holds only the one sector NovoIni writes, Paineis.
        Assert.Equal(New Object() {"Paineis"}, frm.cbSector.Items.Cast(Of Object)().ToArray())
        frm.tb_Posto.Text = "P7"
        frm.tb_Linha.Text = "3"
        frm.tb_Password.Text = "s3gredo"
        ' Choosing Pergunta is saved as Imprime "1" in the Etiquetas section.
        frm.rbPergunta.Checked = True
        ' Confirm writes every field to the ini and then disposes the form.
        frm.bt_Conf.PerformClick()
        Assert.True(frm.IsDisposed)

        Dim ini As New INFisi_21_ini.ini With {.FicheiroIni = sIni}
        Assert.Equal("P7", ini.Ler("Posto", "Posto", False))
        Assert.Equal("3", ini.Ler("Posto", "linha", False))
        Assert.Equal("1", ini.Ler("Etiquetas", "Imprime", False))
        ' EscreveIni and the form both write the password with the last flag True, so the file
        ' never holds the plain text, yet a reopened form shows it as typed.
        Assert.DoesNotContain("s3gredo", File.ReadAllText(sIni))

        frm = Abre(sIni)
        Assert.Equal("P7", frm.tb_Posto.Text)
        Assert.Equal("s3gredo", frm.tb_Password.Text)
        Assert.True(frm.rbPergunta.Checked)
        frm.Close()
    End Sub

    ''' <summary>
    ''' Both cases reach the same result: Nothing makes EscreveIni skip the Imprime key, and "7" is
    ''' a value the form doesn't know. Each shows Nunca and is saved back as "0".
    ''' </summary>
    <Theory>
    <InlineData(Nothing)>
    <InlineData("7")>
    Public Sub ImprimeDesconhecidoMostraNuncaEGrava0(ByVal sImprime As String)
        Dim sIni As String = TesteBD.NovoIni(1, sImprime)
        Dim frm As Configuracao = Abre(sIni)
        Assert.True(frm.rbNunca.Checked)
        frm.bt_Conf.PerformClick()
        Dim ini As New INFisi_21_ini.ini With {.FicheiroIni = sIni}
        Assert.Equal("0", ini.Ler("Etiquetas", "Imprime", False))
    End Sub

    <Fact>
    Public Sub SairNaoGravaNada()
        ' Sair closes the form without writing, so the file stays identical even after a field was
        ' edited.
        Dim sIni As String = TesteBD.NovoIni(1)
        Dim antes As String = File.ReadAllText(sIni)
        Dim frm As Configuracao = Abre(sIni)
        frm.tb_Posto.Text = "P9"
        frm.bt_Sair.PerformClick()
        Assert.True(frm.IsDisposed)
        Assert.Equal(antes, File.ReadAllText(sIni))
    End Sub

End Class
