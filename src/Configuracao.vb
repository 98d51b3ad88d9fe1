' Edits the program's settings for the SQL connection, the workstation and label printing, stored
' in an ini file whose path the form takes from its Tag. On load, the installed printers are
' listed first and then every field is filled from the ini file. Confirming writes every field
' back and closes the form, exiting closes without saving, and the test button checks the typed
' SQL values without saving them. The password is the only key read and written with the last
' argument True, so the two calls must stay matched.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports INFisi_21_bd
Imports INFisi_21_ini
Imports System.Drawing.Printing

Public Class Configuracao

    Private Sub bt_Conf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Conf.Click

        ' Tag must already hold the ini file path, because both this handler and Load build their
        ' ini object from it.
        Dim miIni As New ini() With {.FicheiroIni = Me.Tag}

        miIni.Escrever("SQL", "Servidor", Cb_Servidor.Text, False)
        miIni.Escrever("SQL", "Username", tb_User.Text, False)
        miIni.Escrever("SQL", "Password", tb_Password.Text, True)
        miIni.Escrever("SQL", "Empresa", Tb_Basedados.Text, False)

        '-- Posto * * * * * * * * * * * * * 
        miIni.Escrever("Posto", "Posto", tb_Posto.Text, False)
        miIni.Escrever("Posto", "linha", tb_Linha.Text, False)
        miIni.Escrever("Posto", "Sector", cbSector.Text, False)
        miIni.Escrever("Posto", "Sequencia", tb_Sequencia.Text, False)

        '-- Etiquetas * * * * * * * * * 
        If rbPergunta.Checked Then
            miIni.Escrever("Etiquetas", "Imprime", "1", False)
        ElseIf rbSempre.Checked Then
            miIni.Escrever("Etiquetas", "Imprime", "2", False)
        Else
            miIni.Escrever("Etiquetas", "Imprime", "0", False)

        End If
        ' With no printer selected, SelectedItem is Nothing and the If falls back to an empty
        ' string, so the key is still written.
        miIni.Escrever("Etiquetas", "Impressora", If(cbImpressoras.SelectedItem, "").ToString, False)
        miIni.Escrever("Etiquetas", "Local", tb_LocalEtiq.Text, False)

        miIni = Nothing
        Me.Close()

    End Sub

    Private Sub bt_Sair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Sair.Click
        ' Closes without writing anything to the ini file.
        Me.Close()
    End Sub

    Private Sub bt_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Test.Click

        ' Tries the four SQL fields as they are typed, before they are confirmed.
        Dim cnSql As New SqlConnectionStringBuilder With {
            .DataSource = Cb_Servidor.Text, .InitialCatalog = Tb_Basedados.Text,
            .UserID = tb_User.Text, .Password = tb_Password.Text}
        Dim dadosSql As New AcessoDados With {.ConectionString = cnSql.ConnectionString}

        Try
            ' Any exception from this query, including a failed connection, is caught and shown
            ' with its message instead of being raised.
            dadosSql.ExecutaSql("SELECT 1")
            MsgBox("Ligação efectuada com sucesso !", MsgBoxStyle.Information, "Testar")
        Catch ex As Exception
            MsgBox("Não foi possivel ligar a base de dados !" + vbNewLine + ex.Message, MsgBoxStyle.Critical, "Erro")
        End Try

    End Sub

    Private Sub Configuracao_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Printers must be listed before the saved printer is assigned below, otherwise the
        ' assignment would have no item to match.
        Call CarregaImpressoras()

        Dim miIni As New ini() With {.FicheiroIni = Me.Tag}
        Cb_Servidor.Text = miIni.Ler("SQL", "Servidor", False)
        tb_User.Text = miIni.Ler("SQL", "Username", False)
        tb_Password.Text = miIni.Ler("SQL", "Password", True)
        Tb_Basedados.Text = miIni.Ler("SQL", "Empresa", False)

        '-- Posto * * * * * * * * * * * * * 
        cbSector.Items.Clear()
        cbSector.Items.Add("Paineis")
        cbSector.SelectedIndex = 0

        tb_Posto.Text = miIni.Ler("Posto", "Posto", False)
        tb_Linha.Text = miIni.Ler("Posto", "linha", False)
        tb_Sequencia.Text = miIni.Ler("Posto", "Sequencia", False)

        '-- Etiquetas * * * * * * * * *  
        Dim Aux As String = miIni.Ler("Etiquetas", "Imprime", False).Trim

        If Aux = "1" Then
            rbPergunta.Checked = True
        ElseIf Aux = "2" Then
            rbSempre.Checked = True
        Else
            rbNunca.Checked = True
        End If
        cbImpressoras.SelectedItem = miIni.Ler("Etiquetas", "Impressora", False)
        tb_LocalEtiq.Text = miIni.Ler("Etiquetas", "Local", False)

        miIni = Nothing

    End Sub

    Private Sub CarregaImpressoras()

        Dim s As String
        For Each s In PrinterSettings.InstalledPrinters
            cbImpressoras.Items.Add(s)
        Next s
        ' The first printer becomes the default selection. With no printers installed the list
        ' stays empty and confirming saves an empty printer name.
        If cbImpressoras.Items.Count > 0 Then
            cbImpressoras.SelectedIndex = 0
        End If


    End Sub


End Class
