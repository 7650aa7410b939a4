Imports PilaDiTabs

''' <summary>
''' ContainerPartizioni (008): two partitions holding lines. A click on a line tells which line
''' and partition, in the line below.
''' </summary>
Public Class EsempioContainerPartizioni
    Inherits Form

    Private WithEvents partizioni As New ContainerPartizioni()
    Private stato As New Label()

    Public Sub New()
        Text = "ContainerPartizioni"
        ClientSize = New Size(400, 260)
        ' Each partition's list takes its size from the control's when it is added.
        partizioni.Size = New Size(400, 240)
        partizioni.addPartizione("Giorno", "1", "Partizione 1")
        partizioni.addPartizione("Notte", "2", "Partizione 2")
        partizioni.addItem(1, 1, "Ingresso", "Linea 1")
        partizioni.addItem(1, 2, "Cucina", "Linea 2")
        partizioni.addItem(2, 1, "Garage", "Linea 3")
        stato.Dock = DockStyle.Bottom
        Controls.Add(partizioni)
        Controls.Add(stato)
    End Sub

    Private Sub partizioni_selectedItemChanged(ByVal it As Object, ByVal sender As Object, ByVal e As MouseEventArgs) Handles partizioni.selectedItemChanged
        stato.Text = If(it, "Nessuna linea") & " in " & CType(sender, ListView).Tag
    End Sub
End Class
