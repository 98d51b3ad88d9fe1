' Stand-in for the INFisi_21_ini settings library: reads and writes the station's ini file.
' Sections and keys are case-insensitive. A value written with the encrypted flag is stored in
' a reversible encoding of this stand-in's own and read back as typed.
Imports System.IO
Imports System.Text

Namespace INFisi_21_ini

    Public Class ini

        Public Class sqlC
            Public Servidor As String = ""
            Public BaseDeDados As String = ""
            Public Utilizador As String = ""
            Public Password As String = ""
        End Class

        Public Property FicheiroIni As String = ""

        ''' <summary>
        ''' The value of key in section, or "" when the file, the section or the key is missing.
        ''' </summary>
        Public Function Ler(ByVal sSeccao As String, ByVal sChave As String, ByVal bEncriptado As Boolean) As String
            Dim linhas As List(Of String) = LerLinhas()
            Dim i As Integer = Procura(linhas, sSeccao, sChave)
            If i < 0 Then Return ""
            Dim valor As String = linhas(i).Substring(linhas(i).IndexOf("="c) + 1).Trim()
            If bEncriptado Then valor = Desencripta(valor)
            Return valor
        End Function

        ''' <summary>
        ''' Writes key=value in section, creating the file, the section and the key as needed.
        ''' </summary>
        Public Sub Escrever(ByVal sSeccao As String, ByVal sChave As String, ByVal sValor As String, ByVal bEncriptado As Boolean)
            Dim linhas As List(Of String) = LerLinhas()
            Dim linha As String = sChave & "=" & If(bEncriptado, Encripta(sValor), sValor)
            Dim i As Integer = Procura(linhas, sSeccao, sChave)
            If i >= 0 Then
                linhas(i) = linha
            Else
                Dim s As Integer = linhas.FindIndex(Function(l) EhSeccao(l, sSeccao))
                If s < 0 Then
                    linhas.Add("[" & sSeccao & "]")
                    linhas.Add(linha)
                Else
                    ' After the section's last line, so its keys stay together.
                    Dim fim As Integer = s + 1
                    While fim < linhas.Count AndAlso Not linhas(fim).TrimStart().StartsWith("[")
                        fim += 1
                    End While
                    linhas.Insert(fim, linha)
                End If
            End If
            File.WriteAllLines(FicheiroIni, linhas)
        End Sub

        ''' <summary>
        ''' A SQL Server connection string from the section's Servidor, Empresa, Username and Password.
        ''' </summary>
        Public Function Get_ConnectionString(ByVal sSeccao As String) As String
            Dim info As sqlC = SQLConnectionInfo(sSeccao, "Servidor", "Empresa", "Username", "Password")
            Dim cs As New SqlClient.SqlConnectionStringBuilder With {
                .DataSource = info.Servidor,
                .InitialCatalog = info.BaseDeDados,
                .UserID = info.Utilizador,
                .Password = info.Password
            }
            Return cs.ConnectionString
        End Function

        Public Function SQLConnectionInfo(ByVal sSeccao As String, ByVal sServidor As String, ByVal sBaseDeDados As String, ByVal sUtilizador As String, ByVal sPassword As String) As sqlC
            Return New sqlC With {
                .Servidor = Ler(sSeccao, sServidor, False),
                .BaseDeDados = Ler(sSeccao, sBaseDeDados, False),
                .Utilizador = Ler(sSeccao, sUtilizador, False),
                .Password = Ler(sSeccao, sPassword, True)
            }
        End Function

        Private Function LerLinhas() As List(Of String)
            If String.IsNullOrEmpty(FicheiroIni) OrElse Not File.Exists(FicheiroIni) Then Return New List(Of String)
            Return New List(Of String)(File.ReadAllLines(FicheiroIni))
        End Function

        Private Shared Function EhSeccao(ByVal sLinha As String, ByVal sSeccao As String) As Boolean
            Return String.Equals(sLinha.Trim(), "[" & sSeccao & "]", StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>
        ''' The index of the key's line inside the section, or -1.
        ''' </summary>
        Private Shared Function Procura(ByVal linhas As List(Of String), ByVal sSeccao As String, ByVal sChave As String) As Integer
            Dim dentro As Boolean = False
            For i As Integer = 0 To linhas.Count - 1
                Dim l As String = linhas(i).Trim()
                If l.StartsWith("[") Then
                    dentro = EhSeccao(l, sSeccao)
                ElseIf dentro AndAlso l.Contains("=") AndAlso
                    String.Equals(l.Substring(0, l.IndexOf("="c)).Trim(), sChave, StringComparison.OrdinalIgnoreCase) Then
                    Return i
                End If
            Next
            Return -1
        End Function

        ' The encoding: each UTF-8 byte XOR 90, in Base64.
        Private Shared Function Encripta(ByVal sValor As String) As String
            Return Convert.ToBase64String(Xor90(Encoding.UTF8.GetBytes(sValor)))
        End Function

        Private Shared Function Desencripta(ByVal sValor As String) As String
            Dim b As Byte()
            Try
                b = Convert.FromBase64String(sValor)
            Catch ex As FormatException
                Return ""
            End Try
            Return Encoding.UTF8.GetString(Xor90(b))
        End Function

        Private Shared Function Xor90(ByVal b As Byte()) As Byte()
            For i As Integer = 0 To b.Length - 1
                b(i) = b(i) Xor CByte(90)
            Next
            Return b
        End Function
    End Class

End Namespace
