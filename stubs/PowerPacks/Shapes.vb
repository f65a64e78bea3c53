' Stand-in for Microsoft.VisualBasic.PowerPacks (ShapeContainer, Shape, LineShape), which no
' package registry serves: only the members the program's designer files call. The container is
' a control that draws its line shapes.
Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' ShapeContainer keeps its shapes in a ShapeCollection, which invalidates the container on
    ''' AddRange so that OnPaint has each LineShape draw its line.
    ''' </summary>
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

        Friend Overrides Sub Draw(g As Graphics)
            g.DrawLine(SystemPens.ControlText, X1, Y1, X2, Y2)
        End Sub
    End Class

    Public Class ShapeCollection
        Private ReadOnly mOwner As Control
        Private ReadOnly mItems As New List(Of Shape)

        Friend Sub New(owner As Control)
            mOwner = owner
        End Sub

        Public Sub AddRange(shapes As Shape())
            mItems.AddRange(shapes)
            mOwner.Invalidate()
        End Sub

        Friend ReadOnly Property Items As List(Of Shape)
            Get
                Return mItems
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
            For Each item As Shape In Shapes.Items
                item.Draw(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
