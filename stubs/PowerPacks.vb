' Stand-in for Microsoft.VisualBasic.PowerPacks (ShapeContainer, Shape, LineShape, RectangleShape),
' which is not to be had here. Small enough to do the real work: a ShapeContainer fills its parent
' control, behind the parent's other controls, and draws its line and rectangle shapes where the
' program puts them; a click on a rectangle raises that shape's Click.
Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Friend Container As ShapeContainer
        Private _BorderColor As Color = Color.Black
        Private _BorderWidth As Integer = 1
        Private _Visible As Boolean = True

        Public Property Name As String

        Public Property BorderColor As Color
            Get
                Return _BorderColor
            End Get
            Set(ByVal value As Color)
                _BorderColor = value
                Redraw()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return _BorderWidth
            End Get
            Set(ByVal value As Integer)
                _BorderWidth = value
                Redraw()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(ByVal value As Boolean)
                _Visible = value
                Redraw()
            End Set
        End Property

        Protected Sub Redraw()
            If Container IsNot Nothing Then Container.Invalidate()
        End Sub

        Friend MustOverride Sub Draw(ByVal g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape
        Private _X1, _Y1, _X2, _Y2 As Integer

        Public Property Anchor As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left

        Public Property X1 As Integer
            Get
                Return _X1
            End Get
            Set(ByVal value As Integer)
                _X1 = value
                Redraw()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return _Y1
            End Get
            Set(ByVal value As Integer)
                _Y1 = value
                Redraw()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return _X2
            End Get
            Set(ByVal value As Integer)
                _X2 = value
                Redraw()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return _Y2
            End Get
            Set(ByVal value As Integer)
                _Y2 = value
                Redraw()
            End Set
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using P As New Pen(BorderColor, BorderWidth)
                g.DrawLine(P, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class RectangleShape
        Inherits Shape
        Private Bounds As Rectangle

        ''' <summary>
        ''' Only RectangleShape has a Click here, raised when the container's hit test finds it; in
        ''' the library every Shape, LineShape included, has Click and the other mouse events.
        ''' </summary>
        Public Event Click As EventHandler

        ''' <summary>Kept only: the rectangle is drawn as a frame, its inside left clear.</summary>
        Public Property BackColor As Color = Color.Transparent

        Public Property Location As Point
            Get
                Return Bounds.Location
            End Get
            Set(ByVal value As Point)
                Bounds.Location = value
                Redraw()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return Bounds.Size
            End Get
            Set(ByVal value As Size)
                Bounds.Size = value
                Redraw()
            End Set
        End Property

        Public Property Left As Integer
            Get
                Return Bounds.X
            End Get
            Set(ByVal value As Integer)
                Bounds.X = value
                Redraw()
            End Set
        End Property

        Public Property Top As Integer
            Get
                Return Bounds.Y
            End Get
            Set(ByVal value As Integer)
                Bounds.Y = value
                Redraw()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return Bounds.Width
            End Get
            Set(ByVal value As Integer)
                Bounds.Width = value
                Redraw()
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return Bounds.Height
            End Get
            Set(ByVal value As Integer)
                Bounds.Height = value
                Redraw()
            End Set
        End Property

        Friend Function Contains(ByVal p As Point) As Boolean
            Return Visible AndAlso Bounds.Contains(p)
        End Function

        Friend Sub OnClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using P As New Pen(BorderColor, BorderWidth)
                g.DrawRectangle(P, Bounds)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Private ReadOnly Owner As ShapeContainer
        Friend ReadOnly Items As New List(Of Shape)

        Friend Sub New(ByVal Owner As ShapeContainer)
            Me.Owner = Owner
        End Sub

        ''' <summary>
        ''' AddRange is the only way to add shapes here, and nothing can be removed; the library's
        ''' ShapeCollection also has Add, Remove, Clear, Count and an indexer.
        ''' </summary>
        Public Sub AddRange(ByVal Shapes() As Shape)
            For Each S As Shape In Shapes
                S.Container = Owner
                Items.Add(S)
            Next
            Owner.Invalidate()
        End Sub
    End Class

    ''' <summary>The drawing surface of the shapes: fills its parent, behind the parent's controls.</summary>
    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            _Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = Color.Transparent
            Dock = DockStyle.Fill
        End Sub

        Private HookedParent As Control

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If HookedParent IsNot Nothing Then RemoveHandler HookedParent.ControlAdded, AddressOf Parent_ControlAdded
            HookedParent = Parent
            If Parent IsNot Nothing Then
                AddHandler Parent.ControlAdded, AddressOf Parent_ControlAdded
                SendToBack()
            End If
        End Sub

        ' Controls added to the parent later go behind the ones before them; the shapes stay at the back.
        Private Sub Parent_ControlAdded(ByVal sender As Object, ByVal e As ControlEventArgs)
            If e.Control IsNot Me Then SendToBack()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each S As Shape In Shapes.Items
                If S.Visible Then S.Draw(e.Graphics)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For i As Integer = Shapes.Items.Count - 1 To 0 Step -1
                Dim R As RectangleShape = TryCast(Shapes.Items(i), RectangleShape)
                If R IsNot Nothing AndAlso R.Contains(e.Location) Then
                    R.OnClick()
                    Exit For
                End If
            Next
        End Sub
    End Class
End Namespace
