' Stand-in for the PELMENIX_PrintEtiq label printer (a device): instead of printing, it writes one
' line naming the door and the printer from [Etiquetas] Impressora to standard output.
Namespace PELMENIX_PrintEtiq

    Public Class Etiqueta
        Public Property FicheiroIni As String = ""

        Public Sub ImprimeEtiqueta(ByVal sAnoPP As String, ByVal sPP As String, ByVal sNoOF As String)
            Dim objIni As New INFisi_21_ini.ini With {.FicheiroIni = FicheiroIni}
            Console.WriteLine("Etiqueta: OF {0} PP {1}/{2} -> impressora '{3}'", sNoOF, sAnoPP, sPP, objIni.Ler("Etiquetas", "Impressora", False))
        End Sub
    End Class

End Namespace
