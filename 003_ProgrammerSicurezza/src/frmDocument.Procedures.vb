Option Strict Off
Option Explicit On

''' <summary>
''' The procedures, fields and event handlers of the document window that the other pieces call.
''' </summary>
Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region "Variabili"
    ' Date picker groups, filled by Form_Initialize_Renamed in the order of their Tag values.
    Public dtpProgOr() As DateTimePicker
    Public dtpValidita() As DateTimePicker
    ' The panel's time programmer shown on page 13.
    Private LclProgOr As CProgOrario
    ' True from Load to FormClosed.
    Public Visualizzata As Boolean
    ' Row of grdFeste last selected.
    Private indexRowFesta As Integer
    ' The two families whose lines RiempiCampiLinea fills.
    Private Const fAntincendio As Pelromex.Utils.PanelFamily = Pelromex.Utils.PanelFamily.CE64
    Private Const fDomotico As Pelromex.Utils.PanelFamily = Pelromex.Utils.PanelFamily.DEFENDER
#End Region

#Region "Albero e pagine"
    Public Function IsTabCentraleTreeSelected() As Boolean
        Return Object.ReferenceEquals(TabControlTrees.SelectedTab, TabPageCentale)
    End Function

    Public Function IsTabHardwareTreeSelected() As Boolean
        Return Object.ReferenceEquals(TabControlTrees.SelectedTab, TabPageHardware)
    End Function

    ''' <summary>
    ''' Makes Nodo the current node, shows its page filled from its element and lists its children.
    ''' </summary>
    Public Sub SetCurrentTreeNode(ByVal Nodo As TreeNode)
        NodoCorrente = Nodo
        InitPicDocument()
        InitListaSottoNodi()
    End Sub

    ''' <summary>
    ''' Lists the children of the current node in lsvwDocument, with the node's name as the item key.
    ''' </summary>
    Public Sub InitListaSottoNodi()
        Dim Figlio As TreeNode
        Dim Voce As ListViewItem

        lsvwDocument.Items.Clear()
        If NodoCorrente Is Nothing Then Exit Sub
        For Each Figlio In NodoCorrente.Nodes
            Voce = lsvwDocument.Items.Add(Figlio.Name, Figlio.Text, Figlio.ImageIndex)
        Next
    End Sub

    ''' <summary>
    ''' Fills page Pagina for the element of the current node, whose kind is the key prefix Tipo.
    ''' Handlers ignore the changes made here, since mInitialized is off meanwhile.
    ''' </summary>
    Public Sub RiempiCampi(ByVal Tipo As String, ByVal Pagina As Byte)
        Dim Chiave As String
        Dim Festa As CFeste

        If CentraleCorrente Is Nothing Or NodoCorrente Is Nothing Then Exit Sub
        Chiave = NodoCorrente.Name
        mInitialized = False
        Try
            Select Case Tipo
                Case "Y"
                    ' The plant page: the boxes txtCliente_TextChanged stores (the firmware's, 6, is hidden).
                    With CentraleCorrente
                        txtcliente(0).Text = .Nome
                        txtcliente(1).Text = .Indirizzo
                        txtcliente(2).Text = .Città
                        txtcliente(3).Text = .TelCliente
                        txtcliente(4).Text = .Descrizione
                        txtcliente(5).Text = .TelCentrale
                        txtcliente(7).Text = .DataModifica.ToShortDateString()
                    End With
                Case "A"
                    LclArea = CentraleCorrente.Aree("A" & Strings.Right(Chiave, 2))
                    If Not LclArea Is Nothing Then
                        txtArea(0).Text = LclArea.Numero.ToString("00")
                        txtArea(1).Text = Trim(LclArea.Nome)
                        txtArea(2).Text = Trim(LclArea.Descrizione)
                        ImpostaOpzioniArea()
                        ' The area's own numbers (tab Centrale), each in the box UpDownArea_Change stores it from.
                        Dim Valori As Short() = {LclArea.MaxAllarmiLinea, LclArea.RitMancRete, LclArea.TempoAttivazione, LclArea.MassimoStraordinario, LclArea.KeyNumTentativi, LclArea.KeyLockTime, LclArea.RemNumTentativi, LclArea.RemLockTime}
                        For Each Casella As NumericUpDown In UpDownArea
                            Casella.Value = Valori(UpDownArea.GetIndex(Casella))
                        Next
                    End If
                Case "P"
                    If Pagina = 11 Then
                        ' The area's partitions in tree order; the UpDown handlers read the key
                        ' from the first 3 characters of each item.
                        lstPartArea.Items.Clear()
                        For Each Figlio As TreeNode In NodoCorrente.Nodes
                            lstPartArea.Items.Add(Figlio.Text)
                        Next
                        Exit Select
                    End If
                    LclPartizione = CentraleCorrente.Partizioni(Chiave)
                    If Not LclPartizione Is Nothing Then
                        txtPartizione(0).Text = LclPartizione.Numero.ToString("00")
                        txtPartizione(1).Text = Trim(LclPartizione.Nome)
                        txtPartizione(2).Text = Trim(LclPartizione.Descrizione)
                        cmbPartArea.SelectedIndex = IndiceAreaLinea(LclPartizione.Area, cmbPartArea)
                        InitLineeAssociate()
                    End If
                Case "L"
                    RiempiCampiLinea()
                    ' The sensitivity laid out for the line shown, as choosing it lays it out; then the
                    ' option panel for the type shown, as choosing the type lays it out.
                    mInitialized = True
                    If Not LclLinea Is Nothing Then optSensibilità_CheckedChanged(optSensibilità(LclLinea.OptSens), EventArgs.Empty)
                    If Not LclLinea Is Nothing AndAlso TypeOf cmbTipoLinea.SelectedItem Is keyItem AndAlso CType(cmbTipoLinea.SelectedItem, keyItem).k = CStr(LclLinea.Tipo) Then
                        cmbTipoLinea_SelectedIndexChanged(cmbTipoLinea, EventArgs.Empty)
                    End If
                Case "U"
                    LclUscita = CentraleCorrente.Uscite("U" & Strings.Right(NodoCorrente.Text, 2))
                    If Not LclUscita Is Nothing Then
                        If fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.DEFENDER Then
                            RiempiCampiUscitaDEFENDER()
                        Else
                            RiempiCampiUscitaCE64()
                        End If
                        ' The frames laid out for the Stato shown, as choosing the Stato lays them out.
                        mInitialized = True
                        optStatoUscita_CheckedChanged(optStatoUscita(LclUscita.Stato), EventArgs.Empty)
                    End If
                Case "I"
                    RiempiCampiModuloIN(Pagina)
                Case "O"
                    RiempiCampiModuloOUT(Pagina)
                Case "W"
                    RiempiCampiModuloAusiliario()
                Case "T"
                    LclTastiera = CentraleCorrente.Tastiere(Chiave)
                    If Not LclTastiera Is Nothing Then
                        ' Its number and address, as the modules' pages show theirs; the rest as
                        ' the page's handlers store it (a bit a box, the button's index the value).
                        txtTastiera(0).Text = LclTastiera.Numero.ToString("00")
                        DipSwitch(Pagina).Indirizzo = LclTastiera.Numero
                        txtTastiera(1).Text = Trim(LclTastiera.Nome)
                        chkEscluso(6).CheckState = IIf(LclTastiera.Escluso, CheckState.Checked, CheckState.Unchecked)
                        For Each Casella As CheckBox In chkAreeTastiera
                            Casella.Checked = (LclTastiera.AreeTastiera And 2 ^ chkAreeTastiera.GetIndex(Casella)) <> 0
                        Next
                        For Each Casella As CheckBox In chkBZTastiera
                            Casella.Checked = (LclTastiera.Buzzer And 2 ^ chkBZTastiera.GetIndex(Casella)) <> 0
                        Next
                        optRLTastiera(LclTastiera.IlluminazioneTasti).Checked = True
                        optRLLCD(LclTastiera.IlluminazioneLCD).Checked = True
                        optRLLED(LclTastiera.LED).Checked = True
                        optRLTime(LclTastiera.TempoIlluminazione).Checked = True
                        InitCmbSupertasto()
                    End If
                Case "C"
                    LclInseritore = CentraleCorrente.Inseritori(Chiave)
                    If Not LclInseritore Is Nothing Then
                        txtInseritore(0).Text = LclInseritore.Numero.ToString("00")
                        txtInseritore(1).Text = Trim(LclInseritore.Nome)
                        chkEscluso(7).CheckState = IIf(LclInseritore.Escluso, CheckState.Checked, CheckState.Unchecked)
                        For Each Casella As CheckBox In chkAreeInseritore
                            Casella.Checked = (LclInseritore.Area And 2 ^ chkAreeInseritore.GetIndex(Casella)) <> 0
                        Next
                    End If
                Case "H"
                    LclModuloAudio = CentraleCorrente.ModuliAudio(Chiave)
                    If Not LclModuloAudio Is Nothing Then
                        txtModAscolto(0).Text = LclModuloAudio.Numero.ToString("00")
                        txtModAscolto(1).Text = Trim(LclModuloAudio.Nome)
                        optAreeModAudio(LclModuloAudio.Area).Checked = True
                    End If
                Case "X"
                    LclUtente = CentraleCorrente.Utenti(Chiave)
                    If Not LclUtente Is Nothing Then
                        lblUtenti(0).Text = LclUtente.Numero.ToString("00")
                        txtUtenti(1).Text = Trim(LclUtente.Nome)
                        txtUtenti(2).Text = Trim(LclUtente.Descrizione)
                        chkUtenteAbilitato.CheckState = IIf(LclUtente.Abilitato <> 0, CheckState.Checked, CheckState.Unchecked)
                        chkoptUtente(0).CheckState = IIf(LclUtente.Festivi <> 0, CheckState.Checked, CheckState.Unchecked)
                        chkoptUtente(1).CheckState = IIf(LclUtente.Validità <> 0, CheckState.Checked, CheckState.Unchecked)
                        chkoptUtente(2).CheckState = IIf(LclUtente.Scadenza <> 0, CheckState.Checked, CheckState.Unchecked)
                        ' The button whose index is the stored value, as its handler stores it.
                        For Each Opzione As RadioButton In optAttUser
                            Opzione.Checked = optAttUser.GetIndex(Opzione) = LclUtente.MaskAttivazioni
                        Next
                        For Each Opzione As RadioButton In optDisattUser
                            Opzione.Checked = optDisattUser.GetIndex(Opzione) = LclUtente.MaskDisattivazioni
                        Next
                        InitUtentePartizioni()
                        InitUtenteUscite()
                        ImpostaOpzioniUtente()
                    End If
                Case "G"
                    ' The pickers' handler writes to LclProgOr: it is set once they show the
                    ' dates (a date never set shows as the earliest a picker takes).
                    LclProgOr = Nothing
                    With CentraleCorrente.ProgrammatoreOrario
                        dtpProgOr(0).Value = IIf(.DataOraCentrale < DateTimePicker.MinimumDateTime, DateTimePicker.MinimumDateTime, .DataOraCentrale)
                        dtpProgOr(1).Value = IIf(.DataOraLegale < DateTimePicker.MinimumDateTime, DateTimePicker.MinimumDateTime, .DataOraLegale)
                        dtpProgOr(2).Value = IIf(.DataOraSolare < DateTimePicker.MinimumDateTime, DateTimePicker.MinimumDateTime, .DataOraSolare)
                    End With
                    LclProgOr = CentraleCorrente.ProgrammatoreOrario
                    If grdFeste.Rows.Count < NMAX_FESTE Then grdFeste.Rows.Add(NMAX_FESTE - grdFeste.Rows.Count)
                    For Each Festa In CentraleCorrente.Feste
                        If Festa.Presente Then AggiornaRigaTabellaFesta(Festa)
                    Next
                Case "Z"
                    LclAzione = CentraleCorrente.Azioni(Chiave)
                    If Not LclAzione Is Nothing Then
                        lblAzione(0).Text = LclAzione.Numero.ToString("00")
                        txtAzione(1).Text = Trim(LclAzione.Nome)
                        ' The name box (the designer's disabled) takes a name on a DEFENDER, whose names its handler stores.
                        txtAzione(1).Enabled = fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.DEFENDER
                        optTipoAzione(LclAzione.Tipo).Checked = True
                        optAzioni(LclAzione.TipoProg).Checked = True
                        For Each Casella As CheckBox In chkAzioneWeek
                            Casella.Checked = (LclAzione.Settimana And 2 ^ chkAzioneWeek.GetIndex(Casella)) <> 0
                        Next
                        ' The pickers' handler writes to LclAzione: it is set again once they show its dates and time.
                        Dim Azione As CAzione = LclAzione
                        LclAzione = Nothing
                        dtpDataAzione(0).Value = Azione.DataInizio
                        dtpDataAzione(1).Value = Azione.DataFine
                        dtpDataAzione(2).Value = Today.Add(Azione.ActionTime.TimeOfDay)
                        LclAzione = Azione
                        ' Type 0 has no user or output (choosing it deletes the node): its list emptied and off.
                        If LclAzione.Tipo = 0 Then cmbAzioneCMD.Items.Clear()
                        lblAzione(5).Enabled = LclAzione.Tipo <> 0
                        cmbAzioneCMD.Enabled = False
                        ' The boxes laid out for the programme, and another type's users or outputs listed
                        ' with ParAzione chosen, as choosing each does.
                        mInitialized = True
                        optAzioni_CheckedChanged(optAzioni(LclAzione.TipoProg), EventArgs.Empty)
                        If LclAzione.Tipo <> 0 Then opttipoAzione_CheckedChanged(optTipoAzione(LclAzione.Tipo), EventArgs.Empty)
                    End If
                Case "R"
                    ' A combiner module's connection ("R01-1") is its module's, as CArea hangs it.
                    If Len(Chiave) > 3 Then
                        LclConnessione = CType(CentraleCorrente.GetMPE(CInt(Strings.Right(Chiave, 1))), CCTBUS).Connessioni(Strings.Left(Chiave, 3))
                    Else
                        LclConnessione = CentraleCorrente.Connessioni(Chiave)
                    End If
                    If Not LclConnessione Is Nothing Then
                        lblConnessione(0).Text = LclConnessione.Numero.ToString("00")
                        txtConnessione(1).Text = Trim(LclConnessione.Nome)
                        txtConnessione(3).Text = LclConnessione.NumeroTelefonico
                        AssociaCanaliConn(-1)
                    End If
                Case "N"
                    ' A combiner module's channel ("N01-1") is its module's, like the list view's.
                    If Len(Chiave) > 3 Then
                        LclCanale = CentraleCorrente(CInt(Strings.Right(Chiave, 1)))(Strings.Left(Chiave, 3))
                    Else
                        LclCanale = CentraleCorrente.Canali(Chiave)
                    End If
                    If Not LclCanale Is Nothing Then
                        lblcanale(0).Text = LclCanale.Numero.ToString("00")
                        txtCanale(1).Text = Trim(LclCanale.Nome)
                        optTipoCanale(LclCanale.Tipo).Checked = True
                        TabControlChannelType.SelectedIndex = LclCanale.Tipo
                        txtSMS.Text = LclCanale.SMS
                        txtSMSCONT.Text = Format(160 - Len(txtSMS.Text), "000") & "/160"
                        ' The boxes txtCanale_TextChanged stores: delay, test interval, plant code and delay type (bits 5-7).
                        txtCanale(3).Text = CStr(LclCanale.RitardoAttivazione)
                        txtCanale(7).Text = CStr(LclCanale.IntervalloTest)
                        txtCanale(11).Text = LclCanale.CodiceImpianto
                        txtCanale(13).Text = CStr(LclCanale.Opzioni \ 32)
                        txtCanaleSMS.Text = CStr(LclCanale.RitardoAttivazione)   ' the SMS tab's delay, as txtCanaleSMS_TextChanged stores it
                        InitComboCanaleVocabolario()
                        InitTreeEventiCanale()
                        ImpostaEventiCanale()
                        InitTreeEvCanAD()
                        ImpostaEvCanAD()
                    End If
                Case "D"
                    RiempiCampiDialler()
                Case "l"
                    RiempiCampiModuloLAN()
                Case "w"
                    RiempiCampiModuloWireless()
                Case "s"
                    ' A wireless folder (pages 23 to 25) lists its devices; a device shows its own page.
                    If Pagina = 23 Then RiempiCampiRiepilogoSensoriWireless() Else RiempiCampiSensoreWireless()
                Case "u"
                    If Pagina = 24 Then RiempiCampiRiepilogoUsciteWireless() Else RiempiCampiUscitaWireless()
                Case "t"
                    If Pagina = 25 Then RiempiCampiRiepilogoTelecomandiWireless() Else RiempiCampiTelecomandoWireless()
            End Select
        Finally
            mInitialized = True
        End Try
    End Sub

    ''' <summary>
    ''' Ticks each area option box from the bits of the area's Opzioni (box 15 is bit 15).
    ''' </summary>
    Private Sub ImpostaOpzioniArea()
        Dim Casella As CheckBox
        Dim Indice As Short

        If LclArea Is Nothing Then Exit Sub
        For Each Casella In chkOptArea
            Indice = chkOptArea.GetIndex(Casella)
            If Indice < 16 Then
                Casella.CheckState = IIf((CInt(LclArea.Opzioni) And (2 ^ Indice)) <> 0, CheckState.Checked, CheckState.Unchecked)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The time-of-day pickers follow the user's validity option and the date pickers its expiry
    ''' option.
    ''' </summary>
    Private Sub ImpostaOpzioniUtente()
        If LclUtente Is Nothing Then Exit Sub
        dtpValidita(0).Enabled = LclUtente.Validità <> 0
        dtpValidita(1).Enabled = LclUtente.Validità <> 0
        dtpValidita(2).Enabled = LclUtente.Scadenza <> 0
        dtpValidita(3).Enabled = LclUtente.Scadenza <> 0
    End Sub

    ''' <summary>
    ''' Associates (0) or removes (1) the channel selected in lstCanaliConn with the connection,
    ''' one bit per channel in the connection's bytes 1 to 4, then lists both groups again.
    ''' </summary>
    Private Sub AssociaCanaliConn(ByVal Index As Short)
        Dim Canale As CCanale
        Dim Numero As Short
        Dim Bit As Byte

        If LclConnessione Is Nothing Or CentraleCorrente Is Nothing Then Exit Sub
        If Index = 0 Or Index = 1 Then
            If lstCanaliConn(Index).SelectedIndex < 0 Then Exit Sub
            Numero = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(lstCanaliConn(Index), lstCanaliConn(Index).SelectedIndex) - 1
            Bit = CByte(2 ^ (Numero Mod 8))
            If Index = 0 Then
                LclConnessione(1 + Numero \ 8) = LclConnessione(1 + Numero \ 8) Or Bit
            Else
                LclConnessione(1 + Numero \ 8) = LclConnessione(1 + Numero \ 8) And Not Bit
            End If
        End If
        lstCanaliConn(0).Items.Clear()
        lstCanaliConn(1).Items.Clear()
        ' A combiner module's connection ("R01-1") lists its module's channels, as RiempiCampi takes them.
        For Each Canale In IIf(Len(NodoCorrente.Name) > 3, CentraleCorrente(CInt(Strings.Right(NodoCorrente.Name, 1))), CentraleCorrente.Canali)
            Numero = Canale.Numero - 1
            If Numero < 32 Then
                Index = IIf((LclConnessione(1 + Numero \ 8) And (2 ^ (Numero Mod 8))) <> 0, 1, 0)
                lstCanaliConn(Index).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("N" & Canale.Numero.ToString("00") & " - " & Trim(Canale.Nome), Canale.Numero))
            End If
        Next
    End Sub

    ''' <summary>
    ''' The row of Lista (cmbLineaArea when not given) whose item data is the area Area (0, the
    ''' leading "none"), or -1.
    ''' </summary>
    Private Function IndiceAreaLinea(ByVal Area As Short, Optional ByVal Lista As ComboBox = Nothing) As Short
        If Lista Is Nothing Then Lista = cmbLineaArea
        For IndiceAreaLinea = 0 To Lista.Items.Count - 1
            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(Lista, IndiceAreaLinea) = Area Then Exit Function
        Next
        Return -1
    End Function

    Private Sub AggiornaCheckBoxUscite(ByVal LclModulo As CModuloInOut)
        If LclModulo.Numero = NMAX_MODULI_OUTPUT Then LclModulo.NUscite = N_USCITE_ONBOARD
        ' Its terminals ticked, as optNUscite_CheckedChanged stores them.
        optNUscite(0).Checked = LclModulo.NUscite = 4
        optNUscite(1).Checked = LclModulo.NUscite = 8
    End Sub

    ''' <summary>
    ''' Puts the connection's node back under the area it now belongs to.
    ''' </summary>
    Private Sub AggiornaConnessione()
        LclConnessione.EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "R" & LclConnessione.Numero.ToString("00"), True))
        If LclConnessione.Area <> 0 Then
            LclConnessione.AggiungiNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "RA" & LclConnessione.Area.ToString("00"), True))
        End If
    End Sub

    ''' <summary>
    ''' Puts the action's node back under its area while the action has a type.
    ''' </summary>
    Private Sub AggiornaAzione(ByVal Azione As CAzione)
        If Azione.Tipo <> 0 Then
            Azione.AggiungiNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "GA" & Azione.Area.ToString("00"), True))
        End If
    End Sub

    ''' <summary>
    ''' Runs on the form's thread once the user agrees to clear the channel's events.
    ''' </summary>
    Private Sub changeStateMethod()
        cmdCanaleEv_Click(Nothing, Nothing)
        InitTreeEvCanAD()
        ImpostaEvCanAD()
    End Sub

    ''' <summary>
    ''' Drops the copies taken from this plant and the current element references.
    ''' </summary>
    Private Sub ChiudiImpianto()
        CopiaDiArea = Nothing : CopiaDiLinea = Nothing : CopiaDiUscita = Nothing
        CopiaDiCanale = Nothing : CopiaDiUtente = Nothing : CopiaDiAzione = Nothing
        CopiaDiConnessione = Nothing : CopiaDiTastiera = Nothing : CopiaDiInseritore = Nothing
        CopiaDiModAudio = Nothing : CopiaDiWLDevice = Nothing
        NodoCorrente = Nothing
        CentraleCorrente = Nothing
    End Sub
