''' <summary>
''' The main window: one button per screen, each opening its form with Tag = this station's ini
''' file, AlbeVik.ini beside the executable.
''' </summary>
Public Class FrmPrincipal
    Inherits Form

    Public ReadOnly sFicheiroIni As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(FrmPrincipal).Assembly.Location), "AlbeVik.ini")

    Public Sub New()
        Text = "AlbeVik"
        ClientSize = New Size(360, 5 * 60)
        BackColor = Esquema_1.Aplicacao_CorDeFundo
        ' Docked to the top in reverse, so the first button added ends up at the bottom.
        Adiciona("Portas de Serviço", Function() New FrmPortas)
        Adiciona("Padieiras e Tubos", Function() New FrmTubos)
        Adiciona("Produção", Function() New FrmProducao)
        Adiciona("Selecção das Ordens de Fabrico", Function() New FrmSeleccao)
        Adiciona("Configuração", Function() New Configuracao)
    End Sub

    Private Sub Adiciona(ByVal sTexto As String, ByVal NovoForm As Func(Of Form))
        Dim bt As New Button With {.Text = sTexto, .Dock = DockStyle.Top, .Height = 60, .FlatStyle = FlatStyle.Flat,
            .BackColor = Esquema_1.Menu_CordeFundo, .ForeColor = Esquema_1.Menu_CorDoTexto}
        bt.FlatAppearance.BorderColor = Esquema_1.Menu_Marcador
        AddHandler bt.Click, Sub()
                                 Dim frm As Form = NovoForm()
                                 frm.Tag = sFicheiroIni
                                 frm.Show()
                             End Sub
        Controls.Add(bt)
    End Sub

    <STAThread>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New FrmPrincipal)
    End Sub
End Class
