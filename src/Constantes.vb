' Reads one workstation's settings from the "Posto" section of an ini file once, in the
' constructor, and exposes them as read-only properties. LinhaProducao and Sequencia go through
' TransformaEmInteiro, so a missing or non-numeric value becomes 0 instead of failing
' construction.
Imports INFisi_21_ini

Public Class Constantes
    Private mySectorProducao As String = String.Empty
    Private myPosto As String = String.Empty
    Private myLinhaProducao As Integer = 0
    Private mySequencia As Integer = 0

    Public Sub New(ByVal sFicheiroIni As String)
        Dim objIni As New ini

        objIni.FicheiroIni = sFicheiroIni

        myPosto = objIni.Ler("Posto", "Posto", False)
        myLinhaProducao = TransformaEmInteiro(objIni.Ler("Posto", "linha", False))
        mySectorProducao = objIni.Ler("Posto", "Sector", False)
        mySequencia = TransformaEmInteiro(objIni.Ler("Posto", "Sequencia", False))
        objIni = Nothing
    End Sub

    Public ReadOnly Property SectorDeProducao() As String
        Get
            Return mySectorProducao
        End Get
    End Property
    Public ReadOnly Property Posto() As String
        Get
            Return myPosto
        End Get
    End Property
    Public ReadOnly Property LinhaProducao() As Integer
        Get
            Return myLinhaProducao
        End Get
    End Property

    Public ReadOnly Property Sequencia() As Integer
        Get
            Return mySequencia
        End Get
    End Property

    ''' <summary>
    ''' Any value Integer.Parse cannot take becomes 0, including Nothing and text such as "abc". A
    ''' station whose Sequencia reads as 0 therefore lists phase -1 in its callers.
    ''' </summary>
    Public Function TransformaEmInteiro(ByVal oValor As Object) As Integer
        Try
            Return Integer.Parse(oValor)
        Catch ex As Exception
            Return 0
        End Try
    End Function
End Class
