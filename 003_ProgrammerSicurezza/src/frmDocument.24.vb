' Fills the user-partition list boxes from the current panel and turns their buttons on or off,
' then copies area text-box edits into LclArea with range checks. InitUtentePartizioni reads
' CentraleCorrente, LclUtente and fmainform.FamigliaCentrale and writes only to the list boxes,
' the buttons and, for DEFENDER, LclUtente.OrdinePartizioni. The TextChanged handler finds the
' edited field by its control-array index. It checks numeric fields against the matching
' UpDownArea control's Minimum and Maximum and writes accepted values back into the text box. The
' Leave handler runs a final rounding pass on the overtime field, and its write-back raises
' TextChanged again.
#Region "Imports"
Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
#End Region

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' List 0 holds the partitions the user can pick from, list 1 the associated ones and list 2
    ''' the disableable ones. User slots hold zero-based partition numbers, and 255 marks an empty
    ''' slot. A lookup adds 1 and pads to two digits, so a stored 4 looks up key "P05". Entries are
    ''' shown as "P05 : name".
    ''' </summary>
    Public Sub InitUtentePartizioni()

        Dim Partizione As CPartizione
        Dim newPartizione As CPartizione
        Dim nPartizione As Byte
        Dim cp As Byte

        ' With no current panel, nothing is cleared or changed, so the lists keep whatever they
        ' showed before.
        If CentraleCorrente Is Nothing = True Then Exit Sub

        ' Only the CE64 and DEFENDER families are handled; for any other family the lists and buttons
        ' are left untouched.
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64

                ' Lista partizioni disponibili
                lstUtentePartizioni(0).Items.Clear()
                ' The CE64 available list is every assigned partition in the user's area, in
                ' collection order. It is built without reference to any user slots.
                For Each Partizione In CentraleCorrente.Partizioni
                    If Partizione.Assegnata = True Then
                        If LclUtente.Area = Partizione.Area Then
                            lstUtentePartizioni(0).Items.Add("P" & VB6.Format(Partizione.Numero, "00") & " : " & Partizione.Nome)
                        End If 'If LclUtente.Area = Partizione.Area Then
                    End If 'If Partizione.Assegnata = True Then
                Next 'For Each Partizione In CentraleCorrente.Partizioni
                ' Clears the loop variable so the slot loops below start with no stale partition
                ' reference.
                Partizione = Nothing

                ' Lista partizioni associate
                lstUtentePartizioni(1).Items.Clear()
                ' For these families the associated list is used only when MaskAttivazioni is
                ' exactly 2; DEFENDER tests bit value 2 instead.
                If LclUtente.MaskAttivazioni = 2 Then
                    ' CE64 scans a fixed 8 slots through LclUtente's default indexer, not
                    ' Costanti.NMAX_PARTIZIONI.
                    For nPartizione = 1 To 8 ' Costanti.NMAX_PARTIZIONI
                        If LclUtente(nPartizione) <> 255 Then
                            ' For example, a slot value of 0 gives key "P01". A lookup that
                            ' returns Nothing adds no entry.
                            Partizione = CentraleCorrente.Partizioni("P" & VB6.Format(LclUtente(nPartizione) + 1, "00"))
                            If Partizione Is Nothing = False Then
                                lstUtentePartizioni(1).Items.Add("P" & VB6.Format(Partizione.Numero, "00") & " : " & Partizione.Nome)
                            End If
                            Partizione = Nothing
                        End If 'If LclUtente(nPartizione) <> 255 Then
                    Next 'For nPartizione = 1 To 8 ' Costanti.NMAX_PARTIZIONI
                    ' The add button needs at least one available partition and fewer than 8
                    ' associated entries. Both sides are always evaluated because the code uses
                    ' And, not AndAlso.
                    cmdUtentePartizioni(0).Enabled = ((lstUtentePartizioni(0).Items.Count > 0) And (lstUtentePartizioni(1).Items.Count < 8))
                    ' The remove button and the list itself are enabled only when the list has
                    ' entries.
                    cmdUtentePartizioni(1).Enabled = (lstUtentePartizioni(1).Items.Count > 0)
                    lstUtentePartizioni(1).Enabled = (lstUtentePartizioni(1).Items.Count > 0)
                Else
                    ' When MaskAttivazioni is not exactly 2, the associated list stays empty and
                    ' all its controls are disabled.
                    cmdUtentePartizioni(0).Enabled = False
                    cmdUtentePartizioni(1).Enabled = False
                    lstUtentePartizioni(1).Enabled = False
                End If

                ' Lista partizioni disattivabili
                lstUtentePartizioni(2).Items.Clear()
                ' Same rule as the associated list, but driven by MaskDisattivazioni and
                ' PartizioniDisinseribili.
                If LclUtente.MaskDisattivazioni = 2 Then
                    For nPartizione = 1 To 8 ' Costanti.NMAX_PARTIZIONI
                        If LclUtente.PartizioniDisinseribili(nPartizione) <> 255 Then
                            Partizione = CentraleCorrente.Partizioni("P" & VB6.Format(LclUtente.PartizioniDisinseribili(nPartizione) + 1, "00"))
                            If Partizione Is Nothing = False Then
                                lstUtentePartizioni(2).Items.Add("P" & VB6.Format(Partizione.Numero, "00") & " : " & Partizione.Nome)
                            End If
                            Partizione = Nothing
                        End If 'If LclUtente.PartizioniDisinseribili(nPartizione) <> 255 Then
                    Next 'For nPartizione = 1 To 8 ' Costanti.NMAX_PARTIZIONI
                    ' The add button for the disableable list depends on the available list 0, not
                    ' on list 1.
                    cmdUtentePartizioni(2).Enabled = ((lstUtentePartizioni(0).Items.Count > 0) And (lstUtentePartizioni(2).Items.Count < 8))
                    cmdUtentePartizioni(3).Enabled = (lstUtentePartizioni(2).Items.Count > 0)
                    lstUtentePartizioni(2).Enabled = (lstUtentePartizioni(2).Items.Count > 0)
                    ' The up/down control follows the same enabled state as list 2.
                    _UpDownUtentePartizioni_1.Enabled = (lstUtentePartizioni(2).Items.Count > 0)
                Else
                    cmdUtentePartizioni(2).Enabled = False
                    cmdUtentePartizioni(3).Enabled = False
                    lstUtentePartizioni(2).Enabled = False
                    _UpDownUtentePartizioni_1.Enabled = False
                End If

            ' For DEFENDER the available list follows LclUtente.OrdinePartizioni, and this pass also
            ' writes into that array.
            Case PanelFamily.DEFENDER
                ' Lista partizioni disponibili 
                lstUtentePartizioni(0).Items.Clear()
                ' Each OrdinePartizioni slot is either resolved to a partition or, if empty,
                ' filled by scanning the panel.
                For nPartizione = 1 To Costanti.NMAX_PARTIZIONI
                    ' A filled slot may point to a key the collection cannot resolve. The Try
                    ' turns a failing lookup into Nothing, so that slot is just skipped.
                    If LclUtente.OrdinePartizioni(nPartizione) <> 255 Then
                        ' Considerare la situazione precedente all'ordinamento delle partizioni 
                        Try
                            Partizione = CentraleCorrente.Partizioni("P" & VB6.Format(LclUtente.OrdinePartizioni(nPartizione) + 1, "00"))
                        Catch exp As Exception
                            Partizione = Nothing
                        End Try
                        ' A resolved partition is listed only if it is assigned and in the user's
                        ' area. The slot value is kept either way.
                        If (Partizione Is Nothing = False) Then
                            If Partizione.Assegnata = True Then
                                If LclUtente.Area = Partizione.Area Then
                                    lstUtentePartizioni(0).Items.Add("P" & VB6.Format(Partizione.Numero, "00") & " : " & Partizione.Nome)
                                End If
                            End If 'If Partizione.Assegnata = True Then
                        End If 'If (Partizione Is Nothing = False) Then
                        Partizione = Nothing
                    Else ' If LclUtente.OrdinePartizioni(nPartizione) <> 255 Then
                        ' For an empty slot, every assigned partition in the user's area is
                        ' considered, and those not already held by earlier slots are appended.
                        ' nPartizione is advanced inside this scan, so the outer For continues
                        ' from the advanced value. For example, with all slots empty and P01, P02
                        ' assigned in the area, slots 1 and 2 receive 0 and 1 and both are listed.
                        For Each Partizione In CentraleCorrente.Partizioni
                            If Partizione.Assegnata = True Then
                                If (LclUtente.Area = Partizione.Area) Then
                                    If nPartizione = 1 Then
                                        ' Prima partizione 
                                        lstUtentePartizioni(0).Items.Add("P" & VB6.Format(Partizione.Numero, "00") & " : " & Partizione.Nome)
                                        ' Stores the zero-based number (Numero - 1), which matches
                                        ' the +1 used on every lookup.
                                        LclUtente.OrdinePartizioni(nPartizione) = Partizione.Numero - 1
                                        nPartizione = nPartizione + 1
                                    Else ' If nPartizione = 1 Then 
                                        ' Compares the candidate with each earlier slot. A match
                                        ' leaves the inner loop without adding anything, which
                                        ' prevents duplicates.
                                        For cp = 1 To nPartizione - 1
                                            'Prevenire duplicazioni 
                                            Try
                                                ' An earlier slot may still be 255 or may name a
                                                ' missing key. The lookup then yields Nothing, which
                                                ' never counts as a match.
                                                newPartizione = CentraleCorrente.Partizioni("P" & VB6.Format(LclUtente.OrdinePartizioni(cp) + 1, "00"))
                                            Catch exp As Exception
                                                newPartizione = Nothing
                                            End Try
                                            If newPartizione IsNot Nothing AndAlso Partizione.Numero = newPartizione.Numero Then
                                                newPartizione = Nothing
                                                Exit For
                                            End If
                                            ' Aggiungere sempre all'ultima posizione disponibile 
                                            If cp = nPartizione - 1 Then
                                                lstUtentePartizioni(0).Items.Add("P" & VB6.Format(Partizione.Numero, "00") & " : " & Partizione.Nome)
                                                LclUtente.OrdinePartizioni(nPartizione) = Partizione.Numero - 1
                                                nPartizione = nPartizione + 1
                                                ' The candidate reference is cleared once it has
                                                ' been appended.
                                                newPartizione = Nothing
                                            End If
                                        Next
                                    End If 'If nPartizione = 1 Then 
                                End If
                            End If 'If Partizione.Assegnata = True Then
                        Next 'For Each Partizione In CentraleCorrente.Partizioni
                        ' Clears the For Each variable so the next slot starts with no stale
                        ' reference.
                        Partizione = Nothing
                    End If 'If LclUtente.OrdinePartizioni(nPartizione) <> 255 Then
                Next 'For nPartizione = 1 To NMAX_PARTIZIONI

                ' Lista partizioni associate 
                lstUtentePartizioni(1).Items.Clear()
                ' DEFENDER tests the bit with value 2, so masks such as 3 or 6 also enable the
                ' list.
                If (LclUtente.MaskAttivazioni And 2) = 2 Then
                    For nPartizione = 1 To Costanti.NMAX_PARTIZIONI
                        ' DEFENDER uses Costanti.NMAX_PARTIZIONI slots here, while CE64 uses 8.
                        If LclUtente(nPartizione) <> 255 Then
                            Partizione = CentraleCorrente.Partizioni("P" & VB6.Format(LclUtente(nPartizione) + 1, "00"))
                            If Partizione Is Nothing = False Then
                                lstUtentePartizioni(1).Items.Add("P" & VB6.Format(Partizione.Numero, "00") & " : " & Partizione.Nome)
                            End If
                            Partizione = Nothing
                        End If ' If LclUtente(nPartizione) <> 255 Then
                    Next 'For nPartizione = 1 To NMAX_PARTIZIONI
                    ' The add button is capped by Costanti.NMAX_PARTIZIONI instead of 8.
                    cmdUtentePartizioni(0).Enabled = ((lstUtentePartizioni(0).Items.Count > 0) And (lstUtentePartizioni(1).Items.Count < Costanti.NMAX_PARTIZIONI))
                    cmdUtentePartizioni(1).Enabled = (lstUtentePartizioni(1).Items.Count > 0)
                    lstUtentePartizioni(1).Enabled = (lstUtentePartizioni(1).Items.Count > 0)
                Else
                    cmdUtentePartizioni(0).Enabled = False
                    cmdUtentePartizioni(1).Enabled = False
                    lstUtentePartizioni(1).Enabled = False
                End If 'If (LclUtente.MaskAttivazioni And 2) = 2 Then

                ' Lista partizioni disattivabili 
                lstUtentePartizioni(2).Items.Clear()
                ' Same bit test as the associated list, applied to MaskDisattivazioni.
                If (LclUtente.MaskDisattivazioni And 2) = 2 Then
                    For nPartizione = 1 To Costanti.NMAX_PARTIZIONI
                        If LclUtente.PartizioniDisinseribili(nPartizione) <> 255 Then
                            Partizione = CentraleCorrente.Partizioni("P" & VB6.Format(LclUtente.PartizioniDisinseribili(nPartizione) + 1, "00"))
                            If Partizione Is Nothing = False Then
                                lstUtentePartizioni(2).Items.Add("P" & VB6.Format(Partizione.Numero, "00") & " : " & Partizione.Nome)
                            End If
                            Partizione = Nothing
                        End If 'If LclUtente.PartizioniDisinseribili(nPartizione) <> 255 Then
                    Next 'For nPartizione = 1 To NMAX_PARTIZIONI
                    ' As with CE64, the add button depends on available list 0 having entries.
                    cmdUtentePartizioni(2).Enabled = ((lstUtentePartizioni(0).Items.Count > 0) And (lstUtentePartizioni(2).Items.Count < Costanti.NMAX_PARTIZIONI))
                    cmdUtentePartizioni(3).Enabled = (lstUtentePartizioni(2).Items.Count > 0)
                    lstUtentePartizioni(2).Enabled = (lstUtentePartizioni(2).Items.Count > 0)
                    _UpDownUtentePartizioni_1.Enabled = (lstUtentePartizioni(2).Items.Count > 0)
                Else
                    cmdUtentePartizioni(2).Enabled = False
                    cmdUtentePartizioni(3).Enabled = False
                    lstUtentePartizioni(2).Enabled = False
                    _UpDownUtentePartizioni_1.Enabled = False
                End If 'If (LclUtente.MaskDisattivazioni And 2) = 2 Then
        End Select
    End Sub 'InitUtentePartizioni()


    ''' <summary>
    ''' Fires on every keystroke and on programmatic Text writes, including this handler's own
    ''' write-backs.
    ''' </summary>
    Private Sub txtArea_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtArea.TextChanged
        ' While mInitialized is False, filling the boxes from LclArea does not write back into
        ' LclArea or rename tree nodes.
        If mInitialized = False Then Exit Sub

        ' Index selects the field: 1 is the name, 2 the description, 3 to 6 and 8 to 11 are
        ' range-checked numbers, and 7 and 12 are the confirmation code.
        Dim Index As Short = txtArea.GetIndex(eventSender)

        Select Case Index
            Case 1 ' LclAreaNome
                ' Only a real change to the trimmed name updates LclArea and renames tree nodes,
                ' so whitespace-only edits do nothing.
                If LclArea.Nome <> Trim(txtArea(Index).Text) Then
                    LclArea.Nome = Trim(txtArea(Index).Text)

                    Dim areaTitle As String
                    ' For example, area 3 named "Uffici" gives "A03: Uffici".
                    areaTitle = "A" & VB6.Format(LclArea.Numero, "00") & ": " & LclArea.Nome
                    '
                    ' Lo skript deve essere unificato e riportare il numero oltre che il nome dell'area
                    '
                    For Each oNode As TreeNode In trvwCentrale.Nodes(0).Nodes
                        ' Matches any node under the plant's root whose name starts with "A" and
                        ' ends with the two-digit area number; only the last two characters are compared.
                        If Strings.Left(oNode.Name, 1) = "A" Then
                            ' Only the last two characters are compared, so names longer than "A"
                            ' plus two digits still match if they end in the area number.
                            If Strings.Right(oNode.Name, 2) = VB6.Format(LclArea.Numero, "00") Then
                                oNode.Text = areaTitle
                            End If
                        End If
                    Next
                End If
            Case 2 ' LclAreaDescrizione
                ' The description is stored trimmed, and no tree node is touched.
                LclArea.Descrizione = Trim(txtArea(Index).Text)
            Case 3 ' LclAreaMaxAllarmiLinea
                ' Numeric fields share one pattern. An in-range value is stored and reformatted,
                ' so "007" becomes "7". A value above Maximum is clamped to Maximum. A value below
                ' Minimum, or non-numeric text, restores the stored value and refocuses the box.
                ' Each write-back raises TextChanged again, and that pass sees the normalized
                ' value.
                If IsNumeric(txtArea(Index).Text) = True Then
                    If CShort(txtArea(Index).Text) >= UpDownArea(0).Minimum And CShort(txtArea(Index).Text) <= UpDownArea(0).Maximum Then
                        LclArea.MaxAllarmiLinea = CShort(txtArea(Index).Text)
                        txtArea(Index).Text = VB6.Format(CShort(txtArea(Index).Text), "")
                    ElseIf CShort(txtArea(Index).Text) > UpDownArea(0).Maximum Then
                        ' For example, if UpDownArea(0).Maximum were 10, typing 25 stores 10 and
                        ' shows "10".
                        LclArea.MaxAllarmiLinea = UpDownArea(0).Maximum
                        txtArea(Index).Text = LclArea.MaxAllarmiLinea
                    Else
                        txtArea(Index).Text = LclArea.MaxAllarmiLinea
                        txtArea(Index).Focus()
                    End If
                Else
                    txtArea(Index).Text = LclArea.MaxAllarmiLinea
                    txtArea(Index).Focus()
                End If
            ' Same pattern, bounded by UpDownArea(1).
            Case 4 ' LclAreaRitMancRete
                If IsNumeric(txtArea(Index).Text) = True Then
                    If CShort(txtArea(Index).Text) >= UpDownArea(1).Minimum And CShort(txtArea(Index).Text) <= UpDownArea(1).Maximum Then
                        LclArea.RitMancRete = CShort(txtArea(Index).Text)
                        txtArea(Index).Text = VB6.Format(CShort(txtArea(Index).Text), "")
                    ElseIf CShort(txtArea(Index).Text) > UpDownArea(1).Maximum Then
                        LclArea.RitMancRete = UpDownArea(1).Maximum
                        txtArea(Index).Text = LclArea.RitMancRete
                    Else
                        txtArea(Index).Text = LclArea.RitMancRete
                        txtArea(Index).Focus()
                    End If
                Else
                    txtArea(Index).Text = LclArea.RitMancRete
                    txtArea(Index).Focus()
                End If
            ' Same pattern, bounded by UpDownArea(2).
            Case 5 ' LclAreaTempoAttivazione
                If IsNumeric(txtArea(Index).Text) = True Then
                    If CShort(txtArea(Index).Text) >= UpDownArea(2).Minimum And CShort(txtArea(Index).Text) <= UpDownArea(2).Maximum Then
                        LclArea.TempoAttivazione = CShort(txtArea(Index).Text)
                        txtArea(Index).Text = VB6.Format(CShort(txtArea(Index).Text), "")
                    ElseIf CShort(txtArea(Index).Text) > UpDownArea(2).Maximum Then
                        LclArea.TempoAttivazione = UpDownArea(2).Maximum
                        txtArea(Index).Text = LclArea.TempoAttivazione
                    Else
                        txtArea(Index).Text = LclArea.TempoAttivazione
                        txtArea(Index).Focus()
                    End If
                Else
                    txtArea(Index).Text = LclArea.TempoAttivazione
                    txtArea(Index).Focus()
                End If
            ' Overtime uses UpDownArea(3) bounds plus two extra rules: a non-zero value below 19
            ' is rejected, and accepted values are rounded down to a multiple of 15.
            Case 6 ' LclAreaMassimoStraordinario
                If IsNumeric(txtArea(Index).Text) = True Then
                    If CShort(txtArea(Index).Text) >= UpDownArea(3).Minimum And CShort(txtArea(Index).Text) <= UpDownArea(3).Maximum Then
                        ' The rejected value is replaced by the stored value, and focus stays in
                        ' the box.
                        If CShort(txtArea(Index).Text) < 19 And CShort(txtArea(Index).Text) <> 0 Then
                            txtArea(Index).Focus()
                            txtArea(Index).Text = LclArea.MassimoStraordinario
                            txtArea(Index).Focus()
                        Else
                            ' For example, 47 minus 47 Mod 15 (which is 2) gives 45. Zero passes
                            ' through as 0.
                            LclArea.MassimoStraordinario = CShort(txtArea(Index).Text) - CShort(txtArea(Index).Text) Mod 15
                            txtArea(Index).Text = LclArea.MassimoStraordinario
                        End If
                    ElseIf CShort(txtArea(Index).Text) > UpDownArea(3).Maximum Then
                        LclArea.MassimoStraordinario = UpDownArea(3).Maximum
                        txtArea(Index).Text = LclArea.MassimoStraordinario
                    Else
                        txtArea(Index).Text = LclArea.MassimoStraordinario
                        txtArea(Index).Focus()
                    End If
                Else
                    txtArea(Index).Text = LclArea.MassimoStraordinario
                    txtArea(Index).Focus()
                End If
            ' The confirmation code has no range check. Non-numeric text is replaced by "000",
            ' which raises TextChanged again and stores 0.
            Case 7 ' LclAreaCodiceConferma
                If IsNumeric(txtArea(Index).Text) = True Then
                    LclArea.CodiceConferma = CShort(txtArea(Index).Text)
                Else
                    txtArea(Index).Text = "000"
                End If
            ' Same range pattern, bounded by UpDownArea(4).
            Case 8 ' LclAreaKeyNumTentativi
                If IsNumeric(txtArea(Index).Text) = True Then
                    If CShort(txtArea(Index).Text) >= UpDownArea(4).Minimum And CShort(txtArea(Index).Text) <= UpDownArea(4).Maximum Then
                        LclArea.KeyNumTentativi = CShort(txtArea(Index).Text)
                        txtArea(Index).Text = VB6.Format(CShort(txtArea(Index).Text), "")
                    ElseIf CShort(txtArea(Index).Text) > UpDownArea(4).Maximum Then
                        LclArea.KeyNumTentativi = UpDownArea(4).Maximum
                        txtArea(Index).Text = LclArea.KeyNumTentativi
                    Else
                        txtArea(Index).Text = LclArea.KeyNumTentativi
                        txtArea(Index).Focus()
                    End If
                Else
                    txtArea(Index).Text = LclArea.KeyNumTentativi
                    txtArea(Index).Focus()
                End If
            ' Same range pattern, bounded by UpDownArea(5).
            Case 9 ' LclAreaKeyLockTime
                If IsNumeric(txtArea(Index).Text) = True Then
                    If CShort(txtArea(Index).Text) >= UpDownArea(5).Minimum And CShort(txtArea(Index).Text) <= UpDownArea(5).Maximum Then
                        LclArea.KeyLockTime = CShort(txtArea(Index).Text)
                        txtArea(Index).Text = VB6.Format(CShort(txtArea(Index).Text), "")
                    ElseIf CShort(txtArea(Index).Text) > UpDownArea(5).Maximum Then
                        LclArea.KeyLockTime = UpDownArea(5).Maximum
                        txtArea(Index).Text = LclArea.KeyLockTime
                    Else
                        txtArea(Index).Text = LclArea.KeyLockTime
                        txtArea(Index).Focus()
                    End If
                Else
                    txtArea(Index).Text = LclArea.KeyLockTime
                    txtArea(Index).Focus()
                End If
            ' Same range pattern, bounded by UpDownArea(6).
            Case 10 ' LclAreaRemNumTentativi
                If IsNumeric(txtArea(Index).Text) = True Then
                    If CShort(txtArea(Index).Text) >= UpDownArea(6).Minimum And CShort(txtArea(Index).Text) <= UpDownArea(6).Maximum Then
                        LclArea.RemNumTentativi = CShort(txtArea(Index).Text)
                        txtArea(Index).Text = VB6.Format(CShort(txtArea(Index).Text), "")
                    ElseIf CShort(txtArea(Index).Text) > UpDownArea(6).Maximum Then
                        LclArea.RemNumTentativi = UpDownArea(6).Maximum
                        txtArea(Index).Text = LclArea.RemNumTentativi
                    Else
                        txtArea(Index).Text = LclArea.RemNumTentativi
                        txtArea(Index).Focus()
                    End If
                Else
                    txtArea(Index).Text = LclArea.RemNumTentativi
                    txtArea(Index).Focus()
                End If
            ' Same range pattern, bounded by UpDownArea(7).
            Case 11 ' LclAreaRemLockTime
                If IsNumeric(txtArea(Index).Text) = True Then
                    If CShort(txtArea(Index).Text) >= UpDownArea(7).Minimum And CShort(txtArea(Index).Text) <= UpDownArea(7).Maximum Then
                        LclArea.RemLockTime = CShort(txtArea(Index).Text)
                        txtArea(Index).Text = VB6.Format(CShort(txtArea(Index).Text), "")
                    ElseIf CShort(txtArea(Index).Text) > UpDownArea(7).Maximum Then
                        LclArea.RemLockTime = UpDownArea(7).Maximum
                        txtArea(Index).Text = LclArea.RemLockTime
                    Else
                        txtArea(Index).Text = LclArea.RemLockTime
                        txtArea(Index).Focus()
                    End If
                Else
                    txtArea(Index).Text = LclArea.RemLockTime
                    txtArea(Index).Focus()
                End If
            ' Index 12 writes the same LclArea.CodiceConferma as index 7, with the same "000"
            ' fallback.
            Case 12 ' LclAreaCodiceConferma
                If IsNumeric(txtArea(Index).Text) = True Then
                    LclArea.CodiceConferma = CShort(txtArea(Index).Text)
                Else
                    txtArea(Index).Text = "000"
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Runs when focus leaves any area box, without the mInitialized guard, but only index 6 is
    ''' handled.
    ''' </summary>
    Private Sub txtArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtArea.Leave
        Dim Index As Short = txtArea.GetIndex(eventSender)

        '
        ' Questo controllo serve per gestire gli impostati che sono massimali di quantità
        '
        Select Case Index
            Case 6 ' LclAreaMassimoStraordinario
                If IsNumeric(txtArea(Index).Text) = True Then
                    ' A non-zero value below 15 is raised to 15. If 15 lies within UpDownArea(3)'s
                    ' range, the TextChanged pass this raises rejects 15 as below 19, but it
                    ' restores the stored value, which is already 15.
                    If CShort(txtArea(Index).Text) < 15 And CShort(txtArea(Index).Text) <> 0 Then
                        LclArea.MassimoStraordinario = 15
                        txtArea(Index).Text = LclArea.MassimoStraordinario
                    Else
                        ' Otherwise the value is rounded down to a multiple of 15, so 100 becomes
                        ' 90. Non-numeric text is left unchanged.
                        LclArea.MassimoStraordinario = CShort(txtArea(Index).Text) - CShort(txtArea(Index).Text) Mod 15
                        txtArea(Index).Text = LclArea.MassimoStraordinario
                    End If
                End If
        End Select
    End Sub

End Class
