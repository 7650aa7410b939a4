' Fills and reads the keypad, user, output, channel and action controls of this document form for
' the panel family chosen in fmainform.FamigliaCentrale, with separate branches for CE64 and
' DEFENDER. Combo and list contents come from collections of the current panel (CentraleCorrente),
' and user choices are written back into the working objects LclUtente, LclUscita, LclCanale,
' LclAzione and LclTastiera, which these methods share as fields. Arrays of output, partition and
' event slots use &HFF to mark an empty slot. The event trees are marked by setting a node's
' ImageIndex to 1, and its parent's too, so the tree shows the selection.
Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imposta a 'Enabled' il combo degli azioni del supertasto sulla base della centrale
    ''' e dei permessi sulla tastiera.
    ''' </summary>
    Public Sub InitCmbSupertasto()
        Dim Permesso As Boolean
        Dim NumTmp As Short
        Dim AreeTastiera As Byte
        Dim StrTmp As String

        ' A CE64 keypad has one action a key and its areas (CTastiera.CreaDBReport), a DEFENDER
        ' keypad a second action on each of its four keys.
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64
                cmbAzioneSuperTasto(0).Items.Clear()
                ' Permesso is set again on every pass, so the choice for entries 4 to 6 depends
                ' only on the keypad's area mask and not on earlier passes.
                Permesso = False

                For NumTmp = 0 To 6
                    ' The first four actions are always offered, so positions 0 to 3 are always
                    ' filled and each later Insert at NumTmp stays within the list's bounds.
                    If NumTmp <= 3 Then
                        Permesso = True
                    Else
                        AreeTastiera = LclTastiera.AreeTastiera
                        ' Entries 4 to 6 are added only when the keypad mask has exactly one bit
                        ' set, i.e. the keypad belongs to a single area; a mask such as 3 (areas 1
                        ' and 2) adds none of them.
                        Select Case AreeTastiera
                            Case 1, 2, 4, 8, 16, 32, 64
                                Permesso = True
                            Case 128
                                Permesso = True
                            Case Else
                                Permesso = False
                        End Select
                    End If
                    If Permesso Then
                        ' The locale key is "str" followed by the combo's numeric Tag plus the
                        ' entry number, e.g. entry 2 reads the key numbered Tag + 2.
                        StrTmp = "str" & CDbl(cmbAzioneSuperTasto(0).Tag) + NumTmp
                        cmbAzioneSuperTasto(0).Items.Insert(NumTmp, modMain.GetLocaleString(modMain.IDLingua, StrTmp))
                    End If
                Next NumTmp
                If cmbAzioneSuperTasto(0).Items.Count = 0 Then
                    cmbAzioneSuperTasto(0).Enabled = False
                    cmbCmdSuperTasto(0).Items.Clear()
                    cmbCmdSuperTasto(0).Enabled = False
                End If

            Case PanelFamily.DEFENDER
                ' Both super-key combos get the same eight actions, read from eight consecutive
                ' locale keys.
                For Idx As Short = 0 To 1
                    cmbAzioneSuperTasto(Idx).Items.Clear()

                    For NumTmp = 0 To 7
                        StrTmp = "str" & 1444 + NumTmp
                        cmbAzioneSuperTasto(Idx).Items.Insert(NumTmp, modMain.GetLocaleString(modMain.IDLingua, StrTmp))

                    Next NumTmp

                    If cmbAzioneSuperTasto(Idx).Items.Count = 0 Then
                        cmbAzioneSuperTasto(Idx).Enabled = False
                        cmbCmdSuperTasto(Idx).Items.Clear()
                        cmbCmdSuperTasto(Idx).Enabled = False
                    End If
                Next Idx
        End Select
    End Sub

    Public Sub AggiornaUtente()

        ' The user's node in the panel tree is keyed "XU" with a two-digit number, e.g. user 7
        ' gives "XU07".
        LclUtente.EliminaNodo(trvwCentrale, modCE64.FindNode(trvwCentrale.Nodes, "XU" & VB6.Format(LclUtente.Numero, "00"), True))

        ' Every partition and output slot is set to &HFF, the empty marker, so the user keeps no
        ' associations; CE64 clears a fixed 8 slots, while DEFENDER clears up to its own limits
        ' and also resets the partition order.
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64
                For Idx As Short = 1 To 8
                    LclUtente.Partizioni(Idx) = &HFF
                    LclUtente.PartizioniDisinseribili(Idx) = &HFF
                    LclUtente.UsciteControllabili(Idx) = &HFF
                Next Idx
            Case PanelFamily.DEFENDER
                For Idx As Short = 1 To Costanti.NMAX_PARTIZIONI
                    LclUtente.OrdinePartizioni(Idx) = &HFF
                    LclUtente.Partizioni(Idx) = &HFF
                    LclUtente.PartizioniDisinseribili(Idx) = &HFF
                Next Idx
                For Idx As Short = 1 To Costanti.NMAX_USCITE_MANUALI
                    LclUtente.UsciteControllabili(Idx) = &HFF
                Next Idx
        End Select

        LclUtente.Attivo = False
        LclUtente.Area = 0
    End Sub

    ''' <summary>
    ''' ALFlag 0 moves the output selected in the left list into the user's slots, and ALFlag 1
    ''' removes the output selected in the right list; any other value changes nothing.
    ''' </summary>
    Public Sub AssociaUtenteUscite(ByVal ALFlag As Short)

        Dim Index As Short
        Dim ListIdx As Byte
        Dim TmpIdx As Byte

        If Me.lstUtenteUscita(0).SelectedIndex >= 0 Then
            Index = Me.lstUtenteUscita(0).SelectedIndex
            If CentraleCorrente IsNot Nothing Then
                ' List items start with "U" and a two-digit number, so the first three characters
                ' are the key into the output collection, e.g. "U05".
                LclUscita = CentraleCorrente.Uscite.Item(Microsoft.VisualBasic.Left(Me.lstUtenteUscita(0).Text, 3))
            End If
            If LclUscita IsNot Nothing Then
                Select Case ALFlag
                    Case 0
                        ' The right list and the slot array are kept in the same order, with the
                        ' list 0-based and the slots 1-based, so a list of 3 items puts the new
                        ' output in slot 4.
                        ListIdx = lstUtenteUscita(1).Items.Count + 1
                        ' When all NMAX_USCITE_MANUALI slots are used, the output stays in the
                        ' left list and nothing is stored.
                        If ListIdx <= Costanti.NMAX_USCITE_MANUALI Then
                            ' The slot stores the output number minus one; InitUtenteUscite adds
                            ' the one back to rebuild the key, so output 5 is stored as 4 and read
                            ' back as "U05".
                            LclUtente.UsciteControllabili(ListIdx) = LclUscita.Numero - 1
                            lstUtenteUscita(0).Items.RemoveAt(Index)
                            lstUtenteUscita(1).Items.Add("U" & VB6.Format(LclUscita.Numero, "00") & " - " & LclUscita.Nome & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00"))
                        End If
                End Select
            End If
            Me.lstUtenteUscita(0).SelectedIndex = -1
            LclUscita = Nothing
        ElseIf Me.lstUtenteUscita(1).SelectedIndex >= 0 Then
            If CentraleCorrente IsNot Nothing Then
                LclUscita = CentraleCorrente.Uscite.Item(Microsoft.VisualBasic.Left(Me.lstUtenteUscita(1).Text, 3))
            End If
            If LclUscita IsNot Nothing Then
                Select Case ALFlag
                    Case 1
                        ListIdx = lstUtenteUscita(1).SelectedIndex
                        lstUtenteUscita(1).Items.RemoveAt(ListIdx)

                        ' The removed item at list position ListIdx lives in slot ListIdx + 1;
                        ' each later slot moves down one and the last becomes &HFF. Removing
                        ' position 1 copies slot 3 into 2, slot 4 into 3, and so on.
                        For TmpIdx = ListIdx + 1 To Costanti.NMAX_USCITE_MANUALI - 1
                            LclUtente.UsciteControllabili(TmpIdx) = LclUtente.UsciteControllabili(TmpIdx + 1)
                        Next TmpIdx
                        LclUtente.UsciteControllabili(Costanti.NMAX_USCITE_MANUALI) = &HFF

                        lstUtenteUscita(0).Items.Add("U" & VB6.Format(LclUscita.Numero, "00") & " - " & LclUscita.Nome & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00"))

                End Select
            End If
            LclUscita = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The left list offers the manual outputs the user could still take, and the right list shows
    ''' the outputs already in the user's slots, in slot order.
    ''' </summary>
    Public Sub InitUtenteUscite()

        Dim UscitaOk As Boolean
        Dim IdxUtente As Byte
        Dim UsciteUscTmp As CUscita
        Dim CodUsc As String

        If CentraleCorrente IsNot Nothing Then
            Me.lstUtenteUscita(0).Items.Clear()

            ' The loop variable is the shared field LclUscita, so after this method it holds the
            ' last output read rather than its earlier value.
            For Each LclUscita In CentraleCorrente.Uscite
                If LclUscita.Assegnata And LclUscita.Numero <= Costanti.NMAX_USCITE Then
                    ' An output with area &HFF is offered to users of any area.
                    If LclUtente.Area = LclUscita.Area Or LclUscita.Area = &HFF Then
                        If LclUscita.Manuale Then

                            'scan uscite utente
                            UscitaOk = True
                            For IdxUtente = 1 To Costanti.NMAX_USCITE_MANUALI
                                ' An empty slot gives &HFF + 1 = 256 and so the key "U256";
                                ' Contains is checked before the collection is indexed.
                                CodUsc = "U" & VB6.Format(LclUtente.UsciteControllabili(IdxUtente) + 1, "00")
                                If CentraleCorrente.Uscite.Contains(CodUsc) Then
                                    UsciteUscTmp = CentraleCorrente.Uscite(CodUsc)
                                    If UsciteUscTmp IsNot Nothing Then
                                        If UsciteUscTmp.Numero = LclUscita.Numero Then
                                            UscitaOk = False
                                        End If
                                    End If
                                End If
                            Next
                            ' Outputs already held in one of the user's slots are left out of the
                            ' left list, so no output can be added twice.
                            If UscitaOk Then
                                lstUtenteUscita(0).Items.Add("U" & VB6.Format(LclUscita.Numero, "00") & " - " & LclUscita.Nome & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00"))
                            End If
                        End If
                    End If
                End If
            Next

            Me.lstUtenteUscita(1).Items.Clear()
            For IdxUtente = 1 To Costanti.NMAX_USCITE_MANUALI
                If LclUtente.UsciteControllabili(IdxUtente) <> &HFF Then
                    LclUscita = CentraleCorrente.Uscite.Item("U" & VB6.Format(LclUtente.UsciteControllabili(IdxUtente) + 1, "00"))
                    If LclUscita IsNot Nothing Then
                        lstUtenteUscita(1).Items.Add("U" & VB6.Format(LclUscita.Numero, "00") & " - " & Trim(LclUscita.Nome) & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00"))
                    End If
                End If
            Next IdxUtente
        End If
    End Sub

    Private Sub ImpostaEventiUscita()

        Dim Index As Short
        Dim IndexEv As Short
        Dim NodoCurr As TreeNode
        Dim NodoTmp As TreeNode
        Dim IdxRiga As Byte
        Dim NumRa As Short
        Dim RaPred As Short
        Dim CurrEvMem As Short

        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64
                '_____EVENTO AZIONE UTENTE O TASTIERA

                For Index = 0 To Costanti.NMAX_EV_SELEZIONATI - 1
                    ' A nonzero value is a selected event; zero means an empty entry.
                    If LclUscita.EvAnomalie(Index) Then
                        Try
                            ' Find returns an empty array when no node has the key, so indexing it
                            ' throws; the catch then clears that stored event so the same bad
                            ' entry is dropped.
                            NodoCurr = Me.trvwEvUscita(0).Nodes.Find("Ev" & LclUscita.EvAnomalie(Index) + 3000, True)(0)
                        Catch exTrvw1 As Exception
                            LclUscita.EvAnomalie(Index) = 0
                            Continue For
                        End Try
                        If NodoCurr IsNot Nothing Then
                            NodoCurr.ImageIndex = 1
                            NodoCurr.Parent.ImageIndex = 1
                            ' EvSelezionati counts the nodes marked here and is shared with the
                            ' rest of the form, so calling this method twice counts the events
                            ' twice.
                            EvSelezionati = EvSelezionati + 1
                            ' This node appears in both trees, and the copy in the second tree is
                            ' marked the same way.
                            If NodoCurr.Name = "Ev" & 3513 Then
                                'nodo armato
                                Try
                                    NodoTmp = Me.trvwEvUscita(1).Nodes.Find("Ev" & 3513, True)(0)
                                    NodoTmp.ImageIndex = NodoCurr.ImageIndex
                                    NodoTmp.Parent.ImageIndex = NodoTmp.ImageIndex
                                Catch exTrvw2 As Exception
                                    Continue For
                                End Try
                            End If
                        End If
                        NodoCurr = Nothing
                        If EvSelezionati < 0 Then
                            EvSelezionati = 0
                        End If
                    End If
                Next Index

                '_____EVENTO COMANDO USCITA
                RaPred = -1
                For IndexEv = 0 To Costanti.NMAX_LINEE - 1
                    ' Each line is one bit in EvLinee, eight lines per byte; line index 10 gives
                    ' byte 1 and mask 2^(10 Mod 8) = 4, and the node key "Ev11".
                    NumRa = IndexEv \ 8
                    IdxRiga = 2 ^ ((IndexEv Mod 8))

                    ' CurrEvMem goes back to -1 at the start of each byte of eight lines.
                    If NumRa <> RaPred Then
                        RaPred = NumRa
                        CurrEvMem = -1
                    End If
                    Try
                        NodoCurr = Me.trvwEvUscita(1).Nodes.Find("Ev" & VB6.Format(IndexEv + 1, "00"), True)(0)
                    Catch exTrvw2 As Exception
                        Continue For
                    End Try
                    If NodoCurr IsNot Nothing Then
                        If (LclUscita.EvLinee(NumRa) And IdxRiga) Then
                            NodoCurr.Parent.ImageIndex = 1
                            NodoCurr.ImageIndex = 1
                            If NodoCurr.Name = "Ev" & 3513 Then
                                'nodo armato
                                NodoTmp = Me.trvwEvUscita(0).Nodes.Find("Ev" & 3513, True)(0)
                                NodoTmp.ImageIndex = NodoCurr.ImageKey
                                NodoTmp.Parent.ImageIndex = NodoTmp.ImageKey
                            End If
                            CurrEvMem = NumRa
                        ElseIf CurrEvMem = -1 Then
                            NodoCurr.ImageIndex = -1
                        End If
                    End If
                    NodoCurr = Nothing
                Next IndexEv
            Case PanelFamily.DEFENDER

                ' Evento(0) holds the number of events. Each key from GetEventiUscita is marked, in
                ' either tree, together with its parent, and its grandparent when one exists.
                If LclUscita.EvAnomalie(0) > 0 Then
                    For Idx As Short = 0 To LclUscita.EvAnomalie(0) - 1
                        'numero nodi da analizzare
                        NodoCurr = FindNode(Me.trvwEvUscita(0).Nodes, LclUscita.GetEventiUscita(Idx), True)
                        If NodoCurr Is Nothing Then NodoCurr = FindNode(Me.trvwEvUscita(1).Nodes, LclUscita.GetEventiUscita(Idx), True)
                        If NodoCurr IsNot Nothing Then
                            NodoCurr.ImageIndex = 1
                            NodoCurr.Parent.ImageIndex = 1
                            If NodoCurr.Parent.Parent IsNot Nothing Then
                                NodoCurr.Parent.Parent.ImageIndex = 1
                            End If
                        End If
                        NodoCurr = Nothing
                    Next Idx
                End If
        End Select

    End Sub

    Private Sub ImpostaEventiCanale()

        Dim Index As Short
        Dim NodoCurr As TreeNode
        Dim LclLinea As CLinea = Nothing
        Dim Assegnata As Boolean

        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64
                ' Event slots here are 1-based and zero means unused; the node key is "Ev" plus
                ' the event number plus 3000.
                For Index = 1 To Costanti.NMAX_EV_CANALE_SEL
                    If LclCanale.Evento(Index) > 0 Then
                        NodoCurr = modCE64.FindNode(Me.trvwEvCanale.Nodes, "Ev" & LclCanale.Evento(Index) + 3000, True)
                        If NodoCurr IsNot Nothing Then
                            NodoCurr.ImageIndex = 1
                            NodoCurr.Parent.ImageIndex = 1
                            ' EvCanaleSel is a form-wide counter like EvSelezionati and is not
                            ' reset here.
                            EvCanaleSel = EvCanaleSel + 1
                        End If
                        NodoCurr = Nothing
                        If EvCanaleSel < 0 Then
                            EvCanaleSel = 0
                        End If
                    End If
                Next Index
            Case PanelFamily.DEFENDER
                ' Evento(1) holds the number of events for this family, and GetEventiCanale is
                ' read from 0 to that count minus one.
                If LclCanale.Evento(1) > 0 Then
                    For Index = 0 To LclCanale.Evento(1) - 1
                        'numero nodi da analizzare

                        NodoCurr = modCE64.FindNode(Me.trvwEvCanale.Nodes, VB6.Format(LclCanale.GetEventiCanale(Index)), True)
                        If NodoCurr IsNot Nothing Then
                            NodoCurr.ImageIndex = 1
                            NodoCurr.Parent.ImageIndex = 1
                            If NodoCurr.Parent.Parent IsNot Nothing Then
                                NodoCurr.Parent.Parent.ImageIndex = 1
                            End If
                        End If

                        NodoCurr = Nothing

                    Next Index
                    ' Assegnata starts True and turns False at the first assigned line of the
                    ' channel's area whose node is unmarked; if no line belongs to that area it
                    ' stays True and the summary node is marked.
                    Assegnata = True
                    For Index = 1 To Costanti.NMAX_LINEE
                        If CentraleCorrente IsNot Nothing Then
                            LclLinea = CentraleCorrente.Linee.Item("L" & VB6.Format(Index, "00"))
                        End If
                        If LclLinea IsNot Nothing Then
                            If LclLinea.Assegnata Then
                                If LclLinea.Area = LclCanale.Area Then
                                    ' Line nodes are keyed by a prefix character and the 0-based
                                    ' line number, so line "L05" with prefix 2 gives Chr(2) &
                                    ' Chr(4).
                                    NodoCurr = modCE64.FindNode(Me.trvwEvCanale.Nodes, Chr(2) & Chr(Index - 1), True)
                                    If NodoCurr.ImageIndex = -1 Then
                                        Assegnata = False
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Next Index
                    If Assegnata Then
                        'tutte le linee sono OFF
                        NodoCurr = modCE64.FindNode(Me.trvwEvCanale.Nodes, "EV_ALLARME_LINEE_ALL_OFF", True)
                        NodoCurr.ImageIndex = 1
                    End If
                    ' The same check is run again with prefix 3 to decide the all-ON summary node.
                    Assegnata = True
                    For Index = 1 To Costanti.NMAX_LINEE
                        If CentraleCorrente IsNot Nothing Then
                            LclLinea = CentraleCorrente.Linee.Item("L" & VB6.Format(Index, "00"))
                        End If
                        If LclLinea IsNot Nothing Then
                            If LclLinea.Assegnata Then
                                If LclLinea.Area = LclCanale.Area Then
                                    NodoCurr = modCE64.FindNode(Me.trvwEvCanale.Nodes, Chr(3) & Chr(Index - 1), True)
                                    If NodoCurr.ImageIndex = -1 Then
                                        Assegnata = False
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Next Index
                    If Assegnata Then
                        'tutte le linee sono ON
                        NodoCurr = modCE64.FindNode(Me.trvwEvCanale.Nodes, "EV_ALLARME_LINEE_ALL_ON", True)
                        NodoCurr.ImageIndex = 1
                    End If
                End If

        End Select

    End Sub

    Private Sub ImpostaUtenteAzione()
        Dim Index As Short

        Dim UtenteTmp As CUtente
        If CentraleCorrente IsNot Nothing Then

            Select Case fmainform.FamigliaCentrale
                Case PanelFamily.CE64
                    Me.cmbAzioneCMD.Items.Clear()
                    ' Index counts the items added so far, so each ItemData is set on the item
                    ' just added; users from other areas or inactive users add no item and do not
                    ' move it.
                    Index = 0
                    For Each UtenteTmp In CentraleCorrente.Utenti
                        If LclAzione.Area = UtenteTmp.Area And UtenteTmp.Attivo Then
                            Me.cmbAzioneCMD.Items.Add(UtenteTmp.Nome)
                            ' rimappo il codice dell'utente
                            If UtenteTmp.Numero > Costanti.NMAX_UTENTI Then
                                VB6.SetItemData(Me.cmbAzioneCMD, Index, UtenteTmp.Numero + Costanti.NMAX_UTENTI_PROTOCOLLO - Costanti.NMAX_UTENTI)
                            Else
                                VB6.SetItemData(Me.cmbAzioneCMD, Index, UtenteTmp.Numero)
                            End If
                            Index = Index + 1
                        End If
                    Next UtenteTmp

                Case PanelFamily.DEFENDER
                    Me.cmbAzioneCMD.Items.Clear()
                    Index = 0
                    For Each UtenteTmp In CentraleCorrente.Utenti
                        ' DEFENDER also leaves out users of Tipo 0.
                        If LclAzione.Area = UtenteTmp.Area And UtenteTmp.Attivo And UtenteTmp.Tipo <> 0 Then
                            Me.cmbAzioneCMD.Items.Add(UtenteTmp.Nome)
                            VB6.SetItemData(Me.cmbAzioneCMD, Index, UtenteTmp.Numero)
                            Index = Index + 1
                        End If
                    Next UtenteTmp
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The action combo is emptied even when no panel is loaded, so it never shows outputs from an
    ''' earlier panel.
    ''' </summary>
    Private Sub ImpostaUscitaAzione()
        Dim Index As Short
        Dim UsciteTmp As CUscita

        Me.cmbAzioneCMD.Items.Clear()
        Index = 0
        If CentraleCorrente IsNot Nothing Then
            For Each UsciteTmp In CentraleCorrente.Uscite
                ' Outputs of the action's area or of area &HFF qualify, and only those that are
                ' defined and not above NMAX_USCITE.
                If (UsciteTmp.Area = LclAzione.Area Or UsciteTmp.Area = &HFF) And UsciteTmp.Definita And UsciteTmp.Numero <= Costanti.NMAX_USCITE Then
                    If UsciteTmp.Manuale Then
                        Me.cmbAzioneCMD.Items.Add(UsciteTmp.Nome & " - " & UsciteTmp.IDChar & VB6.Format(UsciteTmp.Numero, "00"))

                        ' ItemData carries the output number, so the selected combo entry gives
                        ' back the output without parsing its text.
                        VB6.SetItemData(Me.cmbAzioneCMD, Index, UsciteTmp.Numero)
                        Index = Index + 1
                    End If
                End If
            Next UsciteTmp
        End If
    End Sub

    Private Sub ImpostaSTastoUscita(ByRef Index As Short)

        Dim UsciteTmp As CUscita
        Dim Mask As Byte

        If CentraleCorrente IsNot Nothing Then
            Select Case fmainform.FamigliaCentrale
                Case PanelFamily.CE64
                    ' Only the combo at the given index is refilled; the other super-key combo
                    ' keeps its items.
                    Me.cmbCmdSuperTasto(Index).Items.Clear()
                    For Each UsciteTmp In CentraleCorrente.Uscite
                        If UsciteTmp.Definita And UsciteTmp.Manuale Then
                            If UsciteTmp.Area <> &HFF Then
                                ' Area n maps to bit n - 1 of the keypad mask, so area 3 gives
                                ' mask 4; for area &HFF the mask keeps its previous value, but the
                                ' test below passes anyway.
                                Mask = CByte(2 ^ (UsciteTmp.Area - 1))
                            End If
                            ' An output is offered when the keypad's area mask contains the
                            ' output's area bit, or when the output has area &HFF.
                            If UsciteTmp.Area = &HFF Or (LclTastiera.AreeTastiera And Mask) = Mask Then
                                ' The ListBoxItem pairs the shown text with the output number,
                                ' which the selected item then carries back.
                                Me.cmbCmdSuperTasto(Index).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(UsciteTmp.Nome & " - " & UsciteTmp.IDChar & VB6.Format(UsciteTmp.Numero, "00"), UsciteTmp.Numero))
                            End If
                        End If
                    Next UsciteTmp

                Case PanelFamily.DEFENDER
                    Me.cmbCmdSuperTasto(Index).Items.Clear()
                    For Each UsciteTmp In CentraleCorrente.Uscite
                        ' Unlike CE64, this family limits outputs to NMAX_USCITE and puts the
                        ' code before the name.
                        If UsciteTmp.Definita And UsciteTmp.Numero <= Costanti.NMAX_USCITE And UsciteTmp.Manuale Then
                            Me.cmbCmdSuperTasto(Index).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(UsciteTmp.IDChar & VB6.Format(UsciteTmp.Numero, "00") & " - " & UsciteTmp.Nome, UsciteTmp.Numero))
                        End If

                    Next UsciteTmp
            End Select
        End If
    End Sub


End Class
