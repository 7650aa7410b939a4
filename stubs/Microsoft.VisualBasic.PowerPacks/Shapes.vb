' Stand-in for the shapes of Visual Basic Power Packs (Microsoft.VisualBasic.PowerPacks.Vs.dll,
' namespace Microsoft.VisualBasic.PowerPacks), which are not to be had here. Only the members that
' 002's CE64DipSW and 003's monitor and about windows use are here. A ShapeContainer is a control
' that paints the shapes it holds with System.Drawing; a change to a shape's colour, size, position
' or visibility repaints it.
Imports System.Drawing.Drawing2D

Namespace Global.Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' How a SimpleShape's inside is painted. The designers also cast -1 to it; every value other
    ''' than Transparent fills the inside with FillColor.
    ''' </summary>
    Public Enum FillStyle
        Solid = 0
        Transparent = 1
    End Enum

    ''' <summary>
    ''' A shape drawn by the ShapeContainer that holds it (its Parent).
    ''' </summary>
    Public MustInherit Class Shape
        Inherits Component

        Private m_Parent As ShapeContainer
        Private m_Name As String = ""
        Private m_Visible As Boolean = True
        Private m_BorderColor As Color = SystemColors.WindowText
        Private m_BorderWidth As Integer = 1

        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                m_Name = If(value, "")
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return m_Visible
            End Get
            Set(ByVal value As Boolean)
                If value <> m_Visible Then m_Visible = value : Invalidate()
            End Set
        End Property

        Public Property BorderColor() As Color
            Get
                Return m_BorderColor
            End Get
            Set(ByVal value As Color)
                If value <> m_BorderColor Then m_BorderColor = value : Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' The outline's width in pixels; 0 draws no outline.
        ''' </summary>
        Public Property BorderWidth() As Integer
            Get
                Return m_BorderWidth
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException(NameOf(BorderWidth))
                If value <> m_BorderWidth Then m_BorderWidth = value : Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' The container that draws the shape. Setting it moves the shape into that container's
        ''' Shapes (Nothing takes it out).
        ''' </summary>
        Public Property Parent() As ShapeContainer
            Get
                Return m_Parent
            End Get
            Set(ByVal value As ShapeContainer)
                If value Is m_Parent Then Return
                If m_Parent IsNot Nothing Then m_Parent.Shapes.Remove(Me)
                If value IsNot Nothing Then value.Shapes.Add(Me)
            End Set
        End Property

        Friend Sub SetParent(ByVal container As ShapeContainer)
            m_Parent = container
        End Sub

        ''' <summary>
        ''' Has the container paint again.
        ''' </summary>
        Protected Sub Invalidate()
            If m_Parent IsNot Nothing Then m_Parent.Invalidate()
        End Sub

        ''' <summary>
        ''' Draws the shape in its container's client coordinates.
        ''' </summary>
        Friend MustOverride Sub Draw(ByVal g As Graphics)

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Parent = Nothing
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' A shape that fills a rectangle (Location and Size): an outline in BorderColor and, unless
    ''' FillStyle is Transparent, an inside in FillColor. BackColor is kept but not painted, as
    ''' with Power Packs' default transparent BackStyle.
    ''' </summary>
    Public MustInherit Class SimpleShape
        Inherits Shape

        Private m_BackColor As Color = SystemColors.Control
        Private m_FillColor As Color = Color.Black
        Private m_FillStyle As FillStyle = FillStyle.Transparent
        Private m_Location As Point
        Private m_Size As New Size(75, 23)

        Public Property BackColor() As Color
            Get
                Return m_BackColor
            End Get
            Set(ByVal value As Color)
                m_BackColor = value
            End Set
        End Property

        Public Property FillColor() As Color
            Get
                Return m_FillColor
            End Get
            Set(ByVal value As Color)
                If value <> m_FillColor Then m_FillColor = value : Invalidate()
            End Set
        End Property

        Public Property FillStyle() As FillStyle
            Get
                Return m_FillStyle
            End Get
            Set(ByVal value As FillStyle)
                If value <> m_FillStyle Then m_FillStyle = value : Invalidate()
            End Set
        End Property

        Public Property Location() As Point
            Get
                Return m_Location
            End Get
            Set(ByVal value As Point)
                If value <> m_Location Then m_Location = value : Invalidate()
            End Set
        End Property

        Public Property Size() As Size
            Get
                Return m_Size
            End Get
            Set(ByVal value As Size)
                If value <> m_Size Then m_Size = value : Invalidate()
            End Set
        End Property

        Public Property Left() As Integer
            Get
                Return m_Location.X
            End Get
            Set(ByVal value As Integer)
                Location = New Point(value, m_Location.Y)
            End Set
        End Property

        Public Property Top() As Integer
            Get
                Return m_Location.Y
            End Get
            Set(ByVal value As Integer)
                Location = New Point(m_Location.X, value)
            End Set
        End Property

        Public Property Width() As Integer
            Get
                Return m_Size.Width
            End Get
            Set(ByVal value As Integer)
                Size = New Size(value, m_Size.Height)
            End Set
        End Property

        Public Property Height() As Integer
            Get
                Return m_Size.Height
            End Get
            Set(ByVal value As Integer)
                Size = New Size(m_Size.Width, value)
            End Set
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            If m_Size.Width <= 0 OrElse m_Size.Height <= 0 Then Return
            Dim area As New Rectangle(m_Location, m_Size)
            If m_FillStyle <> FillStyle.Transparent Then
                Using brush As New SolidBrush(m_FillColor)
                    FillOutline(g, brush, area)
                End Using
            End If
            ' The pen's centre runs half its width inside the edge, so the outline stays within
            ' Location and Size.
            Dim bw As Integer = BorderWidth
            If bw > 0 Then
                Dim edge As New Rectangle(area.X + bw \ 2, area.Y + bw \ 2, area.Width - bw, area.Height - bw)
                Using pen As New Pen(BorderColor, bw)
                    DrawOutline(g, pen, edge)
                End Using
            End If
        End Sub

        Friend MustOverride Sub FillOutline(ByVal g As Graphics, ByVal brush As Brush, ByVal area As Rectangle)
        Friend MustOverride Sub DrawOutline(ByVal g As Graphics, ByVal pen As Pen, ByVal edge As Rectangle)
    End Class

    Public Class RectangleShape
        Inherits SimpleShape

        Friend Overrides Sub FillOutline(ByVal g As Graphics, ByVal brush As Brush, ByVal area As Rectangle)
            g.FillRectangle(brush, area)
        End Sub

        Friend Overrides Sub DrawOutline(ByVal g As Graphics, ByVal pen As Pen, ByVal edge As Rectangle)
            g.DrawRectangle(pen, edge)
        End Sub
    End Class

    Public Class OvalShape
        Inherits SimpleShape

        Friend Overrides Sub FillOutline(ByVal g As Graphics, ByVal brush As Brush, ByVal area As Rectangle)
            Dim smoothing As SmoothingMode = g.SmoothingMode
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.FillEllipse(brush, area)
            g.SmoothingMode = smoothing
        End Sub

        Friend Overrides Sub DrawOutline(ByVal g As Graphics, ByVal pen As Pen, ByVal edge As Rectangle)
            Dim smoothing As SmoothingMode = g.SmoothingMode
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.DrawEllipse(pen, edge)
            g.SmoothingMode = smoothing
        End Sub
    End Class

    ''' <summary>
    ''' A line from (X1, Y1) to (X2, Y2) in BorderColor, BorderWidth wide.
    ''' </summary>
    Public Class LineShape
        Inherits Shape

        Private m_X1, m_Y1, m_X2, m_Y2 As Integer

        Public Property X1() As Integer
            Get
                Return m_X1
            End Get
            Set(ByVal value As Integer)
                If value <> m_X1 Then m_X1 = value : Invalidate()
            End Set
        End Property

        Public Property Y1() As Integer
            Get
                Return m_Y1
            End Get
            Set(ByVal value As Integer)
                If value <> m_Y1 Then m_Y1 = value : Invalidate()
            End Set
        End Property

        Public Property X2() As Integer
            Get
                Return m_X2
            End Get
            Set(ByVal value As Integer)
                If value <> m_X2 Then m_X2 = value : Invalidate()
            End Set
        End Property

        Public Property Y2() As Integer
            Get
                Return m_Y2
            End Get
            Set(ByVal value As Integer)
                If value <> m_Y2 Then m_Y2 = value : Invalidate()
            End Set
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            If BorderWidth = 0 Then Return
            Using pen As New Pen(BorderColor, BorderWidth)
                g.DrawLine(pen, m_X1, m_Y1, m_X2, m_Y2)
            End Using
        End Sub
    End Class

End Namespace
