' Replacement for Microsoft.VisualBasic.PowerPacks, which cannot be had here: only the members
' that the program's designers call. A ShapeContainer is a plain control that draws its lines.
Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String

        Friend MustOverride Sub Draw(g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape

        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer
        Public Property BorderStyle As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid

        Friend Overrides Sub Draw(g As Graphics)
            ' This stub always draws with a black pen one pixel wide, unlike PowerPacks, whose
            ' LineShape takes its colour and width from BorderColor and BorderWidth.
            Using pen As New Pen(Color.Black)
                pen.DashStyle = BorderStyle
                g.DrawLine(pen, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Private ReadOnly owner As ShapeContainer
        Private ReadOnly items As New List(Of Shape)

        Friend Sub New(container As ShapeContainer)
            owner = container
        End Sub

        Public Sub AddRange(shapes As Shape())
            items.AddRange(shapes)
            owner.Invalidate()
        End Sub

        Friend ReadOnly Property All As List(Of Shape)
            Get
                Return items
            End Get
        End Property
    End Class

    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes.All
                s.Draw(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
