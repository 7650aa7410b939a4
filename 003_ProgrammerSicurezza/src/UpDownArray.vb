' Groups UpDown controls into an indexed control array in the VB6 style through a designer "Index"
' extender property, and leaves storage and lookup to BaseControlArray. The typed members narrow
' the base's object-based calls to UpDown. HookUpControlEvents connects each control's UpClick and
' DownClick to the array's events of the same names.
Imports System
Imports Microsoft.VisualBasic.Compatibility.VB6

<System.ComponentModel.ProvideProperty("Index", GetType(UpDown))> _
Friend Class UpDownArray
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
    ''' A target that is not an UpDown leaves the result unassigned, so VB returns False.
    ''' </summary>
    Public Overloads Function CanExtend(ByVal Target As Object) As Boolean Implements System.ComponentModel.IExtenderProvider.CanExtend
        If TypeOf Target Is UpDown Then
            CanExtend = MyBase.BaseCanExtend(Target)
        End If
    End Function
    Public Function GetIndex(ByVal o As UpDown) As Short
        GetIndex = MyBase.BaseGetIndex(o)
    End Function
    Public Sub SetIndex(ByVal o As UpDown, ByVal Index As Short)
        MyBase.BaseSetIndex(o, Index, False)
    End Sub
    Public Function ShouldSerializeIndex(ByVal o As UpDown) As Boolean
        ShouldSerializeIndex = MyBase.BaseShouldSerializeIndex(o)
    End Function
    Public Sub ResetIndex(ByVal o As UpDown)
        MyBase.BaseResetIndex(o)
    End Sub
    Default Public ReadOnly Property Item(ByVal Index As Short) As UpDown
        Get
            Item = CType(MyBase.BaseGetItem(Index), UpDown)
        End Get
    End Property

    Public Event UpClick As System.EventHandler
    Public Event DownClick As System.EventHandler

    ''' <summary>
    ''' Only handlers subscribed to the array when this runs are attached. UpDown raises these
    ''' events with itself as sender, which lets a shared handler tell the elements apart through
    ''' GetIndex.
    ''' </summary>
    Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
        Dim ctl As UpDown = CType(o, UpDown)
        If Not Microsoft.VisualBasic.IsNothing(UpClickEvent) Then AddHandler ctl.UpClick, UpClickEvent
        If Not Microsoft.VisualBasic.IsNothing(DownClickEvent) Then AddHandler ctl.DownClick, DownClickEvent
    End Sub
    Protected Overrides Function GetControlInstanceType() As System.Type
        Return GetType(UpDown)
    End Function
End Class
