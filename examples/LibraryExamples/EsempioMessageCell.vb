Imports CellCustom

''' <summary>
''' MessageCell (007): a grid column of message cells, an SMS text in the first row and a voice
''' message, words chosen in lists, in the second. The line below shows each value the grid keeps.
''' </summary>
Public Class EsempioMessageCell
    Inherits Form

    Private WithEvents griglia As New DataGridView()
    Private stato As New Label()

    Public Sub New()
        Text = "MessageCell"
        ClientSize = New Size(880, 160)
        griglia.Columns.Add(New DataGridViewColumn(New MessageCell()) With {.HeaderText = "Messaggio", .Width = 800})
        griglia.AllowUserToAddRows = False
        griglia.EditMode = DataGridViewEditMode.EditOnEnter
        griglia.Rows.Add(2)
        Dim sms As MessageCell = griglia.Rows(0).Cells(0)
        sms.selectedMode = cellBaseControl.MODE_TEXT
        sms.Value = "Allarme in casa"
        Dim voce As MessageCell = griglia.Rows(1).Cells(0)
        voce.selectedMode = cellBaseControl.MODE_COMBO
        voce.Value = "Nessuna voce-UNO-DUE-TRE-UNO"
        griglia.Dock = DockStyle.Fill
        stato.Dock = DockStyle.Bottom
        Controls.Add(griglia)
        Controls.Add(stato)
    End Sub

    Private Sub griglia_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles griglia.CellValueChanged
        stato.Text = "Riga " & e.RowIndex + 1 & ": " & griglia.Rows(e.RowIndex).Cells(0).Value
    End Sub
End Class
