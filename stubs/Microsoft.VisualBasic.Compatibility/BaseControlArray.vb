' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.BaseControlArray of Microsoft's VB6
' compatibility library: the base of VB6-style control arrays, which group the elements that the
' designer gives an Index. The elements need not be Controls (ToolStripMenuItems, shapes).

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public MustInherit Class BaseControlArray
        Inherits Component
        Implements ISupportInitialize, IEnumerable

        Private ReadOnly m_Items As New SortedDictionary(Of Short, Object)
        Private ReadOnly m_Indices As New Dictionary(Of Object, Short)(New SameObject())
        Private ReadOnly m_Hooked As New HashSet(Of Object)(New SameObject())
        Private m_Initializing As Boolean

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The array joins Container, so it is disposed with the form's components.
        ''' </summary>
        Public Sub New(ByVal Container As IContainer)
            MyBase.New()
            If Container IsNot Nothing Then Container.Add(Me)
        End Sub

        ''' <summary>
        ''' The element type that the derived array holds.
        ''' </summary>
        Protected MustOverride Function GetControlInstanceType() As Type

        ''' <summary>
        ''' Called once for each element: after EndInit for the elements indexed between BeginInit
        ''' and EndInit, at once for one indexed later.
        ''' </summary>
        Protected MustOverride Sub HookUpControlEvents(ByVal o As Object)

        Protected Function BaseCanExtend(ByVal target As Object) As Boolean
            Return target IsNot Nothing AndAlso GetControlInstanceType().IsInstanceOfType(target)
        End Function

        ''' <summary>
        ''' The element's Index, or -1 when it is not in the array.
        ''' </summary>
        Protected Function BaseGetIndex(ByVal o As Object) As Short
            Dim index As Short
            If o IsNot Nothing AndAlso m_Indices.TryGetValue(o, index) Then Return index
            Return -1
        End Function

        ''' <summary>
        ''' Puts o at Index, moving it if it had another Index and replacing whatever held Index.
        ''' fIsDynamic (an element loaded at run time) changes nothing here.
        ''' </summary>
        Protected Sub BaseSetIndex(ByVal o As Object, ByVal Index As Short, Optional ByVal fIsDynamic As Boolean = False)
            If o Is Nothing Then Throw New ArgumentNullException(NameOf(o))
            BaseResetIndex(o)
            Dim previous As Object = Nothing
            If m_Items.TryGetValue(Index, previous) Then m_Indices.Remove(previous)
            m_Items(Index) = o
            m_Indices(o) = Index
            If Not m_Initializing Then Hook(o)
        End Sub

        Protected Function BaseShouldSerializeIndex(ByVal o As Object) As Boolean
            Return o IsNot Nothing AndAlso m_Indices.ContainsKey(o)
        End Function

        ''' <summary>
        ''' Takes o out of the array.
        ''' </summary>
        Protected Sub BaseResetIndex(ByVal o As Object)
            Dim index As Short
            If o IsNot Nothing AndAlso m_Indices.TryGetValue(o, index) Then
                m_Indices.Remove(o)
                m_Items.Remove(index)
            End If
        End Sub

        ''' <summary>
        ''' The element at Index, or Nothing when no element has it.
        ''' </summary>
        Protected Function BaseGetItem(ByVal Index As Short) As Object
            Dim o As Object = Nothing
            m_Items.TryGetValue(Index, o)
            Return o
        End Function

        ''' <summary>
        ''' How many elements there are (indexes may have gaps).
        ''' </summary>
        Public Function Count() As Short
            Return CShort(m_Items.Count)
        End Function

        ''' <summary>
        ''' The highest Index; -1 when the array is empty.
        ''' </summary>
        Public Function UBound() As Short
            Dim top As Short = -1
            For Each index As Short In m_Items.Keys
                top = index
            Next
            Return top
        End Function

        ''' <summary>
        ''' The elements in Index order.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return New List(Of Object)(m_Items.Values).GetEnumerator()
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Initializing = False
            For Each o As Object In New List(Of Object)(m_Items.Values)
                Hook(o)
            Next
        End Sub

        Private Sub Hook(ByVal o As Object)
            If m_Hooked.Add(o) Then HookUpControlEvents(o)
        End Sub

        ''' <summary>
        ''' Elements are told apart by reference, whatever their Equals says.
        ''' </summary>
        Private NotInheritable Class SameObject
            Implements IEqualityComparer(Of Object)

            Public Shadows Function Equals(ByVal x As Object, ByVal y As Object) As Boolean Implements IEqualityComparer(Of Object).Equals
                Return x Is y
            End Function

            Public Shadows Function GetHashCode(ByVal obj As Object) As Integer Implements IEqualityComparer(Of Object).GetHashCode
                Return System.Runtime.CompilerServices.RuntimeHelpers.GetHashCode(obj)
            End Function
        End Class

    End Class

End Namespace
