' Builds the display text for the event held in mEventoNP by joining a base label looked up from
' the event code with a detail suffix. The suffix is chosen by nested Select Case blocks on
' Codice, SubCodice and the Tipo array. Many branches name the user, output, keypad, reader, I/O
' module or external module involved, looked up by key in the CentraleXEventi collections. The
' function writes no shared state; it only reads mEventoNP, IDLingua and CentraleXEventi, so all
' three must be set before it is called.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmEventi
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Returns the base label for mEventoNP.Codice followed by a suffix built in Stringa. mEventoNP
    ''' and CentraleXEventi are used with no null check, so both must be assigned before the call.
    ''' </summary>
    Function StringaEventoNP() As String


        Dim Utente As CUtente
        Dim Stringa As String = ""
        Dim Connessione As CConnessione = Nothing
        Dim Canale As CCanale = Nothing

        ' LIDX holds the same value as IDLingua but is used only for the base label; every suffix
        ' lookup reads IDLingua directly.
        Dim LIDX As Short = IDLingua
        ' The base resource key is "str" plus 7000 plus the code, e.g. Codice 52 gives "str7052".
        ' The suffix in Stringa is appended to it at the end of the function.
        Dim LStr As String = GetLocaleString(LIDX, "str" & CStr(7000 + mEventoNP.Codice))


        ' Every branch writes only to Stringa. Code 0 leaves it empty, so the result is the base
        ' label alone, and codes with no branch fall to Case Else.
        Select Case mEventoNP.Codice
            Case 0
                '' Nessuno
            Case 1, 2, 3, 4, 5, 6, 7, 8, 27, 28, 29, 30

                ' These codes get one fixed suffix whatever SubCodice and Tipo hold.
                Stringa = " - " & GetLocaleString(IDLingua, "str1079")

            Case 52 To 63
                ' Tipo(1) is tested as a Boolean, so any nonzero value selects str1974 and zero
                ' selects str5274. The "who" text below is appended after this state text.
                If mEventoNP.Tipo(1) Then
                    Stringa = " - " & GetLocaleString(IDLingua, "str1974")
                Else
                    Stringa = " - " & GetLocaleString(IDLingua, "str5274")

                End If

                ' SubCodice says who caused the event. 0 to NMAX_UTENTI-1 are user slots, with a
                ' 1-based key (SubCodice 0 gives "XU01", 9 gives "XU10"). NMAX_UTENTI_PROTOCOLLO
                ' maps to "XM1" and the next value to "XTI"; the two after those add fixed texts.
                ' Any other value adds nothing, and where ranges overlap the first matching Case
                ' wins.
                Select Case mEventoNP.SubCodice
                    Case 0 To NMAX_UTENTI - 1
                        ' When the lookup yields Nothing, no name is appended and the suffix keeps
                        ' only the state text.
                        Utente = CentraleXEventi.Utenti("XU" & Format(mEventoNP.SubCodice + 1, "00"))

                        If Not Utente Is Nothing Then
                            Stringa = Stringa & " - " & Utente.Nome
                        End If

                    Case NMAX_UTENTI_PROTOCOLLO
                        ' Format(1, "0") is "1", so this key is always "XM1".
                        Utente = CentraleXEventi.Utenti("XM" & Format(1, "0"))

                        If Not Utente Is Nothing Then
                            Stringa = Stringa & " - " & Utente.Nome
                        End If

                    Case NMAX_UTENTI_PROTOCOLLO + 1
                        Utente = CentraleXEventi.Utenti("XTI")

                        If Not Utente Is Nothing Then
                            Stringa = Stringa & " - " & Utente.Nome
                        End If

                    ' Unlike the lookups above, these two cases need no collection entry and
                    ' always append their text.
                    Case NMAX_UTENTI_PROTOCOLLO + 2
                        '' Errato
                        Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str1342")

                    Case NMAX_UTENTI_PROTOCOLLO + 3
                        '' Errato
                        Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str9246")

                End Select
            ' For SubCodice 0 the text joins str1588 with a second string picked by Tipo(0); a
            ' Tipo(0) other than 0 or 1 leaves Stringa empty. SubCodice 1 to 5 use the device-kind
            ' labels that the 136-138 branch pairs with keypads, readers, input lines, output
            ' lines and external modules.
            Case 71
                Select Case mEventoNP.SubCodice

                    Case 0

                        Select Case mEventoNP.Tipo(0)
                            Case 0
                                Stringa = " - " & GetLocaleString(IDLingua, "str1588") & " - " & GetLocaleString(IDLingua, "str8080")

                            Case 1
                                Stringa = " - " & GetLocaleString(IDLingua, "str1588") & " - " & GetLocaleString(IDLingua, "str8081")

                        End Select
                    Case 1
                        Stringa = " - " & GetLocaleString(IDLingua, "str1072")

                    Case 2
                        Stringa = " - " & GetLocaleString(IDLingua, "str1073")

                    Case 3
                        Stringa = " - " & GetLocaleString(IDLingua, "str1058")

                    Case 4
                        Stringa = " - " & GetLocaleString(IDLingua, "str1065")

                    Case 5
                        Stringa = " - " & GetLocaleString(IDLingua, "str1768")

                End Select


            ' Same layout as code 71, but Tipo(0) has four values, two of which add the literal
            ' words "EEPROM" and "CRC" instead of a resource string.
            Case 72, 73

                Select Case mEventoNP.SubCodice

                    Case 0
                        Select Case mEventoNP.Tipo(0)
                            Case 0
                                Stringa = " - " & GetLocaleString(IDLingua, "str1588") & " - " & GetLocaleString(IDLingua, "str8082")

                            Case 1
                                Stringa = " - " & GetLocaleString(IDLingua, "str1588") & " - EEPROM"

                            Case 2
                                Stringa = " - " & GetLocaleString(IDLingua, "str1588") & " - " & GetLocaleString(IDLingua, "str8081")

                            Case 3
                                Stringa = " - " & GetLocaleString(IDLingua, "str1588") & " - CRC " & GetLocaleString(IDLingua, "str1881")


                        End Select

                    Case 1
                        Stringa = " - " & GetLocaleString(IDLingua, "str1072")

                    Case 2
                        Stringa = " - " & GetLocaleString(IDLingua, "str1073")

                    Case 3
                        Stringa = " - " & GetLocaleString(IDLingua, "str1058")

                    Case 4
                        Stringa = " - " & GetLocaleString(IDLingua, "str1065")



                    Case 5
                        Stringa = " - " & GetLocaleString(IDLingua, "str1768")


                End Select


            ' These codes show only the device-kind label from SubCodice, with no Tipo detail;
            ' SubCodice 0 shows str1588 alone.
            Case 64 To 70, 74 To 81

                Select Case mEventoNP.SubCodice
                    Case 0
                        Stringa = " - " & GetLocaleString(IDLingua, "str1588")

                    Case 1
                        Stringa = " - " & GetLocaleString(IDLingua, "str1072")

                    Case 2
                        Stringa = " - " & GetLocaleString(IDLingua, "str1073")

                    Case 3
                        Stringa = " - " & GetLocaleString(IDLingua, "str1058")

                    Case 4
                        Stringa = " - " & GetLocaleString(IDLingua, "str1065")

                    Case 5
                        Stringa = " - " & GetLocaleString(IDLingua, "str1768")

                End Select

            ' Only the two non-user SubCodice values produce text here, and it starts with a
            ' single space rather than " - ". User slots leave the suffix empty.
            Case 87 To 92
                Select Case mEventoNP.SubCodice
                    Case NMAX_UTENTI_PROTOCOLLO
                        Stringa = " " & GetLocaleString(IDLingua, "str8000") & " " & GetLocaleString(IDLingua, "str1307")

                    Case NMAX_UTENTI_PROTOCOLLO + 1
                        Stringa = " " & GetLocaleString(IDLingua, "str8000") & " " & GetLocaleString(IDLingua, "str1305")

                End Select

            ' SubCodice 3 ends with a literal " 0" after the str1072 text.
            Case 114
                Select Case mEventoNP.SubCodice

                    Case 0
                        Stringa = " - " & GetLocaleString(IDLingua, "str8000") & " " & GetLocaleString(IDLingua, "str8083")

                    Case 1
                        Stringa = " - " & GetLocaleString(IDLingua, "str8000") & " " & GetLocaleString(IDLingua, "str8084")

                    Case 2
                        Stringa = " - " & GetLocaleString(IDLingua, "str1528") & " " & GetLocaleString(IDLingua, "str1309") & " " & GetLocaleString(IDLingua, "str1307")


                    Case 3
                        Stringa = " - " & GetLocaleString(IDLingua, "str8087") & " " & GetLocaleString(IDLingua, "str1072") & " 0"

                End Select

            ' Any SubCodice other than 0 or 1 leaves the suffix empty.
            Case 115
                Select Case mEventoNP.SubCodice

                    Case 0
                        Stringa = " - " & GetLocaleString(IDLingua, "str8085")

                    Case 1
                        Stringa = " - " & GetLocaleString(IDLingua, "str8086")

                End Select

            ' The suffix has two parts. The "who" part replaces Stringa (it is assigned, not
            ' appended), and a Tipo(0) detail is then appended. For example, SubCodice 0 with
            ' Tipo(0) 2 gives " - " plus the XU01 name plus " - " plus the str5615 text.
            Case 120 To 122, 147
                Select Case mEventoNP.SubCodice
                    Case 0 To NMAX_UTENTI - 1
                        Utente = CentraleXEventi.Utenti("XU" & Format(mEventoNP.SubCodice + 1, "00"))

                        If Not Utente Is Nothing Then
                            Stringa = " - " & Utente.Nome
                        End If
                    Case NMAX_UTENTI_PROTOCOLLO
                        ' Only this XM1 lookup is wrapped in Try. If Utenti throws, Utente becomes
                        ' Nothing and no name is added.
                        Try
                            Utente = CentraleXEventi.Utenti("XM" & Format(1, "0"))
                        Catch ex As Exception
                            Utente = Nothing
                        End Try
                        

                        If Not Utente Is Nothing Then
                            Stringa = " - " & Utente.Nome
                        End If

                    Case NMAX_UTENTI_PROTOCOLLO + 1
                        Utente = CentraleXEventi.Utenti("XTI")

                        If Not Utente Is Nothing Then
                            Stringa = " - " & Utente.Nome
                        End If
                End Select

                ' An exception while reading Tipo(0) is swallowed, so Stringa keeps the "who" part
                ' already built.
                Try


                    ' Tipo(0) 0 adds nothing, and values outside 0 to 6 also add nothing.
                    Select Case mEventoNP.Tipo(0)
                        Case 0
                            '' Nessun dato da visualizzare
                        Case 1
                            Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str5614")
                        Case 2
                            Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str5615")
                        Case 3
                            Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str5616")
                        Case 4
                            Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str5617")
                        Case 5
                            Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str5618")
                        Case 6
                            Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str5619")

                    End Select
                Catch ex As Exception

                End Try


            ' Tipo(0) is a zero-based output index turned into a 1-based key: Tipo(0) 4 looks up
            ' "U05". The text shows the output's own Numero and Nome, and the "who" part is
            ' appended after it.
            Case 125, 126
                Dim Uscita As CUscita

                Uscita = CentraleXEventi.Uscite("U" & Format(mEventoNP.Tipo(0) + 1, "00"))
                If Not Uscita Is Nothing Then Stringa = " - U" & Format(Uscita.Numero, "00") & " - " & Uscita.Nome
                Uscita = Nothing


                ' Same SubCodice mapping as codes 52-63, appended after the output text, so a
                ' missing output leaves only the "who" part.
                Select Case mEventoNP.SubCodice
                    Case 0 To NMAX_UTENTI - 1
                        Utente = CentraleXEventi.Utenti("XU" & Format(mEventoNP.SubCodice + 1, "00"))

                        If Not Utente Is Nothing Then
                            Stringa = Stringa & " - " & Utente.Nome
                        End If

                    Case NMAX_UTENTI_PROTOCOLLO
                        Utente = CentraleXEventi.Utenti("XM" & Format(1, "0"))

                        If Not Utente Is Nothing Then
                            Stringa = Stringa & " - " & Utente.Nome
                        End If

                    Case NMAX_UTENTI_PROTOCOLLO + 1
                        Utente = CentraleXEventi.Utenti("XTI")

                        If Not Utente Is Nothing Then
                            Stringa = Stringa & " - " & Utente.Nome
                        End If


                    Case NMAX_UTENTI_PROTOCOLLO + 2
                        '' Errato
                        Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str1342")

                    Case NMAX_UTENTI_PROTOCOLLO + 3
                        '' Errato
                        Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str9246")

                End Select


            ' SubCodice 2 and 3 repeat the channel names of 0 and 1 and add the str8088 text.
            Case 127
                Select Case mEventoNP.SubCodice
                    Case 0 'GSM
                        Stringa = " - " & GetLocaleString(IDLingua, "str8065")

                    Case 1 'TCP/IP
                        Stringa = " - " & GetLocaleString(IDLingua, "str8064")

                    Case 2
                        Stringa = " - " & GetLocaleString(IDLingua, "str8065") & " " & GetLocaleString(IDLingua, "str8088")

                    Case 3
                        Stringa = " - " & GetLocaleString(IDLingua, "str8064") & " " & GetLocaleString(IDLingua, "str8088")

                End Select

            ' Only the user name is shown, and it replaces Stringa; no state or device text comes
            ' with it.
            Case 128 To 131 ' Connessioni:
                Dim NomeUtente As String

                Select Case mEventoNP.SubCodice
                    Case 0 To NMAX_UTENTI - 1
                        Utente = CentraleXEventi.Utenti("XU" & Format(mEventoNP.SubCodice + 1, "00"))

                        If Not Utente Is Nothing Then
                            Stringa = " - " & Utente.Nome
                        End If

                    Case NMAX_UTENTI_PROTOCOLLO
                        Utente = CentraleXEventi.Utenti("XM" & Format(1, "0"))

                        If Not Utente Is Nothing Then
                            Stringa = " - " & Utente.Nome
                        End If

                    Case NMAX_UTENTI_PROTOCOLLO + 1
                        Utente = CentraleXEventi.Utenti("XTI")

                        If Not Utente Is Nothing Then
                            Stringa = " - " & Utente.Nome
                        End If

                End Select

            ' SubCodice chooses the device kind and Tipo(0) is the device number, used directly in
            ' the key with no +1. For example, SubCodice 1 with Tipo(0) 3 looks up "T03". The kind
            ' label is always set, and ": " plus the letter, Numero and Nome follow only when the
            ' device is found.
            Case 136 To 138 ' Dispositivi
                Dim Tastiera As CTastiera
                Dim Inseritore As CInseritore
                Dim ModuloIO As CModuloInOut
                Dim mpe As CModuloEsterno

                Select Case mEventoNP.SubCodice
                    Case 1 ' Tastiera
                        Stringa = " - " & GetLocaleString(IDLingua, "str1072")

                        Tastiera = CentraleXEventi.Tastiere("T" & Format(mEventoNP.Tipo(0), "00"))

                        If Not Tastiera Is Nothing Then _
                            Stringa = Stringa & " : T" & Tastiera.Numero & " - " & Tastiera.Nome

                        Tastiera = Nothing

                    Case 2 ' Inseritore
                        Stringa = " - " & GetLocaleString(IDLingua, "str1073")

                        Inseritore = CentraleXEventi.Inseritori("C" & Format(mEventoNP.Tipo(0), "00"))

                        If Not Inseritore Is Nothing Then _
                            Stringa = Stringa & " : C" & Inseritore.Numero & " - " & Inseritore.Nome

                        Inseritore = Nothing

                    Case 3 ' Linea (Ingresso)
                        Stringa = " - " & GetLocaleString(IDLingua, "str1058")

                        ModuloIO = CentraleXEventi.ModuliInput("I" & Format(mEventoNP.Tipo(0), "00"))

                        If Not ModuloIO Is Nothing Then _
                            Stringa = Stringa & " : I" & ModuloIO.Numero & " - " & ModuloIO.Nome

                        ModuloIO = Nothing

                    Case 4 ' Linea (Uscita)
                        Stringa = " - " & GetLocaleString(IDLingua, "str1065")

                        ModuloIO = CentraleXEventi.ModuliOutput("O" & Format(mEventoNP.Tipo(0), "00"))

                        If Not ModuloIO Is Nothing Then _
                            Stringa = Stringa & " : O" & ModuloIO.Numero & " - " & ModuloIO.Nome

                        ModuloIO = Nothing



                    Case 5
                        Stringa = " - " & GetLocaleString(IDLingua, "str1768")

                        ' External modules are fetched by number through GetMPE rather than by a
                        ' string key, and are shown with the letter "W".
                        mpe = CentraleXEventi.GetMPE(mEventoNP.Tipo(0))

                        If Not mpe Is Nothing Then _
                            Stringa = Stringa & " : " & "W" & mpe.Numero & " - " & mpe.Nome
                        mpe = Nothing
                End Select

            ' SubCodice identifies the external module. The module formats the rest itself from
            ' the whole event via StringaEvento, with its name in front and no " - " separator. A
            ' missing module gives the same str8097 text as an unknown code.
            Case 144 'R4S
                Dim mpe As CModuloEsterno

                mpe = CentraleXEventi.GetMPE(mEventoNP.SubCodice)

                If Not mpe Is Nothing Then
                    Stringa = mpe.Nome & ": " & mpe.StringaEvento(mEventoNP)
                Else
                    Stringa = GetLocaleString(IDLingua, "str8097")
                End If
            ' Tipo(0) picks the action text, which becomes the start of the suffix with no leading
            ' separator. A Tipo(0) above 5 leaves it empty before the "who" part is appended.
            Case 145 'ModBus
                Select Case mEventoNP.Tipo(0)

                    Case 0 'Chiamata Stato Uscita Inseritore
                        Stringa = GetLocaleString(IDLingua, "str8092")
                    Case 1 'Chiamata Stato Uscita Ingresso
                        Stringa = GetLocaleString(IDLingua, "str8093")
                    Case 2 'Chiamata Stato Uscita Espansione
                        Stringa = GetLocaleString(IDLingua, "str8094")
                    Case 3 'Comando Classico
                        Stringa = GetLocaleString(IDLingua, "str8095")
                    Case 4 'Nack
                        Stringa = GetLocaleString(IDLingua, "str8096")
                    Case 5 'Emulazione Ingresso
                        Stringa = GetLocaleString(IDLingua, "str1477")

                End Select
                ' Unlike codes 52-63 and 125-126, there is no case for NMAX_UTENTI_PROTOCOLLO + 2,
                ' so that value adds no text here.
                Select Case mEventoNP.SubCodice
                    Case 0 To NMAX_UTENTI - 1
                        Utente = CentraleXEventi.Utenti("XU" & Format(mEventoNP.SubCodice + 1, "00"))

                        If Not Utente Is Nothing Then
                            Stringa = Stringa & " - " & Utente.Nome
                        End If

                    Case NMAX_UTENTI_PROTOCOLLO

                        Utente = CentraleXEventi.Utenti("XM" & Format(1, "0"))

                        If Not Utente Is Nothing Then
                            Stringa = Stringa & " - " & Utente.Nome
                        End If

                    Case NMAX_UTENTI_PROTOCOLLO + 1
                        Utente = CentraleXEventi.Utenti("XTI")

                        If Not Utente Is Nothing Then
                            Stringa = Stringa & " - " & Utente.Nome
                        End If

                    Case NMAX_UTENTI_PROTOCOLLO + 3
                        '' Errato
                        Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str9246")

                End Select

            ' SubCodice 0 adds nothing. Values 1 to 6 reuse the str5614-str5619 texts that codes
            ' 120-122 and 147 choose by Tipo(0), here preceded by a single space.
            Case 148 ' Nuova Ethernet
                Select Case mEventoNP.SubCodice
                    Case 0
                    Case 1
                        Stringa = " " & GetLocaleString(IDLingua, "str5614")
                    Case 2
                        Stringa = " " & GetLocaleString(IDLingua, "str5615")
                    Case 3
                        Stringa = " " & GetLocaleString(IDLingua, "str5616")
                    Case 4
                        Stringa = " " & GetLocaleString(IDLingua, "str5617")
                    Case 5
                        Stringa = " " & GetLocaleString(IDLingua, "str5618")
                    Case 6
                        Stringa = " " & GetLocaleString(IDLingua, "str5619")


                End Select


            ' These codes show the base label only.
            Case 116 To 119, 150
                ' Non hanno descrizione
                Stringa = ""

            Case 154 To 155
                Select Case mEventoNP.SubCodice
                    Case 0 To NMAX_UTENTI - 1
                        ' ToString("00") pads the same way as Format(..., "00") in the other
                        ' branches, so SubCodice 0 still gives "XU01".
                        Utente = CentraleXEventi.Utenti("XU" & (mEventoNP.SubCodice + 1).ToString("00"))

                        If Not Utente Is Nothing Then
                            Stringa = Stringa & " - " & Utente.Nome
                        End If

                    Case NMAX_UTENTI_PROTOCOLLO
                        Utente = CentraleXEventi.Utenti("XM1")

                        If Not Utente Is Nothing Then
                            Stringa = Stringa & " - " & Utente.Nome
                        End If

                    Case NMAX_UTENTI_PROTOCOLLO + 1
                        Utente = CentraleXEventi.Utenti("XTI")
                        If Not Utente Is Nothing Then
                            Stringa = Stringa & " - " & Utente.Nome
                        End If
                End Select

                ' This check on Tipo(0) is separate from the "who" lookup and can add str9247 even
                ' when no user was found. The text is appended with no separator.
                If mEventoNP.Tipo(0) = NMAX_UTENTI_PROTOCOLLO Then
                    Stringa = Stringa & GetLocaleString(IDLingua, "str9247")
                End If

            ' Stringa is still empty when this branch appends, so a found name makes the suffix
            ' start with " - ".
            Case 160
                Select Case mEventoNP.SubCodice
                    Case 0 To NMAX_UTENTI - 1
                        Utente = CentraleXEventi.Utenti("XU" & (mEventoNP.SubCodice + 1).ToString("00"))

                        If Not Utente Is Nothing Then
                            Stringa = Stringa & " - " & Utente.Nome
                        End If

                    Case NMAX_UTENTI_PROTOCOLLO
                        Utente = CentraleXEventi.Utenti("XM1")

                        If Not Utente Is Nothing Then
                            Stringa = Stringa & " - " & Utente.Nome
                        End If

                    Case NMAX_UTENTI_PROTOCOLLO + 1
                        Utente = CentraleXEventi.Utenti("XTI")
                        If Not Utente Is Nothing Then
                            Stringa = Stringa & " - " & Utente.Nome
                        End If
                End Select


            ' Codes with no branch show the base label followed directly by the str8097 text, with
            ' no separator.
            Case Else
                Stringa = GetLocaleString(IDLingua, "str8097")

        End Select
        ' For example, Codice 148 with SubCodice 2 returns the str7148 text, then a space, then
        ' the str5615 text.
        LStr &= Stringa
        StringaEventoNP = LStr
    End Function

End Class
