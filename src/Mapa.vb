' Loads a report file from a "mapas" folder beside the assembly and points its connections, and
' those of its subreports, at the server, database and credentials from the ini "Sql" section.
' Refresh then fills the report's parameters for one door by parameter name. Every failure is
' shown in a message box, and construction and Refresh carry on, so the object exists even when
' the report did not load or connect.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports INFisi_21_ini
Public Class Mapa
    Private myMapa As New ReportDocument

    Public ReadOnly Property ReportDocument() As ReportDocument
        Get
            Return myMapa
        End Get

    End Property

    Public Sub New(ByVal sFicheiroIni As String)
        Dim myPath As String
        Dim myIni As ini.sqlC

        ' The report is looked for beside the executable, whatever the working directory is.
        myPath = IO.Path.GetDirectoryName(GetType(Mapa).Assembly.Location) & "\" & "mapas\isi_folhaRostoV3.rpt"

        Try
            myMapa.Load(myPath)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Dim objIni As New INFisi_21_ini.ini
        objIni.FicheiroIni = sFicheiroIni
        myIni = objIni.SQLConnectionInfo("Sql", "Servidor", "Empresa", "Username", "Password")

        Try
            ' The same credentials are applied to the main report and to each subreport, since
            ' subreports keep their own connection list.
            For Each InfoPais As CrystalDecisions.Shared.IConnectionInfo In myMapa.DataSourceConnections
                InfoPais.SetConnection(myIni.Servidor, myIni.BaseDeDados, myIni.Utilizador, myIni.Password)
            Next

            Dim mySubmapa As ReportDocument

            For Each mySubmapa In myMapa.Subreports
                For Each InfoPais As CrystalDecisions.Shared.IConnectionInfo In mySubmapa.DataSourceConnections
                    InfoPais.SetConnection(myIni.Servidor, myIni.BaseDeDados, myIni.Utilizador, myIni.Password)
                Next
            Next
        Catch ex As Exception
            MsgBox("Não foi possivel ligar o mapa a base de dados !" + vbNewLine + ex.Message, MsgBoxStyle.Critical, "Erro")
        End Try
    End Sub

    Public Function Refresh(ByVal iPP As Integer, ByVal iAnoPP As Integer, ByVal iNoOf As Integer) As Boolean
        Try
            ' Parameters are matched by exact name, and any other parameter is left untouched.
            ' "04ImprimeKit" is always given False.
            For Each myParam As Object In myMapa.ParameterFields
                Select Case myParam.Name.ToString
                    Case "01PP"
                        myParam.CurrentValues.AddValue(iPP)
                    Case "02AnoPP"
                        myParam.CurrentValues.AddValue(iAnoPP)
                    Case "03NoOf"
                        myParam.CurrentValues.AddValue(iNoOf)
                    Case "04ImprimeKit"
                        myParam.CurrentValues.AddValue(False)
                    Case Else
                End Select
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' True is returned even after an error has been shown.
        Return True
    End Function

End Class
