' Stand-in for the shapes of Microsoft.VisualBasic.PowerPacks (Microsoft.VisualBasic.PowerPacks.Vs.dll, which
' can't be had here): a ShapeContainer control that draws the rectangle shapes it holds, with the members the
' program's forms set.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' Imitates the PowerPacks shapes with rectangles only. A ShapeContainer fills its parent, is
    ''' sent behind its siblings, and paints each shape in its Shapes in order of insertion; adding
    ''' a shape there sets its Parent. Each shape setter stores its value and invalidates that
    ''' container, so the change shows on the next paint. Setting Parent alone does not put a shape
    ''' in Shapes, so such a shape is not drawn.
    ''' </summary>
    Public Enum BackStyle
        Transparent = 0
        Opaque = 1
    End Enum

    Public MustInherit Class Shape
        Inherits Component

        Private _parent As ShapeContainer
        Private _backColor As Color = SystemColors.Control
        Private _backStyle As BackStyle = BackStyle.Transparent
        Private _borderColor As Color = SystemColors.WindowText
        Private _borderStyle As DashStyle = DashStyle.Solid
        Private _name As String = ""

        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
            End Set
        End Property

        Public Property Parent() As ShapeContainer
            Get
                Return _parent
            End Get
            Set(ByVal value As ShapeContainer)
                _parent = value
                Redessiner()
            End Set
        End Property

        Public Property BackColor() As Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As Color)
                _backColor = value
                Redessiner()
            End Set
        End Property

        Public Property BackStyle() As BackStyle
            Get
                Return _backStyle
            End Get
            Set(ByVal value As BackStyle)
                _backStyle = value
                Redessiner()
            End Set
        End Property

        Public Property BorderColor() As Color
            Get
                Return _borderColor
            End Get
            Set(ByVal value As Color)
                _borderColor = value
                Redessiner()
            End Set
        End Property

        Public Property BorderStyle() As DashStyle
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As DashStyle)
                _borderStyle = value
                Redessiner()
            End Set
        End Property

        Protected Sub Redessiner()
            If _parent IsNot Nothing Then _parent.Invalidate()
        End Sub

        Protected Friend MustOverride Sub Dessiner(ByVal g As Graphics)

        Protected Function CreerCrayon() As Pen
            Dim p As New Pen(_borderColor)
            ' A custom dash without a pattern draws as a solid line.
            If _borderStyle <> DashStyle.Custom Then p.DashStyle = _borderStyle
            Return p
        End Function
    End Class

    Public Class RectangleShape
        Inherits Shape

        Private _location As Point
        Private _size As Size = New Size(75, 23)
        Private _fillColor As Color = Color.Black

        Public Property Location() As Point
            Get
                Return _location
            End Get
            Set(ByVal value As Point)
                _location = value
                Redessiner()
            End Set
        End Property

        Public Property Size() As Size
            Get
                Return _size
            End Get
            Set(ByVal value As Size)
                _size = value
                Redessiner()
            End Set
        End Property

        ''' <summary>Kept for the designer; the shape is filled only through BackStyle (no fill style is set).</summary>
        Public Property FillColor() As Color
            Get
                Return _fillColor
            End Get
            Set(ByVal value As Color)
                _fillColor = value
                Redessiner()
            End Set
        End Property

        Protected Friend Overrides Sub Dessiner(ByVal g As Graphics)
            Dim r As New Rectangle(_location, _size)
            If BackStyle = BackStyle.Opaque Then
                Using b As New SolidBrush(BackColor)
                    g.FillRectangle(b, r)
                End Using
            End If
            Using p As Pen = CreerCrayon()
                g.DrawRectangle(p, r)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits Collection(Of Shape)

        Private ReadOnly conteneur As ShapeContainer

        Friend Sub New(ByVal c As ShapeContainer)
            conteneur = c
        End Sub

        Public Sub AddRange(ByVal shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
            MyBase.InsertItem(index, item)
            item.Parent = conteneur
        End Sub
    End Class

    ''' <summary>The control that holds and draws a form's shapes; it fills its parent and lets the other controls show.</summary>
    Public Class ShapeContainer
        Inherits UserControl

        Private ReadOnly _shapes As ShapeCollection

        Public Sub New()
            _shapes = New ShapeCollection(Me)
            Dock = DockStyle.Fill
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = Color.Transparent
        End Sub

        Public ReadOnly Property Shapes() As ShapeCollection
            Get
                Return _shapes
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In _shapes
                s.Dessiner(e.Graphics)
            Next
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            SendToBack()
        End Sub
    End Class

End Namespace