#End Region

#Region "Alberi degli eventi"
    ''' <summary>
    ''' Tree 0 lists the output events, keyed "Ev" plus 3000 + code like the strings that name them
    ''' (a DEFENDER's: the code's character and Chr(0));
    ''' tree 1 lists the defined lines, keyed "Ev" plus the two-digit line number (a DEFENDER's: the
    ''' code EAU_LINEE_ALLARME_ON and the line's number as the item, which tree 0 leaves at Chr(0)),
    ''' and the armed event "Ev3513" that both trees share (a DEFENDER's: EAU_LINEE_ALLARME_TUTTE_ON, Chr(0)).
    ''' A DEFENDER's output page shows tree 0 alone (RiempiCampiUscitaDEFENDER): its lines are listed there.
    ''' </summary>
    Private Sub InitTreeEventiUscita()
        Dim Gruppo As TreeNode
        Dim Codice As Short
        Dim Testo As String
        Dim Linea As CLinea

        EvSelezionati = 0
        trvwEvUscita(0).Nodes.Clear()
        trvwEvUscita(1).Nodes.Clear()
        Gruppo = trvwEvUscita(0).Nodes.Add("EAU_CENTRALE", GetLocaleString(IDLingua, "str" & 1473))
        ' A DEFENDER keeps an output's event as two characters, its code (a byte) and its item (none
        ' here), as LetEventiUscita stores it and the panel's record carries it.
        Dim Defender As Boolean = fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.DEFENDER
        For Codice = 1 To IIf(Defender, 255, 999)
            Testo = GetLocaleString(IDLingua, "str" & (3000 + Codice))
            If Testo <> "" Then Gruppo.Nodes.Add(If(Defender, Chr(Codice) & Chr(0), "Ev" & (3000 + Codice)), Testo).ImageIndex = -1
        Next
        Gruppo = trvwEvUscita(If(Defender, 0, 1)).Nodes.Add("EAU_LINEE", GetLocaleString(IDLingua, "str" & 1847))
        If Not CentraleCorrente Is Nothing Then
            For Each Linea In CentraleCorrente.Linee
                If Linea.Definita And Linea.Numero <= NMAX_LINEE Then
                    Gruppo.Nodes.Add(If(Defender, Chr(EAU_LINEE_ALLARME_ON) & Chr(Linea.Numero), "Ev" & Linea.Numero.ToString("00")), Linea.IDChar & Linea.Numero.ToString("00") & " - " & Trim(Linea.Nome)).ImageIndex = -1
                End If
            Next
        End If
        Gruppo.Nodes.Add(If(Defender, Chr(EAU_LINEE_ALLARME_TUTTE_ON) & Chr(0), "Ev" & 3513), GetLocaleString(IDLingua, "str" & 3513)).ImageIndex = -1
    End Sub

    ''' <summary>
    ''' The channel events: "Ev" plus 3000 + code, and for each assigned line of the channel's area
    ''' its alarm-off (Chr(2)) and alarm-on (Chr(3)) events under the all-off and all-on groups;
    ''' likewise the partitions' arm (Chr(252)) and disarm (Chr(251)) events.
    ''' </summary>
    Private Sub InitTreeEventiCanale()
        Dim Gruppo As TreeNode
        Dim Codice As Short
        Dim Testo As String
        Dim Linea As CLinea
        Dim Partizione As CPartizione
        Dim Gruppi() As String = {"EV_ALLARME_LINEE_ALL_OFF", "EV_ALLARME_LINEE_ALL_ON", "EV_INSERIMENTO_PARTIZIONI_ALL", "EV_DISINSERIMENTO_PARTIZIONI_ALL"}
        Dim Codici() As Integer = {2, 3, 252, 251}
        Dim I As Short

        EvCanaleSel = 0
        trvwEvCanale.Nodes.Clear()
        Gruppo = trvwEvCanale.Nodes.Add("EAU_CENTRALE", GetLocaleString(IDLingua, "str" & 1473))
        For Codice = 1 To 999
            Testo = GetLocaleString(IDLingua, "str" & (3000 + Codice))
            If Testo <> "" Then Gruppo.Nodes.Add("Ev" & (3000 + Codice), Testo).ImageIndex = -1
        Next
        If CentraleCorrente Is Nothing Or LclCanale Is Nothing Then Exit Sub
        For I = 0 To 3
            Gruppo = trvwEvCanale.Nodes.Add(Gruppi(I), Gruppi(I))
            Gruppo.ImageIndex = -1
            If I < 2 Then
                For Each Linea In CentraleCorrente.Linee
                    If Linea.Assegnata And Linea.Area = LclCanale.Area Then
                        Gruppo.Nodes.Add(Chr(Codici(I)) & Chr(Linea.Numero - 1), Linea.IDChar & Linea.Numero.ToString("00") & " - " & Trim(Linea.Nome)).ImageIndex = -1
                    End If
                Next
            Else
                For Each Partizione In CentraleCorrente.Partizioni
                    If Partizione.Assegnata And Partizione.Area = LclCanale.Area Then
                        Gruppo.Nodes.Add(Chr(Codici(I)) & Chr(Partizione.Numero - 1), Partizione.IDChar & Partizione.Numero.ToString("00") & " - " & Trim(Partizione.Nome)).ImageIndex = -1
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' The channel's AD events, one node per event keyed "AD" plus its zero-based index; the caption
    ''' ends with the channel that activates it, "(000)" when none. An assignment is kept in the
    ''' channel's event list as "AD", the event and the channel, three digits each.
    ''' </summary>
    Private Sub InitTreeEvCanAD()
        Dim Gruppo As TreeNode
        Dim I As Short

        last = Nothing
        trvwEvCanaleAD.Nodes.Clear()
        Gruppo = trvwEvCanaleAD.Nodes.Add("EV_AD", GetLocaleString(IDLingua, "str" & 1473))
        For I = 0 To NMAX_CANALI_AD - 1
            Gruppo.Nodes.Add("AD" & I.ToString("000"), GetLocaleString(IDLingua, "str" & (3001 + I)) & " (" & CanaleAD(I).ToString("000") & ")")
        Next
        Gruppo.Expand()
    End Sub

    ''' <summary>
    ''' Marks the AD event being edited and shows its channel.
    ''' </summary>
    Private Sub ImpostaEvCanAD()
        Dim Nodo As TreeNode

        If EvCanaleCorr < 1 Then EvCanaleCorr = 1
        Nodo = FindNode(trvwEvCanaleAD.Nodes, "AD" & (EvCanaleCorr - 1).ToString("000"), True)
        If Not Nodo Is Nothing Then trvwEvCanaleAD_NodeClick(trvwEvCanaleAD, New TreeNodeMouseClickEventArgs(Nodo, MouseButtons.None, 0, 0, 0))
    End Sub

    ''' <summary>
    ''' The channel that activates AD event Evento, or 0, from the channel's event list.
    ''' </summary>
    Private Function CanaleAD(ByVal Evento As Short) As Short
        Dim K As Short
        Dim Voce As String

        If LclCanale Is Nothing Then Return 0
        For K = 0 To LclCanale(1) - 1
            Voce = LclCanale.GetEventiCanale(K)
            If Strings.Left(Voce, 5) = "AD" & Evento.ToString("000") Then Return CShort(Strings.Mid(Voce, 6, 3))
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Button 0 (or a change of the channel box) gives the selected AD event the channel in
    ''' txtCanale(9); button 1 takes it away.
    ''' </summary>
    Private Sub cmdAggEvento_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAggEvento.Click
        Dim Index As Short = 0
        Dim Evento As Short = EvCanaleCorr - 1
        Dim Canale As Short = CanaleAD(Evento)

        If eventSender IsNot Nothing Then Index = cmdAggEvento.GetIndex(eventSender)
        If LclCanale Is Nothing Or Evento < 0 Or Not IsNumeric(txtCanale(9).Text) Then Exit Sub
        If Canale <> 0 Then LclCanale.LetEventiCanale("AD" & Evento.ToString("000") & Canale.ToString("000"), False, 0)
        If Index = 0 Then
            Canale = CShort(txtCanale(9).Text)
            If Canale <> 0 Then LclCanale.LetEventiCanale("AD" & Evento.ToString("000") & Canale.ToString("000"), True, 0)
        Else
            Canale = 0
        End If
        InitTreeEvCanAD()
        ImpostaEvCanAD()
    End Sub
#End Region

#Region "Eventi dei controlli"
    Private Sub CmbCanaleVocabolario_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbCanaleVocabolario.SelectedIndexChanged
        If Not mInitialized Or LclCanale Is Nothing Then Exit Sub
        Dim Index As Short = CmbCanaleVocabolario.GetIndex(eventSender)
        If CmbCanaleVocabolario(Index).SelectedIndex < 0 Then Exit Sub
        ' The item data is the channel byte itself (list index + 24, 0 for none).
        LclCanale(2 + Index) = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(CmbCanaleVocabolario(Index), CmbCanaleVocabolario(Index).SelectedIndex)
    End Sub

    Private Sub cmbAzioneSuperTasto_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAzioneSuperTasto.SelectedIndexChanged
        If Not mInitialized Or LclTastiera Is Nothing Then Exit Sub
        Dim Index As Short = cmbAzioneSuperTasto.GetIndex(eventSender)
        If lstSupertasto.SelectedIndex < 0 Or cmbAzioneSuperTasto(Index).SelectedIndex < 0 Then Exit Sub
        ' Combo 0 holds the key's first action, combo 1 its second, as lstSupertasto shows them.
        If Index = 0 Then
            LclTastiera(lstSupertasto.SelectedIndex) = cmbAzioneSuperTasto(Index).SelectedIndex
        Else
            LclTastiera.SecondaAzioneTasto(lstSupertasto.SelectedIndex) = cmbAzioneSuperTasto(Index).SelectedIndex
        End If
    End Sub

    Private Sub UpDownUtentePartizioni_UpClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpDownUtentePartizioni.UpClick
        SpostaPartizioneUtente(UpDownUtentePartizioni.GetIndex(eventSender), -1)
    End Sub

    Private Sub UpDownUtentePartizioni_DownClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpDownUtentePartizioni.DownClick
        SpostaPartizioneUtente(UpDownUtentePartizioni.GetIndex(eventSender), 1)
    End Sub

    ''' <summary>
    ''' The arrows of list 1 and 2 follow its selection as lstPartArea's do: the first row at
    ''' Maximum, so Up stops at it and Down is not stopped at 0 (the arrows' Minimum).
    ''' </summary>
    Private Sub lstUtentePartizioni_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _lstUtentePartizioni_1.SelectedIndexChanged, _lstUtentePartizioni_2.SelectedIndexChanged
        Dim Frecce As UpDown = UpDownUtentePartizioni(lstUtentePartizioni.GetIndex(eventSender) - 1)
        If eventSender.SelectedIndex >= 0 Then Frecce.Value = Frecce.Maximum - eventSender.SelectedIndex
    End Sub

    ''' <summary>
    ''' Moves the selected partition of list 1 (the user's partitions) or list 2 (the disarmable
    ''' ones) one row by Passo, in the list and in the user's slots 1 to 8.
    ''' </summary>
    Private Sub SpostaPartizioneUtente(ByVal Index As Short, ByVal Passo As Short)
        Dim Lista As ListBox = lstUtentePartizioni(Index + 1)
        Dim I As Short = Lista.SelectedIndex
        Dim J As Short = I + Passo
        Dim Testo As String
        Dim Valore As Short

        If I < 0 Or J < 0 Or J >= Lista.Items.Count Then Exit Sub
        If Index = 0 Then
            Valore = LclUtente(I + 1) : LclUtente(I + 1) = LclUtente(J + 1) : LclUtente(J + 1) = Valore
        Else
            Valore = LclUtente.PartizioniDisinseribili(I + 1)
            LclUtente.PartizioniDisinseribili(I + 1) = LclUtente.PartizioniDisinseribili(J + 1)
            LclUtente.PartizioniDisinseribili(J + 1) = Valore
        End If
        Testo = Lista.Items(I)
        Lista.Items(I) = Lista.Items(J)
        Lista.Items(J) = Testo
        Lista.SelectedIndex = J
    End Sub

    Private Sub trvwCentrale_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvwCentrale.AfterSelect
        ' While the tree is rebuilt the page stays, but the current node is the new tree's.
        If mMainTreeInitInProgress Then NodoCorrente = e.Node : Exit Sub
        SetCurrentTreeNode(e.Node)
    End Sub

    Private Sub trvwCentrale_NodeMouseClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvwCentrale.NodeMouseClick
        RtTvwMClick = eventArgs.Button = System.Windows.Forms.MouseButtons.Right
        If RtTvwMClick Then
            trvwCentrale.SelectedNode = eventArgs.Node
            ImpostaPopUpMenu(eventArgs.Node, trvwCentrale)
        End If
    End Sub

    Private Sub trvwCentrale_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwCentrale.KeyDown
        Dim AddFlag, DeleteFlag As Boolean
        Dim pspace As Short

        If trvwCentrale.SelectedNode Is Nothing Then Exit Sub
        ImpostaAddDelete(trvwCentrale, AddFlag, DeleteFlag, pspace)
        Select Case eventArgs.KeyCode
            Case Keys.Insert
                If AddFlag Then AggiungiElemento(trvwCentrale, pspace)
            Case Keys.Delete
                If DeleteFlag Then EliminaElemento()
        End Select
    End Sub

    Private Sub trvwCentrale_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles trvwCentrale.ItemDrag
        lclSource = e.Item
        trvwCentrale.DoDragDrop(lclSource, DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' A node may be dropped on the folder of its kind (a line on "LA", an output on "OA"/"UY", a
    ''' user on "XA", a channel on "NA", a connection on "RA") or on a partition; SpostaElemento
    ''' decides the rest.
    ''' </summary>
    Private Sub trvwCentrale_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles trvwCentrale.DragOver
        Dim Punto As Point
        Dim Origine As String
        Dim Destinazione As String

        If Not mInitialized Then Exit Sub
        ExtractDragDropDataToLocalObjects(e)
        e.Effect = DragDropEffects.None
        If lclSource Is Nothing Then Exit Sub
        Punto = trvwCentrale.PointToClient(New Point(e.X, e.Y))
        lclTarget = trvwCentrale.GetNodeAt(Punto.X, Punto.Y)
        If lclTarget Is Nothing Then Exit Sub
        lclTarget.Expand()
        Origine = Strings.Left(lclSource.Name, 1)
        Destinazione = Strings.Left(lclTarget.Name, 2)
        Select Case Origine
            Case "L", "A"
                If Destinazione = "LA" Or Strings.Left(Destinazione, 1) = "P" Then e.Effect = DragDropEffects.Move
            Case "P"
                If Strings.Left(Destinazione, 1) = "P" Then e.Effect = DragDropEffects.Move
            Case "U"
                If Destinazione = "OA" Or Destinazione = "UY" Then e.Effect = DragDropEffects.Move
            Case "X", "N", "R"
                If Destinazione = Origine & "A" Then e.Effect = DragDropEffects.Move
        End Select
    End Sub

    Private Sub trvwCentrale_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles trvwCentrale.DragDrop
        If Not mInitialized Or CentraleCorrente Is Nothing Then Exit Sub
        ExtractDragDropDataToLocalObjects(e)
        If lclSource Is Nothing Or lclTarget Is Nothing Then Exit Sub
        If SpostaElemento(trvwCentrale, lclSource.Name, lclTarget.Name) Then
            CentraleCorrente.Modificato = True
            trvwCentrale.SelectedNode = FindNode(trvwCentrale.Nodes, lclTarget.Name, True)
        End If
    End Sub
#End Region

#Region "Aggiungi, copia, incolla, elimina"
    ''' <summary>
    ''' Adds the first free element of the kind that the selected folder node holds; Index chooses
    ''' among the kinds a hardware folder offers (input module: 0 keypad, 1 siren, 2 aux line).
    ''' </summary>
    Public Sub AggiungiElemento(ByRef tvwCorr As TreeView, ByVal Index As Short)
        Dim Nodo As TreeNode = tvwCorr.SelectedNode
        Dim Area As CArea
        Dim Linea As CLinea
        Dim Partizione As CPartizione
        Dim Uscita As CUscita
        Dim Utente As CUtente
        Dim Azione As CAzione
        Dim Tastiera As CTastiera
        Dim Inseritore As CInseritore
        Dim ModuloAudio As CMicrofono
        Dim ModuloEsterno As CModuloEsterno
        Dim ModuloWL As CModuloWL
        Dim Dispositivo As CWLDevice
        Dim NumArea As Short

        If CentraleCorrente Is Nothing Or Nodo Is Nothing Then Exit Sub
        If IsNumeric(Strings.Right(Nodo.Name, 2)) Then NumArea = CShort(Strings.Right(Nodo.Name, 2))
        Select Case IIf(Strings.Left(Nodo.Name, 1) = "Y", "Y", Strings.Left(Nodo.Name, 2))
            Case "Y"
                Area = CentraleCorrente.PrimaAreaLibera
                If Area Is Nothing Or tvwCorr IsNot trvwCentrale Then Exit Sub
                Area.Definita = True
                Area.AggiungiNodo(tvwCorr, Nodo, OperatoreCorrente.Livello, OperatoreCorrente.Opzioni)
                InitComboBoxes()    ' the area lists show the defined areas
            Case "PA"
                Partizione = CentraleCorrente.PrimaPartizioneLibera
                If Partizione Is Nothing Then Exit Sub
                Partizione.Assegnata = True
                Partizione.Area = NumArea
                Partizione.AggiungiNodo(tvwCorr, Nodo, CPartizione.Relationship.Child)
            Case "LA"
                Linea = CentraleCorrente.PrimaLineaNonAssegnata
                If Linea Is Nothing Then Exit Sub
                Linea.Definita = True
                Linea.Assegnata = True
                Linea.Area = NumArea
                Linea.AggiungiNodo(tvwCorr, Nodo)
            Case "UY"
                Uscita = CentraleCorrente.PrimaUscitaNonAssegnata
                If Uscita Is Nothing Then Exit Sub
                Uscita.Assegnata = True
                Uscita.Area = 255
                Uscita.AggiungiNodo(tvwCorr, Nodo)
            Case "OA"
                Uscita = CentraleCorrente.PrimaUscitaSenzaArea
                If Uscita Is Nothing Then Exit Sub
                Uscita.Assegnata = True
                Uscita.Area = NumArea
                Uscita.AggiungiNodo(tvwCorr, Nodo)
            Case "XA"
                Utente = CentraleCorrente.PrimoUtenteNonDefinito
                If Utente Is Nothing Then Exit Sub
                Utente.Attivo = True
                Utente.Area = NumArea
                Utente.AggiungiNodo(tvwCorr, Nodo)
            Case "IY"
                ' The window's module, as the list view's double-click sets it: the grid and the
                ' terminals' ties that Aggiungi_MOD_IN and _OUT fill are of LclModulo.
                LclModulo = CentraleCorrente.PrimoModuloINLibero
                If LclModulo Is Nothing Then Exit Sub
                Aggiungi_MOD_IN(LclModulo, Nodo, tvwCorr, IIf(Index = 0, 2, 8))
            Case "OY"
                LclModulo = CentraleCorrente.PrimoModuloOutLibero
                If LclModulo Is Nothing Then Exit Sub
                Aggiungi_MOD_OUT(LclModulo, Nodo, tvwCorr)
            Case "GA"
                Azione = CentraleCorrente.PrimaAzioneNonDefinita(NumArea)
                If Azione Is Nothing Then Exit Sub
                Azione.Definita = True
                Azione.AggiungiNodo(tvwCorr, Nodo)
            Case "TY"
                ' Present, of two lines, as the list view's double-click and a drop add one.
                Tastiera = CentraleCorrente.PrimaTastieraLibera
                If Tastiera Is Nothing Then Exit Sub
                Tastiera.Presente = True
                Tastiera.Escluso = False
                Tastiera.NLinee = 2
                Tastiera.AggiungiNodo(tvwCorr, Nodo)
            Case "CY"
                ' Present and not excluded, as a drop adds an inserter, an audio or external module.
                Inseritore = CentraleCorrente.PrimoInseritoreLibero
                If Inseritore Is Nothing Then Exit Sub
                Inseritore.Presente = True
                Inseritore.Escluso = False
                Inseritore.AggiungiNodo(tvwCorr, Nodo)
            Case "HY"
                ModuloAudio = CentraleCorrente.PrimoModuloAudioLibero
                If ModuloAudio Is Nothing Then Exit Sub
                ModuloAudio.Presente = True
                ModuloAudio.Escluso = False
                ModuloAudio.AggiungiNodo(tvwCorr, Nodo)
            Case "WY"
                ModuloEsterno = CentraleCorrente.PrimoModuloEsternoLibero
                If ModuloEsterno Is Nothing Then Exit Sub
                ModuloEsterno.Presente = True
                ModuloEsterno.Escluso = False
                ModuloEsterno.AggiungiNodo(tvwCorr, Nodo)
            Case "sA", "uA", "tA", "kA"
                ' A device of the wireless module whose number ends the folder's key, placed and
                ' shown as the list's double-click places one; its line or output follows it.
                ModuloWL = CentraleCorrente.GetMPE(CInt(Strings.Right(Nodo.Name, 1)))
                Dispositivo = ModuloWL.PrimoDeviceLibero(Nodo.Name, CentraleCorrente)
                If Dispositivo Is Nothing Then Exit Sub
                ModuloWL.AddDevice(Dispositivo)
                If Not Dispositivo.Definito Then Exit Sub
                Dispositivo.SetDefault()
                Dispositivo.AggiungiNodo(tvwCorr, Nodo)
                If Dispositivo.Famiglia = ModWLDevFamilies.Sensor Then AggiornaNodoLinea(Dispositivo.LineaAssociata)
                If Dispositivo.Famiglia = ModWLDevFamilies.Siren Then AggiornaNodoUscita(Dispositivo.UscitaAssociata)
            Case Else
                If Strings.Left(Nodo.Name, 1) = "P" Then
                    ' A line of the partition's area joins the partition.
                    Partizione = CentraleCorrente.Partizioni(Nodo.Name)
                    Linea = CentraleCorrente.PrimaLineaDisponibile(Partizione)
                    If Linea Is Nothing Then Exit Sub
                    Linea.Partizione = Linea.Partizione Or CLng(2 ^ (Partizione.Numero - 1))
                    Linea.AggiungiNodo(tvwCorr, Nodo)
                Else
                    Exit Sub
                End If
        End Select
        CentraleCorrente.Modificato = True
        Nodo.Expand()
        SetCurrentTreeNode(Nodo)    ' its page, as a wireless folder's list, shows the element added
    End Sub

    ''' <summary>
    ''' Keeps the element of the selected node in modCE64's copy field of its kind.
    ''' </summary>
    Public Sub CopiaElemento()
        Dim Nodo As TreeNode = NodoCorrente
        If CentraleCorrente Is Nothing Or Nodo Is Nothing Then Exit Sub
        Select Case Strings.Left(Nodo.Name, 1)
            Case "A" : CopiaDiArea = CentraleCorrente.Aree("A" & Strings.Right(Nodo.Name, 2))
            Case "L" : CopiaDiLinea = CentraleCorrente.Linee("L" & Strings.Right(Nodo.Text, 2))
            Case "U" : CopiaDiUscita = CentraleCorrente.Uscite("U" & Strings.Right(Nodo.Text, 2))
            Case "X" : CopiaDiUtente = CentraleCorrente.Utenti(Nodo.Name)
            Case "N" : CopiaDiCanale = CentraleCorrente.Canali(Nodo.Name)
            Case "R" : CopiaDiConnessione = CentraleCorrente.Connessioni(Nodo.Name)
            Case "Z" : CopiaDiAzione = CentraleCorrente.Azioni(Nodo.Name)
            Case "T" : CopiaDiTastiera = CentraleCorrente.Tastiere(Nodo.Name)
        End Select
    End Sub

    ''' <summary>
    ''' Gives the selected element the data of the copy of its kind; it keeps its own number, and a
    ''' line or a user keeps its area.
    ''' </summary>
    Public Sub IncollaElemento()
        Dim Nodo As TreeNode = NodoCorrente
        Dim Origine As Object = Nothing
        Dim Destinazione As Object = Nothing
        Dim Chiave As String

        If CentraleCorrente Is Nothing Or Nodo Is Nothing Then Exit Sub
        Chiave = Nodo.Name
        Select Case Strings.Left(Chiave, 1)
            Case "A" : Origine = CopiaDiArea : Destinazione = CentraleCorrente.Aree("A" & Strings.Right(Chiave, 2))
            Case "L" : Origine = CopiaDiLinea : Destinazione = CentraleCorrente.Linee("L" & Strings.Right(Nodo.Text, 2))
            Case "U" : Origine = CopiaDiUscita : Destinazione = CentraleCorrente.Uscite("U" & Strings.Right(Nodo.Text, 2))
            Case "X" : Origine = CopiaDiUtente : Destinazione = CentraleCorrente.Utenti(Chiave)
            Case "N" : Origine = CopiaDiCanale : Destinazione = CentraleCorrente.Canali(Chiave)
            Case "R" : Origine = CopiaDiConnessione : Destinazione = CentraleCorrente.Connessioni(Chiave)
            Case "Z" : Origine = CopiaDiAzione : Destinazione = CentraleCorrente.Azioni(Chiave)
            Case "T" : Origine = CopiaDiTastiera : Destinazione = CentraleCorrente.Tastiere(Chiave)
        End Select
        If Origine Is Nothing Or Destinazione Is Nothing Then Exit Sub
        If Origine Is Destinazione Then Exit Sub
        CopiaDati(Origine, Destinazione, "LX".Contains(Strings.Left(Chiave, 1)))
        CentraleCorrente.Modificato = True
        InitTreeCentrale(Chiave)
        InitPicDocument()
    End Sub

    ''' <summary>
    ''' Copies an element's record through a scratch file with the element's own Salva and Carica.
    ''' </summary>
    Private Sub CopiaDati(ByVal Origine As Object, ByVal Destinazione As Object, ByVal TieniArea As Boolean)
        Dim Numero As Object = Destinazione.Numero
        Dim Area As Object = Nothing
        Dim NomeFile As String = System.IO.Path.GetTempFileName()
        Dim FileNr As Short = FreeFile()
        Dim Documento As New Xml.XmlDocument

        If TieniArea Then Area = Destinazione.Area
        Documento.AppendChild(Documento.CreateElement("Copia"))
        FileOpen(FileNr, NomeFile, OpenMode.Binary)
        Try
            Origine.Salva(FileNr, 1, Documento.DocumentElement)
            Destinazione.Carica(FileNr, 1)
        Finally
            FileClose(FileNr)
            Kill(NomeFile)
        End Try
        Destinazione.Numero = Numero
        If TieniArea Then Destinazione.Area = Area
    End Sub

    ''' <summary>
    ''' Removes the element of the selected node as ImpostaAddDelete allows: the last area is
    ''' emptied, a line or output leaves its area or partition, a user is no longer active nor
    ''' of an area, a module, keypad, inserter or audio module of the hardware tree is no longer
    ''' present (a module's lines or outputs freed for the next module), an action no longer defined,
    ''' a wireless device taken off its receiver.
    ''' The parent's node is then selected in the node's tree.
    ''' </summary>
    Public Sub EliminaElemento()
        Dim Nodo As TreeNode = NodoCorrente
        Dim AddFlag, DeleteFlag As Boolean
        Dim pspace As Short
        Dim Area As CArea
        Dim Linea As CLinea
        Dim Uscita As CUscita
        Dim Utente As CUtente
        Dim Partizione As CPartizione
        Dim Modulo As CModuloInOut
        Dim Tastiera As CTastiera
        Dim Inseritore As CInseritore
        Dim ModuloAudio As CMicrofono
        Dim ModuloEsterno As CModuloEsterno
        Dim Azione As CAzione
        Dim Dispositivo As CWLDevice
        Dim Padre As String

        If CentraleCorrente Is Nothing Or Nodo Is Nothing Or Nodo.TreeView Is Nothing Then Exit Sub
        Dim Albero As TreeView = Nodo.TreeView
        ImpostaAddDelete(Nodo.TreeView, AddFlag, DeleteFlag, pspace)
        If Not DeleteFlag Then Exit Sub
        Padre = Nodo.Parent.Name
        Select Case Strings.Left(Nodo.Name, 1)
            Case "A"
                Area = CentraleCorrente.Aree("A" & Strings.Right(Nodo.Name, 2))
                If Strings.Left(Padre, 1) = "P" Then
                    Area.PartAreaCom = Area.PartAreaCom And Not CLng(2 ^ (CShort(Strings.Right(Padre, 2)) - 1))
                Else
                    Area.SvuotaArea()
                    Area.Definita = False
                    InitComboBoxes()
                End If
                Area.EliminaNodo(trvwCentrale, Nodo)
            Case "L"
                Linea = CentraleCorrente.Linee("L" & Strings.Right(Nodo.Text, 2))
                If Strings.Left(Padre, 1) = "P" Then
                    Partizione = CentraleCorrente.Partizioni(Padre)
                    Linea.Partizione = Linea.Partizione And Not CLng(2 ^ (Partizione.Numero - 1))
                    Linea.EliminaNodo(Nodo.TreeView, Nodo)
                Else
                    EliminaNodoLinea(Linea)
                    Linea.Assegnata = False
                    Linea.Area = 0
                    Linea.Partizione = 0
                End If
            Case "U"
                Uscita = CentraleCorrente.Uscite("U" & Strings.Right(Nodo.Text, 2))
                EliminaNodoUscita(Uscita)
                Uscita.Assegnata = False
                Uscita.Area = 0
            Case "X"
                Utente = CentraleCorrente.Utenti(Nodo.Name)
                ' Of no area, as a deleted line or output: no area lists it again.
                Utente.Attivo = False
                Utente.Area = 0
                Utente.EliminaNodo(Nodo.TreeView, Nodo)
            Case "P"
                Partizione = CentraleCorrente.Partizioni(Nodo.Name)
                Partizione.Assegnata = False
                Partizione.EliminaNodo(Nodo.TreeView, Nodo)
            Case "I"
                Modulo = CentraleCorrente.ModuliInput(Nodo.Name)
                ' Its lines leave its terminals (the nodes under it) as the page's "<-" takes one.
                For Each Morsetto As TreeNode In Nodo.Nodes.Cast(Of TreeNode).ToArray()
                    RimuoviLUModulo(New CLinUsc(CentraleCorrente.Linee(Strings.Right(Morsetto.Text, 3))), grdModuloIN)
                Next
                Modulo.EliminaNodo(Nodo.TreeView, Nodo)
                Modulo.Presente = False
            Case "O"
                Modulo = CentraleCorrente.ModuliOutput(Nodo.Name)
                For Each Morsetto As TreeNode In Nodo.Nodes.Cast(Of TreeNode).ToArray()
                    RimuoviLUModulo(New CLinUsc(CentraleCorrente.Uscite(Strings.Right(Morsetto.Text, 3))), grdModuloOUT)
                Next
                Modulo.EliminaNodo(Nodo.TreeView, Nodo)
                Modulo.Presente = False
            Case "T"
                Tastiera = CentraleCorrente.Tastiere(Nodo.Name)
                Tastiera.EliminaNodo(Nodo.TreeView, Nodo)
                Tastiera.Presente = False
            Case "C"
                Inseritore = CentraleCorrente.Inseritori(Nodo.Name)
                Inseritore.EliminaNodo(Nodo.TreeView, Nodo)
                Inseritore.Presente = False
            Case "H"
                ModuloAudio = CentraleCorrente.ModuliAudio(Nodo.Name)
                ModuloAudio.EliminaNodo(Nodo.TreeView, Nodo)
                ModuloAudio.Presente = False
            Case "W"
                ModuloEsterno = CentraleCorrente.ModuliEsterni(Nodo.Name)
                ModuloEsterno.EliminaNodo(Nodo.TreeView, Nodo)
                ModuloEsterno.Presente = False
            Case "Z"
                Azione = CentraleCorrente.Azioni(Nodo.Name)
                Azione.EliminaNodo(Nodo.TreeView, Nodo)
                Azione.Definita = False
            Case "k", "s", "t", "u"
                ' A wireless device: RemoveDevice frees a sensor's line or a siren's output, whose nodes go first.
                Dispositivo = GetWLDeviceFromNodoCorrente(Nodo.Name)
                If Dispositivo Is Nothing Then Exit Sub
                If Dispositivo.Famiglia = ModWLDevFamilies.Sensor Then EliminaNodoLinea(Dispositivo.LineaAssociata)
                If Dispositivo.Famiglia = ModWLDevFamilies.Siren Then EliminaNodoUscita(Dispositivo.UscitaAssociata)
                CType(CentraleCorrente.GetMPE(CInt(Strings.Right(Nodo.Name, 1))), CModuloWL).RemoveDevice(Dispositivo)
            Case Else
                Exit Sub
        End Select
        CentraleCorrente.Modificato = True
        If Not Nodo.TreeView Is Nothing Then Nodo.Remove()
        Nodo = FindNode(Albero.Nodes, Padre, True)
        If Not Nodo Is Nothing Then Albero.SelectedNode = Nodo
    End Sub
#End Region

End Class

Partial Module modCE64
    ''' <summary>
    ''' Makes Modello the model that the windows follow (fmainform.Modello gives the family) and
    ''' sets the panel limits (Costanti NMAX_*, N_*) that CreaStruttura and the windows read.
    ''' Firmware does not change them.
    ''' </summary>
    Public Sub AggiornaModello(ByVal Modello As Integer, ByVal Firmware As String)
        If Not fmainform Is Nothing Then fmainform.Modello = Modello

        ' Limiti del protocollo: the largest of the family
        NMAX_AREE_PROTOCOLLO = 8            ' area masks are a Byte; 8 area shapes in the monitor
        NMAX_PARTIZIONI_PROTOCOLLO = 32     ' the partition mask is 32 bits; 288 bytes = 32 * 9
        NMAX_LINEE_PROTOCOLLO = 64          ' 455 bytes = 65 lines * 7: 64 and the one after them
        NMAX_UTENTI_PROTOCOLLO = 64         ' 1024 bytes of names = 64 * 16
        NMAX_MODULI_OUTPUT_PROTOCOLLO = 8   ' output modules are named by one digit
        NMAX_CANALI_PROTOCOLLO = 32         ' 2 CRC pairs of 4 channels and 2 of 12
        NMAX_REPORT_PROTOCOLLO = NMAX_REPORT

        ' Limiti della centrale
        NMAX_AREE = 8                       ' 584 bytes = 8 areas * 73; CRC pairs 1 to 15
        NMAX_PARTIZIONI = 32
        NMAX_UTENTI = 64                    ' 5 CRC pairs of 16: 64 users, 8 masters and 2
        NMAX_USCITE = 40                    ' 2 CRC pairs of 20 outputs; 40 bytes of output state
        NMAX_USCITE_MANUALI = 16            ' the 16 output slots of a user
        NMAX_TASTIERE = 16                  ' 160 bytes = 16 keypads * 10
        NMAX_LED_TASTIERE = 4               ' 4 outputs per keypad after NMAX_USCITE
        NMAX_SUPERTASTI = 4                 ' AbilitazioneSuperTasti holds 4
        NMAX_MODULI_INPUT = 30              ' 270 bytes = 30 modules * 9
        NMAX_MODULI_OUTPUT = 8
        NMAX_INSERITORI = 16                ' 16 inserters on the monitor page
        NMAX_MPE = 16                       ' 16 auxiliary modules on the monitor page
        NMAX_AUDIO = 1
        NMAX_FESTE = 32                     ' 96 bytes = 32 holidays * 3
        NMAX_AZIONI = 40                    ' 400 bytes = 40 actions * 10 per area
        NMAX_CANALI = 32
        NMAX_CANALI_AD = 31                 ' strings 3001 to 3031
        NMAX_VOICE_MSG = 16                 ' strings 3542 to 3557
        NMAX_CONN = 64                      ' 4 CRC pairs of 16
        NMAX_CHIAVI_EL = 64                 ' 640 bytes = 64 tags * 10
        NMAX_SERIALS = 198                  ' 792 bytes = 198 serials * 4
        NMAX_EV_SELEZIONATI = 15            ' EvAnomalie(0) holds the count of the 15 after it
        NMAX_EV_CANALE_SEL = 84             ' the 84 events of a channel
        NMAX_PAC_EV = 10                    ' O_MEM_EV groups of ten events: the newest 100, as O_MEM_EV_100
        N_LINEE_ONBOARD = 8
        N_USCITE_ONBOARD = 4
        N_TIPI_PARTIZIONI = 7               ' strings 1136 to 1143
        N_TIPI_LINEA = 8                    ' strings 1180 to 1188
        N_OPT_LINEA = 6                     ' chkOpzioniLinea 0 to 5
        N_OPT_CHIAVE = 8                    ' optOpzioniLinea 0 to 7

        ' The lines are the number in the model's name
        Select Case CType(Modello, Pelromex.Utils.PanelModel)
            Case Pelromex.Utils.PanelModel.DEFENDER8
                NMAX_LINEE = 8
            Case Pelromex.Utils.PanelModel.DEFENDER12
                NMAX_LINEE = 12
            Case Pelromex.Utils.PanelModel.CE16T, Pelromex.Utils.PanelModel.SOLUTION16, _
                 Pelromex.Utils.PanelModel.CE2N
                NMAX_LINEE = 16
            Case Pelromex.Utils.PanelModel.DEFENDER24
                NMAX_LINEE = 24
            Case Pelromex.Utils.PanelModel.FR_832_PRO
                NMAX_LINEE = 32
            Case Else
                NMAX_LINEE = 64
        End Select
    End Sub
End Module
