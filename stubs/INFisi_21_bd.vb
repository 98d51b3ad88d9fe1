' Stand-in for the INFisi_21_bd data-access library and, behind it, the SQL Server: the project's
' T-SQL runs on PostgreSQL through Npgsql. Only what the project's statements use is adapted.
Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions
Imports Npgsql

Namespace INFisi_21_bd

    Public Class AcessoDados

        ''' <summary>
        ''' A SQL Server connection string (server, database, user, password).
        ''' </summary>
        Public Property ConectionString As String = ""

        Public Function DataTable_Get(ByVal sSql As String) As DataTable
            Using cn As NpgsqlConnection = Liga(), da As New NpgsqlDataAdapter(Traduz(sSql), cn)
                Dim dt As New DataTable
                da.Fill(dt)
                ' PostgreSQL folds unquoted names to lower case: give each column the casing it has in
                ' the statement.
                Dim nomes As MatchCollection = Regex.Matches(sSql, "[\p{L}_][\p{L}\p{N}_]*")
                For Each col As DataColumn In dt.Columns
                    For Each m As Match In nomes
                        If String.Equals(m.Value, col.ColumnName, StringComparison.OrdinalIgnoreCase) Then
                            col.ColumnName = m.Value
                            Exit For
                        End If
                    Next
                Next
                Return dt
            End Using
        End Function

        Public Sub ExecutaSql(ByVal sSql As String)
            Using cn As NpgsqlConnection = Liga(), cmd As New NpgsqlCommand(Traduz(sSql), cn)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>
        ''' Writes the first row's first column (the stored file) to sFicheiro.
        ''' </summary>
        Public Sub GetPdfFromdatabase(ByVal sSql As String, ByVal sFicheiro As String)
            Using cn As NpgsqlConnection = Liga(), cmd As New NpgsqlCommand(Traduz(sSql), cn)
                File.WriteAllBytes(sFicheiro, CType(cmd.ExecuteScalar(), Byte()))
            End Using
        End Sub

        Private Function Liga() As NpgsqlConnection
            Dim sqlServer As New DbConnectionStringBuilder With {.ConnectionString = ConectionString}
            Dim pg As New NpgsqlConnectionStringBuilder With {
                .Host = Valor(sqlServer, "Data Source", "Server"),
                .Database = Valor(sqlServer, "Initial Catalog", "Database"),
                .Username = Valor(sqlServer, "User ID", "UID"),
                .Password = Valor(sqlServer, "Password", "PWD"),
                .Pooling = False
            }
            Dim cn As New NpgsqlConnection(pg.ConnectionString)
            cn.Open()
            Return cn
        End Function

        Private Shared Function Valor(ByVal cs As DbConnectionStringBuilder, ParamArray chaves As String()) As String
            For Each chave As String In chaves
                If cs.ContainsKey(chave) Then Return CStr(cs(chave))
            Next
            Return ""
        End Function

        ''' <summary>
        ''' T-SQL to PostgreSQL, outside the string literals: [name], N'…', CONVERT(DATETIME, '…', 102),
        ''' TOP (n), nvarchar and the DATEDIFF unit.
        ''' </summary>
        Public Shared Function Traduz(ByVal sSql As String) As String
            Dim literais As New List(Of String)
            Dim s As String = Regex.Replace(sSql, "'(?:[^']|'')*'", Function(m)
                                                                        literais.Add(m.Value)
                                                                        Return ChrW(1) & (literais.Count - 1) & ChrW(2)
                                                                    End Function)
            s = Regex.Replace(s, "\[([^\]]+)\]", """$1""")
            s = Regex.Replace(s, "\bN(?=\x01)", "")
            s = Regex.Replace(s, "CONVERT\s*\(\s*DATETIME\s*,\s*(\x01\d+\x02)\s*,\s*102\s*\)", "CAST($1 AS timestamp)", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bnvarchar\b", "varchar", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bDATEDIFF\s*\(\s*(\w+)\s*,", "DATEDIFF('$1',", RegexOptions.IgnoreCase)
            Dim top As Match = Regex.Match(s, "^\s*SELECT\s+TOP\s*\(\s*(\d+)\s*\)", RegexOptions.IgnoreCase)
            If top.Success Then s = "SELECT" & s.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
            Return Regex.Replace(s, "\x01(\d+)\x02", Function(m) literais(Integer.Parse(m.Groups(1).Value)))
        End Function
    End Class

End Namespace
