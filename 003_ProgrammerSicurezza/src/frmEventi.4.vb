' Builds a one-line localized description of the event held in mEvento, for display or listing. It
' starts from a base text chosen by the event number, then adds a detail suffix whose shape
' depends on that number. The suffix can hold a line, user, device, output, channel or connection
' number formatted to at least two digits, the matching name looked up in the CentraleXEventi
' collections, and for many events a trailing label chosen by mEvento.Varie. All localized text
' comes from GetLocaleString with IDLingua and a key made of "str" plus a number, so mEvento,
' IDLingua and the CentraleXEventi collections must be filled before the call.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmEventi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns base text plus detail. Event numbers that match no Case below get the base text
    ''' alone, and Varie or Codice values outside the handled ones add nothing rather than raising
    ''' an error.
    ''' </summary>
    Function StringaEvento() As String
        ' Loop counter used only by the connection case, which tests four bit flags.
        Dim i As Short
        ' Starts empty because several cases (4, 21, 33, 18 and 22) append to Dettaglio instead of
        ' assigning it, so their suffix has no leading " - ".
        Dim Dettaglio As String = ""

        ' Because + binds tighter than &, the number is added before concatenation. Evento 12
        ' gives key "str5012", not "str500012".
        StringaEvento = GetLocaleString(IDLingua, "str" & 5000 + mEvento.Evento)

        ' Each case builds only Dettaglio. The base text set above is joined to it once, after the
        ' Select.
        Select Case mEvento.Evento
            Case 1 To 3
                If mEvento.Codice < Costanti.NMAX_LINEE Then
                    Dettaglio = " " & GetLocaleString(IDLingua, "str" & 1053) & " n. " & Format(mEvento.Codice + 1, "00")
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Linee(mEvento.Codice + 1).Nome
                Else
                    ' The clamped branch shows and reads the same fixed entry whatever the actual
                    ' Codice value.
                    Dettaglio = " " & GetLocaleString(IDLingua, "str" & 1053) & " n. " & Format(Costanti.NMAX_LINEE + 1, "00")
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Linee(Costanti.NMAX_LINEE + 1).Nome
                End If

            ' Codice picks the device kind and Partizione is the device number. The shown number
            ' is Partizione itself, but the collection is read at Partizione+1, so Partizione 0
            ' prints "n. 00" and takes entry 1.
            Case 4, 21, 33
                Select Case mEvento.Codice
                    Case 0
                        ' With Codice 0 only the number is added, with no kind label and no name
                        ' lookup.
                        Dettaglio = Dettaglio & " n. " & Format(mEvento.Partizione, "00")
                    Case 1
                        Dettaglio = Dettaglio & " " & GetLocaleString(IDLingua, "str" & 1072)
                        Dettaglio = Dettaglio & " n. " & Format(mEvento.Partizione, "00")
                        Dettaglio = Dettaglio & " - " & CentraleXEventi.Tastiere(mEvento.Partizione + 1).Nome
                    Case 2
                        Dettaglio = Dettaglio & " " & GetLocaleString(IDLingua, "str" & 1073)
                        Dettaglio = Dettaglio & " n. " & Format(mEvento.Partizione, "00")
                        Dettaglio = Dettaglio & " - " & CentraleXEventi.Inseritori(mEvento.Partizione + 1).Nome
                    Case 3
                        Dettaglio = Dettaglio & " " & GetLocaleString(IDLingua, "str" & 1058)
                        Dettaglio = Dettaglio & " n. " & Format(mEvento.Partizione, "00")
                        Dettaglio = Dettaglio & " - " & CentraleXEventi.ModuliInput(mEvento.Partizione + 1).Nome
                    Case 4
                        Dettaglio = Dettaglio & " " & GetLocaleString(IDLingua, "str" & 1065)
                        Dettaglio = Dettaglio & " n. " & Format(mEvento.Partizione, "00")
                        Dettaglio = Dettaglio & " - " & CentraleXEventi.ModuliOutput(mEvento.Partizione + 1).Nome
                    ' Codice 5 to 9 are matched on purpose but add nothing. Values above 10 fall
                    ' through the same way.
                    Case 5, 6, 7, 8, 9
                    Case 10
                        Dettaglio = Dettaglio & " " & GetLocaleString(IDLingua, "str" & 1088)
                        Dettaglio = Dettaglio & " n. " & Format(mEvento.Partizione, "00")
                        Dettaglio = Dettaglio & " - " & CentraleXEventi.ModuliAudio(mEvento.Partizione + 1).Nome

                End Select

            ' Codice at or above NMAX_UTENTI_PROTOCOLLO is shifted past the regular users. Codice
            ' equal to NMAX_UTENTI_PROTOCOLLO maps to user NMAX_UTENTI+1. A smaller Codice maps to
            ' Codice+1, so Codice 0 shows "n. 01". The same mapping recurs in cases 13, 34, 27 and
            ' 45.
            Case 6 To 9
                If mEvento.Codice >= Costanti.NMAX_UTENTI_PROTOCOLLO Then
                    Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1289) & " n. " _
                                              & Format(mEvento.Codice + Costanti.NMAX_UTENTI - Costanti.NMAX_UTENTI_PROTOCOLLO + 1, "00")
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Utenti(mEvento.Codice + Costanti.NMAX_UTENTI - Costanti.NMAX_UTENTI_PROTOCOLLO + 1).Nome
                Else
                    Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1289) & " n. " _
                                              & Format(mEvento.Codice + 1, "00")
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Utenti(mEvento.Codice + 1).Nome
                End If

                ' Partizione 0 adds only the str8000 text. Values 1 to NMAX_PARTIZIONI add the
                ' partition number and name. Anything higher adds str1974 before str8000.
                If mEvento.Partizione = 0 Then
                    Dettaglio = Dettaglio & " - " & GetLocaleString(IDLingua, "str" & 8000) & " "
                ElseIf mEvento.Partizione <= Costanti.NMAX_PARTIZIONI Then
                    Dettaglio = Dettaglio & " - Part. " & Format(mEvento.Partizione, "00")
                    ' Partizioni is indexed by Partizione directly, with no +1, so partition 1
                    ' reads Partizioni(1).
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Partizioni(mEvento.Partizione).Nome & " - " & GetLocaleString(IDLingua, "str" & 8000) & " "
                Else
                    Dettaglio = Dettaglio & " - " & GetLocaleString(IDLingua, "str" & 1974) & " " & GetLocaleString(IDLingua, "str" & 8000) & " "
                End If

                ' Varie 0 to 7 each append one label right after the trailing space left by the
                ' str8000 text. Values 5 and 6 append fixed literals instead of localized text.
                ' Any other value leaves the suffix ending in that space. This same eight-way
                ' block recurs in cases 34, 18, 25, 27, 38 and 46.
                Select Case mEvento.Varie
                    Case 0
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 1072)
                    Case 1
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 1053) & " " & GetLocaleString(IDLingua, "str" & 8061)
                    Case 2
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8061)
                    Case 3
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 5027)
                    Case 4
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8062)
                    Case 5
                        Dettaglio = Dettaglio & "Web"
                    Case 6
                        Dettaglio = Dettaglio & "DTMF"
                    Case 7
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8063)
                End Select

            ' The number shown comes from Partizione+1, while the name comes from Azioni at
            ' Codice+1. The two can refer to different entries.
            Case 12
                Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1343) & " n. " & Format(mEvento.Partizione + 1, "00")
                Dettaglio = Dettaglio & " - " & CentraleXEventi.Azioni(mEvento.Codice + 1).Nome

                ' IIf is an ordinary function, so both localized strings are fetched every time.
                ' Varie 0 selects str1255 and any other value selects str1254.
                Dettaglio = Dettaglio & " - " & IIf(mEvento.Varie = 0, GetLocaleString(IDLingua, "str" & 1255), GetLocaleString(IDLingua, "str" & 1254))

            Case 13
                ' User lookup only. Unlike cases 6 to 9, no partition or Varie text follows.
                If mEvento.Codice >= Costanti.NMAX_UTENTI_PROTOCOLLO Then
                    Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1289) & " n. " _
                                              & Format(mEvento.Codice + Costanti.NMAX_UTENTI - Costanti.NMAX_UTENTI_PROTOCOLLO + 1, "00")
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Utenti(mEvento.Codice + Costanti.NMAX_UTENTI - Costanti.NMAX_UTENTI_PROTOCOLLO + 1).Nome
                Else
                    Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1289) & " n. " _
                                              & Format(mEvento.Codice + 1, "00")
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Utenti(mEvento.Codice + 1).Nome
                End If

            ' Line numbering and clamping match cases 1 to 3, but this suffix starts with " - ".
            Case 14, 15
                If mEvento.Codice < Costanti.NMAX_LINEE Then
                    Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1053) & " n. " & Format(mEvento.Codice + 1, "00")
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Linee(mEvento.Codice + 1).Nome
                Else
                    Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1053) & " n. " & Format(Costanti.NMAX_LINEE + 1, "00")
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Linee(Costanti.NMAX_LINEE + 1).Nome
                End If
                ' Partizione 0 appends the literal "Fine" and any nonzero value appends "Inizio".
                ' These words are not localized.
                Dettaglio = Dettaglio & " - " & IIf(mEvento.Partizione = 0, "Fine", "Inizio")

            ' Line lookup only, with the same clamping to entry NMAX_LINEE+1 for out-of-range
            ' Codice.
            Case 16, 31, 32, 39 To 43
                If mEvento.Codice < Costanti.NMAX_LINEE Then
                    Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1053) & " n. " & Format(mEvento.Codice + 1, "00")
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Linee(mEvento.Codice + 1).Nome
                Else
                    Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1053) & " n. " & Format(Costanti.NMAX_LINEE + 1, "00")
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Linee(Costanti.NMAX_LINEE + 1).Nome
                End If

            Case 17, 34
                ' Event 17 names an output from Uscite at Codice+1. Event 34 names a user with the
                ' shifted user mapping.
                If mEvento.Evento = 17 Then
                    Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1160) & " n. " & Format(mEvento.Codice + 1, "00")
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Uscite(mEvento.Codice + 1).Nome
                Else
                    If mEvento.Codice >= Costanti.NMAX_UTENTI_PROTOCOLLO Then
                        Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1289) & " n. " _
                                              & Format(mEvento.Codice + Costanti.NMAX_UTENTI - Costanti.NMAX_UTENTI_PROTOCOLLO + 1, "00")
                        Dettaglio = Dettaglio & " - " & CentraleXEventi.Utenti(mEvento.Codice + Costanti.NMAX_UTENTI - Costanti.NMAX_UTENTI_PROTOCOLLO + 1).Nome
                    Else
                        Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1289) & " n. " _
                                              & Format(mEvento.Codice + 1, "00")
                        Dettaglio = Dettaglio & " - " & CentraleXEventi.Utenti(mEvento.Codice + 1).Nome
                    End If
                End If

                ' As in cases 14 and 15, Partizione 0 versus nonzero picks the literal "Fine" or
                ' "Inizio", here followed by the str8000 text.
                If mEvento.Partizione = 0 Then
                    Dettaglio = Dettaglio & " - Fine " & GetLocaleString(IDLingua, "str" & 8000) & " "
                Else
                    Dettaglio = Dettaglio & " - Inizio " & GetLocaleString(IDLingua, "str" & 8000) & " "
                End If

                Select Case mEvento.Varie
                    Case 0
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 1072)
                    Case 1
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 1053) & " " & GetLocaleString(IDLingua, "str" & 8061)
                    Case 2
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8061)
                    Case 3
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 5027)
                    Case 4
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8062)
                    Case 5
                        Dettaglio = Dettaglio & "Web"
                    Case 6
                        Dettaglio = Dettaglio & "DTMF"
                    Case 7
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8063)
                End Select
            ' Appends to the empty Dettaglio. Codice 0 selects str8064 and any other Codice
            ' selects str8065, before the Varie label.
            Case 18
                If mEvento.Codice = 0 Then
                    Dettaglio = Dettaglio & " - " & GetLocaleString(IDLingua, "str" & 8064) _
                                               & " " & GetLocaleString(IDLingua, "str" & 8000) & " "
                Else
                    Dettaglio = Dettaglio & " - " & GetLocaleString(IDLingua, "str" & 8065) _
                                               & " " & GetLocaleString(IDLingua, "str" & 8000) & " "
                End If

                Select Case mEvento.Varie
                    Case 0
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 1072)
                    Case 1
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 1053) & " " & GetLocaleString(IDLingua, "str" & 8061)
                    Case 2
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8061)
                    Case 3
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 5027)
                    Case 4
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8062)
                    Case 5
                        Dettaglio = Dettaglio & "Web"
                    Case 6
                        Dettaglio = Dettaglio & "DTMF"
                    Case 7
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8063)
                End Select

            ' Same device kinds as case 4, but the collections are read by string key, not
            ' position. For example, Partizione 5 with Codice 1 reads Tastiere("T05"). A key
            ' missing from the collection makes the lookup fail.
            Case 22
                Select Case mEvento.Codice
                    Case 0
                        ' Codice 0 ends with " - ", so the Varie-based text added after the Select
                        ' follows that separator.
                        Dettaglio = Dettaglio & " " & GetLocaleString(IDLingua, "str" & 1588) & " - "
                    Case 1
                        Dettaglio = Dettaglio & " " & GetLocaleString(IDLingua, "str" & 1072)
                        Dettaglio = Dettaglio & " n. " & Format(mEvento.Partizione, "00")
                        Dettaglio = Dettaglio & " - " & CentraleXEventi.Tastiere("T" & Format(mEvento.Partizione, "00")).Nome
                    Case 2
                        Dettaglio = Dettaglio & " " & GetLocaleString(IDLingua, "str" & 1073)
                        Dettaglio = Dettaglio & " n. " & Format(mEvento.Partizione, "00")
                        Dettaglio = Dettaglio & " - " & CentraleXEventi.Inseritori("C" & Format(mEvento.Partizione, "00")).Nome
                    Case 3
                        Dettaglio = Dettaglio & " " & GetLocaleString(IDLingua, "str" & 1058)
                        Dettaglio = Dettaglio & " n. " & Format(mEvento.Partizione, "00")
                        Dettaglio = Dettaglio & " - " & CentraleXEventi.ModuliInput("I" & Format(mEvento.Partizione, "00")).Nome
                    Case 4
                        Dettaglio = Dettaglio & " " & GetLocaleString(IDLingua, "str" & 1065)
                        Dettaglio = Dettaglio & " n. " & Format(mEvento.Partizione, "00")
                        Dettaglio = Dettaglio & " - " & CentraleXEventi.ModuliOutput("O" & Format(mEvento.Partizione, "00")).Nome
                    Case 5, 6, 7, 8, 9
                    Case 10
                        Dettaglio = Dettaglio & " " & GetLocaleString(IDLingua, "str" & 1088)
                        Dettaglio = Dettaglio & " n. " & Format(mEvento.Partizione, "00")
                        Dettaglio = Dettaglio & " - " & CentraleXEventi.ModuliAudio("H" & Format(mEvento.Partizione, "00")).Nome

                End Select
                ' The key is built inside the concatenation. Varie 1 gives "str1589" and any other
                ' value gives "str1528". It is added with no separator after the device name.
                Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & IIf(mEvento.Varie = 1, 1589, 1528))

            Case 25
                ' Output number and name from Uscite at Codice+1, as in event 17.
                Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1160) & " n. " & Format(mEvento.Codice + 1, "00")
                Dettaglio = Dettaglio & " - " & CentraleXEventi.Uscite(mEvento.Codice + 1).Nome

                ' Partizione 0 selects str8066 and nonzero selects str8067, each followed by
                ' str8000 and a space so the Varie label can follow.
                If mEvento.Partizione = 0 Then
                    Dettaglio = Dettaglio & " - " & GetLocaleString(IDLingua, "str" & 8066) & " " & GetLocaleString(IDLingua, "str" & 8000) & " "
                Else
                    Dettaglio = Dettaglio & " - " & GetLocaleString(IDLingua, "str" & 8067) & " " & GetLocaleString(IDLingua, "str" & 8000) & " "
                End If

                Select Case mEvento.Varie
                    Case 0
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 1072)
                    Case 1
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 1053) & " " & GetLocaleString(IDLingua, "str" & 8061)
                    Case 2
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8061)
                    Case 3
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 5027)
                    Case 4
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8062)
                    Case 5
                        Dettaglio = Dettaglio & "Web"
                    Case 6
                        Dettaglio = Dettaglio & "DTMF"
                    Case 7
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8063)
                End Select

            ' Only Codice 0, 1 or 2 produce text. Any other value leaves Dettaglio empty, so the
            ' result is the base text alone.
            Case 26
                Select Case mEvento.Codice
                    Case 0
                        Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 8068)
                    Case 1
                        Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 8069)
                    Case 2
                        Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 8070)
                End Select

            ' User lookup with the shifted mapping, then str8000 and the Varie label, with no
            ' partition part.
            Case 27
                If mEvento.Codice >= Costanti.NMAX_UTENTI_PROTOCOLLO Then
                    Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1289) & " n. " _
                                              & Format(mEvento.Codice + Costanti.NMAX_UTENTI - Costanti.NMAX_UTENTI_PROTOCOLLO + 1, "00")
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Utenti(mEvento.Codice + Costanti.NMAX_UTENTI - Costanti.NMAX_UTENTI_PROTOCOLLO + 1).Nome
                Else
                    Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1289) & " n. " _
                                              & Format(mEvento.Codice + 1, "00")
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Utenti(mEvento.Codice + 1).Nome
                End If

                ' The trailing space keeps the Varie label separate from the str8000 text.
                Dettaglio = Dettaglio & " " & GetLocaleString(IDLingua, "str" & 8000) & " "

                Select Case mEvento.Varie
                    Case 0
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 1072)
                    Case 1
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 1053) & " " & GetLocaleString(IDLingua, "str" & 8061)
                    Case 2
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8061)
                    Case 3
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 5027)
                    Case 4
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8062)
                    Case 5
                        Dettaglio = Dettaglio & "Web"
                    Case 6
                        Dettaglio = Dettaglio & "DTMF"
                    Case 7
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8063)
                End Select

            Case 28, 29
                ' Channel number and name, both from Codice+1. Events 28 and 29 differ only in
                ' their base text.
                Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1346) & " n. " & Format(mEvento.Codice + 1, "00")
                Dettaglio = Dettaglio & " - " & CentraleXEventi.Canali(mEvento.Codice + 1).Nome

            Case 30
                ' The "Connessione" label is a literal, not localized. Codice 0 shows "n. 01" and
                ' reads Connessioni(1).
                Dettaglio = " - Connessione n. " & Format(mEvento.Codice + 1, "00")
                Dettaglio = Dettaglio & " - " & CentraleXEventi.Connessioni(mEvento.Codice + 1).Nome

                ' Partizione is read as bit flags 0 to 3, and each set bit appends its own label
                ' in bit order. For example, Partizione 5 (binary 0101) appends str8071 then
                ' str8073, while 0 appends nothing. Bits above 3 are ignored.
                For i = 0 To 3
                    If (mEvento.Partizione And 2 ^ i) = 2 ^ i Then
                        Select Case i
                            Case 0
                                Dettaglio = Dettaglio & " - " & GetLocaleString(IDLingua, "str" & 8071)
                            Case 1
                                Dettaglio = Dettaglio & " - " & GetLocaleString(IDLingua, "str" & 8072)
                            Case 2
                                Dettaglio = Dettaglio & " - " & GetLocaleString(IDLingua, "str" & 8073)
                            Case 3
                                Dettaglio = Dettaglio & " - " & GetLocaleString(IDLingua, "str" & 8074)
                        End Select
                    End If
                Next i

            ' Codice 0 to 2 pick the first label. Another value leaves Dettaglio empty, but the
            ' partition text below still adds its own leading " - ".
            Case 36, 37
                Select Case mEvento.Codice
                    Case 0
                        Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 8075)
                    Case 1
                        Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 8076)
                    Case 2
                        Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 8077)
                End Select
                ' Partizione 0 pairs str1528 with str1053 and any nonzero value pairs str8078 with
                ' str1053.
                If mEvento.Partizione = 0 Then
                    Dettaglio = Dettaglio & " - " & GetLocaleString(IDLingua, "str" & 1528) & " " & GetLocaleString(IDLingua, "str" & 1053)
                Else
                    Dettaglio = Dettaglio & " - " & GetLocaleString(IDLingua, "str" & 8078) _
                                               & " " & GetLocaleString(IDLingua, "str" & 1053)
                End If

            Case 38
                ' Codice 0 selects str5033 and any other Codice selects str8079. This case assigns
                ' rather than appends, so it starts with " - ".
                If mEvento.Codice = 0 Then
                    Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 5033) _
                                               & " " & GetLocaleString(IDLingua, "str" & 8000) & " "
                Else
                    Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 8079) _
                                               & " " & GetLocaleString(IDLingua, "str" & 8000) & " "
                End If

                Select Case mEvento.Varie
                    Case 0
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 1072)
                    Case 1
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 1053) & " " & GetLocaleString(IDLingua, "str" & 8061)
                    Case 2
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8061)
                    Case 3
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 5027)
                    Case 4
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8062)
                    Case 5
                        Dettaglio = Dettaglio & "Web"
                    Case 6
                        Dettaglio = Dettaglio & "DTMF"
                    Case 7
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8063)
                End Select
            Case 45
                ' User lookup with the shifted mapping, followed by a value derived from
                ' Partizione.
                If mEvento.Codice >= Costanti.NMAX_UTENTI_PROTOCOLLO Then
                    Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1289) & " n. " _
                                              & Format(mEvento.Codice + Costanti.NMAX_UTENTI - Costanti.NMAX_UTENTI_PROTOCOLLO + 1, "00")
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Utenti(mEvento.Codice + Costanti.NMAX_UTENTI - Costanti.NMAX_UTENTI_PROTOCOLLO + 1).Nome
                Else
                    Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 1289) & " n. " _
                                             & Format(mEvento.Codice + 1, "00")
                    Dettaglio = Dettaglio & " - " & CentraleXEventi.Utenti(mEvento.Codice + 1).Nome
                End If
                ' Partizione is multiplied by 15 before formatting. For example, Partizione 3
                ' shows "45". Format "00" only pads, so 10 shows "150".
                Dettaglio = Dettaglio & " - " & GetLocaleString(IDLingua, "str" & 1092) & " = " & Format(mEvento.Partizione * 15, "00")

            Case 46
                ' Fixed str5046 label with no numeric part, followed by the Varie label.
                Dettaglio = " - " & GetLocaleString(IDLingua, "str" & 5046) _
                                           & " " & GetLocaleString(IDLingua, "str" & 8000) & " "
                Select Case mEvento.Varie
                    Case 0
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 1072)
                    Case 1
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 1053) & " " & GetLocaleString(IDLingua, "str" & 8061)
                    Case 2
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8061)
                    Case 3
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 5027)
                    Case 4
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8062)
                    Case 5
                        Dettaglio = Dettaglio & "Web"
                    Case 6
                        Dettaglio = Dettaglio & "DTMF"
                    Case 7
                        Dettaglio = Dettaglio & GetLocaleString(IDLingua, "str" & 8063)
                End Select
        End Select
        ' Joins the base text from the event key with whatever detail the matching case built. The
        ' result is empty only when both parts are empty.
        StringaEvento = StringaEvento & Dettaglio
        Return StringaEvento

    End Function

End Class
