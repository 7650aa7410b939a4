' Groups CE64DipSW controls into an array indexed by a Short value, built on the VB6 compatibility
' control-array base. The ProvideProperty attribute makes the designer show an Index property on
' each CE64DipSW. The designer reaches that property through GetIndex, SetIndex,
' ShouldSerializeIndex and ResetIndex, and each of them hands straight to the matching
' BaseControlArray routine.
Imports System.ComponentModel

<ProvideProperty("Index", GetType(CE64DipSwitch.CE64DipSW))> Public Class CE64DipSWArray
    Inherits Microsoft.VisualBasic.Compatibility.VB6.BaseControlArray
    Implements IExtenderProvider

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Container As IContainer)
        MyBase.New(Container)
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Function CanExtend(ByVal target As Object) As Boolean Implements IExtenderProvider.CanExtend
        ' Any other target falls through to the function's default return value, False, so only
        ' CE64DipSW controls get the Index property.
        If TypeOf target Is CE64DipSwitch.CE64DipSW Then
            Return BaseCanExtend(target)
        End If
    End Function

    Public Function GetIndex(ByVal o As CE64DipSwitch.CE64DipSW) As Short
        Return BaseGetIndex(o)
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Sub SetIndex(ByVal o As CE64DipSwitch.CE64DipSW, ByVal Index As Short)
        BaseSetIndex(o, Index)
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Function ShouldSerializeIndex(ByVal o As CE64DipSwitch.CE64DipSW) As Boolean
        Return BaseShouldSerializeIndex(o)
    End Function

    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Sub ResetIndex(ByVal o As CE64DipSwitch.CE64DipSW)
        BaseResetIndex(o)
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Short) As CE64DipSwitch.CE64DipSW
        Get
            ' Looks the control up by its Index value through the base class and casts it back to
            ' CE64DipSW.
            Return CType(BaseGetItem(Index), CE64DipSwitch.CE64DipSW)
        End Get
    End Property

    Protected Overrides Function GetControlInstanceType() As System.Type
        ' Tells the base class which control type the array holds.
        Return GetType(CE64DipSwitch.CE64DipSW)
    End Function

    Protected Overrides Sub HookUpControlEvents(ByVal o As Object)
        Dim ctl As CE64DipSwitch.CE64DipSW = CType(o, CE64DipSwitch.CE64DipSW)
    End Sub

End Class
