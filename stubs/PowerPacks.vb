' Stand-in for Microsoft.VisualBasic.PowerPacks, which is not to be had here: only the shape
' members that Form1's designer code calls. The container paints its lines.
Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Protected Friend MustOverride Sub Paint(ByVal g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property BorderColor As Color = SystemColors.WindowText
        Public Property Name As String
        Public Property X1 As Integer
        Public Property X2 As Integer
        Public Property Y1 As Integer
        Public Property Y2 As Integer

        Protected Friend Overrides Sub Paint(ByVal g As Graphics)
            Using linePen As New Pen(BorderColor)
                g.DrawLine(linePen, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits Control
        Public ReadOnly Property Shapes As New List(Of Shape)

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each item As Shape In Shapes
                item.Paint(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
