' Stand-in for Microsoft.VisualBasic.PowerPacks (the Visual Basic Power Packs shapes), which can't be
' had here: it is not served for this machine. A container control that draws its shapes plainly.
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>Whether a shape is filled with its BackColor or lets what is behind it show.</summary>
    Public Enum BackStyle
        Transparent
        Opaque
    End Enum

    ''' <summary>A shape drawn by the ShapeContainer it is in.</summary>
    Public MustInherit Class Shape
        Friend Container As ShapeContainer

        Public Property Name As String = ""
        Public Property BorderColor As Color = Color.Black
        Public Property BorderWidth As Integer = 1

        ''' <summary>Draws the shape on its container's surface.</summary>
        Friend MustOverride Sub Paint(g As Graphics)

        ''' <summary>Asks the container to paint again.</summary>
        Protected Sub Changed()
            If Container IsNot Nothing Then Container.Invalidate()
        End Sub
    End Class

    ''' <summary>A shape with a place, a size and a fill.</summary>
    Public MustInherit Class SimpleShape
        Inherits Shape

        Private m_Location As Point
        Private m_Size As Size = New Size(75, 23)
        Private m_BackColor As Color = SystemColors.Control
        Private m_BackStyle As BackStyle = BackStyle.Transparent

        Public Property Location As Point
            Get
                Return m_Location
            End Get
            Set(value As Point)
                m_Location = value
                Changed()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return m_Size
            End Get
            Set(value As Size)
                m_Size = value
                Changed()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return m_BackColor
            End Get
            Set(value As Color)
                m_BackColor = value
                Changed()
            End Set
        End Property

        Public Property BackStyle As BackStyle
            Get
                Return m_BackStyle
            End Get
            Set(value As BackStyle)
                m_BackStyle = value
                Changed()
            End Set
        End Property
    End Class

    ''' <summary>A rectangle, its corners rounded by CornerRadius.</summary>
    Public Class RectangleShape
        Inherits SimpleShape

        Private m_CornerRadius As Integer

        Public Property CornerRadius As Integer
            Get
                Return m_CornerRadius
            End Get
            Set(value As Integer)
                m_CornerRadius = Math.Max(0, value)
                Changed()
            End Set
        End Property

        Friend Overrides Sub Paint(g As Graphics)
            ' The border is drawn inside the bounds, as wide as BorderWidth.
            Dim bw As Integer = Math.Max(1, BorderWidth)
            Dim r As New RectangleF(Location.X + bw / 2.0!, Location.Y + bw / 2.0!, Size.Width - bw, Size.Height - bw)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using path As GraphicsPath = Outline(r, Math.Min(CornerRadius, CInt(Math.Min(r.Width, r.Height) / 2)))
                If BackStyle = BackStyle.Opaque Then
                    Using b As New SolidBrush(BackColor)
                        g.FillPath(b, path)
                    End Using
                End If
                If BorderWidth > 0 Then
                    Using p As New Pen(BorderColor, BorderWidth)
                        g.DrawPath(p, path)
                    End Using
                End If
            End Using
        End Sub

        Private Shared Function Outline(r As RectangleF, radius As Integer) As GraphicsPath
            Dim path As New GraphicsPath()
            If radius <= 0 Then
                path.AddRectangle(r)
                Return path
            End If
            Dim d As Single = radius * 2
            path.AddArc(r.Left, r.Top, d, d, 180, 90)
            path.AddArc(r.Right - d, r.Top, d, d, 270, 90)
            path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
            path.AddArc(r.Left, r.Bottom - d, d, d, 90, 90)
            path.CloseFigure()
            Return path
        End Function
    End Class

    ''' <summary>The shapes of a container, drawn in the order they were added.</summary>
    Public Class ShapeCollection
        Inherits Collection(Of Shape)

        Private ReadOnly m_Container As ShapeContainer

        Friend Sub New(container As ShapeContainer)
            m_Container = container
        End Sub

        Public Sub AddRange(shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Shape)
            If item Is Nothing Then Throw New ArgumentNullException("item")
            item.Container = m_Container
            MyBase.InsertItem(index, item)
            m_Container.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Container = Nothing
            MyBase.RemoveItem(index)
            m_Container.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each s As Shape In Me
                s.Container = Nothing
            Next
            MyBase.ClearItems()
            m_Container.Invalidate()
        End Sub
    End Class

    ''' <summary>A control with a see-through background that draws the shapes it holds.</summary>
    Public Class ShapeContainer
        Inherits Control

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
            Shapes = New ShapeCollection(Me)
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            For Each s As Shape In Shapes
                s.Paint(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
