' Assigns configuration items from the document list view to the panel's trees. Selecting an item
' in lsvwDocument stores it in ItemCorr, and double-clicking it attaches that item to the tree
' node currently held in NodoCorrente. The double-click handler switches on the first letter of
' the item's name and on the prefix of the target node's name. Depending on the target, the item
' is either attached (area, partition mask or presence flags set and a tree node added) or
' detached (flags cleared and an early return). Input and output modules go through
' Aggiungi_MOD_IN and Aggiungi_MOD_OUT, which also rebuild the module grid and the list of
' associable lines or outputs.
Imports Microsoft.VisualBasic.Compatibility
Imports UserCE64T
Imports ProtocolloTelegestione
Imports RepositoryBrowser
Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the audio module last handled by the "H" case of the double-click handler.
    ''' </summary>
    Dim LclModuloAudio As CMicrofono

    ''' <summary>
    ''' The list item currently selected in lsvwDocument, kept up to date by the
    ''' SelectedIndexChanged handler and read by the double-click handler.
    ''' </summary>
    Dim ItemCorr As ListViewItem
    ''' <summary>
    ''' Marks the output module present with NU outputs, 8 by default, and adds its node under
    ''' NodoCorrente in trvw. It then uses that new node to fill grdModuloOUT and the list of
    ''' associable outputs.
    ''' </summary>
    Sub Aggiungi_MOD_OUT(ByRef LclModulo As CModuloInOut, ByVal NodoCorrente As TreeNode, ByRef trvw As TreeView, Optional ByVal NU As Integer = 8)
        'tengo conto di quante uscite deve interagire
        LclModulo.Presente = True
        LclModulo.NUscite = NU
        '******************************************************
        'Aggiungo sull'albero il modulo
        LclModulo.AggiungiNodo(trvw, NodoCorrente)
        ' The new node is found by its key, "O" plus the two-digit module number, so module 3
        ' gives "O03". Find searches the whole subtree and element 0 is the first match, so
        ' AggiungiNodo must already have created it or the indexing throws.
        NodoCorrente = NodoCorrente.Nodes.Find("O" & VB6.Format(LclModulo.Numero, "00"), True)(0)
        'Riempie il griglia
        RiempigrdModulo(grdModuloOUT, CentraleCorrente.Uscite, NodoCorrente)
        'Riempie la lista delle uscite assocaibili preselezionando quelle gia nel modulo
        InitLUAssociabili(0, lstUsciteAssociabili, CentraleCorrente.Uscite)
        ' Runs after both the grid and the associable list have been filled, because it takes both
        ' as input.
        AutoAssociaLU(grdModuloOUT, lstUsciteAssociabili, CentraleCorrente.Uscite)
        '*******************************************************
    End Sub
    ''' <summary>
    ''' Input-module counterpart of Aggiungi_MOD_OUT: it sets NL lines, 8 by default, adds the node
    ''' and fills grdModuloIN and the associable-line list from the node keyed "I" plus the
    ''' two-digit module number.
    ''' </summary>
    Sub Aggiungi_MOD_IN(ByRef LclModulo As CModuloInOut, ByVal NodoCorrente As TreeNode, ByRef trvw As TreeView, Optional ByVal NL As Integer = 8)
        'tengo conto di quante linee deve interagire
        LclModulo.NLinee = NL
        LclModulo.Presente = True
        '******************************************************
        'Aggiungo sull'albero il modulo
        LclModulo.AggiungiNodo(trvw, NodoCorrente)
        ' Clears the shared current-line variable so no line from an earlier operation is treated
        ' as current while the input grid is rebuilt.
        LclLinea = Nothing
        NodoCorrente = NodoCorrente.Nodes.Find("I" & VB6.Format(LclModulo.Numero, "00"), True)(0)
        'Riempie il griglia
        RiempigrdModulo(grdModuloIN, CentraleCorrente.Linee, NodoCorrente)
        'Riempie la lista delle linee assocaibili preselezionando quelle gia nel modulo
        InitLUAssociabili(0, lstLineeAssociabili, CentraleCorrente.Linee)
        AutoAssociaLU(grdModuloIN, lstLineeAssociabili, CentraleCorrente.Linee)
        '*******************************************************
    End Sub

    ''' <summary>
    ''' Attaches ItemCorr to NodoCorrente according to the item's kind and the target node's kind. A
    ''' target that does not fit makes the handler leave early, often after marking the item
    ''' unassigned or absent.
    ''' </summary>
    Private Sub lsvwDocument_DoubleClick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles lsvwDocument.DoubleClick
        Dim NL As Byte
        Dim NoArea As Byte
        Dim Item As Short 'Indice alla collection/Item alla Listview/Treeview
        Dim APar As Long
        Dim LclPartDaAdd As CPartizione
        Dim ColUsciteAssociabili As Collection
        Dim MPE As CModuloEsterno
        Dim MPEVirtuale As CModuloVirtuale
        Dim DispositivoWL As CWLDevice

        MPEVirtuale = Nothing

        ' Nothing happens unless both a target node and a current panel are set.
        If (NodoCorrente IsNot Nothing) And (CentraleCorrente IsNot Nothing) Then 'verifica importante da fare

            ' Item is the numeric value of the item name's last two characters, so "P07" gives 7;
            ' Val yields 0 for non-numeric text. Some cases index their collection with it
            ' directly, the module cases add one, and the name-keyed cases ignore it.
            Item = CInt(Val(Strings.Right(ItemCorr.Name, 2)))


            'qui fa l'aggiunta ai due treeview

            Select Case Strings.Left(ItemCorr.Name, 1)
                ' Areas: a "Y" node defines the area, while any other node is treated as an area
                ' node under a partition and may gain a dependency link.
                Case "A"
                    LclArea = CentraleCorrente.Aree.Item(Item)
                    'Aggiunge i nodi alle Aree. Dovra gestirne anche le esclusioni
                    If Strings.Left(NodoCorrente.Name, 1) = "Y" Then
                        'qui si definisce l'Area
                        LclArea.Definita = True
                        'Verifica se un utente relazionato esiste
                        LclUtente = CentraleCorrente.Utenti.Item("XM" & VB6.Format(LclArea.Numero, "0"))
                        ' The related user is keyed "XM" plus the one-digit area number and is
                        ' activated only if the collection returns one.
                        If LclUtente IsNot Nothing Then LclUtente.Attivo = LclArea.Definita
                        ' The current operator's level and options are passed along when the area
                        ' node is added.
                        LclArea.AggiungiNodo(trvwCentrale, NodoCorrente, OperatoreCorrente.Livello, OperatoreCorrente.Opzioni)
                    Else
                        ' NoArea comes from the target node's last two digits, and APar is that
                        ' area's bit; NoArea 3 gives APar 4.
                        NoArea = CByte(Strings.Right(NodoCorrente.Name, 2))
                        APar = CLng(2 ^ (NoArea - 1))
                        ' Only a defined area with a non-zero Dipendenza mask is linked. Otherwise
                        ' nothing changes and the handler falls through to InitListaSottoNodi
                        ' without sorting.
                        If (LclArea.Definita) And (LclArea.Dipendenza > 0) Then
                            'qui gestisce le dipendenze tra Aree
                            Dim NoPart As Short
                            ' The partition number is the parent node's last two digits.
                            NoPart = CShort(Strings.Right(NodoCorrente.Parent.Name, 2))
                            ' The link is allowed only if that partition's bit is set in
                            ' Dipendenza. NoPart 2 tests bit value 2, so Dipendenza 6 passes and 5
                            ' does not.
                            If (CLng(LclArea.Dipendenza) And CLng(2 ^ (NoPart - 1))) = 2 ^ (NoPart - 1) Then
                                'Aggiunge la partizione alle Aree consentite
                                LclArea.PartAreaCom = LclArea.PartAreaCom Or APar
                                ' The child key packs area, partition and item as three two-digit
                                ' fields, such as "A030205", and the node uses image index 26.
                                NodoCorrente.Nodes.Add("A" & VB6.Format(NoArea, "00") & VB6.Format(NoPart, "00") & VB6.Format(Item, "00"), ItemCorr.Text, 26)
                            Else
                                'Cerca di togliere anche se non doveva essere presente
                                Exit Sub
                            End If
                        End If
                    End If
                ' A partition dropped on a "PA" node takes that node's two-digit area number and
                ' is added as a child. Dropped anywhere else, it becomes unassigned and the
                ' handler returns before the refresh.
                Case "P"
                    '**************
                    LclPartizione = CentraleCorrente.Partizioni.Item(Item)
                    'Aggiunge i nodi alle Partizioni da gestirne anche le dipendenze non le Accensioni
                    'solo per visualizzazione
                    If Strings.Left(NodoCorrente.Name, 2) = "PA" Then
                        'Se area associata aggiungi la partizione
                        LclPartizione.Area = CByte(CInt(Strings.Right(NodoCorrente.Name, 2)))
                        LclPartizione.Assegnata = True
                        LclPartizione.AggiungiNodo(trvwCentrale, NodoCorrente, CPartizione.Relationship.Child)
                    Else
                        LclPartizione.Assegnata = False
                        Exit Sub

                    End If

                    '**************
                Case "L"
                    ' Lines accept an "LA" area node, a partition node, or nothing else; every
                    ' rejected target marks the line unassigned or leaves it unchanged and
                    ' returns.
                    LclLinea = CentraleCorrente.Linee.Item(Item)
                    With LclLinea
                        ' On an area node the line takes the area and its partition mask is
                        ' cleared.
                        If Strings.Left(NodoCorrente.Name, 2) = "LA" Then 'questo vuol dire che siamo in presenza di Setup Wls aree
                            .Partizione = 0
                            .Area = CShort(CInt(Strings.Right(NodoCorrente.Name, 2)))
                        ElseIf Strings.Left(NodoCorrente.Name, 1) = "P" Then 'siamo in presenza delle partizioni
                            ' A partition node other than "PA" is looked up by its node name, and
                            ' its bit is ORed into the line's mask only if the partition shares
                            ' the line's area. Partition 3 adds bit value 4 and keeps earlier
                            ' bits.
                            If Mid(NodoCorrente.Name, 2, 1) <> "A" Then
                                LclPartDaAdd = CentraleCorrente.Partizioni.Item(NodoCorrente.Name)
                                If LclPartDaAdd.Area = .Area Then
                                    NL = CByte(LclPartDaAdd.Numero)
                                    LclLinea.Partizione = .Partizione Or 1 << (NL - 1)
                                Else
                                    'cerchiamo di levare partizioni non associate che magari il drag drop avra selezionato
                                    Exit Sub
                                End If
                            Else 'questo vuol dire che l'utente ha spostato la linea sull'area per rimuoverla
                                ' A "PA" area node under partitions unassigns the line.
                                .Assegnata = False
                                Exit Sub
                            End If
                        Else
                            .Assegnata = False

                            Exit Sub
                        End If
                        ' Reached only after an area or partition bit was applied.
                        .Assegnata = True
                        .AggiungiNodo(trvwCentrale, NodoCorrente)
                    End With
                Case "I"

                    ' Input modules attach only to an "IY" node; the collection is indexed with
                    ' the name suffix plus one, and the default of 8 lines applies.
                    If Strings.Left(NodoCorrente.Name, 2) = "IY" Then
                        LclModulo = CentraleCorrente.ModuliInput.Item(Item + 1)
                        Aggiungi_MOD_IN(LclModulo, NodoCorrente, trvwHardWare)
                    Else
                        Exit Sub
                    End If
                    'Chiamato AD_IN
                Case "O"
                    ' Unlike the input case, the module is fetched before the target node is
                    ' checked.
                    LclModulo = CentraleCorrente.ModuliOutput.Item(Item + 1)
                    If Strings.Left(NodoCorrente.Name, 2) = "OY" Then
                        Aggiungi_MOD_OUT(LclModulo, NodoCorrente, trvwHardWare)
                    Else
                        Exit Sub
                    End If
                    'Chiamato Ad_OUT
                Case "T"
                    ' A keypad dropped on "TY" is made present, re-included and given a fixed 2
                    ' lines.
                    LclTastiera = CentraleCorrente.Tastiere.Item(Item + 1)
                    If Strings.Left(NodoCorrente.Name, 2) = "TY" Then
                        With LclTastiera
                            .Presente = True
                            .Escluso = False
                            .NLinee = 2
                            '******************************************************
                            'Aggiungo sull'albero il modulo
                            .AggiungiNodo(trvwHardWare, NodoCorrente)

                            '*******************************************************
                        End With
                    Else
                        Exit Sub
                    End If
                Case "C"
                    ' Fetched with the name suffix plus one, like the other hardware items, and
                    ' attached only to a "CY" node.
                    LclInseritore = CentraleCorrente.Inseritori.Item(Item + 1)
                    If Strings.Left(NodoCorrente.Name, 2) = "CY" Then
                        With LclInseritore
                            .Presente = True
                            '******************************************************
                            'Aggiungo sull'albero il modulo
                            .AggiungiNodo(trvwHardWare, NodoCorrente)
                            '*******************************************************
                        End With
                    Else
                        Exit Sub
                    End If
                Case "H"
                    ' Audio modules attach only to an "HY" node.
                    LclModuloAudio = CentraleCorrente.ModuliAudio.Item(Item + 1)
                    If Strings.Left(NodoCorrente.Name, 2) = "HY" Then
                        With LclModuloAudio
                            .Presente = True
                            '******************************************************
                            'Aggiungo sull'albero il modulo
                            .AggiungiNodo(trvwHardWare, NodoCorrente)
                            '*******************************************************
                        End With
                    Else
                        Exit Sub
                    End If
                Case "U"
                    ' Outputs: an "OA" node gives the node's area, a "UY" node gives area 255 for
                    ' programmable-module outputs, and any other target resets the area to 0 and
                    ' unassigns.
                    LclUscita = CentraleCorrente.Uscite.Item(Item)
                    If Strings.Left(NodoCorrente.Name, 2) = "OA" Then 'setup dell'associazione delle uscite all'area
                        LclUscita.Area = CShort(CInt(Strings.Right(NodoCorrente.Name, 2)))
                    ElseIf Strings.Left(NodoCorrente.Name, 2) = "UY" Then 'setup delle uscite per modulo programmabile
                        LclUscita.Area = 255 'deve essere identificata DALL'area 255
                    Else
                        LclUscita.Area = 0
                        LclUscita.Assegnata = False
                        Exit Sub
                    End If
                    LclUscita.Assegnata = True
                    LclUscita.AggiungiNodo(trvwCentrale, NodoCorrente)

                Case "X"
                    If Strings.Left(NodoCorrente.Name, 2) = "XA" Then 'setup dell'associazione degli utenti all'area
                        ' Users on an "XA" node take that node's area, and their code is rebuilt
                        ' from it.
                        LclUtente = CentraleCorrente.Utenti.Item(Item)
                        If LclUtente IsNot Nothing Then
                            LclUtente.Area = CShort(CInt(Strings.Right(NodoCorrente.Name, 2)))
                            ' The code is the area, the two-digit user number and four zeros, so
                            ' area 2 and user 5 give "2050000", stored as bytes.
                            LclUtente.Codice = StringToBytesArray("" & LclUtente.Area & VB6.Format(LclUtente.Numero, "00") & "0000")
                        End If
                    ElseIf Strings.Left(NodoCorrente.Name, 2) = "XY" Then
                        ' On an "XY" node only the item "XTA" is handled; it receives area 255 and
                        ' the fixed code "9999999".
                        If ItemCorr.Name = "XTA" Then 'setup dell'utente tecnico presente dall'accensione
                            LclUtente.Area = 255
                            LclUtente.Codice = StringToBytesArray("9999999")
                            LclUtente.Attivo = True
                        End If
                    Else
                        ' The entry double-clicked, when it is a user (not a folder, as "XA01").
                        If CentraleCorrente.Utenti.Contains(ItemCorr.Name) Then CType(CentraleCorrente.Utenti(ItemCorr.Name), CUtente).Attivo = False
                        ' Any other target deactivates the user keyed by the item name, if the
                        ' collection contains it, and returns.
                        Exit Sub
                    End If
                    ' Both the "XA" and "XY" paths end here, activating the user and adding its
                    ' node.
                    LclUtente.Attivo = True
                    LclUtente.AggiungiNodo(trvwCentrale, NodoCorrente)

                Case "Z"
                    ' Actions are looked up by the full item name.
                    LclAzione = CentraleCorrente.Azioni.Item(ItemCorr.Name)
                    ' An action is defined, with Tipo 2, only on a "GA" node whose two-digit area
                    ' equals its own area. A mismatch leaves it unchanged but the handler still
                    ' re-sorts and refreshes.
                    If (Strings.Left(NodoCorrente.Name, 2) = "GA") AndAlso (LclAzione.Area = CInt(Strings.Right(NodoCorrente.Name, 2))) Then
                        LclAzione.Definita = True
                        LclAzione.Tipo = 2
                        LclAzione.AggiungiNodo(trvwCentrale, NodoCorrente)

                    End If

                Case "N"
                    ' Channel handling depends on the panel family; families other than DEFENDER
                    ' and SPECIALIST change nothing.
                    Select Case fmainform.FamigliaCentrale
                        Case Pelromex.Utils.PanelFamily.DEFENDER
                            ' DEFENDER channels are keyed by item name; an "NA" node sets the area
                            ' and Presente 1, and any other target sets Presente 0 and returns.
                            LclCanale = CentraleCorrente.Canali.Item(ItemCorr.Name)
                            If LclCanale IsNot Nothing Then
                                If Strings.Left(NodoCorrente.Name, 2) = "NA" Then
                                    LclCanale.Area = CByte(CInt(Strings.Right(NodoCorrente.Name, 2)))
                                Else
                                    LclCanale.Presente = 0
                                    Exit Sub
                                End If
                                LclCanale.Presente = 1
                                LclCanale.AggiungiNodo(trvwCentrale, NodoCorrente)
                            End If
                        Case Pelromex.Utils.PanelFamily.SPECIALIST
                            ' For SPECIALIST, the target node's fifth character selects, through
                            ' CentraleCorrente's default member, the collection holding the
                            ' channel. The area comes from characters three and four of the node
                            ' name.
                            ColUsciteAssociabili = CentraleCorrente(CInt(Mid(NodoCorrente.Name, 5, 1)))
                            If ColUsciteAssociabili IsNot Nothing Then
                                LclCanale = ColUsciteAssociabili.Item(ItemCorr.Name)
                                If Not LclCanale Is Nothing Then
                                    If Strings.Left(NodoCorrente.Name, 2) = "NA" Then
                                        LclCanale.Area = CByte(CShort(Mid(NodoCorrente.Name, 3, 2)))
                                    Else
                                        LclCanale.Presente = 0
                                        Exit Sub
                                    End If
                                    LclCanale.Presente = 1
                                    LclCanale.AggiungiNodo(trvwCentrale, NodoCorrente)
                                End If
                            End If
                    End Select
                Case "R"
                    ' Connections follow the same pattern as channels, but a rejected target
                    ' resets the area to 0 rather than a presence flag.
                    Select Case fmainform.FamigliaCentrale
                        Case Pelromex.Utils.PanelFamily.DEFENDER
                            LclConnessione = CentraleCorrente.Connessioni.Item(ItemCorr.Name)
                            If LclConnessione IsNot Nothing Then
                                If Strings.Left(NodoCorrente.Name, 2) = "RA" Then
                                    LclConnessione.Area = CByte(Strings.Right(NodoCorrente.Name, 2))
                                Else
                                    LclConnessione.Area = 0
                                    Exit Sub
                                End If
                                LclConnessione.AggiungiNodo(trvwCentrale, NodoCorrente)
                            End If
                        Case Pelromex.Utils.PanelFamily.SPECIALIST
                            ' The external module number is the last character of the item name,
                            ' and only a module reporting IsCombinatore is cast to CCTBUS to reach
                            ' its connections.
                            MPE = CentraleCorrente.GetMPE(CInt(Val(Strings.Right(ItemCorr.Name, 1))))
                            If (MPE IsNot Nothing) AndAlso MPE.IsCombinatore Then
                                LclConnessione = CType(MPE, CCTBUS).Connessioni.Item(ItemCorr.Name)

                                If LclConnessione IsNot Nothing Then
                                    If Strings.Left(NodoCorrente.Name, 2) = "RA" Then
                                        LclConnessione.Area = CByte(Mid(NodoCorrente.Name, 3, 2))
                                    Else
                                        LclConnessione.Area = 0
                                        Exit Sub
                                    End If
                                    LclConnessione.AggiungiNodo(trvwCentrale, NodoCorrente)
                                End If
                            End If

                    End Select

                Case "W"
                    ' External modules are fetched with Item directly, with no offset, and attach
                    ' only to a "WY" node, where they become present and included.
                    LclModuloEsterno = CentraleCorrente.GetMPE(Item)
                    If Strings.Left(NodoCorrente.Name, 2) = "WY" Then
                        LclModuloEsterno.Presente = True
                        LclModuloEsterno.Escluso = False
                        LclModuloEsterno.AggiungiNodo(trvwHardWare, NodoCorrente)
                    Else
                        Exit Sub
                    End If
                ' Wireless devices use lowercase letters and must be dropped on the node whose
                ' prefix is the item's own letter followed by "A".
                Case "k", "s", "u", "t"
                    If Strings.Left(NodoCorrente.Name, 2) = Strings.Left(ItemCorr.Name, 1) & "A" Then
                        ' The fifth character of the item name identifies the module.
                        MPE = CentraleCorrente.GetMPE(CInt(Mid(ItemCorr.Name, 5, 1)))
                        If IsNothing(MPE) Then
                            Exit Sub
                        End If
                        ' Only modules with Tipo 2 are handled as wireless; others are left
                        ' untouched.
                        If MPE.Tipo = 2 Then 'funziona solo con moduli Wl
                            'trova la parziazione su wl 
                            DispositivoWL = DirectCast(MPE, CModuloWL).GetDevice(Strings.Left(ItemCorr.Name, 3))
                            DirectCast(MPE, CModuloWL).AddDevice(DispositivoWL)
                            ' Only a defined device is reset to defaults and given a node, after
                            ' which the components it feeds are refreshed.
                            If DispositivoWL.Definito Then
                                DispositivoWL.SetDefault()
                                DispositivoWL.AggiungiNodo(trvwCentrale, NodoCorrente)

                                'ad Ogni aggiornamento di classificazione devi lavorare sulle aree delle componenti agganciate
                                Select Case DispositivoWL.Famiglia
                                    ' On models that are neither DEFENDER hybrid nor SPECIALIST,
                                    ' the device's virtual input module is found and every defined
                                    ' line wired to that module's address is refreshed. On those
                                    ' two model types only the device's own associated line is
                                    ' refreshed.
                                    Case 0 'Linee
                                        If Not Pelromex.Utils.Is_DEFENDER_HYBRID(fmainform.Modello) And Not Pelromex.Utils.Is_SPECIALIST(fmainform.Modello) Then
                                            MPEVirtuale = DirectCast(MPE, CModuloWL).GetModuloVirtualeIN(DispositivoWL.IndiceModuloVirtuale)
                                            If MPEVirtuale IsNot Nothing Then
                                                ' The shared LclLinea variable serves as the loop
                                                ' variable, so afterwards it holds the last line
                                                ' iterated.
                                                For Each LclLinea In CentraleCorrente.Linee
                                                    If LclLinea.Definita And (LclLinea.ModuloIngressi = MPEVirtuale.Indirizzo) Then AggiornaNodoLinea(LclLinea)
                                                Next
                                            End If
                                        Else
                                            AggiornaNodoLinea(DispositivoWL.LineaAssociata)
                                        End If
                                    ' Output devices mirror the line case, matching defined
                                    ' outputs on the virtual output module's address.
                                    Case 1 'Uscite
                                        If Not Pelromex.Utils.Is_DEFENDER_HYBRID(fmainform.Modello) And Not Pelromex.Utils.Is_SPECIALIST(fmainform.Modello) Then
                                            MPEVirtuale = DirectCast(MPE, CModuloWL).GetModuloVirtualeOUT(DispositivoWL.IndiceModuloVirtuale)
                                            If MPEVirtuale IsNot Nothing Then
                                                For Each LclUscita In CentraleCorrente.Uscite
                                                    If LclUscita.Definita And (LclUscita.ModuloUscite = MPEVirtuale.Indirizzo) Then AggiornaNodoUscita(LclUscita)
                                                Next
                                            End If
                                        Else
                                            AggiornaNodoUscita(DispositivoWL.UscitaAssociata)
                                        End If
                                    Case Else
                                End Select

                            End If

                        End If
                    Else
                        Exit Sub
                    End If
            End Select

            ' After an attach, the target node's children are re-sorted for every kind except
            ' areas, partitions and users. Every early Exit Sub above skips both this sort and the
            ' refresh.
            If (Strings.Left(ItemCorr.Name, 1) <> "A") And (Strings.Left(ItemCorr.Name, 1) <> "P") And (Strings.Left(ItemCorr.Name, 1) <> "X") Then SortTreeNodeCollection(NodoCorrente)
            ' Rebuilds the list of sub-nodes so the list view reflects the change.
            InitListaSottoNodi()
        End If
    End Sub

    ''' <summary>
    ''' Keeps ItemCorr on the first selected item, so a later double-click acts on it.
    ''' </summary>
    Private Sub lsvwDocument_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvwDocument.SelectedIndexChanged

        ' With nothing selected, ItemCorr becomes Nothing.
        If lsvwDocument.SelectedItems.Count > 0 Then
            ItemCorr = lsvwDocument.SelectedItems(0)
        Else
            ItemCorr = Nothing
        End If
    End Sub
End Class
