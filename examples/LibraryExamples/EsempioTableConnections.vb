Imports TableCustom

''' <summary>
''' TableConnections (004, its ticks 009's checkCell): two contacts against two events. A tick
''' associates a contact with an event, and the line below tells which.
''' </summary>
Public Class EsempioTableConnections
    Inherits Form

    Private WithEvents tabella As New TableConnections()
    Private stato As New Label()

    Public Sub New()
        Text = "TableConnections"
        ClientSize = New Size(480, 240)
        ' Headers, event names and combo lists first, then contacts and events, then the grid.
        tabella.initHeaderConnessioni = {"Nome", "Telefono"}
        Dim nomi As New Collection : nomi.Add("Allarme") : nomi.Add("Guasto")
        tabella.eventsList(nomi)
        Dim messaggi As New Collection : messaggi.Add("Nessuno", "0") : messaggi.Add("Messaggio 1", "1")
        Dim tipi As New Collection : tipi.Add("SMS", "0") : tipi.Add("Voce", "1")
        tabella.initComboBoxes(messaggi, tipi)
        tabella.addConnessione("Mario", {"Mario", "3331234567"})
        tabella.addConnessione("Anna", {"Anna", "3337654321"})
        tabella.addEvento("Allarme", {"1", "0"})
        tabella.addEvento("Guasto", {"0", "1"})
        tabella.createFramework()
        ' Anna already has Allarme: a match set from code is ticked but not reported.
        tabella.creaMatch(True, 1, 2)
        tabella.Dock = DockStyle.Fill
        stato.Dock = DockStyle.Bottom
        Controls.Add(tabella)
        Controls.Add(stato)
    End Sub

    Private Sub tabella_changeStateAssociation(ByVal st As Boolean, ByVal conn As Object, ByVal evento As Object) Handles tabella.changeStateAssociation
        stato.Text = conn & If(st, " associato a ", " non più associato a ") & evento
    End Sub
End Class
