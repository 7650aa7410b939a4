' Turns each checkbox toggle on the document form into a change to a bit mask or flag on the
' object being edited, held in the Lcl* fields, or on modCE64.CentraleCorrente. Each handler reads
' its checkbox's position in the control array with GetIndex, and that position usually picks the
' bit (Index 3 gives mask 8). Every handler exits until mInitialized is set, and most also skip
' writes while First is True. Some toggles spread further: area dependencies rebuild tree nodes,
' module exclusion carries over to lines or outputs, and wireless mode retypes lines and their
' icons. A few handlers set other checkboxes' CheckState, which raises those boxes' handlers
' again.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' While True, the handlers that test this flag leave the model untouched, so setting a
    ''' checkbox state then changes only the screen.
    ''' </summary>
    Private First As Boolean
    ''' <summary>
    ''' These fields hold the objects the handlers below modify in place. None of these handlers
    ''' assigns them, so each one must already point at the item being edited when its checkbox
    ''' fires.
    ''' </summary>
    Private LclLinea As CLinea
    Private LclArea As CArea
    Private LclModulo As CModuloInOut
    Private LclUscita As CUscita
    Private LclTastiera As CTastiera
    Private LclInseritore As CInseritore
    Private LclDialler As CDialler
    Private LclAzione As CAzione
    Private LclCanale As CCanale
    Private LclConnessione As CConnessione
    Private LclModuloEsterno As CModuloEsterno
    ''' <summary>
    ''' Used to build the parent node key "Y" &amp; frmKey when an area node is re-added to the
    ''' tree.
    ''' </summary>
    Public frmKey As String
    ''' <summary>
    ''' chkEscluso index 18 reads the last character of this node's Name as an external module
    ''' number.
    ''' </summary>
    Public NodoCorrente As System.Windows.Forms.TreeNode

    ''' <summary>
    ''' The box at Index N stands for area N+1 (Index 0 is key "A01"). Checking it sets bit N in the
    ''' edited area's Dipendenza and marks area N+1 as having common areas. The handler then
    ''' rebuilds the area's tree node.
    ''' </summary>
    Private Sub chkArea_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkArea.CheckStateChanged
        Dim area As CArea
        Dim Index As Short = chkArea.GetIndex(eventSender)
        Dim utente As CUtente
        Dim chiave As String
        Dim areaComune As CArea = Nothing
        utente = Nothing
        Dim bit As Byte
        Dim nodo As TreeNode
        Dim altraArea As CArea

        If Not mInitialized Then Exit Sub
        If Not First Then
            If Index = 7 Then
                bit = 128
            Else
                ' For Index 0-6 the bit is 2^Index, e.g. Index 2 gives 4; Index 7 is assigned 128
                ' directly.
                bit = 2 ^ Index
            End If
            area = LclArea
            If Not modCE64.CentraleCorrente Is Nothing Then
                ' Looks up the area this box refers to, one higher than the index, so the
                ' HaAreeComuni flag can follow the change.
                areaComune = modCE64.CentraleCorrente.Aree("A" & VB6.Format(Index + 1, "00"))
            End If
            If chkArea(Index).CheckState = CheckState.Checked Then
                area.Dipendenza = area.Dipendenza Or bit
                If Not areaComune Is Nothing Then
                    areaComune.HaAreeComuni = True
                End If
            Else
                area.Dipendenza = area.Dipendenza And Not bit
                If Not areaComune Is Nothing Then
                    ' Clearing one dependency must not drop the flag while any other defined area
                    ' still has the same bit set, so it is cleared first and then recomputed over
                    ' all areas, the edited one included.
                    areaComune.HaAreeComuni = False
                    For Each altraArea In modCE64.CentraleCorrente.Aree
                        If altraArea.Definita AndAlso (altraArea.Dipendenza And bit) <> 0 Then
                            areaComune.HaAreeComuni = True
                            Exit For
                        End If
                    Next altraArea
                End If
            End If
            ' An area that depends on others calls SvuotaArea. An area left with no dependencies
            ' instead re-activates the user keyed "XM" plus its number, e.g. "XM3" for area 3.
            If area.Dipendenza <> 0 Then
                area.SvuotaArea()
            Else
                chiave = "XM" & VB6.Format(area.Numero, "0")
                If Not modCE64.CentraleCorrente Is Nothing Then
                    utente = modCE64.CentraleCorrente.Utenti(chiave)
                End If
                If Not utente Is Nothing Then
                    utente.Attivo = True
                End If
            End If
            ' Clears, in every other defined area, the bit that points at this area. For area 3
            ' that is bit 2 (mask 4). The same step runs on both check and uncheck.
            If Not modCE64.CentraleCorrente Is Nothing Then
                For Each areaComune In modCE64.CentraleCorrente.Aree
                    If areaComune.Definita AndAlso areaComune.Numero <> area.Numero Then
                        areaComune.Dipendenza = areaComune.Dipendenza And Not (2 ^ (area.Numero - 1))
                    End If
                Next areaComune
            End If
            ' BeginUpdate and EndUpdate wrap the remove and re-add so the tree redraws once.
            ' AggiungiNodo's result becomes the selection, and AggiungiAreeComuni adds the
            ' dependency children after it.
            trvwCentrale.BeginUpdate()
            nodo = modCE64.FindNode(trvwCentrale.Nodes, "A" & VB6.Format(area.Numero, "00"), True)
            nodo.Remove()
            trvwCentrale.SelectedNode = area.AggiungiNodo(trvwCentrale, modCE64.FindNode(trvwCentrale.Nodes, "Y" & VB6.Format(frmKey, "00"), True), modCE64.OperatoreCorrente.Livello, modCE64.OperatoreCorrente.Opzioni)
            If Not modCE64.CentraleCorrente Is Nothing Then
                modCE64.CentraleCorrente.AggiungiAreeComuni(trvwCentrale, area)
            End If
            DisabilitaOpzioniAC()
            trvwCentrale.EndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Maps box N to bit N of the central's Suoni mask. It does not test First, so it also writes
    ''' during population.
    ''' </summary>
    Private Sub chkAreaSuoni_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAreaSuoni.CheckStateChanged
        If Not mInitialized Then Exit Sub
        If modCE64.CentraleCorrente Is Nothing Then Exit Sub
        Dim Index As Short = chkAreaSuoni.GetIndex(eventSender)
        If chkAreaSuoni(Index).CheckState = CheckState.Checked Then
            modCE64.CentraleCorrente.Suoni = modCE64.CentraleCorrente.Suoni Or 2 ^ Index
        Else
            modCE64.CentraleCorrente.Suoni = modCE64.CentraleCorrente.Suoni And Not (2 ^ Index)
        End If
    End Sub

    ''' <summary>
    ''' Each box sets or clears bit Index of the edited inserter's Area mask. On ModelloCentrale 1,
    ''' areas 0 and 1 exclude each other: checking one clears the other.
    ''' </summary>
    Private Sub chkAreeInseritore_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAreeInseritore.CheckStateChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = chkAreeInseritore.GetIndex(eventSender)
        If Not First And Not (modCE64.CentraleCorrente Is Nothing) Then
            Dim bit As Short = 2 ^ Index
            Select Case modCE64.CentraleCorrente.ModelloCentrale
                Case 1
                    If chkAreeInseritore(Index).CheckState = CheckState.Checked Then
                        If Index = 1 Then
                            LclInseritore.Area = LclInseritore.Area Or bit
                            ' Unchecking the sibling box raises this handler again for that box,
                            ' and its Else branch clears the sibling's bit. The explicit And Not
                            ' that follows clears it regardless.
                            chkAreeInseritore(0).CheckState = CheckState.Unchecked
                            LclInseritore.Area = LclInseritore.Area And Not 1
                        Else
                            LclInseritore.Area = LclInseritore.Area Or bit
                            chkAreeInseritore(1).CheckState = CheckState.Unchecked
                            LclInseritore.Area = LclInseritore.Area And Not 2
                        End If
                        LclInseritore.Area = LclInseritore.Area Or bit
                    Else
                        LclInseritore.Area = LclInseritore.Area And Not bit
                    End If
                Case Else
                    If chkAreeInseritore(Index).CheckState = CheckState.Checked Then
                        LclInseritore.Area = LclInseritore.Area Or bit
                    Else
                        LclInseritore.Area = LclInseritore.Area And Not bit
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same per-bit mapping for the keypad's AreeTastiera, with model 1 making boxes 0 and 1
    ''' exclusive. InitCmbSupertasto runs after any change so the combo reflects the new areas.
    ''' </summary>
    Private Sub chkAreeTastiera_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAreeTastiera.CheckStateChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = chkAreeTastiera.GetIndex(eventSender)
        If Not First And Not (modCE64.CentraleCorrente Is Nothing) Then
            Dim bit As Short = 2 ^ Index
            Select Case modCE64.CentraleCorrente.ModelloCentrale
                Case 1
                    If chkAreeTastiera(Index).CheckState = CheckState.Checked Then
                        ' CheckState.Checked is 1, so this And is non-zero only when both boxes 0
                        ' and 1 are Checked. In that case the box that was just ticked wins and
                        ' the other is unchecked, which re-enters this handler to clear its bit.
                        If (chkAreeTastiera(0).CheckState And chkAreeTastiera(1).CheckState) <> 0 Then
                            If Index = 1 Then
                                LclTastiera.AreeTastiera = LclTastiera.AreeTastiera Or bit
                                chkAreeTastiera(0).CheckState = CheckState.Unchecked
                                LclTastiera.AreeTastiera = LclTastiera.AreeTastiera And Not 1
                            Else
                                LclTastiera.AreeTastiera = LclTastiera.AreeTastiera Or bit
                                chkAreeTastiera(1).CheckState = CheckState.Unchecked
                                LclTastiera.AreeTastiera = LclTastiera.AreeTastiera And Not 2
                            End If
                        Else
                            LclTastiera.AreeTastiera = LclTastiera.AreeTastiera Or bit
                        End If
                    Else
                        LclTastiera.AreeTastiera = LclTastiera.AreeTastiera And Not bit
                    End If
                Case Else
                    If chkAreeTastiera(Index).CheckState = CheckState.Checked Then
                        LclTastiera.AreeTastiera = LclTastiera.AreeTastiera Or bit
                    Else
                        LclTastiera.AreeTastiera = LclTastiera.AreeTastiera And Not bit
                    End If
            End Select
            InitCmbSupertasto()
        End If
    End Sub

    ''' <summary>
    ''' Box N sets or clears bit N of the action's Settimana byte. Index 7 is written as 128.
    ''' </summary>
    Private Sub chkAzioneWeek_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAzioneWeek.CheckStateChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = chkAzioneWeek.GetIndex(eventSender)
        If Not First Then
            Dim bit As Byte
            If Index = 7 Then
                bit = 128
            Else
                bit = 2 ^ Index
            End If
            If chkAzioneWeek(Index).CheckState = CheckState.Checked Then
                LclAzione.Settimana = LclAzione.Settimana Or bit
            Else
                LclAzione.Settimana = LclAzione.Settimana And Not bit
            End If
        End If
    End Sub

    ''' <summary>
    ''' Box N sets or clears bit N of the keypad's Buzzer mask, e.g. Index 1 toggles 2.
    ''' </summary>
    Private Sub chkBZTastiera_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBZTastiera.CheckStateChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = chkBZTastiera.GetIndex(eventSender)
        If Not First Then
            Dim bit As Short = 2 ^ Index
            If chkBZTastiera(Index).CheckState = CheckState.Checked Then
                LclTastiera.Buzzer = LclTastiera.Buzzer Or bit
            Else
                LclTastiera.Buzzer = LclTastiera.Buzzer And Not bit
            End If
        End If
    End Sub

    ''' <summary>
    ''' Box N sets or clears bit N of the edited channel's Opzioni. Unlike most handlers, it does
    ''' not test First.
    ''' </summary>
    Private Sub chkCanaleTele_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCanaleTele.CheckStateChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = chkCanaleTele.GetIndex(eventSender)
        If chkCanaleTele(Index).CheckState = CheckState.Unchecked Then
            LclCanale.Opzioni = LclCanale.Opzioni And Not (2 ^ Index)
        Else
            LclCanale.Opzioni = LclCanale.Opzioni Or 2 ^ Index
        End If
    End Sub

    ''' <summary>
    ''' Box N sets or clears bit N of the dialler's CanaliADAttivi. On the CE64 family it also sets
    ''' the Tipo of channel "N" &amp; Format(N,"00"), e.g. "N03" for Index 3: 0 when checked, 1 when
    ''' unchecked.
    ''' </summary>
    Private Sub chkCanaliAd_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCanaliAd.CheckStateChanged
        If Not mInitialized Then Exit Sub
        Dim canale As CCanale
        Dim Index As Short = chkCanaliAd.GetIndex(eventSender)
        canale = Nothing
        If Not First Then
            Dim bit As Byte
            If Index = 7 Then
                bit = 128
            Else
                bit = 2 ^ Index
            End If
            Dim famiglia As Pelromex.Utils.PanelFamily
            ' famiglia keeps the enum's default value when there is no current central, and the
            ' AndAlso below also requires a central before any channel lookup.
            If Not modCE64.CentraleCorrente Is Nothing Then famiglia = Pelromex.Utils.GetFamigliaCentrale(modCE64.CentraleCorrente.ModelloCentrale)
            If famiglia = Pelromex.Utils.PanelFamily.CE64 AndAlso Not modCE64.CentraleCorrente Is Nothing Then
                canale = modCE64.CentraleCorrente.Canali("N" & VB6.Format(Index, "00"))
            End If
            ' The Tipo set here later decides which Opzioni bit chkEscluso index 17 toggles for
            ' that channel on CE64.
            If chkCanaliAd(Index).CheckState = CheckState.Checked Then
                LclDialler.CanaliADAttivi = LclDialler.CanaliADAttivi Or bit
                If Not canale Is Nothing Then
                    canale.Tipo = 0
                End If
            Else
                LclDialler.CanaliADAttivi = LclDialler.CanaliADAttivi And Not bit
                If Not canale Is Nothing Then
                    canale.Tipo = 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each array index belongs to a different kind of item, so the Select routes the checked state
    ''' to the matching Lcl* object's exclusion flag. Some branches carry it on to dependent items.
    ''' </summary>
    Private Sub chkEscluso_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEscluso.CheckStateChanged
        If Not mInitialized Then Exit Sub
        Dim linea As CLinea
        Dim modulo As CModuloEsterno
        Dim uscita As CUscita
        Dim byteConn As Short
        Dim Index As Short = chkEscluso.GetIndex(eventSender)
        If Not First Then
            Select Case Index
                Case 3
                    LclLinea.Esclusa = chkEscluso(Index).CheckState = CheckState.Checked
                Case 4
                    LclModulo.Escluso = chkEscluso(Index).CheckState = CheckState.Checked
                    ' Excluding an input module also sets Esclusa on every line whose
                    ' ModuloIngressi equals this module's number. Re-including it clears them all
                    ' again.
                    If Not modCE64.CentraleCorrente Is Nothing Then
                        For Each linea In modCE64.CentraleCorrente.Linee
                            If linea.ModuloIngressi = LclModulo.Numero Then
                                linea.Esclusa = chkEscluso(Index).CheckState = CheckState.Checked
                            End If
                        Next linea
                    End If
                Case 5
                    LclUscita.Esclusa = chkEscluso(Index).CheckState = CheckState.Checked
                Case 6
                    LclTastiera.Escluso = chkEscluso(Index).CheckState = CheckState.Checked
                Case 7
                    LclInseritore.Escluso = chkEscluso(Index).CheckState = CheckState.Checked
                Case 8
                    LclModulo.Escluso = chkEscluso(Index).CheckState = CheckState.Checked
                    ' Output exclusion spreads to that module's outputs only on the CTBUS family.
                    If modCE64.fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.CTBUS AndAlso Not modCE64.CentraleCorrente Is Nothing Then
                        For Each uscita In modCE64.CentraleCorrente.Uscite
                            If uscita.ModuloUscite = LclModulo.Numero Then
                                uscita.Esclusa = chkEscluso(Index).CheckState = CheckState.Checked
                            End If
                        Next uscita
                    End If
                Case 12
                ' Connection N is kept as bit (N-1) Mod 8 of byte (N-1)\8+1 in the dialler's
                ' 1-based Connessioni array. For N = 10 that gives byte 2, bit 1, mask 2.
                Case 16
                    Dim bitConn As Short
                    Select Case modCE64.fmainform.FamigliaCentrale
                        Case Pelromex.Utils.PanelFamily.CE64
                            ' On CE64 the box has the opposite sense: checked means the connection
                            ' is not Definita, and the Connessioni bit follows Definita.
                            ' CalcolaAreaConnessione runs only when the connection becomes
                            ' defined.
                            LclConnessione.Definita = chkEscluso(Index).CheckState = CheckState.Unchecked
                            byteConn = (LclConnessione.Numero - 1) \ 8 + 1
                            bitConn = (LclConnessione.Numero - 1) Mod 8
                            If Not modCE64.CentraleCorrente Is Nothing Then
                                If LclConnessione.Definita Then
                                    modCE64.CentraleCorrente.Dialler.Connessioni(byteConn) = modCE64.CentraleCorrente.Dialler.Connessioni(byteConn) Or 2 ^ bitConn
                                    modCE64.CentraleCorrente.CalcolaAreaConnessione(LclConnessione.Numero)
                                Else
                                    modCE64.CentraleCorrente.Dialler.Connessioni(byteConn) = modCE64.CentraleCorrente.Dialler.Connessioni(byteConn) And Not (2 ^ bitConn)
                                End If
                            End If
                        Case Pelromex.Utils.PanelFamily.CTBUS
                            byteConn = (LclConnessione.Numero - 1) \ 8 + 1
                            bitConn = (LclConnessione.Numero - 1) Mod 8
                            If Not modCE64.CentraleCorrente Is Nothing Then
                                ' On CTBUS the bit lives in the dialler of the external module
                                ' named by the connection's ModuloEsterno. Nothing is written if
                                ' GetMPE finds no module.
                                Dim mpe As CModuloEsterno = modCE64.CentraleCorrente.GetMPE(LclConnessione.ModuloEsterno)
                                If Not mpe Is Nothing Then
                                    Dim dialler As CDialler = CType(mpe, CCTBUS).Dialler
                                    If chkEscluso(Index).CheckState = CheckState.Checked Then
                                        dialler.Connessioni(byteConn) = dialler.Connessioni(byteConn) And Not (2 ^ bitConn)
                                    Else
                                        dialler.Connessioni(byteConn) = dialler.Connessioni(byteConn) Or 2 ^ bitConn
                                    End If
                                End If
                            End If
                    End Select
                Case 17
                    Select Case modCE64.fmainform.FamigliaCentrale
                        Case Pelromex.Utils.PanelFamily.CE64
                            ' On CE64 the enable bit depends on channel Tipo: bit 7 (128, cleared
                            ' by And 127) for Tipo 0, otherwise bit 0 (1, cleared by And 254).
                            ' Both are set while the box is unchecked.
                            If LclCanale.Tipo = 0 Then
                                If chkEscluso(Index).CheckState = CheckState.Unchecked Then
                                    LclCanale.Opzioni = LclCanale.Opzioni Or 128
                                Else
                                    LclCanale.Opzioni = LclCanale.Opzioni And 127
                                End If
                            ElseIf chkEscluso(Index).CheckState = CheckState.Unchecked Then
                                LclCanale.Opzioni = LclCanale.Opzioni Or 1
                            Else
                                LclCanale.Opzioni = LclCanale.Opzioni And 254
                            End If
                        Case Pelromex.Utils.PanelFamily.CTBUS
                            ' On CTBUS the enable bit is bit 4 (16, cleared by And 239). It is set
                            ' when unchecked. chkNoRitAttCanale writes the same bit on this
                            ' family.
                            If chkEscluso(Index).CheckState = CheckState.Unchecked Then
                                LclCanale.Opzioni = LclCanale.Opzioni Or 16
                            Else
                                LclCanale.Opzioni = LclCanale.Opzioni And 239
                            End If
                    End Select
                Case 18
                    Select Case modCE64.fmainform.FamigliaCentrale
                        Case Pelromex.Utils.PanelFamily.CE64
                            If chkEscluso(Index).CheckState = CheckState.Checked Then
                                ' Uses the dialler's default indexed member at 1. Checked sets bit
                                ' 3 (8), and And 247 clears just that bit.
                                LclDialler(1) = LclDialler(1) Or 8
                            Else
                                LclDialler(1) = LclDialler(1) And 247
                            End If
                        Case Pelromex.Utils.PanelFamily.CTBUS
                            If Not modCE64.CentraleCorrente Is Nothing Then
                                ' The module number comes from the final character of the selected
                                ' node's name, so only a single digit is read.
                                modulo = modCE64.CentraleCorrente.GetMPE(CInt(Strings.Right(NodoCorrente.Name, 1)))
                                modulo.Escluso = chkEscluso(Index).CheckState = CheckState.Checked
                            End If
                    End Select
                Case 19
                    LclModuloEsterno.Escluso = chkEscluso(Index).CheckState = CheckState.Checked
            End Select
        End If
    End Sub

    ''' <summary>
    ''' IIf yields the Boolean chosen by the checkbox state, so IngnoraPartSet simply follows the
    ''' box.
    ''' </summary>
    Private Sub chkIgnoraPartSet_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIgnoraPartSet.CheckStateChanged
        If Not mInitialized Then Exit Sub
        If Not First Then
            LclUscita.IngnoraPartSet = IIf(chkIgnoraPartSet.CheckState = CheckState.Checked, True, False)
        End If
    End Sub

    Private Sub chkLineaInTest_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLineaInTest.CheckStateChanged
        If Not mInitialized Then Exit Sub
        If Not First Then
            If chkLineaInTest.CheckState = CheckState.Checked Then
                LclLinea.InTest = True
            Else
                LclLinea.InTest = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switching an input module's wireless flag retypes every line that belongs to it and
    ''' refreshes those lines' icons in the hardware tree.
    ''' </summary>
    Private Sub chkModuloIN_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkModuloIN.CheckStateChanged
        If Not mInitialized Then Exit Sub
        If Not First And Not (modCE64.CentraleCorrente Is Nothing) Then
            LclModulo.Wireless = chkModuloIN.CheckState = CheckState.Checked
            Dim nLinea As Short
            Dim nodo As TreeNode
            Dim linea As CLinea
            ' Lines are looked up by key "L01" up to NMAX_LINEE; missing keys are skipped.
            ' Wireless forces TipoRFL 4. Otherwise a two-line module resets types above 1 to 0,
            ' and any other module turns type 4 back to 1.
            For nLinea = 1 To Costanti.NMAX_LINEE
                linea = modCE64.CentraleCorrente.Linee("L" & VB6.Format(nLinea, "00"))
                If Not linea Is Nothing AndAlso linea.ModuloIngressi = LclModulo.Numero Then
                    If LclModulo.Wireless Then
                        linea.TipoRFL = 4
                    ElseIf LclModulo.NLinee = 2 Then
                        If linea.TipoRFL > 1 Then
                            linea.TipoRFL = 0
                        End If
                    ElseIf linea.TipoRFL = 4 Then
                        linea.TipoRFL = 1
                    End If
                    ' The node key is IDChar plus module*100+input in four digits, e.g. module 3
                    ' input 5 gives "0305". The icon index is TipoRFL+4, so type 4 shows image 8.
                    nodo = modCE64.FindNode(trvwHardWare.Nodes, linea.IDChar & VB6.Format(linea.ModuloIngressi * 100 + linea.Ingresso, "0000"), True)
                    If Not nodo Is Nothing Then
                        nodo.ImageIndex = linea.TipoRFL + 4
                        nodo.SelectedImageIndex = linea.TipoRFL + 4
                    End If
                End If
            Next nLinea
        End If
    End Sub

    ''' <summary>
    ''' Clears the family's bit first, then ORs it back only when checked. On CE64 that is bit 1
    ''' (And 253, value 2). On CTBUS it is bit 4 (And 239, value 16).
    ''' </summary>
    Private Sub chkNoRitAttCanale_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkNoRitAttCanale.CheckStateChanged
        If Not mInitialized Then Exit Sub
        Dim valore As Byte
        Select Case modCE64.fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.CE64
                If Not First Then
                    LclCanale.Opzioni = LclCanale.Opzioni And 253
                    If chkNoRitAttCanale.CheckState = CheckState.Checked Then
                        valore = 2
                    Else
                        valore = 0
                    End If
                    LclCanale.Opzioni = LclCanale.Opzioni Or valore
                End If
            Case Pelromex.Utils.PanelFamily.CTBUS
                If Not First Then
                    LclCanale.Opzioni = LclCanale.Opzioni And 239
                    If chkNoRitAttCanale.CheckState = CheckState.Checked Then
                        valore = 16
                    Else
                        valore = 0
                    End If
                    LclCanale.Opzioni = LclCanale.Opzioni Or valore
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Maps box N to bit N of the edited area's 16-bit Opzioni, then calls ImpostaOpzioniArea. On
    ''' CE64 with ModelloCentrale 2, boxes 16-19 write no bit themselves and only copy their state
    ''' to boxes 7-10.
    ''' </summary>
    Private Sub chkOptArea_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOptArea.CheckStateChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = chkOptArea.GetIndex(eventSender)
        If modCE64.CentraleCorrente Is Nothing Then Exit Sub
        Dim bit As UShort
        Select Case modCE64.fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.CE64
                If Index >= 16 And modCE64.CentraleCorrente.ModelloCentrale = 2 And Not First Then
                    Select Case Index
                        Case 16
                            ' Setting box 7's CheckState raises this handler for Index 7, which
                            ' takes the ElseIf branch and updates bit 7. The other three mirrors
                            ' work the same way.
                            chkOptArea(7).CheckState = chkOptArea(Index).CheckState
                        Case 17
                            chkOptArea(8).CheckState = chkOptArea(Index).CheckState
                        Case 18
                            chkOptArea(9).CheckState = chkOptArea(Index).CheckState
                        Case 19
                            chkOptArea(10).CheckState = chkOptArea(Index).CheckState
                    End Select
                ElseIf Not First Then
                    If Index = 15 Then
                        bit = 32768
                    Else
                        bit = 2 ^ Index
                    End If
                    If chkOptArea(Index).CheckState = CheckState.Checked Then
                        ' The mask is built as an unsigned 16-bit value and its bytes are read
                        ' back as Int16, so bit 15 can be stored without overflow. For example,
                        ' Opzioni 0 with Index 15 gives 32768, bytes 00 80, stored as -32768. A
                        ' negative Opzioni And &HFFFF turns back into that unsigned value.
                        LclArea.Opzioni = BitConverter.ToInt16(BitConverter.GetBytes(CUShort(LclArea.Opzioni And &HFFFF) Or bit), 0)
                    Else
                        LclArea.Opzioni = BitConverter.ToInt16(BitConverter.GetBytes(CUShort(LclArea.Opzioni And &HFFFF) And Not bit), 0)
                    End If
                    ImpostaOpzioniArea()
                End If
            ' DEFENDER uses the same 16-bit mapping with no mirrored boxes and no model test.
            Case Pelromex.Utils.PanelFamily.DEFENDER
                If Not First Then
                    If Index = 15 Then
                        bit = 32768
                    Else
                        bit = 2 ^ Index
                    End If
                    If chkOptArea(Index).CheckState = CheckState.Checked Then
                        LclArea.Opzioni = BitConverter.ToInt16(BitConverter.GetBytes(CUShort(LclArea.Opzioni And &HFFFF) Or bit), 0)
                    Else
                        LclArea.Opzioni = BitConverter.ToInt16(BitConverter.GetBytes(CUShort(LclArea.Opzioni And &HFFFF) And Not bit), 0)
                    End If
                    ImpostaOpzioniArea()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Toggles bit 13 (8192) of the edited area's Opzioni, with no First test.
    ''' </summary>
    Private Sub ChkOptAreaTast_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkOptAreaTast.CheckStateChanged
        If Not mInitialized Then Exit Sub
        If ChkOptAreaTast.CheckState = CheckState.Checked Then
            LclArea.Opzioni = LclArea.Opzioni Or 8192
        Else
            LclArea.Opzioni = LclArea.Opzioni And Not 8192
        End If
    End Sub

    ''' <summary>
    ''' On CE64, clears bit 3 with And 247 and sets it to 8 only when checked. The CTBUS case makes
    ''' no change.
    ''' </summary>
    Private Sub chkOptcanale_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOptcanale.CheckStateChanged
        If Not mInitialized Then Exit Sub
        Select Case modCE64.fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.CE64
                If Not First Then
                    LclCanale.Opzioni = LclCanale.Opzioni And 247
                    Dim valore As Byte
                    If chkOptcanale.CheckState = CheckState.Checked Then
                        valore = 8
                    Else
                        valore = 0
                    End If
                    LclCanale.Opzioni = LclCanale.Opzioni Or valore
                End If
            Case Pelromex.Utils.PanelFamily.CTBUS
        End Select
    End Sub

    ''' <summary>
    ''' Box N sets or clears bit N of the central's Opzioni, e.g. Index 4 toggles 16. It writes even
    ''' while First is set.
    ''' </summary>
    Private Sub chkOptCentrale_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkoptcentrale.CheckStateChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = chkoptcentrale.GetIndex(eventSender)
        If Not modCE64.CentraleCorrente Is Nothing Then
            If chkoptcentrale(Index).CheckState = CheckState.Checked Then
                modCE64.CentraleCorrente.Opzioni = modCE64.CentraleCorrente.Opzioni Or 2 ^ Index
            Else
                modCE64.CentraleCorrente.Opzioni = modCE64.CentraleCorrente.Opzioni And Not (2 ^ Index)
            End If
        End If
    End Sub
End Class
