' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem of Microsoft's VB6 compatibility
' library: a list entry that carries VB6's ItemData beside its text. Support's GetItemData,
' SetItemData, GetItemString and SetItemString read and write it.

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Class ListBoxItem

        Public ItemString As String
        Public ItemData As Integer

        Public Sub New(ByVal ItemString As String, ByVal ItemData As Integer)
            Me.ItemString = ItemString
            Me.ItemData = ItemData
        End Sub

        ''' <summary>
        ''' The text that ListBox and ComboBox show.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return ItemString
        End Function

    End Class

End Namespace
