''' <summary>
''' The attachment's window; FrmProducao names the file in sFile.
''' </summary>
Public Class FormPDF
    Inherits System.Windows.Forms.Form

    Public sFile As String
End Class
