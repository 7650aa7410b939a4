Option Strict Off
Option Explicit On
Partial Friend Class frmEventi
    Inherits System.Windows.Forms.Form

    '*************************************************************************************
    '  Function:       LunghezzaDatiEvento
    '  Descrizione:    Lunghezza in byte di un evento della memoria eventi: gli 8 byte fissi
    '                  (data, ora, area, codice, sottocodice) più i byte di tipo che il codice
    '                  porta, quelli che StringaEventoNP e i moduli leggono
    '*************************************************************************************
    Function LunghezzaDatiEvento(ByVal Codice As Byte) As Integer
        Select Case Codice
            Case 52 To 63
                LunghezzaDatiEvento = 10
            Case 144
                LunghezzaDatiEvento = 11
            Case 71 To 73, 120 To 122, 125, 126, 136 To 138, 145, 147, 154, 155
                LunghezzaDatiEvento = 9
            Case Else
                LunghezzaDatiEvento = 8
        End Select
    End Function

    '*************************************************************************************
    '  Function:       EventoMultiplo
    '  Descrizione:    "+" per un evento che porta byte di tipo (il doppio click ne mostra il
    '                  dettaglio), " " per gli altri
    '*************************************************************************************
    Function EventoMultiplo(ByVal Codice As Byte, ByVal SubCodice As Byte) As String
        If LunghezzaDatiEvento(Codice) > 8 Then
            EventoMultiplo = "+"
        Else
            EventoMultiplo = " "
        End If
    End Function

    '*************************************************************************************
    '  Sub:            EsportaEventi / EsportaEventiNP
    '  Descrizione:    Scrive nel file .csv le intestazioni e le righe di eventi visibili
    '                  del dataGrid (le righe "!" di riempimento non sono eventi)
    '*************************************************************************************
    Sub EsportaEventi(ByVal FileName As String, ByVal Area As Short)
        NumeroCSV = FreeFile()
        FileOpen(NumeroCSV, FileName, OpenMode.Output)
        PrintLine(NumeroCSV, CampoCSV(GetLocaleString(IDLingua, "str1051") & " " & Area))
        ScriviGrigliaCSV()
        FileClose(NumeroCSV)
    End Sub

    Sub EsportaEventiNP(ByVal FileName As String)
        NumeroCSV = FreeFile()
        FileOpen(NumeroCSV, FileName, OpenMode.Output)
        ScriviGrigliaCSV()
        FileClose(NumeroCSV)
    End Sub

    Private Sub ScriviGrigliaCSV()
        Dim Riga As String
        Riga = CampoCSV("N.")
        For Each c As DataGridViewColumn In fgrdEventi.Columns
            If c.Visible Then Riga = Riga & "," & CampoCSV(c.HeaderCell.Value)
        Next
        PrintLine(NumeroCSV, Riga)
        For Each r As DataGridViewRow In fgrdEventi.Rows
            If CStr(r.Cells(0).Value) <> "!" Then
                Riga = CampoCSV(r.HeaderCell.Value)
                For Each c As DataGridViewColumn In fgrdEventi.Columns
                    If c.Visible Then Riga = Riga & "," & CampoCSV(r.Cells(c.Index).Value)
                Next
                PrintLine(NumeroCSV, Riga)
            End If
        Next
    End Sub

    Private Function CampoCSV(ByVal Valore As Object) As String
        CampoCSV = """" & Replace(CStr(Valore), """", """""") & """"
    End Function
End Class
