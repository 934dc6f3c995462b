' Stand-in for Microsoft.VisualBasic.PowerPacks (ShapeContainer, Shape, LineShape), which cannot be
' had here. Only the members the designers use; the container shrinks to its shapes' bounds so it
' hides no other control, and draws each line.
Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String
        Public Property BorderColor As Color = SystemColors.ControlText
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property X2 As Integer
        Public Property Y1 As Integer
        Public Property Y2 As Integer
    End Class

    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As New List(Of Shape)

        Private Function Lines() As IEnumerable(Of LineShape)
            Return Shapes.OfType(Of LineShape)()
        End Function

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If Not Lines.Any() Then Return
            Dim left As Integer = Lines.Min(Function(l) Math.Min(l.X1, l.X2))
            Dim top As Integer = Lines.Min(Function(l) Math.Min(l.Y1, l.Y2))
            Dim right As Integer = Lines.Max(Function(l) Math.Max(l.X1, l.X2))
            Dim bottom As Integer = Lines.Max(Function(l) Math.Max(l.Y1, l.Y2))
            Bounds = New Rectangle(left, top, right - left + 1, bottom - top + 1)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each l In Lines()
                Using p As New Pen(l.BorderColor)
                    e.Graphics.DrawLine(p, l.X1 - Left, l.Y1 - Top, l.X2 - Left, l.Y2 - Top)
                End Using
            Next
        End Sub
    End Class
End Namespace
