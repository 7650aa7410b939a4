Imports CE64TDriver
Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region "Variabili e Costanti"
#End Region

#Region "Funzioni e Subroutine"
#Region "Funzioni e subroutine - Connessioni"
    'Carica i numeri associati ad un canale nella lista
    Private Sub ImpostaNumeriAssociati(ByVal Index As Byte)
        Dim lclConnessione As CConnessione
        Dim MascheraNumerica As Byte
        Dim PosizioneNumero As Byte
        Dim PosizioneBit As Byte
        Dim LclTable As DataGridView
        Dim NumeriAssociati As DataGridView()

        NumeriAssociati = New DataGridView() {_tabNumeri0, _TabNumeri1, _TabNumeri2, _TabNumeri3}
        ' Index must be 0 to 3 to pick one of the four grids; any other value throws.
        LclTable = NumeriAssociati(Index)

        ' The grid is cleared first so repeated calls rebuild the list instead of appending to it.
        LclTable.Rows.Clear()
        LclTable.ColumnCount = 2
        DataGridView_NotSortable(LclTable)
        LclTable.Columns(0).HeaderCell.Value = GetLocaleString(IDLingua, "str1778") 'Telefonico
        LclTable.Columns(1).HeaderCell.Value = GetLocaleString(IDLingua, "str1779") 'Descrizione
        LclTable.RowHeadersWidth = VB6.TwipsToPixelsX(800)
        Select Case Index
            Case 0
                LclTable.Columns(0).Width = VB6.TwipsToPixelsX(1370)  ' Numero Telefonico
                LclTable.Columns(1).Width = VB6.TwipsToPixelsX(1370)  ' Descrizione
            Case Else
                LclTable.Columns(0).Width = VB6.TwipsToPixelsX(1600)  ' Numero Telefonico
                LclTable.Columns(1).Width = VB6.TwipsToPixelsX(1600)  ' Descrizione
        End Select

        ' All NMAX_CONN rows are created blank up front, with headers "01", "02" and so on, so
        ' later writes can index rows that already exist.
        For PosizioneNumero = 1 To NMAX_CONN
            LclTable.Rows.Add("", "")
            LclTable.Rows(PosizioneNumero - 1).HeaderCell.Value = VB6.Format(PosizioneNumero, "00")
        Next
        ' Matches are packed from the first row without gaps, so a row number is a display slot,
        ' not the connection's own index.
        PosizioneNumero = 1

        ' With no panel loaded, the grid keeps only its blank numbered rows.
        If CentraleCorrente IsNot Nothing Then
            Select Case fmainform.FamigliaCentrale
                Case PanelFamily.CE64
                    For Each lclConnessione In CentraleCorrente.Connessioni
                        ' For channel 10, the mask byte is (9 \ 8) + 1 = 2 and the bit is 9 Mod 8
                        ' = 1, so the test checks value 2 in byte 2.
                        If lclConnessione.Area = LclCanale.Area Then
                            'Calcola la posizione del byte occupato dall'abilitazione del canale selezionato
                            MascheraNumerica = ((LclCanale.Numero - 1) \ 8) + 1
                            'Calcola la posizione del BIT occupato dall'abilitazione del canale selezionato
                            PosizioneBit = (LclCanale.Numero - 1) Mod 8
                            'Verifica se il canale corrente è associato a questa connessione, controllando il bit del byte della maschera
                            If (lclConnessione.CH_Attivanti(MascheraNumerica) And (2 ^ PosizioneBit)) = (2 ^ PosizioneBit) Then
                                LclTable.Rows(PosizioneNumero - 1).Cells(0).Value = Trim(lclConnessione.NumeroTelefonico)
                                LclTable.Rows(PosizioneNumero - 1).Cells(1).Value = Trim(lclConnessione.Nome)
                                PosizioneNumero += 1
                            End If
                        End If
                    Next
                Case PanelFamily.CE80
                    ' CE80 reads only the connection set of the channel's external module, and
                    ' still requires the module to match on each connection.
                    For Each lclConnessione In CentraleCorrente.Connessioni(LclCanale.ModuloEsterno)
                        If lclConnessione.Area = LclCanale.Area And lclConnessione.ModuloEsterno = LclCanale.ModuloEsterno Then

                            'Calcola la posizione del byte occupato dall'abilitazione del canale selezionato
                            MascheraNumerica = ((LclCanale.Numero - 1) \ 8) + 1
                            'Calcola la posizione del BIT occupato dall'abilitazione del canale selezionato
                            PosizioneBit = (LclCanale.Numero - 1) Mod 8
                            'Verifica se il canale corrente è associato a questa connessione, controllando il bit del byte della maschera
                            If (lclConnessione.CH_Attivanti(MascheraNumerica) And (2 ^ PosizioneBit)) = (2 ^ PosizioneBit) Then
                                LclTable.Rows(PosizioneNumero - 1).Cells(0).Value = Trim(lclConnessione.NumeroTelefonico)
                                LclTable.Rows(PosizioneNumero - 1).Cells(1).Value = Trim(lclConnessione.Nome)
                                PosizioneNumero += 1
                            End If
                        End If
                    Next
            End Select
        End If
    End Sub
#End Region
#End Region

End Class
