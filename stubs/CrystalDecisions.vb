' Stand-in for the CrystalDecisions report engine and viewer (a renderer): the report file is a
' placeholder whose lines name its parameters, and the viewer shows, as text, the report's name,
' its connection's server and database and each parameter with the value set.
Imports System.IO

Namespace CrystalDecisions.Shared

    Public Interface IConnectionInfo
        Sub SetConnection(ByVal server As String, ByVal database As String, ByVal user As String, ByVal password As String)
    End Interface

    Public Interface IParameterField
        ReadOnly Property Name As String
    End Interface

    Public Class ConnectionInfo
        Implements IConnectionInfo
        Public Property ServerName As String = ""
        Public Property DatabaseName As String = ""
        Public Property UserID As String = ""
        Public Property Password As String = ""

        Public Sub SetConnection(ByVal server As String, ByVal database As String, ByVal user As String, ByVal password As String) Implements IConnectionInfo.SetConnection
            ServerName = server
            DatabaseName = database
            UserID = user
            Me.Password = password
        End Sub
    End Class

    Public Class ParameterValues
        Inherits List(Of Object)
        Public Sub AddValue(ByVal value As Object)
            Add(value)
        End Sub
    End Class

    Public Class ParameterField
        Implements IParameterField
        Public Property Name As String Implements IParameterField.Name
        Public ReadOnly Property CurrentValues As New ParameterValues
    End Class

End Namespace

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class Section
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class DataDefinition
        Public Property ParameterFields As List(Of CrystalDecisions.Shared.ParameterField)
    End Class

    Public Class ReportDocument
        Public ReadOnly Property FileName As String = ""
        Public ReadOnly Property ParameterFields As New List(Of CrystalDecisions.Shared.ParameterField)
        Public ReadOnly Property DataSourceConnections As New List(Of CrystalDecisions.Shared.IConnectionInfo)
        Public ReadOnly Property Subreports As New List(Of ReportDocument)
        Public ReadOnly Property ReportDefinition As New ReportDefinition

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return New DataDefinition With {.ParameterFields = ParameterFields}
            End Get
        End Property

        ''' <summary>
        ''' Reads the placeholder: each line that is not blank or a # comment names a parameter.
        ''' Throws when the file is missing.
        ''' </summary>
        Public Sub Load(ByVal filename As String)
            ' Crystal Reports opens a compiled .rpt report here, but this stub reads the file as
            ' plain text and keeps no sections or subreports, so Sections and Subreports stay
            ' empty.
            Dim linhas As String() = File.ReadAllLines(filename)
            _FileName = filename
            ParameterFields.Clear()
            For Each linha As String In linhas
                If linha.Trim() <> "" AndAlso Not linha.TrimStart().StartsWith("#") Then
                    ParameterFields.Add(New CrystalDecisions.Shared.ParameterField With {.Name = linha.Trim()})
                End If
            Next
            DataSourceConnections.Clear()
            DataSourceConnections.Add(New CrystalDecisions.Shared.ConnectionInfo)
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument
        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None
        GroupTree
        ParameterPanel
    End Enum

    ''' <summary>
    ''' Shows the report as text on RefreshReport.
    ''' </summary>
    Public Class CrystalReportViewer
        Inherits Label

        Private myReportSource As Object

        ''' <summary>
        ''' Set to Nothing, the viewer goes blank.
        ''' </summary>
        Public Property ReportSource As Object
            Get
                Return myReportSource
            End Get
            Set(ByVal value As Object)
                myReportSource = value
                If value Is Nothing Then Text = ""
            End Set
        End Property
        ''' <summary>
        ''' From here to ToolPanelView the settings are only stored, while the real viewer uses them
        ''' to build its toolbar, panels and views.
        ''' </summary>
        Public Property ActiveViewIndex As Integer
        Public Property EnableDrillDown As Boolean
        Public Property DisplayToolbar As Boolean
        Public Property ShowCloseButton As Boolean
        Public Property ShowCopyButton As Boolean
        Public Property ShowExportButton As Boolean
        Public Property ShowGotoPageButton As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowLogo As Boolean
        Public Property ShowPageNavigateButtons As Boolean
        Public Property ShowParameterPanelButton As Boolean
        Public Property ShowPrintButton As Boolean
        Public Property ShowRefreshButton As Boolean
        Public Property ShowTextSearchButton As Boolean
        Public Property ShowZoomButton As Boolean
        Public Property ToolPanelView As ToolPanelViewType

        Public Sub New()
            BackColor = Color.White
            Font = New Font(FontFamily.GenericMonospace, 12)
        End Sub

        ''' <summary>
        ''' This body is empty, so the zoom level is ignored; the real viewer's Zoom changes the
        ''' size at which the report is shown.
        ''' </summary>
        Public Sub Zoom(ByVal nivel As Integer)
        End Sub

        ''' <summary>
        ''' Unlike the real viewer, this one queries no database and draws no pages; it only turns
        ''' the loaded ReportDocument into text.
        ''' </summary>
        Public Sub RefreshReport()
            Dim mapa As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            If mapa Is Nothing Then
                Text = ""
                Return
            End If
            Dim texto As New System.Text.StringBuilder(Path.GetFileName(mapa.FileName) & vbCrLf)
            For Each ligacao As CrystalDecisions.Shared.ConnectionInfo In mapa.DataSourceConnections
                texto.AppendLine("Servidor: " & ligacao.ServerName & "   Base de dados: " & ligacao.DatabaseName)
            Next
            For Each parametro As CrystalDecisions.Shared.ParameterField In mapa.ParameterFields
                ' The report's parameters take one value each: the last one added.
                Dim valores As CrystalDecisions.Shared.ParameterValues = parametro.CurrentValues
                texto.AppendLine(parametro.Name & " = " & If(valores.Count = 0, "", valores(valores.Count - 1)))
            Next
            Text = texto.ToString()
        End Sub
    End Class

End Namespace
