Option Strict Off
Option Explicit On
Friend Class frmAdvanceEventi
    Inherits System.Windows.Forms.Form

    '********************************************************************************
    '  Riempie la griglia con il dettaglio dell'evento scelto in frmEventi: numero,
    '  data, descrizione, codice, sottocodice e i byte di tipo che l'evento porta
    '********************************************************************************
    Public Sub RiempiGrigliaAdvanceEventi(ByVal Numero As Short, ByVal Data As String, ByVal Descrizione As String, _
                                          ByVal Codice As Byte, ByVal SubCodice As Byte, ByVal Tipo() As Byte)
        Dim i As Integer

        With fgrdAdvanceEventi
            ' Rows are cleared first, so each call replaces the previous event's detail instead of
            ' appending to it.
            .Rows.Clear()
            .ColumnCount = 2
            .Columns(0).Width = 120
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Rows.Add("N.", CStr(Numero))
            .Rows.Add(GetLocaleString(IDLingua, "str1961"), Data)
            .Rows.Add(GetLocaleString(IDLingua, "str1070"), Descrizione)
            .Rows.Add("Cod.", CStr(Codice))
            .Rows.Add("SubCod.", CStr(SubCodice))
            ' One row per type byte from index 0 to the event length less 9: a length of 12 gives
            ' four rows (i from 0 to 3). A length of 9 or less gives no rows. Tipo must hold at
            ' least that many bytes.
            For i = 0 To frmEventi.LunghezzaDatiEvento(Codice) - 9
                ' Each byte is shown in three-digit decimal and eight-digit binary, so 5 shows as
                ' "005 - 00000101".
                .Rows.Add("Tipo " & i, Format(Tipo(i), "000") & " - " & Convert.ToString(Tipo(i), 2).PadLeft(8, "0"c))
            Next i
        End With
        Me.Text = GetLocaleString(IDLingua, "str9025") & " - " & Numero
    End Sub
End Class
