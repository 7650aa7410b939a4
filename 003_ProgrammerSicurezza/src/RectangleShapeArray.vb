Imports System
Imports Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' Designer extender that gives each RectangleShape an Index, grouping the monitor's status and
''' legend rectangles into indexed arrays.
''' </summary>
<System.ComponentModel.ProvideProperty("Index", GetType(Microsoft.VisualBasic.PowerPacks.RectangleShape))> _
Friend Class RectangleShapeArray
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
    ''' Any other type gets False, the function's default result.
    ''' </summary>
    Public Overloads Function CanExtend(ByVal Target As Object) As Boolean Implements System.ComponentModel.IExtenderProvider.CanExtend
        If TypeOf Target Is Microsoft.VisualBasic.PowerPacks.RectangleShape Then
            CanExtend = MyBase.BaseCanExtend(Target)
        End If
    End Function
    Public Function GetIndex(ByVal o As Microsoft.VisualBasic.PowerPacks.RectangleShape) As Short
        GetIndex = MyBase.BaseGetIndex(o)
    End Function
    Public Sub SetIndex(ByVal o As Microsoft.VisualBasic.PowerPacks.RectangleShape, ByVal Index As Short)
        MyBase.BaseSetIndex(o, Index, False)
    End Sub
    Public Function ShouldSerializeIndex(ByVal o As Microsoft.VisualBasic.PowerPacks.RectangleShape) As Boolean
        ShouldSerializeIndex = MyBase.BaseShouldSerializeIndex(o)
    End Function
    Public Sub ResetIndex(ByVal o As Microsoft.VisualBasic.PowerPacks.RectangleShape)
        MyBase.BaseResetIndex(o)
    End Sub
    Default Public ReadOnly Property Item(ByVal Index As Short) As Microsoft.VisualBasic.PowerPacks.RectangleShape
        Get
            Item = CType(MyBase.BaseGetItem(Index), Microsoft.VisualBasic.PowerPacks.RectangleShape)
        End Get
    End Property

    ''' <summary>
    ''' The code handles no shape events, so the array passes none on. The cast only throws
    ''' InvalidCastException when the object is some other type.
    ''' </summary>
    Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
        Dim ctl As Microsoft.VisualBasic.PowerPacks.RectangleShape = CType(o, Microsoft.VisualBasic.PowerPacks.RectangleShape)
    End Sub
    Protected Overrides Function GetControlInstanceType() As System.Type
        Return GetType(Microsoft.VisualBasic.PowerPacks.RectangleShape)
    End Function
End Class
