' Copies one alarm-panel output, held in mUscita, into the report tables: one row in the output
' table keyed by Numero, plus one row per configured event in the events table keyed by
' UscitaCodice. CreaDBReport works as an upsert for each row. It finds an existing row by primary
' key and edits it in place, or creates a new row and adds it, then calls UpdateData on the
' table's wrapper. The panel family returned by GetFamigliaCentrale for mParent.ModelloCentrale
' chooses both the column layout and the event encoding: MEGA stores line bitmasks and anomaly
' codes, while RWM stores a counted list of two-character event entries. Display text comes from
' GetLocaleString with IDLingua. Names of lines, partitions, users, keypads and linked outputs are
' looked up in mParent's collections by keys built from zero-padded numbers.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.Utils

Partial Friend Class CUscita

	''' <summary>
	''' Writes the output row first and calls UpdateData on it before any event row is touched, so
	''' an exception in the event section leaves the output row already written. The columns filled
	''' depend on the panel family. MEGA and RWM copy the configuration, and every family writes
	''' Manuale, IgnoraTempoPartSet and Area. Only MEGA and RWM produce event rows. The method reads
	''' mUscita and mParent and takes no arguments, so those must be set before it is called.
	''' </summary>
	Public Sub CreaDBReport()
		
		' Both tables are borrowed from the report wrappers; these locals only point at them and
		' are set to Nothing when each section is done.
		Dim RsUscite As DataTable
		Dim RsUsciteEventi As DataTable
		' Reused for every row written, in both tables; each pass reassigns it from Find or NewRow
		' before any column is set, so no values carry over between rows.
		Dim NuovaRiga As DataRow
		' True only when NuovaRiga came from NewRow and is therefore not yet part of its table; it
		' decides whether Rows.Add is called after the columns are filled.
		Dim Aggiungi As Boolean
		
		' Objects fetched from mParent's collections only so their Nome can be appended to a
		' description.
		Dim mLinea As CLinea
        Dim mPartizione As CPartizione
        Dim mTastiera As CTastiera
        Dim mUscitaCollegata As CUscita
		Dim i As Short
		Dim k As Short
        Dim o As Short
		' Starts as Nothing; in the user-entry cases each branch assigns it before it is tested,
		' so a name from an earlier event is not reused.
		Dim mUtente As CUtente = Nothing
		' Holds a collection key such as "L05" or "XU08", used both to look up the line or user
		' and as the visible start of the description.
		Dim mDescrizione As String
		
		' Output table of the report; its rows are keyed by output number below.
		RsUscite = modADOReport.rkUscite.Table
		
		Aggiungi = False

        ' DataRowCollection.Find needs a primary key and throws without one. Setting the key also
        ' makes the table refuse a second row with the same Numero.
        RsUscite.PrimaryKey = New DataColumn() {RsUscite.Columns("Numero")}

        ' An empty table takes a fresh row straight away; otherwise the row for this Numero is
        ' looked up, and a fresh row is made only if none is found. A fresh row stays detached
        ' from the table until the Rows.Add after the column block.
        If RsUscite.Rows.Count = 0 Then
            NuovaRiga = RsUscite.NewRow
            Aggiungi = True
        Else
            NuovaRiga = RsUscite.Rows.Find(mUscita.Numero)
            If NuovaRiga Is Nothing Then
                NuovaRiga = RsUscite.NewRow
                Aggiungi = True
            End If
        End If

        ' The family decides which configuration columns are written. MEGA and RWM fill them; for
        ' any other family this Select writes nothing, and only the common columns below reach the
        ' row.
        Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
            Case PanelFamily.MEGA
                With NuovaRiga
                    ' IDChar and IdCentrale are fixed literals, set the same way in each branch
                    ' that fills the row.
                    .Item("IDChar") = "U"
                    .Item("Numero") = mUscita.Numero
                    .Item("IdCentrale") = "Y"
                    ' Trim removes leading and trailing spaces from the name and description
                    ' before they are stored.
                    .Item("Nome") = Trim(mUscita.Nome)
                    .Item("Descrizione") = Trim(mUscita.Descrizione)
                    .Item("ModuloUscite") = mUscita.ModuloUscite
                    .Item("Morsetto") = mUscita.Morsetto
                    .Item("Definita") = mUscita.Definita
                    .Item("Assegnata") = mUscita.Assegnata
                    .Item("Esclusa") = mUscita.Esclusa

                    ' Each Select here maps an enum value to localized text from GetLocaleString.
                    ' A value with no matching Case leaves the column as it was: DBNull on a new
                    ' row, or the previous text on a row found by Find.
                    Select Case mUscita.Tipo
                        Case TipoUscita.Relè
                            .Item("Tipo") = Trim(GetLocaleString(IDLingua, "str" & CStr(1223)))
                        Case TipoUscita.Tensione
                            .Item("Tipo") = Trim(GetLocaleString(IDLingua, "str" & CStr(1224)))
                        Case TipoUscita.OpenCollector
                            .Item("Tipo") = Trim(GetLocaleString(IDLingua, "str" & CStr(1225)))
                    End Select

                    ' MEGA maps only two states. Elettroserratura and Memoria have text only in
                    ' the RWM branch, so under MEGA they match no Case and leave Stato unchanged.
                    Select Case mUscita.Stato
                        Case StatoUscita.Impulsiva
                            .Item("Stato") = Trim(GetLocaleString(IDLingua, "str" & CStr(1168)))
                        Case StatoUscita.Stabile
                            .Item("Stato") = Trim(GetLocaleString(IDLingua, "str" & CStr(1167)))
                    End Select

                    ' Sicurezza is tested only for 0 and 1; any other value leaves the column
                    ' unchanged.
                    Select Case mUscita.Sicurezza
                        Case 0
                            .Item("Sicurezza") = Trim(GetLocaleString(IDLingua, "str" & CStr(1171)))
                        Case 1
                            .Item("Sicurezza") = Trim(GetLocaleString(IDLingua, "str" & CStr(1170)))
                    End Select

                    .Item("RitardoAttivazione") = mUscita.RitardoAttivazione

                    ' Only SECONDI gives "s"; every other unit value is written as "m", so a new
                    ' member of USCITA_UNITA_TEMPO would be shown as minutes.
                    If mUscita.UMRitardoAttivazione = USCITA_UNITA_TEMPO.SECONDI Then
                        .Item("UMRitardoAttivazione") = "s"
                    Else
                        .Item("UMRitardoAttivazione") = "m"
                    End If

                    ' Durata is stored as the raw number; its unit goes in the separate UMDurata
                    ' column, chosen by the same SECONDI test as the activation delay.
                    .Item("Durata") = mUscita.Durata

                    If mUscita.UMDurata = USCITA_UNITA_TEMPO.SECONDI Then
                        .Item("UMDurata") = "s"
                    Else
                        .Item("UMDurata") = "m"
                    End If

                End With
            ' RWM splits outputs by number. Outputs up to NMAX_USCITE get the full configuration,
            ' like MEGA. Higher numbers describe keypad outputs, whose name and terminal are
            ' derived from the number itself.
            Case PanelFamily.RWM
                If mUscita.Numero <= Costanti.NMAX_USCITE Then
                    With NuovaRiga
                        .Item("IDChar") = "U"
                        .Item("Numero") = mUscita.Numero
                        .Item("IdCentrale") = "Y"
                        .Item("Nome") = Trim(mUscita.Nome)
                        .Item("Descrizione") = Trim(mUscita.Descrizione)
                        .Item("ModuloUscite") = mUscita.ModuloUscite
                        .Item("Morsetto") = mUscita.Morsetto
                        .Item("Definita") = mUscita.Definita
                        .Item("Assegnata") = mUscita.Assegnata
                        .Item("Esclusa") = mUscita.Esclusa

                        ' Same type-to-text mapping as the MEGA branch.
                        Select Case mUscita.Tipo
                            Case TipoUscita.Relè
                                .Item("Tipo") = Trim(GetLocaleString(IDLingua, "str" & CStr(1223)))
                            Case TipoUscita.Tensione
                                .Item("Tipo") = Trim(GetLocaleString(IDLingua, "str" & CStr(1224)))
                            Case TipoUscita.OpenCollector
                                .Item("Tipo") = Trim(GetLocaleString(IDLingua, "str" & CStr(1225)))
                        End Select

                        ' RWM adds texts for Elettroserratura and Memoria to the two states MEGA
                        ' maps.
                        Select Case mUscita.Stato
                            Case StatoUscita.Impulsiva
                                .Item("Stato") = Trim(GetLocaleString(IDLingua, "str" & CStr(1168)))
                            Case StatoUscita.Stabile
                                .Item("Stato") = Trim(GetLocaleString(IDLingua, "str" & CStr(1167)))
                            Case StatoUscita.Elettroserratura
                                .Item("Stato") = Trim(GetLocaleString(IDLingua, "str" & CStr(8012)))
                            Case StatoUscita.Memoria
                                .Item("Stato") = Trim(GetLocaleString(IDLingua, "str" & CStr(8013)))
                        End Select

                        Select Case mUscita.Sicurezza
                            Case 0
                                .Item("Sicurezza") = Trim(GetLocaleString(IDLingua, "str" & CStr(1171)))
                            Case 1
                                .Item("Sicurezza") = Trim(GetLocaleString(IDLingua, "str" & CStr(1170)))
                        End Select

                        ' RWM times always get the "s" unit; UMRitardoAttivazione and UMDurata of
                        ' the output are not consulted in this branch.
                        .Item("RitardoAttivazione") = mUscita.RitardoAttivazione
                        .Item("UMRitardoAttivazione") = "s"
                        .Item("Durata") = mUscita.Durata
                        .Item("UMDurata") = "s"
                    End With
                Else
                    ' Outputs above NMAX_USCITE are grouped four per keypad. With n = Numero -
                    ' (NMAX_USCITE + 1), the keypad index is n \ 4 and the terminal is (n Mod 4) +
                    ' 1, so the first output above the limit has n = 0.
                    With NuovaRiga
                        .Item("IDChar") = "U"
                        .Item("Numero") = mUscita.Numero
                        .Item("IdCentrale") = "Y"

                        ' Without mParent the Nome column is not written for this row.
                        If Not (mParent Is Nothing) Then
                            ' Example: Numero = NMAX_USCITE + 6 gives n = 5, so the key is "T01"
                            ' and, below, Morsetto is 2. The first four outputs above the limit
                            ' all map to "T00".
                            mTastiera = mParent.Tastiere("T" & VB6.Format((mUscita.Numero - (Costanti.NMAX_USCITE + 1)) \ 4, "00"))
                            .Item("Nome") = Trim(mTastiera.Nome)
                        End If
                        .Item("Descrizione") = Trim(mUscita.Descrizione)
                        .Item("ModuloUscite") = mUscita.ModuloUscite
                        ' Morsetto is computed from the output number rather than taken from
                        ' mUscita.Morsetto, and always falls between 1 and 4.
                        .Item("Morsetto") = ((mUscita.Numero - (Costanti.NMAX_USCITE + 1)) Mod 4) + 1
                        .Item("Definita") = mUscita.Definita
                        .Item("Assegnata") = mUscita.Assegnata
                        .Item("Esclusa") = mUscita.Esclusa
                        ' Tipo holds the raw enum value here, not the localized text the other
                        ' branches store. Stato, Sicurezza and the time columns are not written
                        ' for these rows.
                        .Item("Tipo") = mUscita.Tipo
                    End With
                End If
        End Select

        ' Columns common to all families are written after the family block, so they are set even
        ' when the Select above wrote nothing.
        With NuovaRiga
            ' Boolean flags are stored as "x" when set and as an empty string otherwise.
            .Item("Manuale") = IIf(mUscita.Manuale, "x", "")
            .Item("IgnoraTempoPartSet") = IIf(mUscita.IgnoraTempoPartSet, "x", "")
            .Item("Area") = mUscita.Area
        End With

        ' A row found by Find is already in the table and was edited in place, so only a new row
        ' is added. UpdateData is called once the row belongs to the table.
        If Aggiungi Then RsUscite.Rows.Add(NuovaRiga)
        rkUscite.UpdateData()

        ' Drops only the local reference; the table itself stays with its wrapper.
        RsUscite = Nothing

        ' Reset before the event section, which sets Aggiungi again as each event row is prepared.
        Aggiungi = False

        ' Event rows use the same family split; families other than MEGA and RWM get no event rows
        ' at all.
        Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
            Case PanelFamily.MEGA
                ' Single event table for all outputs; UscitaCodice packs the output number and an
                ' event number so one column can serve as the key.
                RsUsciteEventi = rkUsciteEventi.Table

                ' The primary key on UscitaCodice lets Find locate an existing event row.
                ' Duplicate UscitaCodice values already in the table would make this assignment
                ' fail.
                RsUsciteEventi.PrimaryKey = New DataColumn() {RsUsciteEventi.Columns("UscitaCodice")}

                ' Entries 0 to 7 of EvLinee are read as 8-bit masks, giving 64 possible lines.
                ' Each set bit yields one event row, for line number k * 8 + o + 1, from 1 to 64.
                For k = 0 To 7
                    For o = 0 To 7
                        If (mUscita.EvLinee(k) And 2 ^ o) = 2 ^ o Then
                            ' Cleared for each set bit, so a row found by Find on this pass is not
                            ' added to the table a second time.
                            Aggiungi = False

                            If RsUsciteEventi.Rows.Count = 0 Then
                                NuovaRiga = RsUsciteEventi.NewRow
                                Aggiungi = True
                            Else
                                ' Line events take keys from Numero * 1000 + 1 to Numero * 1000 +
                                ' 64. Anomaly rows use Numero * 1000 + 64 + code, so for any
                                ' positive code they sit above all line keys of the same output.
                                NuovaRiga = RsUsciteEventi.Rows.Find(mUscita.Numero * 1000 + k * 8 + o + 1)
                                If NuovaRiga Is Nothing Then
                                    NuovaRiga = RsUsciteEventi.NewRow
                                    Aggiungi = True
                                End If
                            End If

                            ' The key is written even on a found row, where it already holds this
                            ' value.
                            NuovaRiga.Item("UscitaCodice") = mUscita.Numero * 1000 + k * 8 + o + 1
                            NuovaRiga.Item("USCITA") = mUscita.Numero

                            mDescrizione = "L" & VB6.Format(k * 8 + o + 1, "00")
                            ' Codice stores the line number, 1 to 64, rather than the packed key.
                            NuovaRiga.Item("Codice") = k * 8 + o + 1

                            ' With mParent present, the line's Nome is appended after " - ";
                            ' without it, Descrizione is not written.
                            If Not mParent Is Nothing Then
                                NuovaRiga.Item("Descrizione") = mDescrizione & " - " & mParent.Linee(mDescrizione).Nome
                            End If

                            ' UpdateData runs once per event row written, not once for the whole
                            ' table.
                            If Aggiungi Then RsUsciteEventi.Rows.Add(NuovaRiga)
                            rkUsciteEventi.UpdateData()
                        End If
                    Next
                Next

                'anomalie uscita
                Aggiungi = False
                ' Every entry of EvAnomalie is visited, and zero entries are skipped, so zero
                ' marks an unused slot. Each nonzero code becomes one row whose description
                ' depends on the range the code falls in.
                For k = 0 To UBound(mUscita.EvAnomalie)
                    If mUscita.EvAnomalie(k) <> 0 Then
                        ' Reset for each code, so a row found on this pass is not added again.
                        Aggiungi = False
                        If RsUsciteEventi.Rows.Count = 0 Then
                            NuovaRiga = RsUsciteEventi.NewRow
                            Aggiungi = True
                        Else
                            ' Anomaly rows are keyed after the 64 line rows, Numero * 1000 + 64
                            ' plus the code itself. For example, output 3 with code 140 gives
                            ' 3204.
                            NuovaRiga = RsUsciteEventi.Rows.Find(mUscita.Numero * 1000 + 64 + mUscita.EvAnomalie(k))
                            If NuovaRiga Is Nothing Then
                                NuovaRiga = RsUsciteEventi.NewRow
                                Aggiungi = True
                            End If
                        End If

                        NuovaRiga.Item("UscitaCodice") = mUscita.Numero * 1000 + 64 + mUscita.EvAnomalie(k)
                        NuovaRiga.Item("USCITA") = mUscita.Numero
                        ' Codice keeps the raw anomaly code, whereas the line rows store 1 to 64.
                        NuovaRiga.Item("Codice") = mUscita.EvAnomalie(k)

                        ' Each range turns a code into a line or user key by subtracting the value
                        ' just below the range start. Examples: 140 gives "L04", 270 gives "L06",
                        ' 330 gives "L02", 400 gives "XU08" and 460 gives "XM4".
                        Select Case mUscita.EvAnomalie(k)

                            ' This range spans 128 codes, so it yields keys "L01" to "L128".
                            ' Format "00" pads but does not truncate, so three digits appear above
                            ' 99.
                            Case 137 To 264
                                mDescrizione = "L" & VB6.Format((mUscita.EvAnomalie(k) - 136), "00")
                                If Not (mParent Is Nothing) Then
                                    NuovaRiga.Item("Descrizione") = mDescrizione & " - " & mParent.Linee(mDescrizione).Nome
                                End If

                            ' Codes 265 to 328 and 329 to 392 each cover 64 lines and give the
                            ' same "L" keys, so different codes can name the same line; only the
                            ' key and Codice tell them apart.
                            Case 265 To 328
                                mDescrizione = "L" & VB6.Format(mUscita.EvAnomalie(k) - 264, "00")
                                If Not (mParent Is Nothing) Then
                                    NuovaRiga.Item("Descrizione") = mDescrizione & " - " & mParent.Linee(mDescrizione).Nome
                                End If

                            Case 329 To 392
                                mDescrizione = "L" & VB6.Format(mUscita.EvAnomalie(k) - 328, "00")
                                If Not (mParent Is Nothing) Then
                                    NuovaRiga.Item("Descrizione") = mDescrizione & " - " & mParent.Linee(mDescrizione).Nome
                                End If

                            ' User range: two-digit "XU" keys, looked up in mParent.Utenti rather
                            ' than Linee.
                            Case 393 To 456
                                mDescrizione = "XU" & VB6.Format(mUscita.EvAnomalie(k) - 392, "00")
                                If Not (mParent Is Nothing) Then
                                    NuovaRiga.Item("Descrizione") = mDescrizione & " - " & mParent.Utenti(mDescrizione).Nome
                                End If

                            ' Eight codes map to "XM1" to "XM8"; the single-digit format gives no
                            ' leading zero, and the name also comes from Utenti.
                            Case 457 To 464
                                mDescrizione = "XM" & VB6.Format(mUscita.EvAnomalie(k) - 456, "0")
                                If Not (mParent Is Nothing) Then
                                    NuovaRiga.Item("Descrizione") = mDescrizione & " - " & mParent.Utenti(mDescrizione).Nome
                                End If


                            ' Any other nonzero code, including codes below 137 and above 464,
                            ' takes its whole description from string 3000 + code, e.g. code 20
                            ' reads "str3020"; no name is appended.
                            Case Else
                                NuovaRiga.Item("Descrizione") = GetLocaleString(IDLingua, "str" & CStr(3000 + mUscita.EvAnomalie(k)))

                        End Select
                        ' As with line rows, only a new row is added, and UpdateData runs for each
                        ' code written.
                        If Aggiungi Then RsUsciteEventi.Rows.Add(NuovaRiga)
                        rkUsciteEventi.UpdateData()

                    End If
                Next k

                RsUsciteEventi = Nothing

            ' RWM events come as a counted list rather than as bitmasks. The count is read from
            ' EvAnomalie(0), and each event's two characters come from EvUscita(k).
            Case PanelFamily.RWM

                Aggiungi = False

                ' Same table and key column as in the MEGA branch, but here the key's low part is
                ' the event's position in the list, not an event code.
                RsUsciteEventi = rkUsciteEventi.Table

                RsUsciteEventi.PrimaryKey = New DataColumn() {RsUsciteEventi.Columns("UscitaCodice")}

                ' k runs from 0 to count - 1; with a count of zero the range is 0 To -1 and the
                ' body never runs.
                For k = 0 To mUscita.EvAnomalie(0) - 1 ' "evento" 0 contiene il numero degli eventi

                    If RsUsciteEventi.Rows.Count = 0 Then
                        NuovaRiga = RsUsciteEventi.NewRow
                        Aggiungi = True
                    Else
                        ' Example: the third event (k = 2) of output 12 has key 12002.
                        NuovaRiga = RsUsciteEventi.Rows.Find(mUscita.Numero * 1000 + k)
                        If NuovaRiga Is Nothing Then
                            NuovaRiga = RsUsciteEventi.NewRow
                            Aggiungi = True
                        End If
                    End If

                    ' The ! form is shorthand for .Item with the column name as a string.
                    NuovaRiga!UscitaCodice = mUscita.Numero * 1000 + k
                    NuovaRiga!USCITA = mUscita.Numero
                    ' EvUscita(k) is read as two characters: the character code of the first is
                    ' the event code, and that of the last is its parameter. Codice joins both,
                    ' each padded to at least two digits, e.g. 30 and 2 give "3002", and 158 and 5
                    ' give "15805".
                    NuovaRiga!Codice = VB6.Format(Asc(Left$(EvUscita(k), 1)), "00") & VB6.Format(Asc(Right$(EvUscita(k), 1)), "00")

                    ' Event texts split at the same limit as the configuration rows. Outputs up to
                    ' NMAX_USCITE use the first Select, and higher numbers use the second, whose
                    ' codes and texts differ.
                    If mUscita.Numero <= Costanti.NMAX_USCITE Then

                        ' Each Case builds a description from trimmed localized fragments. The
                        ' first fragment is string 1167 or 1168, the same texts the configuration
                        ' section uses for the Stabile and Impulsiva states. A code not listed
                        ' leaves Descrizione unchanged: DBNull on a new row, old text on a found
                        ' one.
                        Select Case Asc(Left$(EvUscita(k), 1))
                            Case 15 'USCITA ATTIVATA
                                ' Codes mostly come in pairs that share their fragments and differ
                                ' only in the " (ON)" or " (OFF)" suffix, as 15 and 2 do here.
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1453))), " (ON)")

                            Case 2 'USCITA DISATTIVATA
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1453))), " (OFF)")

                            Case 16  ' #define A_USOF  	0x10	/* Uscita disattivata */
                                ' 16, 12 and 13 carry no ON/OFF suffix; each ends with its own
                                ' fragment.
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1454))))

                            Case 12 ' #define A_APRI 	0x0c	/* Uscita aperta */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1476))))

                            Case 13 ' #define A_CHIU 	0x0d	/* Uscita chiusa */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1610))))


                            Case 30  ' #define A_APAR	  0x1e	/* Aperta parzializzazione */

                                ' A parameter equal to NMAX_PARTIZIONI_PROTOCOLLO selects the
                                ' fixed text 1974 instead of a partition name. Any other value is
                                ' a zero-based partition index, e.g. 0 gives key "P01" in
                                ' mParent.Partizioni.
                                If Asc(Right$(EvUscita(k), 1)) = NMAX_PARTIZIONI_PROTOCOLLO Then
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1455))), ":", Trim(GetLocaleString(IDLingua, "str" & CStr(1974))))

                                Else
                                    If Not mParent Is Nothing Then
                                        mPartizione = mParent.Partizioni("P" & VB6.Format((Asc(Right$(EvUscita(k), 1)) + 1), "00"))
                                        NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1455))), ":", mPartizione.Nome)
                                    End If
                                End If

                            Case 112 '  '#define L_APAB	  0x70	/* Aperta sola parz. BASSA sensibilita' */

                                ' Same partition handling as code 30, using fragment 1399 instead
                                ' of 1455.
                                If Asc(Right$(EvUscita(k), 1)) = NMAX_PARTIZIONI_PROTOCOLLO Then
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1399))), ":", Trim(GetLocaleString(IDLingua, "str" & CStr(1974))))
                                Else
                                    If Not mParent Is Nothing Then
                                        mPartizione = mParent.Partizioni("P" & VB6.Format((Asc(Right$(EvUscita(k), 1)) + 1), "00"))
                                        NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1399))), ":", mPartizione.Nome)
                                    End If
                                End If

                            ' From here to code 11, each pair shares a fragment after 1473: 14/1
                            ' use 3523, 17/4 use 1456, 18/5 use 1053 plus " 24h", 20/7 use 1565,
                            ' 19/6 use 1457, 21/8 use 1567, 22/9 use 1568, 23/10 use 1458 and
                            ' 24/11 use 1459.
                            Case 14 ' #define A_FMAN  	0x0e	/* Uscita in manuale disattivata */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(3523))), " (ON)")


                            Case 1 ' #define A_AMAN  	0x01	/* Uscita in manuale attivata */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(3523))), " (OFF)")

                            Case 17 ' #define A_OFSI 	0x11	/* OFF Seriale da RS */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1456))), " (ON)")

                            Case 4  '#define A_ONSI  	0x04	/* ON Seriale da RS */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1456))), " (OFF)")

                            Case 18 ' #define A_OFO4  	0x12	/* OFF Comando orologio x4: ore 24:00:00 */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1053))), " 24h (ON)")

                            Case 5 '#define A_ONO4  	0x05	/* ON Comando orologio x4: ore 24:00:00 */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1053))), " 24h (OFF)")

                            Case 20 ' #define A_OFAL	0x14	/* Off per RESET ALLARMI da tastiera */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1565))), " (ON)")


                            Case 7 '#define A_OnAl  	0x07	/* On per RESET ALLARMI da tastiera */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1565))), " (OFF)")

                            Case 19 ' #define A_OFUT 	0x13	/* OFF per RESET USCITE da tastiera */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1457))), " (ON)")

                            Case 6 ' #define A_OnUt  	0x06	/* ON per RESET USCITE da tastiera */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1457))), " (OFF)")

                            Case 21 ' #define A_OFSS  	0x15	/* OFF Supervisione Sirena */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1567))), " (ON)")

                            Case 8  ' #define A_ONSS  	0x08	/* ON Supervisione Sirena */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1567))), " (OFF)")

                            Case 22 ' #define A_OFCS  	0x16	/* OFF Comando sirena */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1568))), " (ON)")

                            Case 9  ' #define A_ONCS  	0x09	/* ON Comando sirena */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1568))), " (OFF)")

                            Case 23 ' #define A_ONRS  	0x17	/* OFF RIPRISTINO seriale da tastiera*/
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1458))), " (ON)")
                                
                            Case 10 '#define A_OFRS	0x0a	/* On per RIPRISTINO seriale da tastiera */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1458))), " (OFF)")

                            Case 24 ' #define A_OFAC  	0x18	/* OFF Audio controllato ( No manomiss.) */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1459))), " (ON)")

                            Case 11 ' #define A_OnAC  	0x0b	/* On Audio controllato ( No manomiss.) */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1459))), " (OFF)")

                            ' Codes 158 and 240 repeat the partition pattern of 30 and 112, with
                            ' the 1168 prefix instead of 1167.
                            Case 158 ' #define A_SKOT  	0x9e	/* Skippa il tempo di ricircolo */

                                If Asc(Right$(EvUscita(k), 1)) = NMAX_PARTIZIONI_PROTOCOLLO Then
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1455))), ":", Trim(GetLocaleString(IDLingua, "str" & CStr(1974))))
                                Else
                                    If Not mParent Is Nothing Then
                                        mPartizione = mParent.Partizioni("P" & VB6.Format((Asc(Right$(EvUscita(k), 1)) + 1), "00"))
                                        NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1455))), ":", mPartizione.Nome)
                                    End If
                                End If

                            Case 240 ' #define A_PART 	0xf0	/* Accensione parzializzata */
                                If Asc(Right$(EvUscita(k), 1)) = NMAX_PARTIZIONI_PROTOCOLLO Then
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1399))), ":", Trim(GetLocaleString(IDLingua, "str" & CStr(1974))))
                                Else
                                    If Not mParent Is Nothing Then
                                        mPartizione = mParent.Partizioni("P" & VB6.Format((Asc(Right$(EvUscita(k), 1)) + 1), "00"))
                                        NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1399))), ":", mPartizione.Nome)
                                    End If
                                End If

                            ' These pairs reuse the fragments of the 1167 pairs above with the
                            ' 1168 prefix: 145/132 use 1456, 146/133 use 1053, 148/135 use 1565,
                            ' 147/134 use 1457, 149/136 use 1567, 150/137 use 1568, 151/138 use
                            ' 1458 and 152/139 use 1459.
                            Case 145 '#define A_OFAM  	0x91	/* Off chiamata telefonica ok */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1456))), " (ON)")

                            Case 132 ' #define A_ONUA  	0x84	/* On Chiamata telefonica ok */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1456))), " (OFF)")

                            Case 146 ' #define A_OAO4  	0x92	/* Off Comando orologio x4: ore 24:00:00 */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1053))), " 24h (ON)")

                            Case 133 '#define A_AAO4  	0x85	/* ON Comando orologio x4: ore 24:00:00 */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1053))), " 24h (OFF)")

                            Case 148 ' #define A_OAUT  	0x94	/* Off Uscita in comando aut */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1565))), " (ON)")

                            Case 135 ' #define A_AAUT  	0x87	/* On Uscita in comando aut */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1565))), " (OFF)")

                            Case 147 ' #define A_OMAN	0x93	/* Off Uscita in manuale */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1457))), " (ON)")

                            Case 134 '#define A_AMAN	0x86	/* On Uscita in manuale */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1457))), " (OFF)")

                            Case 149 ' #define O_ONAC  	0x95	/* Off On Audio controllato ( No manomiss.) */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1567))), " (ON)")

                            Case 136 ' #define A_AOAC  0x88	/* On Off Audio controllato ( No manomiss.) */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1567))), " (OFF)")

                            Case 150 ' #define A_OCSR  	0x96	/* Off Comando sirena da Seriale/RF */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1568))), " (ON)")

                            Case 137 ' #define A_ACSR  	0x89	/* On Comando sirena da Seriale/RF */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1568))), " (OFF)")

                            Case 151 ' #define A_ORES  	0x97	/* OFF RIPRISTINO seriale da Seriale/RF */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1458))), " (ON)")

                            Case 138 ' #define A_ARES  	0x8a	/* OFF RIPRISTINO seriale da Seriale/RF */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1458))), " (OFF)")

                            Case 152 ' #define O_OABC  	0x98	/* Off Audio controllato da rem(No manomiss.) */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1459))), " (ON)")

                            Case 139 '#define A_ABC  	0x8b	/* On Audio controllato da rem(No manomiss.) */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1459))), " (OFF)")

                            ' 27 and 25 form an ON/OFF pair on fragment 1475.
                            Case 27 '#define A_ODE   27 'Attivazione manuale DETECTOR
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1475))), " (ON)")

                            Case 25 '#define A_OFDE   25 'Disattivazione manuale DETECTOR
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1475))), " (OFF)")

                            Case 28 '#define A_OFMA   28 'Reset Macchina... effettuato (via software)
                                ' 28 and 26 carry no suffix and differ only in their final
                                ' fragment.
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(3485))))

                            Case 26 '#define A_OFMZ  26 'Reset Macchina effettuato (da linea zona 24H)
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(3494))))

                            ' The parameter is a zero-based line index, so 0 gives key "L01"; the
                            ' name comes from mParent.Linee, and without mParent nothing is
                            ' written.
                            Case 33
                                If Not (mParent Is Nothing) Then
                                    mLinea = mParent.Linee("L" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00"))
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1460))), ":", mLinea.Nome)

                                End If

                            ' Several codes pair with a line-parameter code but end in the fixed
                            ' text 1265 instead of a line name: 46 beside 33, 64 beside 32, 38
                            ' beside 31, 47 beside 36, 72 beside 35, 59 beside 34 and 58 beside
                            ' 37.
                            Case 46 '#define A_DIFF  0x2e    Differenziale attivo ma non in Allarme
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1460))), ":", Trim(GetLocaleString(IDLingua, "str" & CStr(1265))))

                            ' 32 and 31 share fragment 1606, marked " (ON)" and " (OFF)", each
                            ' followed by the name of the line in the parameter.
                            Case 32 '#define A_AINTERATT	0x20
                                If Not (mParent Is Nothing) Then
                                    mLinea = mParent.Linee("L" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00"))
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1606))), " (ON): ", mLinea.Nome)
                                    
                                End If

                            Case 64 '#define A_INTERATT   64
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1606))), " (ON):", Trim(GetLocaleString(IDLingua, "str" & CStr(1265))))

                            Case 31 '#define A_ALLA  31
                                If Not (mParent Is Nothing) Then
                                    mLinea = mParent.Linee("L" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00"))
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1606))), " (OFF):", mLinea.Nome)

                                End If

                            Case 38 '#define A_ALLD  38
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1606))), " (OFF):", Trim(GetLocaleString(IDLingua, "str" & CStr(1265))))

                            ' Codes using fragment 1847 take no parameter, so their text is fixed
                            ' and no collection lookup is made.
                            Case 63 '#define A_DIRC  63
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1461))))

                            Case 36 '#define A_DIRI  36
                                If Not (mParent Is Nothing) Then
                                    mLinea = mParent.Linee("L" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00"))
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1462))), ":", mLinea.Nome)

                                End If

                            Case 47 '#define   A_INODA  47 ALLARME incendio in memoria da reset
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1462))), ":", Trim(GetLocaleString(IDLingua, "str" & CStr(1265))))

                            ' 35 and 34 share fragment 1527 with ON and OFF marks and append the
                            ' line name from the parameter.
                            Case 35 '#define A_PREALLA 35  prealllarme
                                If Not (mParent Is Nothing) Then
                                    mLinea = mParent.Linee("L" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00"))
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1527))), " (ON):", mLinea.Nome)

                                End If

                            Case 72 '#define A_PREAL 72 'Preallarme
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1527))), " (ON):", Trim(GetLocaleString(IDLingua, "str" & CStr(1265))))

                            Case 34 '#define A_PREALLD 34 'prealllarme
                                If Not (mParent Is Nothing) Then
                                    mLinea = mParent.Linee("L" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00"))
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1527))), " (OFF):", mLinea.Nome)

                                End If

                            Case 59 '#define A_PREALD 59 'Preallarme
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1527))), " (OFF):", Trim(GetLocaleString(IDLingua, "str" & CStr(1265))))

                            ' 66 and 40 share fragment 1463 as an ON/OFF pair; 65 uses 1465 with
                            ' no suffix.
                            Case 66 '#define A_IGNC 66 'IGNORA CICLICO
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1463))), " (ON)")

                            Case 40 '#define A_IGNC 40 'IGNORA CICLICO
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1463))), " (OFF)")

                            Case 37 '#define A_IGNL 37 'Ignora logica
                                If Not (mParent Is Nothing) Then
                                    mLinea = mParent.Linee("L" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00"))
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1464))), ":", mLinea.Nome)

                                End If

                            Case 58 '#define A_IGNL 58 'Ignora logica
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1464))), ":", Trim(GetLocaleString(IDLingua, "str" & CStr(1265))))

                            Case 65 '#define A_IGNT 65
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1465))))


                            ' 67 and 41 produce identical text with no suffix.
                            Case 67   ' #define A_YTOU  67	Prolungamento Exit Time
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1564))))

                            Case 41  '#define A_YTOS  41	Prolungamento Exit Time
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1564))))


                            ' Pairs 68/42, 69/43, 70/44 and 71/45 use fragments 1466, 1496, 1467
                            ' and 1468, each as ON then OFF.
                            Case 68  '#define A_FUOE  68	Forza uscita ON Exit Time
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1466))), " (ON)")

                            Case 42 '  '#define A_UEOE 42	Forza uscita OFF Exit Time
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1466))), " (OFF)")

                            Case 69 '  '#define A_FUIE  69	Forza uscita ON Entr&Exit Time
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1496))), " (ON)")

                            Case 43 ' '#define A_UEIE  43	Forza uscita OFF Entr&Exit Time
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1496))), " (OFF)")

                            Case 70 ' '#define A_FUOI  70	Forza uscita ON Entrance Time
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1467))), " (ON)")

                            Case 44 ' #define A_UEOI  44	Forza uscita OFF Entrance Time
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1467))), " (OFF)")

                            Case 71 '#define A_FUIX  71	Forza uscita ON Temp&Exit Time
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1468))), " (ON)")

                            Case 45 '#define A_UEXE  45	Forza uscita OFF Temp&Exit Time
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1468))), " (OFF)")

                            ' 61, 62 and 60 each have their own fragment and no suffix.
                            Case 61 '#define A_PROC	61		/* Prove uscita 	*/
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1469))))

                            Case 62 '#define A_PRON	62		/* Fine prove uscita 	*/
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1470))))

                            Case 60 '#define A_TEOR	60		/* Test End or Reset 	*/
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1167))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1471))))
                               
                            ' This 1168 block mirrors the 1167 line events: 164, 163, 162 and 165
                            ' append a line name from the parameter, while 175, 200, 187 and 186
                            ' end with the fixed text 1265 instead.
                            Case 164 ' '#define A_ULOG  164
                                If Not (mParent Is Nothing) Then
                                    mLinea = mParent.Linee("L" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00"))
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1462))), ":", mLinea.Nome)

                                End If

                            Case 175  '#define A_ULBO  175 Scollegata/chiusa da button out
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1462))), ":", Trim(GetLocaleString(IDLingua, "str" & CStr(1265))))

                            Case 163 ' #define A_ULTA  163
                                If Not (mParent Is Nothing) Then
                                    mLinea = mParent.Linee("L" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00"))
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1527))), " (ON):", mLinea.Nome)

                                End If

                            Case 200 ' #define A_ULTD  200
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1527))), " (ON):", Trim(GetLocaleString(IDLingua, "str" & CStr(1265))))

                            Case 162 ' #define A_UALL  162
                                If Not (mParent Is Nothing) Then
                                    mLinea = mParent.Linee("L" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00"))
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1527))), " (OFF):", mLinea.Nome)

                                End If

                            Case 187  '#define A_UAND  187
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1527))), " (OFF):", Trim(GetLocaleString(IDLingua, "str" & CStr(1265))))

                            ' These pairs repeat the 1847 fragments with ON/OFF suffixes: 194/168
                            ' use 1463, 193 uses 1465 in an OFF form only, 195/169 use 1564,
                            ' 196/170 use 1466, 197/171 use 1496, 198/172 use 1467 and 199/173 use
                            ' 1468.
                            Case 194 ' #define A_UDIR  194
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1463))), " (ON)")

                            Case 168 ' #define A_UIGC  168
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1463))), " (OFF)")

                            Case 165  '#define A_ULOL  165
                                If Not (mParent Is Nothing) Then
                                    mLinea = mParent.Linee("L" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00"))
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1464))), ":", mLinea.Nome)

                                End If

                            Case 186 '#define A_UILO  186
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1464))), ":", Trim(GetLocaleString(IDLingua, "str" & CStr(1265))))

                            Case 193 ' #define A_UITD  193
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1465))), " (OFF)")

                            Case 195 ' #define A_UUIX  195
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1564))), " (ON)")

                            Case 169 ' #define A_UUEX  169
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1564))), " (OFF)")

                            Case 196 ' #define A_UUOE  196
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1466))), " (ON)")

                            Case 170 ' #define A_UUEE  170
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1466))), " (OFF)")

                            Case 197 '   #define A_UUOI  197
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1496))), " (ON)")
                                
                            Case 171 ' #define A_UUIE  171
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1496))), " (OFF)")

                            Case 198 '    #define A_UUOX  198
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1467))), " (ON)")

                            Case 172 ' #define A_UUOE  172
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1467))), " (OFF)")

                            Case 199 ' #define A_UUIX  199
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1468))), " (ON)")

                            Case 173 ' #define A_UUEX  173
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1468))), " (OFF)")

                            ' 201 uses fragment 1201 and no suffix.
                            Case 201 ' #define A_UEPR  201
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1847))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1201))))

                            ' A parameter below NMAX_UTENTI_PROTOCOLLO is a zero-based user index,
                            ' e.g. 4 gives "XU05". A parameter equal to the limit gives an "XM"
                            ' key, and any higher value looks up no user.
                            Case 39 '#define A_UENT  	0x27	/* Entrata utente */
                                If Not (mParent Is Nothing) Then
                                    If (Asc(Right$(EvUscita(k), 1)) < NMAX_UTENTI_PROTOCOLLO) Then
                                        mUtente = mParent.Utenti("XU" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00"))
                                    ElseIf (Asc(Right$(EvUscita(k), 1)) = NMAX_UTENTI_PROTOCOLLO) Then
                                        ' In this branch parameter + 1 - limit is always 1, so the
                                        ' only key reached is "XM1".
                                        mUtente = mParent.Utenti("XM" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1 - NMAX_UTENTI_PROTOCOLLO, "0"))
                                    Else
                                        mUtente = Nothing
                                    End If
                                    ' Nome is read only when one of the two branches above
                                    ' matched; otherwise no description is written.
                                    If Not mUtente Is Nothing Then NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1167))) & " - " & Trim(GetLocaleString(IDLingua, "str" & CStr(1478))) & ":" & mUtente.Nome
                                End If

                            ' Same user lookup as code 39, with the 1168 prefix instead of 1167.
                            Case 167 '#define A_UENT  167	/* PER DIRCK PER ENTRATA UTENTE */

                                If Not (mParent Is Nothing) Then
                                    If (Asc(Right$(EvUscita(k), 1)) < NMAX_UTENTI_PROTOCOLLO) Then
                                        mUtente = mParent.Utenti("XU" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00"))
                                    ElseIf (Asc(Right$(EvUscita(k), 1)) = NMAX_UTENTI_PROTOCOLLO) Then
                                        mUtente = mParent.Utenti("XM" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1 - NMAX_UTENTI_PROTOCOLLO, "0"))
                                    Else
                                        mUtente = Nothing
                                    End If
                                    If Not mUtente Is Nothing Then NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1168))) & " - " & Trim(GetLocaleString(IDLingua, "str" & CStr(1478))) & ":" & mUtente.Nome
                                End If

                            ' 29 uses fragments 1474 and 1477, which appear in no other case of
                            ' this method.
                            Case 29 ' #define A_FORC  	0x1d	/* Forzatura uscita */
                                NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1168))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1474))), "-", Trim(GetLocaleString(IDLingua, "str" & CStr(1477))))
                        End Select

                    Else ''ALTRE FAMIGLIE

                        ' Outputs above NMAX_USCITE use this second table. Its descriptions carry
                        ' no 1167/1168 prefix and start directly with fragment 1473 or 1847.
                        Select Case Asc(Left$(EvUscita(k), 1)) ' gli elementi diventano due e skippano

                            Case 75
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1473))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1453))) & " (ON)"

                            Case 76
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1473))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1454))) & " (OFF)"

                            Case 86
                                ' 86 ends with the literal text " (Chiusa)" instead of an ON or
                                ' OFF mark.
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1473))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1610))) & " (Chiusa)"
                            Case 87

                                ' Partition handling as for code 30 of the first table: the limit
                                ' value gives the fixed text 1974, and any other value v gives key
                                ' "P" with v + 1 zero-padded.
                                If Asc(Right$(EvUscita(k), 1)) = NMAX_PARTIZIONI_PROTOCOLLO Then
                                    NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1473))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1455))) & ":" & Trim(GetLocaleString(IDLingua, "str" & CStr(1974)))
                                Else
                                    If Not mParent Is Nothing Then
                                        mPartizione = mParent.Partizioni("P" & VB6.Format((Asc(Right$(EvUscita(k), 1)) + 1), "00"))
                                        NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1473))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1455))) & ":" & mPartizione.Nome
                                    End If
                                End If

                            Case 74
                                ' Codes 74 to 84 each have one fragment after 1473 and a fixed ON
                                ' or OFF mark, without a paired counterpart in this table.
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1473))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(3523))) & " (ON)"

                            Case 77
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1473))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1456))) & " (ON)"

                            Case 78
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1473))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1053))) & " 24h" & " (ON)"

                            Case 80
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1473))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1565))) & " (ON)"

                            Case 79
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1473))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1457))) & " (OFF)"

                            Case 81
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1473))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1567))) & " (ON)"

                            Case 82
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1473))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1568))) & " (OFF)"

                            Case 83
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1473))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1458))) & " (ON)"

                            Case 84
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1473))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1459))) & " (ON)"

                            Case 106
                                If Not mParent Is Nothing Then
                                    ' The zero-based parameter selects a linked output, e.g. 2
                                    ' gives key "U03"; that output's trimmed Nome ends the
                                    ' description.
                                    mUscitaCollegata = mParent.Uscite("U" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00"))
                                    NuovaRiga.Item("Descrizione") = String.Concat(Trim(GetLocaleString(IDLingua, "str" & CStr(1473))), " - ", Trim(GetLocaleString(IDLingua, "str" & CStr(1160))), " - ", Trim(mUscitaCollegata.Nome))
                                End If

                            Case 90
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(3516))) 

                            Case 88
                                If Not mParent Is Nothing Then
                                    mLinea = mParent.Linee("L" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00")) 'linea
                                    ' 88 and 89 append the name of the line at the zero-based
                                    ' index in the parameter, after fragments 1606 and 1453.
                                    NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1606))) & ":" & mLinea.Nome

                                End If


                            Case 98
                                ' The remaining codes are parameterless 1847 texts with no ON/OFF
                                ' suffix.
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1460))) 
                            Case 105
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1461))) 
                            Case 99
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1462))) 
                            Case 89
                                If Not mParent Is Nothing Then
                                    mLinea = mParent.Linee("L" & VB6.Format(Asc(Right$(EvUscita(k), 1)) + 1, "00")) 'linea
                                    NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1453))) & ":" & mLinea.Nome

                                End If
                            Case 92
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1463))) 
                            Case 100
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1464))) 
                            Case 91
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1465))) 
                            Case 93
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1564))) 
                            Case 94
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1466))) 
                            Case 95
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1496))) 
                            Case 96
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1467))) 
                            Case 97
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1468))) 
                            Case 103
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1469))) 
                            Case 104
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1470))) 
                            Case 102
                                NuovaRiga.Item("Descrizione") = Trim(GetLocaleString(IDLingua, "str" & CStr(1847))) & "-" & Trim(GetLocaleString(IDLingua, "str" & CStr(1471))) 
                        End Select

                    End If

                    ' As in the MEGA branch, a new row is added to the table, and UpdateData is
                    ' called for each listed event.
                    If Aggiungi Then RsUsciteEventi.Rows.Add(NuovaRiga)
                    rkUsciteEventi.UpdateData()
                Next k

                ' Only the local reference is dropped; the events table stays with its wrapper.
                RsUsciteEventi = Nothing


        End Select

    End Sub

End Class
