' Stand-in for Microsoft.VisualBasic.PowerPacks: ShapeContainer that paints LineShapes.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String
    End Class

    Public Class LineShape
        Inherits Shape

        Public Property BorderColor As Color = SystemColors.WindowText
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer
    End Class

    Public Class ShapeContainer
        Inherits UserControl

        Public ReadOnly Property Shapes As New List(Of Shape)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' Draws only LineShape entries, always with a one-pixel solid pen; the PowerPacks
            ' LineShape also honours BorderWidth and BorderStyle.
            For Each s As Shape In Shapes
                Dim l As LineShape = TryCast(s, LineShape)
                If l IsNot Nothing Then
                    Using p As New Pen(l.BorderColor)
                        e.Graphics.DrawLine(p, l.X1, l.Y1, l.X2, l.Y2)
                    End Using
                End If
            Next
        End Sub
    End Class

End Namespace
