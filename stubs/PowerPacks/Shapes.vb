' Stand-in for the Visual Basic Power Packs line and shape controls (Microsoft.VisualBasic.PowerPacks.Vs),
' which can't be had here. Only what microSHAKE/3D uses: a ShapeContainer that draws its
' rectangles (outline, and the fill unless transparent).
Imports System.ComponentModel

Public MustInherit Class Shape
    Inherits Component

    Public Property Name As String
    Public Property Location As Point
    Public Property Size As Size
    Public Property BackColor As Color = Color.Transparent

    Friend MustOverride Sub Draw(g As Graphics)
End Class

Public Class RectangleShape
    Inherits Shape

    Friend Overrides Sub Draw(g As Graphics)
        Dim bounds As New Rectangle(Location, Size)
        If BackColor <> Color.Transparent Then
            Using fill As New SolidBrush(BackColor)
                g.FillRectangle(fill, bounds)
            End Using
        End If
        g.DrawRectangle(Pens.Black, bounds)
    End Sub
End Class

Public Class ShapeContainer
    Inherits Control

    Public ReadOnly Property Shapes As New ShapeCollection(Me)

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        For Each s As Shape In Shapes.list
            s.Draw(e.Graphics)
        Next
    End Sub
End Class

Public Class ShapeCollection
    Friend ReadOnly list As New List(Of Shape)
    Private ReadOnly owner As ShapeContainer

    Friend Sub New(owner As ShapeContainer)
        Me.owner = owner
    End Sub

    Public Sub AddRange(shapes As Shape())
        list.AddRange(shapes)
        owner.Invalidate()
    End Sub
End Class
