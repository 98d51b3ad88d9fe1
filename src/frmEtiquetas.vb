''' <summary>
''' Declares a form class with no members of its own.
''' </summary>
Public Class frmEtiquetas
End Class
