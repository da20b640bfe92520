' Stand-in for FontAwesome.Sharp: IconButton as a plain Button that keeps the icon settings (no icon font is drawn).
Imports System.Drawing
Imports System.Windows.Forms

Namespace FontAwesome.Sharp

    Public Enum IconChar
        AngleLeft
        AngleRight
        FileExcel
        Filter
        RotateRight
        TrashCan
    End Enum

    Public Enum IconFont
        Auto
    End Enum

    Public Class IconButton
        Inherits Button

        Public Property IconChar As IconChar
        Public Property IconColor As Color = Color.Black
        Public Property IconFont As IconFont = IconFont.Auto
        Public Property IconSize As Integer = 48
    End Class

End Namespace
