' Groups NumericUpDown controls into an indexed control array in the VB6 style by giving each one
' a designer "Index" extender property, and leaves storage and lookup to BaseControlArray. The
' typed members narrow the base's object-based calls to NumericUpDown and cast results back.
' HookUpControlEvents connects each control's Click and ValueChanged to the array's events of the
' same names, so one handler can serve every element.
Imports System
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility.VB6

<System.ComponentModel.ProvideProperty("Index", GetType(System.Windows.Forms.NumericUpDown))> _
Friend Class NumericUpDownArray
    Inherits BaseControlArray
    Implements System.ComponentModel.IExtenderProvider
#Region "Default Constructors"
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyBase.New(Container)
    End Sub
#End Region

    ''' <summary>
    ''' Only NumericUpDown targets reach the base check. For any other type the function never
    ''' assigns its result, so VB returns the default False.
    ''' </summary>
    Public Overloads Function CanExtend(ByVal Target As Object) As Boolean Implements System.ComponentModel.IExtenderProvider.CanExtend
        If TypeOf Target Is System.Windows.Forms.NumericUpDown Then
            CanExtend = MyBase.BaseCanExtend(Target)
        End If
    End Function
    Public Function GetIndex(ByVal o As System.Windows.Forms.NumericUpDown) As Short
        GetIndex = MyBase.BaseGetIndex(o)
    End Function
    Public Sub SetIndex(ByVal o As System.Windows.Forms.NumericUpDown, ByVal Index As Short)
        MyBase.BaseSetIndex(o, Index, False)
    End Sub
    Public Function ShouldSerializeIndex(ByVal o As System.Windows.Forms.NumericUpDown) As Boolean
        ShouldSerializeIndex = MyBase.BaseShouldSerializeIndex(o)
    End Function
    Public Sub ResetIndex(ByVal o As System.Windows.Forms.NumericUpDown)
        MyBase.BaseResetIndex(o)
    End Sub
    ''' <summary>
    ''' CType throws InvalidCastException if the stored item is not a NumericUpDown, and an item of
    ''' Nothing comes back as Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Short) As System.Windows.Forms.NumericUpDown
        Get
            Item = CType(MyBase.BaseGetItem(Index), System.Windows.Forms.NumericUpDown)
        End Get
    End Property

    Public Event Click As System.EventHandler
    Public Event ValueChanged As System.EventHandler

    ''' <summary>
    ''' ClickEvent and ValueChangedEvent are the hidden delegate fields behind the events. Only
    ''' handlers already subscribed to the array when this runs are attached to the control, and
    ''' events with no subscribers are skipped.
    ''' </summary>
    Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
        Dim ctl As System.Windows.Forms.NumericUpDown = CType(o, System.Windows.Forms.NumericUpDown)
        If Not Microsoft.VisualBasic.IsNothing(ClickEvent) Then AddHandler ctl.Click, ClickEvent
        If Not Microsoft.VisualBasic.IsNothing(ValueChangedEvent) Then AddHandler ctl.ValueChanged, ValueChangedEvent
    End Sub
    Protected Overrides Function GetControlInstanceType() As System.Type
        Return GetType(System.Windows.Forms.NumericUpDown)
    End Function
End Class
