' Stand-in for the Visual Basic PowerPacks shapes (ShapeContainer, Shape, RectangleShape,
' FillStyle), which are not to be had here. Only the members part 003's designer and code use:
' the container is a control behind its siblings that paints its rectangles (the four input LEDs).
Namespace Global.Microsoft.VisualBasic.PowerPacks
    Public Enum FillStyle
        Transparent = 0
        Solid = 1
    End Enum

    Public MustInherit Class Shape
        Friend Container As ShapeContainer
        Private _visible As Boolean = True
        Public Property Name As String
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property
        Protected Sub Changed()
            If Container IsNot Nothing Then Container.Invalidate()
        End Sub
        Friend MustOverride Sub Paint(g As System.Drawing.Graphics)
    End Class

    Public Class RectangleShape
        Inherits Shape
        Private _fill As System.Drawing.Color
        Public Property BackColor As System.Drawing.Color
        Public Property FillStyle As FillStyle
        Public Property Location As System.Drawing.Point
        Public Property Size As System.Drawing.Size
        Public Property FillColor As System.Drawing.Color
            Get
                Return _fill
            End Get
            Set(value As System.Drawing.Color)
                _fill = value
                Changed()
            End Set
        End Property

        ''' <summary>
        ''' When FillStyle is not Solid this stub fills the rectangle with BackColor and always
        ''' draws a black border, whereas the PowerPacks RectangleShape paints BackColor only when
        ''' BackStyle is Opaque and draws its BorderColor.
        ''' </summary>
        Friend Overrides Sub Paint(g As System.Drawing.Graphics)
            Dim r As New System.Drawing.Rectangle(Location, Size)
            Using b As New System.Drawing.SolidBrush(If(FillStyle = FillStyle.Solid, FillColor, BackColor))
                g.FillRectangle(b, r)
            End Using
            g.DrawRectangle(System.Drawing.Pens.Black, r)
        End Sub
    End Class

    Public Class ShapeCollection
        Private ReadOnly Owner As ShapeContainer
        Friend ReadOnly Items As New System.Collections.Generic.List(Of Shape)
        Friend Sub New(owner As ShapeContainer)
            Me.Owner = owner
        End Sub
        Public Sub AddRange(shapes As Shape())
            For Each s As Shape In shapes
                s.Container = Owner
                Items.Add(s)
            Next
            Owner.Invalidate()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits System.Windows.Forms.UserControl
        Public ReadOnly Property Shapes As ShapeCollection
        Public Sub New()
            Shapes = New ShapeCollection(Me)
        End Sub
        Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes.Items
                If s.Visible Then s.Paint(e.Graphics)
            Next
        End Sub
    End Class
End Namespace
