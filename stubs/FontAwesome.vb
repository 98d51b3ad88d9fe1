' Stand-in for FontAwesome.Sharp: the icon controls are a plain Button and PictureBox, with no
' glyphs (the icon font is not to be had here).
Namespace FontAwesome.Sharp

    Public Enum IconChar
        None = 0
        Recycle = 61880
    End Enum

    Public Enum IconFont
        Auto
    End Enum

    Public Class IconButton
        Inherits Button
        Public Property IconChar As IconChar
        Public Property IconColor As Color
        Public Property IconFont As IconFont
        Public Property IconSize As Integer
    End Class

    Public Class IconPictureBox
        Inherits PictureBox
        Public Property IconChar As IconChar
        Public Property IconColor As Color
        Public Property IconFont As IconFont
        Public Property IconSize As Integer
    End Class

End Namespace
