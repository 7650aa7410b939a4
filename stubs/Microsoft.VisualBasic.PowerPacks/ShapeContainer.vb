' Stand-in for Visual Basic Power Packs' ShapeContainer and ShapeCollection (namespace
' Microsoft.VisualBasic.PowerPacks): the control, added to a form or panel with Controls.Add, that
' holds and paints the shapes.

Namespace Global.Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' Fills its parent (docked, as Power Packs' container is) whatever Location and Size the
    ''' designer gives it, so a shape moved or widened inside the parent is not clipped. Paints its
    ''' background in its BackColor (its parent's, unless set) and then its visible shapes. As with
    ''' controls, Shapes(0) is in front: the shapes are painted from the last one to the first.
    ''' </summary>
    Public Class ShapeContainer
        Inherits Control

        Private ReadOnly m_Shapes As ShapeCollection

        Public Sub New()
            MyBase.New()
            m_Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                     ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
            TabStop = False
            Dock = DockStyle.Fill
        End Sub

        Public ReadOnly Property Shapes() As ShapeCollection
            Get
                Return m_Shapes
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For i As Integer = m_Shapes.Count - 1 To 0 Step -1
                Dim shape As Shape = m_Shapes(i)
                If shape.Visible Then shape.Draw(e.Graphics)
            Next
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                For i As Integer = m_Shapes.Count - 1 To 0 Step -1
                    m_Shapes(i).Dispose()
                Next
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' A ShapeContainer's shapes, in front-to-back order. Adding a shape that another container
    ''' holds moves it here.
    ''' </summary>
    Public Class ShapeCollection
        Implements IEnumerable

        Private ReadOnly m_Owner As ShapeContainer
        Private ReadOnly m_Items As New List(Of Shape)

        Friend Sub New(ByVal owner As ShapeContainer)
            m_Owner = owner
        End Sub

        Public Sub Add(ByVal value As Shape)
            If value Is Nothing Then Throw New ArgumentNullException(NameOf(value))
            If value.Parent Is m_Owner Then Return
            If value.Parent IsNot Nothing Then value.Parent.Shapes.Remove(value)
            m_Items.Add(value)
            value.SetParent(m_Owner)
            m_Owner.Invalidate()
        End Sub

        Public Sub AddRange(ByVal shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Public Sub Remove(ByVal value As Shape)
            If value IsNot Nothing AndAlso m_Items.Remove(value) Then
                value.SetParent(Nothing)
                m_Owner.Invalidate()
            End If
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return m_Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Shape
            Get
                Return m_Items(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Items.GetEnumerator()
        End Function
    End Class

End Namespace
