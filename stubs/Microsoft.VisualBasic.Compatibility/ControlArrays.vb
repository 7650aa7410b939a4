' Stand-in for the control arrays of Microsoft's VB6 compatibility library (LabelArray,
' TextBoxArray, ...; namespace Microsoft.VisualBasic.Compatibility.VB6). The designers build them as
' New XArray(components), BeginInit, SetIndex(element, index), EndInit; the code reads them with
' Item(index), Count, UBound, For Each and GetIndex(sender). Each array raises again, with the
' element as sender, the element events that the code handles on it, and only those.
Imports System.Windows.Forms

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' What every typed array below shares (this class is the stand-in's own, not the library's).
    ''' </summary>
    <EditorBrowsable(EditorBrowsableState.Never)>
    Public MustInherit Class TypedControlArray(Of T As Class)
        Inherits BaseControlArray

        Protected Sub New()
            MyBase.New()
        End Sub

        Protected Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Function GetIndex(ByVal o As T) As Short
            Return BaseGetIndex(o)
        End Function

        Public Sub SetIndex(ByVal o As T, ByVal Index As Short)
            BaseSetIndex(o, Index)
        End Sub

        Public Function ShouldSerializeIndex(ByVal o As T) As Boolean
            Return BaseShouldSerializeIndex(o)
        End Function

        Public Sub ResetIndex(ByVal o As T)
            BaseResetIndex(o)
        End Sub

        ''' <summary>
        ''' The element with this Index; Nothing when there is none.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Return DirectCast(BaseGetItem(Index), T)
            End Get
        End Property

        Protected Overrides Function GetControlInstanceType() As Type
            Return GetType(T)
        End Function

        Protected NotOverridable Overrides Sub HookUpControlEvents(ByVal o As Object)
            HookUp(DirectCast(o, T))
        End Sub

        ''' <summary>
        ''' Attaches the array's relays to the element's events.
        ''' </summary>
        Protected MustOverride Sub HookUp(ByVal element As T)
    End Class

    Public Class LabelArray
        Inherits TypedControlArray(Of Label)
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Event MouseClick As MouseEventHandler

        Protected Overrides Sub HookUp(ByVal element As Label)
            AddHandler element.MouseClick, Sub(sender, e) RaiseEvent MouseClick(sender, e)
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits TypedControlArray(Of TextBox)
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Event TextChanged As EventHandler
        Public Event Leave As EventHandler
        Public Event Enter As EventHandler
        Public Event KeyPress As KeyPressEventHandler

        Protected Overrides Sub HookUp(ByVal element As TextBox)
            AddHandler element.TextChanged, Sub(sender, e) RaiseEvent TextChanged(sender, e)
            AddHandler element.Leave, Sub(sender, e) RaiseEvent Leave(sender, e)
            AddHandler element.Enter, Sub(sender, e) RaiseEvent Enter(sender, e)
            AddHandler element.KeyPress, Sub(sender, e) RaiseEvent KeyPress(sender, e)
        End Sub
    End Class

    Public Class CheckBoxArray
        Inherits TypedControlArray(Of CheckBox)
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Event CheckStateChanged As EventHandler

        Protected Overrides Sub HookUp(ByVal element As CheckBox)
            AddHandler element.CheckStateChanged, Sub(sender, e) RaiseEvent CheckStateChanged(sender, e)
        End Sub
    End Class

    Public Class RadioButtonArray
        Inherits TypedControlArray(Of RadioButton)
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Event CheckedChanged As EventHandler
        Public Event MouseDown As MouseEventHandler

        Protected Overrides Sub HookUp(ByVal element As RadioButton)
            AddHandler element.CheckedChanged, Sub(sender, e) RaiseEvent CheckedChanged(sender, e)
            AddHandler element.MouseDown, Sub(sender, e) RaiseEvent MouseDown(sender, e)
        End Sub
    End Class

    Public Class ButtonArray
        Inherits TypedControlArray(Of Button)
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Event Click As EventHandler

        Protected Overrides Sub HookUp(ByVal element As Button)
            AddHandler element.Click, Sub(sender, e) RaiseEvent Click(sender, e)
        End Sub
    End Class

    Public Class GroupBoxArray
        Inherits TypedControlArray(Of GroupBox)
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        ''' <summary>
        ''' Empty, so a GroupBoxArray here relays no event from its elements, whereas the library's
        ''' GroupBoxArray declares the GroupBox events and raises them with the element as sender.
        ''' </summary>
        Protected Overrides Sub HookUp(ByVal element As GroupBox)
        End Sub
    End Class

    Public Class PanelArray
        Inherits TypedControlArray(Of Panel)
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        ''' <summary>
        ''' Empty, so a PanelArray here relays no event from its elements, whereas the library's
        ''' PanelArray declares the Panel events and raises them with the element as sender.
        ''' </summary>
        Protected Overrides Sub HookUp(ByVal element As Panel)
        End Sub
    End Class

    Public Class ComboBoxArray
        Inherits TypedControlArray(Of ComboBox)
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Event SelectedIndexChanged As EventHandler

        Protected Overrides Sub HookUp(ByVal element As ComboBox)
            AddHandler element.SelectedIndexChanged, Sub(sender, e) RaiseEvent SelectedIndexChanged(sender, e)
        End Sub
    End Class

    Public Class ListBoxArray
        Inherits TypedControlArray(Of ListBox)
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Event DoubleClick As EventHandler

        Protected Overrides Sub HookUp(ByVal element As ListBox)
            AddHandler element.DoubleClick, Sub(sender, e) RaiseEvent DoubleClick(sender, e)
        End Sub
    End Class

    Public Class CheckedListBoxArray
        Inherits TypedControlArray(Of CheckedListBox)
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Event MouseDoubleClick As MouseEventHandler
        Public Event SelectedIndexChanged As EventHandler

        Protected Overrides Sub HookUp(ByVal element As CheckedListBox)
            AddHandler element.MouseDoubleClick, Sub(sender, e) RaiseEvent MouseDoubleClick(sender, e)
            AddHandler element.SelectedIndexChanged, Sub(sender, e) RaiseEvent SelectedIndexChanged(sender, e)
        End Sub
    End Class

    Public Class TreeViewArray
        Inherits TypedControlArray(Of TreeView)
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event NodeMouseClick As TreeNodeMouseClickEventHandler

        Protected Overrides Sub HookUp(ByVal element As TreeView)
            AddHandler element.KeyDown, Sub(sender, e) RaiseEvent KeyDown(sender, e)
            AddHandler element.KeyUp, Sub(sender, e) RaiseEvent KeyUp(sender, e)
            AddHandler element.NodeMouseClick, Sub(sender, e) RaiseEvent NodeMouseClick(sender, e)
        End Sub
    End Class

    Public Class ToolStripMenuItemArray
        Inherits TypedControlArray(Of ToolStripMenuItem)
        Public Sub New()
        End Sub
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Event Click As EventHandler

        Protected Overrides Sub HookUp(ByVal element As ToolStripMenuItem)
            AddHandler element.Click, Sub(sender, e) RaiseEvent Click(sender, e)
        End Sub
    End Class

End Namespace
