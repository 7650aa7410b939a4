' Hosts a standard CheckBox as a ToolStrip item, exposes its Checked state and re-raises its
' CheckedChanged through an event on the item.
Imports System
Imports System.Windows.Forms
Imports System.Windows.Forms.Design

<ToolStripItemDesignerAvailability(ToolStripItemDesignerAvailability.ToolStrip)> _
Public Class ToolStripCheckBox
    Inherits ToolStripControlHost

    Public Sub New()
        MyBase.New(New CheckBox)
    End Sub

    Public ReadOnly Property CheckBoxControl() As CheckBox
        Get
            Return DirectCast(Me.Control, CheckBox)
        End Get
    End Property

    Public Property Checked() As Boolean
        Get
            Return CheckBoxControl.Checked
        End Get
        Set(ByVal Value As Boolean)
            CheckBoxControl.Checked = Value
        End Set
    End Property

    ''' <summary>
    ''' ToolStripControlHost calls these two methods when the hosted control is attached and
    ''' detached, so the forwarding handler lives exactly as long as the hosting. AddressOf yields
    ''' an equal delegate, which lets RemoveHandler match the one that was added.
    ''' </summary>
    Protected Overrides Sub OnSubscribeControlEvents(ByVal c As Control)
        MyBase.OnSubscribeControlEvents(c)

        Dim check As CheckBox = DirectCast(c, CheckBox)

        AddHandler check.CheckedChanged, AddressOf OnCheckedChanged
    End Sub

    Protected Overrides Sub OnUnsubscribeControlEvents(ByVal c As Control)
        MyBase.OnUnsubscribeControlEvents(c)

        Dim check As CheckBox = DirectCast(c, CheckBox)

        RemoveHandler check.CheckedChanged, AddressOf OnCheckedChanged
    End Sub

    Public Event CheckedChanged As EventHandler

    ''' <summary>
    ''' The sender passed on is the inner CheckBox, not this ToolStripCheckBox.
    ''' </summary>
    Public Sub OnCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent CheckedChanged(sender, e)
    End Sub
End Class
