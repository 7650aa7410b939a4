' Works out which add and delete buttons to enable for the node selected in a tree view. It also
' fills the two lists of lines and areas that are in or out of the current partition, removes a
' partition or output from every user's lists, and handles the LED selector buttons. Every routine
' reads the shared CentraleCorrente object. Most return early when it is Nothing, and the tree
' logic also depends on fmainform.FamigliaCentrale and fmainform.Modello. The list filling reads
' LclPartizione, so that must be set before InitLineeAssociate runs. The LED handler writes
' NumeroLed and then calls RiempiCampi, which redraws the fields for the chosen LED.
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form
#Region "Definizione variabili"

#End Region

    ''' <summary>
    ''' La proceduta determina il comportamento dei pulsanti + / -, 
    ''' in base al nodo selezionato nella Treerviewe 
    ''' </summary>
    ''' <param name="tvwCorr"> Treeview sul quale operare (trvwCentrale / Periferiche / Dispositivi)</param>
    ''' <param name="lclAdd">TRue-->Abilita Aggiungi, False-->Disabilitato</param>
    ''' <param name="lclDel">TRue-->Abilita Cancella, False-->Disabilitato</param>
    ''' <param name="Num">Numero di Elementi Aggiuntivi (esempio -->linee Esp ,espansioni .....)</param>
    Public Sub ImpostaAddDelete(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef lclAdd As Boolean, ByRef lclDel As Boolean, ByRef Num As Short)

        ' With no current panel the routine returns before Num is reset, so lclAdd, lclDel and Num
        ' all keep whatever the caller passed in.
        If CentraleCorrente Is Nothing Then Exit Sub

        Dim Num_Mod_Rel As Short
        Dim Dispo As CTastiera
        'assegno il valore di nodo centrale corrente (trvwCentrale)al nodo di oggetto 
        Dim NodoSelez As TreeNode
        Dim MPE As CModuloEsterno
        ' Num is cleared first, so every branch that does not set it returns 0. Only the
        ' input-module and output-module container branches change it, to 2 and 1.
        Num = 0
        'determino il nodo corrente di trvwcentrale
        NodoSelez = tvwCorr.SelectedNode
        'determino oggetto correte
        Select Case Microsoft.VisualBasic.Left(NodoSelez.Name, 1)
            ' Each branch below sets only the flags it cares about. Because the flags are ByRef, a
            ' flag a branch does not touch keeps the caller's value, so the caller should set both
            ' before calling.
            Case "Y" 'oggetto centrale
                ' Adding areas is decided only on the trvwCentrale tree. On any other tree this
                ' branch leaves lclAdd untouched, and lclDel is never set here.
                If tvwCorr.Name = "trvwCentrale" Then
                    ' Only an operator at installer level may add areas. Even then it is allowed
                    ' only while PrimaAreaLibera still finds a free area.
                    If OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TInstallatore Then
                        If CentraleCorrente.PrimaAreaLibera Is Nothing Then
                            lclAdd = False
                        Else
                            lclAdd = True
                        End If
                    Else
                        lclAdd = False
                    End If
                End If
                'non consenctire la Cancelllazione
            Case "A" 'aree
                'determinare il nodo selezionato
                If Microsoft.VisualBasic.Left(NodoSelez.Parent.Name, 1) = "Y" Then 'In centatrle
                    'verificare se successivo continuo
                    Select Case CInt(Microsoft.VisualBasic.Right(NodoSelez.Name, 2))
                        ' The last two characters of the node name are read as the area number, so
                        ' names must end in two digits or CInt throws.
                        Case 1
                            'l'area 1 non si puo cancellare
                            lclDel = False
                        ' Only the highest defined area may be deleted, which keeps the areas
                        ' contiguous. If PrimaAreaLibera.Numero is 5, only a node ending in "04"
                        ' gets lclDel = True. If no area is free, only the area numbered NMAX_AREE
                        ' qualifies.
                        Case Else
                            'verificare se c'è una successiva 
                            If CentraleCorrente.PrimaAreaLibera Is Nothing Then
                                'verificare se è l''ultima
                                If CInt(Microsoft.VisualBasic.Right(NodoSelez.Name, 2)) = NMAX_AREE Then
                                    lclDel = True
                                Else
                                    lclDel = False
                                End If
                            ElseIf CentraleCorrente.PrimaAreaLibera.Numero - 1 = CInt(Microsoft.VisualBasic.Right(NodoSelez.Name, 2)) Then
                                'verificare se è l'ultima
                                lclDel = True
                            Else
                                lclDel = False
                            End If
                    End Select
                ElseIf Microsoft.VisualBasic.Left(NodoSelez.Parent.Name, 1) = "L" Then
                    ' An area shown under a line node cannot be deleted from there, but one shown
                    ' under a partition node can be.
                    lclDel = False
                ElseIf Microsoft.VisualBasic.Left(NodoSelez.Parent.Name, 1) = "P" Then
                    lclDel = True
                Else
                    lclDel = False
                End If
            ' A second character of "A" marks the add-partition node, and it is enabled only while
            ' a free partition exists. Any other "P" node is a partition itself, looked up in
            ' CentraleCorrente.Partizioni by its full node name.
            Case "P" 'oggetto partizione
                'se debbo aggiungere
                If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "A" Then
                    If CentraleCorrente.PrimaPartizioneLibera Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If
                Else
                    lclAdd = True
                    ' Adding lines under a partition depends on PrimaLineaDisponibile finding a
                    ' free line for that partition. lclAdd is set to True just above and then
                    ' overwritten here in both cases.
                    If CentraleCorrente.PrimaLineaDisponibile(CType(CentraleCorrente.Partizioni(NodoSelez.Name), CPartizione)) Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If
                    ' On the Plus model a partition can never be deleted. On any other model it
                    ' always can.
                    If fmainform.Modello = Pelromex.Utils.PanelModel.Plus Then
                        lclDel = False
                    Else
                        lclDel = True
                    End If
                End If

            Case "L" 'oggeto linea
                ' The rules are checked in order and the first match wins. "A" in the second
                ' character is the add-line node, and a line under a partition is always
                ' deletable. A line whose characters 2-3 equal NMAX_MODULI_INPUT, or whose last
                ' two equal NMAX_LINEE + 1, is never deletable. Any other line is decided by the
                ' panel family.
                If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "A" Then
                    If CentraleCorrente.PrimaLineaNonAssegnata Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If
                ElseIf Microsoft.VisualBasic.Mid(NodoSelez.Parent.Name, 1, 1) = "P" Then 'in caso di nodo condizionatore di linee verificare che ci possano essere altre linee
                    lclDel = True
                ElseIf CInt(Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 2)) = NMAX_MODULI_INPUT Then
                    lclDel = False
                ElseIf CDbl(Microsoft.VisualBasic.Right(NodoSelez.Name, 2)) = NMAX_LINEE + 1 Then
                    lclDel = False
                Else
                    ' Families other than CE64 and DEFENDER leave lclDel unchanged. DEFENDER is the
                    ' CE64TPZ of the "N" and "R" cases below: its channels are its modules'.
                    Select Case fmainform.FamigliaCentrale 'verificare che il modello sia diverso da Large .....
                        Case Pelromex.Utils.PanelFamily.CE64
                            lclDel = True
                        Case Pelromex.Utils.PanelFamily.DEFENDER
                            lclDel = False
                    End Select
                End If
            ' A second character of "Y" marks the input-module container. When a free input module
            ' exists, add is enabled and Num = 2 reports the extra elements to the caller.
            Case "I" 'elementi Input
                If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "Y" Then
                    If CentraleCorrente.PrimoModuloINLibero Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                        Num = 2
                    End If
                ElseIf Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) <> "Y" Then
                    'case moduli di input
                    If CInt(Microsoft.VisualBasic.Right(NodoSelez.Name, 2)) = NMAX_MODULI_INPUT Then
                        lclDel = False
                    Else
                        lclDel = True
                    End If
                End If
            ' For output nodes, "A" always enables add. "Y" enables add only when a free output
            ' module exists, and then sets Num = 1. Any other node can be deleted unless its
            ' suffix equals NMAX_MODULI_OUTPUT.
            Case "O"
                'case moduli di output
                If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "A" Then
                    lclAdd = True
                ElseIf Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "Y" Then
                    If CentraleCorrente.PrimoModuloOutLibero Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                        Num = 1
                    End If
                ElseIf Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) <> "Y" Then
                    If CInt(Microsoft.VisualBasic.Right(NodoSelez.Name, 2)) = NMAX_MODULI_OUTPUT Then
                        lclDel = False
                    Else
                        lclDel = True
                    End If
                End If
            Case "U" 'elementi Out 
                'determinare il nodo selezionato
                If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "Y" Then 'controllo esistennza di uscite non associate
                    If CentraleCorrente.PrimaUscitaNonAssegnata Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If
                ElseIf CDbl(Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1)) = NMAX_MODULI_OUTPUT Then
                    lclDel = False
                ElseIf Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) <> "Y" Then
                    ' One family allows deleting outputs and the other forbids it. Any family not
                    ' listed leaves lclDel as passed.
                    Select Case fmainform.FamigliaCentrale 'in caso di nodo condizionatore di uscite verificare che ck possano essere altre uscite
                        Case Pelromex.Utils.PanelFamily.CE64
                            lclDel = True
                        Case Pelromex.Utils.PanelFamily.DEFENDER
                            lclDel = False
                    End Select
                End If
            Case "X"
                ' Users can be added while PrimoUtenteNonDefinito finds an undefined user. A "Y"
                ' node sets neither flag.
                If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "A" Then 'aggiungere Utente
                    If CentraleCorrente.PrimoUtenteNonDefinito Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If
                    'cancellare utente
                ElseIf Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) <> "Y" Then
                    'impedire La cancellazione della master del manager della tastiera
                    If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "M" Or Microsoft.VisualBasic.Right(NodoSelez.Name, 2) = "TI" Or Microsoft.VisualBasic.Right(NodoSelez.Name, 2) = "TA" Then
                        lclDel = False
                    Else
                        lclDel = True
                    End If
                End If
            ' "Y" is the keyboard container, and add depends on PrimaTastieraLibera. For a
            ' keyboard node, the delete rule depends on the panel model.
            Case "T" 'Tastiere
                If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "Y" Then
                    If CentraleCorrente.PrimaTastieraLibera Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If
                ElseIf Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) <> "Y" Then
                    Select Case fmainform.Modello
                        ' On these two models any keyboard can be deleted.
                        Case Pelromex.Utils.PanelModel.B, Pelromex.Utils.PanelModel.I 'Case EasyTec
                            lclDel = True
                        ' On these models the keyboard whose name ends in "0" is protected, and
                        ' every other keyboard can be deleted.
                        Case Pelromex.Utils.PanelModel.Plus, 6, 7, 10, 11
                            If CInt(Microsoft.VisualBasic.Right(NodoSelez.Name, 1)) = 0 Then
                                lclDel = False
                            Else
                                lclDel = True
                            End If
                        Case Else
                            ' On every other model, deletion is allowed only while at least two
                            ' keyboards have Presente set. This prevents removing the last
                            ' keyboard.
                            Dim CounTas As Short = 0
                            For Each Dispo In CentraleCorrente.Tastiere
                                If Dispo.Presente Then
                                    CounTas = CounTas + 1
                                End If
                            Next
                            If CounTas <= 1 Then
                                lclDel = False
                            Else
                                lclDel = True
                            End If
                    End Select
                End If
            Case "C" 'inseritore
                'determinare il nodo selezionato
                If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "Y" Then 'aggiungere
                    If CentraleCorrente.PrimoInseritoreLibero Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If
                ElseIf Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) <> "Y" Then 'Cancellare
                    ' The rule matches the area rule: only the highest defined unit may be
                    ' deleted. If PrimoInseritoreLibero.Numero is 3, the node ending "02" gives
                    ' Num_Mod_Rel = 2, and 2 + 1 = 3 enables delete. With none free, only suffix
                    ' NMAX_INSERITORI - 1 can be deleted.
                    Num_Mod_Rel = CInt(Microsoft.VisualBasic.Right(NodoSelez.Name, 2))
                    If CentraleCorrente.PrimoInseritoreLibero Is Nothing Then
                        If Num_Mod_Rel = NMAX_INSERITORI - 1 Then
                            lclDel = True
                        Else
                            lclDel = False
                        End If
                    ElseIf CentraleCorrente.PrimoInseritoreLibero.Numero = Num_Mod_Rel + 1 Then
                        lclDel = True
                    Else
                        lclDel = False
                    End If
                End If
            Case "H" 'moduli audio
                If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "Y" Then
                    If CentraleCorrente.PrimoModuloAudioLibero Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If
                ElseIf Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) <> "Y" Then
                    ' Audio modules follow the same highest-only rule, here with
                    ' PrimoModuloAudioLibero and NMAX_AUDIO.
                    Num_Mod_Rel = CInt(Microsoft.VisualBasic.Right(NodoSelez.Name, 2))
                    If CentraleCorrente.PrimoModuloAudioLibero Is Nothing Then
                        If Num_Mod_Rel = NMAX_AUDIO - 1 Then
                            lclDel = True
                        Else
                            lclDel = False
                        End If
                    ElseIf CentraleCorrente.PrimoModuloAudioLibero.Numero = Num_Mod_Rel + 1 Then
                        lclDel = True
                    Else
                        lclDel = False
                    End If
                End If
            Case "G"
                If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "A" Then 'aggiungere azione
                    ' The last character of the node name is passed as a Short to
                    ' PrimaAzioneNonDefinita. Add is enabled only when that call finds an
                    ' undefined action. Nodes without "A" set neither flag.
                    If CentraleCorrente.PrimaAzioneNonDefinita(CShort(Microsoft.VisualBasic.Right(NodoSelez.Name, 1))) Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If
                End If
            Case "Z" 'IN tale caso il pulsante Del è sempre abilitato
                'case audio
                lclDel = True

            Case "N" 'case canali PC
                ' The plant's channels are a CE64's, a module's (CCTBUS) a DEFENDER's, as the channel
                ' page has them; the outputs' case above and the connections' below follow the same two.
                Select Case fmainform.FamigliaCentrale
                    Case Pelromex.Utils.PanelFamily.CE64
                        If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "A" Then
                            If CentraleCorrente.PrimoCanaleNonAttivo Is Nothing Then
                                lclAdd = False
                            Else
                                lclAdd = True
                            End If
                        ElseIf Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) <> "A" Then
                            ' On a CE64, PC channels cannot be deleted on the Plus model.
                            If fmainform.Modello = Pelromex.Utils.PanelModel.Plus Then
                                lclDel = False
                            Else
                                lclDel = True
                            End If
                        End If
                    Case Pelromex.Utils.PanelFamily.DEFENDER
                        If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "A" Then
                            ' On a DEFENDER, channels belong to the module named by the last
                            ' character. If GetMPE returns nothing, lclAdd stays as passed.
                            MPE = CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(NodoSelez.Name, 1)))
                            If Not MPE Is Nothing Then
                                If CType(MPE, CCTBUS).PrimoCanaleNonAttivo Is Nothing Then
                                    lclAdd = False
                                Else
                                    lclAdd = True
                                End If
                            End If
                        ElseIf Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) <> "A" Then
                            ' A DEFENDER's channels are never deletable.
                            lclDel = False
                        End If
                End Select
            Case "R" 'case connessioni 
                Select Case fmainform.FamigliaCentrale
                    Case Pelromex.Utils.PanelFamily.CE64
                        ' "A" and "Y" nodes are add nodes for connections, enabled while
                        ' PrimaConnessioneDisponibile finds one. Any other connection node is
                        ' always deletable on this family.
                        If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "A" Or Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "Y" Then
                            If CentraleCorrente.PrimaConnessioneDisponibile Is Nothing Then
                                lclAdd = False
                            Else
                                lclAdd = True
                            End If
                        Else
                            lclDel = True
                        End If

                    Case Pelromex.Utils.PanelFamily.DEFENDER

                        ' On a DEFENDER, connections can be neither added nor deleted from the tree.
                        If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "A" Or Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "Y" Then
                            lclAdd = False
                        Else
                            lclDel = False
                        End If
                End Select

            Case "W"
                ' External modules can be added while PrimoModuloEsternoLibero finds one. Any
                ' other "W" node is always deletable.
                If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "A" Or Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "Y" Then
                    If CentraleCorrente.PrimoModuloEsternoLibero Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If
                Else
                    lclDel = True
                End If
                'Case moduli WL
            Case "k", "s", "u", "t"
                If Microsoft.VisualBasic.Mid(NodoSelez.Name, 2, 1) = "A" Then
                    ' The module is found from the node's last character. If GetMPE returns
                    ' Nothing, Exit Select leaves lclAdd as passed.
                    Dim MWL As CModuloEsterno = CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(NodoSelez.Name, 1)))
                    If IsNothing(MWL) Then Exit Select
                    ' Only a module with Tipo = 2 is treated as CModuloWL. Its PrimoDeviceLibero
                    ' receives the node's first letter, so each of the four letters checks its own
                    ' kind of free device.
                    If MWL.Tipo = 2 Then
                        If CType(MWL, CModuloWL).PrimoDeviceLibero(Microsoft.VisualBasic.Left(NodoSelez.Name, 1), CentraleCorrente) Is Nothing Then
                            lclAdd = False
                        Else
                            lclAdd = True
                        End If
                    End If
                ElseIf Mid(NodoSelez.Name, 4, 1) = "w" Then
                    lclDel = True
                End If
            ' Any unknown prefix disables both buttons. This is the only branch that sets both
            ' flags to False.
            Case Else
                lclDel = False
                lclAdd = False
        End Select
    End Sub

    Public Sub InitLineeAssociate()
        ' Both lists are emptied before the check for a current panel, so with no panel they are
        ' left empty rather than stale.
        lstLineeAssociate(0).Items.Clear()
        lstLineeAssociate(1).Items.Clear()
        If CentraleCorrente Is Nothing Then Exit Sub

        ' Only lines that are assigned, numbered up to NMAX_LINEE, and in the same area as
        ' LclPartizione are listed. Index 0 gets the lines in the partition and index 1 the rest.
        For Each Lineaccia As CLinea In CentraleCorrente.Linee
            If Lineaccia.Assegnata Then
                If Lineaccia.Numero <= NMAX_LINEE Then
                    If Lineaccia.Area = LclPartizione.Area Then
                        Dim nB As Long 'int veccio
                        ' Lineaccia.Partizione is a bit mask with bit (partition number - 1). For
                        ' partition 3, nB = 4, so a mask of 5 lists the line in index 0, and a
                        ' mask of 2 lists it in index 1.
                        nB = 2 ^ (LclPartizione.Numero - 1)
                        If (Lineaccia.Partizione And (nB)) = nB Then
                            lstLineeAssociate(0).Items.Add("L" & Lineaccia.Numero.ToString("00") & " : " & Lineaccia.Nome & " - " & Lineaccia.IDChar & Lineaccia.Numero.ToString("00"))

                        Else
                            lstLineeAssociate(1).Items.Add("L" & Lineaccia.Numero.ToString("00") & " : " & Lineaccia.Nome & " - " & Lineaccia.IDChar & Lineaccia.Numero.ToString("00"))
                        End If
                    End If
                End If
            End If
        Next
        'visualizzare aree
        Dim Areaccia As CArea
        Dim nBitOr As Byte
        ' Defined areas with a non-zero Dipendenza are also listed. This happens only when that
        ' mask has the bit for LclPartizione's area set.
        For Each Areaccia In CentraleCorrente.Aree
            If Areaccia.Definita Then 'an area dependence 
                If Areaccia.Dipendenza <> 0 Then
                    'controllo appartenemza Area alla dipendenza dell'area corrente
                    If LclPartizione.Area = NMAX_AREE Then
                        ' The area numbered NMAX_AREE uses the fixed value 128. Any other area
                        ' uses 2 ^ (area - 1), so area 2 gives 2.
                        nBitOr = 128
                    Else
                        nBitOr = 2 ^ (LclPartizione.Area - 1)
                    End If
                    If (Areaccia.Dipendenza And (nBitOr)) = nBitOr Then
                        'visualizzare La partizione
                        Dim nB As Long
                        nB = 2 ^ (LclPartizione.Numero - 1)
                        ' PartAreaCom is read as a partition bit mask, just like the line mask
                        ' above, to choose between list 0 and list 1.
                        If (Areaccia.PartAreaCom And nB) = nB Then
                            lstLineeAssociate(0).Items.Add("A" & VB6.Format(Areaccia.Numero, "00") & " : " & Areaccia.Nome)
                        Else
                            lstLineeAssociate(1).Items.Add("A" & VB6.Format(Areaccia.Numero, "00") & " : " & Areaccia.Nome)
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes partition NPart from the manager-entry and disarmable lists of every user in area
    ''' nArea. The lists store partition number minus one, so NPart = 3 matches a stored 2.
    ''' </summary>
    Public Sub DissociaUtentePartizioni(ByVal NPart As Short, ByVal nArea As Short)
        Dim k As Short
        If CentraleCorrente Is Nothing Then Exit Sub
        For Each Utente As CUtente In CentraleCorrente.Utenti
            'controllo Appartenenza all'area
            If Utente.Area = nArea Then
                Dim nK As Short
                ' Only two families are handled. They differ only in the list length, 8 or
                ' NMAX_PARTIZIONI. Any other family leaves users unchanged.
                Select Case fmainform.FamigliaCentrale
                    Case Pelromex.Utils.PanelFamily.CE64T
                        For k = 1 To 8
                            'controllo Primo ingresso manager
                            If Utente.PartizioneIngombro(k) = NPart - 1 Then
                                For nK = k To 8
                                    Utente.PartizioneIngombro(nK) = Utente.PartizioneIngombro(nK + 1)
                                Next
                                Utente.PartizioneIngombro(8) = 255
                            End If
                            'controllo Primo ingresso manager
                            If Utente.PartizioniDisinseribili(k) = NPart - 1 Then
                                For nK = k To 8
                                    Utente.PartizioniDisinseribili(nK) = Utente.PartizioniDisinseribili(nK + 1)
                                Next
                                Utente.PartizioniDisinseribili(8) = 255
                            End If
                        Next

                    Case Pelromex.Utils.PanelFamily.CE64TPZ
                        For k = 1 To NMAX_PARTIZIONI
                            'controllo Primo ingresso manager
                            If Utente.PartizioneIngombro(k) = NPart - 1 Then
                                For nK = k To NMAX_PARTIZIONI
                                    Utente.PartizioneIngombro(nK) = Utente.PartizioneIngombro(nK + 1)
                                Next
                                Utente.PartizioneIngombro(NMAX_PARTIZIONI) = 255
                            End If
                            'controllo Primo ingresso manager
                            If Utente.PartizioniDisinseribili(k) = NPart - 1 Then
                                For nK = k To NMAX_PARTIZIONI
                                    Utente.PartizioniDisinseribili(nK) = Utente.PartizioniDisinseribili(nK + 1)
                                Next
                                Utente.PartizioniDisinseribili(NMAX_PARTIZIONI) = 255
                            End If
                        Next
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes output NOutPut from the controllable-output list of each user in area nArea. Passing
    ''' nArea = 255 applies it to every user regardless of area.
    ''' </summary>
    Public Sub DissociaUtenteUscite(ByVal NOutPut As Short, ByVal nArea As Short)
        Dim k As Short
        If CentraleCorrente Is Nothing Then Exit Sub
        For Each Utente As CUtente In CentraleCorrente.Utenti
            'controllo Appartenenza all'area
            If (Utente.Area = nArea) Or nArea = 255 Then
                For k = 1 To NMAX_USCITE_MANUALI

                    'controllo Primo ingresso manager
                    If Utente.UsciteControllabili(k) = NOutPut - 1 Then
                        Dim nK As Short
                        For nK = k To NMAX_USCITE_MANUALI - 1
                            Utente.UsciteControllabili(nK) = Utente.UsciteControllabili(nK + 1)
                        Next
                        Utente.UsciteControllabili(NMAX_USCITE_MANUALI) = 255
                    End If
                Next k
            End If
        Next
    End Sub

    ''' <summary>
    ''' The LED buttons act as a radio group. All are re-enabled, then the clicked one is disabled
    ''' to show it is selected.
    ''' </summary>
    Private Sub cmdLed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdled.Click
        Dim Index As Short = cmdled.GetIndex(eventSender)
        Dim i As Byte
        Dim MPE As CTastiera
        MPE = Nothing
        For i = 0 To cmdled.Count() - 1
            cmdled(i).Enabled = True
        Next i
        If Not CentraleCorrente Is Nothing Then MPE = CentraleCorrente.Tastiere(NodoCorrente.Name)
        ' Indexes 0 to 3 select LEDs 1 to 4, and index 4 sets NumeroLed to 0. Each case then calls
        ' RiempiCampi("T", 6), which reloads the fields for the chosen LED.
        Select Case Index
            Case 0
                cmdled(Index).Enabled = False
                NumeroLed = 1
                RiempiCampi("T", 6)
            Case 1
                cmdled(Index).Enabled = False
                NumeroLed = 2
                RiempiCampi("T", 6)
            Case 2
                cmdled(Index).Enabled = False
                NumeroLed = 3
                RiempiCampi("T", 6)
            Case 3
                cmdled(Index).Enabled = False
                NumeroLed = 4
                RiempiCampi("T", 6)
            Case 4
                cmdled(Index).Enabled = False
                NumeroLed = 0
                RiempiCampi("T", 6)
        End Select
    End Sub
End Class
