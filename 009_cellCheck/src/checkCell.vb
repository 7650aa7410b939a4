''' <summary>
''' Wraps a checkbox that stays horizontally centred as the panel resizes, passes its checked state
''' and Tag straight through, and re-raises its check changes.
''' </summary>
Public Class checkCell

    Public Event CheckedChanged(ByVal ch As Boolean, ByVal sender As Object, ByVal e As System.EventArgs)
    Property Tag() As Object
        Get
            Return chkbx.Tag
        End Get
        Set(ByVal value As Object)
            chkbx.Tag = value
        End Set
    End Property
    Property value() As Boolean
        Get
            Return chkbx.Checked
        End Get
        Set(ByVal value As Boolean)
            chkbx.Checked = value
        End Set
    End Property
    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        ' Centres against this control's width rather than the panel's; for example, width 100 and
        ' checkbox 20 give Left 40.
        chkbx.Left = (Me.Width - chkbx.Width) / 2
    End Sub

    Private Sub chkbx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkbx.CheckedChanged
        ' Setting value from code also reaches here, and handlers receive the checkbox, not this
        ' control, as sender.
        RaiseEvent CheckedChanged(chkbx.Checked, sender, e)
    End Sub
End Class
