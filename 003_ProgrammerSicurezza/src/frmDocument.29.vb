' Copies edits from two arrays of text boxes on the document form into the output and user being
' edited, and keeps the tree labels in step with them. Each handler does nothing until
' mInitialized is set. It then branches on the panel family or model and writes the typed text
' into LclUscita, a keypad remote output, or LclUtente. Numbers are checked against up-down
' limits, or against counts of assigned partitions or manual outputs in CentraleCorrente. Writing
' a corrected value back into a box changes its text, so the same handler runs again on the
' corrected text.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Pelromex.Utils

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on each text change in an output box. For CE64 and DEFENDER boxes 0 to 3, it updates
    ''' LclUscita and then relabels the output's nodes in the central and hardware trees. Numeric
    ''' boxes that end with an Exit Sub skip that relabel. DEFENDER boxes 4 and 5 instead edit a
    ''' remote output looked up in CentraleCorrente. Any other family changes nothing.
    ''' </summary>
    Private Sub txtUscita_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUscita.TextChanged
        ' Until mInitialized is True, every change is ignored, so no field is written and no tree
        ' node is relabelled.
        If Me.mInitialized = False Then Exit Sub
        ' Box index selects the field: 0 name, 1 description, 2 activation delay, 3 duration; on
        ' a DEFENDER, 4 and 5 are the remote output's delay and duration.
        Dim Index As Short = txtUscita.GetIndex(eventSender)
        Dim Chiave As String
        Dim Label As String
        Dim nodo As TreeNode
        Dim Nome As String
        ' Stays Nothing unless a DEFENDER remote case finds its output, and it is tested before
        ' use.
        Dim localUscita As CUscita = Nothing
        '
        '   In base al modello, il tipo di modifica di una uscita è differente.
        '                          Paragrafo 2.10
        ' The families as the user name box beside has them ("versione 3.0" the CE64's, the
        ' DEFENDER's, like its users, the other).
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64
                ' tipo di modifica fatta in versione 3.0
                Nome = Trim(Me.txtUscita(Index).Text)
                Select Case Index
                    Case 0
                        LclUscita.Nome = Nome
                        ' NomeModificato is set only while InNameEditing is on. The flag is then
                        ' cleared on every name change, so later changes don't mark the name
                        ' unless it is set again.
                        If InNameEditing Then LclUscita.NomeModificato = True
                        InNameEditing = False
                    Case 1
                        LclUscita.Descrizione = Nome
                    Case 2
                        ' A number within UpDownUscita(0)'s range is stored and written back as
                        ' CStr of the short, so "05" comes back as "5". A number above the maximum
                        ' is stored as the maximum: with a maximum of 60, typing 90 stores and
                        ' shows 60.
                        If IsNumeric(txtUscita(Index).Text) Then
                            If CShort(txtUscita(Index).Text) >= UpDownUscita(0).Minimum And CShort(txtUscita(Index).Text) <= UpDownUscita(0).Maximum Then
                                LclUscita.RitardoAttivazione = CShort(txtUscita(Index).Text)
                                txtUscita(Index).Text = CStr(LclUscita.RitardoAttivazione)
                                Exit Sub
                            ElseIf CShort(txtUscita(Index).Text) > UpDownUscita(0).Maximum Then
                                LclUscita.RitardoAttivazione = CShort(UpDownUscita(0).Maximum)
                                txtUscita(Index).Text = CStr(LclUscita.RitardoAttivazione)
                                Exit Sub
                            End If
                        End If
                        ' Reached for non-numeric text or a number below the minimum. The stored
                        ' delay is shown again and focus returns to the box.
                        txtUscita(Index).Text = CStr(LclUscita.RitardoAttivazione)
                        txtUscita(Index).Focus()
                    ' Same rules as box 2, but bounded by UpDownUscita(1) and written to Durata.
                    Case 3
                        If IsNumeric(txtUscita(Index).Text) Then
                            If CShort(txtUscita(Index).Text) >= UpDownUscita(1).Minimum And CShort(txtUscita(Index).Text) <= UpDownUscita(1).Maximum Then
                                LclUscita.Durata = CShort(txtUscita(Index).Text)
                                txtUscita(Index).Text = CStr(LclUscita.Durata)
                                Exit Sub
                            ElseIf CShort(txtUscita(Index).Text) > UpDownUscita(1).Maximum Then
                                LclUscita.Durata = CShort(UpDownUscita(1).Maximum)
                                txtUscita(Index).Text = CStr(LclUscita.Durata)
                                Exit Sub
                            End If
                        End If
                        txtUscita(Index).Text = CStr(LclUscita.Durata)
                        txtUscita(Index).Focus()

                End Select
                ' cambio nomenclatura di una uscita
                '
                '  Albero CENTRALE
                Chiave = LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00")
                Label = LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00") & ": " & Trim(LclUscita.Nome) & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00")
                ' If no node has the key, the tree is left unchanged.
                nodo = FindNode(Me.trvwCentrale.Nodes, Chiave, True)
                If nodo IsNot Nothing Then nodo.Text = Label
                '  Albero HARDWARE
                Chiave = LclUscita.IDChar & VB6.Format((LclUscita.ModuloUscite * 100 + LclUscita.Morsetto), "000")
                ' The label starts with locale string 1165 and the two-digit terminal, and ends
                ' with the same IDChar-plus-number tag as the central tree.
                Label = GetLocaleString(IDLingua, "str" & 1165) & " " & VB6.Format(LclUscita.Morsetto, "00") & ": " & Trim(LclUscita.Nome) & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00")
                nodo = FindNode(Me.trvwHardWare.Nodes, Chiave, True)
                If nodo IsNot Nothing Then nodo.Text = Label
            ' Unlike a CE64's, a DEFENDER's name edits never set NomeModificato.
            Case PanelFamily.DEFENDER
                Select Case Index
                    Case 0, 1, 2, 3
                        ' Boxes 0 to 3 follow the CE64 rules for storage and clamping, then
                        ' relabel both trees in the same way.
                        Nome = Trim(Me.txtUscita(Index).Text)
                        Select Case Index
                            Case 0
                                LclUscita.Nome = Nome
                            Case 1
                                LclUscita.Descrizione = Nome
                            Case 2
                                If IsNumeric(txtUscita(Index).Text) Then
                                    If CShort(txtUscita(Index).Text) >= UpDownUscita(0).Minimum And CShort(txtUscita(Index).Text) <= UpDownUscita(0).Maximum Then
                                        LclUscita.RitardoAttivazione = CShort(txtUscita(Index).Text)
                                        txtUscita(Index).Text = CStr(LclUscita.RitardoAttivazione)
                                        Exit Sub
                                    ElseIf CShort(txtUscita(Index).Text) > UpDownUscita(0).Maximum Then
                                        LclUscita.RitardoAttivazione = CShort(UpDownUscita(0).Maximum)
                                        txtUscita(Index).Text = CStr(LclUscita.RitardoAttivazione)
                                        Exit Sub
                                    End If
                                End If
                                txtUscita(Index).Text = CStr(LclUscita.RitardoAttivazione)
                                txtUscita(Index).Focus()
                            Case 3
                                If IsNumeric(txtUscita(Index).Text) Then
                                    If CShort(txtUscita(Index).Text) >= UpDownUscita(1).Minimum And CShort(txtUscita(Index).Text) <= UpDownUscita(1).Maximum Then
                                        LclUscita.Durata = CShort(txtUscita(Index).Text)
                                        txtUscita(Index).Text = CStr(LclUscita.Durata)
                                        Exit Sub
                                    ElseIf CShort(txtUscita(Index).Text) > UpDownUscita(1).Maximum Then
                                        LclUscita.Durata = CShort(UpDownUscita(1).Maximum)
                                        txtUscita(Index).Text = CStr(LclUscita.Durata)
                                        Exit Sub
                                    End If
                                End If
                                txtUscita(Index).Text = CStr(LclUscita.Durata)
                                txtUscita(Index).Focus()
                        End Select
                        'Albero Centrale
                        Chiave = LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00")
                        Label = LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00") & ": " & Trim(LclUscita.Nome) & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00")
                        nodo = FindNode(Me.trvwCentrale.Nodes, Chiave, True)
                        If nodo IsNot Nothing Then nodo.Text = Label

                        'Albero Hardware
                        Chiave = LclUscita.IDChar & VB6.Format((LclUscita.ModuloUscite * 100 + LclUscita.Morsetto), "000")
                        Label = GetLocaleString(IDLingua, "str" & 1165) & " " & VB6.Format(LclUscita.Morsetto, "00") & ": " & Trim(LclUscita.Nome) & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00")
                        nodo = FindNode(Me.trvwHardWare.Nodes, Chiave, True)
                        If nodo IsNot Nothing Then nodo.Text = Label

                    ' The remote delay belongs to a separate output, not to LclUscita.
                    Case 4 ' Ritardo attivazione remota
                        If CentraleCorrente IsNot Nothing Then
                            ' Each keypad owns four consecutive output slots after NMAX_USCITE,
                            ' selected by NumeroLed. If NMAX_USCITE were 16, keypad 2 with led 1
                            ' would give 16+2*4+1 = 25, so key "U25".
                            localUscita = CType(CentraleCorrente.Uscite("U" & VB6.Format(Costanti.NMAX_USCITE + LclTastiera.Numero * 4 + NumeroLed, "00")), CUscita)
                        End If
                        ' With no current panel, or no output found, the edit is dropped and the
                        ' box is left as typed.
                        If localUscita IsNot Nothing Then
                            If IsNumeric(txtUscita(Index).Text) Then
                                ' Clamped like box 2, but against UpDownUscita(2), and written to
                                ' the remote output's RitardoAttivazione.
                                If CShort(txtUscita(Index).Text) >= Me.UpDownUscita(2).Minimum And CShort(txtUscita(Index).Text) <= Me.UpDownUscita(2).Maximum Then
                                    localUscita.RitardoAttivazione = CShort(txtUscita(Index).Text)
                                    txtUscita(Index).Text = CStr(localUscita.RitardoAttivazione)
                                    Exit Sub
                                ElseIf CShort(txtUscita(Index).Text) > Me.UpDownUscita(2).Maximum Then
                                    localUscita.RitardoAttivazione = CShort(Me.UpDownUscita(2).Maximum)
                                    txtUscita(Index).Text = CStr(localUscita.RitardoAttivazione)
                                    Exit Sub
                                End If
                            End If
                            txtUscita(Index).Text = CStr(localUscita.RitardoAttivazione)
                            txtUscita(Index).Focus()
                        End If

                    ' Same lookup as box 4; the value is bounded by UpDownUscita(3) and stored in
                    ' the remote output's Durata.
                    Case 5 ' Durata remota
                        If CentraleCorrente IsNot Nothing Then
                            localUscita = CType(CentraleCorrente.Uscite("U" & VB6.Format(Costanti.NMAX_USCITE + LclTastiera.Numero * 4 + NumeroLed, "00")), CUscita)
                        End If
                        If localUscita IsNot Nothing Then
                            If IsNumeric(txtUscita(Index).Text) Then
                                If CShort(txtUscita(Index).Text) >= Me.UpDownUscita(3).Minimum And CShort(txtUscita(Index).Text) <= Me.UpDownUscita(3).Maximum Then
                                    localUscita.Durata = CShort(txtUscita(Index).Text)
                                    txtUscita(Index).Text = CStr(localUscita.Durata)
                                    Exit Sub
                                ElseIf CShort(txtUscita(Index).Text) > Me.UpDownUscita(3).Maximum Then
                                    localUscita.Durata = CShort(Me.UpDownUscita(3).Maximum)
                                    txtUscita(Index).Text = CStr(localUscita.Durata)
                                    Exit Sub
                                End If
                            End If
                            txtUscita(Index).Text = CStr(localUscita.Durata)
                            txtUscita(Index).Focus()
                        End If
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Runs on each text change in a user box. Box 1 sets the name and relabels NodoCorrente, and
    ''' box 2 sets the description. Boxes 6, 7 and 8 set counts of partial activations or remotely
    ''' driven outputs, then rebuild the matching user lists.
    ''' </summary>
    Private Sub txtUtenti_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUtenti.TextChanged
        If Me.mInitialized = False Then Exit Sub
        ' The box index alone picks the field. Indexes not listed below, and box 3, change
        ' nothing.
        Dim Index As Short = txtUtenti.GetIndex(eventSender)
        Dim NAtt As Short
        Dim Testo As String
        '
        '   In base al modello, il tipo di modifica di una uscita è differente.
        '                          Paragrafo 2.10

        Testo = Me.txtUtenti(Index).Text

        Select Case Index
            Case 1

                ' A CE64 reads XM1 to XM8, XTI and XTA past NMAX_UTENTI from the panel; a DEFENDER's
                ' tree counts its extra users past NMAX_UTENTI_PROTOCOLLO, with no XTA.
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.CE64
                        ' tipo di modifica fatta in versione 3.0
                        LclUtente.Nome = Testo
                        ' NodoCorrente is relabelled directly, with no tree search. User 5 shows
                        ' as "XU05: <name>".
                        If LclUtente.Numero <= Costanti.NMAX_UTENTI Then
                            NodoCorrente.Text = "XU" & VB6.Format(LclUtente.Numero, "00") & ": " & LclUtente.Nome
                        Else
                            ' If NMAX_UTENTI were 64, user 67 would give NAtt 3, shown as "XM3:
                            ' <name>".
                            NAtt = LclUtente.Numero - Costanti.NMAX_UTENTI
                            ' On CE64, extra users 1 to 8 show as XM1 to XM8, 9 as XTI and 10 as
                            ' XTA. Any other value leaves the node text unchanged.
                            Select Case NAtt
                                Case 1 To 8
                                    NodoCorrente.Text = "XM" & VB6.Format(NAtt, "0") & ": " & LclUtente.Nome
                                Case 9
                                    NodoCorrente.Text = "XTI: " & LclUtente.Nome
                                Case 10
                                    NodoCorrente.Text = "XTA: " & LclUtente.Nome
                            End Select
                        End If
                    Case PanelFamily.DEFENDER
                        ' tipo di modifica famiglia SIRIO
                        LclUtente.Nome = Testo
                        If LclUtente.Numero <= Costanti.NMAX_UTENTI Then
                            NodoCorrente.Text = "XU" & VB6.Format(LclUtente.Numero, "00") & ": " & LclUtente.Nome
                        Else
                            ' On DEFENDER, the offset is NMAX_UTENTI_PROTOCOLLO, not NMAX_UTENTI;
                            ' extra user 1 shows as XM1 and 2 as XTI.
                            NAtt = LclUtente.Numero - Costanti.NMAX_UTENTI_PROTOCOLLO
                            ' NAtt above 2 leaves the node text unchanged.
                            Select Case NAtt
                                Case 1
                                    NodoCorrente.Text = "XM" & VB6.Format(NAtt, "0") & ": " & LclUtente.Nome
                                Case 2
                                    NodoCorrente.Text = "XTI: " & LclUtente.Nome
                                    ' Siro non gestisce per ora il TA
                            End Select
                        End If
                End Select
            Case 2
                LclUtente.Descrizione = Testo
            ' A change in box 3 is accepted and discarded.
            Case 3
            ' Partial activations by phone: stored in NAttParziali, and InitUtentePartizioni
            ' rebuilds the partition list.
            Case 6                          'Numero di attivazione parziali (telefono)
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.CE64
                        If IsNumeric(Testo) Then
                            ' On CE64, 0 to 4 partial activations are allowed, whatever
                            ' partitions are assigned.
                            If CShort(Testo) >= 0 And CShort(Testo) <= 4 Then
                                ' The CByte conversion is safe here because the value was just
                                ' checked to be 0 to 4.
                                LclUtente.NAttParziali = CByte(Testo)
                                InitUtentePartizioni()
                                Exit Sub
                            End If

                        End If
                    Case PanelFamily.DEFENDER
                        ' tipo di modifica famiglia SIRIO
                        ' Numero massimo attivazioni parziali
                        Dim npm As Byte = 0
                        If CentraleCorrente IsNot Nothing Then
                            For Each PartizioneLocal As CPartizione In CentraleCorrente.Partizioni
                                If PartizioneLocal.Assegnata Then npm += 1
                            Next
                        End If

                        If IsNumeric(Testo) Then
                            ' The limit is the smaller of npm and 4. With 3 assigned partitions, 0
                            ' to 3 are stored, and typing 4 is rejected.
                            If CShort(Testo) >= 0 And CShort(Testo) <= IIf(npm <= 4, npm, 4) Then
                                LclUtente.NAttParziali = CByte(Testo)
                                InitUtentePartizioni()
                                Exit Sub
                            Else
                                ' A rejected number is replaced with the stored count, cut down to
                                ' npm. A stored 3 with npm 2 shows 2, and that text then runs
                                ' through the check again.
                                Me.txtUtenti(Index).Text = CStr(IIf(LclUtente.NAttParziali <= npm, LclUtente.NAttParziali, npm))
                                Exit Sub
                            End If
                        End If
                End Select
                ' Reached for non-numeric text on either family, or an out-of-range number on
                ' CE64. The box is reset to "0", which re-enters the handler and passes the range
                ' check.
                Me.txtUtenti(Index).Text = "0"
                Me.txtUtenti(Index).Focus()
            ' Partial activations by remote control: stored in NAttParzialiDTMF, with the limit
            ' set by the model rather than the family.
            Case 7                          'Numero di attivazione parziali (telecomando)

                ' Counted exactly like npm above: the number of assigned partitions in
                ' CentraleCorrente.
                Dim numXTA As Byte = 0
                If CentraleCorrente IsNot Nothing Then
                    For Each PartizioneLocal As CPartizione In CentraleCorrente.Partizioni
                        If PartizioneLocal.Assegnata Then numXTA += 1
                    Next
                End If

                Select Case fmainform.Modello
                    Case PanelModel.WithGsmLine, PanelModel.SiRio100, PanelModel.SiRio192, PanelModel.SiRio30, PanelModel.SiRio60, PanelModel.SiRio88, PanelModel.SiRio8, PanelModel.SiRioTPlus
                        If IsNumeric(Testo) Then
                            ' On these models the limit is the smaller of the assigned-partition
                            ' count and 8. With 10 assigned partitions, up to 8 are allowed.
                            If CShort(Testo) >= 0 And CShort(Testo) <= IIf(numXTA <= 8, numXTA, 8) Then
                                LclUtente.NAttParzialiDTMF = CByte(Testo)
                                Call InitUtentePartizioni()
                                Exit Sub
                            Else
                                Me.txtUtenti(Index).Text = CStr(IIf(LclUtente.NAttParzialiDTMF <= numXTA, LclUtente.NAttParzialiDTMF, numXTA))
                                Exit Sub
                            End If
                        End If
                    Case PanelModel.SiRio4, PanelModel.SiRio5
                        If IsNumeric(Testo) Then
                            ' SiRio4 and SiRio5 cap the count at 4 instead of 8.
                            If CShort(Testo) >= 0 And CShort(Testo) <= IIf(numXTA <= 4, numXTA, 4) Then
                                LclUtente.NAttParzialiDTMF = CByte(Testo)
                                Call InitUtentePartizioni()
                                Exit Sub
                            Else
                                Me.txtUtenti(Index).Text = CStr(IIf(LclUtente.NAttParzialiDTMF <= numXTA, LclUtente.NAttParzialiDTMF, numXTA))
                                Exit Sub
                            End If
                        End If
                End Select
                ' Reached for non-numeric text, or for any model not listed above. In the latter
                ' case every entry is reset to "0".
                Me.txtUtenti(Index).Text = "0"
                Me.txtUtenti(Index).Focus()


            ' Number of outputs the user may drive by phone: stored in NUsciteRem, and
            ' InitUtenteUscite rebuilds the output list.
            Case 8                          'Numero di uscite attivabili via telefono
                '
                ' (30/04/2006) Gestione numero massimo di uscite remotabili
                '   da telefono e remoto collegato al modello
                '

                Dim numUscRemMax As Byte = 0
                If CentraleCorrente IsNot Nothing Then
                    For Each UscitaLocal As CUscita In CentraleCorrente.Uscite
                        ' Only outputs that are defined, assigned and manual count toward the
                        ' limit.
                        If UscitaLocal.Definita And UscitaLocal.Assegnata And UscitaLocal.Manuale Then numUscRemMax += 1
                    Next
                End If

                Select Case fmainform.Modello
                    Case PanelModel.WithGsmLine, PanelModel.SiRio100, PanelModel.SiRio192, PanelModel.SiRio30, PanelModel.SiRio60, PanelModel.SiRio88, PanelModel.SiRio8, PanelModel.SiRioTPlus
                        If IsNumeric(Testo) Then
                            ' The limit is the smaller of that count and NMAX_USCITE_MANUALI. If 3
                            ' outputs qualify, 0 to 3 are accepted.
                            If CShort(Testo) >= 0 And CShort(Testo) <= IIf(numUscRemMax <= Costanti.NMAX_USCITE_MANUALI, numUscRemMax, Costanti.NMAX_USCITE_MANUALI) Then
                                LclUtente.NUsciteRem = CByte(Testo)
                                Call InitUtenteUscite()
                                Exit Sub
                            Else
                                Me.txtUtenti(Index).Text = CStr(IIf(LclUtente.NUsciteRem <= numUscRemMax, LclUtente.NUsciteRem, numUscRemMax))
                                Exit Sub
                            End If
                        Else
                            ' Unlike boxes 6 and 7, non-numeric text here restores the stored
                            ' NUsciteRem rather than "0".
                            Me.txtUtenti(Index).Text = CStr(LclUtente.NUsciteRem)
                            Exit Sub
                        End If
                    Case PanelModel.SiRio4, PanelModel.SiRio5
                        If IsNumeric(Testo) Then
                            ' SiRio4 and SiRio5 cap remotely driven outputs at 6.
                            If CShort(Testo) >= 0 And CShort(Testo) <= IIf(numUscRemMax <= 6, numUscRemMax, 6) Then
                                LclUtente.NUsciteRem = CByte(Testo)
                                Call InitUtenteUscite()
                                Exit Sub
                            Else
                                Me.txtUtenti(Index).Text = CStr(IIf(LclUtente.NUsciteRem <= numUscRemMax, LclUtente.NUsciteRem, numUscRemMax))
                                Exit Sub
                            End If
                        Else
                            Me.txtUtenti(Index).Text = CStr(LclUtente.NUsciteRem)
                            Exit Sub
                        End If
                End Select
                ' Only models outside both lists reach this reset, since every listed-model branch
                ' exits first.
                Me.txtUtenti(Index).Text = "0"
                Me.txtUtenti(Index).Focus()
        End Select
    End Sub

End Class
