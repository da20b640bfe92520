' Stand-in for the SplitButton control: a Button whose right-hand part opens its ContextMenuStrip.
Imports System.Drawing
Imports System.Windows.Forms

Namespace SplitButton

    Public Class SplitButton
        Inherits Button

        Private Const SplitWidth As Integer = 18
        Private splitPressed As Boolean

        ' Image keys as set by the designer; no image list is used.
        Public Property ClickedImage As String
        Public Property DisabledImage As String
        Public Property FocusedImage As String
        Public Property HoverImage As String
        Public Property NormalImage As String

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            splitPressed = e.Button = MouseButtons.Left AndAlso e.X >= Width - SplitWidth
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            splitPressed = False
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            If splitPressed Then
                splitPressed = False
                If ContextMenuStrip IsNot Nothing Then ContextMenuStrip.Show(Me, New Point(0, Height))
            Else
                MyBase.OnClick(e)
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim x As Integer = Width - SplitWidth
            Dim cy As Integer = Height \ 2
            Dim arrowColor As Color = If(Enabled, ForeColor, SystemColors.GrayText)
            Using p As New Pen(SystemColors.ControlDark)
                e.Graphics.DrawLine(p, x, 4, x, Height - 5)
            End Using
            Using b As New SolidBrush(arrowColor)
                e.Graphics.FillPolygon(b, New Point() {New Point(x + 5, cy - 2), New Point(x + 13, cy - 2), New Point(x + 9, cy + 2)})
            End Using
        End Sub
    End Class

End Namespace
