' Stand-in for the shapes of Microsoft.VisualBasic.PowerPacks, which cannot be had here. It holds
' only the members that the SolteVel forms use, and draws the shapes for real.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' This stub's FillStyle has only Transparent and Solid; PowerPacks also defines hatch styles
    ''' such as Cross and DiagonalCross.
    ''' </summary>
    Public Enum FillStyle
        Transparent
        Solid
    End Enum

    ''' <summary>
    ''' A control that draws its shapes. Shapes(0) lies on top. Only the front container on a form
    ''' is seen, so it draws the shapes of the containers that it covers over its own.
    ''' </summary>
    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As New ShapeCollection(Me)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint, True)
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            ' A container given no size covers its parent, as the designer's does.
            If Parent IsNot Nothing AndAlso Size.IsEmpty Then Bounds = Parent.ClientRectangle
            MyBase.OnParentChanged(e)
            Changed()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(If(Parent IsNot Nothing, Parent.BackColor, BackColor))
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            DrawShapes(e.Graphics)
            If Parent Is Nothing Then Return
            Dim mine = Parent.Controls.GetChildIndex(Me)
            For Each c As Control In Parent.Controls
                Dim other = TryCast(c, ShapeContainer)
                If other IsNot Nothing AndAlso Parent.Controls.GetChildIndex(other) > mine Then
                    e.Graphics.TranslateTransform(other.Left - Left, other.Top - Top)
                    other.DrawShapes(e.Graphics)
                    e.Graphics.ResetTransform()
                End If
            Next
        End Sub

        Private Sub DrawShapes(g As Graphics)
            For i = Shapes.Items.Count - 1 To 0 Step -1
                If Shapes.Items(i).Visible Then Shapes.Items(i).Draw(g)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For Each s In Shapes.Items
                If s.Visible AndAlso s.HitTest(e.Location) Then
                    s.OnClick()
                    Return
                End If
            Next
        End Sub

        Friend Sub Changed()
            If Parent Is Nothing Then Invalidate() : Return
            ' The front container draws this one's shapes too.
            For Each c As Control In Parent.Controls
                If TypeOf c Is ShapeContainer Then c.Invalidate()
            Next
        End Sub
    End Class

    Public Class ShapeCollection
        Private ReadOnly owner As ShapeContainer
        Friend ReadOnly Items As New List(Of Shape)

        Friend Sub New(owner As ShapeContainer)
            Me.owner = owner
        End Sub

        ''' <summary>
        ''' AddRange is the only public member here, and it adds each shape by setting its Parent;
        ''' PowerPacks' ShapeCollection also has Add, Remove, Count and an indexer.
        ''' </summary>
        Public Sub AddRange(shapes As Shape())
            For Each s In shapes
                s.Parent = owner
            Next
        End Sub
    End Class

    Public MustInherit Class Shape
        Private _parent As ShapeContainer
        Private _borderColor As Color = Color.Black
        Private _borderWidth As Integer = 1
        Private _visible As Boolean = True

        Public Property Name As String

        Public Event Click As EventHandler

        Public Property Parent As ShapeContainer
            Get
                Return _parent
            End Get
            Set(value As ShapeContainer)
                If _parent IsNot Nothing Then _parent.Shapes.Items.Remove(Me) : _parent.Changed()
                _parent = value
                If _parent IsNot Nothing Then _parent.Shapes.Items.Add(Me) : _parent.Changed()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value : Changed()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return _borderWidth
            End Get
            Set(value As Integer)
                _borderWidth = value : Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Changed()
            End Set
        End Property

        Protected Sub Changed()
            If _parent IsNot Nothing Then _parent.Changed()
        End Sub

        Friend MustOverride Sub Draw(g As Graphics)

        ''' <summary>
        ''' LineShape and RectangleShape don't override this, so in this stub they never raise
        ''' Click; in PowerPacks, clicking any shape raises its Click.
        ''' </summary>
        Friend Overridable Function HitTest(p As Point) As Boolean
            Return False
        End Function

        Friend Sub OnClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class LineShape
        Inherits Shape
        Private _start As Point
        Private _end As Point

        Public Property StartPoint As Point
            Get
                Return _start
            End Get
            Set(value As Point)
                _start = value : Changed()
            End Set
        End Property

        Public Property EndPoint As Point
            Get
                Return _end
            End Get
            Set(value As Point)
                _end = value : Changed()
            End Set
        End Property

        Public Property X1 As Integer
            Get
                Return _start.X
            End Get
            Set(value As Integer)
                StartPoint = New Point(value, _start.Y)
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return _start.Y
            End Get
            Set(value As Integer)
                StartPoint = New Point(_start.X, value)
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return _end.X
            End Get
            Set(value As Integer)
                EndPoint = New Point(value, _end.Y)
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return _end.Y
            End Get
            Set(value As Integer)
                EndPoint = New Point(_end.X, value)
            End Set
        End Property

        Friend Overrides Sub Draw(g As Graphics)
            Using pen As New Pen(BorderColor, BorderWidth)
                g.DrawLine(pen, _start, _end)
            End Using
        End Sub
    End Class

    ''' <summary>The filled shapes: an oval or a rectangle inside Location and Size.</summary>
    Public MustInherit Class SimpleShape
        Inherits Shape
        Private _location As Point
        Private _size As Size
        Private _fillColor As Color = Color.Transparent
        Private _fillStyle As FillStyle = FillStyle.Transparent

        ''' <summary>
        ''' These three are only stored and never drawn in this stub. In PowerPacks, BackColor fills
        ''' the shape when BackStyle is Opaque, and FillGradientColor is used in gradient fills.
        ''' </summary>
        Public Property BackColor As Color
        Public Property FillGradientColor As Color
        Public Property SelectionColor As Color

        Public Property Location As Point
            Get
                Return _location
            End Get
            Set(value As Point)
                _location = value : Changed()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return _size
            End Get
            Set(value As Size)
                _size = value : Changed()
            End Set
        End Property

        Public Property FillColor As Color
            Get
                Return _fillColor
            End Get
            Set(value As Color)
                _fillColor = value : Changed()
            End Set
        End Property

        Public Property FillStyle As FillStyle
            Get
                Return _fillStyle
            End Get
            Set(value As FillStyle)
                _fillStyle = value : Changed()
            End Set
        End Property

        Protected ReadOnly Property Bounds As Rectangle
            Get
                Return New Rectangle(_location, _size)
            End Get
        End Property
    End Class

    Public Class OvalShape
        Inherits SimpleShape

        Friend Overrides Sub Draw(g As Graphics)
            If FillStyle = FillStyle.Solid Then
                Using brush As New SolidBrush(FillColor)
                    g.FillEllipse(brush, Bounds)
                End Using
            End If
            Using pen As New Pen(BorderColor, BorderWidth)
                g.DrawEllipse(pen, Bounds)
            End Using
        End Sub

        Friend Overrides Function HitTest(p As Point) As Boolean
            Dim b = Bounds
            If b.Width = 0 OrElse b.Height = 0 Then Return False
            Dim dx = (p.X - (b.Left + b.Width / 2)) / (b.Width / 2)
            Dim dy = (p.Y - (b.Top + b.Height / 2)) / (b.Height / 2)
            Return dx * dx + dy * dy <= 1
        End Function
    End Class

    Public Class RectangleShape
        Inherits SimpleShape

        Friend Overrides Sub Draw(g As Graphics)
            If FillStyle = FillStyle.Solid Then
                Using brush As New SolidBrush(FillColor)
                    g.FillRectangle(brush, Bounds)
                End Using
            End If
            Using pen As New Pen(BorderColor, BorderWidth)
                g.DrawRectangle(pen, Bounds)
            End Using
        End Sub
    End Class

End Namespace
