' Stand-in for the Visual Basic PowerPacks shapes, which no registry serves: a ShapeContainer
' control that paints the opaque shapes it holds in their BackColor.

Public Enum BackStyle
    Transparent = 0
    Opaque = 1
End Enum

Public MustInherit Class Shape
    Public Property BackColor As Color = SystemColors.Control
    Public Property BackStyle As BackStyle = BackStyle.Transparent
    Public Property Location As Point
    Public Property Name As String
    Public Property Size As Size
End Class

Public Class RectangleShape
    Inherits Shape
End Class

Public Class ShapeCollection
    Inherits System.Collections.ObjectModel.Collection(Of Shape)

    Public Sub AddRange(ByVal shapes As Shape())
        For Each item As Shape In shapes
            Add(item)
        Next
    End Sub
End Class

Public Class ShapeContainer
    Inherits Control

    Public ReadOnly Property Shapes As New ShapeCollection

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        For Each item As Shape In Shapes
            If item.BackStyle = BackStyle.Opaque Then
                Using brush As New SolidBrush(item.BackColor)
                    e.Graphics.FillRectangle(brush, New Rectangle(item.Location, item.Size))
                End Using
            End If
        Next
    End Sub
End Class
